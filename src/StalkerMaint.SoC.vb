' Loads a text file into the left or right tree view and list box, and lets the user edit or
' delete the resulting tree nodes in place. Each line has its whitespace collapsed and is
' lowercased before it is added. A left-side line containing $app_data_root$ can also set
' sSaveFilesPathSOC. For editing, a double-click copies the selected node's text into a hidden
' input box, and Enter tabs out of it. The LostFocus that follows commits the edit through
' EditNodesSOC, which then hides the box again. The class also declares enums and
' sequential-layout structures that mirror Windows version and system-information records.
Partial Public Class StalkerMaint
    Inherits System.Windows.Forms.Form

#Region "File Actions - SOC"

    ''' <summary>
    ''' Reads the file in the system's code page and adds one tree node and one list item per
    ''' line to the side given by "L" or "R".
    ''' </summary>
    Private Sub FileLoadSOC(ByVal sFileName As String, ByVal sLeftRight As String)
        ' Declared outside the Try so the Finally block can close the reader even when the
        ' constructor or a read throws.
        Dim oFileReader As System.IO.StreamReader = Nothing
        Try
            Dim sInputLine As String
            oFileReader = New System.IO.StreamReader((Trim(sFileName)), System.Text.Encoding.Default)
            sInputLine = oFileReader.ReadLine
            Do While Not sInputLine Is Nothing
                If Not IsNothing(sInputLine) Then
                    ' Tabs become spaces, and then runs of five, four, three and two spaces are
                    ' replaced by one, twice over. For example, seven spaces become three after
                    ' the five-space pass, then one after the three-space pass. The second round
                    ' catches longer runs left over by the first.
                    sInputLine = Replace(Trim(sInputLine), vbTab, " ", 1, -1, CompareMethod.Text)
                    sInputLine = Replace(Trim(sInputLine), "     ", " ", 1, -1, CompareMethod.Text)
                    sInputLine = Replace(Trim(sInputLine), "    ", " ", 1, -1, CompareMethod.Text)
                    sInputLine = Replace(Trim(sInputLine), "   ", " ", 1, -1, CompareMethod.Text)
                    sInputLine = Replace(Trim(sInputLine), "  ", " ", 1, -1, CompareMethod.Text)
                    sInputLine = Replace(Trim(sInputLine), "     ", " ", 1, -1, CompareMethod.Text)
                    sInputLine = Replace(Trim(sInputLine), "    ", " ", 1, -1, CompareMethod.Text)
                    sInputLine = Replace(Trim(sInputLine), "   ", " ", 1, -1, CompareMethod.Text)
                    sInputLine = Replace(Trim(sInputLine), "  ", " ", 1, -1, CompareMethod.Text)
                    If sLeftRight = "L" Then
                        ' Only the left side looks for the save-path setting, and it checks before
                        ' the line is lowercased at the end, so the extracted path keeps its
                        ' original case.
                        iPos = InStr(LCase(Trim(sInputLine)), "$app_data_root$", CompareMethod.Text)
                        If iPos > 0 And InStr(sInputLine, "=") > 0 Then
                            ' For example, "$app_data_root$ = x|y|C:\data" splits on "=" into two
                            ' parts. The second part splits on "|" into x, y and C:\data, so field
                            ' 2 ("C:\data") becomes the path. If a line has several "=", only the
                            ' text between the first and second is used.
                            sArray = Split(Trim(sInputLine), "=", -1, CompareMethod.Text)
                            sArray2 = Split(Trim(sArray(1)), "|", -1, CompareMethod.Text)
                            ' The field is only accepted if it contains ":", as a drive-qualified
                            ' path does; a line with fewer than three fields sets no path.
                            If UBound(sArray2) < 2 Then iPos = 0 Else iPos = InStr(Trim(sArray2(2)), ":", CompareMethod.Text)
                            If iPos > 0 Then
                                sSaveFilesPathSOC = Trim(sArray2(2))
                            End If
                        End If
                    End If
                    ' Node name, tag, text and the list item all share this lowercased, trimmed
                    ' form, so the tree and list box hold identical strings for each line.
                    sInputLine = LCase(Trim(sInputLine))
                    Dim oTN As TreeNode
                    ' Image index 0 is shown normally and image index 20 when the node is
                    ' selected.
                    oTN = New TreeNode("", 0, 20)
                    oTN.Name = LCase(Trim(sInputLine))
                    oTN.Tag = LCase(Trim(sInputLine))
                    oTN.Text = LCase(Trim(sInputLine))
                    oTN.ForeColor = Color.Black
                    If sLeftRight = "L" Then
                        Me.tvLeftSOC.Nodes.Add(oTN)
                    End If
                    If sLeftRight = "R" Then
                        Me.tvRightSOC.Nodes.Add(oTN)
                    End If
                    If sLeftRight = "L" Then
                        ' Scrolls each node into view as it is added, so the tree ends up scrolled
                        ' to the last line read.
                        Me.tvLeftSOC.Nodes(Me.tvLeftSOC.Nodes.Count - 1).EnsureVisible()
                    End If
                    If sLeftRight = "R" Then
                        Me.tvRightSOC.Nodes(Me.tvRightSOC.Nodes.Count - 1).EnsureVisible()
                    End If
                    If sLeftRight = "L" Then
                        Me.lbLeftSOC.Items.Add(sInputLine)
                    End If
                    If sLeftRight = "R" Then
                        Me.lbRightSOC.Items.Add(sInputLine)
                    End If
                    ' The first-node reference is only set when this is the tree's only node. If
                    ' the tree already held nodes before this call, the reference keeps pointing
                    ' at an earlier node.
                    If sLeftRight = "L" And Me.tvLeftSOC.Nodes.Count = 1 Then
                        oPnodefirstleftsoc = oTN
                    End If
                    If sLeftRight = "R" And Me.tvRightSOC.Nodes.Count = 1 Then
                        oPnodefirstrightsoc = oTN
                    End If
                    If sLeftRight = "L" Then
                        oPnodelastleftsoc = oTN
                    End If
                    If sLeftRight = "R" Then
                        oPnodelastrightsoc = oTN
                    End If
                End If
                sInputLine = oFileReader.ReadLine
                If IsNothing(sInputLine) Then Exit Do
            Loop
        Catch oException As Exception
            ' Lines read before the error stay in the tree and list box; loading just stops at
            ' that point.
            MessageBox.Show("Error: " & oException.ToString, "Error", MessageBoxButtons.OK, _
            MessageBoxIcon.Error)
        Finally
            If oFileReader IsNot Nothing Then oFileReader.Close()
        End Try
        ' Selecting the last node and then the first leaves the first node selected. If no line
        ' was added, these fields keep whatever they held before this call.
        If sLeftRight = "L" Then
            Me.tvLeftSOC.SelectedNode = oPnodelastleftsoc
            Me.tvLeftSOC.SelectedNode = oPnodefirstleftsoc
        End If
        If sLeftRight = "R" Then
            Me.tvRightSOC.SelectedNode = oPnodelastrightsoc
            Me.tvRightSOC.SelectedNode = oPnodefirstrightsoc
        End If
    End Sub

