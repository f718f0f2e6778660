''' <summary>Save as and Browse, on every tab and side, with their dialogs answered.</summary>
Public Class FileTests

    <Fact>
    Public Sub SaveAsWritesTheTabsTreeToTheFileChosen()
        Dim form = MainForm.Start()
        For Each tab In Tabs(form)
            tab.Choose()
            For Each side In tab.Sides
                side.Tree.Nodes(2).Text = "edited on " & tab.Folder
                Dim saved = IO.Path.Combine(Environment.CurrentDirectory, tab.Folder & "-" & side.FileName)
                Answering(Sub() Raise(side.Save, "Click"), saved)
                Assert.Equal(side.Folder, form.SaveFileDialog1.InitialDirectory)
                Assert.Equal(side.Loaded.Select(Function(l, i) If(i = 2, "edited on " & tab.Folder, l)), IO.File.ReadAllLines(saved))
            Next
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub BrowseOpensTheDialogInTheInstallOrSaveFolder()
        Dim form = MainForm.Start()
        For Each tab In Tabs(form)
            tab.Choose()
            For Each side In tab.Sides
                ' Clearing InitialDirectory first means the check below passes only if Browse sets
                ' the folder itself. Answering gets no file name here, so it cancels the one
                ' dialog that opens.
                form.OpenFileDialog1.InitialDirectory = ""
                Assert.Single(Answering(Sub() Raise(side.Browse, "Click")))
                Assert.Equal(side.Folder, form.OpenFileDialog1.InitialDirectory)
            Next
        Next
        form.Close()
    End Sub

End Class
