' STAND-IN, not the real device: a plain stand-in for the Ethernet gateway module that
' 004_prjTelvifenLMDxE configures. It listens on one loopback address only (127.0.0.1 unless told
' another 127.x.x.x) and answers the frames that the program's code sends, from state that earlier
' requests set:
'   TCP 502  Modbus/TCP: function codes 1, 2, 3, 5, 16 and 0x2B/0x0E (read codes 1 and 2), from a
'            register/coil store; any other function gets exception 1. A test plug wires each coil
'            that code 5 writes back to the discrete input (code 2) of the same number.
'   TCP 503  configuration frames, and an echo of everything else (the terminal).
'   UDP 503  the discovery frame "SEMUSA6102" (answered to the sender), and the TCP 503 frames.
'   TFTP     a client that asks the program's TFTP server (port 69 at the stored TFTP address, which
'            must be on loopback) for the stored file name, after the upgrade command and a power
'            cycle: PowerCycle() in-process, or a line on standard input when started alone.
' Configuration frames on 503 (byte 1 is ':'; "6102" in bytes 2-5 makes it a write, FF filler a read):
'   25 : FF.. : FF..   Read All: the '%' record below        25/7B/81/82/80/86/85 : "6102" : data  -> "!OK"
'   40 : FFx5 : FFx6   MAC -> '@'+6 bytes; a MAC write (unlock code in 2-6) is always refused: "$ERLK"
'   "@VER"             -> "@VER" + 7 version characters
'   7D : FF.. / 7D : "6102" : a b c d    TFTP server address -> '}'+4 / "`OK"
'   7C : FF.. / 7C : "6102" : name       upgrade file name   -> '|'+name / "~OK"
'   23 : ...           enter firmware-upgrade mode -> "#OK"
'   84 ...             gateway baud sync -> 84 "OK" + the 2-digit code of setting 02
'   7D "02" : d d      setting 02 (the buttons call it the baud rate): "00" reads it; -> d d CR
'   83 : 2F / 83 : + record (>= 85 bytes)    assembly object -> 83 ':' record / 83 "OK" (83 "ERLN")
'   83 ; 2F / 83 ; + 144 characters          PROFINET IO map -> 83 ';' map / 83 "ok" (83 "erln")
' The Read All record (57 bytes) holds each field after the command byte that writes it:
'   [0]25 IP(4) [5]7B mask(4) [10..11]0 [12]82 alt. port(2, high first) [15]81 gateway(4)
'   [20]80 application [21] (bit 2 set when Profinet) [22]86 I/O test [23] [24]85 PROFINET name(32)
' The program's code names no command byte for the gateway, alternate-port and PROFINET-name writes:
' 81, 82 and 85 are this stand-in's choice (see the constants below).
' Build: dotnet build stubs/004-module/ModuleStandIn.vbproj
' Start: mono stubs/004-module/bin/Debug/net48/ModuleStandIn.exe [127.0.0.1 [-P]]   (-P: a PROFINET module; ports below 1024: root)
' In-process: Dim m As New ModuleStandIn.ModuleStandIn : m.Start("127.0.0.1") ... m.Stop()
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Threading.Tasks

