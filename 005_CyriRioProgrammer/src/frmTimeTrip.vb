''' <summary>
''' Trip on Time: "TT = msec, LABEL" when the time has passed.
''' </summary>
Public Class frmTimeTrip
    Inherits frmTrip

    Public Sub New()
        MyBase.New("Trip on Time", "TT", "Time (msec)")
    End Sub
End Class
