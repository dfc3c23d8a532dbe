''' <summary>
''' Byte framing for checksum mode: a command goes out as its body bytes, the checksum byte and
''' the terminator; a reply is read back one byte to one character.
''' </summary>
Public Class wCK_Byte
    Public bVal(255) As Byte

    ''' <summary>
    ''' Fills bVal with the body, then iCkSum, then iTerm.
    ''' </summary>
    Public Sub SetE(ByVal strBody As String, ByVal iCkSum As Integer, ByVal iTerm As Integer)
        For i As Integer = 0 To Len(strBody) - 1
            bVal(i) = CByte(Asc(strBody(i)))
        Next
        bVal(Len(strBody)) = CByte(iCkSum)
        bVal(Len(strBody) + 1) = CByte(iTerm)
    End Sub

    ''' <summary>
    ''' The bytes waiting on frmMain's port, each as Chr(byte).
    ''' </summary>
    Public Function SetE() As String
        Dim strRtn As String = ""
        Do While frmMain.SerialPort1.BytesToRead > 0
            strRtn &= Chr(frmMain.SerialPort1.ReadByte())
        Loop
        Return strRtn
    End Function
End Class
