' Reads install details for three game entries (CoP, SoC, CS) from the Wow6432Node keys under
' HKLM, shows them in labels, sets a found flag and disables each entry's controls when its key or
' values can't be read. For CoP, FileLoadCOP loads a config file line by line into tvLeft or
' tvRight and keeps an untouched copy of each line in lbLeft or lbRight. The tree is the working
' copy that the edit overlay, the Delete key and the gamedata toggle change, and the list box is
' what Undo rebuilds from. Saving writes the tree back out. Loading the left file also sets
' sSaveFilesPath, which the right-hand browse and save dialogs start from, so those give a useful
' folder only after a left load.
Imports System.IO
Imports System.Drawing.Color
Imports Microsoft.Win32
Imports IWshRuntimeLibrary

Partial Public Class StalkerMaint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each of the three blocks reads one key on its own, so one game missing doesn't stop the
    ''' others being found. A missing key or any missing value throws inside the Try and goes to the
    ''' Catch. That Catch shows the "not found" text, clears the flag and disables that game's
    ''' controls. This method only disables controls and never enables them.
    ''' </summary>
    Private Sub RegistryEntriesFind()

        'Find where cop is/ at not

        Dim regCop As Microsoft.Win32.RegistryKey = Nothing
        Try
            Dim cInstallPath As Object
            Dim cInstallVers As Object
            Dim cInstallCDKEY As Object
            Dim cInstallUserName As Object

            ' OpenSubKey opens the key read-only and returns Nothing when it is absent. The next
            ' GetValue then throws, which is how an absent install reaches the Catch.
            regCop = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\GSC Game World\STALKER-COP")

            cInstallPath = regCop.GetValue("InstallPath")
            cInstallVers = regCop.GetValue("InstallVers")
            cInstallCDKEY = regCop.GetValue("InstallCDKEY")
            cInstallUserName = regCop.GetValue("InstallUserName")

            ' A missing value comes back as Nothing from GetValue, so its ToString throws and the
            ' game is treated as not found. The trimmed path kept in this label is later used as a
            ' folder by btnGotoCOP_Click and btnSaveLeft_Click.
            lblFoundCoP.Text = Trim(cInstallPath.ToString)
            lblVersionCOP.Text = "Version: " + Trim(cInstallVers.ToString)
            lblKeyCOP.Text = "Key: " + Trim(cInstallCDKEY.ToString)
            lblUserNameCOP.Text = "User name: " + Trim(cInstallUserName.ToString)

            ' Set only after all four values have been read and shown.
            bFoundCoP = True
        Catch ex As Exception
            lblFoundCoP.Text = "CoP not found."
            bFoundCoP = False

            ' With these disabled, the handlers that use lblFoundCoP.Text as a folder can't be
            ' reached while it holds the "not found" text.
            btnShortCut.Enabled = False
            btnGamedataTrue.Enabled = False
            btnGotoCOP.Enabled = False
            btnGotoCOPuserltx.Enabled = False
            btnSaveLeft.Enabled = False
            btnSaveRight.Enabled = False
            btnUndoLeft.Enabled = False
            btnUndoRight.Enabled = False
            tvLeft.Enabled = False
            tvRight.Enabled = False
        Finally
            ' Runs on success and on failure. regCop stays Nothing when the key was absent, so the
            ' check avoids closing a key that was never opened.
            If regCop IsNot Nothing Then regCop.Close()
        End Try

        'Find where soc is/ at not
        Dim regSOC As Microsoft.Win32.RegistryKey = Nothing
        Try
            Dim sInstallPath As Object
            Dim sInstallVers As Object
            Dim sInstallCDKEY As Object
            Dim sInstallUserName As Object

            ' Same pattern as the CoP block, with its own labels, flag and controls.
            regSOC = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\GSC Game World\STALKER-SHOC")

            sInstallPath = regSOC.GetValue("InstallPath")
            sInstallVers = regSOC.GetValue("InstallVers")
            sInstallCDKEY = regSOC.GetValue("InstallCDKEY")
            sInstallUserName = regSOC.GetValue("InstallUserName")

            lblFoundSoC.Text = Trim(sInstallPath.ToString)
            lblVersionSOC.Text = "Version: " + Trim(sInstallVers.ToString)
            lblKeySOC.Text = "Key: " + Trim(sInstallCDKEY.ToString)
            lblUserNameSOC.Text = "User name: " + Trim(sInstallUserName.ToString)

            bFoundSoC = True
        Catch ex As Exception
            lblFoundSoC.Text = "SoC not found."
            bFoundSoC = False

            btnShortCutSOC.Enabled = False
            btnGamedataTrueSOC.Enabled = False
            btnGotoSOC.Enabled = False
            btnGotoSOCuserltx.Enabled = False
            btnSaveLeftSOC.Enabled = False
            btnSaveRightSOC.Enabled = False
            btnUndoLeftSOC.Enabled = False
            btnUndoRightSOC.Enabled = False
            tvLeftSOC.Enabled = False
            tvRightSOC.Enabled = False
        Finally
            If regSOC IsNot Nothing Then regSOC.Close()
        End Try

        'Find where SoC:CS is/ at not

        Dim regCS As Microsoft.Win32.RegistryKey = Nothing
        Try
            Dim cInstallPath As Object
            Dim cInstallVers As Object
            Dim cInstallCDKEY As Object
            Dim cInstallUserName As Object

            ' The cInstall names repeat those of the CoP block, but both sets are local to their
            ' own Try blocks, so they don't share values.
            regCS = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\GSC Game World\STALKER-STCS")

            cInstallPath = regCS.GetValue("InstallPath")
            cInstallVers = regCS.GetValue("InstallVers")
            cInstallCDKEY = regCS.GetValue("InstallCDKEY")
            cInstallUserName = regCS.GetValue("InstallUserName")

            lblFoundCS.Text = Trim(cInstallPath.ToString)
            lblVersionCS.Text = "Version: " + Trim(cInstallVers.ToString)
            lblKeyCS.Text = "Key: " + Trim(cInstallCDKEY.ToString)
            lblUserNameCS.Text = "User name: " + Trim(cInstallUserName.ToString)

            bFoundCS = True
        Catch ex As Exception
            lblFoundCS.Text = "CS not found."
            bFoundCS = False

            btnShortCutCS.Enabled = False
            btnGamedataTrueCS.Enabled = False
            btnGotoCS.Enabled = False
            btnGotoCSuserltx.Enabled = False
            btnSaveLeftCS.Enabled = False
            btnSaveRightCS.Enabled = False
            btnUndoLeftCS.Enabled = False
            btnUndoRightCS.Enabled = False
            tvLeftCS.Enabled = False
            tvRightCS.Enabled = False
        Finally
            If regCS IsNot Nothing Then regCS.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Clears the list boxes as well as the trees, so after this an Undo has nothing to rebuild
    ''' from. Both edit boxes are emptied too.
    ''' </summary>
    Private Sub ClearAll()
        lbLeft.Items.Clear()
        tvLeft.Nodes.Clear()
        lbRight.Items.Clear()
        tvRight.Nodes.Clear()

        tbInput.Text = ""
        tbInputRight.Text = ""
    End Sub

    ''' <summary>
    ''' Opens the file dialog starting in sInitDir. Callers pass either an install-path label or a
    ''' save-files path field.
    ''' </summary>
    Private Sub Browses(ByVal sInitDir As String)
    
        OpenFileDialog1.FileName = "*.*"
        OpenFileDialog1.Title = "Open File Dialog"
        OpenFileDialog1.Filter = "All Files (*.*)|*.*| All Files (*.*)|*.*"
        OpenFileDialog1.Multiselect = False

        ' Trimmed because the label and field values are used as they stand.
        OpenFileDialog1.InitialDirectory = Trim(sInitDir)

        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
        End If
        
    End Sub

    ''' <summary>
    ''' Each top-level node becomes one line, even when its text is blank, so empty lines in a
    ''' loaded file survive a save. Trees filled by FileLoadCOP or the Undo handlers hold only
    ''' top-level nodes, so the output is one line per node in tree order.
    ''' </summary>
    Private Sub FileSaveFSGame(ByVal sFileName As String, ByVal oTree As TreeView)
        ' The file is overwritten, not appended, and written in the system's code page, which the
        ' loaders read.
        Try

            ' Create an instance of StreamWriter to write text to a file.
            Dim sw As New StreamWriter(Trim(sFileName), False, System.Text.Encoding.Default)

            ' Write each line node to the file.
            Dim lineNode As TreeNode
            Dim childNode As TreeNode

            ' Example: a node "a", then a node "" with a child " x ", writes the lines "a", "",
            ' "x".
            For Each lineNode In oTree.Nodes

                ' Write textual information to file.
                sw.WriteLine(Trim(lineNode.Text))

                ' Loop through and write all child nodes in each line node.
                For Each childNode In lineNode.Nodes
                    ' Blank child nodes are skipped, unlike blank top-level nodes.
                    If Trim(childNode.Text).Length > 0 Then
                        sw.WriteLine(Trim(childNode.Text))
                    End If

                Next 'childNode

            Next 'lineNode

            ' Close the file by calling the Close method.
            sw.Close()

        Catch ex As Exception
            ' A failure is reported in a message box rather than thrown.
            MessageBox.Show("Error: " & ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Called from btnSaveRight_Click with tvRight and the path the user chose for user.ltx.
    ''' </summary>
    Private Sub FileSaveUser(ByVal sFileName As String, ByVal oTree As TreeView)
        Try

            ' Create an instance of StreamWriter to write text to a file.
            Dim sw As New StreamWriter(Trim(sFileName), False, System.Text.Encoding.Default)

            ' Write each line node to the file.
            Dim lineNode As TreeNode
            Dim childNode As TreeNode

            ' Same output rules as FileSaveFSGame.
            For Each lineNode In oTree.Nodes

                ' Write textual information to file.
                sw.WriteLine(Trim(lineNode.Text))

                ' Loop through and write all child nodes in each line node.
                For Each childNode In lineNode.Nodes
                    If Trim(childNode.Text).Length > 0 Then
                        sw.WriteLine(Trim(childNode.Text))
                    End If

                Next 'childNode

            Next 'lineNode

            ' Close the file by calling the Close method.
            sw.Close()

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

        End Try
    End Sub

    Private Sub btnGotoCOP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGotoCOP.Click
        ' Starts the dialog in the CoP install folder read from the registry.
        Browses(lblFoundCoP.Text)
    End Sub

    Private Sub btnGotoCOPuserltx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGotoCOPuserltx.Click
        ' sSaveFilesPath holds whatever FileLoadCOP took from the left file's $app_data_root$
        ' line. Before such a load it keeps its earlier value.
        Browses(sSaveFilesPath)
    End Sub

    ''' <summary>
    ''' Only lines with "gamedata" after the first character are toggled. When a line holds "false"
    ''' anywhere, every "false" becomes "true". Otherwise the line is split on "|" and "true" is
    ''' flipped to "false" in the first field only. Example: "$game_data$ = false| true| $fs_root$|
    ''' gamedata\" becomes "... = true| true| ...". Pressing again then gives "$game_data$ = false |
    ''' true | $fs_root$ | gamedata\".
    ''' </summary>
    Private Sub btnGamedataTrue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGamedataTrue.Click
        If tvLeft.Nodes.Count = 0 Then
            Return
        End If

        Dim sArray() As String

        For Each lineNode As TreeNode In tvLeft.Nodes

            ' iPos is declared outside this method. InStr is 1-based and returns 0 when there is
            ' no match, so iPos > 1 skips a match at the very start.
            iPos = InStr((Trim(lineNode.Text)), "gamedata", CompareMethod.Text)
            If iPos > 1 Then

                ' Yellow marks every matching line, whether or not its text changes.
                lineNode.BackColor = Color.Yellow

                'search and replace false 
                iPos = InStr((Trim(lineNode.Text)), "false", CompareMethod.Text)
                If iPos > 1 Then
                    ' A count of -1 replaces every match, and CompareMethod.Text ignores case.
                    lineNode.Text = Replace(Trim(lineNode.Text), "false", "true", 1, -1, CompareMethod.Text)

                Else
                    
                    ' The rejoin below reads fields 0 to 3, so the line needs at least three "|"
                    ' separators. Any fields after the fourth are left out of the rejoined text.
                    sArray = Split(lineNode.Text, "|", -1, CompareMethod.Text)
                    'search and replace true
                    iPos = InStr((Trim(lineNode.Text)), "true", CompareMethod.Text)
                    If iPos > 1 Then
                        sArray(0) = Replace(Trim(sArray(0)), "true", "false", 1, -1, CompareMethod.Text)
                        ' The fields are rejoined with " | ", so spacing around separators is
                        ' normalised on the lines changed here.
                        lineNode.Text = Trim(sArray(0)) + " | " + Trim(sArray(1)) + " | " + Trim(sArray(2)) + " | " + Trim(sArray(3))
                    End If
                End If


            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds tvLeft from lbLeft, which holds the lines as loaded. This drops every edit,
    ''' deletion, gamedata change and colour made since the load. The edit overlay is emptied and
    ''' hidden first.
    ''' </summary>
    Private Sub btnUndoLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndoLeft.Click
        tbInput.Text = ""
        tbInput.Enabled = False
        tbInput.Visible = False
        tvLeft.Nodes.Clear()
        ' One 8-point font object is shared by all rebuilt nodes.
        Dim oFont As System.Drawing.Font = New Font(Me.Font.FontFamily, 8, FontStyle.Regular)
        For sCount As Integer = 0 To lbLeft.Items.Count - 1

            ' The arguments are the text, the image index and the selected-image index, matching
            ' the nodes FileLoadCOP creates.
            Dim objTreeNode As New TreeNode("", 0, 20)
            objTreeNode.NodeFont = oFont
            ' Name, Tag and Text all get the same lowercase line, as they do when loading.
            objTreeNode.Name = LCase(Trim(lbLeft.Items.Item(sCount).ToString))
            objTreeNode.Tag = LCase(Trim(lbLeft.Items.Item(sCount).ToString))
            objTreeNode.Text = LCase(Trim(lbLeft.Items.Item(sCount).ToString))
            objTreeNode.ForeColor = Color.Black
            tvLeft.Nodes.Add(objTreeNode)
        Next
    End Sub

    ''' <summary>
    ''' Does nothing on an empty tree. Otherwise it offers fsgame.ltx in the CoP install folder and
    ''' writes tvLeft through FileSaveFSGame.
    ''' </summary>
    Private Sub btnSaveLeft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveLeft.Click
        If tvLeft.Nodes.Count < 1 Then
            Return
        End If

        SaveFileDialog1.FileName = "fsgame.ltx"
        SaveFileDialog1.Title = "Save File Dialog"
        SaveFileDialog1.Filter = "Text files (*.ltx)|*.ltx|All files (*.*)|*.*"

        SaveFileDialog1.InitialDirectory = Trim(lblFoundCoP.Text)
        ' The writer overwrites the file, so the dialog asks for confirmation before replacing an
        ' existing one.
        SaveFileDialog1.OverwritePrompt = True

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            FileSaveFSGame(Trim(SaveFileDialog1.FileName), tvLeft)
        End If

    End Sub

    ''' <summary>
    ''' Mirrors btnUndoLeft_Click for the right-hand tree, overlay and list box.
    ''' </summary>
    Private Sub btnUndoRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUndoRight.Click
        tbInputRight.Text = ""
        tbInputRight.Enabled = False
        tbInputRight.Visible = False
        tvRight.Nodes.Clear()
        Dim oFont As System.Drawing.Font = New Font(Me.Font.FontFamily, 8, FontStyle.Regular)
        For sCount As Integer = 0 To lbRight.Items.Count - 1

            Dim objTreeNode As New TreeNode("", 0, 20)
            objTreeNode.NodeFont = oFont
            objTreeNode.Name = LCase(Trim(lbRight.Items.Item(sCount).ToString))
            objTreeNode.Tag = LCase(Trim(lbRight.Items.Item(sCount).ToString))
            objTreeNode.Text = LCase(Trim(lbRight.Items.Item(sCount).ToString))
            objTreeNode.ForeColor = Color.Black
            tvRight.Nodes.Add(objTreeNode)
        Next
    End Sub

    ''' <summary>
    ''' Mirrors btnSaveLeft_Click but offers user.ltx and writes tvRight through FileSaveUser.
    ''' </summary>
    Private Sub btnSaveRight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveRight.Click
        If tvRight.Nodes.Count < 1 Then
            Return
        End If

        SaveFileDialog1.FileName = "user.ltx"
        SaveFileDialog1.Title = "Save File Dialog"
        SaveFileDialog1.Filter = "Text files (*.ltx)|*.ltx|All files (*.*)|*.*"

        ' Depends on a left-hand load having set sSaveFilesPath.
        SaveFileDialog1.InitialDirectory = Trim(sSaveFilesPath)
        SaveFileDialog1.OverwritePrompt = True

        If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
            FileSaveUser(Trim(SaveFileDialog1.FileName), tvRight)
        End If

    End Sub

    ''' <summary>
    ''' Appends to the chosen tree and list box without clearing them, so a fresh load needs them
    ''' cleared first, as ClearAll does. sLeftRight must be "L" or "R". Any other value reads the
    ''' file but adds nothing. On a read error the lines already added stay, and the message box
    ''' reports the error.
    ''' </summary>
    Private Sub FileLoadCOP(ByVal sFileName As String, ByVal sLeftRight As String)

        'load file into our treeListView control - tv
        Dim line As String
        Dim sr As StreamReader = Nothing
        Try
            ' Open the file to read from.
            sr = New StreamReader(Trim(sFileName), System.Text.Encoding.Default)

            line = sr.ReadLine()

            Do While line IsNot Nothing
                If IsNothing(line) = False Then
                    'first replace tabs with spaces
                    line = Replace(Trim(line), vbTab, Chr(32), 1, -1, CompareMethod.Text) 'TAB , SPACE

                    'Then remove double spaces
                    line = Replace(Trim(line), "     ", Chr(32), 1, -1, CompareMethod.Text)
                    ' Each Replace is one left-to-right pass over the line. Shrinking runs of 5,
                    ' 4, 3 and then 2 spaces, done twice, reduces long gaps. Example: 9 spaces go
                    ' to 5 after the first replacement, then to 2, then to 1.
                    line = Replace(Trim(line), "    ", Chr(32), 1, -1, CompareMethod.Text)
                    line = Replace(Trim(line), "   ", Chr(32), 1, -1, CompareMethod.Text)
                    line = Replace(Trim(line), "  ", Chr(32), 1, -1, CompareMethod.Text)

                    ' The second round handles spaces left over from longer runs after the first
                    ' round.
                    line = Replace(Trim(line), "     ", Chr(32), 1, -1, CompareMethod.Text)
                    line = Replace(Trim(line), "    ", Chr(32), 1, -1, CompareMethod.Text)
                    line = Replace(Trim(line), "   ", Chr(32), 1, -1, CompareMethod.Text)
                    line = Replace(Trim(line), "  ", Chr(32), 1, -1, CompareMethod.Text)

                    'get savefiles path
                    If sLeftRight = "L" Then
                        ' Only the left-hand file sets the save-files path. The value is the third
                        ' "|" field after "=", and it is kept only if it holds ":". A matching
                        ' line with no "=" or fewer than three fields sets no path.
                        iPos = InStr(LCase(Trim(line)), "$app_data_root$", CompareMethod.Text)
                        ' The test lowercases the line, but sSaveFilesPath is taken from the line
                        ' before it is lowercased, so the path keeps its case. Example:
                        ' "$app_data_root$ = true| false| C:\Saves\" gives the fields "true",
                        ' "false" and "C:\Saves\". The third field holds ":", so it becomes
                        ' sSaveFilesPath.
                        If iPos > 0 And InStr(line, "=") > 0 Then
                            ' sArray and sArray2 are declared outside this method. Only the text
                            ' between the first and second "=" is examined.
                            sArray = Split((Trim(line)), "=", -1, CompareMethod.Text)
                            sArray2 = Split((Trim(sArray(1))), "|", -1, CompareMethod.Text)
                            If UBound(sArray2) < 2 Then iPos = 0 Else iPos = InStr((Trim(sArray2(2))), ":", CompareMethod.Text)
                            If iPos > 0 Then
                                sSaveFilesPath = Trim(sArray2(2))
                            End If
                        End If
                    End If

                    ' Every node and list-box entry is lowercase, so a saved file is written in
                    ' lowercase too.
                    line = LCase(Trim(line)) 'make sure nodes are lowercase...
                    Dim objTreeNode As New TreeNode("", 0, 20)
                    objTreeNode.Name = LCase(Trim(line))
                    objTreeNode.Tag = LCase(Trim(line))
                    objTreeNode.Text = LCase(Trim(line))
                    objTreeNode.BackColor = Color.White

                    If sLeftRight = "L" Then
                        tvLeft.Nodes.Add(objTreeNode)
                    End If

                    If sLeftRight = "R" Then
                        tvRight.Nodes.Add(objTreeNode)
                    End If

                    ' Set visible
                    If sLeftRight = "L" Then
                        ' Scrolls each new node into view as it is added.
                        tvLeft.Nodes.Item(tvLeft.Nodes.Count - 1).EnsureVisible()
                    End If

                    If sLeftRight = "R" Then
                        tvRight.Nodes.Item(tvRight.Nodes.Count - 1).EnsureVisible()
                    End If

                    If sLeftRight = "L" Then
                        ' The untouched copy that btnUndoLeft_Click rebuilds from. Edits and
                        ' deletions change only the tree.
                        lbLeft.Items.Add(line)
                    End If

                    If sLeftRight = "R" Then
                        lbRight.Items.Add(line)
                    End If

                    ' The first node is recorded only when this load begins on an empty tree.
                    ' Otherwise the value from an earlier load is kept.
                    If sLeftRight = "L" And tvLeft.Nodes.Count = 1 Then
                        oPnodefirstleft = objTreeNode
                    End If

                    If sLeftRight = "R" And tvRight.Nodes.Count = 1 Then
                        oPnodefirstright = objTreeNode
                    End If


                    If sLeftRight = "L" Then
                        oPnodelastleft = objTreeNode
                    End If

                    If sLeftRight = "R" Then
                        oPnodelastright = objTreeNode
                    End If


                End If

                line = sr.ReadLine()
                If IsNothing(line) = True Then
                    Exit Do
                End If

            Loop

        Catch e2 As Exception
            MessageBox.Show("Error: " & e2.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Close the file, after an error too
            If sr IsNot Nothing Then sr.Close()

        End Try

        ' Selecting the last node and then the first leaves the first node selected. An empty file
        ' leaves these fields at their earlier values.
        If sLeftRight = "L" Then
            tvLeft.SelectedNode = oPnodelastleft
            tvLeft.SelectedNode = oPnodefirstleft
        End If

        If sLeftRight = "R" Then
            tvRight.SelectedNode = oPnodelastright
            tvRight.SelectedNode = oPnodefirstright
        End If

    End Sub

    ''' <summary>
    ''' "Edit" overwrites the selected node's Name, Text and Tag with the trimmed, lowercased box
    ''' text and colours it red. "Delete" removes the selected node. "Add" changes nothing. The list
    ''' boxes are never touched, so Undo brings back the loaded lines. Any exception, such as no
    ''' node being selected, is shown in a message box. The Finally still hides the box and
    ''' refocuses the tree.
    ''' </summary>
    Private Sub EditNodesCOP(ByVal sAction As String, ByVal oTextbox As TextBox, ByVal sLeftRight As String)

        ' An empty box ends an Edit here, before the Try, so the overlay stays visible for another
        ' entry.
        If oTextbox.Text.Length = 0 And sAction <> "Delete" Then
            MessageBox.Show("Please enter valid data.")
            Return
        End If

        'remove all double spaces in text
        Do While oTextbox.Text.IndexOf("  ") <> -1
            oTextbox.Text = oTextbox.Text.Replace("  ", " ")
        Loop

        Try
            Select Case sAction
                Case "Add"

                Case "Edit"

                    If Trim(sLeftRight) = "L" Then
                        ' Acts on whatever node is selected when focus leaves the box.
                        tvLeft.SelectedNode().Name = LCase(Trim(oTextbox.Text))
                        tvLeft.SelectedNode().Text = LCase(Trim(oTextbox.Text))
                        tvLeft.SelectedNode().Tag = LCase(Trim(oTextbox.Text))
                        tvLeft.SelectedNode().BackColor = Color.Red
                    End If

                    If Trim(sLeftRight) = "R" Then
                        tvRight.SelectedNode().Name = LCase(Trim(oTextbox.Text))
                        tvRight.SelectedNode().Text = LCase(Trim(oTextbox.Text))
                        tvRight.SelectedNode().Tag = LCase(Trim(oTextbox.Text))
                        tvRight.SelectedNode().BackColor = Color.Red
                    End If

                Case "Delete"
                    If Trim(sLeftRight) = "L" Then
                        tvLeft.SelectedNode.Remove()
                    End If

                    If Trim(sLeftRight) = "R" Then
                        tvRight.SelectedNode.Remove()
                    End If
            End Select

        Catch e2 As Exception
            MessageBox.Show(e2.ToString)
        Finally
            ' Runs after every action, so an Edit from LostFocus closes the overlay, and so does a
            ' Delete.
            oTextbox.Text = ""
            oTextbox.Visible = False
            oTextbox.Enabled = False
            If Trim(sLeftRight) = "L" Then
                tvLeft.Focus()
            End If

            If Trim(sLeftRight) = "R" Then
                tvRight.Focus()
            End If

        End Try

    End Sub


    Private Sub tbInput_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbInput.KeyUp
        If e.KeyValue = Keys.Enter Then
            ' Turning Enter into Tab moves focus out of the box, which fires LostFocus and commits
            ' the edit.
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    Private Sub tbInput_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInput.LostFocus
        ' Commits on any loss of focus, whether from Enter or from clicking elsewhere.
        EditNodesCOP("Edit", tbInput, "L")
    End Sub

    Private Sub tbInputRight_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbInputRight.KeyUp
        If e.KeyValue = Keys.Enter Then
            ' Same Enter-to-Tab chain as tbInput_KeyUp, for the right-hand overlay.
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    Private Sub tbInputRight_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInputRight.LostFocus
        ' Commits the right-hand edit on loss of focus, as tbInput_LostFocus does for the left.
        EditNodesCOP("Edit", tbInputRight, "R")
    End Sub

    Private Sub tvLeft_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvLeft.DoubleClick
        ' The count check covers the empty tree. The overlay is then filled from the selected node
        ' and shown, and the change is committed later from LostFocus.
        If tvLeft.Nodes.Count = 0 Then
            Return
        End If
        'Get current pos
        tbInput.Text = Trim(tvLeft.SelectedNode.Text)
        tbInput.Visible = True
        tbInput.Enabled = True
    End Sub

    Private Sub tvLeft_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvLeft.KeyUp
        ' The Delete key removes the node at once. lbLeft keeps the line, so Undo restores it.
        If e.KeyCode = Keys.Delete And tvLeft.SelectedNode IsNot Nothing Then
            EditNodesCOP("Delete", tbInput, "L")
        End If
    End Sub

    Private Sub tvRight_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvRight.DoubleClick
        ' Mirrors tvLeft_DoubleClick for the right-hand tree and overlay.
        If tvRight.Nodes.Count = 0 Then
            Return
        End If
        'Get current pos
        tbInputRight.Text = Trim(tvRight.SelectedNode.Text)
        tbInputRight.Visible = True
        tbInputRight.Enabled = True
    End Sub

    Private Sub tvRight_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvRight.KeyUp
        ' Mirrors tvLeft_KeyUp for the right-hand tree.
        If e.KeyCode = Keys.Delete And tvRight.SelectedNode IsNot Nothing Then
            EditNodesCOP("Delete", tbInputRight, "R")
        End If
    End Sub
    Private Sub btnGotoCS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGotoCS.Click
        ' Starts the dialog in the CS install folder read from the registry.
        Browses(lblFoundCS.Text)
    End Sub

    Private Sub btnGotoCSuserltx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGotoCSuserltx.Click
        ' sSaveFilesPathCS is a separate field from sSaveFilesPath, so this browse doesn't follow
        ' the path taken from the left-hand CoP file.
        Browses(sSaveFilesPathCS)
    End Sub
End Class
