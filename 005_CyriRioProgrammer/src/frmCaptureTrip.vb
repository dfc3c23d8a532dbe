''' <summary>
''' Trip on Capture: "TC = LABEL" when the capture input fires.
''' </summary>
Public Class frmCaptureTrip
    Inherits frmTrip

    Public Sub New()
        MyBase.New("Trip on Capture", "TC", "")
    End Sub
End Class
