' Each game variant, CS and SoC, has a left and a right tree view that are edited as text lines,
' with the left saved by default as fsgame.ltx and the right as user.ltx. FileLoadCS reads a file
' line by line into a tree and into a matching list box, and the list box keeps the as-loaded copy
' that the Undo buttons rebuild from. A double-click opens a side text box, and when that box
' loses focus EditNodesCS writes its text back into the selected node. The Save buttons pass the
' whole tree to FileSaveFSGame or FileSaveUser. Loading the left CS file also sets
' sSaveFilesPathCS, which the right-hand Save uses as its starting folder.
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Text

Partial Public Class StalkerMaint
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Flips the value on every left-tree line whose trimmed text has "gamedata" after its first
    ''' character and marks the line yellow. A line with "false" gets every "false" turned to
    ''' "true". Otherwise a line with "true" gets "true" turned to "false" in the first pipe field
    ''' only.
    ''' </summary>
    Private Sub btnGamedataTrueCS_Click(sender As System.Object, e As System.EventArgs) Handles btnGamedataTrueCS.Click
   
        If tvLeftCS.Nodes.Count = 0 Then Exit Sub

        For Each oPnode As TreeNode In tvLeftCS.Nodes
            iPos = InStr(Trim(oPnode.Text),"gamedata",CompareMethod.Text)
            ' InStr is 1-based and returns 0 when there is no match, so "> 1" also skips a match
            ' at the very first character.
            If iPos > 1 Then
                oPnode.BackColor = Color.Yellow

                iPos = InStr(Trim(oPnode.Text),"false",CompareMethod.Text)
                If iPos > 1 Then
                    ' With CompareMethod.Text the match ignores case, and the count of -1 replaces
                    ' every occurrence in the line, not just the first one.
                    oPnode.Text = Replace(Trim(oPnode.Text),"false","true",1,-1,CompareMethod.Text)
                Else 
                    ' The split is done on the untrimmed text. The rebuild below expects at least
                    ' four pipe-separated fields and keeps only the first four. For example, "a =
                    ' true|b|c|gamedata" becomes "a = false | b | c | gamedata".
                    Dim sLine() as String = Split(oPnode.Text, "|", -1, CompareMethod.Text)
                     iPos = InStr(Trim(oPnode.Text),"true",CompareMethod.Text)
                     If iPos > 1 Then
                        sLine(0) = Replace(Trim(sLine(0)),"true","false",1,-1,CompareMethod.Text)      
                        oPnode.Text =  Trim(sLine(0))  & " | " & _
                                       Trim(sLine(1))  & " | " & _
                                       Trim(sLine(2))  & " | " & _
                                       Trim(sLine(3))
                    End If
                end if
            End If      'isgamedata
        Next

    End Sub

    ''' <summary>
    ''' Throws away all edits and colours on the left CS tree and rebuilds it from lbLeftCS, which
    ''' FileLoadCS filled with the lines as they were read. It also hides the edit box so a pending
    ''' edit is not written back.
    ''' </summary>
    Private Sub btnUndoLeftCS_Click(sender As System.Object, e As System.EventArgs) Handles btnUndoLeftCS.Click

       tbInputLeftCS.Text = ""
       tbInputLeftCS.Enabled = False
       tbInputLeftCS.Visible = False 

       tvLeftCS.Nodes.Clear()

        Dim oFont As New System.Drawing.Font(Me.Font.FontFamily,8, FontStyle.Regular)

       ' Each rebuilt node gets the same lowercased, trimmed line as its Name, Tag and Text, as a
       ' freshly loaded node does, but here it also gets the 8-point font.
       For i As Integer = 0 To lbLeftCS.Items.Count - 1
            Dim oPnode As New TreeNode("",0,20)
            oPnode.NodeFont = oFont 
            oPnode.Name = LCase(Trim(lbLeftCS.Items(i).ToString)) 
            oPnode.Tag = LCase(Trim(lbLeftCS.Items(i).ToString))
            oPnode.Text = LCase(Trim(lbLeftCS.Items(i).ToString))
            oPnode.ForeColor = Color.Black
            tvLeftCS.Nodes.Add(oPnode)
        Next 

    End Sub

    ''' <summary>
    ''' Does nothing on an empty tree. Otherwise it asks for a target file, starting in the folder
    ''' shown in lblFoundCS, and hands the tree to FileSaveFSGame.
    ''' </summary>
    Private Sub btnSaveLeftCS_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveLeftCS.Click

        If (tvLeftCS.Nodes.Count) < 1 Then Exit Sub

        SaveFileDialog1.FileName = "fsgame.ltx"
        SaveFileDialog1.Title = "Save File Dialog"
        SaveFileDialog1.Filter = "Text files (*.ltx)|*.ltx|All files (*.*)|*.*"

        SaveFileDialog1.InitialDirectory = Trim(lblFoundCS.Text)    
        SaveFileDialog1.OverwritePrompt = True

        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
             FileSaveFSGame(Trim(SaveFileDialog1.FileName), tvLeftCS)                
        End If
   
    End Sub

    ''' <summary>
    ''' Same rebuild as the left-hand Undo, but for the right CS tree from lbRightCS.
    ''' </summary>
    Private Sub btnUndoRightCS_Click(sender As System.Object, e As System.EventArgs) Handles btnUndoRightCS.Click
               
         tbInputRightCS.Text = ""
        tbInputRightCS.Enabled = False
       tbInputRightCS.Visible = False 

       tvRightCS.Nodes.Clear()

         Dim oFont As New System.Drawing.Font(Me.Font.FontFamily,8, FontStyle.Regular)

       For i As Integer = 0 To lbRightCS.Items.Count - 1
            Dim oPnode As New TreeNode("",0,20)
            oPnode.NodeFont = oFont 
            oPnode.Name = LCase(Trim(lbRightCS.Items(i).ToString)) 
            oPnode.Tag = LCase(Trim(lbRightCS.Items(i).ToString))
            oPnode.Text = LCase(Trim(lbRightCS.Items(i).ToString))
            oPnode.ForeColor = Color.Black
            tvRightCS.Nodes.Add(oPnode)
        Next 

    End Sub

    ''' <summary>
    ''' Saves the right CS tree through FileSaveUser. The dialog starts in sSaveFilesPathCS, which
    ''' is only set when the left file was loaded and had a matching $app_data_root$ line.
    ''' </summary>
    Private Sub btnSaveRightCS_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveRightCS.Click

        If (tvRightCS.Nodes.Count) < 1 Then Exit Sub

        SaveFileDialog1.FileName = "user.ltx"
        SaveFileDialog1.Title = "Save File Dialog"
        SaveFileDialog1.Filter = "Text files (*.ltx)|*.ltx|All files (*.*)|*.*"

        SaveFileDialog1.InitialDirectory = Trim(sSaveFilesPathCS)    
        SaveFileDialog1.OverwritePrompt = True

        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
             FileSaveUser(Trim(SaveFileDialog1.FileName), tvRightCS)
        End If
                                        
    End Sub

    ''' <summary>
    ''' sLeftRight picks the target: "L" for tvLeftCS and lbLeftCS, "R" for tvRightCS and lbRightCS.
    ''' Every line read, including a blank one, becomes one node and one list-box entry, so the
    ''' order of lines is kept.
    ''' </summary>
    Private Sub FileLoadCS(ByVal sFileName As String, ByVal sLeftRight as String)

        Dim oSr As StreamReader = Nothing
        Try
            Dim sTemp As string

            ' Read in the system's code page, so a non-ASCII folder name keeps its letters.
            oSr = New StreamReader(Trim(sFileName), System.Text.Encoding.Default)
            sTemp = oSr.ReadLine()
            Do While (sTemp IsNot Nothing)

                If Not IsNothing(sTemp) Then
                   
                    ' Tabs become spaces first so the passes below also shrink tab runs. Each pass
                    ' replaces runs of that exact width, so 7 spaces become 1 space plus 2 left
                    ' over from the 5-space pass, and then 1 in the 3-space pass. The second set
                    ' of passes catches runs the first set leaves behind.
                    sTemp = Replace(Trim(sTemp),vbTab," ",1,-1,CompareMethod.Text)

                    'clean out extra spaces.
                    sTemp =  Replace(Trim(sTemp),"     "," ",1,-1,CompareMethod.Text)
                    sTemp =  Replace(Trim(sTemp),"    "," ",1,-1,CompareMethod.Text)
                    sTemp =  Replace(Trim(sTemp),"   "," ",1,-1,CompareMethod.Text)
                    sTemp =  Replace(Trim(sTemp),"  "," ",1,-1,CompareMethod.Text)

                    sTemp =  Replace(Trim(sTemp),"     "," ",1,-1,CompareMethod.Text)
                    sTemp =  Replace(Trim(sTemp),"    "," ",1,-1,CompareMethod.Text)
                    sTemp =  Replace(Trim(sTemp),"   "," ",1,-1,CompareMethod.Text)
                    sTemp =  Replace(Trim(sTemp),"  "," ",1,-1,CompareMethod.Text)

                    If sLeftRight = "L" then 
                        ' Only on the left file: on a line like "$app_data_root$ = a | b |
                        ' c:\games\x\", the text after the first "=" is split on "|". The third
                        ' field, "c:\games\x\", is kept as the user-file folder when it contains a
                        ' colon.
                        iPos = InStr(LCase(Trim(sTemp)),"$app_data_root$",CompareMethod.Text)
                        If iPos > 0 And InStr(sTemp, "=") > 0 Then 
                            sArray = Split(Trim(sTemp),"=",-1,CompareMethod.Text)  
                            sArray2 = Split(Trim(sArray(1)),"|",-1,CompareMethod.Text)
                            ' A line with fewer than three pipe fields clears iPos, so the path is
                            ' left as it was.
                            If UBound(sArray2) < 2 Then iPos = 0 Else iPos = InStr(Trim(sArray2(2)),":",CompareMethod.Text)
                            If iPos > 0 Then 
                                sSaveFilesPathCS = Trim(sArray2(2))
                            End If
                        End If
                    End If
                  
                    ' Lowercasing happens after the path was taken, so sSaveFilesPathCS keeps its
                    ' original case while the node and list text are all lowercase.
                    sTemp = LCase(Trim(sTemp))

                    'create the node
                    Dim oPnode As New TreeNode("",0,20)
                    oPnode.Name = LCase(Trim(sTemp)) 
                    oPnode.Tag = LCase(Trim(sTemp))
                    oPnode.Text = LCase(Trim(sTemp))
                    oPnode.ForeColor = Color.Black

                    If sLeftRight = "L" then 
                        tvLeftCS.Nodes.Add(oPnode)
                    End If

                     If sLeftRight = "R" then 
                        tvRightCS.Nodes.Add(oPnode)
                    End If
  
                    If sLeftRight = "L" then
                        tvLeftCS.Nodes(tvLeftCS.Nodes.Count - 1).EnsureVisible()
                    End If

                    If sLeftRight = "R" then
                        tvRightCS.Nodes(tvRightCS.Nodes.Count - 1).EnsureVisible()
                    End If


                    If sLeftRight = "L" then 
                        lbLeftCS.Items.Add(sTemp)
                    End If

                    If sLeftRight = "R" then 
                        lbRightCS.Items.Add(sTemp)
                    End If

                    ' The first node loaded on this side is kept, to be selected at the end.
                    If sLeftRight = "L" And tvLeftCS.Nodes.Count = 1 Then oPnodefirstleftcs = oPnode
                    If sLeftRight = "R" And tvRightCS.Nodes.Count = 1 Then oPnodefirstrightcs = oPnode

                    ' Overwritten on every line, so after the loop this holds the final node.
                    If sLeftRight = "L" Then oPnodelastleftcs = oPnode
                    If sLeftRight = "R" Then oPnodelastrightcs = oPnode
                 
            End If 'isnothing

            sTemp = oSr.ReadLine()
            If IsNothing(sTemp) Then
                Exit Do
            End If

            Loop

        Catch se As Exception

            ' On a read error the nodes already added stay in the tree and list box. The Finally
            ' block still closes the reader.
            MessageBox.Show("Error: " & se.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Finally
            If oSr IsNot Nothing Then oSr.Close()
        End Try

        'scroll tree to the beginning
         if sLeftRight = "L" then
            ' Selecting the last node scrolls to the bottom, and then selecting the first node
            ' scrolls back up, leaving the first line both selected and in view.
            tvLeftCS.SelectedNode  = oPnodelastleftcs  'causes a scroll to the end of the items list
            tvLeftCS.SelectedNode  = oPnodefirstleftcs   
         End If

         if sLeftRight = "R" then
            tvRightCS.SelectedNode  = oPnodelastrightcs 
            tvRightCS.SelectedNode  = oPnodefirstrightcs   
         End If

    End Sub

    ''' <summary>
    ''' Commits or deletes on the selected node of the chosen side. sAction is "Edit" or "Delete",
    ''' and "Add" returns at once with no change. Whatever happens, the Finally block empties and
    ''' hides the text box and gives focus back to the tree.
    ''' </summary>
    Private Sub EditNodesCS(ByVal sAction As String, ByVal oTextbox as Textbox, byVal sLeftRight as String)

        ' An empty box is only accepted for Delete, which does not use the text.
        If oTextbox.Text.Length = 0 And sAction <> "Delete" Then
            MessageBox.Show ("Please enter valid data.")
            Exit Sub
        End If

        'remove extra double spaces now as we want a node to contain only one space, quotes of course excepted
       Do While oTextbox.Text.IndexOf("  ") <> -1
               oTextbox.Text = oTextbox.Text.Replace("  "," ")
       Loop

        Try
            Select sAction
                Case "Add"
                    Exit Sub
                Case "Edit"
                    If Trim(sLeftRight) = "L"  then 
                        ' Name, Text and Tag are kept equal, as at load time, so the saves see the
                        ' edited value.
                        tvLeftCS.SelectedNode.Name = LCase(Trim(oTextbox.Text))
                        tvLeftCS.SelectedNode.Text = LCase(Trim(oTextbox.Text))
                        tvLeftCS.SelectedNode.Tag = LCase(Trim(oTextbox.Text))
                        ' Red marks the line as edited by hand. The Undo buttons are the only way
                        ' to clear it.
                        tvLeftCS.SelectedNode.BackColor = Color.Red 
                    End If
                    If Trim(sLeftRight) = "R"  then          
                        tvRightCS.SelectedNode.Name = LCase(Trim(oTextbox.Text))
                        tvRightCS.SelectedNode.Text = LCase(Trim(oTextbox.Text))
                        tvRightCS.SelectedNode.Tag = LCase(Trim(oTextbox.Text))
                        tvRightCS.SelectedNode.BackColor = Color.Red 
                        Exit Sub
                    End If
                Case "Delete"
                    If Trim(sLeftRight) = "L"  then                      
                        tvLeftCS.SelectedNode.Remove()
                    End If
                    If Trim(sLeftRight) = "R"  then                      
                        tvRightCS.SelectedNode.Remove()
                    End If
              End Select

        Catch se As Exception

            MessageBox.Show (se.ToString)

        Finally
            oTextbox.Text = ""
            oTextbox.Visible = False
            oTextbox.Enabled = False
            
            If Trim(sLeftRight) = "L"  then 
                tvLeftCS.Focus()
            End If

             If Trim(sLeftRight) = "R"  then 
                tvRightCS.Focus()
            End If

        End Try

    End Sub

  
    Private Sub tbInputLeftCS_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tbInputLeftCS.KeyUp
        ' Enter is turned into a Tab, which moves focus away and fires LostFocus, and that is
        ' where the edit is saved.
        If e.KeyValue = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send ( vbTab)
            e.Handled = True
        End If    
    End Sub

    ''' <summary>
    ''' Leaving the box by any means commits the text into the selected left node.
    ''' </summary>
    Private Sub tbInputLeftCS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInputLeftCS.LostFocus
        EditNodesCS("Edit", tbInputLeftCS, "L")
    End Sub

        Private Sub tbInputRightCS_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tbInputRightCS.KeyUp
        If e.KeyValue = Keys.Enter Then
            System.Windows.Forms.SendKeys.Send ( vbTab )
            e.Handled = True
        End If    
    End Sub

       Private Sub tbInputRightCS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInputRightCS.LostFocus
       EditNodesCS("Edit", tbInputRightCS, "R")
    End Sub

    ''' <summary>
    ''' Opens the edit box filled with the selected node's text. Nothing is written until the box
    ''' loses focus.
    ''' </summary>
    Private Sub tvLeftCS_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles tvLeftCS.DoubleClick
        If tvLeftCS.Nodes.Count = 0 Then Exit Sub

        tbInputLeftCS.Text = Trim(tvLeftCS.SelectedNode.Text)
        tbInputLeftCS.Visible = True
        tbInputLeftCS.Enabled = True
    End Sub

    Private Sub tvLeftCS_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tvLeftCS.KeyUp
        ' The Delete key removes the selected node. The text box passed in is only cleared and
        ' hidden afterwards.
        If e.KeyCode = Keys.Delete And tvLeftCS.SelectedNode IsNot Nothing Then
            EditNodesCS("Delete", tbInput, "L")
        End If
    End Sub


       Private Sub tvRightCS_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles tvRightCS.DoubleClick
        If tvRightCS.Nodes.Count = 0 Then Exit Sub

        tbInputRightCS.Text = Trim(tvRightCS.SelectedNode.Text)
        tbInputRightCS.Visible = True
        tbInputRightCS.Enabled = True
    End Sub

    Private Sub tvRightCS_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles tvRightCS.KeyUp
        If e.KeyCode = Keys.Delete And tvRightCS.SelectedNode IsNot Nothing Then
            EditNodesCS("Delete", tbInput, "R")
        End If
    End Sub


    ''' <summary>
    ''' Opens the folder shown in lblFoundSoC via Browses.
    ''' </summary>
    Private Sub btnGotoSOC_Click(sender As System.Object, e As System.EventArgs) Handles btnGotoSOC.Click
        Browses(lblFoundSoC.Text)
    End Sub

    ''' <summary>
    ''' Opens the SoC user-file folder found while loading.
    ''' </summary>
    Private Sub btnGotoSOCuserltx_Click(sender As System.Object, e As System.EventArgs) Handles btnGotoSOCuserltx.Click
        Browses(sSaveFilesPathSOC)
    End Sub

    ''' <summary>
    ''' Same value flip as the CS button, applied to the left SoC tree.
    ''' </summary>
    Private Sub btnGamedataTrueSOC_Click(sender As System.Object, e As System.EventArgs) Handles btnGamedataTrueSOC.Click

         If tvLeftSOC.Nodes.Count = 0 Then Exit Sub

        For Each oPnode As TreeNode In tvLeftSOC.Nodes
            iPos = InStr(Trim(oPnode.Text),"gamedata",CompareMethod.Text)
            If iPos > 1 Then
                oPnode.BackColor = Color.Yellow

                iPos = InStr(Trim(oPnode.Text),"false",CompareMethod.Text)
                If iPos > 1 Then
                    oPnode.Text = Replace(Trim(oPnode.Text),"false","true",1,-1,CompareMethod.Text)
                Else 
                    Dim sLine() as String = Split(oPnode.Text, "|", -1, CompareMethod.Text)
                     iPos = InStr(Trim(oPnode.Text),"true",CompareMethod.Text)
                     If iPos > 1 Then
                        sLine(0) = Replace(Trim(sLine(0)),"true","false",1,-1,CompareMethod.Text)      
                        oPnode.Text =  Trim(sLine(0))  & " | " & _
                                       Trim(sLine(1))  & " | " & _
                                       Trim(sLine(2))  & " | " & _
                                       Trim(sLine(3))
                    End If
                end if
            End If      'isgamedata
        Next

    End Sub

    ''' <summary>
    ''' Rebuilds the left SoC tree from lbLeftSOC, discarding edits, as the CS Undo does.
    ''' </summary>
    Private Sub btnUndoLeftSOC_Click(sender As System.Object, e As System.EventArgs) Handles btnUndoLeftSOC.Click

       tbInputLeftSOC.Text = ""
       tbInputLeftSOC.Enabled = False
       tbInputLeftSOC.Visible = False 

       tvLeftSOC.Nodes.Clear()

        Dim oFont As New System.Drawing.Font(Me.Font.FontFamily,8, FontStyle.Regular)

       For i As Integer = 0 To lbLeftSOC.Items.Count - 1
            Dim oPnode As New TreeNode("",0,20)
            oPnode.NodeFont = oFont 
            oPnode.Name = LCase(Trim(lbLeftSOC.Items(i).ToString)) 
            oPnode.Tag = LCase(Trim(lbLeftSOC.Items(i).ToString))
            oPnode.Text = LCase(Trim(lbLeftSOC.Items(i).ToString))
            oPnode.ForeColor = Color.Black
            tvLeftSOC.Nodes.Add(oPnode)
        Next 

    End Sub

    ''' <summary>
    ''' Saves the left SoC tree through FileSaveFSGame, starting in the folder from lblFoundSoC.
    ''' </summary>
    Private Sub btnSaveLeftSOC_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveLeftSOC.Click

        If (tvLeftSOC.Nodes.Count) < 1 Then Exit Sub

        SaveFileDialog1.FileName = "fsgame.ltx"
        SaveFileDialog1.Title = "Save File Dialog"
        SaveFileDialog1.Filter = "Text files (*.ltx)|*.ltx|All files (*.*)|*.*"

        SaveFileDialog1.InitialDirectory = Trim(lblFoundSoC.Text)    
        SaveFileDialog1.OverwritePrompt = True

        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
             FileSaveFSGame(Trim(SaveFileDialog1.FileName), tvLeftSOC)                
        End If
    End Sub

      ''' <summary>
      ''' Rebuilds the right SoC tree from lbRightSOC and hides its edit box.
      ''' </summary>
      Private Sub btnUndoRightSOC_Click(sender As System.Object, e As System.EventArgs) Handles btnUndoRightSOC.Click
               
         tbInputRightSOC.Text = ""
        tbInputRightSOC.Enabled = False
       tbInputRightSOC.Visible = False 

       tvRightSOC.Nodes.Clear()

         Dim oFont As New System.Drawing.Font(Me.Font.FontFamily,8, FontStyle.Regular)

       For i As Integer = 0 To lbRightSOC.Items.Count - 1
            Dim oPnode As New TreeNode("",0,20)
            oPnode.NodeFont = oFont 
            oPnode.Name = LCase(Trim(lbRightSOC.Items(i).ToString)) 
            oPnode.Tag = LCase(Trim(lbRightSOC.Items(i).ToString))
            oPnode.Text = LCase(Trim(lbRightSOC.Items(i).ToString))
            oPnode.ForeColor = Color.Black
            tvRightSOC.Nodes.Add(oPnode)
        Next 

    End Sub

    ''' <summary>
    ''' Saves the right SoC tree through FileSaveUser, but only when the tree has nodes.
    ''' </summary>
    Private Sub btnSaveRightSOC_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveRightSOC.Click

        If (tvRightSOC.Nodes.Count) < 1 Then Exit Sub

        SaveFileDialog1.FileName = "user.ltx"
        SaveFileDialog1.Title = "Save File Dialog"
        SaveFileDialog1.Filter = "Text files (*.ltx)|*.ltx|All files (*.*)|*.*"

        ' This starts in sSaveFilesPathSOC, which FileLoadSOC sets from the left-hand file.
        SaveFileDialog1.InitialDirectory = Trim(sSaveFilesPathSOC)    
        SaveFileDialog1.OverwritePrompt = True

        If (SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
             FileSaveUser(Trim(SaveFileDialog1.FileName), tvRightSOC)
        End If
                                        
    End Sub

End Class
