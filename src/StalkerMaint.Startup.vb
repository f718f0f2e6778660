' Sets up the main maintenance window: it lays out two tree views, shows operating-system and
' account text, and opens configuration files for each installation flagged as found. On load it
' sizes the trees, fills the labels, runs the registry lookup and then AutoOpen, so the flags and
' paths AutoOpen reads are in place first. Shared flags and save paths are the state other forms
' see; the three shortcut buttons set exactly one bUse flag before opening a ShortCuts window.
' GetOSInfo turns version-structure fields into a display name through nested Select Case
' branches.
Option Compare Text

Partial Public Class StalkerMaint
    Inherits System.Windows.Forms.Form

    'Fix for win 7's non resizing form in displaying treeview nodes

    'These next lines allow us to retreive the operating system. Minimum advise using:
    'Microsoft Server 2003, and XP as Operating Systems.
    ''' <summary>
    ''' These are Shared so other forms can read them through the class name. Only one copy exists,
    ''' whichever window sets them.
    ''' </summary>
    Public Shared bFoundCoP As Boolean = False
    ''' <summary>
    ''' Once set, the bFound flags decide which of the three loading blocks in AutoOpen run.
    ''' </summary>
    Public Shared bFoundSoC As Boolean = False
    Public Shared bFoundCS As Boolean = False
    ''' <summary>
    ''' Each shortcut button sets one of these three to True and the other two to False, so a reader
    ''' sees a single selected variant.
    ''' </summary>
    Public Shared bUseCoP As Boolean = False
    Public Shared bUseSoC As Boolean = False
    Public Shared bUseCS As Boolean = False
    ''' <summary>
    ''' Used by AutoOpen as the folder holding the CoP user.ltx; the CS and SoC fields below serve
    ''' the other two blocks.
    ''' </summary>
    Public Shared sSaveFilesPath As String = ""
    Public Shared sSaveFilesPathCS As String = ""
    Public Shared sSaveFilesPathSOC As String = ""

    Private Sub StalkerMaint_Load(ByVal sender As Object, _
      ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form is shown and repainted first, so the tree heights read just below come from the
        ' displayed layout.
        Show()
        Refresh()
        ' Snaps the height down to a whole number of rows plus 5 pixels, using integer division;
        ' for example, Height 203 and ItemHeight 16 give 203 \ 16 = 12, then 12 * 16 + 5 = 197.
        tvLeft.Height = (tvLeft.Height \ tvLeft.ItemHeight) * tvLeft.ItemHeight + 5
        tvRight.Height = (tvRight.Height \ tvRight.ItemHeight) * tvRight.ItemHeight + 5
        OS.Text = GetOSInfo()
        Names.Text = GetUserInfo()
        Warning.Text = "Note: no edit validations are used. So be carefull."
        Errors.Text = ""
        ' AutoOpen tests the bFound flags and reads the found-path labels and save paths, so this
        ' lookup must run before it.
        RegistryEntriesFind()
        AutoOpen()
        Focus()

    End Sub
    Private Sub StalkerMaint_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dispose()

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        ' Close raises FormClosing, so the handler above runs on this path too.
        Close()
    End Sub

    Private Sub btnShortCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShortCut.Click
        bUseCoP = True
        bUseSoC = False
        bUseCS = False
        ' The bUse flags are set before the window is created, so the new form already sees the
        ' selection when it loads.
        Dim ShortCuts As New ShortCuts
        ShortCuts.Owner = Me
        ShortCuts.Show()
    End Sub

    Private Sub btnShortCutCS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShortCutCS.Click
        bUseCoP = False
        bUseSoC = False
        bUseCS = True
        Dim ShortCutsCS As New ShortCuts
        ShortCutsCS.Owner = Me
        ShortCutsCS.Show()

    End Sub

    Private Sub btnShortCutSOC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShortCutSOC.Click
        bUseCoP = False
        bUseSoC = True
        bUseCS = False
        Dim ShortCutsSOC As New ShortCuts
        ShortCutsSOC.Owner = Me
        ShortCutsSOC.Show()

    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim About As New About
        About.Owner = Me
        About.Show()
    End Sub

    Private Function GetOSInfo() As String
        Dim sRetVal As String
        Dim iVer As Integer = 0
        Dim verInfo As OSVERSIONINFO = New OSVERSIONINFO
        Dim verInfoEx As OSVERSIONINFOEX = New OSVERSIONINFOEX
        Dim ServicePack As String = String.Empty

        ' The Win32 version call reads this size field to tell which structure layout it was
        ' given, so it must be set before the call.
        verInfo.dwOSVersionInfoSize = Runtime.InteropServices.Marshal.SizeOf(GetType(OSVERSIONINFO))
        verInfoEx.dwOSVersionInfoSize = Runtime.InteropServices.Marshal.SizeOf(GetType(OSVERSIONINFOEX))
        Try
            ' Platform separates the older Win32Windows family, handled with the smaller
            ' structure, from every other platform, which takes the extended branch.
            iVer = Environment.OSVersion.Platform
            Select Case (iVer)
                Case PlatformID.Win32Windows
                    iVer = GetVersionAdv(verInfo)

                    ' In this branch a line break comes before the service-pack text, so the label
                    ' shows it on a second line.
                    ServicePack = "v" & verInfo.dwMajorVersion & "." & _
                       verInfo.dwMinorVersion & "." & _
                       verInfo.dwBuildNumber & _
                       Environment.NewLine & _
                       verInfo.szCSDVersion

                    ' Within this family only minor versions 0, 10 and 90 are named.
                    Select Case verInfo.dwMinorVersion
                        Case 0
                            sRetVal = "Windows 95 " & ServicePack
                        Case 10
                            sRetVal = "Windows 98 " & ServicePack
                        Case 90
                            sRetVal = "Windows ME " & ServicePack
                    End Select
                Case Else
                    iVer = GetVersionEx(verInfoEx)
                    ' No separator comes between build number and service-pack text; major 6,
                    ' minor 1, build 7601, CSD "Service Pack 1" and pack 1.0 give
                    ' "v6.1.7601Service Pack 1 (1.0)".
                    ServicePack = "v" & verInfoEx.dwMajorVersion & "." & _
                       verInfoEx.dwMinorVersion & "." & _
                       verInfoEx.dwBuildNumber & _
                       verInfoEx.szCSDVersion & " (" & verInfoEx.wServicePackMajor & "." & verInfoEx.wServicePackMinor & ")"

                    Select Case verInfoEx.dwMajorVersion
                        Case OSMajorVersion.VER_OS_NT4
                            sRetVal = "Windows NT 4 " & ServicePack
                        Case OSMajorVersion.VER_OS_2K_XP_2K3
                            Select Case verInfoEx.dwMinorVersion
                                Case 0
                                    Select Case verInfoEx.wProductType
                                        Case WinPlatform.VER_NT_WORKSTATION
                                            sRetVal = "Windows 2000 Pro " & ServicePack
                                        Case WinPlatform.VER_NT_SERVER
                                            ' Suite bits are tested with a bitwise And, and the
                                            ' first match wins in the order Datacenter,
                                            ' Enterprise, Small Business, with plain Server as the
                                            ' fallback.
                                            If (verInfoEx.wSuiteMask And WinSuiteMask.VER_SUITE_DATACENTER) = WinSuiteMask.VER_SUITE_DATACENTER Then
                                                sRetVal = "Windows 2000 Datacenter Server " & ServicePack
                                            ElseIf (verInfoEx.wSuiteMask And WinSuiteMask.VER_SUITE_ENTERPRISE) = WinSuiteMask.VER_SUITE_ENTERPRISE Then
                                                sRetVal = "Windows 2000 Advanced Server " & ServicePack
                                            ElseIf (verInfoEx.wSuiteMask And WinSuiteMask.VER_SUITE_SMALLBUSINESS) = WinSuiteMask.VER_SUITE_SMALLBUSINESS Then
                                                sRetVal = "Windows 2000 Small Business Server " & ServicePack
                                            Else
                                                sRetVal = "Windows 2000 Server " & ServicePack
                                            End If
                                        Case WinPlatform.VER_NT_DOMAIN_CONTROLLER
                                            If (verInfoEx.wSuiteMask And WinSuiteMask.VER_SUITE_DATACENTER) = WinSuiteMask.VER_SUITE_DATACENTER Then
                                                sRetVal = "Windows 2000 Datacenter Server Domain Controller " & ServicePack
                                            ElseIf (verInfoEx.wSuiteMask And WinSuiteMask.VER_SUITE_ENTERPRISE) = WinSuiteMask.VER_SUITE_ENTERPRISE Then
                                                sRetVal = "Windows 2000 Advanced Server Domain Controller " & ServicePack
                                            ElseIf (verInfoEx.wSuiteMask And WinSuiteMask.VER_SUITE_SMALLBUSINESS) = WinSuiteMask.VER_SUITE_SMALLBUSINESS Then
                                                sRetVal = "Windows 2000 Small Business Server Domain Controller " & ServicePack
                                            Else
                                                sRetVal = "Windows 2000 Server Domain Controller " & ServicePack
                                            End If
                                    End Select

                                Case 1
                                    ' Minor version 1 is split only by the Personal suite bit;
                                    ' every other value here is reported as Professional.
                                    If (verInfoEx.wSuiteMask And WinSuiteMask.VER_SUITE_PERSONAL) = WinSuiteMask.VER_SUITE_PERSONAL Then
                                        sRetVal = "Windows XP Home Edition " & ServicePack
                                    Else
                                        sRetVal = "Windows XP Professional Edition " & ServicePack
                                    End If
                                Case 2
                                    ' Minor version 2 is split by product type. Workstation is
                                    ' reported as XP x64, and server and domain-controller types
                                    ' as Server 2003.
                                    Select Case verInfoEx.wProductType
                                        Case WinPlatform.VER_NT_WORKSTATION
                                            sRetVal = "Windows XP Professional x64 Edition " & ServicePack
                                        Case WinPlatform.VER_NT_SERVER
                                            ' R2 is chosen only when the metric returns exactly 1.
                                            If GetSystemMetrics(SM_SERVERR2) = 1 Then
                                                sRetVal = "Windows Server 2003 R2 " & ServicePack
                                            Else
                                                sRetVal = "Windows Server 2003 " & ServicePack
                                            End If
                                        Case WinPlatform.VER_NT_DOMAIN_CONTROLLER
                                            If GetSystemMetrics(SM_SERVERR2) = 1 Then
                                                sRetVal = "Windows Server 2003 R2 Domain Controller " & ServicePack
                                            Else
                                                sRetVal = "Windows Server 2003 Domain Controller " & ServicePack
                                            End If

                                    End Select
                            End Select

                        Case OSMajorVersion.VER_OS_VISTA_LONGHORN

                            If verInfoEx.wProductType = WinPlatform.VER_NT_WORKSTATION Then
                                ' The Personal-suite case with minor 0 returns a name without the
                                ' version text appended.
                                If (verInfoEx.wSuiteMask And WinSuiteMask.VER_SUITE_PERSONAL) = WinSuiteMask.VER_SUITE_PERSONAL And verInfoEx.dwMinorVersion = 0 Then
                                    sRetVal = "Windows Vista (Home Premium, Home Basic, or Home Ultimate) Edition "
                                ElseIf verInfoEx.dwMinorVersion = 0 Then
                                    sRetVal = "Windows Vista (Enterprize or Business) " & ServicePack
                                ElseIf verInfoEx.dwMinorVersion = 1 Then
                                    ' This strips an empty service-pack suffix. "v6.1.7600 (0.0)"
                                    ' becomes "v6.1.7600 ", but a real pack such as "(1.0)" is
                                    ' kept.
                                    ServicePack = Replace(Trim(ServicePack), "(0.0)", "")
                                    sRetVal = "Windows 7 " & ServicePack
                                Else
                                    sRetVal = "Windows 8 " & ServicePack
                                End If
                            Else
                                ' Every non-workstation product type under this major version
                                ' takes this name, whatever the minor version.
                                sRetVal = "Windows Server (Longhorn) " & ServicePack

                            End If

                    End Select

            End Select

        Catch
            ' Any exception during detection shows the last Win32 error code and returns an empty
            ' string.
            MessageBox.Show(GetLastError().ToString())
            sRetVal = String.Empty

        Finally
        End Try

        Return sRetVal

    End Function

    Private Function GetUserInfo() As String
        Dim sR As String = ""
        Dim id As System.Security.Principal.WindowsIdentity = _
          System.Security.Principal.WindowsIdentity.GetCurrent

        sR = " Computer && User Names: " & id.Name
        Return sR

    End Function

    Private Sub AutoOpen()
        ' Clears earlier content before any of the three loads, so a rerun starts empty.
        ClearAll()
        Dim sFSGamePath As String = ""
        Dim sUserPath As String = ""
        If bFoundCoP = True Then
            ' The label text is the folder; a trailing backslash gives "C:\Games\X\\fsgame.ltx",
            ' and the Replace below collapses it to "C:\Games\X\fsgame.ltx".
            sFSGamePath = Trim(lblFoundCoP.Text) & "\fsgame.ltx"
            sFSGamePath = Replace(Trim(sFSGamePath), "\\", "\")
            ' fsgame.ltx is loaded with "L" and user.ltx with "R", and each pair comes from a
            ' different source: the found-path label and the shared save path.
            FileLoadCOP(Trim(sFSGamePath), "L")
            sUserPath = Trim(sSaveFilesPath) & "\user.ltx"
            sUserPath = Replace(Trim(sUserPath), "\\", "\")
            FileLoadCOP(Trim(sUserPath), "R")

        End If
        ' The three blocks are independent; when several flags are true, each loads in turn, CoP
        ' first, then SoC, then CS.
        If bFoundSoC = True Then
            sFSGamePath = Trim(lblFoundSoC.Text) & "\fsgame.ltx"
            sFSGamePath = Replace(Trim(sFSGamePath), "\\", "\")
            FileLoadSOC(Trim(sFSGamePath), "L")
            sUserPath = Trim(sSaveFilesPathSOC) & "\user.ltx"
            sUserPath = Replace(Trim(sUserPath), "\\", "\")
            FileLoadSOC(Trim(sUserPath), "R")

        End If
        If bFoundCS = True Then
            sFSGamePath = Trim(lblFoundCS.Text) & "\fsgame.ltx"
            sFSGamePath = Replace(Trim(sFSGamePath), "\\", "\")
            FileLoadCS(Trim(sFSGamePath), "L")
            sUserPath = Trim(sSaveFilesPathCS) & "\user.ltx"
            sUserPath = Replace(Trim(sUserPath), "\\", "\")
            ' This CS block follows the same steps as the two above, with its own label, save path
            ' and loader.
            FileLoadCS(Trim(sUserPath), "R")
        End If

    End Sub

End Class