#End Region

#Region "Node Actions - SOC"

    ''' <summary>
    ''' Applies an "Edit" or "Delete" to the selected node of the side given by "L" or "R". For
    ''' "Add", it only resets the input box.
    ''' </summary>
    Private Sub EditNodesSOC(ByVal sAction As String, ByVal oTextbox As TextBox, ByVal sLeftRight As String)
        ' Empty input is refused except for Delete, which ignores the text. This exit happens
        ' before the Try block, so the input box stays visible and enabled for another attempt.
        If oTextbox.Text.Length = 0 And sAction <> "Delete" Then
            MessageBox.Show("Please enter valid data.")
            Exit Sub
        Else
            ' Repeats until no double space remains, so a run of any length becomes a single
            ' space.
            Do While oTextbox.Text.IndexOf("  ") <> -1
                oTextbox.Text = oTextbox.Text.Replace("  ", " ")
            Loop
        End If
        Try
            Select Case sAction
                Case "Add"
                    ' Exit Sub inside Try still runs the Finally block, so "Add" clears and hides
                    ' the text box without touching the tree.
                    Exit Sub
                Case "Edit"
                    If Trim(sLeftRight) = "L" Then
                        ' If no node is selected, SelectedNode is Nothing and this throws. The
                        ' exception is shown in the Catch block, and the Finally block still
                        ' resets the box.
                        Me.tvLeftSOC.SelectedNode.Name = LCase(Trim(oTextbox.Text))
                        Me.tvLeftSOC.SelectedNode.Text = LCase(Trim(oTextbox.Text))
                        Me.tvLeftSOC.SelectedNode.Tag = LCase(Trim(oTextbox.Text))
                        ' The red background stays on the node; nothing in this class clears it.
                        Me.tvLeftSOC.SelectedNode.BackColor = Color.Red
                    End If
                    If Trim(sLeftRight) = "R" Then
                        Me.tvRightSOC.SelectedNode.Name = LCase(Trim(oTextbox.Text))
                        Me.tvRightSOC.SelectedNode.Text = LCase(Trim(oTextbox.Text))
                        Me.tvRightSOC.SelectedNode.Tag = LCase(Trim(oTextbox.Text))
                        Me.tvRightSOC.SelectedNode.BackColor = Color.Red
                    End If
                Case "Delete"
                    If Trim(sLeftRight) = "L" Then
                        Me.tvLeftSOC.SelectedNode.Remove()
                    End If
                    If Trim(sLeftRight) = "R" Then
                        Me.tvRightSOC.SelectedNode.Remove()
                    End If
            End Select
        Catch oException As Exception
            MessageBox.Show(oException.ToString)
        Finally
            ' Runs on every path that enters the Try, leaving the text box empty, hidden and
            ' disabled and giving focus back to the tree it edited.
            oTextbox.Text = ""
            oTextbox.Visible = False
            oTextbox.Enabled = False
            If Trim(sLeftRight) = "L" Then
                Me.tvLeftSOC.Focus()
            End If
            If Trim(sLeftRight) = "R" Then
                Me.tvRightSOC.Focus()
            End If
        End Try
    End Sub

    Private Sub tbInputLeftSOC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbInputLeftSOC.KeyUp
        If e.KeyValue = Keys.Enter Then
            ' Sending Tab moves focus out of the box, which raises LostFocus, and that is what
            ' commits the edit.
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    Private Sub tbInputLeftSOC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInputLeftSOC.LostFocus
        ' Commits whatever is in the box. An empty box shows the "enter valid data" prompt
        ' instead.
        EditNodesSOC("Edit", Me.tbInputLeftSOC, "L")
    End Sub


    Private Sub tbInputRightSOC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tbInputRightSOC.KeyUp
        If e.KeyValue = Keys.Enter Then
            SendKeys.Send(vbTab)
            e.Handled = True
        End If
    End Sub

    Private Sub tbInputRightSOC_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbInputRightSOC.LostFocus
        EditNodesSOC("Edit", Me.tbInputRightSOC, "R")
    End Sub


    Private Sub tvLeftSOC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvLeftSOC.DoubleClick
        ' Guards the empty tree; the selected node's text becomes the starting value of the input
        ' box.
        If Me.tvLeftSOC.Nodes.Count = 0 Then Exit Sub
        Me.tbInputLeftSOC.Text = Trim(Me.tvLeftSOC.SelectedNode.Text)
        Me.tbInputLeftSOC.Visible = True
        Me.tbInputLeftSOC.Enabled = True
    End Sub

    Private Sub tvLeftSOC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvLeftSOC.KeyUp
        If e.KeyCode = Keys.Delete And Me.tvLeftSOC.SelectedNode IsNot Nothing Then
            ' Passes tbInput only because the method needs a text box; Delete ignores its text and
            ' skips the empty check.
            EditNodesSOC("Delete", Me.tbInput, "L")
        End If
    End Sub


    Private Sub tvRightSOC_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvRightSOC.DoubleClick
        If Me.tvRightSOC.Nodes.Count = 0 Then Exit Sub
        Me.tbInputRightSOC.Text = Trim(Me.tvRightSOC.SelectedNode.Text)
        Me.tbInputRightSOC.Visible = True
        Me.tbInputRightSOC.Enabled = True
    End Sub

    Private Sub tvRightSOC_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvRightSOC.KeyUp
        If e.KeyCode = Keys.Delete And Me.tvRightSOC.SelectedNode IsNot Nothing Then
            EditNodesSOC("Delete", Me.tbInput, "R")
        End If
    End Sub

