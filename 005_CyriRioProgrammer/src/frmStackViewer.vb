''' <summary>
''' Shows the active program's return stack (Refresh_StackViewer fills lvStackViewer while
''' bStackViewer is set): the top-of-stack mark (image 0), the line, the level, and in factory
''' mode the held text.
''' </summary>
Public Class frmStackViewer
    Inherits System.Windows.Forms.Form

    Friend WithEvents lvStackViewer As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}
    Friend ilStack As New ImageList

    Public Sub New()
        Text = "Stack Viewer"
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        ClientSize = New Size(230, 260)
        Dim bmTop As New Bitmap(16, 16)
        Using g As Graphics = Graphics.FromImage(bmTop)
            g.FillPolygon(Brushes.Blue, New Point() {New Point(3, 3), New Point(12, 8), New Point(3, 13)})
        End Using
        ilStack.Images.Add(bmTop)
        lvStackViewer.SmallImageList = ilStack
        lvStackViewer.Columns.Add("", 24)
        lvStackViewer.Columns.Add("Line", 80)
        lvStackViewer.Columns.Add("Level", 60)
        If bFactory Then lvStackViewer.Columns.Add("Hold", 80)
        Controls.Add(lvStackViewer)
    End Sub

    Private Sub frmStackViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        bStackViewer = True
        If Not IsNothing(CTLe(iActiveDoc).iStack) Then frmCyriRioProgrammer.Refresh_StackViewer()
    End Sub

    Private Sub frmStackViewer_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        bStackViewer = False
    End Sub
End Class
