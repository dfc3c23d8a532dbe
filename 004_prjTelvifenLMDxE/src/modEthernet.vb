' Holds shared settings, lookup tables and XML text fragments, plus ClientSocket, a component that
' exchanges data with a remote endpoint over TCP, UDP broadcast, connectionless UDP, or a request
' read on the TFTP port followed by replies. Callers first give the component a local endpoint
' with Bind and set SynchronizingObject. They then pick one transport: Connect for TCP, Broadcast
' or Connectionless_send for datagrams, or ListenUDP with Send_UDP replies. Socket-based receives
' all complete in one callback, which uses the shared currentAynchResult to tell which socket
' finished, while the UdpClient path runs on its own thread. Every payload reaches the owner's
' thread through ISynchronizeInvoke.Invoke as the Receive event, and module fields such as
' netRemoteIP, l_LocEPxfer, r_RemEPxfer and blnDynamicLocalPort are shared between the component
' and its callers.
Imports System.Threading
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.ComponentModel


Module modEthernet

    Public Const TABMANUAL_IDX As Integer = 0
    Public Const TABPNIO_IDX As Integer = 5
    Public Const TABTEST_IDX As Integer = 6
    Public Const TABSEM_IDX As Integer = 1
    Public Const TABMODBUS_IDX As Integer = 2
    Public Const TABCFG_IDX As Integer = 3
    Public Const TABEIP_IDX As Integer = 4
    ''' <summary>
    ''' Size in bytes of every receive buffer ClientSocket posts, so a single completed socket read
    ''' never hands more than this many bytes to the Receive event.
    ''' </summary>
    Public Const MAX_RECVBUF As Integer = 1024

    Public dblBeginTime As Double
    Public dblEndTime As Double
    Public CmdLine As String

    Public blnFACTORY As Boolean = False
    Public blnUGinProc As Boolean = False
    Public blnByteBnage As Boolean = False
    Public blnPROFIenb As Boolean = False

    Public blnZENNENIXadded As Boolean = False

    Public lngRcvPktCnt As Long = 0
    Public lngTxPktCnt As Long = 0
    Public strDownloadFile As String = ""
    Public strInstDir As String

    Public strTftpd_path As String = ""
    Public strTftpd_file As String = ""
    Public blnFreshConn As Boolean = True
    ''' <summary>
    ''' Used to build r_SenderEP in ListenUDP and Connectionless_Resp, so it must be set before
    ''' either runs; while it is Nothing the IPEndPoint constructor throws there and the error goes
    ''' to a message box.
    ''' </summary>
    Public netRemoteIP As System.Net.IPAddress = Nothing
    Public netRemotePort As Integer
    Public netRemoteTFTPport As Integer

    ' TFTP products.
    Public Const TFTP_PORT As Integer = 69 '' 69 is tftp port,41000 not used
    ''' <summary>
    ''' Send_UDP binds to this port, and Receive_UDP's later passes use it, whenever
    ''' blnDynamicLocalPort is False.
    ''' </summary>
    Public Const TFTP_DATA_PORT As Integer = 504     '' beginning tx dat port, ignored by server
    ''' <summary>
    ''' The values 1 to 5 are the standard TFTP opcodes, and the error text below lists the standard
    ''' TFTP error codes 0 to 7.
    ''' </summary>
    Public Const TFTP_RRQ As Integer = 1
    Public Const TFTP_WRQ As Integer = 2
    Public Const TFTP_DATA As Integer = 3
    Public Const TFTP_ACK As Integer = 4
    Public Const TFTP_ERR As Integer = 5
    ''' <summary>
    ''' One line per error code, joined with CR LF so the whole text can be shown at once.
    ''' </summary>
    Public Const STR_ERR_CODES As String = "0-    Not defined, see error message (if any)." & vbCrLf & _
            "1-    File not found." & vbCrLf & _
            "2-    Access violation." & vbCrLf & _
            "3-    Disk full or allocation exceeded." & vbCrLf & _
            "4-    Illegal TFTP operation." & vbCrLf & _
            "5-    Unknown transfer ID." & vbCrLf & _
            "6-    File already exists." & vbCrLf & _
            "7-    No such user."
    ''' <summary>
    ''' Parameter type codes numbered 0 to 6; uiPNIOdataTyp below lists codes 1 to 6 in this same
    ''' order.
    ''' </summary>
    Public Const P_NULL As Integer = 0
    Public Const P_U32 As Integer = 1
    Public Const P_I32 As Integer = 2
    Public Const P_U16 As Integer = 3
    Public Const P_TOGGLE As Integer = 4
    Public Const P_STRING As Integer = 5
    Public Const P_FIXED As Integer = 6          ' new fixed point parameter
    Public strTFTPfileName As String = ""
    Public strStringHoldingREG1 As String         ' COM1 string
    ''' <summary>
    ''' Only its Address is read: Send_UDP binds each transfer client to it, so it must be set
    ''' before Send_UDP, which otherwise fails and returns 0.
    ''' </summary>
    Public l_LocEPxfer As IPEndPoint
    ''' <summary>
    ''' Written by Receive_UDP after every datagram from r_SenderEP, which UdpClient.Receive fills
    ''' only on the port 69 pass, so during later transfers it keeps whatever r_SenderEP last held,
    ''' normally the port 69 requester.
    ''' </summary>
    Public r_RemEPxfer As IPEndPoint
    Public t_temp1
    Public t_temp2
    ''' <summary>
    ''' Set True by Send_UDP after its client binds and connects, before the send itself, and never
    ''' set back to False in this module.
    ''' </summary>
    Public UDP_Connected As Boolean = False

    ''' <summary>
    ''' False pins the transfer socket to TFTP_DATA_PORT; True makes Send_UDP bind port 0 so the
    ''' system picks a free port, which Send_UDP stores in iLocalTXport for Receive_UDP.
    ''' </summary>
    Public blnDynamicLocalPort As Boolean = False

    Public strUpgd_File As String = ""
    Public strUpgFileDir As String = ""


    Public strUpgrd_SafeFile As String = "*.SEM"


    ' PROFINET tables - 09 Jan 2014
    Public strBITary100() As String = {"DE", "EE", "EF", "I1", "I2", "I3", "I4", "I6", "JE", _
            "LR", "MP", "MV", "PM", "SM", "ST", "TD", "VC"}
    ''' <summary>
    ''' Codes with one letter are padded with a leading space (" A", " D", " P", " V"), so a code
    ''' matches only in its two-character padded form; one code may sit in several tables, e.g. "AS"
    ''' is in both U8 sets.
    ''' </summary>
    Public strU8ary100() As String = {"AS", "CB", "CW", "D1", "D2", "D3", "D4", _
            "FC", "FM", "HC", "IN", "LM", "OF", "OT", "RC", "TE", "TQ", "WT"}
    Public strI32ary100() As String = {" A", "AF", "C1", "C2", " D", "D5", "DB", "ER", _
            "HT", "I5", "LD", "LG", "LL", "LT", "MF", "MS", "MT", " P", "PC", "R1", "R2", _
            "R3", "R4", "SF", "TS", " V", "VF", "VI", "VM"}
    Public strU8ary112() As String = {"AS", "CB", "CF", "CW", "D1", "D2", "D3", "D4", "DE", _
            "EE", "EF", "FC", "FM", "HC", "JE", "LM", "O1", "O2", "O3", "OT", "PM", "RC", _
            "SM", "TD", "TE", "TQ", "WT"}
    Public strI32ary112() As String = {" A", "AO", "C1", "C2", " D", "D5", "DB", "ER", _
            "HT", "LD", "LG", "LT", "MA", "MF", "MR", "MS", "MT", " P", "R1", "R2", "R3", _
            "R4", "SF", "SL", "TS", "VF", "VI", "VM"}
    ''' <summary>
    ''' The leg tables are separate lists with their own members: "BY" and "CM" appear here but not
    ''' in strBITary100, while "MP" is only in strBITary100.
    ''' </summary>
    Public strBITary100leg() As String = {"BY", "CM", "DE", "EE", "EF", "I1", "I2", "I3", "I4", "I6", _
        "JE", "LR", "MV", "PM", "SM", "ST", "TD", "VC"}
    Public strU8ary100leg() As String = {"AF", "AS", "CB", "CC", "CW", "D1", "D2", "D3", "D4", _
            "D5", "FC", "FM", "HC", "IL", "IN", "LM", "OL", "OT", "RC", "TE", "TQ", "WT"}
    Public strI32ary100leg() As String = {" A", "C1", "C2", "CT", " D", "DB", "EL", "ER", "HT", "I5", _
            "IT", "LD", "LG", "LL", "LT", "MF", "MS", "MT", " P", "PC", "R1", "R2", "R3", _
            "R4", "SF", "SS", "TS", " V", "VI", "VM"}
    Public strU8ary112leg() As String = {"AS", "CB", "CC", "CM", "CW", "D1", "D2", "D3", "D4", _
            "D5", "DE", "EE", "EF", "FC", "FM", "HC", "JE", "LM", "OL", "OT", "PM", "RC", _
            "SM", "TD", "TE", "TQ", "WT"}
    Public strI32ary112leg() As String = {" A", "AO", "C1", "C2", "CT", " D", "DB", "EL", "ER", "HT", _
            "LD", "LG", "LT", "MA", "MF", "MR", "MS", "MT", " P", "R1", "R2", "R3", "R4", _
            "SF", "SL", "SS", "TS", "VI", "VM"}
    ''' <summary>
    ''' Holds codes 1 to 6 from the P_ constants in order, then 7 and 8, which have no named
    ''' constant; P_NULL is left out, so index i holds code i+1 for the first six entries.
    ''' </summary>
    Public uiPNIOdataTyp() As UShort = {P_U32, P_I32, P_U16, P_TOGGLE, P_STRING, P_FIXED, 7, 8}
    Public strU32olst() As String = {" A", "AO", " D", "LD", "LG", "LT", "MF", "MU", "TS", "VI", "VM"}
    Public strI32olst() As String = {"C1", "C2", "LL", "MA", "MR", " P", "R1", "R2", "R3", "R4", "SL"}
    Public strU16olst() As String = {"D5", "DB", "ER", "HT", "MS", "MT", "SF", "VF"}
    ''' <summary>
    ''' Starts with "null", so the first real code is at index 1; strU8ilst and strIOdataDef use the
    ''' same layout.
    ''' </summary>
    Public strU8olst() As String = {"null", "AS", "CB", "CF", "CW", "D1", "D2", "D3", "D4", _
            "DE", "EE", "FC", "FM", "HC", "HI", "HM", "JE", "LM", "O1", "O2", "O3", "OT", _
            "PM", "RC", "SM", "ST", "TD", "TE", "TQ", "WT"}
    Public strU32ilst() As String = {" A", "AO", " D", "LD", "LG", "LT", "MF", "MU", "TS", "VI", "VM"}
    Public strI32ilst() As String = {"C1", "C2", "LL", " P", "PC", "R1", "R2", "R3", "R4", " V"}
    Public strU16ilst() As String = {"AF", "D5", "DB", "EL", "ER", "HT", "I5", "MS", "MT", "SF", "VF"}
    Public strU8ilst() As String = {"null", "AS", "CB", "CW", "D1", "D2", "D3", "D4", "DE", "EE", "FC", _
            "FM", "HC", "I1", "I2", "I3", "I4", "I6", "IN", "JE", "LM", "LR", "MP", "MV", _
            "PM", "RC", "SM", "ST", "TD", "TE", "TQ", "VC", "WT"}
    ''' <summary>
    ''' Besides codes this holds labels such as "Reg. 9" and "0x1B", and entries repeat (" A", " D",
    ''' "TS" and "VI" twice, "VM" three times), so Array.IndexOf on a code returns only its first
    ''' position.
    ''' </summary>
    Public strIOdataDef() As String = {"null", " A", " D", "TS", "VI", "VM", "C1", "C2", "HT", "MA", _
            "MR", "SL", " P", "MT", "MS", "ER", "AO", "AS", "HC", "OT", "RC", "TQ", "HM", _
            "HI", "DE", "EE", "TD", "0x1B", "CF", "Reg. 9", "Reg.10", "Reg.11", "OS", "MU", "Reg1-8", "Reg 9-16", "Reg 17-24", _
            "VM", "IS", " A", " D", "TS", "VI", "VM", "C1", "C2", "LL", " V", _
            "PC", "MS", " P", "AO", "AF", "ER", "I5", "AS", "HC", "IN", "RC", _
            "TQ", "OF", "TE", "DE", "EE", "TD", "MV", "MP", "VC", "ST", "LR", "IT", "MU", "SN"}

    ''' <summary>
    ''' The O2T strings are pieces of one XML text meant to be joined in order: strO2Tdata1 and
    ''' strO2Tdata2 end in a space so the next attribute follows, and strO2Tdata4 to 6 open elements
    ''' without closing them.
    ''' </summary>
    Public strO2Tdata0 As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & " standalone=" & Chr(34) & "yes" & Chr(34) & "?>"
    Public strO2Tdata1 As String = "<RSLogix5000Content SchemaRevision=" & Chr(34) & "1.0" & Chr(34) & " SoftwareRevision=" & Chr(34) & "17.00" & Chr(34) & " TargetName=" & Chr(34) & "CyriRio_Outputs_O2T" & Chr(34) & " "
    Public strO2Tdata2 As String = "TargetType=" & Chr(34) & "DataType" & Chr(34) & " ContainsContext=" & Chr(34) & "true" & Chr(34) & " Owner=" & Chr(34) & "Example Motion" & Chr(34) & " "
    Public strO2Tdata3 As String = " ExportOptions=" & Chr(34) & "References DecoratedData Context Dependencies AllProjDocTrans" & Chr(34) & ">"
    Public strO2Tdata4 As String = "<Controller Use=" & Chr(34) & "Context" & Chr(34) & " Name=" & Chr(34) & "Doc_Test_1" & Chr(34) & ">"     ' use context
    Public strO2Tdata5 As String = "<DataTypes Use=" & Chr(34) & "Context" & Chr(34) & ">"
    Public strO2Tdata6 As String = "<DataType Use=" & Chr(34) & "Target" & Chr(34) & " Name=" & Chr(34) & "CyriRio_Outputs_O2T" & Chr(34) & _
        " Family=" & Chr(34) & "NoFamily" & Chr(34) & " Class=" & Chr(34) & "User" & Chr(34) & ">"
    ''' <summary>
    ''' strO2Tdata7 and 8 start with an attribute and end in "/&gt;", so each completes an element
    ''' whose opening and name must come before it, one per DINT or SINT member.
    ''' </summary>
    Public strO2Tdata7 As String = " DataType=" & Chr(34) & "DINT" & Chr(34) & " Dimension=" & Chr(34) & "0" & Chr(34) & " Radix=" & Chr(34) & "Decimal" & Chr(34) & " Hidden=" & Chr(34) & "false" & Chr(34) & "/>"
    Public strO2Tdata8 As String = " DataType=" & Chr(34) & "SINT" & Chr(34) & " Dimension=" & Chr(34) & "0" & Chr(34) & " Radix=" & Chr(34) & "Decimal" & Chr(34) & " Hidden=" & Chr(34) & "false" & Chr(34) & "/>"

    ''' <summary>
    ''' Same layout as the O2T strings, differing in the target and data type name, plus strT2Odata9
    ''' for BIT members.
    ''' </summary>
    Public strT2Odata0 As String = "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "UTF-8" & Chr(34) & " standalone=" & Chr(34) & "yes" & Chr(34) & "?>"
    Public strT2Odata1 As String = "<RSLogix5000Content SchemaRevision=" & Chr(34) & "1.0" & Chr(34) & " SoftwareRevision=" & Chr(34) & "17.00" & Chr(34) & " TargetName=" & Chr(34) & "CyriRio_Inputs_T2O" & Chr(34) & " "
    Public strT2Odata2 As String = "TargetType=" & Chr(34) & "DataType" & Chr(34) & " ContainsContext=" & Chr(34) & "true" & Chr(34) & " Owner=" & Chr(34) & "Example Motion" & Chr(34) & " "
    Public strT2Odata3 As String = " ExportOptions=" & Chr(34) & "References DecoratedData Context Dependencies AllProjDocTrans" & Chr(34) & ">"
    Public strT2Odata4 As String = "<Controller Use=" & Chr(34) & "Context" & Chr(34) & " Name=" & Chr(34) & "Doc_Test_1" & Chr(34) & ">"     ' use context
    Public strT2Odata5 As String = "<DataTypes Use=" & Chr(34) & "Context" & Chr(34) & ">"
    Public strT2Odata6 As String = "<DataType Use=" & Chr(34) & "Target" & Chr(34) & " Name=" & Chr(34) & "CyriRio_Inputs_T2O" & Chr(34) & _
        " Family=" & Chr(34) & "NoFamily" & Chr(34) & " Class=" & Chr(34) & "User" & Chr(34) & ">"
    Public strT2Odata7 As String = " DataType=" & Chr(34) & "DINT" & Chr(34) & " Dimension=" & Chr(34) & "0" & Chr(34) & " Radix=" & Chr(34) & "Decimal" & Chr(34) & " Hidden=" & Chr(34) & "false" & Chr(34) & "/>"
    Public strT2Odata8 As String = " DataType=" & Chr(34) & "SINT" & Chr(34) & " Dimension=" & Chr(34) & "0" & Chr(34) & " Radix=" & Chr(34) & "Decimal" & Chr(34) & " Hidden=" & Chr(34) & "false" & Chr(34) & "/>"
    ''' <summary>
    ''' Ends at BitNumber= with no value, so the quoted bit number and the closing "/&gt;" must be
    ''' appended after it.
    ''' </summary>
    Public strT2Odata9 As String = " DataType=" & Chr(34) & "BIT" & Chr(34) & " Dimension=" & Chr(34) & "0" & Chr(34) & " Radix=" & Chr(34) & "Decimal" & Chr(34) & " Hidden=" & Chr(34) & "false" & Chr(34) & " Target=" & Chr(34) & "ZZZZZZZZZZMDrive0" & Chr(34) & " BitNumber="


    ''' <summary>
    ''' Wraps three sockets and two UdpClients behind one Receive event and one Connected event.
    ''' Connect, Broadcast and Connectionless_send each close the datagram sockets their mode does
    ''' not use, so the callback can tell completions apart by which sockets still exist.
    ''' </summary>
    Public Class ClientSocket
    Inherits Component
        Public Event Receive(ByVal receiveData As Byte())
        Public Event Connected(ByVal connected As Boolean, ByVal sock As Socket)

        ''' <summary>
        ''' Sock1 is the TCP connection, Sock_Broadcast the broadcast socket and Sock_UDP the
        ''' connectionless one; the callback checks which of them is not Nothing to decide how to
        ''' end a completion.
        ''' </summary>
        Private Sock1, Sock_Broadcast, Sock_UDP As Socket
        Private l_LocalEP As IPEndPoint
        Private r_SenderEP As IPEndPoint
        ''' <summary>
        ''' Every event raised from a socket callback or the receive thread goes through
        ''' syncObject.Invoke; while it is Nothing those calls throw into a message box and the
        ''' received data is lost.
        ''' </summary>
        Private syncObject As ComponentModel.ISynchronizeInvoke = Nothing
        ''' <summary>
        ''' Shared, so one lock covers every ClientSocket instance; it orders posting a receive
        ''' against recording currentAynchResult, and Disconnect closing Sock1 against IsConnected
        ''' reading it.
        ''' </summary>
        Private Shared _socketSyncObj As New ArrayList()


        ''' <summary>
        ''' True from ListenUDP until Receive_UDP reads the first datagram on port 69; it selects
        ''' which client Receive_UDP reads from.
        ''' </summary>
        Public blnPort69waiting As Boolean = False

        ''' <summary>
        ''' Result of the latest broadcast or connectionless BeginReceive; TCP receives are never
        ''' stored here, which is how the callback recognises them.
        ''' </summary>
        Private currentAynchResult As IAsyncResult
        Private udpTx As New System.Net.Sockets.UdpClient
        ''' <summary>
        ''' udpRx is replaced by a port 69 client in ListenUDP, and udpRX2 by each client Send_UDP
        ''' creates; Receive_UDP's later passes read from whatever udpRX2 holds.
        ''' </summary>
        Private udpRx As New UdpClient, udpRX2 As New UdpClient, udpCl As UdpClient
        Private ThreadReceive As System.Threading.Thread
        ''' <summary>
        ''' Local port of the last Send_UDP client, read back from the socket so it is the real port
        ''' even when port 0 was requested.
        ''' </summary>
        Private iLocalTXport As Integer = 0

        ''' <summary>
        ''' The IsConnected call inside the lock re-enters the same Monitor on this thread, so it
        ''' does not block; with Sock1 cleared it returns False, so Connected(False, Nothing) is
        ''' raised on the caller's thread while the lock is held. A socket the peer already closed
        ''' fails the first check, so it is not shut down here and no event is raised.
        ''' </summary>
        Public Sub Disconnect()
            Try
                If IsConnected() Then
                    SyncLock _socketSyncObj
                        Sock1.Shutdown(SocketShutdown.Both)
                        Sock1.Close()
                        Sock1 = Nothing
                        If (Not IsConnected()) Then RaiseEvent Connected(False, Sock1)
                    End SyncLock
                End If
            Catch ex As Exception
                MsgBox(ex.ToString, MsgBoxStyle.Critical, "Socket couldn't close, <THREAD>")
            End Try
        End Sub

        ''' <summary>
        ''' When the link is down the data is not sent and Connected(False, Sock1) is raised on the
        ''' caller's thread instead. Otherwise a blocking send runs under the shared lock, so it
        ''' cannot overlap Disconnect closing Sock1. No Try surrounds it, so a socket error reaches
        ''' the caller.
        ''' </summary>
        Public Sub Send(ByVal data As Byte())
            If Not IsConnected() Then
                RaiseEvent Connected(False, Sock1)
            Else
                SyncLock _socketSyncObj
                    Sock1.Send(data, data.Length, SocketFlags.None)
                End SyncLock
            End If
        End Sub

        ''' <summary>
        ''' Only stores the endpoint; Connect, Broadcast, Connectionless_send and
        ''' Connectionless_Resp bind each new socket to it, so this must be called before any of
        ''' them.
        ''' </summary>
        Public Sub Bind(ByVal l_EP As IPEndPoint)
            l_LocalEP = l_EP
        End Sub

        ''' <summary>
        ''' Sends the fixed text once from a broadcast-enabled socket and posts one receive; the
        ''' callback raises the first non-empty reply as Receive and then closes Sock_Broadcast, so
        ''' replies from further responders are not read.
        ''' </summary>
        Public Sub Broadcast(ByVal r_EP As IPEndPoint)
            Dim strdiscov As String = "SEMUSA6102"
            Dim mycmd_UDP(9) As Byte
            Dim Ucoder As New UTF8Encoding

            Try
                ' Sock_UDP is closed first so the callback's connectionless branch, which tests
                ' Sock_UDP for Nothing, stops claiming completions.
                If Sock_UDP Is Nothing Then
                Else
                    Sock_UDP.Shutdown(SocketShutdown.Both)
                    Sock_UDP.Close()
                    Sock_UDP = Nothing
                End If

                ' The ten ASCII characters become ten bytes, and the returned array replaces the
                ' preallocated one.
                mycmd_UDP = Ucoder.GetBytes(strdiscov)

                If Sock_Broadcast IsNot Nothing Then
                    Sock_Broadcast.Close()
                    Sock_Broadcast = Nothing
                End If

                Sock_Broadcast = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                Sock_Broadcast.EnableBroadcast = True
                ' Binding to l_LocalEP fixes the source address and port the reply returns to; a
                ' Nothing endpoint or a port held by another socket makes Bind throw into the
                ' message box.
                Sock_Broadcast.Bind(l_LocalEP)

                Sock_Broadcast.SendTo(mycmd_UDP, SocketFlags.None, r_EP)

                Dim Sock_data(MAX_RECVBUF - 1) As Byte
                SyncLock _socketSyncObj
                    currentAynchResult = Sock_Broadcast.BeginReceive(Sock_data, 0, Sock_data.Length, SocketFlags.None, New AsyncCallback(AddressOf AxWinsock1_DataArrival), Sock_data)    '<====
                End SyncLock
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

        End Sub

        ''' <summary>
        ''' Answers the peer from the existing Sock_UDP, then swaps in a new socket on the same
        ''' local endpoint and posts a receive on it. Sock_UDP must already exist, as after
        ''' Connectionless_send; otherwise SendTo fails on Nothing and nothing is sent.
        ''' </summary>
        Public Sub Connectionless_Resp(ByVal r_EP As IPEndPoint, ByVal data As Byte())
            Dim Sock_data(MAX_RECVBUF - 1) As Byte

            Try
                Sock_UDP.SendTo(data, SocketFlags.None, r_EP)   'transmit response
                ' Disposing before the new socket binds frees the local port, so Bind on the same
                ' l_LocalEP can succeed.
                Sock_UDP.Dispose()
                Sock_UDP = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                Sock_UDP.Bind(l_LocalEP)

                r_SenderEP = New IPEndPoint(netRemoteIP, 0)

                currentAynchResult = Sock_UDP.BeginReceive(Sock_data, 0, Sock_data.Length, SocketFlags.None, New AsyncCallback(AddressOf AxWinsock1_DataArrival), Sock_data)

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

        End Sub

        ''' <summary>
        ''' Closes any UDP and broadcast sockets, opens a new UDP socket on l_LocalEP, sends the
        ''' datagram and posts one receive; after each reply the callback posts another receive on
        ''' Sock_UDP, so replies keep arriving.
        ''' </summary>
        Public Sub Connectionless_send(ByVal r_EP As IPEndPoint, ByVal data As Byte())
            Dim Sock_data(MAX_RECVBUF - 1) As Byte

            Try
                If Sock_UDP Is Nothing Then
                Else
                    Sock_UDP.Close()
                    Sock_UDP = Nothing
                End If

                If Sock_Broadcast Is Nothing Then
                Else
                    Sock_Broadcast.Shutdown(SocketShutdown.Both)
                    Sock_Broadcast.Close()
                    Sock_Broadcast = Nothing
                End If

                Sock_UDP = New Socket(AddressFamily.InterNetwork, SocketType.Dgram, ProtocolType.Udp)
                Sock_UDP.Bind(l_LocalEP)

                SyncLock _socketSyncObj
                    ' SendTo sits inside the lock as well, so a quick reply cannot be handled
                    ' before the receive below is recorded in currentAynchResult.
                    Sock_UDP.SendTo(data, SocketFlags.None, r_EP)  ' GOES OUT

                    currentAynchResult = Sock_UDP.BeginReceive(Sock_data, 0, Sock_data.Length, SocketFlags.None, New AsyncCallback(AddressOf AxWinsock1_DataArrival), Sock_data)    '<====
                End SyncLock

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

        End Sub

        ''' <summary>
        ''' Opens a UdpClient on port 69 on every local address and starts Receive_UDP on a new
        ''' thread, which blocks there for one datagram. If the port is already taken the
        ''' constructor throws, no thread starts and blnPort69waiting stays True.
        ''' </summary>
        Public Sub ListenUDP()
            Dim Sock_data(MAX_RECVBUF - 1) As Byte

            Try
                blnPort69waiting = True
                udpRx = New System.Net.Sockets.UdpClient(TFTP_PORT)
                r_SenderEP = New IPEndPoint(netRemoteIP, 0)   '  for receive, addr. is irrelevant

                ThreadReceive = New System.Threading.Thread(AddressOf Receive_UDP)
                ThreadReceive.Start()

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

        End Sub

        ''' <summary>
        ''' True starts ThreadReceive, which must be a thread that has not run yet; False aborts the
        ''' current receive thread, whose ThreadAbortException handler exits without starting a new
        ''' one.
        ''' </summary>
        Public Sub ThreadUDPstat(ByVal blnStrt As Boolean)

            Try
                If blnStrt Then
                    ThreadReceive.Start()
                Else
                    ThreadReceive.Abort()
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Runs on ThreadReceive and reads one datagram per pass, blocking: from udpRx on port 69
        ''' the first time, afterwards from udpRX2, the client of the latest Send_UDP. Each client
        ''' is closed right after its datagram and before the data is raised, so a handler that
        ''' replies through Send_UDP can bind TFTP_DATA_PORT again. Invoke waits for the handler, so
        ''' the restart check below already sees any client its reply created.
        ''' </summary>
        Private Sub Receive_UDP()
            Dim LocalPort As Integer
            Dim Sock_data() As Byte
            Dim rxClosed As UdpClient = Nothing

            Try

                If blnPort69waiting Then

                    ' Receive fills r_SenderEP with the sender's address and port, replacing the
                    ' port 0 placeholder built in ListenUDP.
                    Sock_data = udpRx.Receive(r_SenderEP)
                    blnPort69waiting = False
                    udpRx.Close()
                    ' udpRX2 can't receive yet; only a Send_UDP reply gives a fresh one.
                    rxClosed = udpRX2
                Else
                    If Not blnDynamicLocalPort Then
                        LocalPort = TFTP_DATA_PORT
                    Else
                        LocalPort = iLocalTXport
                    End If

                    ' locIP only receives output: Receive overwrites it with the sender's
                    ' endpoint, and the datagram comes from whatever udpRX2 is bound and connected
                    ' to, not from this address.
                    Dim locIP As IPEndPoint = New IPEndPoint(IPAddress.Parse("192.168.33.1"), LocalPort)

                    Sock_data = udpRX2.Receive(locIP)
                    udpRX2.Close()        ' try this
                    rxClosed = udpRX2

                    LocalPort = 0
                End If

                'r_SenderEP is where we sent the data
                r_RemEPxfer = r_SenderEP

                ' UdpClient.Receive returns an array sized to the datagram, so Length is the
                ' received byte count; an empty datagram raises nothing but still reaches the
                ' restart check.
                Dim bRec As Integer = Sock_data.Length  ' this should be assigned NumOrBytes rx'd
                If bRec > 0 Then
                    Dim C_RaiseEvent As New RaiseReceiveEvent(AddressOf OnReceive)    '<===
                    Dim cArgs(0) As Object
                    cArgs(0) = Sock_data
                    ' Invoke runs OnReceive on syncObject's thread and blocks this thread until
                    ' the Receive handlers return.
                    syncObject.Invoke(C_RaiseEvent, cArgs)
                End If

            Catch threadEx As ThreadAbortException
                ' An abort from ThreadUDPstat ends the thread here and skips the restart below.
                Exit Sub
            Catch ex As Exception
                MsgBox(ex.ToString)

            End Try

            ' A new receive thread is started after each datagram and after each error, unless
            ' udpRX2 is still the client this pass began with and no fresh one came from Send_UDP.
            If rxClosed IsNot Nothing AndAlso rxClosed Is udpRX2 Then Exit Sub
            Try
                'reset receive thread
                ThreadReceive = New System.Threading.Thread(AddressOf Receive_UDP)
                ThreadReceive.Start()
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        End Sub

        ''' <summary>
        ''' Binds a new UdpClient to l_LocEPxfer's address on TFTP_DATA_PORT, or on a system-chosen
        ''' port when blnDynamicLocalPort is True, connects it to r_EP and sends the data once.
        ''' Returns the bytes sent, or 0 when any step throws.
        ''' </summary>
        Public Function Send_UDP(ByVal r_EP As IPEndPoint, ByVal data As Byte()) As Integer
            Dim NumSent As Integer = 0
            Dim LocalPort As Integer

            Try

                If Not blnDynamicLocalPort Then
                    LocalPort = TFTP_DATA_PORT
                Else
                    LocalPort = 0                  ' try anything ???
                End If

                Dim locIP As New IPEndPoint(l_LocEPxfer.Address, LocalPort)
                Dim cl As New UdpClient(locIP)
                ' Connect sets the default destination and makes the socket accept datagrams from
                ' r_EP only, so replies from other endpoints never reach udpRX2.
                cl.Connect(r_EP)
                Dim LclEP As IPEndPoint = cl.Client.LocalEndPoint
                ' Reading LocalEndPoint after the bind gives the real port: TFTP_DATA_PORT in
                ' fixed mode, the system-assigned port when port 0 was requested.
                iLocalTXport = LclEP.Port
                UDP_Connected = True
                NumSent = cl.Send(data, data.Length)

                ' Stored only after a successful send, so Receive_UDP's next pass reads the reply
                ' on this same port; on failure udpRX2 keeps the previous client, which
                ' Receive_UDP already closed, and its restart check then ends the thread.
                udpRX2 = cl

            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

            Return NumSent

        End Function

        ''' <summary>
        ''' Opens a TCP socket bound to l_LocalEP and connects synchronously, raising
        ''' Connected(True) on the caller's thread. The first receive is posted even when connecting
        ''' failed; BeginReceive then throws, and Connected(False) follows if IsConnected reports
        ''' the link down.
        ''' </summary>
        Public Sub Connect(ByVal endPoint As IPEndPoint)
            Try
                If Sock_UDP Is Nothing Then
                Else
                    Sock_UDP.Shutdown(SocketShutdown.Both)
                    Sock_UDP.Close()
                    Sock_UDP = Nothing
                End If

                If Sock_Broadcast Is Nothing Then
                Else
                    Sock_Broadcast.Shutdown(SocketShutdown.Both)
                    Sock_Broadcast.Close()
                    Sock_Broadcast = Nothing
                End If
                Sock1 = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
                Sock1.Bind(l_LocalEP)
                Sock1.Connect(endPoint)
                If IsConnected() Then RaiseEvent Connected(True, Sock1)
            Catch ex As Exception
                MsgBox(ex.ToString())
            End Try
            Dim data As Byte() = New Byte(MAX_RECVBUF - 1) {}
            Try
                ' The result is not stored in currentAynchResult, which is how the callback
                ' recognises this receive as TCP.
                Sock1.BeginReceive(data, 0, data.Length, SocketFlags.None, New AsyncCallback(AddressOf AxWinsock1_DataArrival), data)      '=====>
            Catch ex As Exception
                MsgBox(ex.ToString())
                If Not IsConnected() Then RaiseEvent Connected(False, Sock1)
            End Try
        End Sub

        ''' <summary>
        ''' Poll with a one-microsecond timeout reports readable when data waits or the peer has
        ''' closed; readable with nothing available means closed. E.g. after the peer closes, Poll
        ''' True and Available 0 give False; with 12 bytes queued, True and 12 give True; an idle
        ''' link gives Poll False and so True.
        ''' </summary>
        Public Function IsConnected() As Boolean
            Dim blockingState As Boolean, AvailData As Integer
            ' Sock1 is tested under the lock that Disconnect holds while it closes and clears it.
            SyncLock _socketSyncObj
                If Sock1 Is Nothing Then Return False
                blockingState = Sock1.Poll(1, SelectMode.SelectRead)
                AvailData = Sock1.Available
            End SyncLock
            If (blockingState And AvailData = 0) Then
                Return False
            Else
                Return True
            End If

        End Function

        ''' <summary>
        ''' Shared completion callback for the TCP, broadcast and connectionless receives. When a
        ''' broadcast or UDP socket exists, a completion whose result is not currentAynchResult is
        ''' dropped without raising anything, and that includes a TCP completion.
        ''' currentAynchResult is never a TCP receive's, so a completion that carries it is not
        ''' ended on the TCP socket.
        ''' </summary>
        Private Sub AxWinsock1_DataArrival(ByVal arResult As IAsyncResult)
            ' While blnUGinProc is set a completion is neither ended nor reposted, so that
            ' socket's receive chain stops and its data is dropped until a new receive is posted
            ' elsewhere.
            If blnUGinProc Then
                Exit Sub
            End If

            Dim bRec As Integer = 0, StrRx As String = "", IP1 As Integer = 0

            ' AsyncState is the buffer the poster passed in, so data is the array the bytes were
            ' written into.
            Dim data As Byte() = CType(arResult.AsyncState, Byte())
            Dim isBroadcast As Boolean = False
            Dim isConnectionless As Boolean = False

            Try
                ' A reply already waiting completes at once, so this waits until the receive's
                ' poster, which holds the lock, has recorded it in currentAynchResult.
                SyncLock _socketSyncObj
                End SyncLock
                If (Sock1 Is Nothing) Then
                ElseIf arResult IsNot currentAynchResult Then
                    Try
                        ' Errors are swallowed and leave bRec at 0, so the completion is later
                        ' treated like an empty read.
                        bRec = Sock1.EndReceive(arResult)
                    Catch ex As Exception
                    End Try
                End If

                If (Sock_Broadcast Is Nothing) Then
                Else
                    If arResult Is currentAynchResult Then
                        Try
                            bRec = Sock_Broadcast.EndReceive(arResult)
                        Catch ex As Exception
                        End Try
                        isBroadcast = True
                    Else
                        Exit Sub
                    End If
                End If

                If (Sock_UDP Is Nothing) Then
                Else
                    If arResult Is currentAynchResult Then
                        Try
                            bRec = Sock_UDP.EndReceive(arResult)
                        Catch ex As SocketException
                            data = New Byte(MAX_RECVBUF - 1) {}
                            SyncLock _socketSyncObj
                                currentAynchResult = Sock_UDP.BeginReceive(data, 0, data.Length, SocketFlags.None, New AsyncCallback(AddressOf AxWinsock1_DataArrival), data)
                            End SyncLock
                            Exit Sub
                        Catch ex As Exception
                        End Try
                        isConnectionless = True
                    Else
                        Exit Sub
                    End If
                End If

                If bRec > 0 Then
                    ' Trims the buffer to what arrived, e.g. a 37-byte reply leaves data with 37
                    ' elements, so handlers see only real bytes.
                    ReDim Preserve data(bRec - 1)

                    Dim C_RaiseEvent As New RaiseReceiveEvent(AddressOf OnReceive)    '<===
                    Dim cArgs(0) As Object
                    cArgs(0) = data
                    ' Invoke blocks this callback thread until the Receive handlers finish on
                    ' syncObject's thread, so the cleanup below runs after them.
                    syncObject.Invoke(C_RaiseEvent, cArgs)
                    If isBroadcast Then
                        isBroadcast = False
                        ' Only the first non-empty broadcast reply is delivered; with
                        ' Sock_Broadcast cleared, later completions skip the broadcast branch.
                        Sock_Broadcast.Shutdown(SocketShutdown.Both)
                        Sock_Broadcast.Close()
                        Sock_Broadcast = Nothing
                        Exit Sub
                    ElseIf isConnectionless Then

                        isConnectionless = False
                        ' A new buffer is needed because the old array went to the handlers and
                        ' was shortened by ReDim.
                        data = New Byte(MAX_RECVBUF - 1) {}
                        SyncLock _socketSyncObj
                            currentAynchResult = Sock_UDP.BeginReceive(data, 0, data.Length, SocketFlags.None, New AsyncCallback(AddressOf AxWinsock1_DataArrival), data)
                        End SyncLock
                        Exit Sub
                    End If
                End If
                ' A zero-byte completion on a broadcast or UDP socket ends here without posting
                ' another receive, as does the last receive of one that Connect has closed.
                If isBroadcast Or isConnectionless Or arResult Is currentAynchResult Then
                    Exit Sub
                End If

                ' Reached for TCP completions. After the peer closes, a zero-byte read makes
                ' IsConnected False and Connected(False) is raised on the owner's thread;
                ' otherwise another receive is posted.
                If Not IsConnected() Then
                    Dim C_RaiseEvent2 As New RaiseConnectedEvent(AddressOf OnConnected)     '<===
                    Dim cArgs2(0) As Object
                    cArgs2(0) = False
                    syncObject.Invoke(C_RaiseEvent2, cArgs2)
                Else
                    ' A new buffer is used for the same reason as in the connectionless branch:
                    ' the previous array went to the Receive handlers.
                    data = New Byte(MAX_RECVBUF - 1) {}
                    Try
                        Sock1.BeginReceive(data, 0, data.Length, SocketFlags.None, New AsyncCallback(AddressOf AxWinsock1_DataArrival), data)       '======>
                    Catch ex As Exception
                        MsgBox(ex.ToString())
                        If Not IsConnected() Then
                            Dim C_RaiseEvent3 As New RaiseConnectedEvent(AddressOf OnConnected)     '<===
                            syncObject.Invoke(C_RaiseEvent3, New Object() {False})     '<===
                        End If
                    End Try
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)

            End Try
        End Sub

        ''' <summary>
        ''' At design time an unset value falls back to the designer's root component. At run time
        ''' it can be set once: a second, different value throws, the same value again is accepted,
        ''' and in design mode the setter does nothing.
        ''' </summary>
        Public Property SynchronizingObject() As ComponentModel.ISynchronizeInvoke
            Get
                If syncObject Is Nothing And DesignMode Then
                    Dim designer As ComponentModel.Design.IDesignerHost = GetService(GetType(ComponentModel.Design.IDesignerHost))
                    If designer IsNot Nothing Then
                        syncObject = CType(designer.RootComponent, ComponentModel.ISynchronizeInvoke)
                    End If
                End If
                Return syncObject
            End Get
            Set(ByVal value As ComponentModel.ISynchronizeInvoke)
                If (Not DesignMode) Then
                    If syncObject IsNot Nothing And Not syncObject Is value Then
                        Throw New Exception("Error MG10006: Property can't be set at run time!")
                    End If
                    syncObject = value
                End If
            End Set
        End Property

        Public Sub New()
        End Sub

        ''' <summary>
        ''' Called on syncObject's thread through Invoke; a subclass can override it to see the data
        ''' before or instead of the event.
        ''' </summary>
        Protected Overridable Sub OnReceive(ByVal receivedData As Byte())
            RaiseEvent Receive(receivedData)
        End Sub

        ''' <summary>
        ''' Passes the current Sock1 with the event, which is Nothing once Disconnect has cleared
        ''' it.
        ''' </summary>
        Protected Overridable Sub OnConnected(ByVal connected As Boolean)
            RaiseEvent Connected(connected, Sock1)
        End Sub

        ''' <summary>
        ''' Delegate types that let Invoke call OnReceive and OnConnected on the owner's thread;
        ''' their signatures match those methods.
        ''' </summary>
        Private Delegate Sub RaiseReceiveEvent(ByVal receiveData As Byte())

        Private Delegate Sub RaiseConnectedEvent(ByVal connected As Boolean)

    End Class

End Module
