Imports System.Reflection

''' <summary>
''' Drives the program's main form as a user would, on the stand-in machine that tests/run lays
''' out in HOME (stubs/machine.sh).
''' </summary>
Module MainForm

    ''' <summary>One edition's tab: its folders on the stand-in machine and its controls.</summary>
    Class Tab
        Public Folder, Version As String
        Public Path, VersionLabel, Key, UserName As Label
        Public Left, Right As TreeView
        Public LeftBox, RightBox As TextBox
        Public Gamedata, UndoLeft, UndoRight, SaveLeft, SaveRight, BrowseLeft, BrowseRight, ShortCut As Button
    End Class

    Function Tabs(ByVal f As Global.StalkerMaint.StalkerMaint) As Tab()
        Return {
            New Tab With {.Folder = "cop", .Version = "1.6.02", .Path = f.lblFoundCoP, .VersionLabel = f.lblVersionCOP, .Key = f.lblKeyCOP,
                .UserName = f.lblUserNameCOP, .Left = f.tvLeft, .Right = f.tvRight, .LeftBox = f.tbInput, .RightBox = f.tbInputRight,
                .Gamedata = f.btnGamedataTrue, .UndoLeft = f.btnUndoLeft, .UndoRight = f.btnUndoRight, .SaveLeft = f.btnSaveLeft,
                .SaveRight = f.btnSaveRight, .BrowseLeft = f.btnGotoCOP, .BrowseRight = f.btnGotoCOPuserltx, .ShortCut = f.btnShortCut},
            New Tab With {.Folder = "cs", .Version = "1.5.10", .Path = f.lblFoundCS, .VersionLabel = f.lblVersionCS, .Key = f.lblKeyCS,
                .UserName = f.lblUserNameCS, .Left = f.tvLeftCS, .Right = f.tvRightCS, .LeftBox = f.tbInputLeftCS, .RightBox = f.tbInputRightCS,
                .Gamedata = f.btnGamedataTrueCS, .UndoLeft = f.btnUndoLeftCS, .UndoRight = f.btnUndoRightCS, .SaveLeft = f.btnSaveLeftCS,
                .SaveRight = f.btnSaveRightCS, .BrowseLeft = f.btnGotoCS, .BrowseRight = f.btnGotoCSuserltx, .ShortCut = f.btnShortCutCS},
            New Tab With {.Folder = "soc", .Version = "1.0006", .Path = f.lblFoundSoC, .VersionLabel = f.lblVersionSOC, .Key = f.lblKeySOC,
                .UserName = f.lblUserNameSOC, .Left = f.tvLeftSOC, .Right = f.tvRightSOC, .LeftBox = f.tbInputLeftSOC, .RightBox = f.tbInputRightSOC,
                .Gamedata = f.btnGamedataTrueSOC, .UndoLeft = f.btnUndoLeftSOC, .UndoRight = f.btnUndoRightSOC, .SaveLeft = f.btnSaveLeftSOC,
                .SaveRight = f.btnSaveRightSOC, .BrowseLeft = f.btnGotoSOC, .BrowseRight = f.btnGotoSOCuserltx, .ShortCut = f.btnShortCutSOC}}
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

    ''' <summary>The lines of a file on the stand-in machine as the trees show them.</summary>
    Function Lines(ByVal path As String) As String()
        Return IO.File.ReadAllLines(path).Select(Function(l) LCase(Trim(l))).ToArray
    End Function

    Function Texts(ByVal tree As TreeView) As String()
        Return tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray
    End Function

End Module
