Partial Class StalkerMaint
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(StalkerMaint))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NotesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.OS = New System.Windows.Forms.ToolStripStatusLabel
        Me.Names = New System.Windows.Forms.ToolStripStatusLabel
        Me.Warning = New System.Windows.Forms.ToolStripStatusLabel
        Me.Errors = New System.Windows.Forms.ToolStripStatusLabel
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        'CoP Resources
        Me.btnGotoCOP = New System.Windows.Forms.Button
        Me.lblFoundCoP = New System.Windows.Forms.Label
        Me.tvLeft = New System.Windows.Forms.TreeView
        Me.btnGamedataTrue = New System.Windows.Forms.Button
        Me.btnSaveLeft = New System.Windows.Forms.Button
        Me.btnUndoLeft = New System.Windows.Forms.Button
        Me.btnSaveRight = New System.Windows.Forms.Button
        Me.btnUndoRight = New System.Windows.Forms.Button
        Me.tvRight = New System.Windows.Forms.TreeView
        'Clear Sky Resources
        Me.btnGotoSOC = New System.Windows.Forms.Button
        Me.lblFoundSoC = New System.Windows.Forms.Label
        Me.btnGotoCS = New System.Windows.Forms.Button
        Me.lblFoundCS = New System.Windows.Forms.Label
        Me.btnSaveRightCS = New System.Windows.Forms.Button
        Me.btnUndoRightCS = New System.Windows.Forms.Button
        Me.tvRightCS = New System.Windows.Forms.TreeView
        Me.btnGamedataTrueCS = New System.Windows.Forms.Button
        Me.btnSaveLeftCS = New System.Windows.Forms.Button
        Me.btnUndoLeftCS = New System.Windows.Forms.Button
        Me.tvLeftCS = New System.Windows.Forms.TreeView
        'SoC Resources
        Me.btnSaveRightSOC = New System.Windows.Forms.Button
        Me.btnUndoRightSOC = New System.Windows.Forms.Button
        Me.tvRightSOC = New System.Windows.Forms.TreeView
        Me.btnGamedataTrueSOC = New System.Windows.Forms.Button
        Me.btnSaveLeftSOC = New System.Windows.Forms.Button
        Me.btnUndoLeftSOC = New System.Windows.Forms.Button
        Me.tvLeftSOC = New System.Windows.Forms.TreeView
        'Labels
        Me.lblVersionCOP = New System.Windows.Forms.Label
        Me.lblKeyCOP = New System.Windows.Forms.Label
        Me.lblUserNameCOP = New System.Windows.Forms.Label
        'Buttons
        Me.btnGotoCSuserltx = New System.Windows.Forms.Button
        Me.btnGotoCOPuserltx = New System.Windows.Forms.Button
        Me.btnGotoSOCuserltx = New System.Windows.Forms.Button
        'Label
        Me.lblUserNameCS = New System.Windows.Forms.Label
        Me.lblKeyCS = New System.Windows.Forms.Label
        Me.lblVersionCS = New System.Windows.Forms.Label
        'Label
        Me.lblUserNameSOC = New System.Windows.Forms.Label
        Me.lblKeySOC = New System.Windows.Forms.Label
        Me.lblVersionSOC = New System.Windows.Forms.Label
        'Button
        Me.btnShortCut = New System.Windows.Forms.Button
        Me.btnShortCutCS = New System.Windows.Forms.Button
        Me.btnShortCutSOC = New System.Windows.Forms.Button
        'Tab Page
        Me.tabsControl = New System.Windows.Forms.TabControl
        Me.tabCOP = New System.Windows.Forms.TabPage
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.tbInputRight = New System.Windows.Forms.TextBox
        Me.lblRightListBox = New System.Windows.Forms.Label
        Me.tbInput = New System.Windows.Forms.TextBox
        Me.lblLeftListBox = New System.Windows.Forms.Label
        Me.lbLeft = New System.Windows.Forms.ListBox
        Me.lbRight = New System.Windows.Forms.ListBox
        'Tab Page
        Me.tabCS = New System.Windows.Forms.TabPage
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.tbInputRightCS = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tbInputLeftCS = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lbLeftCS = New System.Windows.Forms.ListBox
        Me.lbRightCS = New System.Windows.Forms.ListBox
        'Tab Page
        Me.tabSOC = New System.Windows.Forms.TabPage
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.tbInputRightSOC = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tbInputLeftSOC = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lbLeftSOC = New System.Windows.Forms.ListBox
        Me.lbRightSOC = New System.Windows.Forms.ListBox
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.tabsControl.SuspendLayout()
        Me.tabCOP.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCS.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabSOC.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1250, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(37, 20)
        Me.mnuFile.Text = "&File"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuExit.Text = "E&xit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem, Me.NotesToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'NotesToolStripMenuItem
        '
        Me.NotesToolStripMenuItem.Name = "NotesToolStripMenuItem"
        Me.NotesToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.NotesToolStripMenuItem.Text = "&Notes"
        Me.NotesToolStripMenuItem.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OS, Me.Names, Me.Warning, Me.Errors})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 637)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1250, 22)
        Me.StatusStrip1.TabIndex = 35
        '
        'OS
        '
        Me.OS.ActiveLinkColor = System.Drawing.Color.White
        Me.OS.ForeColor = System.Drawing.Color.Teal
        Me.OS.Name = "OS"
        Me.OS.Size = New System.Drawing.Size(0, 17)
        '
        'Names
        '
        Me.Names.ActiveLinkColor = System.Drawing.Color.White
        Me.Names.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Names.Name = "Names"
        Me.Names.Size = New System.Drawing.Size(0, 17)
        '
        'Warning
        '
        Me.Warning.ActiveLinkColor = System.Drawing.Color.White
        Me.Warning.ForeColor = System.Drawing.Color.Maroon
        Me.Warning.Name = "Warning"
        Me.Warning.Size = New System.Drawing.Size(0, 17)
        '
        'Errors
        '
        Me.Errors.Name = "Errors"
        Me.Errors.Size = New System.Drawing.Size(0, 17)
        '---------------------------------------------------------------------------------------------
        ' CoP Resource
        '---------------------------------------------------------------------------------------------
        '
        'btnGotoCOP
        '
        Me.btnGotoCOP.Location = New System.Drawing.Point(472, 69)
        Me.btnGotoCOP.Name = "btnGotoCOP"
        Me.btnGotoCOP.Size = New System.Drawing.Size(75, 21)
        Me.btnGotoCOP.TabIndex = 2
        Me.btnGotoCOP.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnGotoCOP, "Reset data to original.")
        Me.btnGotoCOP.UseVisualStyleBackColor = True
        '
        'lblFoundCoP
        '
        Me.lblFoundCoP.AutoSize = True
        Me.lblFoundCoP.Location = New System.Drawing.Point(80, 25)
        Me.lblFoundCoP.Name = "lblFoundCoP"
        Me.lblFoundCoP.Size = New System.Drawing.Size(34, 14)
        Me.lblFoundCoP.TabIndex = 59
        Me.lblFoundCoP.Text = "Path"
        Me.ToolTip1.SetToolTip(Me.lblFoundCoP, "Location of CoP's installation.")
        '
        'tvLeft
        '
        Me.tvLeft.BackColor = System.Drawing.Color.White
        Me.tvLeft.CausesValidation = False
        Me.tvLeft.FullRowSelect = True
        Me.tvLeft.Location = New System.Drawing.Point(25, 103)
        Me.tvLeft.Name = "tvLeft"
        Me.tvLeft.ShowPlusMinus = False
        Me.tvLeft.Size = New System.Drawing.Size(676, 398)
        Me.tvLeft.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.tvLeft, "Double-click to show the line in an edit box below for editing.")
        '
        'btnGamedataTrue
        '
        Me.btnGamedataTrue.Location = New System.Drawing.Point(355, 69)
        Me.btnGamedataTrue.Name = "btnGamedataTrue"
        Me.btnGamedataTrue.Size = New System.Drawing.Size(111, 21)
        Me.btnGamedataTrue.TabIndex = 1
        Me.btnGamedataTrue.Text = "Set gamedata"
        Me.ToolTip1.SetToolTip(Me.btnGamedataTrue, "Set gamedata (if true make false, if false make true).")
        Me.btnGamedataTrue.UseVisualStyleBackColor = True
        '
        'btnSaveLeft
        '
        Me.btnSaveLeft.Location = New System.Drawing.Point(630, 69)
        Me.btnSaveLeft.Name = "btnSaveLeft"
        Me.btnSaveLeft.Size = New System.Drawing.Size(71, 21)
        Me.btnSaveLeft.TabIndex = 4
        Me.btnSaveLeft.Text = "Save as"
        Me.ToolTip1.SetToolTip(Me.btnSaveLeft, "Save my changes.")
        Me.btnSaveLeft.UseVisualStyleBackColor = True
        '
        'btnUndoLeft
        '
        Me.btnUndoLeft.Location = New System.Drawing.Point(553, 69)
        Me.btnUndoLeft.Name = "btnUndoLeft"
        Me.btnUndoLeft.Size = New System.Drawing.Size(71, 21)
        Me.btnUndoLeft.TabIndex = 3
        Me.btnUndoLeft.Text = "Undo"
        Me.ToolTip1.SetToolTip(Me.btnUndoLeft, "Reset data to original.")
        Me.btnUndoLeft.UseVisualStyleBackColor = True
        '
        'btnSaveRight
        '
        Me.btnSaveRight.Location = New System.Drawing.Point(1125, 69)
        Me.btnSaveRight.Name = "btnSaveRight"
        Me.btnSaveRight.Size = New System.Drawing.Size(71, 21)
        Me.btnSaveRight.TabIndex = 8
        Me.btnSaveRight.Text = "Save as"
        Me.ToolTip1.SetToolTip(Me.btnSaveRight, "Save my changes.")
        Me.btnSaveRight.UseVisualStyleBackColor = True
        '
        'btnUndoRight
        '
        Me.btnUndoRight.Location = New System.Drawing.Point(1048, 69)
        Me.btnUndoRight.Name = "btnUndoRight"
        Me.btnUndoRight.Size = New System.Drawing.Size(71, 21)
        Me.btnUndoRight.TabIndex = 7
        Me.btnUndoRight.Text = "Undo"
        Me.ToolTip1.SetToolTip(Me.btnUndoRight, "Reset data to original.")
        Me.btnUndoRight.UseVisualStyleBackColor = True
        '
        'tvRight
        '
        Me.tvRight.BackColor = System.Drawing.Color.White
        Me.tvRight.CausesValidation = False
        Me.tvRight.FullRowSelect = True
        Me.tvRight.Location = New System.Drawing.Point(756, 103)
        Me.tvRight.Name = "tvRight"
        Me.tvRight.ShowPlusMinus = False
        Me.tvRight.Size = New System.Drawing.Size(440, 398)
        Me.tvRight.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.tvRight, "Double-click to show the line in an edit box below for editing.")
        '---------------------------------------------------------------------------------------------
        ' Clear Sky Resources
        '---------------------------------------------------------------------------------------------
        '
        'btnGotoSOC
        '
        Me.btnGotoSOC.Location = New System.Drawing.Point(472, 69)
        Me.btnGotoSOC.Name = "btnGotoSOC"
        Me.btnGotoSOC.Size = New System.Drawing.Size(75, 21)
        Me.btnGotoSOC.TabIndex = 22
        Me.btnGotoSOC.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnGotoSOC, "Reset data to original.")
        Me.btnGotoSOC.UseVisualStyleBackColor = True
        '
        'lblFoundSoC
        '
        Me.lblFoundSoC.AutoSize = True
        Me.lblFoundSoC.Location = New System.Drawing.Point(80, 25)
        Me.lblFoundSoC.Name = "lblFoundSoC"
        Me.lblFoundSoC.Size = New System.Drawing.Size(34, 14)
        Me.lblFoundSoC.TabIndex = 60
        Me.lblFoundSoC.Text = "Path"
        Me.ToolTip1.SetToolTip(Me.lblFoundSoC, "Location of SoC's installation.")
        '
        'btnGotoCS
        '
        Me.btnGotoCS.Location = New System.Drawing.Point(472, 69)
        Me.btnGotoCS.Name = "btnGotoCS"
        Me.btnGotoCS.Size = New System.Drawing.Size(75, 21)
        Me.btnGotoCS.TabIndex = 12
        Me.btnGotoCS.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnGotoCS, "Go to fsgame.ltx.")
        Me.btnGotoCS.UseVisualStyleBackColor = True
        '
        'lblFoundCS
        '
        Me.lblFoundCS.AutoSize = True
        Me.lblFoundCS.Location = New System.Drawing.Point(80, 25)
        Me.lblFoundCS.Name = "lblFoundCS"
        Me.lblFoundCS.Size = New System.Drawing.Size(34, 14)
        Me.lblFoundCS.TabIndex = 61
        Me.lblFoundCS.Text = "Path"
        Me.ToolTip1.SetToolTip(Me.lblFoundCS, "Location of CS's installation.")
        '
        'btnSaveRightCS
        '
        Me.btnSaveRightCS.Location = New System.Drawing.Point(1125, 69)
        Me.btnSaveRightCS.Name = "btnSaveRightCS"
        Me.btnSaveRightCS.Size = New System.Drawing.Size(71, 21)
        Me.btnSaveRightCS.TabIndex = 18
        Me.btnSaveRightCS.Text = "Save as"
        Me.ToolTip1.SetToolTip(Me.btnSaveRightCS, "Save my changes.")
        Me.btnSaveRightCS.UseVisualStyleBackColor = True
        '
        'btnUndoRightCS
        '
        Me.btnUndoRightCS.Location = New System.Drawing.Point(1048, 69)
        Me.btnUndoRightCS.Name = "btnUndoRightCS"
        Me.btnUndoRightCS.Size = New System.Drawing.Size(71, 21)
        Me.btnUndoRightCS.TabIndex = 17
        Me.btnUndoRightCS.Text = "Undo"
        Me.ToolTip1.SetToolTip(Me.btnUndoRightCS, "Reset data to original.")
        Me.btnUndoRightCS.UseVisualStyleBackColor = True
        '
        'tvRightCS
        '
        Me.tvRightCS.CausesValidation = False
        Me.tvRightCS.FullRowSelect = True
        Me.tvRightCS.Location = New System.Drawing.Point(756, 103)
        Me.tvRightCS.Name = "tvRightCS"
        Me.tvRightCS.ShowPlusMinus = False
        Me.tvRightCS.Size = New System.Drawing.Size(440, 398)
        Me.tvRightCS.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.tvRightCS, "Double-click to show the line in an edit box below for editing.")
        '
        'btnGamedataTrueCS
        '
        Me.btnGamedataTrueCS.Location = New System.Drawing.Point(355, 69)
        Me.btnGamedataTrueCS.Name = "btnGamedataTrueCS"
        Me.btnGamedataTrueCS.Size = New System.Drawing.Size(111, 21)
        Me.btnGamedataTrueCS.TabIndex = 11
        Me.btnGamedataTrueCS.Text = "Set gamedata"
        Me.ToolTip1.SetToolTip(Me.btnGamedataTrueCS, "Set gamedata (if true make false, if false make true).")
        Me.btnGamedataTrueCS.UseVisualStyleBackColor = True
        '
        'btnSaveLeftCS
        '
        Me.btnSaveLeftCS.Location = New System.Drawing.Point(630, 69)
        Me.btnSaveLeftCS.Name = "btnSaveLeftCS"
        Me.btnSaveLeftCS.Size = New System.Drawing.Size(71, 21)
        Me.btnSaveLeftCS.TabIndex = 14
        Me.btnSaveLeftCS.Text = "Save as"
        Me.ToolTip1.SetToolTip(Me.btnSaveLeftCS, "Save my changes.")
        Me.btnSaveLeftCS.UseVisualStyleBackColor = True
        '
        'btnUndoLeftCS
        '
        Me.btnUndoLeftCS.Location = New System.Drawing.Point(553, 69)
        Me.btnUndoLeftCS.Name = "btnUndoLeftCS"
        Me.btnUndoLeftCS.Size = New System.Drawing.Size(71, 21)
        Me.btnUndoLeftCS.TabIndex = 13
        Me.btnUndoLeftCS.Text = "Undo"
        Me.ToolTip1.SetToolTip(Me.btnUndoLeftCS, "Reset data to original.")
        Me.btnUndoLeftCS.UseVisualStyleBackColor = True
        '
        'tvLeftCS
        '
        Me.tvLeftCS.CausesValidation = False
        Me.tvLeftCS.FullRowSelect = True
        Me.tvLeftCS.Location = New System.Drawing.Point(25, 103)
        Me.tvLeftCS.Name = "tvLeftCS"
        Me.tvLeftCS.ShowPlusMinus = False
        Me.tvLeftCS.Size = New System.Drawing.Size(676, 398)
        Me.tvLeftCS.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.tvLeftCS, "Double-click to show the line in an edit box below for editing.")
        '---------------------------------------------------------------------------------------------
        'SoC Resources
        '---------------------------------------------------------------------------------------------
        '
        'btnSaveRightSOC
        '
        Me.btnSaveRightSOC.Location = New System.Drawing.Point(1125, 69)
        Me.btnSaveRightSOC.Name = "btnSaveRightSOC"
        Me.btnSaveRightSOC.Size = New System.Drawing.Size(71, 21)
        Me.btnSaveRightSOC.TabIndex = 28
        Me.btnSaveRightSOC.Text = "Save as"
        Me.ToolTip1.SetToolTip(Me.btnSaveRightSOC, "Save my changes.")
        Me.btnSaveRightSOC.UseVisualStyleBackColor = True
        '
        'btnUndoRightSOC
        '
        Me.btnUndoRightSOC.Location = New System.Drawing.Point(1048, 69)
        Me.btnUndoRightSOC.Name = "btnUndoRightSOC"
        Me.btnUndoRightSOC.Size = New System.Drawing.Size(71, 21)
        Me.btnUndoRightSOC.TabIndex = 27
        Me.btnUndoRightSOC.Text = "Undo"
        Me.ToolTip1.SetToolTip(Me.btnUndoRightSOC, "Reset data to original.")
        Me.btnUndoRightSOC.UseVisualStyleBackColor = True
        '
        'tvRightSOC
        '
        Me.tvRightSOC.CausesValidation = False
        Me.tvRightSOC.FullRowSelect = True
        Me.tvRightSOC.Location = New System.Drawing.Point(756, 103)
        Me.tvRightSOC.Name = "tvRightSOC"
        Me.tvRightSOC.ShowPlusMinus = False
        Me.tvRightSOC.Size = New System.Drawing.Size(440, 398)
        Me.tvRightSOC.TabIndex = 29
        Me.ToolTip1.SetToolTip(Me.tvRightSOC, "Double-click to show the line in an edit box below for editing.")
        '
        'btnGamedataTrueSOC
        '
        Me.btnGamedataTrueSOC.Location = New System.Drawing.Point(355, 69)
        Me.btnGamedataTrueSOC.Name = "btnGamedataTrueSOC"
        Me.btnGamedataTrueSOC.Size = New System.Drawing.Size(111, 21)
        Me.btnGamedataTrueSOC.TabIndex = 21
        Me.btnGamedataTrueSOC.Text = "Set gamedata"
        Me.ToolTip1.SetToolTip(Me.btnGamedataTrueSOC, "Set gamedata (if true make false, if false make true).")
        Me.btnGamedataTrueSOC.UseVisualStyleBackColor = True
        '
        'btnSaveLeftSOC
        '
        Me.btnSaveLeftSOC.Location = New System.Drawing.Point(630, 69)
        Me.btnSaveLeftSOC.Name = "btnSaveLeftSOC"
        Me.btnSaveLeftSOC.Size = New System.Drawing.Size(71, 21)
        Me.btnSaveLeftSOC.TabIndex = 24
        Me.btnSaveLeftSOC.Text = "Save as"
        Me.ToolTip1.SetToolTip(Me.btnSaveLeftSOC, "Save my changes.")
        Me.btnSaveLeftSOC.UseVisualStyleBackColor = True
        '
        'btnUndoLeftSOC
        '
        Me.btnUndoLeftSOC.Location = New System.Drawing.Point(553, 69)
        Me.btnUndoLeftSOC.Name = "btnUndoLeftSOC"
        Me.btnUndoLeftSOC.Size = New System.Drawing.Size(71, 21)
        Me.btnUndoLeftSOC.TabIndex = 23
        Me.btnUndoLeftSOC.Text = "Undo"
        Me.ToolTip1.SetToolTip(Me.btnUndoLeftSOC, "Reset data to original.")
        Me.btnUndoLeftSOC.UseVisualStyleBackColor = True
        '
        'tvLeftSOC
        '
        Me.tvLeftSOC.CausesValidation = False
        Me.tvLeftSOC.FullRowSelect = True
        Me.tvLeftSOC.Location = New System.Drawing.Point(25, 103)
        Me.tvLeftSOC.Name = "tvLeftSOC"
        Me.tvLeftSOC.ShowPlusMinus = False
        Me.tvLeftSOC.Size = New System.Drawing.Size(676, 398)
        Me.tvLeftSOC.TabIndex = 25
        Me.ToolTip1.SetToolTip(Me.tvLeftSOC, "Double-click to show the line in an edit box below for editing.")
        '------------------------------------------------------------------------------
        'CoP Labels
        '------------------------------------------------------------------------------
        'lblVersion
        '
        Me.lblVersionCOP.AutoSize = True
        Me.lblVersionCOP.Location = New System.Drawing.Point(551, 25)
        Me.lblVersionCOP.Name = "lblVersionCOP"
        Me.lblVersionCOP.Size = New System.Drawing.Size(51, 14)
        Me.lblVersionCOP.TabIndex = 74
        Me.lblVersionCOP.Text = "Version"
        Me.ToolTip1.SetToolTip(Me.lblVersionCOP, "Version number.")
        '
        'lblKey
        '
        Me.lblKeyCOP.AutoSize = True
        Me.lblKeyCOP.Location = New System.Drawing.Point(685, 25)
        Me.lblKeyCOP.Name = "lblKeyCOP"
        Me.lblKeyCOP.Size = New System.Drawing.Size(29, 14)
        Me.lblKeyCOP.TabIndex = 75
        Me.lblKeyCOP.Text = "Key"
        Me.ToolTip1.SetToolTip(Me.lblKeyCOP, "Key.")
        '
        'lblUserName
        '
        Me.lblUserNameCOP.AutoSize = True
        Me.lblUserNameCOP.Location = New System.Drawing.Point(894, 25)
        Me.lblUserNameCOP.Name = "lblUserNameCOP"
        Me.lblUserNameCOP.Size = New System.Drawing.Size(41, 14)
        Me.lblUserNameCOP.TabIndex = 76
        Me.lblUserNameCOP.Text = "Name"
        Me.ToolTip1.SetToolTip(Me.lblUserNameCOP, "User name.")
        '---------------------------------------------------------------------------------------------
        'Goto User.ltx
        '----------------------------------------------------------------------------------------------
        'btnGotoCSuserltx
        '
        Me.btnGotoCSuserltx.Location = New System.Drawing.Point(967, 69)
        Me.btnGotoCSuserltx.Name = "btnGotoCSuserltx"
        Me.btnGotoCSuserltx.Size = New System.Drawing.Size(75, 21)
        Me.btnGotoCSuserltx.TabIndex = 16
        Me.btnGotoCSuserltx.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnGotoCSuserltx, "Go to user.ltx.")
        Me.btnGotoCSuserltx.UseVisualStyleBackColor = True
        '
        'btnGotoCOPuserltx
        '
        Me.btnGotoCOPuserltx.Location = New System.Drawing.Point(967, 69)
        Me.btnGotoCOPuserltx.Name = "btnGotoCOPuserltx"
        Me.btnGotoCOPuserltx.Size = New System.Drawing.Size(75, 21)
        Me.btnGotoCOPuserltx.TabIndex = 6
        Me.btnGotoCOPuserltx.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnGotoCOPuserltx, "Go to user.ltx.")
        Me.btnGotoCOPuserltx.UseVisualStyleBackColor = True
        '---------------------------------------------------------------------------------------------
        'Go To User.ltx
        '---------------------------------------------------------------------------------------------
        'goto user.ltx
        '
        Me.btnGotoSOCuserltx.Location = New System.Drawing.Point(967, 69)
        Me.btnGotoSOCuserltx.Name = "btnGotoSOCuserltx"
        Me.btnGotoSOCuserltx.Size = New System.Drawing.Size(75, 21)
        Me.btnGotoSOCuserltx.TabIndex = 26
        Me.btnGotoSOCuserltx.Text = "Browse"
        Me.ToolTip1.SetToolTip(Me.btnGotoSOCuserltx, "Go to user.ltx.")
        Me.btnGotoSOCuserltx.UseVisualStyleBackColor = True
        '------------------------------------------------------------------------------
        'Clear Sky Labels
        '------------------------------------------------------------------------------
        '
        'lblUserName
        '
        Me.lblUserNameCS.AutoSize = True
        Me.lblUserNameCS.Location = New System.Drawing.Point(894, 25)
        Me.lblUserNameCS.Name = "lblUserNameCS"
        Me.lblUserNameCS.Size = New System.Drawing.Size(41, 14)
        Me.lblUserNameCS.TabIndex = 89
        Me.lblUserNameCS.Text = "Name"
        Me.ToolTip1.SetToolTip(Me.lblUserNameCS, "User name.")
        '
        'lblKey
        '
        Me.lblKeyCS.AutoSize = True
        Me.lblKeyCS.Location = New System.Drawing.Point(685, 25)
        Me.lblKeyCS.Name = "lblKeyCS"
        Me.lblKeyCS.Size = New System.Drawing.Size(29, 14)
        Me.lblKeyCS.TabIndex = 88
        Me.lblKeyCS.Text = "Key"
        Me.ToolTip1.SetToolTip(Me.lblKeyCS, "Key.")
        '
        'lblVersion
        '
        Me.lblVersionCS.AutoSize = True
        Me.lblVersionCS.Location = New System.Drawing.Point(551, 25)
        Me.lblVersionCS.Name = "lblVersionCS"
        Me.lblVersionCS.Size = New System.Drawing.Size(51, 14)
        Me.lblVersionCS.TabIndex = 87
        Me.lblVersionCS.Text = "Version"
        Me.ToolTip1.SetToolTip(Me.lblVersionCS, "Version number.")
        '---------------------------------------------------------------------------------------------
        ' SoC Labels
        ' --------------------------------------------------------------------------------------------
        'lblUserName
        '
        Me.lblUserNameSOC.AutoSize = True
        Me.lblUserNameSOC.Location = New System.Drawing.Point(894, 25)
        Me.lblUserNameSOC.Name = "lblUserNameSOC"
        Me.lblUserNameSOC.Size = New System.Drawing.Size(41, 14)
        Me.lblUserNameSOC.TabIndex = 102
        Me.lblUserNameSOC.Text = "Name"
        Me.ToolTip1.SetToolTip(Me.lblUserNameSOC, "User name.")
        '
        'lblKey
        '
        Me.lblKeySOC.AutoSize = True
        Me.lblKeySOC.Location = New System.Drawing.Point(685, 25)
        Me.lblKeySOC.Name = "lblKeySOC"
        Me.lblKeySOC.Size = New System.Drawing.Size(29, 14)
        Me.lblKeySOC.TabIndex = 101
        Me.lblKeySOC.Text = "Key"
        Me.ToolTip1.SetToolTip(Me.lblKeySOC, "Key.")
        '
        'lblVersion
        '
        Me.lblVersionSOC.AutoSize = True
        Me.lblVersionSOC.Location = New System.Drawing.Point(551, 25)
        Me.lblVersionSOC.Name = "lblVersionSOC"
        Me.lblVersionSOC.Size = New System.Drawing.Size(51, 14)
        Me.lblVersionSOC.TabIndex = 100
        Me.lblVersionSOC.Text = "Version"
        Me.ToolTip1.SetToolTip(Me.lblVersionSOC, "Version number.")
        '------------------------------------------------------------------------------
        'CoP Buttons
        '------------------------------------------------------------------------------
        'btnShortCut
        '
        Me.btnShortCut.Location = New System.Drawing.Point(1121, 22)
        Me.btnShortCut.Name = "btnShortCut"
        Me.btnShortCut.Size = New System.Drawing.Size(75, 21)
        Me.btnShortCut.TabIndex = 77
        Me.btnShortCut.Text = "ShortCut"
        Me.ToolTip1.SetToolTip(Me.btnShortCut, "Reset data to original.")
        Me.btnShortCut.UseVisualStyleBackColor = True
        '---------------------------------------------------------------------------------------------
        'Clear Sky Buttons
        '----------------------------------------------------------------------------------------------
        '
        'btnShortCut
        '
        Me.btnShortCutCS.Location = New System.Drawing.Point(1121, 22)
        Me.btnShortCutCS.Name = "btnShortCutCS"
        Me.btnShortCutCS.Size = New System.Drawing.Size(75, 21)
        Me.btnShortCutCS.TabIndex = 90
        Me.btnShortCutCS.Text = "ShortCut"
        Me.ToolTip1.SetToolTip(Me.btnShortCutCS, "Reset data to original.")
        Me.btnShortCutCS.UseVisualStyleBackColor = True
        '----------------------------------------------------------------------------------------------
        'SoC Buttons
        '----------------------------------------------------------------------------------------------
        'btnShortCut
        '
        Me.btnShortCutSOC.Location = New System.Drawing.Point(1121, 22)
        Me.btnShortCutSOC.Name = "btnShortCutSOC"
        Me.btnShortCutSOC.Size = New System.Drawing.Size(75, 21)
        Me.btnShortCutSOC.TabIndex = 103
        Me.btnShortCutSOC.Text = "ShortCut"
        Me.ToolTip1.SetToolTip(Me.btnShortCutSOC, "Reset data to original.")
        Me.btnShortCutSOC.UseVisualStyleBackColor = True
        '----------------------------------------------------------------------------------------------
        'Tabs
        '---------------------------------------------------------------------------------------------
        '
        'tabsControl
        '
        Me.tabsControl.Controls.Add(Me.tabCOP)
        Me.tabsControl.Controls.Add(Me.tabCS)
        Me.tabsControl.Controls.Add(Me.tabSOC)
        Me.tabsControl.Location = New System.Drawing.Point(12, 38)
        Me.tabsControl.Name = "tabsControl"
        Me.tabsControl.SelectedIndex = 0
        Me.tabsControl.Size = New System.Drawing.Size(1228, 587)
        Me.tabsControl.TabIndex = 0
        '
        'tabCOP
        '
        Me.tabCOP.BackColor = System.Drawing.Color.White
        Me.tabCOP.Controls.Add(Me.PictureBox1)
        Me.tabCOP.Controls.Add(Me.btnShortCut)
        Me.tabCOP.Controls.Add(Me.btnGotoCOPuserltx)
        Me.tabCOP.Controls.Add(Me.lblUserNameCOP)
        Me.tabCOP.Controls.Add(Me.lblKeyCOP)
        Me.tabCOP.Controls.Add(Me.lblVersionCOP)
        Me.tabCOP.Controls.Add(Me.tbInputRight)
        Me.tabCOP.Controls.Add(Me.btnSaveRight)
        Me.tabCOP.Controls.Add(Me.btnUndoRight)
        Me.tabCOP.Controls.Add(Me.tvRight)
        Me.tabCOP.Controls.Add(Me.lblRightListBox)
        Me.tabCOP.Controls.Add(Me.btnGamedataTrue)
        Me.tabCOP.Controls.Add(Me.btnSaveLeft)
        Me.tabCOP.Controls.Add(Me.btnUndoLeft)
        Me.tabCOP.Controls.Add(Me.tbInput)
        Me.tabCOP.Controls.Add(Me.lblLeftListBox)
        Me.tabCOP.Controls.Add(Me.tvLeft)
        Me.tabCOP.Controls.Add(Me.btnGotoCOP)
        Me.tabCOP.Controls.Add(Me.lblFoundCoP)
        Me.tabCOP.Controls.Add(Me.lbLeft)
        Me.tabCOP.Controls.Add(Me.lbRight)
        Me.tabCOP.Location = New System.Drawing.Point(4, 23)
        Me.tabCOP.Name = "tabCOP"
        Me.tabCOP.Size = New System.Drawing.Size(1220, 560)
        Me.tabCOP.TabIndex = 2
        Me.tabCOP.Text = "Call of Pripyat"
        '
        'PictureBox1
        '
        Me.PictureBox1.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(14, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(47, 51)
        Me.PictureBox1.TabIndex = 78
        Me.PictureBox1.TabStop = False
        '
        'tbInputRight
        '
        Me.tbInputRight.Location = New System.Drawing.Point(756, 519)
        Me.tbInputRight.MaxLength = 100
        Me.tbInputRight.Name = "tbInputRight"
        Me.tbInputRight.Size = New System.Drawing.Size(440, 20)
        Me.tbInputRight.TabIndex = 73
        Me.tbInputRight.Visible = False
        '
        'lblRightListBox
        '
        Me.lblRightListBox.AutoSize = True
        Me.lblRightListBox.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRightListBox.Location = New System.Drawing.Point(753, 72)
        Me.lblRightListBox.Name = "lblRightListBox"
        Me.lblRightListBox.Size = New System.Drawing.Size(52, 14)
        Me.lblRightListBox.TabIndex = 72
        Me.lblRightListBox.Text = "user.ltx"
        '
        'tbInput
        '
        Me.tbInput.Location = New System.Drawing.Point(25, 519)
        Me.tbInput.MaxLength = 100
        Me.tbInput.Name = "tbInput"
        Me.tbInput.Size = New System.Drawing.Size(676, 20)
        Me.tbInput.TabIndex = 63
        Me.tbInput.Visible = False
        '
        'lblLeftListBox
        '
        Me.lblLeftListBox.AutoSize = True
        Me.lblLeftListBox.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeftListBox.Location = New System.Drawing.Point(22, 72)
        Me.lblLeftListBox.Name = "lblLeftListBox"
        Me.lblLeftListBox.Size = New System.Drawing.Size(68, 14)
        Me.lblLeftListBox.TabIndex = 61
        Me.lblLeftListBox.Text = "fsgame.ltx"
        '
        'lbLeft
        '
        Me.lbLeft.CausesValidation = False
        Me.lbLeft.ItemHeight = 14
        Me.lbLeft.Location = New System.Drawing.Point(128, 219)
        Me.lbLeft.Name = "lbLeft"
        Me.lbLeft.Size = New System.Drawing.Size(622, 60)
        Me.lbLeft.TabIndex = 67
        Me.lbLeft.TabStop = False
        Me.lbLeft.Visible = False
        '
        'lbRight
        '
        Me.lbRight.CausesValidation = False
        Me.lbRight.ItemHeight = 14
        Me.lbRight.Location = New System.Drawing.Point(128, 317)
        Me.lbRight.Name = "lbRight"
        Me.lbRight.Size = New System.Drawing.Size(622, 60)
        Me.lbRight.TabIndex = 68
        Me.lbRight.TabStop = False
        Me.lbRight.Visible = False
        '---------------------------------------------------------------------------------------------
        'Clear Sky Tab
        '---------------------------------------------------------------------------------------------
        '
        'tabCS
        '
        Me.tabCS.Controls.Add(Me.PictureBox2)
        Me.tabCS.Controls.Add(Me.btnShortCutCS)
        Me.tabCS.Controls.Add(Me.lblUserNameCS)
        Me.tabCS.Controls.Add(Me.lblKeyCS)
        Me.tabCS.Controls.Add(Me.lblVersionCS)
        Me.tabCS.Controls.Add(Me.btnGotoCSuserltx)
        Me.tabCS.Controls.Add(Me.tbInputRightCS)
        Me.tabCS.Controls.Add(Me.btnSaveRightCS)
        Me.tabCS.Controls.Add(Me.btnUndoRightCS)
        Me.tabCS.Controls.Add(Me.tvRightCS)
        Me.tabCS.Controls.Add(Me.Label1)
        Me.tabCS.Controls.Add(Me.btnGamedataTrueCS)
        Me.tabCS.Controls.Add(Me.btnSaveLeftCS)
        Me.tabCS.Controls.Add(Me.btnUndoLeftCS)
        Me.tabCS.Controls.Add(Me.tbInputLeftCS)
        Me.tabCS.Controls.Add(Me.Label2)
        Me.tabCS.Controls.Add(Me.tvLeftCS)
        Me.tabCS.Controls.Add(Me.lbLeftCS)
        Me.tabCS.Controls.Add(Me.lbRightCS)
        Me.tabCS.Controls.Add(Me.btnGotoCS)
        Me.tabCS.Controls.Add(Me.lblFoundCS)
        Me.tabCS.Location = New System.Drawing.Point(4, 23)
        Me.tabCS.Name = "tabCS"
        Me.tabCS.Padding = New System.Windows.Forms.Padding(3)
        Me.tabCS.Size = New System.Drawing.Size(1220, 560)
        Me.tabCS.TabIndex = 0
        Me.tabCS.Text = "Clear Sky"
        Me.tabCS.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(14, 14)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(47, 51)
        Me.PictureBox2.TabIndex = 91
        Me.PictureBox2.TabStop = False
        '
        'tbInputRightCS
        '
        Me.tbInputRightCS.Location = New System.Drawing.Point(756, 519)
        Me.tbInputRightCS.MaxLength = 100
        Me.tbInputRightCS.Name = "tbInputRightCS"
        Me.tbInputRightCS.Size = New System.Drawing.Size(440, 20)
        Me.tbInputRightCS.TabIndex = 86
        Me.tbInputRightCS.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(753, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 14)
        Me.Label1.TabIndex = 85
        Me.Label1.Text = "user.ltx"
        '
        'tbInputLeftCS
        '
        Me.tbInputLeftCS.Location = New System.Drawing.Point(25, 519)
        Me.tbInputLeftCS.MaxLength = 100
        Me.tbInputLeftCS.Name = "tbInputLeftCS"
        Me.tbInputLeftCS.Size = New System.Drawing.Size(676, 20)
        Me.tbInputLeftCS.TabIndex = 76
        Me.tbInputLeftCS.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(22, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 14)
        Me.Label2.TabIndex = 74
        Me.Label2.Text = "fsgame.ltx"
        '
        'lbLeftCS
        '
        Me.lbLeftCS.CausesValidation = False
        Me.lbLeftCS.ItemHeight = 14
        Me.lbLeftCS.Location = New System.Drawing.Point(128, 219)
        Me.lbLeftCS.Name = "lbLeftCS"
        Me.lbLeftCS.Size = New System.Drawing.Size(622, 60)
        Me.lbLeftCS.TabIndex = 80
        Me.lbLeftCS.TabStop = False
        Me.lbLeftCS.Visible = False
        '
        'lbRightCS
        '
        Me.lbRightCS.CausesValidation = False
        Me.lbRightCS.ItemHeight = 14
        Me.lbRightCS.Location = New System.Drawing.Point(128, 317)
        Me.lbRightCS.Name = "lbRightCS"
        Me.lbRightCS.Size = New System.Drawing.Size(622, 60)
        Me.lbRightCS.TabIndex = 81
        Me.lbRightCS.TabStop = False
        Me.lbRightCS.Visible = False
        '----------------------------------------------------------------------------------------------
        'SoC Tab
        '----------------------------------------------------------------------------------------------
        '
        'tabSOC
        '
        Me.tabSOC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tabSOC.Controls.Add(Me.PictureBox3)
        Me.tabSOC.Controls.Add(Me.btnShortCutSOC)
        Me.tabSOC.Controls.Add(Me.lblUserNameSOC)
        Me.tabSOC.Controls.Add(Me.lblKeySOC)
        Me.tabSOC.Controls.Add(Me.lblVersionSOC)
        Me.tabSOC.Controls.Add(Me.btnGotoSOCuserltx)
        Me.tabSOC.Controls.Add(Me.tbInputRightSOC)
        Me.tabSOC.Controls.Add(Me.btnSaveRightSOC)
        Me.tabSOC.Controls.Add(Me.btnUndoRightSOC)
        Me.tabSOC.Controls.Add(Me.tvRightSOC)
        Me.tabSOC.Controls.Add(Me.Label3)
        Me.tabSOC.Controls.Add(Me.btnGamedataTrueSOC)
        Me.tabSOC.Controls.Add(Me.btnSaveLeftSOC)
        Me.tabSOC.Controls.Add(Me.btnUndoLeftSOC)
        Me.tabSOC.Controls.Add(Me.tbInputLeftSOC)
        Me.tabSOC.Controls.Add(Me.Label4)
        Me.tabSOC.Controls.Add(Me.tvLeftSOC)
        Me.tabSOC.Controls.Add(Me.lbLeftSOC)
        Me.tabSOC.Controls.Add(Me.lbRightSOC)
        Me.tabSOC.Controls.Add(Me.btnGotoSOC)
        Me.tabSOC.Controls.Add(Me.lblFoundSoC)
        Me.tabSOC.Location = New System.Drawing.Point(4, 23)
        Me.tabSOC.Name = "tabSOC"
        Me.tabSOC.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSOC.Size = New System.Drawing.Size(1220, 560)
        Me.tabSOC.TabIndex = 1
        Me.tabSOC.Text = "Shadow of Chernobyl"
        Me.tabSOC.UseVisualStyleBackColor = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(14, 14)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(47, 51)
        Me.PictureBox3.TabIndex = 104
        Me.PictureBox3.TabStop = False
        '
        'tbInputRightSOC
        '
        Me.tbInputRightSOC.Location = New System.Drawing.Point(756, 519)
        Me.tbInputRightSOC.MaxLength = 100
        Me.tbInputRightSOC.Name = "tbInputRightSOC"
        Me.tbInputRightSOC.Size = New System.Drawing.Size(440, 20)
        Me.tbInputRightSOC.TabIndex = 99
        Me.tbInputRightSOC.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(753, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(52, 14)
        Me.Label3.TabIndex = 98
        Me.Label3.Text = "user.ltx"
        '
        'tbInputLeftSOC
        '
        Me.tbInputLeftSOC.Location = New System.Drawing.Point(25, 519)
        Me.tbInputLeftSOC.MaxLength = 100
        Me.tbInputLeftSOC.Name = "tbInputLeftSOC"
        Me.tbInputLeftSOC.Size = New System.Drawing.Size(676, 20)
        Me.tbInputLeftSOC.TabIndex = 89
        Me.tbInputLeftSOC.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(22, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 14)
        Me.Label4.TabIndex = 87
        Me.Label4.Text = "fsgame.ltx"
        '
        'lbLeftSOC
        '
        Me.lbLeftSOC.CausesValidation = False
        Me.lbLeftSOC.ItemHeight = 14
        Me.lbLeftSOC.Location = New System.Drawing.Point(128, 219)
        Me.lbLeftSOC.Name = "lbLeftSOC"
        Me.lbLeftSOC.Size = New System.Drawing.Size(622, 60)
        Me.lbLeftSOC.TabIndex = 93
        Me.lbLeftSOC.TabStop = False
        Me.lbLeftSOC.Visible = False
        '
        'lbRightSOC
        '
        Me.lbRightSOC.CausesValidation = False
        Me.lbRightSOC.ItemHeight = 14
        Me.lbRightSOC.Location = New System.Drawing.Point(128, 317)
        Me.lbRightSOC.Name = "lbRightSOC"
        Me.lbRightSOC.Size = New System.Drawing.Size(622, 60)
        Me.lbRightSOC.TabIndex = 94
        Me.lbRightSOC.TabStop = False
        Me.lbRightSOC.Visible = False
        '
        'StalkerMaint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1250, 659)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.tabsControl)
        Me.Font = New System.Drawing.Font("Georgia", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "StalkerMaint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stalker Maintenance"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tabsControl.ResumeLayout(False)
        Me.tabCOP.ResumeLayout(False)
        Me.tabCOP.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCS.ResumeLayout(False)
        Me.tabCS.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabSOC.ResumeLayout(False)
        Me.tabSOC.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
