Imports System.Reflection

''' <summary>
''' Drives the program's main form as a user would, on the stand-in machine that tests/run lays
''' out in HOME (stubs/machine.sh).
''' </summary>
Module MainForm

    ''' <summary>One side of a tab: fsgame.ltx on the left, user.ltx on the right.</summary>
    Class Side
        Public Tree As TreeView, Box As TextBox, Undo, Save, Browse As Button
        ''' <summary>The folder as the program names it, and the file the side shows.</summary>
        Public Folder, FileName As String

        ''' <summary>The file's lines as loaded into the tree.</summary>
        Function Loaded() As String()
            Return Lines(IO.Path.Combine(Folder, FileName))
        End Function
    End Class

    ''' <summary>One edition's tab and what the stand-in machine holds for it.</summary>
    Class Tab
        Public Folder, Version As String
        Public Path, VersionLabel, Key, UserName As Label
        Public Gamedata, ShortCut As Button
        Public Left, Right As Side

        Function Sides() As Side()
            Return {Left, Right}
        End Function

        ''' <summary>Brings the tab to the front, as a click on it does.</summary>
        Sub Choose()
            CType(Left.Tree.Parent.Parent, TabControl).SelectedTab = Left.Tree.Parent
            Application.DoEvents()
        End Sub
    End Class

    ''' <summary>The stand-in machine's drive c:, laid out in HOME by stubs/machine.sh.</summary>
    Public ReadOnly Drive As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "c:")

    Function Tabs(ByVal f As Global.StalkerMaint.StalkerMaint) As Tab()
        Return {
            New Tab With {.Folder = "cop", .Version = "1.6.02", .Path = f.lblFoundCoP, .VersionLabel = f.lblVersionCOP, .Key = f.lblKeyCOP,
                .UserName = f.lblUserNameCOP, .Gamedata = f.btnGamedataTrue, .ShortCut = f.btnShortCut,
                .Left = New Side With {.Tree = f.tvLeft, .Box = f.tbInput, .Undo = f.btnUndoLeft, .Save = f.btnSaveLeft,
                    .Browse = f.btnGotoCOP, .Folder = Drive & "/games/cop", .FileName = "fsgame.ltx"},
                .Right = New Side With {.Tree = f.tvRight, .Box = f.tbInputRight, .Undo = f.btnUndoRight, .Save = f.btnSaveRight,
                    .Browse = f.btnGotoCOPuserltx, .Folder = Drive & "/saves/cop/", .FileName = "user.ltx"}},
            New Tab With {.Folder = "cs", .Version = "1.5.10", .Path = f.lblFoundCS, .VersionLabel = f.lblVersionCS, .Key = f.lblKeyCS,
                .UserName = f.lblUserNameCS, .Gamedata = f.btnGamedataTrueCS, .ShortCut = f.btnShortCutCS,
                .Left = New Side With {.Tree = f.tvLeftCS, .Box = f.tbInputLeftCS, .Undo = f.btnUndoLeftCS, .Save = f.btnSaveLeftCS,
                    .Browse = f.btnGotoCS, .Folder = Drive & "/games/cs", .FileName = "fsgame.ltx"},
                .Right = New Side With {.Tree = f.tvRightCS, .Box = f.tbInputRightCS, .Undo = f.btnUndoRightCS, .Save = f.btnSaveRightCS,
                    .Browse = f.btnGotoCSuserltx, .Folder = Drive & "/saves/cs/", .FileName = "user.ltx"}},
            New Tab With {.Folder = "soc", .Version = "1.0006", .Path = f.lblFoundSoC, .VersionLabel = f.lblVersionSOC, .Key = f.lblKeySOC,
                .UserName = f.lblUserNameSOC, .Gamedata = f.btnGamedataTrueSOC, .ShortCut = f.btnShortCutSOC,
                .Left = New Side With {.Tree = f.tvLeftSOC, .Box = f.tbInputLeftSOC, .Undo = f.btnUndoLeftSOC, .Save = f.btnSaveLeftSOC,
                    .Browse = f.btnGotoSOC, .Folder = Drive & "/games/soc", .FileName = "fsgame.ltx"},
                .Right = New Side With {.Tree = f.tvRightSOC, .Box = f.tbInputRightSOC, .Undo = f.btnUndoRightSOC, .Save = f.btnSaveRightSOC,
                    .Browse = f.btnGotoSOCuserltx, .Folder = Drive & "/saves/soc/", .FileName = "user.ltx"}}}
    End Function

    ''' <summary>
    ''' Creates and shows the main form as the program does: the application framework's
    ''' OnCreateMainForm picks the form's default instance, which ShortCuts reads.
    ''' </summary>
    Function Start() As Global.StalkerMaint.StalkerMaint
        Environment.CurrentDirectory = Environment.GetEnvironmentVariable("HOME")
        Global.StalkerMaint.My.MyProject.Forms.StalkerMaint = Nothing
        Dim app As New Global.StalkerMaint.My.MyApplication
        Method(app, "OnCreateMainForm").Invoke(app, Nothing)
        Dim form As Form = app.GetType.GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Private Function Method(ByVal o As Object, ByVal name As String) As MethodInfo
        Dim t As Type = o.GetType
        Do Until t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance) IsNot Nothing
            t = t.BaseType
        Loop
        Return t.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance)
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, through its On... method.</summary>
    Sub Raise(ByVal control As Control, ByVal eventName As String, Optional ByVal e As EventArgs = Nothing)
        Method(control, "On" & eventName).Invoke(control, New Object() {If(e, EventArgs.Empty)})
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs an action that opens modal dialogs and answers each as a user would: a file dialog gets
    ''' the file name given (or is cancelled without one), any other dialog is closed. Returns the
    ''' dialogs answered.
    ''' </summary>
    Function Answering(ByVal action As Action, Optional ByVal fileName As String = Nothing) As List(Of Form)
        Dim answered As New List(Of Form)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).Except(answered).ToList
                        answered.Add(dialog)
                        Dim name = dialog.Controls.OfType(Of ComboBox).FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                        If name IsNot Nothing AndAlso fileName IsNot Nothing Then
                            name.Text = fileName
                            dialog.AcceptButton.PerformClick()
                        Else
                            dialog.Close()
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return answered
    End Function

    ''' <summary>The lines of a file on the stand-in machine as the trees show them.</summary>
    Function Lines(ByVal path As String) As String()
        Return IO.File.ReadAllLines(path).Select(Function(l) LCase(Trim(l))).ToArray
    End Function

    Function Texts(ByVal tree As TreeView) As String()
        Return tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray
    End Function

End Module
