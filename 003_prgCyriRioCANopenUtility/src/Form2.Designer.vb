<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents MSChart1 As AxMSChart20Lib.AxMSChart
    Public WithEvents MSChart2 As AxMSChart20Lib.AxMSChart
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.MSChart1 = New AxMSChart20Lib.AxMSChart
        Me.MSChart2 = New AxMSChart20Lib.AxMSChart
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MSChart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MSChart1
        '
        Me.MSChart1.CausesValidation = False
        Me.MSChart1.DataSource = Nothing
        Me.MSChart1.Location = New System.Drawing.Point(8, 0)
        Me.MSChart1.Name = "MSChart1"
        Me.MSChart1.OcxState = CType(resources.GetObject("MSChart1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSChart1.Size = New System.Drawing.Size(809, 217)
        Me.MSChart1.TabIndex = 0
        '
        'MSChart2
        '
        Me.MSChart2.DataSource = Nothing
        Me.MSChart2.Location = New System.Drawing.Point(8, 224)
        Me.MSChart2.Name = "MSChart2"
        Me.MSChart2.OcxState = CType(resources.GetObject("MSChart2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.MSChart2.Size = New System.Drawing.Size(809, 217)
        Me.MSChart2.TabIndex = 1
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(831, 449)
        Me.Controls.Add(Me.MSChart1)
        Me.Controls.Add(Me.MSChart2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "Form2"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Position and Velocity Graph"
        CType(Me.MSChart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MSChart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
