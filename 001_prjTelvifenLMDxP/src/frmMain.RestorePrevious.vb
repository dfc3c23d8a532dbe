' Restores a drive's earlier parameter set over the serial link. For each setting, the current
' value is compared with its saved "prev" counterpart, and only settings that differ are written.
' Each write sends "XX=value" ended by Chr(iMsgTerm), waits, colours the matching control with the
' result of VerifyWrite, and appends the same assignment to txtDefaults as a log. The error
' register is read with "PR ER" before and after the writes, and the progress bar steps through 1,
' 25, 50, 75 and 100. An exception stops every write after the failing one, and the restore option
' is turned off at the end.
Imports System.Array
Imports System.Text
Imports Microsoft.VisualBasic.FileIO

Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Order matters here. Every command is built with the current iMsgTerm, and the PY block can
    ''' change that terminator partway through. Every write after the PY block therefore ends with
    ''' the new character.
    ''' </summary>
    Sub Previous()
        ' Passed to every VerifyWrite call. Nothing in this method assigns it after its initial
        ' True.
        Dim blnSet As Boolean = True
        ' Set only in the Catch. It decides whether the bar finishes red or green.
        Dim blnWriteFailed As Boolean = False

        Try
            ' Adds a line break so this restore's log lines start on a fresh line after any
            ' earlier text in txtDefaults.
            txtDefaults.Text += vbCrLf       'new parameters
            ' Sends "PR ER" and waits 150 ms so the drive's reply has time to arrive before
            ' serRead collects it.
            serWrite("PR ER" & Chr(iMsgTerm))
            msDelay(150)
            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            ' Val reads the leading number of the reply text, so "0" or an empty reply leaves the
            ' fault frame hidden. A reply of "4" shows the frame and ticks the menu item.
            If Val(txtER.Text) <> 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If
            ' The bar is shown at 1 in blue while writes are in progress. Each later quarter mark
            ' is set by hand between groups of writes.
            ssbProgBar.Visible = True
            ssbProgBar.Value = 1
            ssbProgBar.ForeColor = Color.Blue
            lblDLstatus.Text = "Status: Writing"
            ' Reads whatever is still waiting on the port into Garbage. Leftover input from the
            ' error query is then not present when the first VerifyWrite reads its reply.
            Garbage = serRead()
            msDelay(50)
            'Check Motor Mode
            If iMM <> iMMprev Then
                ' Every block below has the same shape: send the saved value, wait 150 ms, put
                ' VerifyWrite's returned colour on a control, then log the line. The log line is
                ' appended whatever colour VerifyWrite returns.
                serWrite("MM=" & Format(iMMprev) & Chr(iMsgTerm))
                msDelay(150)
                fraAppSelect.ForeColor = VerifyWrite("MM=", blnSet)
                txtDefaults.Text += "MM=" & Format(iMMprev) & vbCrLf
            End If
            'Check Bus Voltage
            If intBD <> intBDprev Then
                serWrite("BD=" & Format(intBDprev) & Chr(iMsgTerm))
                msDelay(150)
                txtBD.ForeColor = VerifyWrite("BD=", blnSet)
                txtDefaults.Text += "BD=" & Format(intBDprev) & vbCrLf
                ' Only a Blue result from VerifyWrite raises blnAskPWRcycle. A failed bus-setting
                ' write leaves the flag as it was.
                If txtBD.ForeColor = Color.Blue Then
                    blnAskPWRcycle = True
                End If
            End If
            'Check current envelope
            If iCE <> iCEprev Then
                serWrite("CE=" & Format(iCEprev) & Chr(iMsgTerm))
                msDelay(150)
                fraContC.ForeColor = VerifyWrite("CE=", blnSet)
                txtDefaults.Text += "CE=" & Format(iCEprev) & vbCrLf
            End If
            'Check Checksum
            If iCK <> iCKprev Then
                serWrite("CK=" & Format(iCKprev) & Chr(iMsgTerm))
                msDelay(150)
                ' blnCKenb follows the saved value (nonzero gives True) and is set before
                ' VerifyWrite runs. Any code that reads it during that call already sees the
                ' restored checksum state.
                If iCKprev <> 0 Then
                    blnCKenb = True
                Else : blnCKenb = False
                End If
                fraCheckSum.ForeColor = VerifyWrite("CK=", blnSet)
                txtDefaults.Text += "CK=" & Format(iCKprev) & vbCrLf
            End If
            'Check Data Gather
            If iDG <> iDGprev Then
                serWrite("DG=" & Format(iDGprev) & Chr(iMsgTerm))
                msDelay(150)
                fraDG.ForeColor = VerifyWrite("DG=", blnSet)
                txtDefaults.Text += "DG=" & Format(iDGprev) & vbCrLf
            End If
            'check Drive Name
            If (strDN <> strDNprev) And (Asc(strDNprev) <> 33) Then
                serWrite("DN=" & Format(strDNprev) & Chr(iMsgTerm))
                msDelay(150)
                txtDN.ForeColor = VerifyWrite("DN=", blnSet)
                txtDefaults.Text += "DN=" & Format(strDNprev) & vbCrLf
                ' strDN is the only current value this method updates itself, and only when
                ' VerifyWrite returns Blue. Other settings keep their current variables unchanged.
                If txtDN.ForeColor = Color.Blue Then
                    strDN = strDNprev
                End If
            End If
            'check error mask
            If iEM <> iEMprev Then
                serWrite("EM=" & Format(iEMprev) & Chr(iMsgTerm))
                msDelay(150)
                txtEM.ForeColor = VerifyWrite("EM=", blnSet)
                txtDefaults.Text += "EM=" & Format(iEMprev) & vbCrLf
            End If
            'check Echo State, select external PB control
            If iPY <> iPYprev Then
                ' The PY command itself still goes out with the terminator that was in force
                ' before this block.
                serWrite("PY=" & Format(iPYprev) & Chr(iMsgTerm))
                msDelay(150)
                ' PY=1 switches the terminator to line feed (10); any other value switches it to
                ' carriage return (13). For example, with iMsgTerm at 13 and iPYprev = 1, "PY=1"
                ' goes out with CR, then a lone LF, and every later command ends with LF.
                If iPYprev = 1 Then  'echo is ON
                    blnParty = True
                    ' Writes straight to SerialPort1 rather than through serWrite.
                    SerialPort1.Write(Chr(10))      'esnure this is the last character echoed in the script
                    iMsgTerm = 10
                Else
                    blnParty = False
                    iMsgTerm = 13
                End If
                fraPY.ForeColor = VerifyWrite("PY=", blnSet)
                txtDefaults.Text += "PY=" & Format(iPYprev) & vbCrLf
            End If
            'check encoder direction
            If iQD <> iQDprev Then
                serWrite("QD=" & Format(iQDprev) & Chr(iMsgTerm))
                msDelay(150)
                fraQD.ForeColor = VerifyWrite("QD=", blnSet)
                txtDefaults.Text += "QD=" & Format(iQDprev) & vbCrLf
            End If
            'check SP Encoder Speed
            If iES <> iESprev Then
                serWrite("ES=" & Format(iESprev) & Chr(iMsgTerm))
                msDelay(150)
                fraES.ForeColor = VerifyWrite("ES=", blnSet)
                txtDefaults.Text += "ES=" & Format(iESprev) & vbCrLf
            End If
            'Check closed loop numerator
            If lngC1 <> lngC1prev Then
                serWrite("C1=" & Format(lngC1prev) & Chr(iMsgTerm))
                msDelay(150)
                txtC1.ForeColor = VerifyWrite("C1=", blnSet)
                txtDefaults.Text += "C1=" & Format(lngC1prev) & vbCrLf
            End If
            'Check closed loop denominator
            If lngC2 <> lngC2prev Then
                serWrite("C2=" & Format(lngC2prev) & Chr(iMsgTerm))
                msDelay(150)
                txtC2.ForeColor = VerifyWrite("C2=", blnSet)
                txtDefaults.Text += "C2=" & Format(lngC2prev) & vbCrLf
            End If
            'Check Dwell (if Dwell is enabled)
            If (iDE <> iDEprev) And (fraDE.Enabled = True) Then
                serWrite("DE=" & Format(iDEprev) & Chr(iMsgTerm))
                msDelay(150)
                fraDE.ForeColor = VerifyWrite("DE=", blnSet)
                txtDefaults.Text += "DE=" & Format(iDEprev) & vbCrLf
            End If
            'Check Speed Loop Settling Band
            If iMSEL <> iMSELprev Then
                serWrite("MS=" & Format(iMSELprev) & Chr(iMsgTerm))
                msDelay(150)
                txtMSEL.ForeColor = VerifyWrite("MS=", blnSet)
                txtDefaults.Text += "MS=" & Format(iMSELprev) & vbCrLf
            End If

            ' Comparison binds tighter than And in the condition below, so each test reads as
            ' (value differs) And (control enabled). HT, RC and HC are skipped while their text
            ' boxes are disabled.
            ssbProgBar.Value = 25

            If intHT <> intHTprev And txtHT.Enabled = True Then
                serWrite("HT=" & Format(intHTprev) & Chr(iMsgTerm))
                msDelay(150)
                txtHT.ForeColor = VerifyWrite("HT=", blnSet)
                txtDefaults.Text += "HT=" & Format(intHTprev) & vbCrLf
            End If
            If iRC <> iRCprev And txtRC.Enabled = True Then
                serWrite("RC=" & Format(iRCprev) & Chr(iMsgTerm))
                msDelay(150)
                txtRC.ForeColor = VerifyWrite("RC=", blnSet)
                txtDefaults.Text += "RC=" & Format(iRCprev) & vbCrLf
            End If
            If iHC <> iHCprev And txtHC.Enabled = True Then
                serWrite("HC=" & Format(iHCprev) & Chr(iMsgTerm))
                msDelay(150)
                txtHC.ForeColor = VerifyWrite("HC=", blnSet)
                txtDefaults.Text += "HC=" & Format(iHCprev) & vbCrLf
            End If
            If intA <> intAprev Then
                serWrite("A=" & Format(intAprev) & Chr(iMsgTerm))
                msDelay(150)
                txtA.ForeColor = VerifyWrite("A=", blnSet)
                txtDefaults.Text += "A=" & Format(intAprev) & vbCrLf
            End If
            If intD <> intDprev Then
                serWrite("D=" & Format(intDprev) & Chr(iMsgTerm))
                msDelay(150)
                txtD.ForeColor = VerifyWrite("D=", blnSet)
                txtDefaults.Text += "D=" & Format(intDprev) & vbCrLf
            End If
            'Check motor type
            If u16MT <> u16MTprev Then
                serWrite("MT=" & Format(u16MTprev) & Chr(iMsgTerm))
                msDelay(150)
                txtMT.ForeColor = VerifyWrite("MT=", blnSet)
                txtDefaults.Text += "MT=" & Format(u16MTprev) & vbCrLf
            End If
            If intVI <> intVIprev Then
                serWrite("VI=" & Format(intVIprev) & Chr(iMsgTerm))
                msDelay(150)
                txtVI.ForeColor = VerifyWrite("VI=", blnSet)
                txtDefaults.Text += "VI=" & Format(intVIprev) & vbCrLf
            End If
            If intVM <> intVMprev Then
                serWrite("VM=" & Format(intVMprev) & Chr(iMsgTerm))
                msDelay(150)
                txtVM.ForeColor = VerifyWrite("VM=", blnSet)
                txtDefaults.Text += "VM=" & Format(intVMprev) & vbCrLf
            End If
            ' When blnFactory is False, SL is forced to zero in all three variables and "SL 0" is
            ' sent with a space instead of "=". That path colours txtSL black directly, skips
            ' VerifyWrite and adds no log line. Otherwise SL follows the usual changed-value path.
            If Not blnFactory Then  'this parameter is diffent from the factory default
                intSLprev = 0
                intSL = 0
                intSLnew = 0
                serWrite("SL 0" & Chr(iMsgTerm))
                msDelay(150)
                txtSL.ForeColor = Color.Black
            ElseIf intSL <> intSLprev Then
                serWrite("SL=" & Format(intSLprev) & Chr(iMsgTerm))
                msDelay(150)
                txtSL.ForeColor = VerifyWrite("SL=", blnSet)
                txtDefaults.Text += "SL=" & Format(intSLprev) & vbCrLf
            End If
            If iVF <> iVFprev Then
                serWrite("VF=" & Format(iVFprev) & Chr(iMsgTerm))
                msDelay(150)
                txtVF.ForeColor = VerifyWrite("VF=", blnSet)
                txtDefaults.Text += "VF=" & Format(iVFprev) & vbCrLf
            End If

            If iFE <> iFEprev Then
                serWrite("FE=" & Format(iFEprev) & Chr(iMsgTerm))
                msDelay(150)
                txtFE.ForeColor = VerifyWrite("FE=", blnSet)
                txtDefaults.Text += "FE=" & Format(iFEprev) & vbCrLf
            End If

            If iFM <> iFMprev Then
                serWrite("FM=" & Format(iFMprev) & Chr(iMsgTerm))
                msDelay(150)
                txtFM.ForeColor = VerifyWrite("FM=", blnSet)
                txtDefaults.Text += "FM=" & Format(iFMprev) & vbCrLf
            End If
            If iCM <> iCMprev Then
                serWrite("CM=" & Format(iCMprev) & Chr(iMsgTerm))
                msDelay(150)
                txtCM.ForeColor = VerifyWrite("CM=", blnSet)
                txtDefaults.Text += "CM=" & Format(iCMprev) & vbCrLf
            End If
            If iCI <> iCIprev Then
                serWrite("CI=" & Format(iCIprev) & Chr(iMsgTerm))
                msDelay(150)
                fraCI.ForeColor = VerifyWrite("CI=", blnSet)
                txtDefaults.Text += "CI=" & Format(iCIprev) & vbCrLf
            End If
            If iSD <> iSDprev Then
                serWrite("SD=" & Format(iSDprev) & Chr(iMsgTerm))
                msDelay(150)
                txtSD.ForeColor = VerifyWrite("SD=", blnSet)
                txtDefaults.Text += "SD=" & Format(iSDprev) & vbCrLf
            End If
            If iID <> iIDprev Then
                serWrite("ID=" & Format(iIDprev) & Chr(iMsgTerm))
                msDelay(150)
                txtID.ForeColor = VerifyWrite("ID=", blnSet)
                txtDefaults.Text += "ID=" & Format(iIDprev) & vbCrLf
            End If

            ssbProgBar.Value = 50

            If iDD <> iDDprev Then
                serWrite("DD=" & Format(iDDprev) & Chr(iMsgTerm))
                msDelay(150)
                txtDD.ForeColor = VerifyWrite("DD=", blnSet)
                txtDefaults.Text += "DD=" & Format(iDDprev) & vbCrLf
            End If
            If intAO <> intAOprev Then
                serWrite("AO=" & Format(intAOprev) & Chr(iMsgTerm))
                msDelay(150)
                fraAO.ForeColor = VerifyWrite("AO=", blnSet)
                txtDefaults.Text += "AO=" & Format(intAOprev) & vbCrLf
            End If
            If iSP <> iSPprev Then
                serWrite("SP=" & Format(iSPprev) & Chr(iMsgTerm))
                msDelay(150)
                txtSP.ForeColor = VerifyWrite("SP=", blnSet)
                txtDefaults.Text += "SP=" & Format(iSPprev) & vbCrLf
            End If
            If iEA <> iEAprev Then
                serWrite("EA=" & Format(iEAprev) & Chr(iMsgTerm))
                msDelay(150)
                txtEA.ForeColor = VerifyWrite("EA=", blnSet)
                txtDefaults.Text += "EA=" & Format(iEAprev) & vbCrLf
            End If
            If iIA <> iIAprev Then
                serWrite("IA=" & Format(iIAprev) & Chr(iMsgTerm))
                msDelay(150)
                fraIA.ForeColor = VerifyWrite("IA=", blnSet)
                txtDefaults.Text += "IA=" & Format(iIAprev) & vbCrLf
            End If
            If iWT <> iWTprev Then
                serWrite("WT=" & Format(iWTprev) & Chr(iMsgTerm))
                msDelay(150)
                txtWT.ForeColor = VerifyWrite("WT=", blnSet)
                txtDefaults.Text += "WT=" & Format(iWTprev) & vbCrLf
            End If
            ' AS is written when it changed and either the saved value is below 2 or blnMDT is
            ' False. For example, iASprev = 3 with blnMDT True is skipped, while iASprev = 1 is
            ' written either way.
            If (iAS <> iASprev) And (iASprev < 2 Or blnMDT = False) Then
                serWrite("AS=" & Format(iASprev) & Chr(iMsgTerm))
                msDelay(150)
                txtAS.ForeColor = VerifyWrite("AS=", blnSet)
                txtDefaults.Text += "AS=" & Format(iASprev) & vbCrLf
            End If
            If iEL <> iELprev Then
                serWrite("EL=" & Format(iELprev) & Chr(iMsgTerm))
                msDelay(150)
                txtEL.ForeColor = VerifyWrite("EL=", blnSet)
                txtDefaults.Text += "EL=" & Format(iELprev) & vbCrLf
            End If

            If iCB <> iCBprev Then
                serWrite("CB=" & Format(iCBprev) & Chr(iMsgTerm))
                msDelay(150)
                txtCB.ForeColor = VerifyWrite("CB=", blnSet)
                txtDefaults.Text += "CB=" & Format(iCBprev) & vbCrLf
            End If

            ssbProgBar.Value = 75

            If intLD <> intLDprev Then
                serWrite("LD=" & Format(intLDprev) & Chr(iMsgTerm))
                msDelay(150)
                txtLD.ForeColor = VerifyWrite("LD=", blnSet)
                txtDefaults.Text += "LD=" & Format(intLDprev) & vbCrLf
            End If
            If intLG <> intLGprev Then
                serWrite("LG=" & Format(intLGprev) & Chr(iMsgTerm))
                msDelay(150)
                txtLG.ForeColor = VerifyWrite("LG=", blnSet)
                txtDefaults.Text += "LG=" & Format(intLGprev) & vbCrLf
            End If
            If u16LT <> u16LTprev Then
                serWrite("LT=" & Format(u16LTprev) & Chr(iMsgTerm))
                msDelay(150)
                txtLT.ForeColor = VerifyWrite("LT=", blnSet)
                txtDefaults.Text += "LT=" & Format(u16LTprev) & vbCrLf
            End If
            ' The text is sent without Format, and the write happens only while txtMU is enabled.
            If strMU <> strMUprev And (txtMU.Enabled = True) Then
                serWrite("MU=" & strMUprev & Chr(iMsgTerm))
                msDelay(150)
                txtMU.ForeColor = VerifyWrite("MU=", blnSet)
                txtDefaults.Text += "MU=" & Format(strMUprev) & vbCrLf
            End If
            If intMF <> intMFprev And (txtMF.Enabled = True) Then
                serWrite("MF=" & Format(intMFprev) & Chr(iMsgTerm))
                msDelay(150)
                txtMF.ForeColor = VerifyWrite("MF=", blnSet)
                txtDefaults.Text += "MF=" & Format(intMFprev) & vbCrLf
            End If
            ' Torque is restored only while fraTorque is enabled.
            If (iTQ <> iTQprev) And (fraTorque.Enabled = True) Then
                serWrite("TQ=" & Format(iTQprev) & Chr(iMsgTerm))
                msDelay(150)
                txtTQ.ForeColor = VerifyWrite("TQ=", blnSet)
                txtDefaults.Text += "TQ=" & Format(iTQprev) & vbCrLf
            End If
            If intSS <> intSSprev Then
                ' With blnMDT False the empty branch does nothing, so a changed intSS is neither
                ' sent nor logged. With blnMDT True it goes out under the TS mnemonic and is shown
                ' in txtSS.
                If blnMDT = False Then
                Else
                    serWrite("TS=" & Format(intSSprev) & Chr(iMsgTerm))
                    msDelay(150)
                    txtSS.ForeColor = VerifyWrite("TS=", blnSet)
                    txtDefaults.Text += "TS=" & Format(intSSprev) & vbCrLf
                End If
            End If

            If iAF <> iAFprev Then
                serWrite("AF=" & Format(iAFprev) & Chr(iMsgTerm))
                msDelay(150)
                txtAF.ForeColor = VerifyWrite("AF=", blnSet)
                txtDefaults.Text += "AF=" & Format(iAFprev) & vbCrLf
            End If
            If iAC <> iACprev Then
                serWrite("AC=" & Format(iACprev) & Chr(iMsgTerm))
                msDelay(150)
                txtAC.ForeColor = VerifyWrite("AC=", blnSet)
                txtDefaults.Text += "AC=" & Format(iACprev) & vbCrLf
            End If
            If iAD <> iADprev Then
                serWrite("AD=" & Format(iADprev) & Chr(iMsgTerm))
                msDelay(150)
                txtAD.ForeColor = VerifyWrite("AD=", blnSet)
                txtDefaults.Text += "AD=" & Format(iADprev) & vbCrLf
            End If
            If iAA <> iAAprev Then
                serWrite("AA=" & Format(iAAprev) & Chr(iMsgTerm))
                msDelay(150)
                txtAA.ForeColor = VerifyWrite("AA=", blnSet)
                txtDefaults.Text += "AA=" & Format(iAAprev) & vbCrLf
            End If
            If iAM <> iAMprev Then
                serWrite("AM=" & Format(iAMprev) & Chr(iMsgTerm))
                msDelay(150)
                fraAM.ForeColor = VerifyWrite("AM=", blnSet)
                txtDefaults.Text += "AM=" & Format(iAMprev) & vbCrLf
            End If
            ' PW is written only when blnMForce is True, even if the saved text differs.
            If blnMForce = True And strPW <> strPWprev Then
                serWrite("PW=" & strPWprev & Chr(iMsgTerm))
                msDelay(150)
                fraPW.ForeColor = VerifyWrite("PW=", blnSet)
                txtDefaults.Text += "PW=" & Format(strPWprev) & vbCrLf
            End If

            ' A second error query after all writes shows faults raised by the restored settings.
            serWrite("PR ER" & Chr(iMsgTerm))
            msDelay(150)

            txtER.Text = SendToScript(serRead, "PR ER", False, False)
            ' This only ever shows the fault frame, never hides it. A frame opened by the first
            ' query stays visible even if this reply is 0.
            If Val(txtER.Text) <> 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If

        Catch excError As Exception
            ' Commands already sent before the failure stay applied. The later ones are skipped,
            ' and the message tells the user so.
            blnWriteFailed = True
            MsgBox("Write mnemonic error. The settings after the failing one were not written." & vbCrLf & vbCrLf & excError.Message, MsgBoxStyle.Critical, "Error")
        End Try
        ' This runs even after an exception, with the restore option disabled. The bar ends at
        ' 100, in red if the writes were stopped and in green otherwise.
        ssbProgBar.Value = 100
        ssbProgBar.ForeColor = If(blnWriteFailed, Color.Red, Color.Green)
        radRestoPrev.Enabled = False
        radRestoPrev.Checked = False
    End Sub

End Class
