<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SerComm
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.SerPort = New System.IO.Ports.SerialPort(Me.components)
        Me.rtfTerm = New System.Windows.Forms.RichTextBox()
        Me.SuspendLayout()
        '
        'rtfTerm
        '
        Me.rtfTerm.DetectUrls = False
        Me.rtfTerm.Location = New System.Drawing.Point(0, 0)
        Me.rtfTerm.Margin = New System.Windows.Forms.Padding(0)
        Me.rtfTerm.Name = "rtfTerm"
        Me.rtfTerm.ShowSelectionMargin = True
        Me.rtfTerm.Size = New System.Drawing.Size(188, 174)
        Me.rtfTerm.TabIndex = 0
        Me.rtfTerm.Text = ""
        Me.rtfTerm.WordWrap = False
        '
        'SerComm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.rtfTerm)
        Me.Name = "SerComm"
        Me.Size = New System.Drawing.Size(191, 178)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SerPort As System.IO.Ports.SerialPort
    Friend WithEvents rtfTerm As System.Windows.Forms.RichTextBox

End Class
