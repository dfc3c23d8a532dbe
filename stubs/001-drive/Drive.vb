' Stand-in for the serial stepper drive that 001_prjTelvifenLMDxP configures; it is not the
' device's firmware, only a plain device that lets the program's jobs run. Start it on the far
' end of a socat pty pair:  mono Drive.exe /dev/ttyUSB11
' It keeps a parameter table and answers each line from it: "PR XX[,YY]" prints values, "XX=v"
' stores one, "S" saves, "FD" and "FD 1" restore the defaults, "SC 1"/"SC 0" set or clear the
' calibration bits of ST, "SL n" slews, "FT=n" selects a flash table (only after FT=51200).
' Echo and the ">" prompt follow EM; in party mode (PY=1) only lines that start with its name DN
' are answered; in checksum mode (CK=1/2) each line ends in a checksum byte and is
' answered with ACK, or NAK when the sum is wrong, and each value carries its own checksum byte.
' Anything else gets "?", and so does a drive name DN longer than one character.
Module Drive
    ''' <summary>
    ''' Flash-table entries are named NAME@table.
    ''' </summary>
    Private ReadOnly Defaults As New Dictionary(Of String, String) From {
        {"MM", "1"}, {"EM", "0"}, {"BD", "96"}, {"DN", "!"}, {"PN", "LMDxP-1"}, {"SN", "100001"}, {"PY", "0"},
        {"QD", "0"}, {"CE", "1"}, {"CK", "0"}, {"DG", "0"}, {"ES", "1"}, {"C1", "0"}, {"C2", "0"}, {"RC", "25"},
        {"HC", "5"}, {"HT", "500"}, {"MS", "256"}, {"DE", "3"}, {"A", "1000000"}, {"D", "1000000"}, {"MT", "0"},
        {"VI", "1000"}, {"VM", "768000"}, {"V", "0"}, {"MV", "0"}, {"VC", "0"}, {"SL", "0"}, {"VF", "0"},
        {"FE", "0"}, {"FM", "0"}, {"CM", "0"}, {"CI", "0"}, {"ID", "0"}, {"DD", "0"}, {"SD", "0"},
        {"IT", "25,30"}, {"EA", "1"}, {"IA", "0"}, {"AO", "0"}, {"SP", "1"}, {"WT", "80"}, {"AS", "0"},
        {"EL", "1000"}, {"CB", "0"}, {"LL", "0"}, {"LD", "0"}, {"LG", "0"}, {"MU", "0"}, {"MF", "50000"},
        {"TQ", "0"}, {"T", "0"}, {"TS", "0"}, {"LT", "500"}, {"LR", "0"}, {"ST", "0"}, {"AF", "1023"},
        {"AC", "512"}, {"AD", "0"}, {"AA", "10"}, {"AM", "0"}, {"AI", "0"}, {"VT", "24"}, {"ER", "0"},
        {"FX", "0"}, {"O1", "0"}, {"O2", "0"}, {"CF", "0"}, {"PW", "0"},
        {"R1@7", "6, 0, 0,"}, {"PW@2", "10, 20, 30, 40"}, {"R1@9", "1.02"}, {"R1@10", "2.01"}}
    ''' <summary>
    ''' The PR VR family for each application MM.
    ''' </summary>
    Private ReadOnly Families() As String = {"", "MDM", "MDO", "AST", "MDV"}
    Private par As New Dictionary(Of String, String)(Defaults)
    Private iFT As Integer = 0
    Private blnFTopen As Boolean = False
    Private port As SerialPort

    Sub Main(args() As String)
        Dim bLine As New List(Of Byte)
        port = New SerialPort(args(0), 9600)
        port.Open()
        Do
            Dim b As Integer = port.ReadByte()
            If b = 13 Or b = 10 Then
                If bLine.Count > 0 Then Answer(bLine.ToArray)
                bLine.Clear()
            Else
                bLine.Add(CByte(b))
            End If
        Loop
    End Sub

    Private Sub Answer(bLine() As Byte)
        If BootAnswer(bLine) Then Return
        Dim strCmd As String = New String(bLine.Select(Function(b) ChrW(b)).ToArray)
        Dim strOut As String = ""
        Dim blnCK As Boolean = par("CK") <> "0"
        Dim strEM As String = par("EM")

        If strEM <> "1" And strEM <> "2" Then strOut = strCmd
        If blnCK Then
            If (bLine.Sum(Function(b) CInt(b)) And &H7F) <> 0 Or bLine.Last < 128 Then
                Send(strOut & ChrW(21) & vbCrLf)
                Return
            End If
            strCmd = strCmd.Substring(0, strCmd.Length - 1)
            strOut &= ChrW(6)
        End If
        If par("PY") = "1" Then
            If Not strCmd.StartsWith(par("DN")) Then Return
            strCmd = strCmd.Substring(par("DN").Length)
        End If

        Dim strReply As String = Execute(strCmd.Trim)
        If strReply IsNot Nothing Then strOut &= vbCrLf & strReply & If(blnCK, ChrW(CheckSum(strReply)), "")
        Send(strOut & vbCrLf & If(strEM = "0", ">", ""))
    End Sub

    ''' <summary>
    ''' Carries out one command; returns the text it prints, or Nothing.
    ''' </summary>
    Private Function Execute(strCmd As String) As String
        Dim strName As String, strValue As String
        Dim iSep As Integer = strCmd.IndexOfAny({"="c, " "c})

        If strCmd.ToUpper.StartsWith("PR ") Then
            Dim strVals As New List(Of String)
            For Each strPar As String In strCmd.Substring(3).ToUpper.Split(","c)
                Dim strVal As String = Read(strPar.Trim)
                If strVal Is Nothing Then Return "?"
                strVals.Add(strVal)
            Next
            Return String.Join(",", strVals)
        End If
        If iSep < 0 Then iSep = strCmd.Length
        strName = strCmd.Substring(0, iSep).Trim.ToUpper
        strValue = strCmd.Substring(Math.Min(iSep + 1, strCmd.Length)).Trim.Trim(""""c)

        Select Case strName
            Case "S"
                Return Nothing
            Case "FD"
                If par("V") <> "0" Then par("ER") = "72" : Return Nothing
                Dim strKeep() As String = {par("MM"), par("AS")}
                par = New Dictionary(Of String, String)(Defaults)
                If strValue <> "1" Then par("MM") = strKeep(0) : par("AS") = strKeep(1)
                Return Nothing
            Case "SC"
                ' Calibration: 64 = resolution found, 32 = direction right (this motor turns the
                ' right way with FX=0).
                par("ST") = CStr(If(strValue = "1", 64 Or If(par("FX") = "0", 32, 0), CInt(par("ST")) And Not 96))
                Return Nothing
            Case "FT"
                If strValue = "51200" Then
                    blnFTopen = True
                ElseIf strValue = "0" Then
                    iFT = 0
                    blnFTopen = False
                ElseIf blnFTopen And {2, 3, 4, 7, 9, 10, 14}.Contains(CInt(Val(strValue))) Then
                    iFT = CInt(strValue)
                Else
                    Return "?"
                End If
                Return Nothing
        End Select

        Dim strKey As String = strName & "@" & iFT
        If Not par.ContainsKey(strKey) Then strKey = strName
        If Not par.ContainsKey(strKey) Or strValue = "" Or (strName = "DN" And strValue.Length > 1) Then Return "?"
        par(strKey) = strValue
        If strName = "SL" Then
            par("V") = strValue
            par("MV") = If(Val(strValue) <> 0, "1", "0")
        End If
        Return Nothing
    End Function

    Private Function Read(strName As String) As String
        If strName = "VR" Then Return Families(CInt(par("MM"))) & " 1.07"
        If par.ContainsKey(strName & "@" & iFT) Then Return par(strName & "@" & iFT)
        If par.ContainsKey(strName) Then Return par(strName)
        Return Nothing
    End Function

    ''' <summary>
    ''' The byte that brings the sum of strText's bytes to a multiple of 128, with the high bit set.
    ''' </summary>
    Private Function CheckSum(strText As String) As Integer
        Return (-strText.Sum(Function(c) AscW(c)) And &H7F) Or &H80
    End Function

    Private Sub Send(strOut As String)
        Dim bOut() As Byte = strOut.Select(Function(c) CByte(AscW(c))).ToArray
        port.Write(bOut, 0, bOut.Length)
    End Sub
End Module