Public Class ModuleStandIn
    Public Const CMD_GATEWAY As Byte = &H81, CMD_ALTPORT As Byte = &H82, CMD_PNNAME As Byte = &H85
    ' Each field of the Read All record: the command byte that writes it, its offset and length.
    Private Shared ReadOnly Fields(,) As Integer = {{&H25, 1, 4}, {&H7B, 6, 4}, {CMD_ALTPORT, 13, 2},
        {CMD_GATEWAY, 16, 4}, {&H80, 21, 1}, {&H86, 23, 1}, {CMD_PNNAME, 25, 32}}

    ''' <summary>Modbus holding registers, coils and discrete inputs (inputs are wired from the coils).</summary>
    Public ReadOnly Registers(65535) As UShort, Coils(65535) As Boolean, Inputs(65535) As Boolean
    ''' <summary>The module variant and identity, which no frame writes.</summary>
    Public Profinet As Boolean, AppVersion As String = "2.7.0.1", SerialNumber As String = "0000001"
    ''' <summary>The outcome of the last TFTP request.</summary>
    Public TftpStatus As String = ""

    Private address As IPAddress = IPAddress.Loopback
    Private record(56) As Byte, mac() As Byte, tftpIp() As Byte, fileName As String, setting02 As String
    Private assembly As Byte(), ioMap As Byte(), upgradeMode As Boolean
    Private ReadOnly terminal As New StringBuilder, gate As New Object
    Private listeners As New List(Of TcpListener), clients As New List(Of Socket), udp As UdpClient

    Public Sub New()
        FactoryDefaults()
    End Sub

    ''' <summary>Everything received on 503 that was not a configuration frame (the terminal).</summary>
    Public ReadOnly Property Received As String
        Get
            SyncLock gate
                Return terminal.ToString
            End SyncLock
        End Get
    End Property

    Public ReadOnly Property InUpgradeMode As Boolean
        Get
            Return upgradeMode
        End Get
    End Property

    Private Sub FactoryDefaults()
        SyncLock gate
            record = New Byte(56) {}
            For f = 0 To Fields.GetUpperBound(0)
                record(Fields(f, 1) - 1) = Fields(f, 0)
            Next
            address.GetAddressBytes.CopyTo(record, 1)
            record(6) = 255
            For i = 25 To 56 : record(i) = 32 : Next
            mac = {2, 0, 0, 0, 0, 1}
            tftpIp = address.GetAddressBytes
            fileName = "intflash_d.elf.S19"
            setting02 = "96"
            ' Both maps start as the program's own defaults (SetAssyObjCombos, strIOdataDef).
            assembly = Encoding.ASCII.GetBytes(" " & String.Join("  ", "EF,MV,IN,  ,  ,C1,C2,LL, A, D,MA,MR,PM,FM,O3,  ,SL,VI,VM,TE,EE".Split(","c)) & "  ")
            ioMap = Encoding.ASCII.GetBytes(" A DTSVIVMC1C2LL VPCMS PAOAFERI5ASHCINRCTQOFTEDEEETDMVMPVCSTLRITMUSN" &
                " A DTSVIVMC1C2HTMAMRSL PMTMSERAOASHCOTRCTQHMHIDEEETD  CF      OSMU        IS")
            upgradeMode = False
        End SyncLock
    End Sub

    ''' <summary>Listens on TCP 502, TCP 503 and UDP 503 at a loopback address.</summary>
    Public Sub Start(Optional ByVal listenAddress As String = "127.0.0.1")
        Dim ip = IPAddress.Parse(listenAddress)
        If ip.AddressFamily <> AddressFamily.InterNetwork OrElse Not IPAddress.IsLoopback(ip) Then
            Throw New ArgumentException("The module stand-in listens on 127.x.x.x only.")
        End If
        address = ip
        FactoryDefaults()
        For Each port In {502, 503}
            Dim l As New TcpListener(ip, port)
            l.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
            l.Start()
            listeners.Add(l)
            Dim answer As Func(Of Byte(), List(Of Byte), Byte()) = AddressOf Config
            If port = 502 Then answer = AddressOf Modbus
            Run(Sub() AcceptLoop(l, answer))
        Next
        udp = New UdpClient(New IPEndPoint(ip, 503))
        Run(AddressOf UdpLoop)
    End Sub

    Public Sub [Stop]()
        For Each l In listeners : l.Stop() : Next
        listeners.Clear()
        If udp IsNot Nothing Then udp.Close() : udp = Nothing
        SyncLock clients
            For Each c In clients : c.Close() : Next
            clients.Clear()
        End SyncLock
    End Sub

    Private Shared Sub Run(ByVal work As ThreadStart)
        Dim t As New Thread(work)
        t.IsBackground = True
        t.Start()
    End Sub

    Private Sub AcceptLoop(ByVal l As TcpListener, ByVal answer As Func(Of Byte(), List(Of Byte), Byte()))
        Try
            Do
                Dim c = l.AcceptSocket()
                SyncLock clients : clients.Add(c) : End SyncLock
                Run(Sub() Serve(c, answer))
            Loop
        Catch ex As Exception ' Stop closed the listener
        End Try
    End Sub

    ''' <summary>Each read goes to answer with what is left over from earlier reads; each reply goes back.</summary>
    Private Sub Serve(ByVal c As Socket, ByVal answer As Func(Of Byte(), List(Of Byte), Byte()))
        Dim buf(1023) As Byte, pending As New List(Of Byte)
        Try
            Do
                Dim n = c.Receive(buf)
                If n = 0 Then Exit Do
                Dim reply = answer(buf.Take(n).ToArray, pending)
                If reply IsNot Nothing AndAlso reply.Length > 0 Then c.Send(reply)
            Loop
        Catch ex As Exception
        End Try
        c.Close()
        SyncLock clients : clients.Remove(c) : End SyncLock
    End Sub

    Private Sub UdpLoop()
        Dim u = udp
        Try
            Do
                Dim from As New IPEndPoint(IPAddress.Any, 0)
                Dim d = u.Receive(from)
                If Not IPAddress.IsLoopback(from.Address) Then Continue Do
                Dim reply As Byte()
                If Encoding.ASCII.GetString(d) = "SEMUSA6102" Then
                    SyncLock gate
                        reply = Encoding.ASCII.GetBytes(ChrW(6) & ":" & New IPAddress(record.Skip(1).Take(4).ToArray).ToString & ":" & SerialNumber)
                    End SyncLock
                Else
                    reply = Config(d, Nothing)
                End If
                If reply IsNot Nothing Then u.Send(reply, reply.Length, from)
            Loop
        Catch ex As Exception ' Stop closed the socket
        End Try
    End Sub

