<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfigInput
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
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.cboActive = New System.Windows.Forms.ComboBox()
        Me.cboType = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboInput = New System.Windows.Forms.ComboBox()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 89
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(11, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(38, 20)
        Me.txtLabel.TabIndex = 1
        Me.txtLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 206)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(11, 222)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(179, 20)
        Me.txtComment.TabIndex = 6
        '
        'cboActive
        '
        Me.cboActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive.FormattingEnabled = True
        Me.cboActive.Items.AddRange(New Object() {"LOW", "HIGH"})
        Me.cboActive.Location = New System.Drawing.Point(11, 171)
        Me.cboActive.Name = "cboActive"
        Me.cboActive.Size = New System.Drawing.Size(53, 21)
        Me.cboActive.TabIndex = 5
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.FormattingEnabled = True
        Me.cboType.Items.AddRange(New Object() {"Gen. Purpose", "HOME", "LIMIT Plus", "LIMIT Minus", "GO", "STOP", "PAUSE", "JOG Plus", "JOG Minus", "RESET", "CAPTURE", ""})
        Me.cboType.Location = New System.Drawing.Point(11, 121)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(92, 21)
        Me.cboType.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 13)
        Me.Label4.TabIndex = 96
        Me.Label4.Text = "Input Number"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 155)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 13)
        Me.Label3.TabIndex = 95
        Me.Label3.Text = "Active"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Type"
        '
        'cboInput
        '
        Me.cboInput.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInput.FormattingEnabled = True
        Me.cboInput.Items.AddRange(New Object() {"I1", "I2", "I3", "I4", "Enc Idx"})
        Me.cboInput.Location = New System.Drawing.Point(11, 75)
        Me.cboInput.Name = "cboInput"
        Me.cboInput.Size = New System.Drawing.Size(67, 21)
        Me.cboInput.TabIndex = 3
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(64, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(124, 20)
        Me.txtPgmComment.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(65, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 101
        Me.Label5.Text = "Comment"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(119, 256)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 8
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(15, 256)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 7
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'frmConfigInput
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(201, 291)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.cboInput)
        Me.Controls.Add(Me.cboActive)
        Me.Controls.Add(Me.cboType)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmConfigInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configure Input"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents cboActive As System.Windows.Forms.ComboBox
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboInput As System.Windows.Forms.ComboBox
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
End Class
