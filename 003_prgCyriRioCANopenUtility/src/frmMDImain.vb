''' <summary>
''' The MDI window that Form2 (the graph) names as its parent; Form1's graph button shows and hides
''' it with the graph. Like Form1 and Form2 it only hides when closed, so the graph stays alive.
''' </summary>
Friend Class frmMDImain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        IsMdiContainer = True
        Text = "CANopen Utility"
        ClientSize = New System.Drawing.Size(860, 500)
    End Sub

    Private Sub frmMDImain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        e.Cancel = True
        Hide()
    End Sub
End Class
