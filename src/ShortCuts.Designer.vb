<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShortCuts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblStalkerGamePath = New System.Windows.Forms.Label
        Me.cbNoIntro = New System.Windows.Forms.CheckBox
        Me.cbNoPrefetch = New System.Windows.Forms.CheckBox
        Me.cbNoShadows = New System.Windows.Forms.CheckBox
        Me.btnCreateUpdate = New System.Windows.Forms.Button
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.lblInfo = New System.Windows.Forms.Label
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblStalkerGamePath
        '
        Me.lblStalkerGamePath.AutoSize = True
        Me.lblStalkerGamePath.Location = New System.Drawing.Point(39, 18)
        Me.lblStalkerGamePath.Name = "lblStalkerGamePath"
        Me.lblStalkerGamePath.Size = New System.Drawing.Size(35, 13)
        Me.lblStalkerGamePath.TabIndex = 0
        Me.lblStalkerGamePath.Text = "Game"
        '
        'cbNoIntro
        '
        Me.cbNoIntro.AutoSize = True
        Me.cbNoIntro.Location = New System.Drawing.Point(140, 58)
        Me.cbNoIntro.Name = "cbNoIntro"
        Me.cbNoIntro.Size = New System.Drawing.Size(58, 17)
        Me.cbNoIntro.TabIndex = 2
        Me.cbNoIntro.Text = "nointro"
        Me.cbNoIntro.UseVisualStyleBackColor = True
        '
        'cbNoPrefetch
        '
        Me.cbNoPrefetch.AutoSize = True
        Me.cbNoPrefetch.Location = New System.Drawing.Point(42, 58)
        Me.cbNoPrefetch.Name = "cbNoPrefetch"
        Me.cbNoPrefetch.Size = New System.Drawing.Size(77, 17)
        Me.cbNoPrefetch.TabIndex = 1
        Me.cbNoPrefetch.Text = "noprefetch"
        Me.cbNoPrefetch.UseVisualStyleBackColor = True
        '
        'cbNoShadows
        '
        Me.cbNoShadows.AutoSize = True
        Me.cbNoShadows.Location = New System.Drawing.Point(228, 58)
        Me.cbNoShadows.Name = "cbNoShadows"
        Me.cbNoShadows.Size = New System.Drawing.Size(80, 17)
        Me.cbNoShadows.TabIndex = 3
        Me.cbNoShadows.Text = "noshadows"
        Me.cbNoShadows.UseVisualStyleBackColor = True
        '
        'btnCreateUpdate
        '
        Me.btnCreateUpdate.Location = New System.Drawing.Point(448, 54)
        Me.btnCreateUpdate.Name = "btnCreateUpdate"
        Me.btnCreateUpdate.Size = New System.Drawing.Size(99, 23)
        Me.btnCreateUpdate.TabIndex = 4
        Me.btnCreateUpdate.Text = "Create/Update"
        Me.btnCreateUpdate.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 140)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(572, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(58, 17)
        Me.ToolStripStatusLabel1.Text = "Messages"
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = True
        Me.lblInfo.Location = New System.Drawing.Point(39, 101)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(25, 13)
        Me.lblInfo.TabIndex = 6
        Me.lblInfo.Text = "Info"
        '
        'ShortCuts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(572, 162)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCreateUpdate)
        Me.Controls.Add(Me.cbNoShadows)
        Me.Controls.Add(Me.cbNoPrefetch)
        Me.Controls.Add(Me.cbNoIntro)
        Me.Controls.Add(Me.lblStalkerGamePath)
        Me.Name = "ShortCuts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ShortCuts"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStalkerGamePath As System.Windows.Forms.Label
    Friend WithEvents cbNoIntro As System.Windows.Forms.CheckBox
    Friend WithEvents cbNoPrefetch As System.Windows.Forms.CheckBox
    Friend WithEvents cbNoShadows As System.Windows.Forms.CheckBox
    Friend WithEvents btnCreateUpdate As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents lblInfo As System.Windows.Forms.Label
End Class