#End Region

#Region "OS Version Structures"

    Public Enum OSMajorVersion As Byte
        VER_OS_NT4 = 4
        VER_OS_2K_XP_2K3 = 5
        VER_OS_VISTA_LONGHORN = 6
    End Enum

    ''' <summary>
    ''' Laid out sequentially, which is the Visual Basic default for structures, so fields marshal
    ''' in declaration order. The CSD string is an inline buffer of 128 characters rather than a
    ''' pointer.
    ''' </summary>
    Public Structure OSVERSIONINFO
        Public dwOSVersionInfoSize As Integer
        Public dwMajorVersion As Integer
        Public dwMinorVersion As Integer
        Public dwBuildNumber As Integer
        Public dwPlatformID As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> _
        Public szCSDVersion As String
    End Structure

    ''' <summary>
    ''' Extends OSVERSIONINFO with service-pack, suite and product-type fields. wProductType is a
    ''' Byte, matching the Byte-backed WinPlatform values.
    ''' </summary>
    Public Structure OSVERSIONINFOEX
        Public dwOSVersionInfoSize As Integer
        Public dwMajorVersion As Integer
        Public dwMinorVersion As Integer
        Public dwBuildNumber As Integer
        Public dwPlatformID As Integer
        <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=128)> _
        Public szCSDVersion As String
        Public wServicePackMajor As Short
        Public wServicePackMinor As Short
        Public wSuiteMask As Short
        Public wProductType As Byte
        Public wReserved As Byte
    End Structure

    ''' <summary>
    ''' Every field is declared as a 32-bit Integer, so the structure marshals as ten consecutive
    ''' 32-bit values.
    ''' </summary>
    Public Structure SYSTEM_INFO
        Public dwOemID As Integer
        Public dwPageSize As Integer
        Public wProcessorArchitecture As Integer
        Public lpMinimumApplicationAddress As Integer
        Public lpMaximumApplicationAddress As Integer
        Public dwActiveProcessorMask As Integer
        Public dwNumberOfProcessors As Integer
        Public dwProcessorType As Integer
        Public dwAllocationGranularity As Integer
        Public dwReserved As Integer
    End Structure

    Public Enum WinPlatform As Byte
        VER_NT_WORKSTATION = 1
        VER_NT_DOMAIN_CONTROLLER = 2
        VER_NT_SERVER = 3
    End Enum

    ''' <summary>
    ''' Each member is a distinct power of two, so members can be combined with Or and tested with
    ''' And. The largest value, 16384, still fits in the Short wSuiteMask field.
    ''' </summary>
    Public Enum WinSuiteMask As Integer
        VER_SUITE_SMALLBUSINESS = 1
        VER_SUITE_ENTERPRISE = 2
        VER_SUITE_BACKOFFICE = 4
        VER_SUITE_COMMUNICATIONS = 8
        VER_SUITE_TERMINAL = 16
        VER_SUITE_SMALLBUSINESS_RESTRICTED = 32
        VER_SUITE_EMBEDDEDNT = 64
        VER_SUITE_DATACENTER = 128
        VER_SUITE_SINGLEUSERTS = 256
        VER_SUITE_PERSONAL = 512
        VER_SUITE_BLADE = 1024
        VER_SUITE_STORAGE_SERVER = 8192
        VER_SUITE_COMPUTE_SERVER = 16384
    End Enum

#End Region

End Class
