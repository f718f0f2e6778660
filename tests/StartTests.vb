Imports Microsoft.Win32

Public Class StartTests

    ''' <summary>
    ''' A normal start fills each tab from its edition: the found path is the left side's folder,
    ''' and the version, key and user name labels are set. Both trees hold their file's lines as
    ''' Lines reads them, trimmed and lower-cased.
    ''' </summary>
    <Fact>
    Public Sub OpensWithEachEditionFromTheRegistryAndItsFiles()
        Dim form = MainForm.Start()
        Dim v = Environment.OSVersion.Version
        ' The OS label must hold the running system's version as "v" plus major.minor.build; for
        ' example, version 10.0.19045 gives "v10.0.19045".
        Assert.Contains("v" & v.Major & "." & v.Minor & "." & v.Build, form.OS.Text)
        ' The stand-in reports a workstation, whatever its version.
        Assert.DoesNotContain("Server", form.OS.Text)
        Assert.EndsWith(Environment.UserName, form.Names.Text)
        Assert.StartsWith("Note:", form.Warning.Text)
        For Each tab In Tabs(form)
            Assert.Equal(tab.Left.Folder, tab.Path.Text)
            Assert.Equal("Version: " & tab.Version, tab.VersionLabel.Text)
            Assert.Equal("Key: stand-in-" & tab.Folder, tab.Key.Text)
            Assert.Equal("User name: stand-in user", tab.UserName.Text)
            For Each side In tab.Sides
                Assert.Equal(side.Loaded, Texts(side.Tree))
            Next
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub AnEditionMissingFromTheRegistryIsNotFoundAndItsTabIsOff()
        ' Deleting InstallUserName from the STALKER-STCS key must make the cs tab, index 1, report
        ' the edition as not found. The Finally block restores the value so that later tests find
        ' the edition again.
        Dim gsc = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\GSC Game World", True)
        gsc.OpenSubKey("STALKER-STCS", True).DeleteValue("InstallUserName")
        Try
            Dim form = MainForm.Start()
            Dim cs = Tabs(form)(1)
            Assert.Equal("CS not found.", cs.Path.Text)
            ' Only the left tree is checked for emptiness; on both sides the tree and its buttons
            ' must be disabled.
            Assert.Empty(cs.Left.Tree.Nodes)
            For Each control As Control In {cs.Gamedata, cs.ShortCut}
                Assert.False(control.Enabled, control.Name)
            Next
            For Each side In cs.Sides
                For Each control As Control In {side.Tree, side.Undo, side.Save, side.Browse}
                    Assert.False(control.Enabled, control.Name)
                Next
            Next
            ' The SoC tab still loads, so one missing edition leaves the others working.
            Assert.Equal(Tabs(form)(2).Left.Folder, form.lblFoundSoC.Text)
            Assert.True(form.btnGamedataTrueSOC.Enabled)
            form.Close()
        Finally
            gsc.OpenSubKey("STALKER-STCS", True).SetValue("InstallUserName", "stand-in user")
        End Try
    End Sub

    <Fact>
    Public Sub AMissingFileIsReportedAsAnErrorAndTheOtherFilesStillOpen()
        ' Moving every user.ltx away makes each right-hand load fail. Start runs inside Answering
        ' because the error dialogs are modal and would otherwise block it.
        For Each folder In {"cop", "cs", "soc"}
            IO.File.Move(Drive & "/saves/" & folder & "/user.ltx", Drive & "/saves/" & folder & "/user.bak")
        Next
        Try
            Dim form As Global.StalkerMaint.StalkerMaint = Nothing
            Dim answered = Answering(Sub() form = MainForm.Start())
            ' Three dialogs titled "Error" must appear, one per edition. The left trees still load
            ' in full, and every right tree stays empty.
            Assert.Equal({"Error", "Error", "Error"}, answered.Select(Function(d) d.Text))
            For Each tab In Tabs(form)
                Assert.Equal(tab.Left.Loaded, Texts(tab.Left.Tree))
                Assert.Empty(tab.Right.Tree.Nodes)
            Next
            form.Close()
        Finally
            ' The files go back under their names even when an assertion fails, so that later
            ' tests find them.
            For Each folder In {"cop", "cs", "soc"}
                IO.File.Move(Drive & "/saves/" & folder & "/user.bak", Drive & "/saves/" & folder & "/user.ltx")
            Next
        End Try
    End Sub

End Class
