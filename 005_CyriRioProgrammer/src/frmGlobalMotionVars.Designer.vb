<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGlobalMotionVars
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
        Me.nudRunCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nudHoldCurrent = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboMicrostepPerRev = New System.Windows.Forms.ComboBox()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtAccel = New System.Windows.Forms.TextBox()
        Me.txtDecel = New System.Windows.Forms.TextBox()
        Me.txtVI = New System.Windows.Forms.TextBox()
        Me.txtVM = New System.Windows.Forms.TextBox()
        Me.txtVM_Comment = New System.Windows.Forms.TextBox()
        Me.txtVI_Comment = New System.Windows.Forms.TextBox()
        Me.txtDecel_Comment = New System.Windows.Forms.TextBox()
        Me.txtAccel_Comment = New System.Windows.Forms.TextBox()
        Me.txtMSEL_Comment = New System.Windows.Forms.TextBox()
        Me.txtHC_Comment = New System.Windows.Forms.TextBox()
        Me.txtRC_Comment = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ckbSetChangesOnly = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.nudRunCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudHoldCurrent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nudRunCurrent
        '
        Me.nudRunCurrent.Location = New System.Drawing.Point(14, 29)
        Me.nudRunCurrent.Name = "nudRunCurrent"
        Me.nudRunCurrent.Size = New System.Drawing.Size(78, 20)
        Me.nudRunCurrent.TabIndex = 1
        Me.nudRunCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Run Current (%)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(83, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Hold Current (%)"
        '
        'nudHoldCurrent
        '
        Me.nudHoldCurrent.Location = New System.Drawing.Point(14, 79)
        Me.nudHoldCurrent.Name = "nudHoldCurrent"
        Me.nudHoldCurrent.Size = New System.Drawing.Size(78, 20)
        Me.nudHoldCurrent.TabIndex = 3
        Me.nudHoldCurrent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 111)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Microsteps/Rev."
        '
        'cboMicrostepPerRev
        '
        Me.cboMicrostepPerRev.FormattingEnabled = True
        Me.cboMicrostepPerRev.Items.AddRange(New Object() {"200 (1)", "400 (2)", "800 (4)", "1000 (5)", "1600 (8)", "2000 (10)", "3200 (16)", "5000 (25)", "6400 (32)", "10000 (50)", "12800 (64)", "20000 (100)", "21600 (108)", "25000 (125)", "25400 (127)", "25600 (128)", "36000 (180)", "40000 (200)", "50000 (250)", "51200 (256)"})
        Me.cboMicrostepPerRev.Location = New System.Drawing.Point(11, 129)
        Me.cboMicrostepPerRev.Name = "cboMicrostepPerRev"
        Me.cboMicrostepPerRev.Size = New System.Drawing.Size(80, 21)
        Me.cboMicrostepPerRev.TabIndex = 5
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(146, 363)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 16
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 162)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Accel (Steps/sec^2)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 212)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(105, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Decel (Steps/sec^2)"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 260)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Start Velocity (steps/sec)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 311)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(122, 13)
        Me.Label7.TabIndex = 10
        Me.Label7.Text = "End Velocity (steps/sec)"
        '
        'txtAccel
        '
        Me.txtAccel.Location = New System.Drawing.Point(11, 178)
        Me.txtAccel.MaxLength = 9
        Me.txtAccel.Name = "txtAccel"
        Me.txtAccel.Size = New System.Drawing.Size(99, 20)
        Me.txtAccel.TabIndex = 7
        Me.txtAccel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtDecel
        '
        Me.txtDecel.Location = New System.Drawing.Point(11, 228)
        Me.txtDecel.MaxLength = 9
        Me.txtDecel.Name = "txtDecel"
        Me.txtDecel.Size = New System.Drawing.Size(99, 20)
        Me.txtDecel.TabIndex = 9
        Me.txtDecel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVI
        '
        Me.txtVI.Location = New System.Drawing.Point(11, 279)
        Me.txtVI.MaxLength = 9
        Me.txtVI.Name = "txtVI"
        Me.txtVI.Size = New System.Drawing.Size(99, 20)
        Me.txtVI.TabIndex = 11
        Me.txtVI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVM
        '
        Me.txtVM.Location = New System.Drawing.Point(11, 327)
        Me.txtVM.MaxLength = 9
        Me.txtVM.Name = "txtVM"
        Me.txtVM.Size = New System.Drawing.Size(99, 20)
        Me.txtVM.TabIndex = 13
        Me.txtVM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtVM_Comment
        '
        Me.txtVM_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtVM_Comment.Location = New System.Drawing.Point(146, 327)
        Me.txtVM_Comment.Name = "txtVM_Comment"
        Me.txtVM_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtVM_Comment.TabIndex = 14
        '
        'txtVI_Comment
        '
        Me.txtVI_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtVI_Comment.Location = New System.Drawing.Point(146, 279)
        Me.txtVI_Comment.Name = "txtVI_Comment"
        Me.txtVI_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtVI_Comment.TabIndex = 12
        '
        'txtDecel_Comment
        '
        Me.txtDecel_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtDecel_Comment.Location = New System.Drawing.Point(146, 228)
        Me.txtDecel_Comment.Name = "txtDecel_Comment"
        Me.txtDecel_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtDecel_Comment.TabIndex = 10
        '
        'txtAccel_Comment
        '
        Me.txtAccel_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtAccel_Comment.Location = New System.Drawing.Point(146, 178)
        Me.txtAccel_Comment.Name = "txtAccel_Comment"
        Me.txtAccel_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtAccel_Comment.TabIndex = 8
        '
        'txtMSEL_Comment
        '
        Me.txtMSEL_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtMSEL_Comment.Location = New System.Drawing.Point(146, 129)
        Me.txtMSEL_Comment.Name = "txtMSEL_Comment"
        Me.txtMSEL_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtMSEL_Comment.TabIndex = 6
        '
        'txtHC_Comment
        '
        Me.txtHC_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtHC_Comment.Location = New System.Drawing.Point(146, 78)
        Me.txtHC_Comment.Name = "txtHC_Comment"
        Me.txtHC_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtHC_Comment.TabIndex = 4
        '
        'txtRC_Comment
        '
        Me.txtRC_Comment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtRC_Comment.Location = New System.Drawing.Point(146, 28)
        Me.txtRC_Comment.Name = "txtRC_Comment"
        Me.txtRC_Comment.Size = New System.Drawing.Size(175, 20)
        Me.txtRC_Comment.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(143, 13)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(51, 13)
        Me.Label13.TabIndex = 44
        Me.Label13.Text = "Comment"
        '
        'ckbSetChangesOnly
        '
        Me.ckbSetChangesOnly.AutoSize = True
        Me.ckbSetChangesOnly.Location = New System.Drawing.Point(12, 363)
        Me.ckbSetChangesOnly.Name = "ckbSetChangesOnly"
        Me.ckbSetChangesOnly.Size = New System.Drawing.Size(111, 17)
        Me.ckbSetChangesOnly.TabIndex = 15
        Me.ckbSetChangesOnly.Text = "Set Changes Only"
        Me.ckbSetChangesOnly.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(250, 363)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 17
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmGlobalMotionVars
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(335, 396)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.ckbSetChangesOnly)
        Me.Controls.Add(Me.txtVM_Comment)
        Me.Controls.Add(Me.txtVI_Comment)
        Me.Controls.Add(Me.txtDecel_Comment)
        Me.Controls.Add(Me.txtAccel_Comment)
        Me.Controls.Add(Me.txtMSEL_Comment)
        Me.Controls.Add(Me.txtHC_Comment)
        Me.Controls.Add(Me.txtRC_Comment)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtVM)
        Me.Controls.Add(Me.txtVI)
        Me.Controls.Add(Me.txtDecel)
        Me.Controls.Add(Me.txtAccel)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.cboMicrostepPerRev)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudHoldCurrent)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudRunCurrent)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmGlobalMotionVars"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Global Motion Variables"
        CType(Me.nudRunCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudHoldCurrent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents nudRunCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents nudHoldCurrent As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboMicrostepPerRev As System.Windows.Forms.ComboBox
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtAccel As System.Windows.Forms.TextBox
    Friend WithEvents txtDecel As System.Windows.Forms.TextBox
    Friend WithEvents txtVI As System.Windows.Forms.TextBox
    Friend WithEvents txtVM As System.Windows.Forms.TextBox
    Friend WithEvents txtVM_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtVI_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtDecel_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtAccel_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtMSEL_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtHC_Comment As System.Windows.Forms.TextBox
    Friend WithEvents txtRC_Comment As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ckbSetChangesOnly As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
