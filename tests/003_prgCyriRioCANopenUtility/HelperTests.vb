Imports prgCyriRioCANopenUtility
Imports Xunit

''' <summary>
''' The helpers that the jobs rest on: adapter status text, CiA 402 texts, the receive queues.
''' </summary>
Public Class HelperTests

    ''' <summary>
    ''' Builds a message whose DATA starts with the given bytes and keeps the rest of DATA as New
    ''' left it; more bytes than DATA holds would make Array.Copy throw.
    ''' </summary>
    Private Shared Function Reply(ParamArray Data() As Byte) As TCLightMsg
        Dim Msg As New TCLightMsg()
        Array.Copy(Data, Msg.DATA, Data.Length)
        Return Msg
    End Function

    <Fact>
    Public Sub StatusCodeNamesTheBits()
        ' The status text is the code in hex, then "h = ", then its name: zero reads as "ok" and
        ' the single bit &H20 as QRCVEMPTY.
        Assert.Equal("0h = ok", Module1.Code_To_Status(0))
        Assert.Equal("20h = QRCVEMPTY", Module1.Code_To_Status(&H20))
    End Sub

    <Fact>
    Public Sub Dsp402TextsNameStatesBitsAndModes()
        Assert.Equal("Operation enabled", Module1.DSP402_State_Description(&H1637))
        ' The background reads the bit number back from characters 4 and 5.
        For Each Bit In {4, 12}
            ' Val stops at the first character that is not a digit, so a one-digit bit such as 4
            ' and a two-digit bit such as 12 both come back from the same two characters.
            Dim Text = Module1.DSP402_State_Bit_Describe(&H1010, Bit, 1)
            Assert.Equal(Bit, CInt(Val(Mid(Text, 4, 2))))
        Next
        Assert.Equal("Bit12=0 Speed, Bit13=1 Max slippage error", Module1.DSP402_Mode_Specific_Description(&H2000, 3))
        Assert.Equal("3", Left(Module1.Idx6061_Modes_of_Operations_Describe(3), 1))
    End Sub

    <Fact>
    Public Sub QueueKeepsOrderHoldsFifteenAndWraps()
        ' Two full rounds of fifteen pushes and fifteen pops make the second round reuse slots
        ' after the first, so the queue's positions must wrap for order to hold.
        Dim Que As New Module1.CANque()
        Que.Initialize()
        Dim Out As TCLightMsg = Nothing, tTime As Object = Nothing
        For Round = 1 To 2
            For i = 1 To 15
                Assert.True(Module1.PushQueIfNotFull(Que, Reply(CByte(i))))
            Next
            ' The sixteenth push is refused with False and leaves the queue as it was, so fifteen
            ' is the capacity.
            Assert.False(Module1.PushQueIfNotFull(Que, Reply(99)))
            For i = 1 To 15
                Assert.True(Module1.PopQueIfNotEmpty(Que, Out, tTime))
                Assert.Equal(CByte(i), Out.DATA(0))
            Next
            Assert.False(Module1.PopQueIfNotEmpty(Que, Out, tTime))
        Next
    End Sub

End Class
