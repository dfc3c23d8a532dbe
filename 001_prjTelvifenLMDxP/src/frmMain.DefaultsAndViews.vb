Partial Public Class frmMain
    Inherits Form

    ''' <summary>
    ''' Resets every parameter variable to its *def value and then, unless blnXMLload is set, copies
    ''' those values into the controls. Setting a NumericUpDown outside its Minimum and Maximum
    ''' throws. The rest of the controls are then skipped, keeping their old values, and the
    ''' exception is shown in a message box.
    ''' </summary>
    Public Sub SetVARdefaults(Optional blnXMLload As Boolean = False)
        '----------------------------------------------------------------------------------------
        Try
            'global variables
            iMM = iMMdef                       'save current machine model
            '
            intBD = intBDdef                        'baud rate divisor

            'other vars

            iCE = iCEdef                            'u8
            iCK = iCKdef                            'u8
            iDG = iDGdef                            'u8
            strDN = strDNdef
            iEM = iEMdef                            'u8
            iPY = iPYdef                            'u8
            iQD = iQDdef                            'u8
            ' The serial number has no *def variable; it is reset to this literal instead.
            strSN = "unknown"
            iES = iESdef                            'u8
            iDE = iDEdef                            'u8
            intHT = intHTdef                        'u8 HT * 10 / 6
            iRC = iRCdef                            'u8
            iHC = iHCdef                            'u8
            iMSEL = iMSELdef                         'u8
            intA = intAdef                          'accu amps
            intD = intDdef                          'accu width = diameter
            u16MT = u16MTdef                      'molding temp u16
            intVI = intVIdef                        'aux speed 1
            intVM = intVMdef                        'Max aux speed
            intSL = intSLdef                        'screw loc
            iVF = iVFdef                            'Virtual inputs
            lngC1 = lngC1def                        'clamped
            lngC2 = lngC2def                        'clamped
            iFE = iFEdef                            'flow setting
            iFM = iFMdef                            'ramp value
            iCM = iCMdef
            iCW = iCWdef                            'clamped
            iSD = iSDdef
            iID = iIDdef
            iDD = iDDdef
            intAO = intAOdef
            iCI = iCIdef
            iSP = iSPdef
            iEA = iEAdef
            iIA = iIAdef
            iWT = iWTdef
            iAS = iASdef
            iEL = iELdef

            ' These values have no direct command for autosetup; they are only reset here.
            iCA = iCAdef                            'u8 - no direct command for autosetup

            iCC = iCCdef                            'u8 - no direct command for autosetup
            u16CT = u16CTdef                      'u16 - no direct command for autosetup
            iCB = iCBdef                            'u8 - no direct command for autosetup

            intLD = intLDdef
            intLG = intLGdef
            u16LT = u16LTdef
            strMU = strMUdef
            intMF = intMFdef

            intSS = intSSdef
            iCA2 = iCA2def


            iAF = iAFdef
            iAC = iACdef
            iAD = iADdef
            iAA = iAAdef
            iAM = iAMdef
            iFX = iFXdef

            iO1 = iO1def
            iO2 = iO2def


            strPW = strPWdef
            strOPT = strOPTdef

            'If them being set from xml then just set the above then get out,
            'no need to set the controls, which may or may not have been set up likay yet anyway
            If blnXMLload Then Exit Sub
            '----- cboEM ----------------------------
            'manual entry of value EM and RC etc, due to EM being converted to servo config bits which was hex
            nupdnEM.Value = iEM
            ' These spinners take the raw values directly rather than decoded servo configuration
            ' bits.
            nupdnRC.Value = iRC
            nupdnHC.Value = iHC
            nupdnHT.Value = intHT
            txtEM.ForeColor = Color.Black
            txtRC.ForeColor = Color.Black
            txtHC.ForeColor = Color.Black
            txtHT.ForeColor = Color.Black

            ' The control shows the table entry for iMSEL, not iMSEL itself, so the table must
            ' hold a value inside nupdnMSEL's range.
            nupdnMSEL.Value = MSELlookUPtbl(iMSEL)
            txtMSEL.ForeColor = Color.Black
            'nupdnDE - not to be done this way, dec value no use, and base2conv is too confusing
            ' and since there is no ordinal value ID, its just an 8 bit reg
            If (iDE And &H1) <> 0 Then
                ' Bit 0 of iDE picks the radio button.
                radDEenb.Checked = True
            Else
                radDEdis.Checked = True
            End If
            'nupdnC1
            txtC1.Text = lngC1.ToString
            txtC1.ForeColor = Color.Black
            'nupdnC2 
            txtC2.Text = lngC2.ToString
            txtC2.ForeColor = Color.Black
            '
            fraDE.ForeColor = Color.Black
            '
            'nupdnA
            nupdnA.Value = intA
            'nupdnD
            nupdnD.Value = intD
            'nupdnMT -
            nupdnMT.Value = u16MT
            'nupdnVI
            nupdnVI.Value = intVI
            'color
            txtA.ForeColor = Color.Black
            txtD.ForeColor = Color.Black
            txtMT.ForeColor = Color.Black
            txtVI.ForeColor = Color.Black
            'nupdnVM
            nupdnVM.Value = intVM
            'nupdnFE
            nupdnFE.Value = iFE
            'nupdnFM
            nupdnFM.Value = iFM
            'nupdnCM
            nupdnCM.Value = iCM

            'colors
            txtVM.ForeColor = Color.Black
            txtFE.ForeColor = Color.Black
            txtFM.ForeColor = Color.Black
            txtCM.ForeColor = Color.Black

            'textboxes; will also change the frame color so need to do after setting colors above
            'nupdnID
            nupdnID.Value = iID
            'nupdnDD
            nupdnDD.Value = iDD
            'nupdnSD
            nupdnSD.Value = iSD
            'nupdnCW
            nupdnCW.Value = iCW
            'nupdnSS
            nupdnSS.Value = intSS

            'colors
            txtSS.ForeColor = Color.Black
            txtID.ForeColor = Color.Black
            txtDD.ForeColor = Color.Black
            txtSD.ForeColor = Color.Black
            txtCW.ForeColor = Color.Black

            'attention''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
            BuildAttnOut(intAO)
            ' The frame is set to black after BuildAttnOut has built the attention outputs from
            ' intAO.
            fraAO.ForeColor = Color.Black
            'nupdnAS
            nupdnAS.Value = iAS
            'txt color
            txtAS.ForeColor = Color.Black
            'nupdnEL
            nupdnEL.Value = EncLookUPtble(iEL)
            'txt color
            txtEL.ForeColor = Color.Black
            'nupdnCC
            nupdnCC.Value = iCC
            'nupdnCT
            nupdnCT.Value = u16CT
            'nupdnCB
            nupdnCB.Value = iCB
            'colors
            txtCC.ForeColor = Color.Black
            txtCT.ForeColor = Color.Black
            txtCB.ForeColor = Color.Black
            'nupdnLD
            nupdnLD.Value = intLD
            'nupdnLG
            nupdnLG.Value = intLG
            'nupdnMU
            nupdnMU.Value = CInt(strMU)
            'colors
            txtLD.ForeColor = Color.Black
            txtLG.ForeColor = Color.Black
            txtMU.ForeColor = Color.Black
            'nupdnMF
            nupdnMF.Value = intMF
            'nupdnLT
            nupdnLT.Value = u16LT
            'nupdnAF
            nupdnAF.Value = iAF
            'nupdnAC
            nupdnAC.Value = iAC
            'colors
            txtMF.ForeColor = Color.Black
            txtLT.ForeColor = Color.Black
            txtAF.ForeColor = Color.Black
            txtAC.ForeColor = Color.Black
            'nupdnAD
            nupdnAD.Value = iAD
            'nupdnAA
            nupdnAA.Value = iAA
            'nupdnFX
            nupdnFX.Value = iFX
            txtAD.ForeColor = Color.Black
            txtAA.ForeColor = Color.Black
            txtFX.ForeColor = Color.Black

            fraAM.ForeColor = Color.Black
            'the rest


            txtBD.ForeColor = Color.Black
            fraPY.ForeColor = Color.Black
            fraQD.ForeColor = Color.Black
            fraContC.ForeColor = Color.Black

            fraCheckSum.ForeColor = Color.Black

            fraDG.ForeColor = Color.Black

            fraES.ForeColor = Color.Black


            txtSP.ForeColor = Color.Black
            'nupdnSP
            nupdnSP.Value = iSP

            txtSL.ForeColor = Color.Black
            'NONnup
            txtSL.Text = intSL.ToString


            'nupdnVF
            nupdnVF.Value = iVF
            txtVF.ForeColor = Color.Black


            fraIA.ForeColor = Color.Black
            ' Only bit 0 of iIA decides the checkbox. For example, iIA = 2 gives 2 And 1 = 0, so
            ' the box is unchecked.
            chkIA.Checked = iIA And 1
            'nupdnEA
            nupdnEA.Value = iEA
            'separate nupdn for component terminal
            txtEA.ForeColor = Color.Black
            ' Both EA spinners get the same value so the two views stay in step.
            nupdnEAb.Value = iEA
            txtEAb.ForeColor = Color.Black

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' False shows the two basic frames at fixed positions and hides the tab control. True hides
    ''' both frames and shows the tab control at the same top-left point, 12,139, so the two layouts
    ''' occupy the same area.
    ''' </summary>
    Private Sub SetViewFrames(Optional ByRef blnAdvanced As Boolean = False)
        ' Expand the config form for advanced config to show the almost all the params
        ' Otherwise show the setup form to show the key frequently accessed params
        ' And a further limited amt in AutoTune/Go mode

        Select Case blnAdvanced

            Case False
                With fraBasic
                    .Location = New Point(12, 139)
                    .Size = New Size(466, 329)
                    .Visible = True
                End With

                With fraDevIDb
                    .Location = New Point(511, 139)
                    .Size = New Size(466, 163)
                    .Visible = True
                End With

                tabMain.Visible = False


            Case True
                'all controls
                '
                fraBasic.Visible = False
                fraDevIDb.Visible = False

                'tab might even be used as multi screen with 30-60+ input params... and
                'allows you to compare various input & setup & autotune as well as a nice drop in area for graphs

                With tabMain
                    .Visible = True
                    .Size = New Size(994, 354)
                    .Location = New Point(12, 139)
                End With

        End Select

    End Sub

    ''' <summary>
    ''' Snapshot of the current parameters into the *prev variables, so a later comparison can tell
    ''' which values actually changed. It must run after the values are loaded, or every prev value
    ''' stays 0.
    ''' </summary>
    Public Sub StorePrev()
        'Sub runs when setup begins to store the previous parms to be able to 
        'detect if a change actually occured
        'need to run when screen load else all values will = 0

        'global variables
        iMMprev = iMM
        '
        intBDprev = intBD
        iCEprev = iCE
        iCKprev = iCK
        iDGprev = iDG
        strDNprev = strDN
        iEMprev = iEM
        strPNprev = strPN
        iPYprev = iPY
        iQDprev = iQD
        strSNprev = strSN
        iESprev = iES
        iDEprev = iDE
        intHTprev = intHT
        iRCprev = iRC
        iHCprev = iHC
        iMSELprev = iMSEL
        'most critical to re-setup
        intAprev = intA
        intDprev = intD
        u16MTprev = u16MT

        ' iMV, intV, iVC, iTQ and strPN are copied here but not reset by SetVARdefaults, so they
        ' keep whatever value they already had.
        iMVprev = iMV
        intVprev = intV
        iVCprev = iVC
        intVIprev = intVI
        intVMprev = intVM
        intVMprev = intVM
        intSLprev = intSL
        iVFprev = iVF
        lngC1prev = lngC1
        lngC2prev = lngC2
        iFEprev = iFE
        iFMprev = iFM
        iCMprev = iCM
        iCWprev = iCW
        iSDprev = iSD
        iIDprev = iID
        iDDprev = iDD
        intAOprev = intAO
        iCIprev = iCI
        iSPprev = iSP
        iEAprev = iEA
        iIAprev = iIA
        iWTprev = iWT
        iASprev = iAS
        iELprev = iEL
        iFXprev = iFX

        iCAprev = iCA

        iCCprev = iCC
        u16CTprev = u16CT
        iCBprev = iCB

        intLDprev = intLD
        intLGprev = intLG
        u16LTprev = u16LT
        strMUprev = strMU
        intMFprev = intMF

        iTQprev = iTQ
        intSSprev = intSS
        iCA2prev = iCA2


        iAFprev = iAF
        iACprev = iAC
        iADprev = iAD
        iAAprev = iAA
        iAMprev = iAM

        iO1prev = iO1
        iO2prev = iO2

        'storing these to test if these verify strings are changed.
        strPWprev = strPW
        strOPTprev = strOPT
        'changed part nums like tube or head, and clamped -
        'then store new head/part number to file
        strPNprev = strPN
        strSNprev = strSN

    End Sub

    ''' <summary>
    ''' Clears the list before refilling it, so ports that have gone away drop out. With no serial
    ''' ports the combo box is left empty, and any error is shown in a message box.
    ''' </summary>
    Private Sub SyncPorts()
        Dim i As Integer
        Try
            cboPort.Items.Clear()
            For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
                cboPort.Items.Add(My.Computer.Ports.SerialPortNames(i))

            Next
        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

    End Sub

    Public Sub BuildAccuStatus(iAstat As Integer)
        ' Each checkbox uses its own Tag as a bit mask. The box is checked when iAstat shares any
        ' bit with that mask, because a nonzero And result converts to True. For example, with a
        ' Tag of 4 and iAstat = 5, 5 And 4 = 4, so the box is checked.
        chkST1.Checked = iAstat And chkST1.Tag
        chkST2.Checked = iAstat And chkST2.Tag
        chkST4.Checked = iAstat And chkST4.Tag
        chkST8.Checked = iAstat And chkST8.Tag
        chkST16.Checked = iAstat And chkST16.Tag
        chkST32.Checked = iAstat And chkST32.Tag
        chkST64.Checked = iAstat And chkST64.Tag
        chkST128.Checked = iAstat And chkST128.Tag
    End Sub

    ''' <summary>
    ''' Test to see if a command got through or not, and to determine what color
    ''' should display that control
    ''' </summary>
    ''' <param name="strWRstring">Verify string</param>
    ''' <param name="blnEcho">Allow/disallow orange red "no echo" return.
    ''' If false, a missing echo does not change the color</param>
    ''' <returns>clrVerifyCOL-success, OrangeRed-no echo, Red-failed</returns>
    Private Function VerifyWrite(strWRstring As String, Optional ByVal blnEcho As Boolean = True) As Color
        'this does not take into account the inst or comp centerline status

        Dim intMarker As Int16 = 0
        'read back echo string; to verity values, errors, and direct string responses
        Dim strEcho As String = serRead()
        ' Start from the success color. The "?" test runs last, so an error response always
        ' overrides the no-echo result and the final color is Red.
        VerifyWrite = clrVerifyCOL

        'trap a false "black" due to a void return,
        'essentially that there was no response meaning a failure

        'match strEcho, strings in the AccuCom
        intMarker = InStr(strEcho, strWRstring)
        ' InStr returns 0 when the written string is not in the echo. Passing blnEcho = False
        ' keeps the success color even when nothing came back.
        If intMarker = 0 And blnEcho Then VerifyWrite = Color.OrangeRed

        'AccuCom does not use a bad param response
        intMarker = 0
        ' Any "?" anywhere in the echo counts as a failure, even when the written string was found
        ' in it.
        intMarker = InStr(strEcho, "?")
        If intMarker > 0 Then VerifyWrite = Color.Red

    End Function

End Class
