Imports Xunit

Public Class SerCommTests
    <Fact>
    Public Sub Probe()
        Dim s As New CommPort.SerComm()
        Assert.NotNull(s)
    End Sub
End Class
