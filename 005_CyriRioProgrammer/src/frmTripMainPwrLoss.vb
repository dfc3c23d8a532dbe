''' <summary>
''' Trip on Main Power Loss: "TM = LABEL" when main power is lost.
''' </summary>
Public Class frmTripMainPwrLoss
    Inherits frmTrip

    Public Sub New()
        MyBase.New("Trip on Main Power Loss", "TM", "")
    End Sub
End Class
