''' <summary>
''' Drives the main form's menu. Exit must dispose the form, and About must open a single About
''' window owned by the main form, showing the product name and version 1.0.0.0.
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub FileExitClosesTheProgram()
        Dim form = MainForm.Start()
        form.mnuExit.PerformClick()
        Application.DoEvents()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpAboutOpensTheAboutWindow()
        Dim form = MainForm.Start()
        form.AboutToolStripMenuItem.PerformClick()
        Application.DoEvents()
        Dim about = Application.OpenForms.OfType(Of Global.StalkerMaint.About).Single
        Assert.Same(form, about.Owner)
        Assert.Equal("StalkerMaint", about.lblProductName.Text)
        Assert.Equal("Version 1.0.0.0", about.lblVersion.Text)
        form.Close()
    End Sub

End Class
