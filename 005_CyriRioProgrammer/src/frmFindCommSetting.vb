''' <summary>
''' Probes a controller over a serial port or a TCP connection to find which baud rate and message
''' framing it answers to, and lets the user adopt the result for the active connection. Load
''' disconnects the active connection if needed and opens the same port or address for this form's
''' own use. The Find handler then steps through five baud rates, sends four variants of a query at
''' each, and logs what was sent and received in the rich text box. Bytes from the serial OnComm
''' event and the socket DataArrival event collect in strComm, which the search clears before each
''' send and reads after a timer-driven wait that keeps processing window messages. Accept applies
''' the first baud that answered to the unit and the connection; Done or disposal releases the port
''' and the socket.
''' </summary>
Public Class frmFindCommSetting
    ''' <summary>
    ''' Set by a click on the Stop button; the search checks it before each probe and after each
    ''' baud rate, so a stop takes effect only at those points.
    ''' </summary>
    Private bStop As Boolean
    ''' <summary>
    ''' Cleared by Delay_MSec and set by Timer1 or by disposal; it ends that method's wait loop.
    ''' </summary>
    Private bDelayDone As Boolean
    ''' <summary>
    ''' Plays the same role for the Timer2 waits in Find; disposal sets it true so that an open wait
    ''' loop can exit.
    ''' </summary>
    Private bDone As Boolean
    ''' <summary>
    ''' Receive buffer filled by both data handlers; the search empties it before each send and
    ''' copies it once the wait has ended.
    ''' </summary>
    Private strComm As String = ""
    Private iCommCt As Integer
    ''' <summary>
    ''' Rises by 5 for each probe, so a full run of 5 rates × 4 probes brings the progress bar to
    ''' 100.
    ''' </summary>
    Private iPercent As Integer = 0
    Private bTimedOut As Boolean
    ''' <summary>
    ''' Records whether the active connection was open when this form loaded; Done reconnects it
    ''' only when this is true.
    ''' </summary>
    Private bReconnect As Boolean

    ''' <summary>
    ''' Stops both timers and forces both wait flags true, so that a Delay_MSec or Timer2 loop still
    ''' processing messages stops waiting; then releases the socket and the port.
    ''' </summary>
    Private Sub frmFindCommSetting_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Timer1.Enabled = False
        bDelayDone = True
        Timer2.Enabled = False
        bDone = True
        If Winsock1.IsDisposed = False Then
            Winsock1.Close()
        End If
        scFindComm.PortOpen = False
    End Sub

    Private Sub frmFindCommSetting_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors from disconnecting, choosing the delay and opening the connection are suppressed
        ' here and checked once, after the connection attempt.
        On Error Resume Next
        Me.Icon = frmCyriRioProgrammer.Icon
        Me.Refresh()
        ' The connection state is recorded before disconnecting so that Done can restore it;
        ' disconnecting leaves the port or address for this form to use.
        bReconnect = ANSI_Win(iActiveCom).Connected
        If ANSI_Win(iActiveCom).Connected Then
            CTLt(iActiveCom).Connect_Comm(False)
            CTLt(iActiveCom).Refresh()
        End If
        ' The selected index sets Find's base wait as (index + 1) × 500 ms: TCP uses index 5 for
        ' 3000 ms, device 1 uses index 1 for 1000 ms, and other devices use index 2 for 1500 ms.
        If ANSI_Win(iActiveCom).TCPIPEnabled Then
            cboCtlC_Delay.SelectedIndex = 5
        Else
            Select Case ANSI_Win(iActiveCom).Device
                Case 1
                    cboCtlC_Delay.SelectedIndex = 1
                Case Else
                    cboCtlC_Delay.SelectedIndex = 2
            End Select
        End If
        If ANSI_Win(iActiveCom).TCPIPEnabled Then
            Winsock1.Protocol = MSWinsockLib.ProtocolConstants.sckTCPProtocol
            Winsock1.Connect(ANSI_Win(iActiveCom).IPAddress, 503)
        Else
            With scFindComm
                .Settings = ANSI_Win(iActiveCom).Settings
                .CommPort = ANSI_Win(iActiveCom).Port
                .PortOpen = True
            End With
        End If
        ' Any error from the steps above leaves Find disabled, so no search runs on a connection
        ' that failed to open.
        If Err.Number > 0 Then
            btnFind.Enabled = False
            rtfFindCommSetting.SelectionColor = Color.Red
            rtfFindCommSetting.SelectedText = "Could not establish Communications - " & Err.Description
        End If
        ShowSettings()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Renders text for the log from 1-based position iStrt: codes 32 to 127 are kept as they are,
    ''' code 0 is dropped, and every other code becomes two hex digits in angle brackets, padded
    ''' when needed, so "vr" followed by CR (13, hex "D") becomes "vr&lt;0D&gt;". Find also searches
    ''' this rendering for "&lt;FF&gt;".
    ''' </summary>
    Private Function strConvert2Hex(ByVal strMsg As String, ByVal iStrt As Integer) As String
        Dim iDecVal As Integer
        Dim strHex As String
        Dim strPrint As String = ""
        Dim iNdx As Integer
        Dim iMsgLen As Integer
        iMsgLen = Len(strMsg)
        For iNdx = iStrt To iMsgLen
            iDecVal = Asc(Mid(strMsg, iNdx, 1))
            Select Case iDecVal
                Case 0
                    'especially for Key Strokes
                Case Is < 32, Is > 127
                    strHex = Hex$(iDecVal)
                    Select Case Len(strHex)
                        Case 0
                            strHex = "00"
                        Case 1
                            strHex = "0" & strHex
                        Case Else
                    End Select
                    strPrint = strPrint & "<" & strHex & ">"
                Case Else
                    strPrint = strPrint & Chr(iDecVal)
            End Select
        Next iNdx
        Return strPrint
    End Function

    ''' <summary>
    ''' Blocks the caller for lMSec ms while still processing window messages, until Timer1's tick
    ''' sets bDelayDone; a value of zero returns at once. Port and socket events and button clicks
    ''' run during the wait, which is how data reaches strComm and how Stop is noticed.
    ''' </summary>
    Private Sub Delay_MSec(ByVal lMSec As Long)
        If lMSec <> 0 Then
            bDelayDone = False
            Timer1.Interval = lMSec
            Timer1.Enabled = True
            Do While Not bDelayDone
                Application.DoEvents()
            Loop
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Stopped at once, so the timer fires once per delay.
        Timer1.Stop()
        bDelayDone = True
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Stopped at once, so each Timer2 wait ends after a single tick.
        Timer2.Stop()
        bDone = True
    End Sub

    ''' <summary>
    ''' Reads the waiting socket data as a string and appends it to strComm, the same buffer the
    ''' serial OnComm handler fills, so the search code reads replies the same way on either
    ''' transport.
    ''' </summary>
    Private Sub Winsock1_DataArrival(ByVal sender As System.Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        Dim errCtlC As String = ""
        Winsock1.GetData(errCtlC)
        tsslRx.Text = "•"
        strComm = strComm & errCtlC
        iCommCt = strComm.Length
    End Sub

    ''' <summary>
    ''' Does its work only when the search recorded a baud (lFirstBaud not zero). Over TCP it sends
    ''' the command string that matches that baud, then LF, '*', character code 3 and LF, processes
    ''' pending messages once and closes the socket. Over a serial line it reopens the port at that
    ''' baud and sends '*', code 3 and LF without pacing. It then stores the new settings for the
    ''' active connection and reconnects it.
    ''' </summary>
    Private Sub btnAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAccept.Click
        scFindComm.PortOpen = False
        With CTLt(iActiveCom)
            If lFirstBaud <> 0 Then
                If ANSI_Win(iActiveCom).TCPIPEnabled Then
                    With Winsock1
                        Select Case lFirstBaud
                            Case 4800
                                .SendData("}02:48")
                            Case 9600
                                .SendData("}02:96")
                            Case 19200
                                .SendData("}02:19")
                            Case 38400
                                .SendData("}02:38")
                            Case 115200
                                .SendData("}02:11")
                        End Select
                        .SendData(vbLf & "*" & Chr(3) & vbLf)
                        Application.DoEvents()
                        .Close()
                    End With
                Else
                    scFindComm.Settings = lFirstBaud.ToString & ",N,8,1"
                    scFindComm.PortOpen = False
                    scFindComm.PortOpen = True
                    Send_To_Comm("*" & Chr(3) & vbLf, False)
                    scFindComm.PortOpen = False
                End If
                ' Format with an empty pattern gives plain digits, so 38400 is stored as
                ' "38400,N,8,1".
                ANSI_Win(iActiveCom).Settings = Format(lFirstBaud, "") & ",N,8,1"
                .vellenoComm.Settings = ANSI_Win(iActiveCom).Settings
                .Connect_Comm(True)
                .DisplayCommSettings()
            End If
        End With
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Over TCP, sends the fixed command string for lBaud; a rate not in the list sends nothing.
    ''' Over a serial line, closes and reopens the port with "lBaud,N,8,1", so 19200 gives
    ''' "19200,N,8,1". The status bar is refreshed in both cases.
    ''' </summary>
    Private Sub SetBaudSettings(ByVal lBaud As Object)
        If ANSI_Win(iActiveCom).TCPIPEnabled Then
            With Winsock1
                Select Case lBaud
                    Case 9600
                        .SendData("}02:96")
                    Case 19200
                        .SendData("}02:19")
                    Case 38400
                        .SendData("}02:38")
                    Case 115200
                        .SendData("}02:11")
                    Case 4800 ' leave this for Program to set baud rate.
                        .SendData("}02:48")
                End Select
            End With
        Else
            scFindComm.Settings = lBaud.ToString & ",N,8,1"
            scFindComm.PortOpen = False
            scFindComm.PortOpen = True
        End If
        ShowSettings()
    End Sub

    ''' <summary>
    ''' One button both starts and stops: with the text "Find" the whole search runs inside this
    ''' handler, and with any other text it only sets bStop. A Stop click can arrive during a search
    ''' because the search's waits keep processing messages.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim strSndMsg As String
        Dim strTail(10) As String
        Dim strCompare As String = ""

        Dim lDelay As Long : Dim bRsp As Boolean : Dim bUpgradeFound As Boolean
        Dim iPtr As Integer : Dim iIter2 As Integer
        Dim iBR As Integer : Dim iTo1 As Integer
        Dim lBDRT As Long : Dim iFirstSelMsg As Integer
        Dim iDLCtrl As Integer : Dim iCD As Integer
        Dim iMsgRcvdLen As Integer
        Dim iPos As Integer
        Dim strDone As String : Dim strFirstBaud As String = ""
        Dim strFirstMsg As String = "" : Dim strCache As String = ""
        Dim bChkSum As Boolean

        ' Errors are suppressed; Err is checked only after each baud switch inside the loop.
        On Error Resume Next
        btnAccept.Enabled = False
        If btnFind.Text = "Find" Then
            Me.UseWaitCursor = True
            txtBDRT.Text = ""
            chkChkSumMode.Checked = False
            chkPY.Checked = False
            chkUpgrade.Checked = False
            btnFind.Text = "Stop"
            bStop = False
            Timer3.Start()
            Timer4.Start()
            ' Four query variants are built only for devices 1 to 3. Variant 1 ends in CR; variant
            ' 2 starts with '*' and ends in LF; variants 3 and 4 are like 1 and 2 with one extra
            ' character before the final character. The TCP forms also start with CR. The number
            ' of the first variant that gets an answer sets the check boxes at the end.
            If ANSI_Win(iActiveCom).TCPIPEnabled Then
                Select Case ANSI_Win(iActiveCom).Device
                    Case 1, 2, 3
                        strTail(1) = Chr(13) & "pr bd,"" "",em,"" "",by," & Chr(34) & " " & Chr(34) & ",vr" & Chr(13)
                        strTail(2) = Chr(13) & Chr(42) & "pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & Chr(10)
                        strTail(3) = Chr(13) & "pr bd,"" "",em,"" "",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(239) & Chr(13)
                        strTail(4) = Chr(13) & Chr(42) & "pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(197) & Chr(10)
                End Select
            Else
                Select Case ANSI_Win(iActiveCom).Device
                    Case 1, 2, 3
                        strTail(1) = "pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & Chr(13)
                        strTail(2) = Chr(42) & "pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & Chr(10)
                        strTail(3) = "pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(239) & Chr(13)
                        strTail(4) = Chr(42) & "pr bd," & Chr(34) & " " & Chr(34) & ",em," & Chr(34) & " " & Chr(34) & ",by," & Chr(34) & " " & Chr(34) & ",vr" & ChrW(197) & Chr(10)
                End Select
            End If

            iBR = 0
            lFirstBaud = 0
            iPercent = 0
            tsslProgressBar.Value = 0
            With rtfFindCommSetting
                .Text = ""
                strFirstBaud = ""
                strFirstMsg = ""
                bUpgradeFound = False

                'Now go look for the unit
                lDelay = (cboCtlC_Delay.SelectedIndex + 1) * 500
                iPtr = 50

                ' Upgrade check at 19200: sends character code 3, then waits lDelay through
                ' Delay_MSec and another lDelay through Timer2, about 3000 ms in total at index 2.
                ' A '$' anywhere in the reply means upgrade mode, and the baud search is skipped.
                SetBaudSettings(19200)
                strSndMsg = Chr(3)
                strComm = ""
                Send_To_Comm(strSndMsg, True)
                Delay_MSec(lDelay)
                bDone = False
                Timer2.Interval = lDelay
                Timer2.Enabled = True
                Do While bDone = False
                    Application.DoEvents()
                Loop
                strCompare = strComm
                If InStr(strCompare, "$") <> 0 Then
                    .SelectedText = "UPGRADE Mode"
                    txtBDRT.Text = "19200"
                    bUpgradeFound = True
                    btnAccept.Enabled = True
                    lFirstBaud = 9600
                    chkPY.Checked = False
                    chkChkSumMode.Checked = False
                    chkUpgrade.Checked = True
                Else
                    iPtr = 50
                    ' Rates are tried in the order 9600, 19200, 38400, 115200, 4800; for devices 1
                    ' to 3, strFirstBaud holds the two-digit prefix and space expected in a reply
                    ' at that rate.
                    For iBR = 0 To 4
                        Select Case iBR
                            Case 0
                                lBDRT = 9600 : iPtr = 60
                                Select Case ANSI_Win(iActiveCom).Device
                                    Case 1, 2, 3
                                        strFirstBaud = "96 "
                                End Select
                            Case 1
                                lBDRT = 19200 : iPtr = 25
                                Select Case ANSI_Win(iActiveCom).Device
                                    Case 1, 2, 3
                                        strFirstBaud = "19 "
                                End Select
                            Case 2
                                lBDRT = 38400 : iPtr = 20
                                Select Case ANSI_Win(iActiveCom).Device
                                    Case 1, 2, 3
                                        strFirstBaud = "38 "
                                End Select
                            Case 3
                                lBDRT = 115200 : iPtr = 7
                                Select Case ANSI_Win(iActiveCom).Device
                                    Case 1, 2, 3
                                        strFirstBaud = "11 "
                                End Select
                            Case 4
                                lBDRT = 4800 : iPtr = 150
                                Select Case ANSI_Win(iActiveCom).Device
                                    Case 1, 2, 3
                                        strFirstBaud = "48 "
                                End Select
                        End Select
                        ' Marks where this rate's heading starts in the log, so the view can later
                        ' scroll back to the first rate that answered.
                        iDLCtrl = .SelectionStart
                        .SelectionColor = Color.Black
                        .SelectedText = "BAUD RATE = "
                        .SelectionColor = Color.Blue
                        .SelectedText = Format(lBDRT, "") & vbCrLf & vbCrLf
                        SetBaudSettings(lBDRT)
                        ' A failed baud switch is reported, and the four probes for that rate are
                        ' skipped.
                        If Err.Number > 0 Then
                            MDMsgBox("Comm Error: " & Format(Err.Number, "") & " : " & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Comm Error")
                            Err.Clear()
                            GoTo NEXT_BDRT
                        End If
                        ' Odd probes use CR as the terminator and even probes use LF, matching the
                        ' last character of their tails. Send_To_Comm compares each character with
                        ' strTerminator to choose the line or character delay, so it must be set
                        ' before sending.
                        For iIter2 = 1 To 4
                            If (iIter2 And 1) = 1 Then
                                strTerminator = vbCr
                            Else
                                strTerminator = vbLf
                            End If
                            If bStop Then Exit For

                            ' A fixed preface is sent before each query; its reply is waited out
                            ' for twice lDelay and then discarded.
                            strSndMsg = vbLf & Chr(42) & Chr(3) & vbLf

                            strComm = "" : Send_To_Comm(strSndMsg, True)
                            Delay_MSec(lDelay)
                            bDone = False
                            Timer2.Interval = lDelay
                            Timer2.Enabled = True
                            Do While bDone = False
                                Application.DoEvents()
                            Loop
                            strCompare = strComm

                            strComm = ""
                            .SelectionColor = Color.Black
                            .SelectedText = "Sent: "
                            .SelectionColor = Color.Green
                            ' Even probes get an extra leading LF; the log shows only the tail.
                            If (iIter2 And 1) Then
                                iMsgRcvdLen = 0 : iPtr = 1
                                strSndMsg = ""
                            Else
                                strSndMsg = vbLf : iMsgRcvdLen = 1
                                iPtr = 0
                            End If
                            iTo1 = 1
                            strSndMsg = strSndMsg & strTail(iIter2)
                            .SelectedText = strConvert2Hex(strTail(iIter2), 1) & vbCrLf

                            strComm = "" : Send_To_Comm(strSndMsg, True)
                            .SelectionColor = Color.Black
                            .SelectedText = "Rcvd: "
                            ' The reply window is a fixed 200 ms, whatever the delay setting.
                            bDone = False
                            Timer2.Interval = 200
                            Timer2.Enabled = True
                            While bDone = False
                                Application.DoEvents()
                            End While
                            strCompare = strComm
                            strCache = strConvert2Hex(strCompare, 1)
                            iMsgRcvdLen = Len(strCache)
                            ' An empty rendering means no byte other than code 0 arrived, because
                            ' the conversion drops zeros.
                            If iMsgRcvdLen = 0 Then
                                .SelectionColor = Color.Red
                                .SelectedText = "No Response" & vbCrLf & vbCrLf
                                .SelectionColor = Color.Black
                            Else
                                ' A reply that contains byte 255 counts as not matching, and the
                                ' prefix search is skipped.
                                If InStr(1, strCache, "<FF>") > 0 Then
                                    bChkSum = False
                                    bRsp = False
                                    GoTo NEXT_STR_SEND
                                End If
                                ' The prefix is searched for after control characters are removed.
                                ' Only the first probe that matches saves its reply, from the
                                ' match onward, and its probe number; later matches only change
                                ' the colour.
                                iPos = InStr(1, strRemoveNonPrint(strCompare), strFirstBaud)
                                If iPos > 0 Then
                                    bRsp = True
                                    If Len(strFirstMsg) = 0 Then
                                        bRsp = True
                                        strFirstMsg = Mid$(strCompare, iPos)
                                        strDone = strFirstBaud
                                        iFirstSelMsg = iIter2
                                    End If
                                Else
                                    bRsp = False
                                End If
NEXT_STR_SEND:
                                ' iCD holds the heading position plus one, so zero means nothing
                                ' has answered yet; a heading at position 0 gives 1. Only the
                                ' first rate that answers sets it and lFirstBaud.
                                If bRsp And iCD = 0 Then
                                    iCD = iDLCtrl + 1 : lFirstBaud = lBDRT
                                End If
                                If bRsp Then
                                    .SelectionColor = Color.Blue
                                Else
                                    .SelectionColor = Color.DarkBlue
                                End If
                                .SelectedText = strCache & vbCrLf & vbCrLf
                                .SelectionColor = Color.Black
                            End If

                            .SelectionStart = Len(.Text)
                            .ScrollToCaret()
                            iPercent = iPercent + 5
                            tsslProgressBar.Value = iPercent
                        Next iIter2
NEXT_BDRT:
                        ' Stop is also checked after each rate, so a stop during the last probe
                        ' ends the outer loop as well.
                        If bStop Then Exit For
                    Next iBR

                    ' Scrolls back to the heading of the first rate that answered and enables
                    ' Accept.
                    If iCD > 0 Then
                        .SelectionStart = iCD - 1
                        .ScrollToCaret()
                        btnAccept.Enabled = True

                        If Len(strFirstMsg) > 0 Then
                            chkUpgrade.Checked = False
                            ' The first two characters of the saved prefix are mapped back to a
                            ' rate, so "38 " shows "38400".
                            Select Case Mid(strDone, 1, 2)
                                Case "11"
                                    txtBDRT.Text = "115200"
                                Case "19"
                                    txtBDRT.Text = "19200"
                                Case "38"
                                    txtBDRT.Text = "38400"
                                Case "48"
                                    txtBDRT.Text = "4800"
                                Case "96"
                                    txtBDRT.Text = "9600"
                                Case Else
                                    txtBDRT.Text = "FALSE"
                            End Select
                            If bUpgradeFound Then
                                chkPY.Checked = False
                                chkChkSumMode.Checked = False
                                chkUpgrade.Checked = True
                            Else
                                ' Maps the first matching probe to the check boxes: chkPY for
                                ' probes 2 and 4 (leading '*', LF terminator), and chkChkSumMode
                                ' for probes 3 and 4 (extra character before the terminator).
                                Select Case iFirstSelMsg
                                    Case 1
                                        chkPY.Checked = False
                                        chkChkSumMode.Checked = False
                                    Case 2
                                        chkPY.Checked = True
                                        chkChkSumMode.Checked = False
                                    Case 3
                                        chkPY.Checked = False
                                        chkChkSumMode.Checked = True
                                    Case 4
                                        chkPY.Checked = True
                                        chkChkSumMode.Checked = True
                                End Select
                            End If

                        End If
                    Else
                        .SelectionStart = 0
                    End If
                End If
            End With
            Me.UseWaitCursor = False
            btnFind.Text = "Find"
        Else
            btnFind.Text = "Find"
            bStop = True
        End If
    End Sub

    ''' <summary>
    ''' Keeps every character with a code of 32 or more, including those above 127, and drops
    ''' control characters, so "19" &amp; LF &amp; " v" becomes "19 v"; an empty input returns an
    ''' empty string.
    ''' </summary>
    Private Function strRemoveNonPrint(ByVal strRsp As String) As String
        Dim iNdx As Integer : Dim strChar As String = ""
        Dim strPrint As String = ""
        If strRsp.Length Then
            For iNdx = 1 To strRsp.Length
                strChar = Mid(strRsp, iNdx, 1)
                If Asc(strChar) >= 32 Then
                    strPrint = strPrint & strChar
                End If
            Next iNdx
        End If
        Return strPrint
    End Function

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        ' The terminal that Load disconnected is connected again, once this form has let go of the
        ' port or address.
        If bReconnect Then
            scFindComm.PortOpen = False
            Winsock1.Close()
            CTLt(iActiveCom).Connect_Comm(True)
        End If
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Sends one character at a time: over TCP as a single byte taken from the character code, over
    ''' a serial line as a one-character string. When bDelay is set on a serial line, the
    ''' strTerminator character is followed by LineDelay + 10 ms (50 gives 60) and other characters
    ''' by CharDelay ms; settings of zero add no wait, and TCP is never paced.
    ''' </summary>
    Friend Sub Send_To_Comm(ByVal strData As String, ByVal bDelay As Boolean)
        Dim iPtr As Short
        Dim strSend As String : Dim bData(0) As Byte
        On Error Resume Next
        For iPtr = 1 To Len(strData)
            tsslTx.Text = "•"
            strSend = Mid(strData, iPtr, 1)
            If ANSI_Win(iActiveCom).TCPIPEnabled Then
                bData(0) = AscW(strSend)
                Winsock1.SendData(bData)
            Else
                scFindComm.Output = strSend
            End If

            ' The first error is shown in a message box, and the remaining characters are not
            ' sent.
            If Err.Number Then
                MDMsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "")
                On Error GoTo 0
                Exit Sub
            End If

            If bDelay Then
                If ANSI_Win(iActiveCom).TCPIPEnabled = False Then
                    If strSend = strTerminator Then
                        If ANSI_Win(iActiveCom).LineDelay > 0 Then
                            Delay_MSec(ANSI_Win(iActiveCom).LineDelay + 10)
                        End If
                    Else
                        If ANSI_Win(iActiveCom).CharDelay > 0 Then
                            Delay_MSec(ANSI_Win(iActiveCom).CharDelay)
                        End If
                    End If
                End If
            End If
        Next iPtr
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Val reads the leading number of the settings string, so "19200,N,8,1" shows as the port
    ''' followed by ": 19200"; TCP shows the address instead.
    ''' </summary>
    Private Sub ShowSettings()
        If ANSI_Win(iActiveCom).TCPIPEnabled Then
            tsslPortSettings.Text = ANSI_Win(iActiveCom).IPAddress
        Else
            tsslPortSettings.Text = ANSI_Win(iActiveCom).Port.ToString & " : " & Val(scFindComm.Settings).ToString
        End If
    End Sub

    ''' <summary>
    ''' Clears the receive indicator, which the data handlers set again each time data arrives.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        tsslRx.Text = ""
    End Sub

    ''' <summary>
    ''' Clears the transmit indicator, which Send_To_Comm sets again for each character it sends.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        tsslTx.Text = ""
    End Sub

    ''' <summary>
    ''' Only event 0 is acted on. Its bytes are decoded one byte per character and appended to strComm, which the
    ''' search loops read after their waits.
    ''' </summary>
    Private Sub scFindComm_OnComm(ByVal iEvent As Integer, ByVal iEventType As Integer) Handles scFindComm.OnComm
        Dim Ary() As Byte
        Select Case iEvent
            Case 0
                tsslRx.Text = "•"
                ReDim Ary(scFindComm.InBufferCount)
                Ary = scFindComm.Input
                strComm = strComm & System.Text.Encoding.GetEncoding(28591).GetString(Ary)
                iCommCt = strComm.Length
            Case 2
            Case 3
            Case 1
        End Select
    End Sub
End Class
