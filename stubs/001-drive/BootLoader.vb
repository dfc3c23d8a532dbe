' Stand-in for the boot loader of the serial stepper drive (stubs/001-drive), the side that
' frmUpgrade of 001_prjTelvifenLMDxP talks to; it is not the device's boot code. ":VELLENOInc"
' enters it (as the drive would just after power-up). Then "::V" prints the firmware version,
' "::s" the serial number, "::e" arms the erase and "::E first,last" erases, after which S-record
' lines are checked and programmed. A Ctrl-C (Chr(3)) leaves it for the application.
' Replies end in ACK XON (NAK XON when refused), then CR LF after a printed value, CR after an
' erase and nothing after an S-record line.
Partial Module Drive
    Private blnBoot As Boolean = False
    Private blnEraseArmed As Boolean = False
    Private blnErased As Boolean = False
    ''' <summary>
    ''' The firmware version as "::V" prints it: major then minor, four hex digits each; all F once
    ''' erased, until the S3 record at FFFF7FC0 programs a new one.
    ''' </summary>
    Private strFirmware As String = "00010007"
    Private ReadOnly strAck As String = ChrW(6) & ChrW(17)
    Private ReadOnly strNak As String = ChrW(21) & ChrW(17)

    ''' <summary>
    ''' Drops every Chr(3) from the line (each one leaves the boot loader) and answers the rest when
    ''' it is for the boot loader; True when nothing is left for the application.
    ''' </summary>
    Private Function BootAnswer(ByRef bLine() As Byte) As Boolean
        Dim iReset As Integer = Array.LastIndexOf(bLine, CByte(3))
        If iReset >= 0 Then blnBoot = False : bLine = bLine.Skip(iReset + 1).ToArray
        Dim strLine As String = New String(bLine.Select(Function(b) ChrW(b)).ToArray)

        If strLine = ":VELLENOInc" Then blnBoot = True : blnEraseArmed = False
        If Not blnBoot Then Return bLine.Length = 0
        Select Case True
            Case strLine = ":VELLENOInc"
                Send(strAck & vbCrLf)
            Case strLine = "::V"
                Send("::V=" & strFirmware & strAck & vbCrLf)
            Case strLine = "::s"
                Send("::s=" & par("SN") & strAck & vbCrLf)
            Case strLine = "::e"
                blnEraseArmed = True
                Send("::e=" & strFirmware & strAck & vbCrLf)
            Case strLine.StartsWith("::E") And blnEraseArmed
                strFirmware = "FFFFFFFF"
                blnErased = True
                Send(strAck & vbCr)
            Case strLine.StartsWith("S")
                Send(If(Program(strLine), strAck, strNak))
            Case Else
                Send(strNak & vbCr)
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Checks one S-record (its count, and a checksum byte that brings the sum of the bytes after
    ''' "Sn" to FF) and programs it. The four bytes at FFFF7FC0 hold the version, two 16-bit words
    ''' low byte first (major, minor). False for a bad line, or for data before the erase.
    ''' </summary>
    Private Function Program(strLine As String) As Boolean
        Dim iType As Integer, iAddrLen As Integer
        Dim bRec() As Byte
        Try
            iType = CInt(strLine.Substring(1, 1))
            iAddrLen = {2, 2, 3, 4, 0, 2, 3, 4, 3, 2}(iType)
            bRec = Enumerable.Range(0, (strLine.Length - 2) \ 2).Select(Function(i) Convert.ToByte(strLine.Substring(2 + 2 * i, 2), 16)).ToArray
        Catch ex As Exception
            Return False
        End Try
        If strLine.Length Mod 2 = 1 OrElse bRec.Length < iAddrLen + 2 OrElse bRec(0) <> bRec.Length - 1 Then Return False
        If (bRec.Sum(Function(b) CInt(b)) And &HFF) <> &HFF Then Return False
        If iType < 1 Or iType > 3 Then Return True
        If Not blnErased Then Return False

        Dim strAddr As String = strLine.Substring(4, 2 * iAddrLen)
        If iType = 3 And strAddr = "FFFF7FC0" And bRec.Length >= iAddrLen + 6 Then
            strFirmware = (bRec(6) * 256 + bRec(5)).ToString("X4") & (bRec(8) * 256 + bRec(7)).ToString("X4")
        End If
        Return True
    End Function
End Module
