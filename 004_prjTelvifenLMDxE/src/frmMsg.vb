''' <summary>
''' A small progress message window: the caller sets lblMsg and the caption, shows it while a job
''' runs and closes it afterwards.
''' </summary>
Public Class frmMsg
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMsg As System.Windows.Forms.Label

    Public Sub New()
        Me.lblMsg = New System.Windows.Forms.Label
        Me.SuspendLayout()
        Me.lblMsg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ClientSize = New System.Drawing.Size(300, 90)
        Me.Controls.Add(Me.lblMsg)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Message"
        Me.ResumeLayout(False)
    End Sub
End Class
