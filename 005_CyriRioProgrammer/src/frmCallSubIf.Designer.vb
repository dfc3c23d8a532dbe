<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCallSubIf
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
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtComment = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabel = New System.Windows.Forms.TextBox()
        Me.cboDestinationLbl = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtValChoice = New System.Windows.Forms.TextBox()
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
        Me.txtIfChoice = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPgmComment = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.mnuChoices.SuspendLayout()
        Me.mnuIsChoices.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 242)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Comment"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 152)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 13)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Is:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 107)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "If:"
        '
        'txtComment
        '
        Me.txtComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtComment.Location = New System.Drawing.Point(11, 262)
        Me.txtComment.Name = "txtComment"
        Me.txtComment.Size = New System.Drawing.Size(204, 20)
        Me.txtComment.TabIndex = 38
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 13)
        Me.Label2.TabIndex = 36
        Me.Label2.Text = "Label"
        '
        'txtLabel
        '
        Me.txtLabel.Location = New System.Drawing.Point(11, 25)
        Me.txtLabel.Name = "txtLabel"
        Me.txtLabel.Size = New System.Drawing.Size(47, 20)
        Me.txtLabel.TabIndex = 35
        '
        'cboDestinationLbl
        '
        Me.cboDestinationLbl.FormattingEnabled = True
        Me.cboDestinationLbl.Location = New System.Drawing.Point(11, 73)
        Me.cboDestinationLbl.Name = "cboDestinationLbl"
        Me.cboDestinationLbl.Size = New System.Drawing.Size(50, 21)
        Me.cboDestinationLbl.TabIndex = 34
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Call Subroutine Label"
        '
        'txtValChoice
        '
        Me.txtValChoice.ContextMenuStrip = Me.mnuChoices
        Me.txtValChoice.ContextMenu = Nothing
        Me.txtValChoice.Location = New System.Drawing.Point(11, 214)
        Me.txtValChoice.Name = "txtValChoice"
        Me.txtValChoice.Size = New System.Drawing.Size(181, 20)
        Me.txtValChoice.TabIndex = 112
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
        '
        'txtIsChoice
        '
        Me.txtIsChoice.ContextMenuStrip = Me.mnuIsChoices
        Me.txtIsChoice.ContextMenu = Nothing
        Me.txtIsChoice.Location = New System.Drawing.Point(11, 169)
        Me.txtIsChoice.Name = "txtIsChoice"
        Me.txtIsChoice.Size = New System.Drawing.Size(181, 20)
        Me.txtIsChoice.TabIndex = 111
        '
        'mnuIsChoices
        '
        Me.mnuIsChoices.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tscboIsChoices})
        Me.mnuIsChoices.Name = "mnuIsChoices"
        Me.mnuIsChoices.Size = New System.Drawing.Size(182, 51)
        '
        'tscboIsChoices
        '
        Me.tscboIsChoices.Items.AddRange(New Object() {"<", "<=", "=", ">=", ">", "<>"})
        Me.tscboIsChoices.Name = "tscboIsChoices"
        Me.tscboIsChoices.Size = New System.Drawing.Size(121, 21)
        '
        'txtIfChoice
        '
        Me.txtIfChoice.ContextMenuStrip = Me.mnuChoices
        Me.txtIfChoice.ContextMenu = Nothing
        Me.txtIfChoice.Location = New System.Drawing.Point(11, 123)
        Me.txtIfChoice.Name = "txtIfChoice"
        Me.txtIfChoice.Size = New System.Drawing.Size(181, 20)
        Me.txtIfChoice.TabIndex = 110
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(96, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 113
        Me.Label11.Text = "Comment"
        '
        'txtPgmComment
        '
        Me.txtPgmComment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtPgmComment.Location = New System.Drawing.Point(95, 26)
        Me.txtPgmComment.Name = "txtPgmComment"
        Me.txtPgmComment.Size = New System.Drawing.Size(120, 20)
        Me.txtPgmComment.TabIndex = 109
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 114
        Me.Label7.Text = "Value:"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(144, 291)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 23)
        Me.btnCancel.TabIndex = 116
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSet
        '
        Me.btnSet.Location = New System.Drawing.Point(40, 291)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(71, 23)
        Me.btnSet.TabIndex = 115
        Me.btnSet.Text = "Set"
        Me.btnSet.UseVisualStyleBackColor = True
        '
        'frmCallSubIf
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(227, 326)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtValChoice)
        Me.Controls.Add(Me.txtIsChoice)
        Me.Controls.Add(Me.txtIfChoice)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPgmComment)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtComment)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtLabel)
        Me.Controls.Add(Me.cboDestinationLbl)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmCallSubIf"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Call Subroutine If..."
        Me.mnuChoices.ResumeLayout(False)
        Me.mnuIsChoices.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtComment As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabel As System.Windows.Forms.TextBox
    Friend WithEvents cboDestinationLbl As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtValChoice As System.Windows.Forms.TextBox
    Friend WithEvents txtIsChoice As System.Windows.Forms.TextBox
    Friend WithEvents txtIfChoice As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPgmComment As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents mnuChoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents VariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UserVariableToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NumberToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SymbolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tscboVariable As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tscboUserVar As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents tstxtNumber As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents tscboSymbol As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents mnuIsChoices As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tscboIsChoices As System.Windows.Forms.ToolStripComboBox
End Class
