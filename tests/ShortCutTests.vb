Imports System.IO

''' <summary>
''' On each tab, the shortcut button opens a single ShortCuts window for the install folder shown on
''' that tab. Its create button writes the edition's .lnk file to the Desktop folder under HOME and
''' then disposes the window.
''' </summary>
Public Class ShortCutTests

    <Fact>
    Public Sub ShortCutWritesTheEditionsShortcutOnTheUsersDesktopWithTheCheckedOptions()
        Dim form = MainForm.Start()
        Dim desktop = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "Desktop")
        ' Per edition: the shortcut, its target and icon in the install folder, the arguments with
        ' every option the edition takes checked, and which of nointro, noprefetch, noshadows it takes.
        Dim editions = {
            ("Call of Pripyat", "\Stalker-COP.exe", "\stalker_cop.ico", "", {False, False, False}),
            ("Clear Sky", "\bin\xrEngine.exe", "\stalker_cs.ico", "-noprefetch -noshadows", {False, True, True}),
            ("Shadow of Chernobyl", "\bin\XR_3DA.exe", "\stalker.ico", "-noprefetch -nointro -noshadows", {True, True, True})}
        ' The first pass checks every enabled option and the second checks none, so the arguments
        ' line is either the edition's full string or empty. An option that is disabled is never
        ' checked, because check And o.Enabled is False for it.
        For Each check In {True, False}
            For Each pair In Tabs(form).Zip(editions, Function(tab, edition) (tab, edition))
                Dim tab = pair.tab, edition = pair.edition
                tab.Choose()
                Raise(tab.ShortCut, "Click")
                Dim window = Application.OpenForms.OfType(Of Global.StalkerMaint.ShortCuts).Single
                Assert.Equal(tab.Path.Text, window.lblStalkerGamePath.Text)
                Dim options = {window.cbNoIntro, window.cbNoPrefetch, window.cbNoShadows}
                ' Item5 gives the enabled state in the order nointro, noprefetch, noshadows. For
                ' example, Clear Sky's {False, True, True} matches its arguments "-noprefetch
                ' -noshadows".
                Assert.Equal(edition.Item5, options.Select(Function(o) o.Enabled))
                For Each o In options
                    o.Checked = check And o.Enabled
                Next
                ' A successful create must open no dialog at all.
                Assert.Empty(Answering(Sub() Raise(window.btnCreateUpdate, "Click")))
                Assert.True(window.IsDisposed)
                Dim folder = tab.Path.Text
                ' IWshShortcut.Save writes one "Name=value" line per field. The target and icon
                ' are therefore the install folder plus the edition's path, the working directory
                ' is the folder itself, and the window style is 3.
                Assert.Equal({"TargetPath=" & folder & edition.Item2, "Arguments=" & If(check, edition.Item4, ""),
                              "Description=Shortcut created by StalkerMaint.", "WorkingDirectory=" & folder,
                              "IconLocation=" & folder & edition.Item3, "WindowStyle=3"},
                             File.ReadAllLines(Path.Combine(desktop, "S.T.A.L.K.E.R. - " & edition.Item1 & ".lnk")))
            Next
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub AShortcutThatCannotBeReplacedIsReportedAndTheWindowStillCloses()
        Dim form = MainForm.Start()
        Dim desktop = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "Desktop")
        For Each tab In Tabs(form)
            tab.Choose()
            Raise(tab.ShortCut, "Click")
            Raise(Application.OpenForms.OfType(Of Global.StalkerMaint.ShortCuts).Single.btnCreateUpdate, "Click")
        Next
        ' Each edition's shortcut is now on the desktop; made immutable, it can be neither deleted
        ' nor written, even by root.
        Dim links = Directory.GetFiles(desktop, "*.lnk")
        ' The contents are kept so that the failed attempts below can be shown to leave every
        ' shortcut unchanged.
        Dim saved = links.Select(Function(l) File.ReadAllText(l)).ToArray
        For Each link In links
            ' chattr +i makes each file immutable, so replacing it fails. The Finally block clears
            ' the flag even when an assertion throws, so the files stay writable afterwards.
            Diagnostics.Process.Start("chattr", "+i """ & link & """").WaitForExit()
        Next
        Try
            For Each tab In Tabs(form)
                tab.Choose()
                Raise(tab.ShortCut, "Click")
                Dim window = Application.OpenForms.OfType(Of Global.StalkerMaint.ShortCuts).Single
                Dim answered = Answering(Sub() Raise(window.btnCreateUpdate, "Click"))
                ' Each failure is reported by exactly one message box, and the window is disposed
                ' all the same.
                Assert.Equal("MessageBoxForm", answered.Single.GetType.Name)
                Assert.True(window.IsDisposed)
            Next
            Assert.Equal(saved, links.Select(Function(l) File.ReadAllText(l)))
        Finally
            For Each link In links
                Diagnostics.Process.Start("chattr", "-i """ & link & """").WaitForExit()
            Next
        End Try
        form.Close()
    End Sub

End Class
