''' <summary>
''' Position Trip: "TP = position, LABEL" when the position is reached.
''' </summary>
Public Class frmPosTrip
    Inherits frmTrip

    Public Sub New()
        MyBase.New("Position Trip", "TP", "Position")
    End Sub
End Class
