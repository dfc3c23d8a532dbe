' Stand-in for the motion controller that 005_CyriRioProgrammer talks to (a device: it is not
' rebuilt). It answers the requests the program sends from a variable store and a program store
' that earlier requests change, over two ways in:
'  - serial: it runs socat for a pseudo-terminal linked as ComN in the program's working directory
'    (Mono opens "Com" & n as a relative path) and answers only while the program's side of the pty
'    is set to the controller's own baud rate (9600; 19200 in the boot loader);
'  - TCP on 127.0.0.1:<port> (503), as the serial-to-Ethernet bridge in front of the controller:
'    "}02:xx" (no terminator) sets the bridge's baud (48, 96, 19, 38, 11); everything else reaches
'    the controller while that rate matches its own.
' It echoes each character; ^C resets; a line ending in a checksum character (128 or more) runs
' only when its checksum is right; "pr a," ",b" prints values and "pr al" every variable;
' "NAME = value" and "va NAME = value" write one; "pg n" ... "pg" store the lines between from
' address n; "l [n]" lists the program from address n; "ug 2956102" enters the boot loader, which
' answers ^C with "$", ":ZensaTec", "::V", "::s", "::e", "::E26,33" and S-records (ACK XON, or NAK
' on a bad checksum; S7 ends the upgrade, with the version from the FFFF7FC0 record).
' What start.sh must start, before the program and from the program's working directory:
'   mono stubs/005-controller/bin/Debug/net48/Controller.exe Com7 503 &
' then wait for ./Com7; port 503 needs root, and the program needs MONO_CONFIG from
' stubs/mono-pty.sh to open the pty. The preferences point a terminal at Port=7, or at
' TCPIPEnabled=1 with TCPAddress=127.0.0.1.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading

