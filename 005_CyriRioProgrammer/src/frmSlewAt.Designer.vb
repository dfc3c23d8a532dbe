<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSlewAt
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
        Me.components = New System.ComponentModel.Container()
        Me.cboMicrostepPerRev = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudHoldCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nudRunCurrent = New System.Windows.Forms.NumericUpDown()
        Me.txtVM = New System.Windows.Forms.TextBox()
        Me.txtVI = New System.Windows.Forms.TextBox()
        Me.txtDecel = New System.Windows.Forms.TextBox()
        Me.txtAccel = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ckbUseCurrentSettings = New System.Windows.Forms.CheckBox()
        Me.txtSlewVel = New System.Windows.Forms.TextBox()
        Me.mnuChoices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboVariable = New System.Windows.Forms.ToolStripComboBox()
        Me.UserVariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboUserVar = New System.Windows.Forms.ToolStripComboBox()
        Me.NumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstxtNumber = New System.Windows.Forms.ToolStripTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ckbSetChangesOnly = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        CType(Me.nudHoldCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudRunCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuChoices.SuspendLayout()
        Me.SuspendLayout()
        '
        'cboMicrostepPerRev
        '
        Me.cboMicrostepPerRev.Enabled = False
        Me.cboMicrostepPerRev.FormattingEnabled = True
        Me.cboMicrostepPerRev.Items.AddRange(New Object() {"200 (1)", "400 (2)", "800 (4)", "1000 (5)", "1600 (8)", "2000 (10)", "3200 (16)", "5000 (25)", "6400 (32)", "10000 (50)", "12800 (64)", "20000 (100)", "21600 (108)", "25000 (125)", "25400(127)", "25600 (128)", "36000 (180)", "40000 (200)", "50000 (250)", "51200 (256)"})
        Me.cboMicrostepPerRev.Location = New System.Drawing.Point(15, 285)
        Me.cboMicrostepPerRev.Name = "cboMicrostepPerRev"
        Me.cboMicrostepPerRev.Size = New System.Drawing.Size(80, 21)
        Me.cboMicrostepPerRev.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(12, 268)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Microsteps/Rev."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Enabled = False
        Me.Label2.Location = New System.Drawing.Point(12, 218)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "Hold Current (%)"
        '
        'nudHoldCurrent
        '
        Me.nudHoldCurrent.Enabled = False
        Me.nudHoldCurrent.Location = New System.Drawing.Point(15, 234)
        Me.nudHoldCurrent.Name = "nudHoldCurrent"
        Me.nudHoldCurrent.Size = New System.Drawing.Size(78, 20)
        Me.nudHoldCurrent.TabIndex = 6
        Me.nudHoldCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Enabled = False
        Me.Label8.Location = New System.Drawing.Point(12, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 13)
        Me.Label8.TabIndex = 44
        Me.Label8.Text = "Run Current (%)"
        '
        'nudRunCurrent
        '
        Me.nudRunCurrent.Enabled = False
        Me.nudRunCurrent.Location = New System.Drawing.Point(15, 184)
        Me.nudRunCurrent.Name = "nudRunCurrent"
        Me.nudRunCurrent.Size = New System.Drawing.Size(78, 20)
        Me.nudRunCurrent.TabIndex = 5
        Me.nudRunCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVM
        '
        Me.txtVM.Enabled = False
        Me.txtVM.Location = New System.Drawing.Point(153, 285)
        Me.txtVM.Name = "txtVM"
        Me.txtVM.Size = New System.Drawing.Size(99, 20)
        Me.txtVM.TabIndex = 11
        '
        'txtVI
        '
        Me.txtVI.Enabled = False
        Me.txtVI.Location = New System.Drawing.Point(153, 237)
        Me.txtVI.Name = "txtVI"
        Me.txtVI.Size = New System.Drawing.Size(99, 20)
        Me.txtVI.TabIndex = 10
        '
        'txtDecel
        '
        Me.txtDecel.Enabled = False
        Me.txtDecel.Location = New System.Drawing.Point(153, 186)
        Me.txtDecel.Name = "txtDecel"
        Me.txtDecel.Size = New System.Drawing.Size(99, 20)
        Me.txtDecel.TabIndex = 9
        '
        'txtAccel
        '
        Me.txtAccel.Enabled = False
        Me.txtAccel.Location = New System.Drawing.Point(153, 136)
        Me.txtAccel.Name = "txtAccel"
        Me.txtAccel.Size = New System.Drawing.Size(99, 20)
        Me.txtAccel.TabIndex = 8
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Enabled = False
        Me.Label7.Location = New System.Drawing.Point(150, 269)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 13)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "End Velocity (steps/sec)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Enabled = False
        Me.Label6.Location = New System.Drawing.Point(150, 218)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "Start Velocity (steps/sec)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Enabled = False
        Me.Label5.Location = New System.Drawing.Point(150, 170)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 36
        Me.Label5.Text = "Decel (Steps/sec^2)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Enabled = False
        Me.Label4.Location = New System.Drawing.Point(150, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 35
        Me.Label4.Text = "Accel (Steps/sec^2)"
        '
        'ckbUseCurrentSettings
        '
        Me.ckbUseCurrentSettings.Checked = True
        Me.ckbUseCurrentSettings.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbUseCurrentSettings.Location = New System.Drawing.Point(15, 112)
        Me.ckbUseCurrentSettings.Name = "ckbUseCurrentSettings"
        Me.ckbUseCurrentSettings.Size = New System.Drawing.Size(119, 33)
        Me.ckbUseCurrentSettings.TabIndex = 4
        Me.ckbUseCurrentSettings.Text = "Use Current Motion Settings"
        Me.ckbUseCurrentSettings.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ckbUseCurrentSettings.UseVisualStyleBackColor = True
        '
        'txtSlewVel
        '
        Me.txtSlewVel.ContextMenuStrip = Me.mnuChoices
        Me.txtSlewVel.ContextMenu = Nothing
        Me.txtSlewVel.Location = New System.Drawing.Point(15, 74)
        Me.txtSlewVel.Name = "txtSlewVel"
        Me.txtSlewVel.Size = New System.Drawing.Size(87, 20)
        Me.txtSlewVel.TabIndex = 3
        Me.txtSlewVel.Text = "0"
        Me.txtSlewVel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'mnuChoices
        '
        Me.mnuChoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VariableToolStripMenuItem, Me.UserVariableToolStripMenuItem, Me.NumberToolStripMenuItem})
        Me.mnuChoices.Name = "mnuIfChoice"
        Me.mnuChoices.Size = New System.Drawing.Size(138, 70)
        '
        'VariableToolStripMenuItem
        '
        Me.VariableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboVariable})
        Me.VariableToolStripMenuItem.Name = "VariableToolStripMenuItem"
        Me.VariableToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.VariableToolStripMenuItem.Text = "Variable"
        '
        'tscboVariable
        '
        Me.tscboVariable.Name = "tscboVariable"
        Me.tscboVariable.Size = New System.Drawing.Size(121, 21)
        Me.tscboVariable.ToolTipText = "Select variable, then press Enter."
        '
        'UserVariableToolStripMenuItem
        '
        Me.UserVariableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboUserVar})
        Me.UserVariableToolStripMenuItem.Name = "UserVariableToolStripMenuItem"
        Me.UserVariableToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.UserVariableToolStripMenuItem.Text = "User Variable"
        '
        'tscboUserVar
        '
        Me.tscboUserVar.Name = "tscboUserVar"
        Me.tscboUserVar.Size = New System.Drawing.Size(121, 21)
        Me.tscboUserVar.Sorted = True
        Me.tscboUserVar.ToolTipText = "Select user variable, then press Enter."
        '
        'NumberToolStripMenuItem
        '
        Me.NumberToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstxtNumber})
        Me.NumberToolStripMenuItem.Name = "NumberToolStripMenuItem"
        Me.NumberToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.NumberToolStripMenuItem.Text = "Number"
        '
        'tstxtNumber
        '
        Me.tstxtNumber.Name = "tstxtNumber"
        Me.tstxtNumber.Size = New System.Drawing.Size(100, 21)
        Me.tstxtNumber.ToolTipText = "Type Number then press Enter."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Slew At:"
        '
        'ckbSetChangesOnly
        '
        Me.ckbSetChangesOnly.Checked = True
        Me.ckbSetChangesOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbSetChangesOnly.Enabled = False
        Me.ckbSetChangesOnly.Location = New System.Drawing.Point(15, 361)
        Me.ckbSetChangesOnly.Name = "ckbSetChangesOnly"
        Me.ckbSetChangesOnly.Size = New System.Drawing.Size(68, 50)
        Me.ckbSetChangesOnly.TabIndex = 103
        Me.ckbSetChangesOnly.Text = "Set Changes Only"
        Me.ckbSetChangesOnly.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 319)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(51, 13)
        Me.Label10.TabIndex = 102
        Me.Label10.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(15, 335)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(179, 20)
        Me.txtComment.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(133, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 107
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(132, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(120, 20)
        Me.txtPgmComment.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 13)
        Me.Label9.TabIndex = 106
        Me.Label9.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(15, 25)
        Me.txtLabel.MaxLength = 3
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(34, 20)
        Me.txtLabel.TabIndex = 1
        Me.txtLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(201, 374)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 109
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(97, 374)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 108
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'frmSlewAt
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(287, 419)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.ckbSetChangesOnly)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.cboMicrostepPerRev)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudHoldCurrent)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.nudRunCurrent)
        Me.Controls.Add(Me.txtVM)
        Me.Controls.Add(Me.txtVI)
        Me.Controls.Add(Me.txtDecel)
        Me.Controls.Add(Me.txtAccel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ckbUseCurrentSettings)
        Me.Controls.Add(Me.txtSlewVel)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmSlewAt"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Slew at Velocity"
        CType(Me.nudHoldCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudRunCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuChoices.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboMicrostepPerRev As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudHoldCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents nudRunCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtVM As System.Windows.Forms.TextBox
    Friend WithEvents txtVI As System.Windows.Forms.TextBox
    Friend WithEvents txtDecel As System.Windows.Forms.TextBox
    Friend WithEvents txtAccel As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ckbUseCurrentSettings As System.Windows.Forms.CheckBox
    Friend WithEvents txtSlewVel As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ckbSetChangesOnly As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents mnuChoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboVariable As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents UserVariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboUserVar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents NumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstxtNumber As System.Windows.Forms.ToolStripTextBox
End Class
