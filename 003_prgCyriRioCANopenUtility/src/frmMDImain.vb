''' <summary>
''' The MDI window that Form2 (the graph) names as its parent; Form1's graph button shows and hides
''' it with the graph.
''' </summary>
Friend Class frmMDImain
    Inherits System.Windows.Forms.Form

    Public Sub New()
        IsMdiContainer = True
        Text = "CANopen Utility"
        ClientSize = New System.Drawing.Size(860, 500)
    End Sub
End Class
