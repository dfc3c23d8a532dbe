<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTripEnables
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.chkInput = New System.Windows.Forms.CheckBox()
        Me.chkCapt = New System.Windows.Forms.CheckBox()
        Me.chkTime = New System.Windows.Forms.CheckBox()
        Me.chkPos = New System.Windows.Forms.CheckBox()
        Me.chkRelPos = New System.Windows.Forms.CheckBox()
        Me.chkHMT = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkTripMainPwr = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(119, 287)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 137
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(15, 287)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 136
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(69, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 135
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(68, 22)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(122, 20)
        Me.txtPgmComment.TabIndex = 125
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 235)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 132
        Me.Label6.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(11, 251)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(179, 20)
        Me.txtComment.TabIndex = 130
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 131
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(11, 22)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(45, 20)
        Me.txtLabel.TabIndex = 124
        Me.txtLabel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'chkInput
        '
        Me.chkInput.AutoSize = True
        Me.chkInput.Location = New System.Drawing.Point(43, 68)
        Me.chkInput.Name = "chkInput"
        Me.chkInput.Size = New System.Drawing.Size(86, 17)
        Me.chkInput.TabIndex = 138
        Me.chkInput.Text = "Trip on Input"
        Me.chkInput.UseVisualStyleBackColor = True
        '
        'chkCapt
        '
        Me.chkCapt.AutoSize = True
        Me.chkCapt.Location = New System.Drawing.Point(43, 112)
        Me.chkCapt.Name = "chkCapt"
        Me.chkCapt.Size = New System.Drawing.Size(99, 17)
        Me.chkCapt.TabIndex = 139
        Me.chkCapt.Text = "Trip on Capture"
        Me.chkCapt.UseVisualStyleBackColor = True
        '
        'chkTime
        '
        Me.chkTime.AutoSize = True
        Me.chkTime.Location = New System.Drawing.Point(43, 134)
        Me.chkTime.Name = "chkTime"
        Me.chkTime.Size = New System.Drawing.Size(88, 17)
        Me.chkTime.TabIndex = 140
        Me.chkTime.Text = "Trip on Timer"
        Me.chkTime.UseVisualStyleBackColor = True
        '
        'chkPos
        '
        Me.chkPos.AutoSize = True
        Me.chkPos.Location = New System.Drawing.Point(43, 90)
        Me.chkPos.Name = "chkPos"
        Me.chkPos.Size = New System.Drawing.Size(99, 17)
        Me.chkPos.TabIndex = 141
        Me.chkPos.Text = "Trip on Position"
        Me.chkPos.UseVisualStyleBackColor = True
        '
        'chkRelPos
        '
        Me.chkRelPos.AutoSize = True
        Me.chkRelPos.Location = New System.Drawing.Point(43, 156)
        Me.chkRelPos.Name = "chkRelPos"
        Me.chkRelPos.Size = New System.Drawing.Size(125, 17)
        Me.chkRelPos.TabIndex = 142
        Me.chkRelPos.Text = "Trip on Relative Pos."
        Me.chkRelPos.UseVisualStyleBackColor = True
        '
        'chkHMT
        '
        Me.chkHMT.AutoSize = True
        Me.chkHMT.Location = New System.Drawing.Point(43, 178)
        Me.chkHMT.Name = "chkHMT"
        Me.chkHMT.Size = New System.Drawing.Size(109, 17)
        Me.chkHMT.TabIndex = 143
        Me.chkHMT.Text = "Trip on HMT Flag"
        Me.chkHMT.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 144
        Me.Label1.Text = "Enable:"
        '
        'chkTripMainPwr
        '
        Me.chkTripMainPwr.AutoSize = True
        Me.chkTripMainPwr.Location = New System.Drawing.Point(43, 201)
        Me.chkTripMainPwr.Name = "chkTripMainPwr"
        Me.chkTripMainPwr.Size = New System.Drawing.Size(146, 17)
        Me.chkTripMainPwr.TabIndex = 145
        Me.chkTripMainPwr.Text = "Trip on Main Power Loss "
        Me.chkTripMainPwr.UseVisualStyleBackColor = True
        '
        'frmTripEnables
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(204, 324)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkTripMainPwr)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chkHMT)
        Me.Controls.Add(Me.chkRelPos)
        Me.Controls.Add(Me.chkPos)
        Me.Controls.Add(Me.chkTime)
        Me.Controls.Add(Me.chkCapt)
        Me.Controls.Add(Me.chkInput)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmTripEnables"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Enable Trips"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents chkInput As System.Windows.Forms.CheckBox
    Friend WithEvents chkCapt As System.Windows.Forms.CheckBox
    Friend WithEvents chkTime As System.Windows.Forms.CheckBox
    Friend WithEvents chkPos As System.Windows.Forms.CheckBox
    Friend WithEvents chkRelPos As System.Windows.Forms.CheckBox
    Friend WithEvents chkHMT As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkTripMainPwr As System.Windows.Forms.CheckBox
End Class
