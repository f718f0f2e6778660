''' <summary>Edit, delete, Set gamedata and Undo, on every tab and side of the shown main form.</summary>
Public Class LineTests

    ''' <summary>
    ''' Leaving the box writes its text back into the node with runs of spaces collapsed and
    ''' lower-cased, so "Bind  Jump   KSpace" becomes "bind jump kspace". The node turns red, the
    ''' box is hidden, and every other node keeps its loaded text.
    ''' </summary>
    <Fact>
    Public Sub DoubleClickOpensTheLineAndLeavingTheBoxWritesItBackLowerCasedAndRed()
        Dim form = MainForm.Start()
        For Each tab In Tabs(form)
            tab.Choose()
            For Each side In tab.Sides
                Dim node = side.Tree.Nodes(2)
                side.Tree.SelectedNode = node
                Raise(side.Tree, "DoubleClick")
                Assert.True(side.Box.Visible, side.Box.Name)
                Assert.Equal(node.Text, side.Box.Text)
                Dim enter As New KeyEventArgs(Keys.Enter)
                Raise(side.Box, "KeyUp", enter)
                ' Enter in the edit box must come back marked handled.
                Assert.True(enter.Handled, side.Box.Name)
                side.Box.Text = "Bind  Jump   KSpace"
                Raise(side.Box, "LostFocus")
                Assert.Equal("bind jump kspace", node.Text)
                Assert.Equal(Color.Red, node.BackColor)
                Assert.False(side.Box.Visible, side.Box.Name)
                Assert.Equal(side.Loaded.Where(Function(l, i) i <> 2), Texts(side.Tree).Where(Function(l, i) i <> 2))
            Next
        Next
        form.Close()
    End Sub

    ''' <summary>
    ''' With the box emptied, losing focus must open exactly one message box, which Answering closes
    ''' because it has no file name. The box stays open and no node text changes.
    ''' </summary>
    <Fact>
    Public Sub AnEmptyBoxAsksForValidDataAndChangesNothing()
        Dim form = MainForm.Start()
        For Each tab In Tabs(form)
            tab.Choose()
            For Each side In tab.Sides
                side.Tree.SelectedNode = side.Tree.Nodes(2)
                Raise(side.Tree, "DoubleClick")
                side.Box.Text = ""
                Dim answered = Answering(Sub() Raise(side.Box, "LostFocus"))
                Assert.Equal("MessageBoxForm", answered.Single.GetType.Name)
                Assert.True(side.Box.Visible, side.Box.Name)
                Assert.Equal(side.Loaded, Texts(side.Tree))
            Next
        Next
        form.Close()
    End Sub

    <Fact>
    Public Sub DeleteKeyRemovesTheSelectedLine()
        Dim form = MainForm.Start()
        For Each tab In Tabs(form)
            tab.Choose()
            For Each side In tab.Sides
                side.Tree.SelectedNode = side.Tree.Nodes(1)
                ' Delete acts on KeyUp and removes only the selected node, index 1, leaving the
                ' rest in their loaded order.
                Raise(side.Tree, "KeyUp", New KeyEventArgs(Keys.Delete))
                Assert.Equal(side.Loaded.Where(Function(l, i) i <> 1), Texts(side.Tree))
            Next
        Next
        form.Close()
    End Sub

    ''' <summary>
    ''' Set gamedata changes only the left tree. It flips two lines: $game_data$ goes from false to
    ''' true, and $game_config$ goes from true to false, with spaces around its bars. Those two
    ''' nodes, at indexes 3 and 4, are then the only yellow ones.
    ''' </summary>
    <Fact>
    Public Sub SetGamedataTogglesTheGamedataLinesAndMarksThemYellow()
        Dim form = MainForm.Start()
        For Each tab In Tabs(form)
            tab.Choose()
            ' Loaded reads the file again on every call, so it is captured here, before the click.
            Dim loaded = tab.Left.Loaded
            Raise(tab.Gamedata, "Click")
            Dim toggled = loaded.Select(Function(l) l.Replace("$game_data$ = false| true|", "$game_data$ = true| true|").
                Replace("$game_config$ = true| true| $fs_root$| gamedata\config\", "$game_config$ = false | true | $fs_root$ | gamedata\config\"))
            Assert.Equal(toggled, Texts(tab.Left.Tree))
            Assert.Equal({3, 4}, tab.Left.Tree.Nodes.Cast(Of TreeNode).Select(Function(n, i) If(n.BackColor = Color.Yellow, i, -1)).Where(Function(i) i >= 0))
        Next
        form.Close()
    End Sub

    ''' <summary>
    ''' After the gamedata toggle, an edit, a delete and another double-click, Undo must restore the
    ''' loaded lines. It must also clear every back colour, both red and yellow, and hide the edit
    ''' box.
    ''' </summary>
    <Fact>
    Public Sub UndoRebuildsTheTreeFromTheLinesAsLoaded()
        Dim form = MainForm.Start()
        For Each tab In Tabs(form)
            tab.Choose()
            Raise(tab.Gamedata, "Click")
            For Each side In tab.Sides
                side.Tree.SelectedNode = side.Tree.Nodes(2)
                Raise(side.Tree, "DoubleClick")
                side.Box.Text = "changed"
                Raise(side.Box, "LostFocus")
                Raise(side.Tree, "KeyUp", New KeyEventArgs(Keys.Delete))
                Raise(side.Tree, "DoubleClick")
                Raise(side.Undo, "Click")
                Assert.Equal(side.Loaded, Texts(side.Tree))
                Assert.All(side.Tree.Nodes.Cast(Of TreeNode), Sub(n) Assert.True(n.BackColor.IsEmpty, n.Text))
                Assert.False(side.Box.Visible, side.Box.Name)
            Next
        Next
        form.Close()
    End Sub

End Class
