''' <summary>
''' Trip on HMT (AS) status: "TA = status, LABEL" when the hybrid status matches.
''' </summary>
Public Class frmTripOnASStat
    Inherits frmTrip

    Public Sub New()
        MyBase.New("Trip on HMT Status", "TA", "AS Status")
    End Sub
End Class