#Region "Port 502: Modbus/TCP"
    ''' <summary>Answers every whole frame (MBAP length) in pending plus data; the rest waits for the next read.</summary>
    Private Function Modbus(ByVal data As Byte(), ByVal pending As List(Of Byte)) As Byte()
        Dim out As New List(Of Byte)
        pending.AddRange(data)
        Do While pending.Count >= 6 AndAlso pending.Count >= 6 + pending(4) * 256 + pending(5)
            Dim q = pending.Take(6 + pending(4) * 256 + pending(5)).ToArray
            pending.RemoveRange(0, q.Length)
            If q.Length < 8 Then Continue Do
            Dim pdu As List(Of Byte)
            SyncLock gate
                pdu = ModbusPdu(q)
            End SyncLock
            out.AddRange(New Byte() {q(0), q(1), 0, 0, CByte(pdu.Count + 1 >> 8), CByte((pdu.Count + 1) And 255), q(6)})
            out.AddRange(pdu)
        Loop
        Return out.ToArray
    End Function

    Private Function ModbusPdu(ByVal q As Byte()) As List(Of Byte)
        Dim W = Function(i As Integer) If(i + 1 < q.Length, q(i) * 256 + q(i + 1), 0)
        Dim fc = q(7), a = W(8), c = W(10), pdu As New List(Of Byte) From {fc}
        Select Case fc
            Case 1, 2
                If c < 1 Or c > 2000 Then Return Fault(fc, 3)
                If a + c > 65536 Then Return Fault(fc, 2)
                Dim bits = If(fc = 1, Coils, Inputs), packed((c + 7) \ 8 - 1) As Byte
                For i = 0 To c - 1
                    If bits(a + i) Then packed(i \ 8) = packed(i \ 8) Or CByte(1 << (i Mod 8))
                Next
                pdu.Add(CByte(packed.Length)) : pdu.AddRange(packed)
            Case 3
                If c < 1 Or c > 125 Then Return Fault(fc, 3)
                If a + c > 65536 Then Return Fault(fc, 2)
                pdu.Add(CByte(c * 2))
                For i = a To a + c - 1
                    pdu.AddRange(New Byte() {CByte(Registers(i) >> 8), CByte(Registers(i) And 255)})
                Next
            Case 5
                If c <> &HFF00 And c <> 0 Then Return Fault(fc, 3)
                Coils(a) = (c = &HFF00) : Inputs(a) = Coils(a)
                pdu.AddRange(q.Skip(8).Take(4))
            Case 16
                If c < 1 Or c > 123 Or q.Length < 13 + c * 2 OrElse q(12) <> c * 2 Then Return Fault(fc, 3)
                If a + c > 65536 Then Return Fault(fc, 2)
                For i = 0 To c - 1
                    Registers(a + i) = CUShort(W(13 + i * 2))
                Next
                pdu.AddRange(q.Skip(8).Take(4))
            Case &H2B
                ' Read Device Identification: code 1 gives the basic objects 0-2, code 2 the regular 3-6.
                If q.Length < 10 OrElse q(8) <> &HE Then Return Fault(fc, 1)
                If q(9) <> 1 And q(9) <> 2 Then Return Fault(fc, 3)
                Dim objects = If(q(9) = 1, {"Stand-in", "004-MODULE", AppVersion},
                    {"http://" & address.ToString & "/", "Ethernet module stand-in", "MODULE", "stubs/004-module"})
                pdu.AddRange(New Byte() {&HE, q(9), 2, 0, 0, CByte(objects.Length)})
                For i = 0 To objects.Length - 1
                    pdu.AddRange(New Byte() {CByte(i + If(q(9) = 1, 0, 3)), CByte(objects(i).Length)})
                    pdu.AddRange(Encoding.ASCII.GetBytes(objects(i)))
                Next
            Case Else
                Return Fault(fc, 1)
        End Select
        Return pdu
    End Function

    Private Shared Function Fault(ByVal fc As Byte, ByVal code As Byte) As List(Of Byte)
        Return New List(Of Byte) From {CByte(fc Or &H80), code}
    End Function
#End Region

#Region "Port 503: configuration frames and the terminal"
    Private Function Config(ByVal f As Byte(), ByVal pending As List(Of Byte)) As Byte()
        SyncLock gate
            Dim text = Encoding.GetEncoding(28591).GetString(f)
            Dim n = f.Length
            If text.StartsWith("@VER") Then Return Ascii("@VER" & AppVersion.PadRight(7).Substring(0, 7))
            If n >= 6 AndAlso text.StartsWith("}02:") Then
                If text.Substring(4, 2) <> "00" Then setting02 = text.Substring(4, 2)
                Return Ascii(setting02 & vbCr)
            End If
            If f(0) = &H84 Then Return New Byte() {&H84}.Concat(Ascii("OK" & setting02)).ToArray
            Dim write = text.Length >= 7 AndAlso text.Substring(1, 6) = ":6102:"
            Dim data = f.Skip(7).ToArray
            If n >= 2 AndAlso f(1) = &H3A Then
                Select Case f(0)
                    Case &H25, &H7B, &H80, CMD_GATEWAY, CMD_ALTPORT, &H86, CMD_PNNAME
                        If Not write Then
                            If f(0) <> &H25 Then Return Nothing
                            Dim r = CType(record.Clone, Byte())
                            If Profinet Then r(21) = r(21) Or CByte(4)
                            Return r
                        End If
                        Return Ascii("!" & WriteField(f(0), data))
                    Case &H40
                        If f.Skip(2).Take(5).All(Function(b) b = 255) Then Return New Byte() {&H40}.Concat(mac).ToArray
                        Return Ascii("$ERLK")
                    Case &H7D
                        If Not write Then Return New Byte() {&H7D}.Concat(tftpIp).ToArray
                        If data.Length < 4 Then Return Ascii("`ERLN")
                        tftpIp = data.Take(4).ToArray
                        Return Ascii("`OK")
                    Case &H7C
                        If Not write Then Return Ascii("|" & fileName)
                        If data.Length = 0 Then Return Ascii("~ERLN")
                        fileName = Encoding.GetEncoding(28591).GetString(data)
                        Return Ascii("~OK")
                    Case &H23
                        upgradeMode = True
                        Return Ascii("#OK")
                    Case &H83
                        If n = 3 Then Return New Byte() {&H83, &H3A}.Concat(assembly).ToArray
                        If n < 85 Then Return New Byte() {&H83}.Concat(Ascii("ERLN")).ToArray
                        assembly = f.Skip(2).ToArray
                        Return New Byte() {&H83}.Concat(Ascii("OK")).ToArray
                End Select
            ElseIf n >= 2 AndAlso f(0) = &H83 AndAlso f(1) = &H3B Then
                If n = 3 Then Return New Byte() {&H83, &H3B}.Concat(ioMap).ToArray
                If n < 146 Then Return New Byte() {&H83}.Concat(Ascii("erln")).ToArray
                ioMap = f.Skip(2).Take(144).ToArray
                Return New Byte() {&H83}.Concat(Ascii("ok")).ToArray
            End If
            terminal.Append(text)
            Return f
        End SyncLock
    End Function

    ''' <summary>Writes a Read All field; the PROFINET name is padded with spaces. Returns the ack text.</summary>
    Private Function WriteField(ByVal cmd As Byte, ByVal data As Byte()) As String
        For f = 0 To Fields.GetUpperBound(0)
            If Fields(f, 0) = cmd Then
                Dim len = Fields(f, 2)
                If cmd = CMD_PNNAME Then data = data.Take(len).Concat(Enumerable.Repeat(CByte(32), len)).ToArray
                If data.Length < len Then Return "ERLN"
                Array.Copy(data, 0, record, Fields(f, 1), len)
                If cmd = &H80 Then record(21) = record(21) And CByte(3)
                Return "OK"
            End If
        Next
        Return "ERCM"
    End Function

    Private Shared Function Ascii(ByVal s As String) As Byte()
        Return Encoding.GetEncoding(28591).GetBytes(s)
    End Function
