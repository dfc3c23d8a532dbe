' Talks to a serial-connected drive from the main form: it reads the drive's parameters back,
' probes ports and baud rates to find the drive, restores the drive's defaults and switches a live
' parameter scan on and off. Recall, Find Com and the defaults restore chain into each other: a
' restore ends in Find Com, and Find Com ends in Recall once a drive answers. The form-wide flags
' blnDPscan, blnParty, blnCKenb and iMsgTerm carry state between these handlers. A running scan is
' switched off before any recall or search starts. Menu handlers also set the tooltip style, the
' baud rate and two disable options.
Imports System.IO.Ports
Imports System.Threading
Imports System.Convert
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub mnuToolBalloonType_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolOff.Click, mnuToolOn.Click, mnuToolBalloonType.Click
        Try
            ' The three items are told apart by their Name through late binding, so they act as
            ' one exclusive choice, and each click clears the other two checks.
            Select Case sender.name
                Case Is = "mnuToolOff"
                    mnuToolOn.Checked = False
                    mnuToolBalloonType.Checked = False
                    tooltip1.Active = False
                Case Is = "mnuToolOn"
                    mnuToolOff.Checked = False
                    mnuToolBalloonType.Checked = False
                    tooltip1.Active = True
                    tooltip1.ShowAlways = True
                    tooltip1.IsBalloon = False
                Case Is = "mnuToolBalloonType"
                    mnuToolOff.Checked = False
                    mnuToolOn.Checked = False
                    tooltip1.Active = True
                    tooltip1.ShowAlways = True
                    tooltip1.IsBalloon = True
            End Select
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub chkPScan_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPScan.CheckedChanged
        Dim intPress As Integer = 0
        Try
            If chkPScan.Checked = True Then
                intPress = MsgBox("Warning: Parameter ‘Set’ will be disabled while scan is enabled. A ‘Recall’" & vbNewLine & "or ‘Find Com’ click will disable a running scan. Uncheck parameter scan" & vbNewLine & "    to resume write ability. Do you want to proceed?", vbOKCancel + vbCritical, "Dynamic parameter scan")
                ' Unchecking the box here raises CheckedChanged again, which runs the Else branch
                ' and restores the default colours and the Set button.
                If intPress <> vbOK Then
                    chkPScan.Checked = False
                    blnDPscan = False
                    Exit Sub
                End If
                ' The scan starts with a full recall. blnDPscan is still False at this point, so
                ' cmdRecall_Click does not uncheck the box it was called from.
                cmdRecall_Click(sender, e)
                ' A status of "Closed" means the recall could not open the port, so the scan is
                ' abandoned.
                If tsslblComStat.Text = "Closed" Then
                    chkPScan.Checked = False
                    Exit Sub
                End If
                fraAI.ForeColor = clrLBLscanColor
                lblC1.ForeColor = clrLBLscanColor
                lblC2.ForeColor = clrLBLscanColor
                fraError.ForeColor = clrLBLscanColor
                lblLL.ForeColor = clrLBLscanColor
                lblLR.ForeColor = clrLBLscanColor
                fraMotionFlags.ForeColor = clrLBLscanColor
                fraST.ForeColor = clrLBLscanColor
                lblT.ForeColor = clrLBLscanColor

                ' While scanning, Set stays disabled and the heartbeat timer runs with a blank
                ' indicator.
                blnDPscan = True
                cmdSet.Enabled = False
                mnuHartBeatEnb.Checked = True
                tsslHartBeatInd.Image = imgBlankLED
                tmrHeartBeat.Enabled = True
                blnHeartBeat = True
            Else
                blnDPscan = False
                mnuHartBeatEnb.Checked = False
                tsslHartBeatInd.Image = Nothing
                blnHeartBeat = False
                fraAI.ForeColor = clrLBLdefColor
                lblC1.ForeColor = clrLBLdefColor
                lblC2.ForeColor = clrLBLdefColor
                fraError.ForeColor = clrLBLdefColor
                lblLL.ForeColor = clrLBLdefColor
                lblLR.ForeColor = clrLBLdefColor
                fraMotionFlags.ForeColor = clrLBLdefColor
                fraST.ForeColor = clrLBLdefColor
                lblT.ForeColor = clrLBLdefColor
                cmdSet.Enabled = True
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' Recall is re-enabled in case the exception was raised after cmdRecall_Click had
            ' disabled it.
            cmdRecall.Enabled = True
        End Try
    End Sub

    Private Sub mnuRCLdisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRCLdisable.Click
        ' The menu item means "disable", so when it is unchecked, recall after set is turned on.
        If mnuRCLdisable.Checked = False Then
            blnRecallOnSet = True
        Else
            blnRecallOnSet = False
        End If
    End Sub

    Private Sub mnuSVdisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSVdisable.Click
        ' The label only shows whether the disable item is checked.
        If mnuSVdisable.Checked = False Then
            lblSVdisabled.Visible = False
        Else
            lblSVdisabled.Visible = True
        End If
    End Sub

    Private Sub cmdAppDefs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAppDefs.Click, cmdFDb.Click
        Try
            If tsslblComStat.Text = "Closed" Then
                MsgBox("Com port is not connected.", vbCritical, "Connect then retry")
                Exit Sub
            End If
            intPress = MsgBox("Are you sure you want to restore to application defaults?" & vbNewLine & _
              "       Previous data values will be lost.", vbYesNo + vbQuestion, "Restore Defaults")
            If intPress = vbYes Then
                ' Recall stays disabled so it cannot interleave with the timed exchange below.
                cmdRecall.Enabled = False
                Dim delay As Integer
                delay = 1000
                msDelay(delay)
                ' FD is sent with the current terminator. After two seconds, whatever the drive
                ' replied is read and thrown away so it cannot mix into the answer to the error
                ' query.
                serWrite("FD" & Chr(iMsgTerm))
                delay = 2000
                msDelay(delay)
                Garbage = serRead()
                delay = 50
                msDelay(delay)
                serWrite("PR ER" & vbCr)
                delay = 150
                msDelay(delay)
                ' An error answer of "72" is reported as motion in progress. Otherwise the drive
                ' is searched for afresh, because the reset has brought it back to plain mode.
                If SendToScript(serRead(), "PR ER", False, False) = "72" Then
                    MsgBox("Stop motion before setting application defaults.", vbExclamation, "Restore Defaults While in Motion Error")
                Else
                    cmdFindCom_Click(0, e)
                End If
                ' The restore-previous option is cleared after any confirmed restore attempt, even
                ' when it failed because of motion.
                radRestoPrev.Enabled = False
                radRestoPrev.Checked = False
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Recall is available again however the restore ended.
        cmdRecall.Enabled = True
    End Sub

    ''' <summary>
    ''' Ends the wait of msDelay; the timer stops itself.
    ''' </summary>
    Private Sub tDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tDelay.Tick
        ' Setting iTimed_Out to -1 is the signal that ends the msDelay wait.
        iTimed_Out = -1
        tDelay.Enabled = False
    End Sub

    ''' <summary>
    ''' Reads every parameter from the drive; a running scan is stopped and a closed port opened first.
    ''' </summary>
    Public Sub cmdRecall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRecall.Click
        ' Unchecking the scan box runs its Else branch first, so the recall then runs with
        ' blnDPscan False.
        If blnDPscan Then chkPScan.Checked = False
        cmdRecall.Enabled = False
        cmdSet.Enabled = False
        fraAppSelect.Enabled = False
        cmdSL.Enabled = False
        ' If SetCommSettings leaves the port closed, Recall is skipped and the controls are simply
        ' enabled again.
        If Not SerialPort1.IsOpen Then SetCommSettings()
        If SerialPort1.IsOpen Then Recall()
        cmdRecall.Enabled = True
        ' Set is re-enabled only when no scan is running.
        cmdSet.Enabled = Not blnDPscan
        fraAppSelect.Enabled = True
        cmdSL.Enabled = True
    End Sub

    ''' <summary>
    ''' Looks for the drive on each port, the current one first, at each baud rate, the current one
    ''' first, with "PR VR"; the first that answers with a known application is kept and read.
    ''' </summary>
    Public Sub cmdFindCom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFindCom.Click
        ' The current baud comes first. For example, with lBaud at 19200 the order is 19200, 9600,
        ' 19200, 38400, 115200, 4800, so the current rate may be tried twice.
        Dim lBauds() As Long = {lBaud, 9600, 19200, 38400, 115200, 4800}
        ' A SelectedIndex of -1, meaning nothing is chosen, starts the search at index 0.
        Dim iStart As Integer = Math.Max(cboPort.SelectedIndex, 0)

        If blnDPscan Then chkPScan.Checked = False
        ' FD and FD 1 bring the drive back to plain mode: no party name, CR, no checksum
        blnParty = False
        iMsgTerm = 13
        blnCKenb = False
        For iPort As Integer = 0 To cboPort.Items.Count - 1
            ' Port indices wrap around: with four ports and a start of 2, the order is 2, 3, 0, 1.
            ' The index is set only when it differs from the current one.
            If cboPort.SelectedIndex <> (iStart + iPort) Mod cboPort.Items.Count Then cboPort.SelectedIndex = (iStart + iPort) Mod cboPort.Items.Count
            For Each lTry As Long In lBauds
                lBaud = lTry
                SetCommSettings()
                ' If the port fails to open, its remaining bauds are skipped and the next port is
                ' tried.
                If Not SerialPort1.IsOpen Then Exit For
                Select Case DetectApp(False)
                    Case "MDM", "ASM", "MDO", "ASO", "AST", "MDV", "ASV"
                        ' The baud that answered is saved before SetComDefaults and the recall use
                        ' it.
                        My.Settings.BaudRate = lBaud
                        SetComDefaults()
                        cmdRecall_Click(sender, e)
                        Exit Sub
                End Select
            Next
        Next
        ' When nothing answers, the starting baud and port are put back and the settings are
        ' reapplied before the message is shown.
        lBaud = lBauds(0)
        If cboPort.Items.Count > 0 Then cboPort.SelectedIndex = iStart
        SetCommSettings()
        MsgBox("No drive answered on any port or baud rate.", MsgBoxStyle.Exclamation, "Find Com")
    End Sub

    ''' <summary>
    ''' One handler for the five baud items; the baud comes from the sender's Tag and is taken up
    ''' as the saved setting, with its check mark.
    ''' </summary>
    Friend Sub mnuBaud4800_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBaud4800.Click, mnuBaud9600.Click, mnuBaud19200.Click, mnuBaud38400.Click, mnuBaud115200.Click
        ' The Tag must convert to an integer, such as "9600".
        My.Settings.BaudRate = CInt(sender.Tag)
        SetComDefaults()
        ' A closed port stays closed; on an open port the settings are reapplied at the new baud.
        If SerialPort1.IsOpen Then SetCommSettings()
    End Sub
End Class
