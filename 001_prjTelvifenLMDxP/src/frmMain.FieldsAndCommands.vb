Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Both KeyPress and TextChanged land here. Blue marks an edited value and red marks one
    ''' outside the range.
    ''' </summary>
    Private Sub txtAA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAA.KeyPress, txtAA.TextChanged
        txtAA.ForeColor = Color.Blue
        If Not IsNumeric(txtAA.Text) = True Then
            ' Setting Maximum first means the next assignment is a real change, so ValueChanged
            ' still fires when iAA already equals the spinner value. iAA must lie between Minimum
            ' and Maximum, or the assignment throws ArgumentOutOfRangeException.
            nupdnAA.Value = nupdnAA.Maximum
            nupdnAA.Value = iAA
        ElseIf Val(txtAA.Text) < CInt("1") Or Val(txtAA.Text) > CInt("1000") Then
            txtAA.ForeColor = Color.Red
        Else : nupdnAA.Value = CDec(Val(txtAA.Text))
        End If
    End Sub

    Private Sub txtHT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHT.KeyPress, txtHT.TextChanged
        txtHT.ForeColor = Color.Blue
        If Not IsNumeric(txtHT.Text) = True Then
            nupdnHT.Value = nupdnHT.Maximum
            nupdnHT.Value = intHT
        ElseIf Val(txtHT.Text) < CInt("0") Or Val(txtHT.Text) > CInt("65535") Then
            txtHT.ForeColor = Color.Red
        Else : nupdnHT.Value = CDec(Val(txtHT.Text))
        End If
    End Sub

    Private Sub txtMT_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMT.KeyPress, txtMT.TextChanged
        txtMT.ForeColor = Color.Blue
        If Not IsNumeric(txtMT.Text) = True Then
            nupdnMT.Value = nupdnMT.Maximum
            nupdnMT.Value = u16MT
        ElseIf Val(txtMT.Text) < CInt("0") Or Val(txtMT.Text) > CInt("65535") Then
            txtMT.ForeColor = Color.Red
        Else : nupdnMT.Value = CDec(Val(txtMT.Text))
        End If
    End Sub

    Private Sub txtA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtA.KeyPress, txtA.TextChanged
        txtA.ForeColor = Color.Blue
        ' Unlike its sibling handlers, this one leaves nupdnA and the blue colour as they are when
        ' the text is not numeric.
        If Not IsNumeric(txtA.Text) = True Then Exit Sub
        ' Out-of-range values turn red and are not copied to nupdnA. The accepted range is 66 to
        ' 1,100,000,000.
        If Val(txtA.Text) < CInt("66") Or Val(txtA.Text) > CInt("1100000000") Then
            txtA.ForeColor = Color.Red
        Else : nupdnA.Value = CDec(Val(txtA.Text))
        End If
    End Sub

    Private Sub txtD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtD.KeyPress, txtD.TextChanged
        txtD.ForeColor = Color.Blue
        If Not IsNumeric(txtD.Text) = True Then
            nupdnD.Value = nupdnD.Maximum
            nupdnD.Value = intD
        ElseIf Val(txtD.Text) < CInt("66") Or Val(txtD.Text) > CInt("1100000000") Then
            txtD.ForeColor = Color.Red
        Else : nupdnD.Value = CDec(Val(txtD.Text))
        End If
    End Sub

    Private Sub txtVI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVI.KeyPress, txtVI.TextChanged
        txtVI.ForeColor = Color.Blue
        If Not IsNumeric(txtVI.Text) = True Then
            nupdnVI.Value = nupdnVI.Maximum
            nupdnVI.Value = intVI
        ElseIf Val(txtVI.Text) < CInt("1") Or Val(txtVI.Text) > CInt("2560000") Then
            txtVI.ForeColor = Color.Red
        Else : nupdnVI.Value = CDec(Val(txtVI.Text))
        End If
    End Sub

    Private Sub txtVM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVM.KeyPress, txtVM.TextChanged
        txtVM.ForeColor = Color.Blue
        If Not IsNumeric(txtVM.Text) = True Then
            nupdnVM.Value = nupdnVM.Maximum
            nupdnVM.Value = intVM
        ElseIf Val(txtVM.Text) < CInt("1") Or Val(txtVM.Text) > CInt("2560000") Then
            txtVM.ForeColor = Color.Red
        Else : nupdnVM.Value = CDec(Val(txtVM.Text))
        End If
    End Sub

    ''' <summary>
    ''' Also runs on Click. Out-of-range or non-numeric text disables cmdSL, so only a value from
    ''' -2,560,000 to 2,560,000 can be sent.
    ''' </summary>
    Private Sub txtSL_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSL.Click, txtSL.KeyPress, txtSL.TextChanged
        txtSL.ForeColor = Color.Blue
        If Not IsNumeric(txtSL.Text) = True Then
            txtSL.ForeColor = Color.Red
            cmdSL.Enabled = False
        ElseIf Val(txtSL.Text) < -1 * CInt("2560000") Or Val(txtSL.Text) > CInt("2560000") Then
            txtSL.ForeColor = Color.Red
            cmdSL.Enabled = False
        Else : intSLnew = Val(txtSL.Text)
            cmdSL.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three option boxes. The joined "opt1,opt2,opt3" string is compared
    ''' with strOPT: blue means a pending change, black means it matches.
    ''' </summary>
    Private Sub txtOpt1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOpt3.KeyPress, txtOpt3.TextChanged, txtOpt2.KeyPress, txtOpt2.TextChanged, txtOpt1.KeyPress, txtOpt1.TextChanged
        fraOptionSet.ForeColor = Color.Blue
        strOPTnew = txtOpt1.Text & "," & txtOpt2.Text & "," & txtOpt3.Text
        If strOPTnew = strOPT Then fraOptionSet.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Red means the text is not numeric, blue means it differs from iEL, and black means it
    ''' matches iEL.
    ''' </summary>
    Private Sub txtENClineFT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtENClineFT.KeyPress, txtENClineFT.TextChanged
        If IsNumeric(txtENClineFT.Text) Then
            fraENCft.ForeColor = Color.Blue
            iELnew = CInt(txtENClineFT.Text)
            If iELnew = iEL Then fraENCft.ForeColor = Color.Black
        Else : fraENCft.ForeColor = Color.Red
        End If
    End Sub

    Private Sub txtPNft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPNft.KeyPress, txtPNft.TextChanged
        strPNnew = txtPNft.Text
        If strPNnew <> strPN Then fraPNft.ForeColor = Color.Blue Else fraPNft.ForeColor = Color.Black
    End Sub

    Private Sub txtSNft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSNft.KeyPress, txtSNft.TextChanged
        fraSNft.ForeColor = Color.Blue
        strSNnew = txtSNft.Text
        If strSNnew = strSN Then fraSNft.ForeColor = Color.Black
    End Sub

    Private Sub txtMSKft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCTLft.KeyPress, txtCTLft.TextChanged, txtFRQft.KeyPress, txtFRQft.TextChanged, txtPERft.KeyPress, txtPERft.TextChanged, txtMSKft.KeyPress, txtMSKft.TextChanged
        fraPWMft.ForeColor = Color.Blue
        ' OrElse stops at the first true term, so the bit tests only see values from 0 to 255; Val gives 0 for text that does
        ' not start with a number, and 0 fails the bit test for 2, 4 or 8. A valid value is 0 to
        ' 255, has at least one of bits 2, 4 or 8 set, and has bits 1 and 64 clear. For example, 6
        ' passes, 3 fails on bit 1, 16 fails because none of 2, 4 or 8 is set, and 72 fails on bit
        ' 64.
        If Val(txtCTLft.Text) < 0 OrElse Val(txtCTLft.Text) > 255 _
            OrElse (CLng(Val(txtCTLft.Text)) And 2) = 0 And (CLng(Val(txtCTLft.Text)) And 4) = 0 And (CLng(Val(txtCTLft.Text)) And 8) = 0 _
            OrElse Not IsNumeric(txtCTLft.Text) _
            OrElse (CLng(Val(txtCTLft.Text)) And 1) = 1 _
            OrElse (CLng(Val(txtCTLft.Text)) And 64) <> 0 Then
            fraPWMft.ForeColor = Color.Red
            txtCTLft.ForeColor = Color.Red
        Else : txtCTLft.ForeColor = Color.Black
        End If
        ' The field order mask, period, frequency, control must match how strPW is built for this
        ' comparison to turn black.
        strPWnew = txtMSKft.Text & "," & txtPERft.Text & "," & txtFRQft.Text & "," & txtCTLft.Text
        If strPWnew = strPW Then fraPWMft.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Sends the typed code as a flash-table key, the one key-taking command the drive has. The
    ''' drive does the checking; the box shows its answer in the colours VerifyWrite gives.
    ''' </summary>
    Private Sub cmdUnLock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUnLock.Click
        Try
            Garbage = serRead()
            serWrite("FT=" & txtUnlock.Text & Chr(iMsgTerm))
            msDelay(150)
            txtUnlock.ForeColor = VerifyWrite("FT=")
        Catch ex As Exception
            MsgBox("Check port number and port enabled!", MsgBoxStyle.Critical, "Communication Error")
        End Try
    End Sub

    Private Sub cmdSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSet.Click
        Dim timeoutTime As Double       'Catch ALL time-out condition for output to drive

        ' Every command button is greyed out first so that no other drive command can be sent
        ' while the write is still in progress.
        cmdRecall.Enabled = False       'Grey out Recall button - disarm
        cmdSet.Enabled = False          'Grey out Set button - disarm
        cmdSC0.Enabled = False          'Grey out SC 0 button - disarm
        cmdSC1.Enabled = False          'Grey out SC 1 button - disarm
        fraAppSelect.Enabled = False    'Grey out the App Select frame buttons - disarm
        cmdSL.Enabled = False           'Grey out S L button - disarm

        timeoutTime = DateAndTime.Timer

        ' DateAndTime.Timer counts seconds since midnight. After 2.5 s the loop gives up, shows
        ' the time-out in the status bar and goes on to write the settings anyway.
        Do Until blnInInterrupt = False 'Wait for being out of the serial COM event handler
            Application.DoEvents()
            If DateAndTime.Timer - timeoutTime > 2.5 Or DateAndTime.Timer < timeoutTime Then tsslCyriRioStat.Text = " CyriRio status:  Time out error*" : Exit Do 'Time-out condition
        Loop

        WriteSettings()     'SUBROUTINE: Write user settings to drive and EEPROM

        ' The save to EEPROM is skipped while mnuSVdisable is checked. The 1000 ms wait gives the
        ' drive time to finish saving.
        If Not mnuSVdisable.Checked Then
            Try
                serWrite("S" & Chr(iMsgTerm)) 'Save to EEPROM
                msDelay(1000)
            Catch ex As Exception
                MsgBox("Check port number and port enabled!", MsgBoxStyle.Critical, "Communication Error")
            End Try
        End If

        radRestoPrev.Enabled = True         'Enable restore previous button
        ' Only the branch without a recall re-enables the buttons here. With blnRecallOnSet set,
        ' they stay disabled after this method returns unless cmdRecall_Click enables them.
        If blnRecallOnSet = True Then
            cmdRecall_Click(0, e)           'Reacquire drive settings in Script
        Else
            ' Discards whatever reply is left in the buffer, so the next read starts clean.
            Garbage = serRead()
            msDelay(50)
            lblDLstatus.Text = "Status: Ready"
            cmdRecall.Enabled = True        'Enable Recall button
            cmdSet.Enabled = True           'Enable the Set button - re-arm
            cmdSC0.Enabled = True           'Enable SC 0 button - re-arm
            fraAppSelect.Enabled = True     'Enable the App Select frame - re-arm
            cmdSC1.Enabled = True           'Enable SC 1 button - re-arm
            cmdSL.Enabled = True            'Enable S L button
            cmdRecall.Focus()               'Change to Recall button focus
            blnHideProgBar = True           'Hide progress bar when serial events cease
            ' The usage timer is restarted 3000 ms after a successful Set because the settings
            ' changed.
            tUsageTimer.Interval = 3000     'Compile the usage data
            tUsageTimer.Enabled = True      'Start the usage timer since data changed
        End If

        'Power cycle needed prompt to user - change drive baud rate
        If blnAskPWRcycle Then
            ' The flag is cleared once the prompt is shown, so the message appears only once per
            ' change.
            MsgBox("Power cycle needed before baud rate change takes place.", MsgBoxStyle.Information, "Power Cycle Needed to Initialize")
            blnAskPWRcycle = False
        End If

    End Sub

    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuFaultFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFaultFrame.Click
        fraError.Visible = mnuFaultFrame.Checked
    End Sub

    ''' <summary>
    ''' Picks the S-record upgrade file and hands it to frmUpgrade, which takes the drive through
    ''' its boot loader on this form's port.
    ''' </summary>
    Private Sub mnuUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpgrade.Click
        ofdOpenUpgrade.Filter = "SEM Files(*.SEM)|*.SEM|mot Files(*.mot)|*.mot|All Files(*.*)|*.*"
        If ofdOpenUpgrade.ShowDialog() = DialogResult.OK Then
            strUpgd_File = ofdOpenUpgrade.FileName
            frmUpgrade.ShowDialog(Me)
            ' The dialog closes itself and is disposed here: disposed inside its own ShowDialog, its
            ' Disposed handler's wait keeps Mono's ShowDialog from returning.
            frmUpgrade.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' There is no About form; the program's own product, version and copyright are shown.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click, tbcmdInfo.Click
        With My.Application.Info
            MsgBox(.ProductName & vbCrLf & "Version " & .Version.ToString & vbCrLf & .Copyright, MsgBoxStyle.Information, "About " & .Title)
        End With
    End Sub

    ''' <summary>
    ''' Opens the manual at My.Settings.OnlineManual with the system's handler for it; where there
    ''' is none (or no address is set) a message says so.
    ''' </summary>
    Private Sub mnuOnlineManual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOnlineManual.Click, tbcmdHelp.Click
        Try
            Process.Start(My.Settings.OnlineManual)
        Catch ex As Exception
            MsgBox("The manual """ & My.Settings.OnlineManual & """ could not be opened:" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Online Manual")
        End Try
    End Sub

    ''' <summary>
    ''' Writes each parameter as the screen shows it (the value Set would write) to an XML file, one
    ''' element per mnemonic.
    ''' </summary>
    Private Sub mnuSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveSettings.Click, tbcmdSave.Click
        sfdSaveFile.Filter = "Parameter Files(*.xml)|*.xml"
        If sfdSaveFile.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            Call New XElement("Parameters", From field In ParamFields() Select New XElement(field.Key, field.Value.Read())).Save(sfdSaveFile.FileName)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Save Settings")
        End Try
    End Sub

    ''' <summary>
    ''' Puts each value of a parameter file into its control; the controls' own handlers then turn
    ''' the values that differ from the drive's Blue, and Set writes them. An empty element (a
    ''' radio group with no choice) is skipped; a bad value stops the load with a message.
    ''' </summary>
    Private Sub mnuSettingsOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSettingsOpen.Click, tbcmdOpen.Click
        ofdOpenApp.Filter = "Parameter Files(*.xml)|*.xml"
        If ofdOpenApp.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            Dim fields = ParamFields()
            For Each xParam As XElement In XElement.Load(ofdOpenApp.FileName).Elements
                If xParam.Value <> "" Then fields(xParam.Name.LocalName).Put(xParam.Value)
            Next
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Open Settings")
        End Try
    End Sub

    ''' <summary>
    ''' How each mnemonic of a parameter file is read from its control and put back, in the drive's
    ''' own units: spinners and text boxes that hold the value, radio groups whose n-th button
    ''' stands for n (as their handlers read them), and the fields shown through a table or bits.
    ''' </summary>
    Private Function ParamFields() As Dictionary(Of String, (Read As Func(Of String), Put As Action(Of String)))
        Dim fields As New Dictionary(Of String, (Read As Func(Of String), Put As Action(Of String))) From {
            {"MS", (Function() iMSELarray(nupdnMSEL.Value), Sub(v) nupdnMSEL.Value = MSELlookUPtbl(v))},
            {"EL", (Function() iELarray(nupdnEL.Value), Sub(v) nupdnEL.Value = EncLookUPtble(v))},
            {"BD", (Function() Strings.Left(strBDarray(nupdnBD.Value), 2), Sub(v) nupdnBD.Value = Array.FindIndex(strBDarray, Function(s) s <> "" And Strings.Left(s, 2) = v))},
            {"MU", (Function() nupdnMU.Value & "," & If(chkMU.Checked, 1, 0), Sub(v)
                                                                                 chkMU.Checked = v.EndsWith(",1")
                                                                                 nupdnMU.Value = Val(v)
                                                                             End Sub)},
            {"AO", (Function() BuildAttnOut(), Sub(v) BuildAttnOut(CInt(v)))},
            {"CI", (Function() If(chkCI1.Checked, 1, 0) + If(chkCI2.Checked, 2, 0), Sub(v)
                                                                                       chkCI1.Checked = v And 1
                                                                                       chkCI2.Checked = v And 2
                                                                                   End Sub)},
            {"IA", (Function() If(chkIA.Checked, 1, 0), Sub(v) chkIA.Checked = v And 1)}}
        For Each spin In {("MM", nupdnApp), ("EM", nupdnEM), ("HT", nupdnHT), ("RC", nupdnRC), ("HC", nupdnHC), ("A", nupdnA), ("D", nupdnD),
                          ("MT", nupdnMT), ("VI", nupdnVI), ("VM", nupdnVM), ("VF", nupdnVF), ("FE", nupdnFE), ("FM", nupdnFM), ("CM", nupdnCM),
                          ("EA", nupdnEA), ("SD", nupdnSD), ("ID", nupdnID), ("DD", nupdnDD), ("SP", nupdnSP), ("WT", nupdnWT), ("AS", nupdnAS),
                          ("CB", nupdnCB), ("LD", nupdnLD), ("LG", nupdnLG), ("LT", nupdnLT), ("MF", nupdnMF), ("TQ", nupdnTQ), ("SS", nupdnSS),
                          ("AF", nupdnAF), ("AC", nupdnAC), ("AD", nupdnAD), ("AA", nupdnAA), ("FX", nupdnFX)}
            fields.Add(spin.Item1, (Function() Format$(spin.Item2.Value), Sub(v) spin.Item2.Value = CDec(v)))
        Next
        For Each txt In {("DN", txtDN), ("C1", txtC1), ("C2", txtC2), ("SL", txtSL)}
            fields.Add(txt.Item1, (Function() txt.Item2.Text, Sub(v) txt.Item2.Text = v))
        Next
        For Each group In {("CE", {radCntCdis, radCntCenb, radCntCaddy}), ("CK", {radCKoff, radCK1, radCK2}), ("DG", {radDGenb, radDGdis}),
                           ("PY", {radPYdis, radPYenb}), ("QD", {radQDdis, radQDenb}), ("ES", {radES0, radES1, radES2, radES3}),
                           ("DE", {radDEdis, radDEenb}), ("AM", {radAM0, radAM1, radAM2, radAM3})}
            Dim rads() As RadioButton = group.Item2
            fields.Add(group.Item1, (Function() If(rads.Any(Function(r) r.Checked), CStr(Array.FindIndex(rads, Function(r) r.Checked)), ""), Sub(v) rads(CInt(v)).Checked = True))
        Next
        Return fields
    End Function

    Private Sub cmdSC1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSC1.Click
        Dim blnVerify As Boolean = True
        Dim myException As Exception

        Try
            ' The error register is read before and after calibration, and the fault frame is
            ' shown whenever it is not 0.
            serWrite("PR ER" & Chr(iMsgTerm))           'Read error register - before SC
            msDelay(150)
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            If Not Val(txtER.Text) = 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If

            serWrite("PR DE" & Chr(iMsgTerm))
            msDelay(150)
            'Get Drive Enable status
            iDE = CInt(SendToScript(serRead, "PR DE", False, False))
            ' Calibration needs the drive enable state to read 3, and any other value stops before
            ' the motor moves.
            If Not iDE = 3 Then
                MsgBox("      Drive is disabled!" & vbCrLf & "Recall and see 'Motion Settings' then enable.", MsgBoxStyle.Exclamation, "Error!")
                Exit Sub
            End If


            intPress = MsgBox("          Warning!" & vbCrLf & "Motor will rotate 1/2 revolution.", MsgBoxStyle.Critical Or MsgBoxStyle.OkCancel, "Caution!")
            If intPress = vbCancel Then Exit Sub

            serWrite("SC 1" & Chr(iMsgTerm))            'SC 1
            ' The form is disabled for the 4 s the motor turns, so no other command can be sent
            ' during calibration.
            Me.Enabled = False
            msDelay(4000)
            Me.Enabled = True
            ' Clears the calibration replies before status is asked for, so PR ST parses only its
            ' own answer.
            Garbage = serRead()
            msDelay(50)
            serWrite("PR ST" & Chr(iMsgTerm))            'Get status
            msDelay(150)
            iST = CInt(SendToScript(serRead, "PR ST", False, False))
            txtST.Text = Format(iST)
            BuildAccuStatus(iST)
            serWrite("PR ER" & Chr(iMsgTerm))           'Read error register - after SC
            msDelay(150)
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            If Not Val(txtER.Text) = 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If

            ' Resolution (ST64) is checked before direction (ST32), so the direction fix is only
            ' offered when ST64 is set.
            If chkST64.Checked = False Then
                MsgBox("Encoder resolution mismatch." & vbCrLf & "Check resolution or wiring.", MsgBoxStyle.Critical, "Error Message")
                Exit Sub
            End If

            If chkST32.Checked = False Then
                intPress = MsgBox("Encoder direction incorrect." & vbCrLf & "       Auto fix?  Else correct wiring.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Error Message")
                If intPress = vbYes Then
                    ' Toggles the direction: 1 becomes 0, and any other value becomes 1.
                    If Not nupdnFX.Value = 1 Then
                        nupdnFX.Value = 1
                    Else : nupdnFX.Value = 0
                    End If

                    ' The value sent is iFXnew, not nupdnFX.Value, so iFXnew must already reflect
                    ' the toggle above.
                    serWrite("FX=" & Format(iFXnew) & Chr(iMsgTerm))            'Set motor direction
                    msDelay(150)
                    ' VerifyWrite reports success as Color.Blue, and any other colour aborts
                    ' before the save to EEPROM.
                    txtFX.ForeColor = VerifyWrite("FX=", blnVerify)           'Verify motor direction
                    If Not txtFX.ForeColor = Color.Blue Then MsgBox("FX write error!", MsgBoxStyle.Exclamation, "Error") : Exit Sub
                    serWrite("S" & Chr(iMsgTerm))           'Save to EEPROM
                    msDelay(1000)


                    serWrite("SC 1" & Chr(iMsgTerm))            'SC 1
                    msDelay(4000)
                    Garbage = serRead()
                    msDelay(50)
                    serWrite("PR ST" & Chr(iMsgTerm))            'Get status
                    msDelay(150)
                    iST = CInt(SendToScript(serRead, "PR ST", False, False))
                    txtST.Text = Format(iST)
                    BuildAccuStatus(iST)

                    ' The fix counts as successful only when both status boxes are checked after
                    ' the second SC 1.
                    If chkST32.Checked = False Or chkST64.Checked = False Then
                        MsgBox("FX failed. Check wiring and hardware.", MsgBoxStyle.Exclamation, "Auto Correction Attempt Failed")
                    Else : MsgBox("Correct configuration." & vbCrLf & "  FX successful.", MsgBoxStyle.Information, "Message")
                    End If

                Else : Exit Sub
                End If
            Else : MsgBox("Correct configuration." & vbCrLf & " No action required.", MsgBoxStyle.Information, "Messages")
            End If

        Catch myException
            MsgBox(myException.ToString)
        End Try

        ' Runs after the Try block whether or not it caught an exception, but is skipped by every
        ' Exit Sub above.
        cmdRecall_Click(0, e)

    End Sub

    Private Sub cmdSC0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSC0.Click
        'Clear B0
        Dim myException As Exception
        Try
            serWrite("SC 0" & Chr(iMsgTerm))
            msDelay(1000)
            Garbage = serRead()
            msDelay(50)
            serWrite("PR ST" & Chr(iMsgTerm))            'Get status
            msDelay(150)
            iST = CInt(SendToScript(serRead, "PR ST", False, False))
            BuildAccuStatus(iST)
            txtST.Text = Format(iST)
        Catch myException
            ' Any exception in this block is reported as a port problem.
            MsgBox("Check port number and port enabled!", MsgBoxStyle.Critical, "Communication Error")
        End Try
    End Sub

    Private Sub cmdCF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCF.Click
        Try
            serWrite("CF=1" & Chr(iMsgTerm))        'Set Configuration Switches "ON"
            msDelay(150)
        Catch ex As Exception
            MsgBox("Check port number and port enabled!", MsgBoxStyle.Critical, "Communication Error")
        End Try
    End Sub

    ''' <summary>
    ''' Shows the last raw reply, as SendToScript received it.
    ''' </summary>
    Private Sub zzzlblDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles zzzlblDebug.Click
        lblDebug.Text = strSend2ScptDbg
    End Sub

    Private Sub cmdRestore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRestore.Click
        Dim GarbageDouble As String = ""
        Try
            If radRestoDef.Checked = True Then
                'Restore Defaults button pressed
                intPress = MsgBox("Are you sure you want to restore to factory defaults?" & vbCrLf & _
                                  "       Previous data values will be lost.", _
                                  MsgBoxStyle.YesNo + MsgBoxStyle.Question, _
                                  "Restore Defaults")

                If intPress = vbYes Then
                    cmdRecall.Enabled = False   'Grey out recall
                    ' Waits 1000 ms before sending FD 1, and another 2000 ms afterwards before
                    ' reading the reply.
                    msDelay(1000)
                    serWrite("FD 1" & Chr(iMsgTerm))               'Restore Defaults
                    msDelay(2000)
                    Garbage = serRead()
                    msDelay(50)
                    'Check that motor is not in motion - last line of defense
                    serWrite("PR ER" & vbCr)
                    msDelay(150)
                    ' A reply of "72" is reported as motion in progress. Any other reply leads to
                    ' a new port search through cmdFindCom_Click.
                    If SendToScript(serRead, "PR ER", False, False) = "72" Then
                        MsgBox("Stop motion before setting factory defaults.", MsgBoxStyle.Exclamation, "Restore Defaults While in Motion Error")
                    Else : cmdFindCom_Click(0, e)
                    End If

                    'Grey out Restore previous button and uncheck
                    radRestoPrev.Enabled = False    'Grey out Restore previous settings button
                    ' Restore previous stays unavailable after factory defaults until a Set
                    ' enables it again.
                    radRestoPrev.Checked = False
                End If
            Else
                cmdRecall.Enabled = False   'Grey out recall - disarmed
                cmdSet.Enabled = False
                cmdSC0.Enabled = False      'Grey out SC 0 button - disarm
                cmdSC1.Enabled = False      'Grey out SC 1 button - disarm

                Previous()
                serWrite("S" & Chr(iMsgTerm))       'Save to EEPROM
                msDelay(1000)
                ' The text is captured before cmdRecall_Click and written back after it.
                ' txtDefaults then shows this header over the list as it stood before the recall.
                GarbageDouble = "Previous mnemonic values restored:" & vbCrLf & txtDefaults.Text
                cmdRecall_Click(0, e)
                txtDefaults.Text = GarbageDouble

                'Power cycle needed prompt to user - change drive baud rate
                If blnAskPWRcycle Then
                    MsgBox("Power cycle needed before baud rate change takes place.", MsgBoxStyle.Exclamation, "Power Cycle Needed to Initialize")
                    blnAskPWRcycle = False
                End If
            End If

        Catch myException As Exception
            MsgBox(myException.ToString)
        End Try
        ' Recall is available again however the restore ended.
        cmdRecall.Enabled = True

    End Sub

End Class