#End Region

#Region "TFTP client"
    ''' <summary>
    ''' Cycles the module's power. In upgrade mode it then asks the TFTP server at the stored
    ''' address for the stored file name; the task gives the file's bytes (Nothing on failure, see
    ''' TftpStatus). After a whole file the module leaves upgrade mode with its factory settings.
    ''' </summary>
    Public Function PowerCycle() As Task(Of Byte())
        If Not upgradeMode Then
            TftpStatus = "not in upgrade mode: nothing requested"
            Return Task.FromResult(Of Byte())(Nothing)
        End If
        Return Task.Run(Function() TftpGet())
    End Function

    Private Function TftpGet() As Byte()
        Dim server As IPAddress, name As String
        SyncLock gate
            server = New IPAddress(tftpIp) : name = fileName
        End SyncLock
        If Not IPAddress.IsLoopback(server) Then
            TftpStatus = "TFTP server " & server.ToString & " is not on loopback: nothing requested"
            Return Nothing
        End If
        Using u As New UdpClient(New IPEndPoint(address, 0))
            u.Client.ReceiveTimeout = 2000
            Dim file As New IO.MemoryStream, block = 1, tries = 0
            Dim last = Ascii(ChrW(0) & ChrW(1) & name & ChrW(0) & "octet" & ChrW(0)), dest As New IPEndPoint(server, 69)
            Do
                u.Send(last, last.Length, dest)
                Dim from As New IPEndPoint(IPAddress.Any, 0), p As Byte()
                Try
                    p = u.Receive(from)
                Catch ex As SocketException
                    tries += 1
                    If tries < 6 Then Continue Do
                    TftpStatus = "TFTP: no answer for block " & block
                    Return Nothing
                End Try
                If Not IPAddress.IsLoopback(from.Address) OrElse p.Length < 4 Then Continue Do
                If p(1) = 5 Then
                    TftpStatus = "TFTP error " & p(3) & ": " & Encoding.ASCII.GetString(p, 4, p.Length - 4).TrimEnd(ChrW(0))
                    Return Nothing
                End If
                If p(1) <> 3 Then Continue Do
                tries = 0
                last = {0, 4, p(2), p(3)} : dest = from
                If p(2) * 256 + p(3) = block Mod 65536 Then
                    file.Write(p, 4, p.Length - 4)
                    block += 1
                    If p.Length < 516 Then
                        u.Send(last, last.Length, dest)
                        TftpStatus = "TFTP: received " & name & ", " & file.Length & " bytes"
                        FactoryDefaults()
                        Return file.ToArray
                    End If
                End If
            Loop
        End Using
    End Function
#End Region

    ''' <summary>
    ''' Starts the module at args(0) (127.0.0.1 by default), a PROFINET one when args(1) is -P; each
    ''' line on standard input cycles its power.
    ''' </summary>
    Public Shared Sub Main(ByVal args As String())
        Dim m As New ModuleStandIn
        m.Profinet = args.Length > 1 AndAlso args(1) = "-P"
        m.Start(If(args.Length > 0, args(0), "127.0.0.1"))
        Console.WriteLine("Module stand-in on " & m.address.ToString & ": TCP 502, TCP 503, UDP 503. A line on standard input cycles its power.")
        Do
            If Console.ReadLine() Is Nothing Then Thread.Sleep(Timeout.Infinite)
            m.PowerCycle().Wait()
            Console.WriteLine(m.TftpStatus)
        Loop
    End Sub
End Class
