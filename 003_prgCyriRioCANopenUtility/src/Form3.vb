''' <summary>
''' A window with a timer that the background loop switches off on each pass.
''' </summary>
Friend Class Form3
    Inherits System.Windows.Forms.Form

    Public WithEvents Timer3 As New System.Windows.Forms.Timer()
End Class
