<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmErrorLists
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
        Me.cboDevices = New System.Windows.Forms.ComboBox()
        Me.btnDone = New System.Windows.Forms.Button()
        Me.lvErrorList = New System.Windows.Forms.ListView()
        Me.cCode = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cDescription = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Device"
        Me.Label1.Visible = False
        '
        'cboDevices
        '
        Me.cboDevices.FormattingEnabled = True
        Me.cboDevices.Items.AddRange(New Object() {"Select Device", "LMDxM", "MAI", "MDI"})
        Me.cboDevices.Location = New System.Drawing.Point(60, 10)
        Me.cboDevices.Name = "cboDevices"
        Me.cboDevices.Size = New System.Drawing.Size(110, 21)
        Me.cboDevices.TabIndex = 2
        Me.cboDevices.Visible = False
        '
        'btnDone
        '
        Me.btnDone.Location = New System.Drawing.Point(189, 336)
        Me.btnDone.Name = "btnDone"
        Me.btnDone.Size = New System.Drawing.Size(65, 23)
        Me.btnDone.TabIndex = 28
        Me.btnDone.Text = "Done"
        Me.btnDone.UseVisualStyleBackColor = True
        '
        'lvErrorList
        '
        Me.lvErrorList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.cCode, Me.cDescription})
        Me.lvErrorList.FullRowSelect = True
        Me.lvErrorList.GridLines = True
        Me.lvErrorList.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvErrorList.LabelWrap = False
        Me.lvErrorList.Location = New System.Drawing.Point(10, 10)
        Me.lvErrorList.MultiSelect = False
        Me.lvErrorList.Name = "lvErrorList"
        Me.lvErrorList.Size = New System.Drawing.Size(242, 310)
        Me.lvErrorList.TabIndex = 29
        Me.lvErrorList.UseCompatibleStateImageBehavior = False
        Me.lvErrorList.View = System.Windows.Forms.View.Details
        '
        'cCode
        '
        Me.cCode.Text = "Code"
        Me.cCode.Width = 38
        '
        'cDescription
        '
        Me.cDescription.Text = "Description"
        Me.cDescription.Width = 178
        '
        'frmErrorLists
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(266, 366)
        Me.Controls.Add(Me.lvErrorList)
        Me.Controls.Add(Me.btnDone)
        Me.Controls.Add(Me.cboDevices)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmErrorLists"
        Me.Text = "Error Lists"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboDevices As System.Windows.Forms.ComboBox
    Friend WithEvents btnDone As System.Windows.Forms.Button
    Friend WithEvents lvErrorList As System.Windows.Forms.ListView
    Friend WithEvents cCode As System.Windows.Forms.ColumnHeader
    Friend WithEvents cDescription As System.Windows.Forms.ColumnHeader

End Class
