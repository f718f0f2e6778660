' Creates or refreshes desktop shortcuts for each game that the StalkerMaint form both found and
' marked for use, through the Windows Script Host shell object. On load, the form shows the chosen
' install folder and disables option boxes that the selected game ignores. Clicking the button
' runs ProcessShortCuts and then closes the form. The flags and the install-folder labels are read
' from StalkerMaint, so they must already be set when this form opens.
Imports IWshRuntimeLibrary

Public Class ShortCuts
    ' The current user's desktop folder, which every shortcut path is built on.
    Private ReadOnly sDesktop As String = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\"

    ''' <summary>
    ''' The three checks run in the order Call of Pripyat, Clear Sky, Shadow of Chernobyl, and each
    ''' overwrites the path label and status text. When several games are selected, the last match
    ''' decides what is shown. Boxes disabled by an earlier match stay disabled.
    ''' </summary>
    Private Sub ShortCuts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Show()
        Me.Refresh()
        lblInfo.Text = "Creates or Updates the games shortcut on the Desktop with user chosen command line entry options."
        ' And does not short-circuit here, but both operands are plain Booleans, so the test is a
        ' logical AND of found and chosen.
        If (StalkerMaint.bFoundCoP And StalkerMaint.bUseCoP) Then
            lblStalkerGamePath.Text = Trim(StalkerMaint.lblFoundCoP.Text)
            ToolStripStatusLabel1.Text = "Call of Pripyat has no valid command line options."
            cbNoIntro.Enabled = False
            cbNoPrefetch.Enabled = False
            cbNoShadows.Enabled = False
        End If
        If (StalkerMaint.bFoundCS And StalkerMaint.bUseCS) Then
            lblStalkerGamePath.Text = Trim(StalkerMaint.lblFoundCS.Text)
            ToolStripStatusLabel1.Text = "Valid command line options are '-noprefetch' and '-noshadows'"
            cbNoIntro.Enabled = False
        End If
        If (StalkerMaint.bFoundSoC And StalkerMaint.bUseSoC) Then
            lblStalkerGamePath.Text = Trim(StalkerMaint.lblFoundSoC.Text)
            ToolStripStatusLabel1.Text = "Valid command line options are '-noprefetch', '-nointro' and '-noshadows'"
        End If
        Me.Focus()
    End Sub

    Private Sub ShortCuts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Dispose()
    End Sub

    ''' <summary>
    ''' The shortcuts are written before Close, so any error message box appears while the form is
    ''' still open.
    ''' </summary>
    Private Sub btnCreateUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateUpdate.Click
        ProcessShortCuts()
        Close()
    End Sub

    ''' <summary>
    ''' Trims the file name, joins it to the desktop folder and reports whether a file exists there.
    ''' A folder with that name counts as absent, because File.Exists is false for directories.
    ''' </summary>
    Function IsShortcutPresent(ByVal sGame As String) As Boolean
        If IO.File.Exists(sDesktop & Trim(sGame)) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Each game block runs on its own. An exception inside one block is shown as a lower-cased
    ''' message, and processing moves on to the next game. Both branches of each block set the same
    ''' properties; the existing-shortcut branch only adds a delete first.
    ''' </summary>
    Private Sub ProcessShortCuts()
        Dim oLink As IWshShortcut
        Dim oShell As New WshShellClass
        If (StalkerMaint.bFoundCoP And StalkerMaint.bUseCoP) Then
            If IsShortcutPresent("S.T.A.L.K.E.R. - Call of Pripyat.lnk") Then
                Try
                    ' WshShell.CreateShortcut loads the properties of a shortcut that already
                    ' exists. Deleting it first makes the rebuilt link start empty, so arguments
                    ' the user has since unchecked are not kept. If the delete throws, the rest of
                    ' the block is skipped and the old shortcut stays as it was.
                    IO.File.Delete(sDesktop & "S.T.A.L.K.E.R. - Call of Pripyat.lnk")
                    oLink = oShell.CreateShortcut(sDesktop & "S.T.A.L.K.E.R. - Call of Pripyat.lnk")
                    ' No Arguments are set for this game, which matches the options disabled for
                    ' it on load.
                    oLink.TargetPath = Trim(StalkerMaint.lblFoundCoP.Text) & "\Stalker-COP.exe"
                    ' In Windows Script Host, window style 3 starts the program maximized.
                    oLink.WindowStyle = 3
                    oLink.Description = "Shortcut created by StalkerMaint."
                    oLink.WorkingDirectory = Trim(StalkerMaint.lblFoundCoP.Text)
                    oLink.IconLocation = Trim(StalkerMaint.lblFoundCoP.Text) & "\stalker_cop.ico"
                    oLink.Save()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToLower)
                End Try
            Else
                Try
                    ' No shortcut exists yet, so a new link is created at that desktop path.
                    oLink = oShell.CreateShortcut(sDesktop & "S.T.A.L.K.E.R. - Call of Pripyat.lnk")
                    oLink.TargetPath = Trim(StalkerMaint.lblFoundCoP.Text) & "\Stalker-COP.exe"
                    oLink.WindowStyle = 3
                    oLink.Description = "Shortcut created by StalkerMaint."
                    oLink.WorkingDirectory = Trim(StalkerMaint.lblFoundCoP.Text)
                    oLink.IconLocation = Trim(StalkerMaint.lblFoundCoP.Text) & "\stalker_cop.ico"
                    oLink.Save()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToLower)
                End Try
            End If
        End If
        If (StalkerMaint.bFoundCS And StalkerMaint.bUseCS) Then
            If IsShortcutPresent("S.T.A.L.K.E.R. - Clear Sky.lnk") Then
                Try
                    IO.File.Delete(sDesktop & "S.T.A.L.K.E.R. - Clear Sky.lnk")
                    oLink = oShell.CreateShortcut(sDesktop & "S.T.A.L.K.E.R. - Clear Sky.lnk")
                    oLink.TargetPath = Trim(StalkerMaint.lblFoundCS.Text) & "\bin\xrEngine.exe"
                    oLink.WindowStyle = 3
                    ' Arguments start empty on a fresh link, so option strings are appended in
                    ' order. For example, both boxes checked gives "-noprefetch -noshadows", while
                    ' only no-shadows gives " -noshadows" with a leading space.
                    If (cbNoPrefetch.Checked) Then
                        oLink.Arguments = "-noprefetch"
                    End If
                    If (cbNoShadows.Checked) Then
                        oLink.Arguments = oLink.Arguments & " -noshadows"
                    End If
                    oLink.Description = "Shortcut created by StalkerMaint."
                    oLink.WorkingDirectory = Trim(StalkerMaint.lblFoundCS.Text)
                    ' The icon path is taken from the install folder, not from the executable in
                    ' its bin subfolder.
                    oLink.IconLocation = Trim(StalkerMaint.lblFoundCS.Text) & "\stalker_cs.ico"
                    oLink.Save()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToLower)
                End Try
            Else
                Try
                    oLink = oShell.CreateShortcut(sDesktop & "S.T.A.L.K.E.R. - Clear Sky.lnk")
                    oLink.TargetPath = Trim(StalkerMaint.lblFoundCS.Text) & "\bin\xrEngine.exe"
                    oLink.WindowStyle = 3
                    If (cbNoPrefetch.Checked) Then
                        oLink.Arguments = "-noprefetch"
                    End If
                    If (cbNoShadows.Checked) Then
                        oLink.Arguments = oLink.Arguments & " -noshadows"
                    End If
                    oLink.Description = "Shortcut created by StalkerMaint."
                    oLink.WorkingDirectory = Trim(StalkerMaint.lblFoundCS.Text)
                    oLink.IconLocation = Trim(StalkerMaint.lblFoundCS.Text) & "\stalker_cs.ico"
                    oLink.Save()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToLower)
                End Try
            End If
        End If
        ' The path to this game's executable uses the same bin subfolder layout as Clear Sky, but
        ' accepts one more option.
        If (StalkerMaint.bFoundSoC And StalkerMaint.bUseSoC) Then
            If IsShortcutPresent("S.T.A.L.K.E.R. - Shadow of Chernobyl.lnk") Then
                Try
                    IO.File.Delete(sDesktop & "S.T.A.L.K.E.R. - Shadow of Chernobyl.lnk")
                    oLink = oShell.CreateShortcut(sDesktop & "S.T.A.L.K.E.R. - Shadow of Chernobyl.lnk")
                    oLink.TargetPath = Trim(StalkerMaint.lblFoundSoC.Text) & "\bin\XR_3DA.exe"
                    oLink.WindowStyle = 3
                    If (cbNoPrefetch.Checked) Then
                        oLink.Arguments = "-noprefetch"
                    End If
                    ' Options are appended in the order prefetch, intro, shadows. All three
                    ' checked gives "-noprefetch -nointro -noshadows", and only no-intro gives "
                    ' -nointro".
                    If (cbNoIntro.Checked) Then
                        oLink.Arguments = oLink.Arguments & " -nointro"
                    End If
                    If (cbNoShadows.Checked) Then
                        oLink.Arguments = oLink.Arguments & " -noshadows"
                    End If
                    oLink.Description = "Shortcut created by StalkerMaint."
                    oLink.WorkingDirectory = Trim(StalkerMaint.lblFoundSoC.Text)
                    oLink.IconLocation = Trim(StalkerMaint.lblFoundSoC.Text) & "\stalker.ico"
                    oLink.Save()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToLower)
                End Try
            Else
                Try
                    ' Built the same way as in the delete branch, starting from a link that did
                    ' not exist before, so the argument string is assembled from empty.
                    oLink = oShell.CreateShortcut(sDesktop & "S.T.A.L.K.E.R. - Shadow of Chernobyl.lnk")
                    oLink.TargetPath = Trim(StalkerMaint.lblFoundSoC.Text) & "\bin\XR_3DA.exe"
                    oLink.WindowStyle = 3
                    If (cbNoPrefetch.Checked) Then
                        oLink.Arguments = "-noprefetch"
                    End If
                    If (cbNoIntro.Checked) Then
                        oLink.Arguments = oLink.Arguments & " -nointro"
                    End If
                    If (cbNoShadows.Checked) Then
                        oLink.Arguments = oLink.Arguments & " -noshadows"
                    End If
                    oLink.Description = "Shortcut created by StalkerMaint."
                    oLink.WorkingDirectory = Trim(StalkerMaint.lblFoundSoC.Text)
                    oLink.IconLocation = Trim(StalkerMaint.lblFoundSoC.Text) & "\stalker.ico"
                    oLink.Save()
                Catch ex As Exception
                    MessageBox.Show(ex.Message.ToLower)
                End Try
            End If
        End If
    End Sub
End Class