Public Class Controller

    ''' <summary>
    ''' One way in: the pty (through socat) or one TCP client, with its own line buffer.
    ''' </summary>
    Private Class Link
        Friend Output As Stream
        Friend IsTcp As Boolean
        Friend ReadOnly Line As New StringBuilder
        Friend Bridge As String = ""
    End Class

    Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)
    Private Shared ReadOnly AckXon As String = ChrW(6) & ChrW(17) & vbCrLf
    Private ReadOnly Vars As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
        {"A", "1000000"}, {"D", "1000000"}, {"VI", "1000"}, {"VM", "768000"}, {"MS", "256"}, {"RC", "25"},
        {"HC", "5"}, {"P", "0"}, {"EE", "0"}, {"EM", "0"}, {"BY", "0"}}
    Private ReadOnly Program As New SortedDictionary(Of Integer, String) From {
        {100, "LB AA"}, {101, "MR 1000"}, {102, "H"}, {103, "E"}}
    Private iBaud As Integer = 9600                 'The controller's own rate.
    Private iBridgeBaud As Integer = 9600           'The bridge's rate towards the controller.
    Private bBoot As Boolean                        'In the boot loader.
    Private iPgmAddr As Integer = -1                'Address of the next line while programming.
    Private iMajor As Integer = 1, iMinor As Integer = 0
    Private iNewMajor As Integer = 1, iNewMinor As Integer = 0
    Private iSlaveFd As Integer = -1
    Private socat As Process
    Private listener As TcpListener

    <DllImport("libc", EntryPoint:="open")>
    Private Shared Function sys_open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="close")>
    Private Shared Function sys_close(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc")>
    Private Shared Function tcgetattr(ByVal fd As Integer, ByVal termios() As Byte) As Integer
    End Function
    <DllImport("libc")>
    Private Shared Function cfgetospeed(ByVal termios() As Byte) As UInteger
    End Function

    ''' <summary>
    ''' Arguments: the pty link (default Com7, "" for none) and the TCP port (default 503, 0 for none).
    ''' </summary>
    Public Shared Sub Main(ByVal args() As String)
        Dim ctl As New Controller
        ctl.Start(If(args.Length > 0, args(0), "Com7"), If(args.Length > 1, CInt(args(1)), 503))
        Thread.Sleep(Timeout.Infinite)
    End Sub

    Public Sub Start(ByVal comLink As String, ByVal tcpPort As Integer)
        If comLink.Length > 0 Then
            comLink = Path.GetFullPath(comLink)
            socat = Process.Start(New ProcessStartInfo("socat", """PTY,link=" & comLink & ",raw,echo=0"" STDIO") With {
                .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True})
            Do Until File.Exists(comLink) OrElse socat.HasExited
                Thread.Sleep(20)
            Loop
            If Not File.Exists(comLink) Then Throw New IOException("socat made no " & comLink)
            ' Holding the pty open keeps socat running while the program has the port closed, and
            ' gives the program's termios, so its baud rate. O_RDWR | O_NOCTTY | O_NONBLOCK.
            iSlaveFd = sys_open(comLink, &H2 Or &H100 Or &H800)
            Dim lnkSerial As New Link With {.Output = socat.StandardInput.BaseStream}
            StartThread(Sub() ReadLoop(lnkSerial, socat.StandardOutput.BaseStream))
        End If
        If tcpPort > 0 Then
            listener = New TcpListener(IPAddress.Loopback, tcpPort)
            listener.Start()
            StartThread(AddressOf AcceptLoop)
        End If
    End Sub

    Public Sub [Stop]()
        If listener IsNot Nothing Then listener.Stop()
        If iSlaveFd >= 0 Then sys_close(iSlaveFd)
        If socat IsNot Nothing AndAlso Not socat.HasExited Then socat.Kill()
    End Sub

    Private Shared Sub StartThread(ByVal work As ThreadStart)
        Dim thd As New Thread(work) With {.IsBackground = True}
        thd.Start()
    End Sub

    Private Sub AcceptLoop()
        Try
            Do
                Dim client As TcpClient = listener.AcceptTcpClient()
                Dim lnkTcp As New Link With {.Output = client.GetStream(), .IsTcp = True}
                StartThread(Sub()
                                ReadLoop(lnkTcp, client.GetStream())
                                client.Close()
                            End Sub)
            Loop
        Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is ObjectDisposedException
        End Try
    End Sub

    Private Sub ReadLoop(ByVal lnk As Link, ByVal input As Stream)
        Dim buf(1023) As Byte
        Try
            Do
                Dim n As Integer = input.Read(buf, 0, buf.Length)
                If n <= 0 Then Exit Do
                Receive(lnk, buf, n)
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException
        End Try
    End Sub

    Private ReadOnly Property DeviceBaud As Integer
        Get
            Return If(bBoot, 19200, iBaud)
        End Get
    End Property

    ''' <summary>
    ''' The baud rate the program set on its side of the pty (that of the controller when unknown).
    ''' </summary>
    Private Function AppBaud() As Integer
        Dim termios(255) As Byte
        If iSlaveFd < 0 OrElse tcgetattr(iSlaveFd, termios) <> 0 Then Return DeviceBaud
        Select Case cfgetospeed(termios)
            Case 12 : Return 4800
            Case 13 : Return 9600
            Case 14 : Return 19200
            Case 15 : Return 38400
            Case 4098 : Return 115200
        End Select
        Return 0
    End Function

    Private Sub Receive(ByVal lnk As Link, ByVal buf() As Byte, ByVal n As Integer)
        SyncLock Me
            Dim bRateOK As Boolean = lnk.IsTcp OrElse AppBaud() = DeviceBaud
            For i As Integer = 0 To n - 1
                Dim ch As Char = ChrW(buf(i))
                If lnk.IsTcp AndAlso (lnk.Bridge.Length > 0 OrElse ch = "}"c) Then
                    lnk.Bridge &= ch
                    If (lnk.Bridge.Length <= 4 AndAlso "}02:".StartsWith(lnk.Bridge)) OrElse (lnk.Bridge.Length > 4 AndAlso Char.IsDigit(ch)) Then
                        If lnk.Bridge.Length = 6 Then
                            Dim iRate As Integer = BaudFromCode(lnk.Bridge.Substring(4))
                            If iRate > 0 Then iBridgeBaud = iRate
                            lnk.Bridge = ""
                        End If
                        Continue For
                    End If
                    ' Not a bridge command: its characters go on to the controller.
                    Dim strPass As String = lnk.Bridge
                    lnk.Bridge = ""
                    For Each chPass As Char In strPass
                        If iBridgeBaud = DeviceBaud Then Take(lnk, chPass)
                    Next
                ElseIf If(lnk.IsTcp, iBridgeBaud = DeviceBaud, bRateOK) Then
                    Take(lnk, ch)
                End If
            Next
        End SyncLock
    End Sub

    Private Shared Function BaudFromCode(ByVal strCode As String) As Integer
        Select Case strCode
            Case "48" : Return 4800
            Case "96" : Return 9600
            Case "19" : Return 19200
            Case "38" : Return 38400
            Case "11" : Return 115200
        End Select
        Return 0
    End Function

    Private Shared Sub Send(ByVal lnk As Link, ByVal strText As String)
        Try
            Dim bytes() As Byte = Latin1.GetBytes(strText)
            lnk.Output.Write(bytes, 0, bytes.Length)
            lnk.Output.Flush()
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is ObjectDisposedException
        End Try
    End Sub

    ''' <summary>
    ''' One character from the program: echoed, and a line is run at its CR or LF.
    ''' </summary>
    Private Sub Take(ByVal lnk As Link, ByVal ch As Char)
        Select Case ch
            Case ChrW(3)
                lnk.Line.Clear()
                iPgmAddr = -1
                Send(lnk, If(bBoot, "$", vbCrLf))
            Case ControlChars.Cr, ControlChars.Lf
                Dim strLine As String = lnk.Line.ToString()
                lnk.Line.Clear()
                Send(lnk, vbCrLf)
                If bBoot Then BootLine(lnk, strLine) Else RunLine(lnk, strLine)
            Case ChrW(8)
                If lnk.Line.Length > 0 Then
                    lnk.Line.Length -= 1
                    Send(lnk, ChrW(8) & " " & ChrW(8))
                End If
            Case Else
                lnk.Line.Append(ch)
                Send(lnk, ch)
        End Select
    End Sub

    Private Sub RunLine(ByVal lnk As Link, ByVal strLine As String)
        ' A character of 128 or more ends a checked line: the program computes it to make the low
        ' seven bits of the line's sum, "*" included, zero (frmFuncKeys' strCompute_CheckSum). A
        ' line whose checksum is wrong gets no answer.
        If strLine.Length > 0 AndAlso AscW(strLine(strLine.Length - 1)) >= 128 Then
            If (strLine.Sum(Function(c) AscW(c)) And &H7F) <> 0 Then Exit Sub
            strLine = strLine.Substring(0, strLine.Length - 1)
        End If
        ' "*" addresses the controller in party mode.
        strLine = strLine.Trim().TrimStart("*"c).Trim()
        If strLine.Length = 0 OrElse strLine.StartsWith("'") Then Exit Sub
        Dim mWord As Match = Regex.Match(strLine, "^(\w+)\s*(.*)$")
        Dim strWord As String = mWord.Groups(1).Value.ToLower()
        Dim strRest As String = mWord.Groups(2).Value.Trim()
        If strWord = "pg" Then
            iPgmAddr = If(strRest.Length > 0, CInt(Val(strRest)), -1)
        ElseIf iPgmAddr >= 0 Then
            Program(iPgmAddr) = strLine
            iPgmAddr += 1
        Else
            Select Case strWord
                Case "pr"
                    Send(lnk, PrintText(strRest))
                Case "l"
                    For Each kvLine As KeyValuePair(Of Integer, String) In Program
                        If kvLine.Key >= Val(strRest) Then Send(lnk, kvLine.Key & " " & kvLine.Value & vbCrLf)
                    Next
                Case "ug"
                    If strRest = "2956102" Then bBoot = True
                Case "va"
                    SetVar(strRest)
                Case Else
                    SetVar(strLine)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' "NAME = value" writes a variable; the controller's rate and version are not writeable.
    ''' </summary>
    Private Sub SetVar(ByVal strText As String)
        Dim mSet As Match = Regex.Match(strText, "^(\w+)\s*=\s*(.+)$")
        If mSet.Success AndAlso Not {"BD", "VR"}.Contains(mSet.Groups(1).Value.ToUpper()) Then
            Vars(mSet.Groups(1).Value.ToUpper()) = mSet.Groups(2).Value.Trim()
        End If
    End Sub

    Private Function PrintText(ByVal strItems As String) As String
        Dim sbOut As New StringBuilder
        If strItems.ToLower() = "al" Then
            For Each kvVar As KeyValuePair(Of String, String) In Vars
                sbOut.Append(kvVar.Key & " = " & kvVar.Value & vbCrLf)
            Next
            Return sbOut.ToString()
        End If
        For Each mItem As Match In Regex.Matches(strItems, """([^""]*)""|([^,]+)")
            If mItem.Groups(1).Success Then
                sbOut.Append(mItem.Groups(1).Value)
            Else
                Select Case mItem.Groups(2).Value.Trim().ToUpper()
                    Case "BD" : sbOut.Append(CStr(DeviceBaud).Substring(0, 2))
                    Case "VR" : sbOut.Append(iMajor & "." & iMinor.ToString("000"))
                    Case Else
                        Dim strValue As String = ""
                        If Vars.TryGetValue(mItem.Groups(2).Value.Trim(), strValue) Then sbOut.Append(strValue)
                End Select
            End If
        Next
        Return sbOut.ToString() & vbCrLf
    End Function

    ''' <summary>
    ''' A line to the boot loader.
    ''' </summary>
    Private Sub BootLine(ByVal lnk As Link, ByVal strLine As String)
        If strLine = ":ZensaTec" Then
            Send(lnk, AckXon)
        ElseIf strLine = "::V" Then
            Send(lnk, ":v   " & iMajor.ToString("X4") & iMinor.ToString("X4") & AckXon)
        ElseIf strLine = "::s" Then
            Send(lnk, "SN12345678" & AckXon)
        ElseIf strLine = "::e" Then
            Send(lnk, "Erased" & AckXon)
        ElseIf strLine.StartsWith("::E") Then
            Send(lnk, "Erased " & strLine.Substring(3).Replace(","c, "-"c) & AckXon)
        ElseIf strLine.StartsWith("S") AndAlso strLine.Length >= 4 Then
            SRecord(lnk, strLine)
        End If
    End Sub

    ''' <summary>
    ''' An S-record is taken (ACK XON) when its bytes, count to checksum, add up to FF mod 256.
    ''' </summary>
    Private Sub SRecord(ByVal lnk As Link, ByVal strLine As String)
        Dim iSum As Integer = 0
        Try
            For i As Integer = 2 To strLine.Length - 2 Step 2
                iSum += Convert.ToInt32(strLine.Substring(i, 2), 16)
            Next
        Catch ex As FormatException
            iSum = 0
        End Try
        If (iSum And &HFF) <> &HFF Or strLine.Length Mod 2 <> 0 Then
            Send(lnk, ChrW(21))
            Exit Sub
        End If
        If strLine.StartsWith("S3") AndAlso strLine.Length >= 20 AndAlso strLine.Substring(4, 8) = "FFFF7FC0" Then
            iNewMajor = Convert.ToInt32(strLine.Substring(14, 2) & strLine.Substring(12, 2), 16)
            iNewMinor = Convert.ToInt32(strLine.Substring(18, 2) & strLine.Substring(16, 2), 16)
        End If
        Send(lnk, AckXon)
        If strLine.StartsWith("S7") Then
            ' The upgrade is done: the controller restarts at its default rate with the new version.
            bBoot = False
            iBaud = 9600
            iMajor = iNewMajor
            iMinor = iNewMinor
        End If
    End Sub

End Class
