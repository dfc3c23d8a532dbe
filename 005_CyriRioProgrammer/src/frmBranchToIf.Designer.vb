<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBranchToIf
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
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.cboDestinationLbl = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.txtIfChoice = New System.Windows.Forms.TextBox()
        Me.mnuChoices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.VariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboVariable = New System.Windows.Forms.ToolStripComboBox()
        Me.UserVariableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboUserVar = New System.Windows.Forms.ToolStripComboBox()
        Me.NumberToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstxtNumber = New System.Windows.Forms.ToolStripTextBox()
        Me.SymbolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tscboSymbol = New System.Windows.Forms.ToolStripComboBox()
        Me.txtIsChoice = New System.Windows.Forms.TextBox()
        Me.mnuIsChoices = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tscboIsChoices = New System.Windows.Forms.ToolStripComboBox()
        Me.txtValChoice = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.mnuChoices.SuspendLayout()
        Me.mnuIsChoices.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(12, 267)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(204, 20)
        Me.txtComment.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(12, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(47, 20)
        Me.txtLabel.TabIndex = 1
        '
        'cboDestinationLbl
        '
        Me.cboDestinationLbl.FormattingEnabled = True
        Me.cboDestinationLbl.Location = New System.Drawing.Point(12, 73)
        Me.cboDestinationLbl.Name = "cboDestinationLbl"
        Me.cboDestinationLbl.Size = New System.Drawing.Size(50, 21)
        Me.cboDestinationLbl.Sorted = True
        Me.cboDestinationLbl.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Branch To Label"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(13, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "If:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(13, 156)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "Is:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 251)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 29
        Me.Label6.Text = "Comment"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 30
        Me.Label7.Text = "Value:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(97, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 108
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(96, 25)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(120, 20)
        Me.txtPgmComment.TabIndex = 2
        '
        'txtIfChoice
        '
        Me.txtIfChoice.ContextMenuStrip = Me.mnuChoices
        Me.txtIfChoice.ContextMenu = Nothing
        Me.txtIfChoice.Location = New System.Drawing.Point(12, 122)
        Me.txtIfChoice.Name = "txtIfChoice"
        Me.txtIfChoice.Size = New System.Drawing.Size(181, 20)
        Me.txtIfChoice.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtIfChoice, "Right click for choices. Tab to select.")
        '
        'mnuChoices
        '
        Me.mnuChoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VariableToolStripMenuItem, Me.UserVariableToolStripMenuItem, Me.NumberToolStripMenuItem, Me.SymbolToolStripMenuItem})
        Me.mnuChoices.Name = "mnuIfChoice"
        Me.mnuChoices.Size = New System.Drawing.Size(138, 92)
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
        'SymbolToolStripMenuItem
        '
        Me.SymbolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboSymbol})
        Me.SymbolToolStripMenuItem.Name = "SymbolToolStripMenuItem"
        Me.SymbolToolStripMenuItem.Size = New System.Drawing.Size(137, 22)
        Me.SymbolToolStripMenuItem.Text = "Symbol"
        '
        'tscboSymbol
        '
        Me.tscboSymbol.Items.AddRange(New Object() {"+", "-", "*", "/", "|", "&", "!", "^", "<", "<=", "=", "=>", ">", "<>"})
        Me.tscboSymbol.Name = "tscboSymbol"
        Me.tscboSymbol.Size = New System.Drawing.Size(121, 21)
        Me.tscboSymbol.ToolTipText = "Select symbol, then press Enter." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'txtIsChoice
        '
        Me.txtIsChoice.ContextMenuStrip = Me.mnuIsChoices
        Me.txtIsChoice.ContextMenu = Nothing
        Me.txtIsChoice.Location = New System.Drawing.Point(12, 171)
        Me.txtIsChoice.Name = "txtIsChoice"
        Me.txtIsChoice.Size = New System.Drawing.Size(181, 20)
        Me.txtIsChoice.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtIsChoice, "Right click for choices. Tab to select.")
        '
        'mnuIsChoices
        '
        Me.mnuIsChoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboIsChoices})
        Me.mnuIsChoices.Name = "mnuIsChoices"
        Me.mnuIsChoices.Size = New System.Drawing.Size(182, 29)
        Me.ToolTip1.SetToolTip(Me.mnuIsChoices, "Right click for choices. Tab to select.")
        '
        'tscboIsChoices
        '
        Me.tscboIsChoices.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.tscboIsChoices.Items.AddRange(New Object() {"<", "<=", "=", ">=", ">", "<>"})
        Me.tscboIsChoices.Name = "tscboIsChoices"
        Me.tscboIsChoices.Size = New System.Drawing.Size(121, 21)
        Me.tscboIsChoices.ToolTipText = "Select Conditional Choice, then Click enter to select."
        '
        'txtValChoice
        '
        Me.txtValChoice.ContextMenuStrip = Me.mnuChoices
        Me.txtValChoice.ContextMenu = Nothing
        Me.txtValChoice.Location = New System.Drawing.Point(12, 221)
        Me.txtValChoice.Name = "txtValChoice"
        Me.txtValChoice.Size = New System.Drawing.Size(181, 20)
        Me.txtValChoice.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtValChoice, "Right click for choices. Tab to select.")
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(145, 299)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 110
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(41, 299)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 109
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'frmBranchToIf
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(228, 334)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.txtValChoice)
        Me.Controls.Add(Me.txtIsChoice)
        Me.Controls.Add(Me.txtIfChoice)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.cboDestinationLbl)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmBranchToIf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Branch To ... If..."
        Me.mnuChoices.ResumeLayout(False)
        Me.mnuIsChoices.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents cboDestinationLbl As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents txtIfChoice As System.Windows.Forms.TextBox
    Friend WithEvents txtIsChoice As System.Windows.Forms.TextBox
    Friend WithEvents txtValChoice As System.Windows.Forms.TextBox
    Friend WithEvents mnuChoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboVariable As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents UserVariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboUserVar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents NumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tstxtNumber As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboSymbol As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents mnuIsChoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tscboIsChoices As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
