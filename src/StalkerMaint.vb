' Declares a Windows Forms window with three tab pages, tabCS, tabSOC and tabCOP, that share one
' layout: a left and a right tree view, list boxes, input text boxes, save, undo and "goto"
' buttons, and labels for version, key and user name. Per-tab TreeNode fields track the first and
' last nodes of each tree so code elsewhere can reach both ends without walking it. Fixed registry
' key strings and Win32 declarations for OS version, system metrics and processor information sit
' beside the controls. The constructor builds the controls, and Dispose releases the designer's
' component container before the base form.
Imports System.Diagnostics.FileVersionInfo
Imports System.Environment
Imports System.Reflection.Assembly
Imports System.Security.Cryptography
Imports Microsoft.Win32
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class StalkerMaint

    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NotesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents OS As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Names As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Warning As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' Each control set is repeated three times, with the suffixes CS and SOC for two tabs and no
    ''' suffix for the third. The unsuffixed set lines up with the tabCOP node fields below. A
    ''' change made to one tab's controls usually needs the same change on the other two.
    ''' </summary>
    Friend WithEvents tabsControl As System.Windows.Forms.TabControl
    Friend WithEvents tabCS As System.Windows.Forms.TabPage
    Friend WithEvents tabSOC As System.Windows.Forms.TabPage
    Friend WithEvents tabCOP As System.Windows.Forms.TabPage
    Friend WithEvents btnGotoCOP As System.Windows.Forms.Button
    Friend WithEvents lblFoundCoP As System.Windows.Forms.Label
    Friend WithEvents lblLeftListBox As System.Windows.Forms.Label
    Friend WithEvents tvLeft As System.Windows.Forms.TreeView
    Friend WithEvents tbInput As System.Windows.Forms.TextBox
    Friend WithEvents btnGamedataTrue As System.Windows.Forms.Button
    Friend WithEvents btnSaveLeft As System.Windows.Forms.Button
    Friend WithEvents btnUndoLeft As System.Windows.Forms.Button
    Friend WithEvents btnSaveRight As System.Windows.Forms.Button
    Friend WithEvents btnUndoRight As System.Windows.Forms.Button
    Friend WithEvents tvRight As System.Windows.Forms.TreeView
    Friend WithEvents lblRightListBox As System.Windows.Forms.Label
    Friend WithEvents lbLeft As System.Windows.Forms.ListBox
    Friend WithEvents lbRight As System.Windows.Forms.ListBox
    Friend WithEvents tbInputRight As System.Windows.Forms.TextBox
    Friend WithEvents btnGotoCS As System.Windows.Forms.Button
    Friend WithEvents lblFoundCS As System.Windows.Forms.Label
    Friend WithEvents btnGotoSOC As System.Windows.Forms.Button
    Friend WithEvents lblFoundSoC As System.Windows.Forms.Label
    Friend WithEvents tbInputRightCS As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveRightCS As System.Windows.Forms.Button
    Friend WithEvents btnUndoRightCS As System.Windows.Forms.Button
    Friend WithEvents tvRightCS As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnGamedataTrueCS As System.Windows.Forms.Button
    Friend WithEvents btnSaveLeftCS As System.Windows.Forms.Button
    Friend WithEvents btnUndoLeftCS As System.Windows.Forms.Button
    Friend WithEvents tbInputLeftCS As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tvLeftCS As System.Windows.Forms.TreeView
    Friend WithEvents lbLeftCS As System.Windows.Forms.ListBox
    Friend WithEvents lbRightCS As System.Windows.Forms.ListBox
    Friend WithEvents tbInputRightSOC As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveRightSOC As System.Windows.Forms.Button
    Friend WithEvents btnUndoRightSOC As System.Windows.Forms.Button
    Friend WithEvents tvRightSOC As System.Windows.Forms.TreeView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnGamedataTrueSOC As System.Windows.Forms.Button
    Friend WithEvents btnSaveLeftSOC As System.Windows.Forms.Button
    Friend WithEvents btnUndoLeftSOC As System.Windows.Forms.Button
    Friend WithEvents tbInputLeftSOC As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tvLeftSOC As System.Windows.Forms.TreeView
    Friend WithEvents lbLeftSOC As System.Windows.Forms.ListBox
    Friend WithEvents lbRightSOC As System.Windows.Forms.ListBox
    Friend WithEvents lblVersionCOP As System.Windows.Forms.Label
    Friend WithEvents lblKeyCOP As System.Windows.Forms.Label
    Friend WithEvents lblUserNameCOP As System.Windows.Forms.Label
    Friend WithEvents btnGotoCSuserltx As System.Windows.Forms.Button
    Friend WithEvents btnGotoCOPuserltx As System.Windows.Forms.Button
    Friend WithEvents btnGotoSOCuserltx As System.Windows.Forms.Button
    Friend WithEvents lblUserNameCS As System.Windows.Forms.Label
    Friend WithEvents lblKeyCS As System.Windows.Forms.Label
    Friend WithEvents lblVersionCS As System.Windows.Forms.Label
    Friend WithEvents lblUserNameSOC As System.Windows.Forms.Label
    Friend WithEvents lblKeySOC As System.Windows.Forms.Label
    Friend WithEvents lblVersionSOC As System.Windows.Forms.Label
    Friend WithEvents Errors As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnShortCut As System.Windows.Forms.Button
    Friend WithEvents btnShortCutCS As System.Windows.Forms.Button
    Friend WithEvents btnShortCutSOC As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' These are nIndex values for GetSystemMetrics. Each call returns nonzero when the system is
    ''' that edition and zero otherwise, which lets code tell these editions apart beyond what the
    ''' version structure reports.
    ''' </summary>
    Private Const SM_SERVERR2 As Integer = 89
    Private Const SM_MEDIACENTER As Integer = 87
    Private Const SM_TABLETPC As Integer = 86

    ''' <summary>
    ''' Each string begins with the root name as text, which is the form Registry.GetValue accepts.
    ''' All of them point into Wow6432Node, the registry view that 32-bit programs see on 64-bit
    ''' Windows, so 32-bit Windows has no such node. The three game paths extend sGSC_reg_path and
    ''' end in InstallPath.
    ''' </summary>
    Dim sGSC_reg_path As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\GSC Game World"
    Dim sCoP_reg_path As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\GSC Game World\STALKER-COP\InstallPath"
    Dim sSoC_reg_path As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\GSC Game World\STALKER-SHOC\InstallPath"
    Dim sCS_reg_path As String = "HKEY_LOCAL_MACHINE\SOFTWARE\Wow6432Node\GSC Game World\STALKER-STCS\InstallPath"
    ''' <summary>
    ''' Both start with a value rather than Nothing, so code that reads them before the first
    ''' assignment gets an empty string and zero.
    ''' </summary>
    Dim vTextDataWas As String = ""
    Dim iPos As Integer = 0

    ''' <summary>
    ''' These arrays have no value until code assigns them. Reading Length or an element before then
    ''' throws a NullReferenceException.
    ''' </summary>
    Dim sArray As String()
    Dim sArray2 As String()

    'Points to the first node of the left tree (fsgame.ltx) on tabCOP.
    Dim oPnodefirstleft As TreeNode
    'Points to the first node of the right tree (user.ltx) on tabCOP.
    Dim oPnodefirstright As TreeNode
    'Points to the last node of the left tree (fsgame.ltx) on tabCOP.
    Dim oPnodelastleft As TreeNode
    'Points to the last node of the right tree (user.ltx) on tabCOP.
    Dim oPnodelastright As TreeNode

    'Points to the first node of the left tree (fsgame.ltx) on tabCS.
    Dim oPnodefirstleftcs As TreeNode
    'Points to the first node of the right tree (user.ltx) on tabCS.
    Dim oPnodefirstrightcs As TreeNode
    'Points to the last node of the left tree (fsgame.ltx) on tabCS.
    Dim oPnodelastleftcs As TreeNode
    'Points to the last node of the right tree (user.ltx) on tabCS.
    Dim oPnodelastrightcs As TreeNode

    'Points to the first node of the left tree (fsgame.ltx) on tabSOC.
    Dim oPnodefirstleftsoc As TreeNode
    'Points to the first node of the right tree (user.ltx) on tabSOC.
    Dim oPnodefirstrightsoc As TreeNode
    'Points to the last node of the left tree (fsgame.ltx) on tabSOC.
    Dim oPnodelastleftsoc As TreeNode
    'Points to the last node of the right tree (user.ltx) on tabSOC.
    Dim oPnodelastrightsoc As TreeNode

    ''' <summary>
    ''' GetVersionAdv and GetVersionEx both call the same kernel32 entry point, GetVersionEx, and
    ''' differ only in the structure they pass. The API decides which layout it received from the
    ''' structure's size field, so callers must set dwOSVersionInfoSize to the size of the structure
    ''' they pass. A return of zero means failure, and GetLastError then gives the reason.
    ''' </summary>
    Private Declare Function GetVersionAdv Lib "kernel32" Alias _
        "GetVersionEx" (ByRef lpVersionInformation As OSVERSIONINFO) As Integer
    Private Declare Function GetVersionEx Lib "kernel32" (ByRef lpVersionInformation As OSVERSIONINFOEX) As Integer

    Private Declare Function GetLastError Lib "kernel32" () As Integer

    ''' <summary>
    ''' GetSystemMetrics returns zero both for "false" and for an index it does not support, so zero
    ''' cannot separate those two cases.
    ''' </summary>
    Private Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer
    Private Declare Function GetSystemInfo Lib "kernel32" (ByRef lpSystemInfo As SYSTEM_INFO) As Integer

    ''' <summary>
    ''' InitializeComponent has to run first, because every WithEvents control field above is
    ''' Nothing until it creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs if disposing the component
        ' container throws.
        Try
            ' When disposing is False, the call comes from finalization, and managed objects such
            ' as the container must not be touched. They are released only on an explicit Dispose,
            ' and only when the designer created the container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
