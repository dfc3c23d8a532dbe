Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Port, timers and heartbeat"

    ''' <summary>
    ''' Opens the chosen port. Load picks the saved port before the baud is known, so nothing
    ''' opens until then, and a port that is already open on that name is left as it is.
    ''' </summary>
    Private Sub cboPort_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPort.SelectedIndexChanged
        If lBaud = 0 Or cboPort.SelectedIndex < 0 Then Exit Sub
        If SerialPort1.IsOpen And SerialPort1.PortName = cboPort.Text Then Exit Sub
        SetCommSettings()
    End Sub

    ''' <summary>
    ''' Refreshes the port list (adapters come and go) and keeps the chosen port.
    ''' </summary>
    Private Sub cboPort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPort.Click
        Dim strPort As String = cboPort.Text
        SyncPorts()
        If cboPort.Items.Contains(strPort) Then cboPort.SelectedItem = strPort
    End Sub

    ''' <summary>
    ''' Closes an open port, or opens a closed one.
    ''' </summary>
    Private Sub tsslblComStat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsslblComStat.Click
        If SerialPort1.IsOpen Then
            tmrHeartBeat.Enabled = False
            SerialPort1.Close()
            tsslblComStat.Text = "Closed"
            tsslblPic.Image = imgPortClosed
        Else
            SetCommSettings()
        End If
    End Sub

    Private Sub mnuHartBeatEnb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHartBeatEnb.Click
        blnHeartBeat = mnuHartBeatEnb.Checked
        If blnHeartBeat Then
            tsslHartBeatInd.Image = imgBlankLED
            tmrHeartBeat.Enabled = SerialPort1.IsOpen
        Else
            If chkPScan.Checked Then chkPScan.Checked = False
            tmrHeartBeat.Enabled = False
            tsslHartBeatInd.Image = Nothing
            strCyriRioStat = "N/A"
            tsslCyriRioStat.Text = " CyriRio status: " + strCyriRioStat
        End If
    End Sub

    ''' <summary>
    ''' One heartbeat pulse. A tick that comes while another exchange waits in msDelay is skipped,
    ''' so requests and replies never interleave.
    ''' </summary>
    Private Sub tmrHeartBeat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrHeartBeat.Tick
        If Not blnHeartBeat Then tmrHeartBeat.Enabled = False : Exit Sub
        If tDelay.Enabled Or blnInInterrupt Then Exit Sub
        tmrHeartBeat.Enabled = False
        blnInInterrupt = True
        HeartBeatPulse()
        tsslCyriRioStat.Text = " CyriRio status: " + strCyriRioStat
        blnInInterrupt = False
        tmrHeartBeat.Enabled = blnHeartBeat And SerialPort1.IsOpen
    End Sub

    ''' <summary>
    ''' Hides the progress bar a while after a read or write; started only for that.
    ''' </summary>
    Private Sub tUsageTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tUsageTimer.Tick
        If blnHideProgBar Then
            ssbProgBar.Visible = False
            blnHideProgBar = False
        End If
        tUsageTimer.Enabled = False
    End Sub

#End Region

#Region "Drive commands"

    Private Sub cmdERreset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdERreset.Click
        Try
            serWrite("ER=0" & Chr(iMsgTerm))
            msDelay(150)
            Garbage = serRead()
            serWrite("PR ER" & Chr(iMsgTerm))
            msDelay(150)
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
        Catch ex As Exception
            MsgBox("Check port number and port enabled!", MsgBoxStyle.Critical, "Communication Error")
        End Try
    End Sub

    ''' <summary>
    ''' Slews at the speed in txtSL (immediate "SL n"); the field stays black so Set does not send
    ''' it again.
    ''' </summary>
    Private Sub cmdSL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSL.Click
        Try
            serWrite("SL " & Format(intSLnew) & Chr(iMsgTerm))
            msDelay(150)
            Garbage = serRead()
            txtSL.ForeColor = Color.Black
        Catch ex As Exception
            MsgBox("Check port number and port enabled!", MsgBoxStyle.Critical, "Communication Error")
        End Try
    End Sub

#End Region

#Region "View and parameter fields"

    Private Sub radAdvancedMode_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAdvancedMode.CheckedChanged, radBasicMode.CheckedChanged
        SetViewFrames(radAdvancedMode.Checked)
    End Sub

    ''' <summary>Shows the pages of the chosen application.</summary>
    Private Sub nupdnApp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnApp.Click, nupdnApp.ValueChanged
        txtApp.Text = {"", "MDM/ASM", "MDO/ASO", "AST", "MDV/ASV"}(nupdnApp.Value)
        iMMnew = Convert.ToInt16(nupdnApp.Value)
        fraAppSelect.ForeColor = If(iMMnew = iMM, Color.Black, Color.Blue)
        SetPARAview(nupdnApp.Value, 1)
    End Sub

    ''' <summary>
    ''' Shows a pending value in its text boxes: Blue while it differs from the drive's value,
    ''' Black when it equals it.
    ''' </summary>
    Private Sub ShowPending(strText As String, blnSame As Boolean, ParamArray txtBoxes() As TextBox)
        For Each txtBox As TextBox In txtBoxes
            txtBox.Text = strText
            txtBox.ForeColor = If(blnSame, Color.Black, Color.Blue)
        Next
    End Sub

    ''' <summary>
    ''' Gives a spinner's basic-view twin (or the other way round) the same value; returns it.
    ''' </summary>
    Private Function SyncTwin(nupdnFrom As NumericUpDown, nupdnAdv As NumericUpDown, nupdnBasic As NumericUpDown) As Decimal
        nupdnAdv.Value = nupdnFrom.Value
        nupdnBasic.Value = nupdnFrom.Value
        Return nupdnFrom.Value
    End Function

    Private Sub nupdnRC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnRC.Click, nupdnRC.ValueChanged, nupdnRCb.Click, nupdnRCb.ValueChanged
        iRCnew = Convert.ToInt16(SyncTwin(sender, nupdnRC, nupdnRCb))
        ShowPending(Format$(iRCnew), iRCnew = iRC, txtRC, txtRCb)
    End Sub

    Private Sub nupdnHC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnHC.Click, nupdnHC.ValueChanged, nupdnHCb.Click, nupdnHCb.ValueChanged
        iHCnew = Convert.ToInt16(SyncTwin(sender, nupdnHC, nupdnHCb))
        ShowPending(Format$(iHCnew), iHCnew = iHC, txtHC, txtHCb)
    End Sub

    Private Sub nupdnHT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnHT.Click, nupdnHT.ValueChanged, nupdnHTb.Click, nupdnHTb.ValueChanged
        intHTnew = Convert.ToInt32(SyncTwin(sender, nupdnHT, nupdnHTb))
        ShowPending(Format$(intHTnew), intHTnew = intHT, txtHT, txtHTb)
    End Sub

    Private Sub nupdnFE_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnFE.Click, nupdnFE.ValueChanged, nupdnFEb.Click, nupdnFEb.ValueChanged
        iFEnew = Convert.ToInt16(SyncTwin(sender, nupdnFE, nupdnFEb))
        ShowPending(Format$(iFEnew), iFEnew = iFE, txtFE, txtFEb)
    End Sub

    Private Sub nupdnFM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnFM.Click, nupdnFM.ValueChanged, nupdnFMb.Click, nupdnFMb.ValueChanged
        iFMnew = Convert.ToInt16(SyncTwin(sender, nupdnFM, nupdnFMb))
        ShowPending(Format$(iFMnew), iFMnew = iFM, txtFM, txtFMb)
    End Sub

    Private Sub nupdnCM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnCM.Click, nupdnCM.ValueChanged, nupdnCMb.Click, nupdnCMb.ValueChanged
        iCMnew = Convert.ToInt16(SyncTwin(sender, nupdnCM, nupdnCMb))
        ShowPending(Format$(iCMnew), iCMnew = iCM, txtCM, txtCMb)
    End Sub

    Private Sub nupdnEA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnEA.Click, nupdnEA.ValueChanged, nupdnEAb.Click, nupdnEAb.ValueChanged
        iEAnew = Convert.ToInt16(SyncTwin(sender, nupdnEA, nupdnEAb))
        ShowPending(Format$(iEAnew), iEAnew = iEA, txtEA, txtEAb)
    End Sub

    ''' <summary>
    ''' The spinner holds the MSELlookUPtbl index; the resolution itself is shown and sent.
    ''' </summary>
    Private Sub nupdnMSEL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnMSEL.Click, nupdnMSEL.ValueChanged, nupdnMSELb.Click, nupdnMSELb.ValueChanged
        iMSELnew = iMSELarray(SyncTwin(sender, nupdnMSEL, nupdnMSELb))
        ShowPending(Format$(iMSELnew), iMSELnew = iMSEL, txtMSEL, txtMSELb)
    End Sub

    ''' <summary>
    ''' The spinner holds the EncLookUPtble index; the line count itself is shown and sent.
    ''' </summary>
    Private Sub nupdnEL_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnEL.Click, nupdnEL.ValueChanged
        iELnew = iELarray(nupdnEL.Value)
        ShowPending(Format$(iELnew), iELnew = iEL, txtEL)
    End Sub

    Private Sub nupdnAS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnAS.Click, nupdnAS.ValueChanged
        iASnew = Convert.ToInt16(nupdnAS.Value)
        ShowPending(Format$(iASnew), iASnew = iAS, txtAS)
    End Sub

    Private Sub nupdnVF_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnVF.Click, nupdnVF.ValueChanged
        iVFnew = Convert.ToInt16(nupdnVF.Value)
        ShowPending(Format$(iVFnew), iVFnew = iVF, txtVF)
    End Sub

    Private Sub nupdnWT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnWT.Click, nupdnWT.ValueChanged
        iWTnew = Convert.ToInt16(nupdnWT.Value)
        ShowPending(Format$(iWTnew), iWTnew = iWT, txtWT)
    End Sub

    ''' <summary>
    ''' Needed by the encoder direction fix of cmdSC1, which sets the spinner and then sends iFXnew.
    ''' </summary>
    Private Sub nupdnFX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnFX.ValueChanged
        iFXnew = Convert.ToInt16(nupdnFX.Value)
        ShowPending(Format$(iFXnew), iFXnew = iFX, txtFX)
    End Sub

    ''' <summary>
    ''' Calibration values: the drive has no direct command for them, so they are only shown.
    ''' </summary>
    Private Sub nupdnCA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnCA.Click, nupdnCA.ValueChanged, nupdnCA2.Click, nupdnCA2.ValueChanged, nupdnCC.Click, nupdnCC.ValueChanged, nupdnCT.Click, nupdnCT.ValueChanged
        ShowPending(Format$(nupdnCA.Value), nupdnCA.Value = iCA, txtCA)
        ShowPending(Format$(nupdnCA2.Value), nupdnCA2.Value = iCA2, txtCA2)
        ShowPending(Format$(nupdnCC.Value), nupdnCC.Value = iCC, txtCC)
        ShowPending(Format$(nupdnCT.Value), nupdnCT.Value = u16CT, txtCT)
    End Sub

    ''' <summary>
    ''' Each box has a twin in the basic view; CI is the sum of the checked boxes' Tags.
    ''' </summary>
    Private Sub chkCI1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCI1.CheckedChanged, chkCI2.CheckedChanged, chkCI1b.CheckedChanged, chkCI2b.CheckedChanged
        If sender Is chkCI1 Or sender Is chkCI1b Then chkCI1.Checked = sender.Checked : chkCI1b.Checked = sender.Checked
        If sender Is chkCI2 Or sender Is chkCI2b Then chkCI2.Checked = sender.Checked : chkCI2b.Checked = sender.Checked
        iCInew = If(chkCI1.Checked, CInt(chkCI1.Tag), 0) + If(chkCI2.Checked, CInt(chkCI2.Tag), 0)
        fraCI.ForeColor = If(iCInew = iCI, Color.Black, Color.Blue)
        fraCIb.ForeColor = fraCI.ForeColor
    End Sub

    Private Sub txtSS_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSS.TextChanged, txtSS.KeyPress
        txtSS.ForeColor = Color.Blue
        If Not IsNumeric(txtSS.Text) Then
            nupdnSS.Value = nupdnSS.Maximum
            nupdnSS.Value = intSS
        ElseIf Val(txtSS.Text) < nupdnSS.Minimum Or Val(txtSS.Text) > nupdnSS.Maximum Then
            txtSS.ForeColor = Color.Red
        Else
            nupdnSS.Value = Val(txtSS.Text)
        End If
    End Sub

    ''' <summary>
    ''' Counters have no spinner. While a scan runs the boxes show live values and keep the scan's
    ''' colours.
    ''' </summary>
    Private Sub txtC1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtC1.TextChanged, txtC1.KeyPress, txtC2.TextChanged, txtC2.KeyPress
        If blnDPscan Then Exit Sub
        If Not IsNumeric(sender.Text) Then
            sender.ForeColor = Color.Red
        ElseIf sender Is txtC1 Then
            lngC1new = Val(txtC1.Text)
            txtC1.ForeColor = If(lngC1new = lngC1, Color.Black, Color.Blue)
        Else
            lngC2new = Val(txtC2.Text)
            txtC2.ForeColor = If(lngC2new = lngC2, Color.Black, Color.Blue)
        End If
    End Sub

#End Region

End Class
