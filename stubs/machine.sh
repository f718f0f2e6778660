# Stand-in for the Windows machine that has the three editions installed (the game is a host
# program and is not rebuilt). Sourced with a scratch folder: lays out there each edition's
# install folder with fsgame.ltx and save folder with user.ltx (samples in stubs/editions/), the
# user's Desktop, and the editions' registry keys in Mono's registry; then sets MONO_IOMAP,
# MONO_REGISTRY_PATH and HOME, and makes the scratch folder current. The registry's InstallPath
# and fsgame.ltx's $app_data_root$ name the folders by their absolute path inside the scratch
# folder (<scratch>/c:/games/cop), as Mono's file dialogs do not resolve a drive path.
machine=$(mkdir -p "$1" && cd "$1" && pwd)
stubs=$(cd "$(dirname "${BASH_SOURCE[0]}")" && pwd)
edition() { # registry key, folder, version
    local key="$machine/registry/LocalMachine/software/wow6432node/gsc game world/$1"
    mkdir -p "$key" "$machine/c:/games/$2" "$machine/c:/saves/$2"
    sed "/^.app_data_root/s#|[^|]*\$#| $machine/c:/saves/$2/#" "$stubs/editions/$2/fsgame.ltx" > "$machine/c:/games/$2/fsgame.ltx"
    cp "$stubs/editions/$2/user.ltx" "$machine/c:/saves/$2/"
    cat > "$key/values.xml" <<END
<values>
<value name="InstallPath" type="string">$machine/c:/games/$2</value>
<value name="InstallVers" type="string">$3</value>
<value name="InstallCDKEY" type="string">stand-in-$2</value>
<value name="InstallUserName" type="string">stand-in user</value>
</values>
END
}
edition stalker-cop cop 1.6.02
edition stalker-stcs cs 1.5.10
edition stalker-shoc soc 1.0006
mkdir -p "$machine/Desktop"
export MONO_IOMAP=all MONO_REGISTRY_PATH="$machine/registry" HOME="$machine"
cd "$machine"
