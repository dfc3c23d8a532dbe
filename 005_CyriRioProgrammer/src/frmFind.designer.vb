<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFind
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblReplace = New System.Windows.Forms.Label()
        Me.cboFind = New System.Windows.Forms.ComboBox()
        Me.cboReplace = New System.Windows.Forms.ComboBox()
        Me.btnFind = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnReplace = New System.Windows.Forms.Button()
        Me.btnReplaceAll = New System.Windows.Forms.Button()
        Me.ckbWholeWord = New System.Windows.Forms.CheckBox()
        Me.ckbMatchCase = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Find what:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblReplace
        '
        Me.lblReplace.AutoSize = True
        Me.lblReplace.Location = New System.Drawing.Point(6, 44)
        Me.lblReplace.Name = "lblReplace"
        Me.lblReplace.Size = New System.Drawing.Size(72, 13)
        Me.lblReplace.TabIndex = 2
        Me.lblReplace.Text = "Replace with:"
        Me.lblReplace.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblReplace.Visible = False
        '
        'cboFind
        '
        Me.cboFind.FormattingEnabled = True
        Me.cboFind.Location = New System.Drawing.Point(84, 12)
        Me.cboFind.Name = "cboFind"
        Me.cboFind.Size = New System.Drawing.Size(166, 21)
        Me.cboFind.TabIndex = 3
        '
        'cboReplace
        '
        Me.cboReplace.FormattingEnabled = True
        Me.cboReplace.Location = New System.Drawing.Point(84, 41)
        Me.cboReplace.Name = "cboReplace"
        Me.cboReplace.Size = New System.Drawing.Size(166, 21)
        Me.cboReplace.TabIndex = 4
        Me.cboReplace.Visible = False
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(270, 13)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(72, 23)
        Me.btnFind.TabIndex = 5
        Me.btnFind.Text = "Find Next"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(270, 39)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 23)
        Me.btnCancel.TabIndex = 6
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnReplace
        '
        Me.btnReplace.Location = New System.Drawing.Point(270, 75)
        Me.btnReplace.Name = "btnReplace"
        Me.btnReplace.Size = New System.Drawing.Size(72, 23)
        Me.btnReplace.TabIndex = 7
        Me.btnReplace.Text = "Replace..."
        Me.btnReplace.UseVisualStyleBackColor = True
        '
        'btnReplaceAll
        '
        Me.btnReplaceAll.Location = New System.Drawing.Point(270, 101)
        Me.btnReplaceAll.Name = "btnReplaceAll"
        Me.btnReplaceAll.Size = New System.Drawing.Size(72, 23)
        Me.btnReplaceAll.TabIndex = 8
        Me.btnReplaceAll.Text = "Replace All"
        Me.btnReplaceAll.UseVisualStyleBackColor = True
        Me.btnReplaceAll.Visible = False
        '
        'ckbWholeWord
        '
        Me.ckbWholeWord.AutoSize = True
        Me.ckbWholeWord.Checked = True
        Me.ckbWholeWord.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckbWholeWord.Location = New System.Drawing.Point(26, 75)
        Me.ckbWholeWord.Name = "ckbWholeWord"
        Me.ckbWholeWord.Size = New System.Drawing.Size(135, 17)
        Me.ckbWholeWord.TabIndex = 9
        Me.ckbWholeWord.Text = "Match whole word only"
        Me.ckbWholeWord.UseVisualStyleBackColor = True
        '
        'ckbMatchCase
        '
        Me.ckbMatchCase.AutoSize = True
        Me.ckbMatchCase.Location = New System.Drawing.Point(26, 98)
        Me.ckbMatchCase.Name = "ckbMatchCase"
        Me.ckbMatchCase.Size = New System.Drawing.Size(82, 17)
        Me.ckbMatchCase.TabIndex = 10
        Me.ckbMatchCase.Text = "Match case"
        Me.ckbMatchCase.UseVisualStyleBackColor = True
        '
        'frmFind
        '
        Me.AcceptButton = Me.btnFind
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(352, 130)
        Me.Controls.Add(Me.ckbMatchCase)
        Me.Controls.Add(Me.ckbWholeWord)
        Me.Controls.Add(Me.btnReplaceAll)
        Me.Controls.Add(Me.btnReplace)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.cboReplace)
        Me.Controls.Add(Me.cboFind)
        Me.Controls.Add(Me.lblReplace)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmFind"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Find / Replace"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblReplace As System.Windows.Forms.Label
    Friend WithEvents cboFind As System.Windows.Forms.ComboBox
    Friend WithEvents cboReplace As System.Windows.Forms.ComboBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend WithEvents btnReplaceAll As System.Windows.Forms.Button
    Friend WithEvents ckbWholeWord As System.Windows.Forms.CheckBox
    Friend WithEvents ckbMatchCase As System.Windows.Forms.CheckBox
End Class
