' Reads a firmware version out of the upgrade file, then uses frmMain's serial port to ask for a
' power cycle, query the drive's current version and serial number, erase it and stream the file
' to it line by line. Incoming text builds up in strComm through ReceiveData, and each command
' clears strComm before it is sent. Timer4 sets bTimedOut after 3 seconds without received bytes,
' and a button click sets bAbort while the loops pump events. The button's caption drives the
' sequence: bUpgrade_Connect must succeed before bUpgrade runs, and "Done" restores the main
' form's port settings.
Imports System.IO
Imports System.IO.Ports

Public Class frmUpgrade
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by Timer1_Tick and polled by Delay_MSec's loop.
    ''' </summary>
    Dim bDelayDone As Boolean
    Private iTermTabCt As Integer
    Private iActiveTerm As Integer
    Private iFileNum As Integer
    Private iComCt As Integer
    Private strComm As String
    Private bAbort As Boolean = False
    ''' <summary>
    ''' ASCII ACK then XON. A reply counts as accepted when these two characters sit at a fixed
    ''' distance from its end.
    ''' </summary>
    Private AckXon As String = Chr(6) & Chr(17)
    ''' <summary>
    ''' Set only by Timer4_Tick. ReceiveData restarts Timer4 on every read, so this means 3 seconds
    ''' of silence.
    ''' </summary>
    Private bTimedOut As Boolean = False

    ''' <summary>
    ''' Waits 500 ms between stopping Timer4 and the indicator timers, matching the shutdown at the
    ''' end of bUpgrade.
    ''' </summary>
    Private Sub frmUpgrade_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        Timer4.Stop()
        Delay_MSec(500)
        Timer2.Stop()
        Timer3.Stop()
        tsslRx.Text = ""
        tsslTx.Text = ""
    End Sub

    Private Sub frmUpgrade_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtNewVer.Text = strGetFileVersion()
        ShowSettings()
    End Sub

    Private Sub ShowSettings()
        tsslPortSettings.Text = frmMain.SerialPort1.PortName.ToString() + " : " + frmMain.SerialPort1.BaudRate.ToString()
    End Sub

    ''' <summary>
    ''' Returns "" when no line has "FFFF7FC0" at characters 5–12. Otherwise it byte-swaps the 8 hex
    ''' characters that follow into a "major.minor" string with a 3-digit minor.
    ''' </summary>
    Private Function strGetFileVersion() As String
        Dim i As Integer
        Dim strRet As String
        Dim strHex As String = ""
        Dim strLine As String
        Dim strBy As String
        Dim strMajor As String = ""
        Dim strMinor As String = ""

        strRet = ""

        iFileNum = FreeFile()

        FileOpen(iFileNum, modAccuStep.strUpgd_File, OpenMode.Input)

        Do While Not EOF(iFileNum)
            strLine = LineInput(iFileNum)
            If Mid(strLine, 5, 8) = "FFFF7FC0" Then
                strHex = ""
                strBy = Mid(strLine, 13, 8)
                ' Walks the 2-character pairs from last to first. After pairs 4 and 3 it takes the
                ' minor, and pairs 2 and 1 form the major. Example: "0C002A00" gives "002A" = 42 →
                ' "042" and "000C" = 12, so "12.042".
                For i = strBy.Length To 1 Step -2
                    strHex = strHex & Mid(strBy, i - 1, 2)
                    If i = 6 Then
                        strMinor = "000" & (Int(("&H" & strHex))).ToString
                        ' Keeps the last three characters, so the minor is zero-padded to three
                        ' digits.
                        strMinor = Mid(strMinor, strMinor.Length - 2)
                        strHex = ""
                    End If
                Next
                strMajor = strHex
                strRet = (Int(("&H" & strMajor))).ToString & "." & strMinor
                Exit Do
            End If
        Loop
        FileClose(iFileNum)
        Return strRet
    End Function

    Private Sub Send_To_Comm(strData As String)
        tsslTx.Text = "•"

        frmMain.SerialPort1.Write(strData)
    End Sub

    ''' <summary>
    ''' The port is set up only when it is closed. Timer2 and Timer3 run only while connected so the
    ''' Rx/Tx dots can blink.
    ''' </summary>
    Public Sub Connect_Comm(bConnect As Boolean)
        Try
            If bConnect Then
                If Not frmMain.SerialPort1.IsOpen() Then
                    frmMain.SetCommSettings()
                End If
                Timer2.Start()
                Timer3.Start()
            Else
                If frmMain.SerialPort1.IsOpen() Then
                    frmMain.SerialPort1.Close()
                End If
                Timer2.Stop()
                Timer3.Stop()
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Busy-waits with DoEvents until Timer1 ticks, so clicks and other timers keep running during
    ''' the wait. A zero argument returns at once.
    ''' </summary>
    Private Sub Delay_MSec(lMSec As Long)
        'Delays for lMsec
        If lMSec Then
            bDelayDone = False
            Timer1.Interval = lMSec
            Timer1.Start()
            While bDelayDone = False
                Application.DoEvents()
            End While
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Timer1.Stop()
        bDelayDone = False
        Application.DoEvents()
        Connect_Comm(False)
        Me.Close()
    End Sub

    Private Sub cboTerminal_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTerminal.SelectedIndexChanged
        iComCt = cboTerminal.SelectedIndex + 1
        ShowSettings()
    End Sub

    ''' <summary>
    ''' The caption is the state. "Upgrade" or "Failed" starts a run, and "Abort" is the caption
    ''' during that run. A second click therefore arrives here through the DoEvents calls and only
    ''' sets bAbort, which the running loops poll.
    ''' </summary>
    Private Sub btnUpgrade_Click(sender As Object, e As EventArgs) Handles btnUpgrade.Click
        Dim bUp As Boolean

        Try
            Select Case btnUpgrade.Text
                Case "Upgrade", "Failed"
                    txtDebug.Text = ""
                    bAbort = False
                    btnUpgrade.Text = "Abort"
                    If Not bUpgrade_Connect() Then
                        btnUpgrade.Text = "Failed"
                        txtDebug.Text = "Could not connect." & vbCrLf
                    Else
                        btnUpgrade.Text = "Abort"
                        bUp = bUpgrade()
                        If bUp Then
                            btnUpgrade.Text = "Done"
                            txtDebug.Text = "Complete! Click 'Done' to return." & vbCrLf & txtDebug.Text
                        Else
                            btnUpgrade.Text = "Failed"
                        End If
                    End If
                Case "Abort"
                    bAbort = True
                Case "Done"
                    Connect_Comm(False)
                    ' After an upgrade the main form goes back to the baud in btnUpgrade's Tag
                    ' (9600) and sends Chr(3) on the new settings before the dialog closes.
                    frmMain.mnuBaud4800_Click(sender, e)
                    frmMain.SetCommSettings()
                    frmMain.serWrite(Chr(3))
                    modAccuStep.msDelay(2000)
                    Timer1.Dispose()
                    Timer2.Dispose()
                    Timer3.Dispose()
                    Timer4.Dispose()
                    Me.Close()
            End Select
        Catch ex As Exception
            MsgBox(ex.ToString)
            Timer1.Dispose()
            Timer2.Dispose()
            Timer3.Dispose()
            Timer4.Dispose()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when erase and transfer finish with no error, timeout or abort. The reset
    ''' byte Chr(3) is sent only in that case.
    ''' </summary>
    Private Function bUpgrade() As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim strLine() As String = {""}
        Dim lTotalLines As Single
        Dim lLinesDone As Single
        Dim iCurrentSec As Single

        Dim bCheck As Boolean
        Dim bReturn As Boolean = False
        Dim bError As Boolean = False
        Dim iTry As Integer
        Dim chrTemp As String
        Dim iTemp As Integer
        Dim strLine2 As String


        strComm = ""
        Send_To_Comm("::e" & vbCr)
        msDelay(200)
        bTimedOut = False
        Timer4.Interval = 3000
        Timer4.Start()
        ReceiveData()
        ' Waits for at least 13 characters, ending early on 3 seconds of silence or an abort.
        Do While strComm.Length < (12 + 1) And bTimedOut = False And bAbort = False
            ReceiveData()
            Application.DoEvents()
        Loop

        If strComm.Length > 3 Then
            ' ACK and XON must be the 4th- and 3rd-last characters. For the erase reply checked
            ' below, they must be the 3rd- and 2nd-last.
            If Mid(strComm, strComm.Length - 3, 2) = AckXon Then
                strComm = ""
                Send_To_Comm("::E26,33" & vbCr)
                msDelay(150)
                ReceiveData()
                If strComm.Length > 2 Then
                    If Mid(strComm, strComm.Length - 2, 2) <> AckXon Then
                        bError = True
                        txtDebug.Text = "Failed to erase E26,33 - returning" & vbCrLf
                        txtDebug.Text = "Data:" & strComm & vbCrLf & txtDebug.Text
                    End If
                Else
                    bError = True
                    txtDebug.Text = "Failed to erase E26,33 - no data" & vbCrLf
                End If
            Else
                bError = True
                txtDebug.Text = "Failed to erase w/data returning:" & vbCrLf
                txtDebug.Text = "Data:" & strComm & vbCrLf & txtDebug.Text
            End If
        Else
            bError = True
            txtDebug.Text = "Failed to erase." & vbCrLf
        End If

        If Not bError Then
            'can erase release 
            'Bootload
            i = FreeFile()
            ' Lines are stored from index 1. Index 0 keeps the initial "".
            lTotalLines = 0
            FileOpen(i, modAccuStep.strUpgd_File, OpenMode.Input)
            Do While Not EOF(i) And (Not bAbort)
                strLine2 = LineInput(i)
                lTotalLines = lTotalLines + 1
                ReDim Preserve strLine(lTotalLines)
                strLine(lTotalLines) = strLine2
            Loop
            FileClose(i)


            If modAccuStep.blnFactory Then iCurrentSec = DateAndTime.Timer

            lLinesDone = 0
            'send to alt terminal
            'serial port
            ' Mono's ReadExisting waits out the read timeout and throws when nothing is buffered,
            ' so each of these discarding reads runs only when bytes wait.
            If frmMain.SerialPort1.BytesToRead > 0 Then strComm = frmMain.SerialPort1.ReadExisting()
            strComm = ""
            bTimedOut = False
            Do While lLinesDone < lTotalLines And Not bAbort And bTimedOut = False
                lLinesDone = lLinesDone + 1
                strLine2 = strLine(lLinesDone)
                tsslProgressBar.Value = 100 * (lLinesDone / lTotalLines)
                tsslProgressBar.ToolTipText = Format(100 * (lLinesDone / lTotalLines), "0.0") & "% Complete"

                If modAccuStep.blnFactory Then tsslProgressBar.ToolTipText = tsslProgressBar.ToolTipText & " : " & CInt(DateAndTime.Timer - iCurrentSec).ToString & " Secs"

                ' The digit in the line's second character. A non-digit gives 0.
                iTemp = Val(Mid(strLine2, 2, 1))
                Application.DoEvents()

                iTry = 1
                bCheck = False
                bTimedOut = False

                Timer4.Interval = 3000
                Timer4.Start()
                strComm = ""
                Send_To_Comm(strLine2 & vbCr)
                msDelay(35)
                If iTemp < 7 Then
                    Do
                        ReceiveData()
                        Application.DoEvents()
                        For j = 1 To strComm.Length
                            chrTemp = Mid(strComm, j, 1)
                            ' Handshake per line: ACK clears any pending resend, and NAK marks a
                            ' resend. A following XON either resends the line or, with no resend
                            ' pending, ends the wait so the next line goes out.
                            Select Case Asc(chrTemp)
                                'ACK
                                Case 6
                                    bCheck = True
                                    bReturn = False
                                    iTry = 0
                                    'NAK
                                Case 21
                                    iTry = iTry + 1
                                    bReturn = True
                                    ' iTry starts at 1 and ACK resets it to 0. So after an ACK,
                                    ' three NAKs fail the line. Without an ACK, the second NAK
                                    ' reaches 3.
                                    If (iTry >= 3) Then
                                        bReturn = False
                                        bError = True
                                        txtDebug.Text = "NAK, retry count expired." & vbCrLf
                                        Exit Do
                                    End If
                                Case 17
                                    If bReturn And iTry < 3 Then
                                        'again
                                        Send_To_Comm(strLine2 & vbCr)
                                        msDelay(150)
                                        ReceiveData()
                                    Else
                                        Exit Do
                                    End If
                            End Select
                        Next
                        ' Only the characters that came in after this pass's scan are scanned again.
                        strComm = Mid(strComm, j)
                    Loop Until bTimedOut = True
                    ' The outer loop also stops on bTimedOut, so a timeout ends the transfer.
                    If bTimedOut Then
                        bError = True
                        txtDebug.Text = "Timed out." & vbCrLf
                    End If
                Else
                    ' A line whose second character is 7 or higher is sent without waiting for a
                    ' reply, and the transfer loop ends after it.
                    If frmMain.SerialPort1.BytesToRead > 0 Then strLine2 = frmMain.SerialPort1.ReadExisting()
                    Exit Do
                End If
            Loop
            FileClose(i)
        End If


        If Not bError And Not bAbort Then
            'reset/do command
            Send_To_Comm(Chr(3))
        Else
        End If

        Timer4.Stop()
        Delay_MSec(500)
        Timer2.Stop()
        Timer3.Stop()
        tsslRx.Text = ""
        tsslTx.Text = ""

        bReturn = Not bError And Not bAbort
        Return bReturn
    End Function

    ''' <summary>
    ''' Returns True when the "::s" reply ends with ACK XON plus two characters, or when fewer than
    ''' 4 characters arrive. A longer reply without that ending returns False, and the caller shows
    ''' "Could not connect."
    ''' </summary>
    Private Function bUpgrade_Connect() As Boolean
        Dim bTemp As Boolean
        Dim iMajor As Integer
        Dim iMinor As Integer
        Dim strTempVer As String

        Try
            bTemp = False
            Application.DoEvents()
            Connect_Comm(True)

            strComm = "" 'Clear the receive buffer
            MsgBox("Please cycle power to drive allowing supply to drain completely then click 'Ok'.", MsgBoxStyle.Critical, "Power cycle needed.")
            Me.Focus()
            Delay_MSec(2000)

            'dump return
            ReceiveData()
            ' Discards whatever the drive sent while powering up, so it can't be taken as a
            ' command reply.
            If frmMain.SerialPort1.BytesToRead > 0 Then strTempVer = frmMain.SerialPort1.ReadExisting()
            msDelay(10)

            strComm = ""
            Send_To_Comm(":VELLENOInc" & vbCr)
            msDelay(450)
            ReceiveData()

            ' The reply to ":VELLENOInc" is dropped here. Only the reply to "::V" is parsed.
            strComm = ""
            Send_To_Comm("::V" & vbCr)
            msDelay(450)
            ReceiveData()
            txtCurVer.Text = ""
            If strComm.Length >= (12 + 1) Then
                ' A reply of at least 13 characters is parsed. All-F's in characters 5–12 means
                ' nothing is installed.
                If Mid(strComm, 4 + 1, 8) = "FFFFFFFF" Then
                    'NO File! 
                    txtCurVer.Text = "N/A"
                Else
                    iMinor = Val("&H" + Mid(strComm, 4 + 1, 4))
                    iMajor = Val("&H" + Mid(strComm, 8 + 1, 4))
                    ' Characters 5–8 are shown before the dot and 9–12 after it, each as the last
                    ' three decimal digits. For example, "000C002A" gives "012.042".
                    txtCurVer.Text = Microsoft.VisualBasic.Right("000" & iMinor.ToString, 3) & "." & Microsoft.VisualBasic.Right("000" & iMajor.ToString, 3)
                End If
            Else
                txtCurVer.Text = " ??? "
            End If


            strComm = ""
            Send_To_Comm("::s" & vbCr)
            Delay_MSec(400)
            ReceiveData()
            ' A reply under 4 characters still lets the upgrade go ahead, with "???" as the serial
            ' number.
            If strComm.Length >= 4 Then
                If Mid(strComm, strComm.Length - 3, 2) = AckXon Then
                    If strComm.Length > 8 Then
                        txtSN.Text = ""
                        ' The number ends before the ACK, XON and two characters checked above.
                        txtSN.Text = Mid(strComm, 4 + 1, strComm.Length - 4 - 4)
                    End If
                    btnUpgrade.Text = "Upgrade"
                    bTemp = True
                End If
            Else
                txtSN.Text = "???"
                btnUpgrade.Text = "Upgrade"
                bTemp = True
            End If


        Catch ex As Exception
            MsgBox(ex.ToString)
            bTemp = False
        End Try

        Return bTemp

    End Function

    ''' <summary>
    ''' Collects bytes from iStrt up to the first byte 11. Bytes below 32 are left out, and with no
    ''' 11 it runs to the array's end.
    ''' </summary>
    Private Function strGetString(ByRef bytCom() As Byte, iStrt As Integer) As String
        Dim temp As String = "", i As Integer

        For i = iStrt To bytCom.Length - 1
            If bytCom(i) = 11 Then
                Exit For
            Else
                If (bytCom(i) >= 32) Then
                    temp = temp + Chr(bytCom(i))
                End If

            End If
        Next


        Return temp

    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        bDelayDone = True
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        tsslRx.Text = ""
    End Sub

    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        tsslTx.Text = ""
    End Sub

    ''' <summary>
    ''' Appends everything buffered to strComm and returns when nothing waits. One call stops after
    ''' 5 seconds of continuous reading, or when DateAndTime.Timer wraps at midnight.
    ''' </summary>
    Private Sub ReceiveData()
        Dim strIn As String
        Dim iTimeOut As Single

        If frmMain.SerialPort1.IsOpen() Then

            iTimeOut = DateAndTime.Timer

            Do While frmMain.SerialPort1.IsOpen() = True And frmMain.SerialPort1.BytesToRead > 0
                ' Restarting Timer4 on each read makes the 3-second timeout count silence, not
                ' total reply time.
                Timer4.Stop()
                Timer4.Start()
                Application.DoEvents()
                tsslRx.Text = "•"
                strIn = frmMain.SerialPort1.ReadExisting()
                strComm = strComm & strIn
                If frmMain.SerialPort1.IsOpen() = False Or DateAndTime.Timer - iTimeOut > 5 Or DateAndTime.Timer < iTimeOut Then
                    Exit Sub
                End If
            Loop
        End If

    End Sub

    Private Sub spUpgrade_ErrorReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialErrorReceivedEventArgs)
    End Sub

    ''' <summary>
    ''' Stops itself so bTimedOut is set once per start. Callers reset the flag before they start it
    ''' again.
    ''' </summary>
    Private Sub Timer4_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer4.Tick
        bTimedOut = True
        Timer4.Stop()
    End Sub

End Class
