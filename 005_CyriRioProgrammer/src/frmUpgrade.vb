Imports System.Threading 'imports the threading namespace
Imports System.IO.Ports
Imports RTBEx

Public Class frmUpgrade
    ''' <summary>
    ''' Set by Timer1_Tick; Delay_MSec spins on it, so only one delay can be pending at a time.
    ''' </summary>
    Dim bDelayDone As Boolean
    ''' <summary>
    ''' Filled from index 1 upward, in the same order as the entries added to cboTerminal.
    ''' </summary>
    Dim TermTab() As TAB_DATA
    ''' <summary>
    ''' iComCt is the 1-based index into ANSI_Win and CTLt for the chosen terminal, and it equals
    ''' cboTerminal.SelectedIndex + 1.
    ''' </summary>
    Dim iTermTabCt, iActiveTerm, iFileNum, iComCt As Integer
    ''' <summary>
    ''' Reply buffer. Both receive handlers append to it, and each exchange clears it before
    ''' sending, so length checks count only the current reply.
    ''' </summary>
    Dim strComm As String
    ''' <summary>
    ''' Set by clicking the button while it reads "Abort"; every wait loop in bUpgrade checks it and
    ''' stops.
    ''' </summary>
    Dim bAbort As Boolean = False
    ''' <summary>
    ''' Replies are judged good when these two characters sit just before the last two characters of
    ''' the buffer.
    ''' </summary>
    Dim AckXon As String = Convert.ToChar(6) & Convert.ToChar(17) 'ack + xon
    ''' <summary>
    ''' Set by Timer4_Tick. Each exchange clears it and restarts Timer4 before waiting, so it marks
    ''' a reply that took too long.
    ''' </summary>
    Dim bTimedOut As Boolean


    Private Sub frmUpgrade_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        Timer4.Stop()
        ' Timer1 is disposed by now, and under Mono a disposed timer never ticks, so Delay_MSec
        ' would wait for ever.
        Thread.Sleep(500)
        Timer2.Stop()
        Timer3.Stop()
        tsslRx.Text = "" : tsslTx.Text = ""
    End Sub

    ''' <summary>
    ''' Collects the terminal tabs into TermTab and cboTerminal, then selects the active one.
    ''' Setting SelectedIndex raises cboTerminal_SelectedIndexChanged, which sets iComCt and
    ''' refreshes the status bar again.
    ''' </summary>
    Private Sub frmUpgrade_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Dim i As Integer
        iComCt = iActiveCom
        Icon = frmCyriRioProgrammer.Icon
        iTermTabCt = 0
        cboTerminal.Items.Clear()
        For i = 1 To iTabCt
            If TabType(i).Type = WinType.Terminal Then
                iTermTabCt = iTermTabCt + 1
                ReDim TermTab(iTermTabCt)
                TermTab(iTermTabCt) = TabType(i)
                cboTerminal.Items.Add(ANSI_Win(TermTab(iTermTabCt).TypePtr).Window.Name)
            End If
        Next
        ' The combo index is one less than the ANSI_Win index, so active terminal 1 selects the
        ' first entry.
        cboTerminal.SelectedIndex = iComCt - 1
        txtNewVer.Text = strGetFileVersion()
        ShowSettings()
    End Sub


    ''' <summary>
    ''' Shows the IP address for a TCP link, otherwise the port and the leading number of the
    ''' settings string; Val("19200,n,8,1") gives 19200.
    ''' </summary>
    Private Sub ShowSettings()
        With ANSI_Win(iComCt)
            If .TCPIPEnabled Then
                tsslPortSettings.Text = .IPAddress
            Else
                tsslPortSettings.Text = .Port.ToString & " : " & Val(.Settings).ToString
            End If
        End With
    End Sub

    ''' <summary>
    ''' Scans the upgrade file for the line whose characters 5–12 equal the given marker, and builds
    ''' "major.minor" from the four data bytes that follow. Each 16-bit value is stored low byte
    ''' first. Characters 13–16 "3412" give &amp;H1234 = 4660. Characters 17–20 "0700" give 7,
    ''' padded to "007". If no line matches, the empty string is returned.
    ''' </summary>
    Private Function strGetFileVersion() As String
        Dim strData As String
        Dim strget_VER As String = ""
        iFileNum = FreeFile()
        FileOpen(iFileNum, strUpgd_File, OpenMode.Input, OpenAccess.Default)
        While Not EOF(iFileNum)
            strData = LineInput(iFileNum)
            If Mid(strData, 5, 8) = "FFFF7FC0" Then
                Dim ver As Long
                ver = CLng("&H" & Mid(strData, 15, 2) & Mid(strData, 13, 2))
                strget_VER = ver.ToString & "." & Microsoft.VisualBasic.Right("000" & (CLng("&H" & Mid(strData, 19, 2) & Mid(strData, 17, 2))).ToString, 3)
                Exit While
            End If
        End While
        FileClose(iFileNum)
        Return strget_VER
    End Function


    ''' <summary>
    ''' Drains every waiting chunk into strComm. Unlike the serial handler, it does not restart
    ''' Timer4, so on TCP the timeout counts from the send, not from the last byte.
    ''' </summary>
    Private Sub Winsock1_DataArrival1(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_DataArrivalEvent) Handles Winsock1.DataArrival
        Dim strTemp As String = ""
        tsslRx.Text = "•" 'bullet
        While Winsock1.BytesReceived <> 0
            Winsock1.GetData(strTemp)
            strComm &= strTemp
        End While

    End Sub
    Private Sub Winsock1_Error(ByVal sender As Object, ByVal e As AxMSWinsockLib.DMSWinsockControlEvents_ErrorEvent) Handles Winsock1.Error
        MsgBox("Terminal: " & ANSI_Win(iComCt).Window.Name & vbCrLf & "WinSock Error: " & Format(e.number, "") & ": """ & e.description & """", MsgBoxStyle.Information, "Winsock Error")
        Connect_Comm(False)
    End Sub
    ''' <summary>
    ''' Lights the transmit indicator, which Timer3 clears on its next tick, and writes to whichever
    ''' link the terminal uses.
    ''' </summary>
    Private Sub Send_To_Comm(strData As String)
        tsslTx.Text = "•" 'bullet
        If ANSI_Win(iComCt).TCPIPEnabled Then
            Winsock1.SendData(strData)
        Else
            spUpgrade.Write(strData)
        End If
    End Sub

    ''' <summary>
    ''' Opens or closes the upgrade link. Under On Error Resume Next, failures do not throw; a
    ''' failed serial open is shown from Err after the fact. For TCP it closes the serial port first
    ''' and waits 2 s. It carries on only if the control reports state 7, then sends a fixed command
    ''' and discards its reply. Timers 2 and 3 run while connected so the activity bullets get
    ''' cleared.
    ''' </summary>
    Public Sub Connect_Comm(bConnect As Boolean)
        On Error Resume Next
        If bConnect Then
            If ANSI_Win(iComCt).TCPIPEnabled Then
                If spUpgrade.IsOpen Then spUpgrade.Close()
                Winsock1.Protocol = 0 'sckTCPProtocol
                Winsock1.Connect(ANSI_Win(iComCt).IPAddress, 503)
                Delay_MSec(2000)
                If Winsock1.CtlState <> 7 Then
                    MDMsgBox("Did not connect", MsgBoxStyle.Exclamation, "")
                    Exit Sub
                End If
                Send_To_Comm("}02:19")
                Delay_MSec(500)
                ' The reply to the command above is thrown away so the next exchange starts with
                ' an empty buffer.
                strComm = ""
            Else
                If Not spUpgrade.IsOpen Then spUpgrade.Open()
            End If
            If Err.Number > 0 Then
                MsgBox(Err.Description)
            End If
            Timer2.Start() : Timer3.Start()
        Else
            If ANSI_Win(iComCt).TCPIPEnabled Then
                Winsock1.Close()
            Else
                If spUpgrade.IsOpen Then spUpgrade.Close()
            End If
            Timer2.Stop() : Timer3.Stop()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Busy-waits with DoEvents until Timer1 ticks. Other events, including button clicks and
    ''' received data, run during the wait. A value of 0 returns at once.
    ''' </summary>
    Private Sub Delay_MSec(lMSec As Long)
        If Not lMSec = 0 Then
            bDelayDone = False
            Timer1.Interval = lMSec
            Timer1.Start()
            While Not bDelayDone
                Application.DoEvents()
            End While
        End If
    End Sub

    ''' <summary>
    ''' Stops any pending delay timer and closes the link before the form goes away.
    ''' </summary>
    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Timer1.Stop()
        bDelayDone = False
        Application.DoEvents()
        Connect_Comm(False)
        ' Leaving after a failed try reports the failure to the caller.
        If btnUpgrade.Text = "Retry" Then DialogResult = Windows.Forms.DialogResult.No
        Me.Dispose()
    End Sub

    Private Sub cboTerminal_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboTerminal.SelectedIndexChanged
        iComCt = cboTerminal.SelectedIndex + 1
        ShowSettings()
    End Sub


    ''' <summary>
    ''' Drives the whole job through the button caption, which moves through Connect/Retry → Upgrade
    ''' → Abort → Done/Retry. "Connect" first tells the main terminal control to send its command
    ''' and then closes that control's connection, freeing the port. "Retry" skips that step. Both
    ''' then ask for a power cycle and wait, 10 s on TCP or 1 s on serial, before bUpgrade_Connect
    ''' runs the login.
    ''' </summary>
    Private Sub btnUpgrade_Click(sender As System.Object, e As System.EventArgs) Handles btnUpgrade.Click
        Select Case btnUpgrade.Text
            Case "Connect", "Retry"
                btnUpgrade.Enabled = False
                If btnUpgrade.Text = "Connect" Then
                    CTLt(iComCt).Send_To_Comm("ug 2956102" & vbCr, False)
                    Delay_MSec(500)
                    CTLt(iComCt).Connect_Comm(False)
                    If ANSI_Win(iComCt).TCPIPEnabled Then
                        Delay_MSec(2000)
                    Else
                        Delay_MSec(1000)
                    End If
                End If
                MDMsgBox("Cycle Power on Drive!" & vbCrLf & "Then Press OK", MsgBoxStyle.Exclamation, "Upgrading")
                UseWaitCursor = True
                If ANSI_Win(iComCt).TCPIPEnabled Then
                    Delay_MSec(10000)
                Else
                    Delay_MSec(1000)
                End If
                UseWaitCursor = False
                If Not bUpgrade_Connect() Then
                    Connect_Comm(False)
                    btnUpgrade.Text = "Retry"
                End If
                btnUpgrade.Enabled = True
            ' During the download the caption reads "Abort", so a second click, handled through
            ' DoEvents inside bUpgrade, only sets bAbort.
            Case "Upgrade"
                bAbort = False
                btnUpgrade.Text = "Abort"
                Focus()
                Application.DoEvents()
                If bUpgrade() Then
                    btnUpgrade.Text = "Done"
                Else
                    btnUpgrade.Text = "Retry"
                    Connect_Comm(False)
                End If
                Focus()
            Case "Abort"
                bAbort = True
            ' Finishes the job. TCP sends the same fixed string as "}02:11" built character by
            ' character, disconnects and waits for a second power cycle. Serial sends Chr(3).
            ' Either way, the main terminal control reconnects before the form is disposed.
            Case "Done"
                If ANSI_Win(iComCt).TCPIPEnabled Then
                    Send_To_Comm("}" & Chr(Asc("0")) & Chr(Asc("2")) & ":" & Chr(Asc("1")) & Chr(Asc("1")))
                    Delay_MSec(500)
                    Connect_Comm(False)
                    Delay_MSec(1000)
                    MDMsgBox("Cycle Power on Drive!" & vbCrLf & "Then Press OK", MsgBoxStyle.Exclamation, "Upgrading")
                    UseWaitCursor = True
                    If ANSI_Win(iComCt).TCPIPEnabled Then
                        Delay_MSec(10000)
                    Else
                        Delay_MSec(1000)
                    End If
                    UseWaitCursor = False
                Else
                    Send_To_Comm(Chr(3))
                    Delay_MSec(200)
                    Connect_Comm(False)
                    If ANSI_Win(iComCt).TCPIPEnabled Then
                        Delay_MSec(2000)
                    Else
                        Delay_MSec(1000)
                    End If
                End If
                CTLt(iComCt).Connect_Comm(True)
                Me.Dispose()

        End Select
    End Sub

    ''' <summary>
    ''' Sends an erase command and checks the reply. For device 1 it also sends a second command;
    ''' devices 2 and 3 go straight on. It then loads the file into Sline with rebuilt checksums and
    ''' sends it line by line, waiting for a reply to each. It returns True only when neither an
    ''' error nor an abort occurred. Timer4 is started here, but the first wait loop ends only on
    ''' reply length or abort.
    ''' </summary>
    Private Function bUpgrade() As Boolean
        Dim strDataoutput As String
        Dim bAck As Boolean = False
        Dim bNack As Boolean = False
        Dim dStart As Single

        Dim iADD_Ctr As Integer
        Dim ilen As Integer
        Dim m, n As Integer
        Dim iPCt, iinst As Single
        Dim strTemp, strMem_ADD_Loc As String
        Dim lADD_Loc As Long
        Dim Sline() As String = New String(0) {}
        Dim Pt As Single
        Dim istring1, istring2 As String

        On Error Resume Next
        bUpgrade = False
        Dim bError As Boolean = False
        bAck = False
        strComm = ""
        Send_To_Comm("::e" & vbCr)
        Timer4.Interval = 1500
        Timer4.Start()
        While strComm.Length < 13 And Not (bAbort)
            Application.DoEvents()
        End While

        ' The reply must be longer than 3 characters and pass the AckXon check, otherwise the
        ' download is skipped.
        If strComm.Length > 3 Then
            If Mid(strComm, strComm.Length - 3, 2) = AckXon Then
                Select Case ANSI_Win(iComCt).Device
                    Case 1
                        strComm = ""
                        Send_To_Comm("::E26,33" & vbCr)
                        While strComm.Length < 26 And Not (bAbort)
                            Application.DoEvents()
                        End While


                        If strComm.Length > 1 Then
                            If Mid(strComm, strComm.Length - 2, 2) = AckXon Then
                                bAck = True
                            End If
                        Else
                            bAck = True
                        End If

                    Case 2

                    Case 3

                End Select
            Else
                bNack = True
            End If
        Else
            bNack = True
        End If
        If Not bNack Then
            UseWaitCursor = True

            Dim VER As Integer = FreeFile()

            Pt = 0

            FileOpen(VER, strUpgd_File, OpenMode.Input, OpenAccess.Default)

            ' Character 2 is the record type and characters 3–4 the hex byte count. A type 3 line
            ' with count &H15 carries a 4-byte address, 16 data bytes and a checksum, 46
            ' characters in all.
            While Not (EOF(VER) Or bAbort)

                strTemp = LineInput(VER)

                Pt += 1

                ReDim Preserve Sline(Pt)
                istring1 = Microsoft.VisualBasic.Mid(strTemp, 2, 1)
                istring2 = "&H" & Mid(strTemp, 3, 2)
                m = CInt(istring1)
                n = CInt(istring2)
                ' Tries to merge this line with the next one. The next line must also be type 3,
                ' count &H15, and start exactly 16 bytes higher. Its 32 data characters, taken
                ' from position 13 without its checksum, are appended to the first line without
                ' its checksum: 44 + 32 = 76 characters. The count becomes &H25 = 37 = 4 + 32 + 1.
                If m = 3 And n = &H15 Then
                    lADD_Loc = CType("&H" & Mid(strTemp, 5, 8), Long)
                    strTemp = Mid(strTemp, 1, strTemp.Length - 2)
                    iinst = Pt
                    strMem_ADD_Loc = LineInput(VER)
                    m = Microsoft.VisualBasic.Mid(strMem_ADD_Loc, 2, 1)
                    n = "&H" & Mid(strMem_ADD_Loc, 3, 2)
                    Dim lAddr As Long = CType("&H" & Mid(strMem_ADD_Loc, 5, 8), Long)
                    If m = 3 And n = &H15 And lAddr = (lADD_Loc + 16) Then
                        strTemp &= Mid(strMem_ADD_Loc, 13, strMem_ADD_Loc.Length - 14)
                        strTemp = Mid(strTemp, 1, 2) & Microsoft.VisualBasic.Right("00" & Hex(37), 2) & Mid(strTemp, 5)
                    Else
                        ' A line that cannot be merged is stored unchanged and is not itself
                        ' tested as the start of a pair.
                        Pt += 1
                        ReDim Preserve Sline(Pt)
                        Sline(Pt) = strMem_ADD_Loc
                    End If

                    ' Sums every byte from the count onward. The last two hex digits of -(sum Mod
                    ' 256) - 1 give the ones' complement of the low byte, so a sum ending in &H5A
                    ' yields "A5".
                    Dim iChecksum As UInt32 = 0
                    For iADD_Ctr = 3 To strTemp.Length Step 2
                        Dim iByte As Integer = CInt("&H" & Mid(strTemp, iADD_Ctr, 2))
                        iChecksum = iChecksum + iByte
                    Next
                    'Add Checksum into line
                    Sline(iinst) = strTemp & Microsoft.VisualBasic.Right("00" & Hex(0 - (iChecksum Mod 256) - 1), 2)

                    Application.DoEvents()
                Else
                    Sline(Pt) = strTemp
                End If
            End While
            FileClose(VER)
            UseWaitCursor = False

            If bFactory Then
                dStart = Microsoft.VisualBasic.Timer
            End If
            iPCt = 0
            bTimedOut = False
            ' Sends each stored line in turn until the list ends, the user aborts, the reply times
            ' out or an error is raised.
            While (iPCt < Pt) And Not (bAbort) And Not (bTimedOut) And Not (bError)
                iPCt += 1
                strTemp = Sline(iPCt)
                tsslProgressBar.Value = 100.0F * (iPCt / Pt)
                tsslProgressBar.ToolTipText = Format(100.0F * (iPCt / Pt), "0.0") & "% Complete"
                If bFactory Then
                    tsslProgressBar.ToolTipText &= " : " & CInt(Microsoft.VisualBasic.Timer - dStart).ToString & " Secs"
                End If
                m = Val(Microsoft.VisualBasic.Mid(strTemp, 2, 1))
                Application.DoEvents()

                n = 1
                bAck = False
                bTimedOut = False
                Timer4.Stop()
                ' Each line gets 3 s. On serial, every received chunk restarts Timer4, so the
                ' limit is really on silence.
                Timer4.Interval = 3000
                Timer4.Start()
                strComm = ""
                Send_To_Comm(strTemp & vbCr)
                Select Case m
                    ' Waits for more characters than were sent, then scans the reply. ACK or XON
                    ' accepts the line. NAK resends it with a cleared buffer. n starts at 1, so
                    ' the second NAK reaches 3 and fails the download, allowing one resend. A
                    ' reply with none of these keeps waiting until the timeout.
                    Case 0 To 6
                        While Not (bTimedOut)
                            While (strComm.Length <= strTemp.Length) And Not (bTimedOut)
                                Application.DoEvents()
                                If Err.Number > 0 Then
                                    bError = True
                                    Exit While
                                End If
                            End While
                            If Not (bError) Then
                                For ilen = 1 To strComm.Length
                                    istring1 = Microsoft.VisualBasic.Mid(strComm, ilen, 1)
                                    Select Case Asc(istring1)
                                        Case 6
                                            bAck = True
                                            bNack = False
                                            n = 0
                                            Exit While
                                        Case 17
                                            'use xon/xoff for flow control
                                            Exit While
                                        Case 21
                                            n = n + 1
                                            bNack = True
                                            If n >= 3 Then
                                                bNack = False
                                                bError = True
                                                Exit While
                                            End If
                                            ' The line goes again and its reply is read afresh.
                                            strComm = ""
                                            Send_To_Comm(strTemp & vbCr)
                                            Exit For
                                    End Select
                                Next
                            End If
                            Application.DoEvents()
                            If bTimedOut Or bError Then
                                bError = True
                                Exit While
                            End If
                        End While


                    ' A type 7 line is sent, any reply is read off the port, and the Exit While
                    ' leaves the sending loop, ending the download.
                    Case 7
                        strDataoutput = spUpgrade.ReadExisting()
                        Exit While

                End Select

            End While
        End If
        Timer4.Stop()
        Delay_MSec(500)
        Timer2.Stop()
        Timer3.Stop()
        tsslRx.Text = "" : tsslTx.Text = ""
        ' Abort and error both count as failure, which the caller turns into "Retry".
        bUpgrade = Not bError And Not bAbort

        On Error GoTo 0

    End Function
    ''' <summary>
    ''' Runs the login sequence after the power cycle, and each step runs only if the one before
    ''' succeeded. Chr(3) must draw a reply containing "$" within 3 s. The next string must end in
    ''' AckXon. "::V" gives the running version, and "::s" the serial number. Only when all of these
    ''' pass does the button become "Upgrade" and the function return True.
    ''' </summary>
    Private Function bUpgrade_Connect() As Boolean
        Dim iminstatepos As Integer
        Dim iMajorVer, iMinorVer As Integer
        bUpgrade_Connect = False
        If ANSI_Win(iComCt).TCPIPEnabled Then
            tsslPortSettings.Text = ANSI_Win(iComCt).IPAddress
        Else
            ' The status bar shows a fixed 19200 here rather than the terminal's settings.
            spUpgrade.PortName = "Com" & ANSI_Win(iComCt).Port.ToString
            tsslPortSettings.Text = ANSI_Win(iComCt).Port.ToString & " : 19200"
        End If
        Application.DoEvents()
        Connect_Comm(True)
        strComm = ""
        Send_To_Comm(Chr(3))
        bTimedOut = False
        Timer4.Stop()
        Timer4.Interval = 3000
        Timer4.Start()
        While strComm.Length < 1 And Not (bTimedOut)
            Application.DoEvents()
        End While
        If strComm.Length >= 1 Then
            If InStr(strComm, "$") > 0 Then
                strComm = ""
                Send_To_Comm(":ZensaTec" & vbCr)
                bTimedOut = False
                Timer4.Stop()
                Timer4.Start()
                While strComm.Length < 10 And Not (bTimedOut)
                    Application.DoEvents()
                End While
                If strComm.Length > 1 Then
                    If Mid(strComm, strComm.Length - 3, 2) = AckXon Then
                        strComm = ""
                        Send_To_Comm("::V" & vbCr)
                        bTimedOut = False
                        Timer4.Stop()
                        Timer4.Start()
                        While strComm.Length < 9 And Not (bTimedOut)
                            Application.DoEvents()
                        End While
                        If Not bTimedOut And strComm.Length > 8 Then
                            txtCurVer.Text = ""
                            ' When characters 5–12 are all F, the current version box stays empty.
                            If Mid(strComm, 5, 8) = "FFFFFFFF" Then
                            Else
                                ' Major and minor are four hex digits each, starting 5 and 9
                                ' characters after ":v". Major &H0002 and minor &H000F show as
                                ' "2.015".
                                iminstatepos = InStr(strComm, ":v")
                                iMajorVer = Val("&H" & Mid(strComm, iminstatepos + 5, 4))
                                iMinorVer = Val("&H" & Mid(strComm, iminstatepos + 9, 4))
                                txtCurVer.Text = iMajorVer.ToString & "." & Microsoft.VisualBasic.Right("000" & iMinorVer.ToString, 3)
                            End If
                            strComm = ""
                            Send_To_Comm("::s" & vbCr)
                            Delay_MSec(100)
                            bTimedOut = False
                            Timer4.Stop()
                            Timer4.Start()
                            While strComm.Length < 12 And Not (bTimedOut)
                                Application.DoEvents()
                            End While
                            If Not bTimedOut And strComm.Length > 4 Then
                                txtSN.Text = ""
                                If Mid(strComm, strComm.Length - 3, 2) = AckXon Then
                                    If strComm.Length > 5 Then
                                        ' The number ends before the closing ACK, XON, CR and LF.
                                        txtSN.Text = Mid(strComm, InStr(strComm, ":s") + 4, strComm.Length - InStr(strComm, ":s") - 7)
                                    End If
                                    btnUpgrade.Text = "Upgrade"
                                    bUpgrade_Connect = True
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
        tsslRx.Text = "" : tsslTx.Text = ""
    End Function

    ''' <summary>
    ''' Ends the wait in Delay_MSec. Stopping here makes each delay fire only once.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        bDelayDone = True
    End Sub

    ''' <summary>
    ''' Clears the receive bullet once per tick, so it blinks while data flows.
    ''' </summary>
    Private Sub Timer2_Tick(sender As System.Object, e As System.EventArgs) Handles Timer2.Tick
        tsslRx.Text = ""
        ' Mono never raises DataReceived, so the port is polled here, on the UI thread.
        If Environment.OSVersion.Platform <> PlatformID.Win32NT AndAlso spUpgrade.IsOpen AndAlso spUpgrade.BytesToRead > 0 Then spUpgrade_DataReceived(spUpgrade, Nothing)
    End Sub

    Private Sub Timer3_Tick(sender As System.Object, e As System.EventArgs) Handles Timer3.Tick
        tsslTx.Text = ""
    End Sub
    ''' <summary>
    ''' Restarts Timer4 on every chunk, so a reply still arriving is not timed out.
    ''' </summary>
    Private Sub spUpgrade_DataReceived(sender As Object, e As System.IO.Ports.SerialDataReceivedEventArgs) Handles spUpgrade.DataReceived
        Dim strTemp As String
        ' The port raises this on a worker thread; strComm, the timer and the status bar belong to the UI thread.
        If InvokeRequired Then BeginInvoke(New Action(Sub() spUpgrade_DataReceived(sender, e))) : Exit Sub
        If spUpgrade.IsOpen Then
            While spUpgrade.IsOpen And spUpgrade.BytesToRead > 0
                Timer4.Stop()
                Timer4.Start()
                tsslRx.Text = "•" 'bullet
                strTemp = spUpgrade.ReadExisting()
                strComm &= strTemp
                If Not spUpgrade.IsOpen Then Exit Sub
            End While
        End If
    End Sub
    Private Sub spUpgrade_ErrorReceived(sender As Object, e As System.IO.Ports.SerialErrorReceivedEventArgs) Handles spUpgrade.ErrorReceived
        If Err.Number > 0 Then
            MDMsgBox(Err.Description, MsgBoxStyle.Information, "")
        End If
    End Sub

    ''' <summary>
    ''' Stopping here makes the timeout fire only once; each exchange restarts the timer before its
    ''' own wait.
    ''' </summary>
    Private Sub Timer4_Tick(sender As Object, e As System.EventArgs) Handles Timer4.Tick
        bTimedOut = True
        Timer4.Stop()
    End Sub

End Class
