<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrint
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
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.txtPrint = New System.Windows.Forms.TextBox()
        Me.mnuChoices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboVariable = New System.Windows.Forms.ToolStripComboBox()
        Me.UserVariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboUserVar = New System.Windows.Forms.ToolStripComboBox()
        Me.TextToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstxtText = New System.Windows.Forms.ToolStripTextBox()
        Me.CtrlCharToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuBckSpc = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuCtlC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuESC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuBell = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuLF = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuCR = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuTAB = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuCTL = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstxtCtlChr = New System.Windows.Forms.ToolStripTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.chkSuppressCR = New System.Windows.Forms.CheckBox()
        Me.mnuChoices.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(149, 174)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 132
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(45, 174)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 131
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(98, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 130
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(97, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(123, 20)
        Me.txtPgmComment.TabIndex = 119
        '
        'txtPrint
        '
        Me.txtPrint.ContextMenuStrip = Me.mnuChoices
        Me.txtPrint.ContextMenu = Nothing
        Me.txtPrint.Location = New System.Drawing.Point(12, 71)
        Me.txtPrint.Name = "txtPrint"
        Me.txtPrint.Size = New System.Drawing.Size(208, 20)
        Me.txtPrint.TabIndex = 124
        '
        'mnuChoices
        '
        Me.mnuChoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VariableToolStripMenuItem, Me.UserVariableToolStripMenuItem, Me.TextToolStripMenuItem, Me.CtrlCharToolStripMenuItem})
        Me.mnuChoices.Name = "mnuIfChoice"
        Me.mnuChoices.Size = New System.Drawing.Size(166, 92)
        '
        'VariableToolStripMenuItem
        '
        Me.VariableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboVariable})
        Me.VariableToolStripMenuItem.Name = "VariableToolStripMenuItem"
        Me.VariableToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.VariableToolStripMenuItem.Text = "Variable"
        '
        'tscboVariable
        '
        Me.tscboVariable.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscboVariable.Name = "tscboVariable"
        Me.tscboVariable.Size = New System.Drawing.Size(121, 21)
        '
        'UserVariableToolStripMenuItem
        '
        Me.UserVariableToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboUserVar})
        Me.UserVariableToolStripMenuItem.Name = "UserVariableToolStripMenuItem"
        Me.UserVariableToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.UserVariableToolStripMenuItem.Text = "User Variable"
        '
        'tscboUserVar
        '
        Me.tscboUserVar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscboUserVar.Name = "tscboUserVar"
        Me.tscboUserVar.Size = New System.Drawing.Size(121, 21)
        Me.tscboUserVar.Sorted = True
        '
        'TextToolStripMenuItem
        '
        Me.TextToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstxtText})
        Me.TextToolStripMenuItem.Name = "TextToolStripMenuItem"
        Me.TextToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.TextToolStripMenuItem.Text = "Text"
        '
        'tstxtText
        '
        Me.tstxtText.Name = "tstxtText"
        Me.tstxtText.Size = New System.Drawing.Size(100, 21)
        '
        'CtrlCharToolStripMenuItem
        '
        Me.CtrlCharToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuBckSpc, Me.tsmnuCtlC, Me.tsmnuESC, Me.tsmnuBell, Me.tsmnuLF, Me.tsmnuCR, Me.tsmnuTAB, Me.tsmnuCTL})
        Me.CtrlCharToolStripMenuItem.Name = "CtrlCharToolStripMenuItem"
        Me.CtrlCharToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.CtrlCharToolStripMenuItem.Text = "Control Characters"
        '
        'tsmnuBckSpc
        '
        Me.tsmnuBckSpc.Name = "tsmnuBckSpc"
        Me.tsmnuBckSpc.Size = New System.Drawing.Size(180, 22)
        Me.tsmnuBckSpc.Text = "Backspace"
        '
        'tsmnuCtlC
        '
        Me.tsmnuCtlC.Name = "tsmnuCtlC"
        Me.tsmnuCtlC.Size = New System.Drawing.Size(180, 22)
        Me.tsmnuCtlC.Text = "Ctl+C"
        '
        'tsmnuESC
        '
        Me.tsmnuESC.Name = "tsmnuESC"
        Me.tsmnuESC.Size = New System.Drawing.Size(180, 22)
        Me.tsmnuESC.Text = "ESC (escape)"
        '
        'tsmnuBell
        '
        Me.tsmnuBell.Name = "tsmnuBell"
        Me.tsmnuBell.Size = New System.Drawing.Size(180, 22)
        Me.tsmnuBell.Text = "Bell (sound)"
        '
        'tsmnuLF
        '
        Me.tsmnuLF.Name = "tsmnuLF"
        Me.tsmnuLF.Size = New System.Drawing.Size(180, 22)
        Me.tsmnuLF.Text = "LF (linefeed)"
        '
        'tsmnuCR
        '
        Me.tsmnuCR.Name = "tsmnuCR"
        Me.tsmnuCR.Size = New System.Drawing.Size(180, 22)
        Me.tsmnuCR.Text = "CR (carriage return)"
        '
        'tsmnuTAB
        '
        Me.tsmnuTAB.Name = "tsmnuTAB"
        Me.tsmnuTAB.Size = New System.Drawing.Size(180, 22)
        Me.tsmnuTAB.Text = "TAB"
        '
        'tsmnuCTL
        '
        Me.tsmnuCTL.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tstxtCtlChr})
        Me.tsmnuCTL.Name = "tsmnuCTL"
        Me.tsmnuCTL.Size = New System.Drawing.Size(180, 22)
        Me.tsmnuCTL.Text = "^+Character (@ ..._)"
        '
        'tstxtCtlChr
        '
        Me.tstxtCtlChr.MaxLength = 1
        Me.tstxtCtlChr.Name = "tstxtCtlChr"
        Me.tstxtCtlChr.Size = New System.Drawing.Size(100, 21)
        Me.tstxtCtlChr.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.tstxtCtlChr.ToolTipText = "character [@A-Z-_]"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 13)
        Me.Label1.TabIndex = 129
        Me.Label1.Text = "Print Command:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 127)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 128
        Me.Label6.Text = "Comment"
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(12, 143)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(208, 20)
        Me.txtComment.TabIndex = 125
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(12, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(47, 20)
        Me.txtLabel.TabIndex = 118
        '
        'chkSuppressCR
        '
        Me.chkSuppressCR.AutoSize = True
        Me.chkSuppressCR.Location = New System.Drawing.Point(37, 100)
        Me.chkSuppressCR.Name = "chkSuppressCR"
        Me.chkSuppressCR.Size = New System.Drawing.Size(157, 17)
        Me.chkSuppressCR.TabIndex = 133
        Me.chkSuppressCR.Text = "Suppress CR at end of Print"
        Me.chkSuppressCR.UseVisualStyleBackColor = True
        '
        'frmPrint
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(230, 206)
        Me.ControlBox = False
        Me.Controls.Add(Me.chkSuppressCR)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.txtPrint)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print"
        Me.mnuChoices.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents txtPrint As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents mnuChoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboVariable As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents UserVariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboUserVar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents TextToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstxtText As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents CtrlCharToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuBckSpc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuCtlC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuESC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuBell As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuLF As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuCR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuTAB As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmnuCTL As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstxtCtlChr As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents chkSuppressCR As System.Windows.Forms.CheckBox
End Class
