' Sends the user's edited drive settings to the device over the serial link, one mnemonic command
' at a time, and checks each write. A control whose ForeColor is Blue marks a pending edit. For
' each one the code writes "XX=value" plus the terminator character iMsgTerm, pauses, and gives
' the control the Color that VerifyWrite returns. When that color is Black, the pending ...new
' variable is copied into the current one. The error register is read with "PR ER" before and
' after the writes, and factory mode adds writes that are each opened by an FT selector and closed
' with FT=0. The order of the blocks matters because EM sets blnHeader and PY sets iMsgTerm, and
' both are used by every later command.
Imports System
Imports VB = Microsoft.VisualBasic

Imports System.IO.Ports
Imports Microsoft.Win32


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole write pass inside one Try, so an exception at any step stops the remaining
    ''' writes. Settings already written and committed before that point keep their new values and
    ''' colors.
    ''' </summary>
    Sub WriteSettings()
        ' Passed to every VerifyWrite call. It stays True until the EM block, so the MM write is
        ' always verified with it True. From the EM block on, it is False whenever the relevant EM
        ' value is 1 or 2.
        Dim blnHeader As Boolean = True
        ' Set only by the Catch. The code after End Try reads it to choose the final bar color and
        ' status text.
        Dim blnWriteFailed As Boolean = False
        Try
            ' Reads and discards whatever is waiting on the port, so the reply read for "PR ER"
            ' holds only the answer to that query.
            Garbage = serRead()

            msDelay(50)

            ' Queries the device error register before any setting is changed. The later pause
            ' gives the reply time to arrive before serRead collects it.
            serWrite("PR ER" & Chr(iMsgTerm))

            msDelay(150)
            ' SendToScript receives the raw reply and the command text, and its result becomes the
            ' displayed error code.
            txtER.Text = SendToScript(serRead(), "PR ER", False, False)

            ' Val turns non-numeric text into 0, so only a reply that reads as a nonzero number
            ' opens the fault frame and checks its menu item.
            If val(txtER.Text) <> 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If


            ' Called before any write is sent, so StorePrev sees the current values, not the ones
            ' about to be committed.
            StorePrev()

            ' The bar starts at 1 and is raised to 25, 50 and 75 at fixed points in the sequence.
            ' These steps mark positions in the code, not a count of settings actually written.
            ssbProgBar.Visible = True
            ssbProgBar.Value = 1
            ssbProgBar.ForeColor = Color.Blue
            lblDLstatus.Text = "Status: Writing"
            Garbage = serRead()

            msDelay(50)

            ' clrVerifyCOL is Blue under recall-on-set and Black otherwise. The BD and DN blocks
            ' compare against it instead of Black, and it is reset to Blue at the end of the
            ' method.
            If blnRecallOnSet = True Then
                clrVerifyCOL = Color.Blue
            Else
                clrVerifyCOL = Color.Black
            End If


            ' MM goes first and is verified while blnHeader still holds its initial True.
            If fraAppSelect.ForeColor = Color.Blue Then
                serWrite("MM=" & Format(iMMnew, "") & Chr(iMsgTerm))
                msDelay(150)

                ' The color VerifyWrite returns becomes the control's color, and only Black causes
                ' the pending value to be committed. Every later verified block follows this same
                ' pattern.
                fraAppSelect.ForeColor = VerifyWrite("MM=", blnHeader)
                If fraAppSelect.ForeColor = Color.Black Then iMM = iMMnew ' if write verified, set MM value
            End If


            If txtEM.ForeColor = Color.Blue Then
                serWrite("EM=" & Format(iEMnew, "") & Chr(iMsgTerm))
                msDelay(150)
                ' The reply to the EM write is checked under the mode still in force, so blnHeader
                ' follows the old iEM here. For example, with iEM = 1 and iEMnew = 0, this verify
                ' runs with blnHeader False.
                If (iEM) = 1 Or (iEM) = 2 Then blnHeader = False Else blnHeader = True
                txtEM.ForeColor = VerifyWrite("EM=", blnHeader)
                If txtEM.ForeColor = Color.Black Then iEM = iEMnew ' if write verified, set EM value
                ' From here on, blnHeader follows the requested iEMnew, whether or not the write
                ' above was verified. In the example, it becomes True for every later setting.
                If iEMnew = 1 Or iEMnew = 2 Then blnHeader = False Else blnHeader = True
            Else
                ' With no EM edit pending, blnHeader follows the current iEM.
                If (iEM) = 1 Or (iEM) = 2 Then blnHeader = False Else blnHeader = True
            End If



            If txtBD.ForeColor = Color.Blue Then
                serWrite("BD=" & Format(intBDnew, "") & Chr(iMsgTerm))
                msDelay(150)
                ' A BD write is sent and verified with the old iMsgTerm and header mode, just like
                ' the other settings.
                txtBD.ForeColor = VerifyWrite("BD=", blnHeader)
                If txtBD.ForeColor = Color.Black Then intBD = intBDnew ' if write verified, set BD value

                ' Compared against clrVerifyCOL rather than Black, so under recall-on-set a Blue
                ' result also raises blnAskPWRcycle.
                If txtBD.ForeColor = clrVerifyCOL Then blnAskPWRcycle = True ' edit must flag message to power down to activate baud rate.
            End If


            If fraContC.ForeColor = Color.Blue Then
                serWrite("CE=" & Format(iCEnew, "") & Chr(iMsgTerm))
                msDelay(150)
                fraContC.ForeColor = VerifyWrite("CE=", blnHeader)
                If fraContC.ForeColor = Color.Black Then iCE = iCEnew ' if write verified, set CE value
            End If

            If fraCheckSum.ForeColor = Color.Blue Then
                serWrite("CK=" & Format(iCKnew, "") & Chr(iMsgTerm))
                msDelay(150)
                ' blnCKenb follows iCKnew as soon as the command is sent, before verification and
                ' whatever VerifyWrite returns.
                If iCKnew <> 0 Then blnCKenb = True Else blnCKenb = False
                fraCheckSum.ForeColor = VerifyWrite("CK=", blnHeader)
                If fraCheckSum.ForeColor = Color.Black Then iCK = iCKnew ' if write verified, set CK value
            End If


            If fraDG.ForeColor = Color.Blue Then
                serWrite("DG=" & Format(iDGnew, "") & Chr(iMsgTerm))
                msDelay(150)
                fraDG.ForeColor = VerifyWrite("DG=", blnHeader)
                If fraDG.ForeColor = Color.Black Then iDG = iDGnew ' if write verified, set DG value
            End If


            If txtDN.ForeColor = Color.Blue Then
                ' Format with an empty format string converts the value to its plain text form;
                ' every numeric block builds its command the same way.
                serWrite("DN=" & Format(strDNnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtDN.ForeColor = VerifyWrite("DN=", blnHeader)
                ' The DN value is committed when the result equals clrVerifyCOL. Under
                ' recall-on-set that means Blue, not Black.
                If txtDN.ForeColor = clrVerifyCOL Then strDN = strDNnew
            End If


            If fraPY.ForeColor = Color.Blue Then
                serWrite("PY=" & Format(iPYnew, "") & Chr(iMsgTerm))
                msDelay(150)
                ' The PY command itself has already gone out with the old terminator. The
                ' terminator switch below only affects commands sent after it, including the
                ' VerifyWrite exchange.
                If iPYnew = 1 Then
                    blnParty = True

                    ' Sends a bare line feed straight to SerialPort1, bypassing serWrite, right
                    ' after PY=1 and before it is verified.
                    SerialPort1.Write(Chr(10))
                    iMsgTerm = 10
                Else
                    blnParty = False
                    ' Any PY value other than 1 selects carriage return (13) as the terminator.
                    ' iMsgTerm changes whether or not the PY write is later verified.
                    iMsgTerm = 13

                End If
                ' blnParty and iMsgTerm have already been switched, so this verification runs
                ' under the new terminator.
                fraPY.ForeColor = VerifyWrite("PY=", blnHeader)
                If fraPY.ForeColor = Color.Black Then iPY = iPYnew ' if write verified, set PY value
            End If


            If fraQD.ForeColor = Color.Blue Then
                serWrite("QD=" & Format(iQDnew, "") & Chr(iMsgTerm))
                msDelay(150)
                fraQD.ForeColor = VerifyWrite("QD=", blnHeader)
                If fraQD.ForeColor = Color.Black Then iQD = iQDnew ' if write verified, set QD value
            End If


            If fraES.ForeColor = Color.Blue Then
                serWrite("ES=" & Format(iESnew, "") & Chr(iMsgTerm))
                msDelay(150)
                fraES.ForeColor = VerifyWrite("ES=", blnHeader)
                If fraES.ForeColor = Color.Black Then iES = iESnew ' if write verified, set ES value
            End If


            If txtC1.ForeColor = Color.Blue Then
                serWrite("C1=" & Format(lngC1new, "") & Chr(iMsgTerm))
                msDelay(150)
                txtC1.ForeColor = VerifyWrite("C1=", blnHeader)
                If txtC1.ForeColor = Color.Black Then lngC1 = lngC1new
            End If

            If txtC2.ForeColor = Color.Blue Then
                serWrite("C2=" & Format(lngC2new, "") & Chr(iMsgTerm))
                msDelay(150)
                txtC2.ForeColor = VerifyWrite("C2=", blnHeader)
                If txtC2.ForeColor = Color.Black Then lngC2 = lngC2new ' if write verified, set C2 value
            End If


            ' DE is sent only while its frame is enabled. A Blue but disabled frame keeps its
            ' pending edit and stays Blue.
            If fraDE.ForeColor = Color.Blue And fraDE.Enabled = True Then

                serWrite("DE=" & Format(iDEnew, "") & Chr(iMsgTerm))
                msDelay(150)
                fraDE.ForeColor = VerifyWrite("DE=", blnHeader)
                If fraDE.ForeColor = Color.Black Then iDE = iDEnew ' if write verified, set DE value
            End If

            If txtMSEL.ForeColor = Color.Blue Then
                serWrite("MS=" & Format(iMSELnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtMSEL.ForeColor = VerifyWrite("MS=", blnHeader)
                If txtMSEL.ForeColor = Color.Black Then iMSEL = iMSELnew ' if write verified, set MS value
                ' Copies the result color to the paired control, so both show the same state. The
                ' HT, RC, HC, FE, FM, CM, CI and EA blocks do the same with their b-suffixed
                ' twins.
                txtMSELb.ForeColor = txtMSEL.ForeColor
            End If

            ' Rough progress mark; the bar also moves to 50 and 75 further down.
            ssbProgBar.Value = 25

            ' HT, RC, HC, MU, MF, TQ, FX, O1 and O2 are each written only while their control, or
            ' for TQ the torque frame, is enabled.
            If txtHT.ForeColor = Color.Blue And txtHT.Enabled Then
                serWrite("HT=" & Format(intHTnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtHT.ForeColor = VerifyWrite("HT=", blnHeader)
                If txtHT.ForeColor = Color.Black Then intHT = intHTnew
                txtHTb.ForeColor = txtHT.ForeColor
            End If


            If txtRC.ForeColor = Color.Blue And txtRC.Enabled Then
                serWrite("RC=" & Format(iRCnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtRC.ForeColor = VerifyWrite("RC=", blnHeader)
                If txtRC.ForeColor = Color.Black Then iRC = iRCnew
                txtRCb.ForeColor = txtRC.ForeColor
            End If

            If txtHC.ForeColor = Color.Blue And txtHC.Enabled Then
                serWrite("HC=" & Format(iHCnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtHC.ForeColor = VerifyWrite("HC=", blnHeader)
                If txtHC.ForeColor = Color.Black Then iHC = iHCnew
                txtHCb.ForeColor = txtHC.ForeColor
            End If


            If txtA.ForeColor = Color.Blue Then
                serWrite("A=" & Format(intAnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtA.ForeColor = VerifyWrite("A=", blnHeader)
                If txtA.ForeColor = Color.Black Then intA = intAnew ' if write verified, set A value
            End If


            If txtD.ForeColor = Color.Blue Then
                serWrite("D=" & Format(intDnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtD.ForeColor = VerifyWrite("D=", blnHeader)
                If txtD.ForeColor = Color.Black Then intD = intDnew ' if write verified, set D value
            End If

            If txtMT.ForeColor = Color.Blue Then
                serWrite("MT=" & Format(u16MTnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtMT.ForeColor = VerifyWrite("MT=", blnHeader)
                If txtMT.ForeColor = Color.Black Then u16MT = u16MTnew
            End If


            If txtVI.ForeColor = Color.Blue Then
                serWrite("VI=" & Format(intVInew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtVI.ForeColor = VerifyWrite("VI=", blnHeader)
                If txtVI.ForeColor = Color.Black Then intVI = intVInew
            End If


            If txtVM.ForeColor = Color.Blue Then
                serWrite("VM=" & Format(intVMnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtVM.ForeColor = VerifyWrite("VM=", blnHeader)
                If txtVM.ForeColor = Color.Black Then intVM = intVMnew
            End If

            If txtSL.ForeColor = Color.Blue Then
                serWrite("SL=" & Format(intSLnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtSL.ForeColor = VerifyWrite("SL=", blnHeader)
                If txtSL.ForeColor = Color.Black Then intSL = intSLnew
            End If

            If txtVF.ForeColor = Color.Blue Then
                serWrite("VF=" & Format(iVFnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtVF.ForeColor = VerifyWrite("VF=", blnHeader)
                If txtVF.ForeColor = Color.Black Then iVF = iVFnew
            End If

            If txtFE.ForeColor = Color.Blue Then
                serWrite("FE=" & Format(iFEnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtFE.ForeColor = VerifyWrite("FE=", blnHeader)
                If txtFE.ForeColor = Color.Black Then iFE = iFEnew
                txtFEb.ForeColor = txtFE.ForeColor
            End If


            If txtFM.ForeColor = Color.Blue Then
                serWrite("FM=" & Format(iFMnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtFM.ForeColor = VerifyWrite("FM=", blnHeader)
                If txtFM.ForeColor = Color.Black Then iFM = iFMnew
                txtFMb.ForeColor = txtFM.ForeColor
            End If


            If txtCM.ForeColor = Color.Blue Then
                serWrite("CM=" & Format(iCMnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtCM.ForeColor = VerifyWrite("CM=", blnHeader)
                If txtCM.ForeColor = Color.Black Then iCM = iCMnew
                txtCMb.ForeColor = txtCM.ForeColor
            End If

            If fraCI.ForeColor = Color.Blue Then
                serWrite("CI=" & Format(iCInew, "") & Chr(iMsgTerm))
                msDelay(150)
                fraCI.ForeColor = VerifyWrite("CI=", blnHeader)
                If fraCI.ForeColor = Color.Black Then iCI = iCInew
                fraCIb.ForeColor = fraCI.ForeColor
            End If

            If txtEA.ForeColor = Color.Blue Then
                serWrite("EA=" & Format(iEAnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtEA.ForeColor = VerifyWrite("EA=", blnHeader)
                If txtEA.ForeColor = Color.Black Then iEA = iEAnew
                txtEAb.ForeColor = txtEA.ForeColor
            End If


            If fraIA.ForeColor = Color.Blue Then
                serWrite("IA=" & Format(iIAnew, "") & Chr(iMsgTerm))
                msDelay(150)
                fraIA.ForeColor = VerifyWrite("IA=", blnHeader)
                If fraIA.ForeColor = Color.Black Then iIA = iIAnew
            End If

            If txtSD.ForeColor = Color.Blue Then
                serWrite("SD=" & Format(iSDnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtSD.ForeColor = VerifyWrite("SD=", blnHeader)
                If txtSD.ForeColor = Color.Black Then iSD = iSDnew ' if write verified, set SD value
            End If

            If txtID.ForeColor = Color.Blue Then
                serWrite("ID=" & Format(iIDnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtID.ForeColor = VerifyWrite("ID=", blnHeader)
                If txtID.ForeColor = Color.Black Then iID = iIDnew ' if write verified, set ID value
            End If

            ssbProgBar.Value = 50

            If txtDD.ForeColor = Color.Blue Then
                serWrite("DD=" & Format(iDDnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtDD.ForeColor = VerifyWrite("DD=", blnHeader)
                If txtDD.ForeColor = Color.Black Then iDD = iDDnew
            End If

            If fraAO.ForeColor = Color.Blue Then
                serWrite("AO=" & Format(intAOnew, "") & Chr(iMsgTerm))
                msDelay(150)
                fraAO.ForeColor = VerifyWrite("AO=", blnHeader)
                If fraAO.ForeColor = Color.Black Then intAO = intAOnew
            End If

            If txtSP.ForeColor = Color.Blue Then
                serWrite("SP=" & Format(iSPnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtSP.ForeColor = VerifyWrite("SP=", blnHeader)
                If txtSP.ForeColor = Color.Black Then iSP = iSPnew
            End If

            If txtWT.ForeColor = Color.Blue Then
                serWrite("WT=" & Format(iWTnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtWT.ForeColor = VerifyWrite("WT=", blnHeader)
                If txtWT.ForeColor = Color.Black Then iWT = iWTnew
            End If

            ' AS is written when iASnew is 0 or 1, or when blnMDT is False. For example, with
            ' blnMDT True and iASnew = 2, nothing is sent and txtAS stays Blue.
            If txtAS.ForeColor = Color.Blue And (iASnew < 2 Or Not blnMDT) Then
                serWrite("AS=" & Format(iASnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtAS.ForeColor = VerifyWrite("AS=", blnHeader)
                If txtAS.ForeColor = Color.Black Then iAS = iASnew
            End If

            If txtEL.ForeColor = Color.Blue Then
                serWrite("EL=" & Format(iELnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtEL.ForeColor = VerifyWrite("EL=", blnHeader)
                If txtEL.ForeColor = Color.Black Then iEL = iELnew
            End If

            If txtCB.ForeColor = Color.Blue Then
                serWrite("CB=" & Format(iCBnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtCB.ForeColor = VerifyWrite("CB=", blnHeader)
                If txtCB.ForeColor = Color.Black Then iCB = iCBnew
            End If

            ssbProgBar.Value = 75

            If txtLD.ForeColor = Color.Blue Then
                serWrite("LD=" & Format(intLDnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtLD.ForeColor = VerifyWrite("LD=", blnHeader)
                If txtLD.ForeColor = Color.Black Then intLD = intLDnew
            End If


            If txtLG.ForeColor = Color.Blue Then
                serWrite("LG=" & Format(intLGnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtLG.ForeColor = VerifyWrite("LG=", blnHeader)
                If txtLG.ForeColor = Color.Black Then intLG = intLGnew
            End If

            If txtLT.ForeColor = Color.Blue Then
                serWrite("LT=" & Format(u16LTnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtLT.ForeColor = VerifyWrite("LT=", blnHeader)
                If txtLT.ForeColor = Color.Black Then u16LT = u16LTnew
            End If

            If txtMU.ForeColor = Color.Blue And txtMU.Enabled Then
                ' MU and PW are sent as raw strings with no Format call.
                serWrite("MU=" & strMUnew & Chr(iMsgTerm))
                msDelay(150)
                txtMU.ForeColor = VerifyWrite("MU=", blnHeader)
                If txtMU.ForeColor = Color.Black Then strMU = strMUnew
            End If

            If txtMF.ForeColor = Color.Blue And txtMF.Enabled Then
                serWrite("MF=" & Format(intMFnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtMF.ForeColor = VerifyWrite("MF=", blnHeader)
                If txtMF.ForeColor = Color.Black Then intMF = intMFnew
            End If

            If txtTQ.ForeColor = Color.Blue And fraTorque.Enabled Then
                serWrite("TQ=" & Format(iTQnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtTQ.ForeColor = VerifyWrite("TQ=", blnHeader)
                If txtTQ.ForeColor = Color.Black Then iTQ = iTQnew
            End If

            ' The TS command, driven by txtSS, is sent only when blnMDT is True. The empty Then
            ' branch skips it otherwise.
            If Not blnMDT Then
            Else
                If txtSS.ForeColor = Color.Blue Then
                    serWrite("TS=" & Format(intSSnew, "") & Chr(iMsgTerm))
                    msDelay(150)
                    txtSS.ForeColor = VerifyWrite("TS=", blnHeader)
                    If txtSS.ForeColor = Color.Black Then intSS = intSSnew
                End If
            End If


            If txtAF.ForeColor = Color.Blue Then
                serWrite("AF=" & Format(iAFnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtAF.ForeColor = VerifyWrite("AF=", blnHeader)
                If txtAF.ForeColor = Color.Black Then iAF = iAFnew
            End If


            If txtAC.ForeColor = Color.Blue Then
                serWrite("AC=" & Format(iACnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtAC.ForeColor = VerifyWrite("AC=", blnHeader)
                If txtAC.ForeColor = Color.Black Then iAC = iACnew
            End If


            If txtAD.ForeColor = Color.Blue Then
                serWrite("AD=" & Format(iADnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtAD.ForeColor = VerifyWrite("AD=", blnHeader)
                If txtAD.ForeColor = Color.Black Then iAD = iADnew
            End If


            If txtAA.ForeColor = Color.Blue Then
                serWrite("AA=" & Format(iAAnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtAA.ForeColor = VerifyWrite("AA=", blnHeader)
                If txtAA.ForeColor = Color.Black Then iAA = iAAnew
            End If

            If fraAM.ForeColor = Color.Blue Then
                serWrite("AM=" & Format(iAMnew, "") & Chr(iMsgTerm))
                msDelay(150)
                fraAM.ForeColor = VerifyWrite("AM=", blnHeader)
                If fraAM.ForeColor = Color.Black Then iAM = iAMnew
            End If

            If txtFX.ForeColor = Color.Blue And txtFX.Enabled Then
                serWrite("FX=" & Format(iFXnew, "") & Chr(iMsgTerm))
                msDelay(150)
                txtFX.ForeColor = VerifyWrite("FX=", blnHeader)
                If txtFX.ForeColor = Color.Black Then iFX = iFXnew
            End If

            If txtO1.ForeColor = Color.Blue And txtO1.Enabled Then
                serWrite("O1=" & Format(iO1new, "") & Chr(iMsgTerm))
                msDelay(150)
                ' O1 and O2 are not checked with VerifyWrite. The control turns Black as soon as
                ' the command is sent, and the value is committed only when recall-on-set is off.
                txtO1.ForeColor = Color.Black
                If Not blnRecallOnSet Then iO1 = iO1new
            End If

            If txtO2.ForeColor = Color.Blue And txtO2.Enabled Then
                serWrite("O2=" & Format(iO2new, "") & Chr(iMsgTerm))
                msDelay(150)
                txtO2.ForeColor = Color.Black
                If Not blnRecallOnSet Then iO2 = iO2new
            End If


            If fraPW.ForeColor = Color.Blue Then
                ' PW can be sent twice in one pass: here for fraPW, and again in the factory block
                ' for fraPWMft. Both use strPWnew.
                serWrite("PW=" & strPWnew & Chr(iMsgTerm))
                msDelay(150)
                fraPW.ForeColor = VerifyWrite("PW=", blnHeader)
                If fraPW.ForeColor = Color.Black Then strPW = strPWnew
            End If

            ' The factory block writes FT=51200 without reading the reply. Each sub-block then
            ' selects an FT code, drains the port, and writes one value.
            If blnFactory Then
                serWrite("FT=51200" & Chr(iMsgTerm))
                msDelay(150)

                ' The R1 write that follows FT=7 carries strOPTnew, and strOPT is updated only on
                ' a Black result.
                If fraOptionSet.ForeColor = Color.Blue Then
                    serWrite("FT=7" & Chr(iMsgTerm))
                    msDelay(150)
                    Garbage = serRead()
                    msDelay(50)
                    serWrite("R1=" & strOPTnew & Chr(iMsgTerm))
                    msDelay(150)
                    fraOptionSet.ForeColor = VerifyWrite("R1=", blnHeader)
                    If fraOptionSet.ForeColor = Color.Black Then strOPT = strOPTnew
                End If

                If fraENCft.ForeColor = Color.Blue Then
                    serWrite("FT=14" & Chr(iMsgTerm))
                    msDelay(150)
                    Garbage = serRead()
                    ' EL can be written twice with iELnew: once in the txtEL block above and once
                    ' here under FT=14. Either verified write sets iEL.
                    msDelay(50)
                    'select Encoder Line count.
                    serWrite("EL=" & iELnew.ToString & Chr(iMsgTerm))
                    msDelay(150)
                    fraENCft.ForeColor = VerifyWrite("EL=", blnHeader)
                    If fraENCft.ForeColor = Color.Black Then iEL = iELnew
                End If


                If fraPNft.ForeColor = Color.Blue Then
                    serWrite("FT=3" & Chr(iMsgTerm)) ''Motor ID
                    msDelay(150)
                    Garbage = serRead()
                    msDelay(50)
                    ' PN and SN are wrapped in double quotes (Chr(34)) before the terminator,
                    ' unlike the other string settings.
                    serWrite("PN=" & Chr(34) & strPNnew & Chr(34) & Chr(iMsgTerm))
                    msDelay(150)
                    fraPNft.ForeColor = VerifyWrite("PN=", blnHeader)
                    If fraPNft.ForeColor = Color.Black Then strPN = strPNnew
                End If

                If fraSNft.ForeColor = Color.Blue Then ''Serial Number
                    serWrite("FT=4" & Chr(iMsgTerm))
                    msDelay(150)
                    Garbage = serRead()
                    msDelay(50)
                    serWrite("SN=" & Chr(34) & strSNnew & Chr(34) & Chr(iMsgTerm))
                    msDelay(150)
                    fraSNft.ForeColor = VerifyWrite("SN=", blnHeader)
                    If fraSNft.ForeColor = Color.Black Then strSN = strSNnew
                End If


                If fraPWMft.ForeColor = Color.Blue Then
                    serWrite("FT=2" & Chr(iMsgTerm))
                    msDelay(150)
                    Garbage = serRead()
                    msDelay(50)
                    serWrite("PW=" & strPWnew & Chr(iMsgTerm))
                    msDelay(150)
                    fraPWMft.ForeColor = VerifyWrite("PW=", blnHeader)
                    If fraPWMft.ForeColor = Color.Black Then strPW = strPWnew
                End If

                ' Always sent at the end of factory mode, whichever sub-blocks ran. The reply is
                ' read and thrown away so it cannot mix with the closing "PR ER" reply.
                serWrite("FT=0" & Chr(iMsgTerm))
                msDelay(150)
                Garbage = serRead()
                msDelay(50)
            End If ' end factory.

            ' Reads the error register again after all writes, so the display shows any fault the
            ' new settings caused.
            serWrite("PR ER" & Chr(iMsgTerm))
            msDelay(150)
            txtER.Text = SendToScript(serRead(), "PR ER", False, False)

            If val(txtER.Text) <> 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If


            ' The displayed code is used as the index into strErrCodearray for the tooltip text.
            ' An index outside the array's bounds throws, and control moves to the Catch below.
            tooltip1.SetToolTip(txtER, strErrCodearray(CInt(val(txtER.Text))))
        Catch ex As Exception
            ' Shows the exception message to the user and marks the pass as incomplete. The bar
            ' and status are updated after the Try block, not here.
            blnWriteFailed = True
            MsgBox("Write mnemonic error. The settings after the failing one were not written." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Error")
        End Try


        ' Runs even when an exception stopped the writes. The bar ends at 100, in red if the
        ' writes were stopped and in green otherwise.
        ssbProgBar.Value = 100
        ' On success the status label keeps "Status: Writing". Only the bar color changes.
        If blnWriteFailed Then
            ssbProgBar.ForeColor = Color.Red
            lblDLstatus.Text = "Status: Write incomplete"
        Else
            ssbProgBar.ForeColor = Color.Green
        End If
        ' Under recall-on-set the bar is left visible, and the hide timer is not started.
        If Not blnRecallOnSet Then
            blnHideProgBar = True
            ' blnHideProgBar together with the enabled tUsageTimer set up a later hide. The 3000
            ' interval keeps the bar at 100 on screen before that happens.
            tUsageTimer.Interval = 3000 'Allows some pause at 100% for indication and troubleshooting complete writes.
            tUsageTimer.Enabled = True
        End If
        ' clrVerifyCOL is returned to Blue whether the pass finished or was stopped by an
        ' exception. The next call sets it again from blnRecallOnSet before any comparison uses
        ' it.
        clrVerifyCOL = Color.Blue
    End Sub

End Class
