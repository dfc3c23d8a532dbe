' Attaches hover help text to the form's controls and converts a Short value into a code from 1 to
' 21. LoadToolTip calls tooltip1.SetToolTip for a long run of controls. Input boxes get a
' description of their setting, while labels and frames get only the short mnemonic. The form must
' therefore have created tooltip1 and the named controls before it runs. Whether the two PWM boxes
' get tooltips depends on blnFactory at the moment of the call, and MSELlookUPtbl stands apart as
' a pure Select Case table with no shared state.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets all tooltips in one pass inside a single Try block. SetToolTip replaces any text a
    ''' control already had, so calling this again overwrites the earlier text rather than adding to
    ''' it. A PWM tooltip set on an earlier call while blnFactory was True is not cleared by a later
    ''' call made with it False.
    ''' </summary>
    Private Sub LoadToolTip()
        Try
            ' Several boxes share identical wording with a twin box: txtFEb and txtFE, txtEAb and
            ' txtEA, txtFMb and txtFM. Changing one of these texts without the other makes the
            ' twins disagree.
            tooltip1.SetToolTip(Me.txtFEb, "Filter drive 'Enable' line - 0 to 255 mSec ")
            ' vbCrLf breaks a tooltip into separate lines. The runs of leading spaces in later
            ' entries only line option lists up visually under the first item, so keep them when
            ' rewording.
            tooltip1.SetToolTip(Me.txtEAb, "Enable Active" & vbCrLf & "(1) = Active High (def.)" & vbCrLf & "(0) = Active Low")
            tooltip1.SetToolTip(Me.txtFMb, "Filter Step/Dir lines.")
            tooltip1.SetToolTip(Me.chkST16, "Hybrid Motion Technology")
            tooltip1.SetToolTip(Me.txtST, "DEC Byte Value (Read Only)")
            tooltip1.SetToolTip(Me.cmdSC0, "  <CT>     Start Calibration" & vbCrLf & "Check ST in Hybrid Status for results.")
            tooltip1.SetToolTip(Me.txtCA2, "Set offset mode: 0=No Adjustment" & vbCrLf & "                            1=Equalize")
            ' Labels get just the mnemonic as their tooltip, matching the suffix of a text box
            ' name, e.g. Label21 shows CA and txtCA describes that setting.
            tooltip1.SetToolTip(Me.Label21, "CA")
            tooltip1.SetToolTip(Me.txtCA, "Set calibration mode: 0=Fixed Time" & vbCrLf & "                                   1=Shaft Snap Minimization")
            tooltip1.SetToolTip(Me.txtCT, "HMT Calibration Time (mSec.)")
            tooltip1.SetToolTip(Me.Label22, "CC")
            tooltip1.SetToolTip(Me.Label23, "CT")
            tooltip1.SetToolTip(Me.txtCC, "Calibration motor current.")
            tooltip1.SetToolTip(Me.Label2, "AS")
            tooltip1.SetToolTip(Me.txtAS, "Set HMT Mode to:" & vbCrLf & "     0=Off" & vbCrLf & "     1=Fixed" & vbCrLf & "     2=Variable")
            tooltip1.SetToolTip(Me.txtEL, "Encoder Line Count")
            tooltip1.SetToolTip(Me.Label19, "EL")
            tooltip1.SetToolTip(Me.cmdSC1, "Tests Motor and Encoder wiring." & vbCrLf)
            tooltip1.SetToolTip(Me.txtSS, "Maximum system reaction time." & vbCrLf & "         <Steps per. Sec.>" & vbCrLf & "        ")
            tooltip1.SetToolTip(Me.lblSS, "SS")
            tooltip1.SetToolTip(Me.lblVF, "VF")
            tooltip1.SetToolTip(Me.txtVF, "Set position Lag Limit step count.")
            tooltip1.SetToolTip(Me.txtTQ, "Max. Motor Torque % (Current)")
            tooltip1.SetToolTip(Me.Label69, "TQ")
            tooltip1.SetToolTip(Me.txtT, "Current Torque% (in motor current%)")
            tooltip1.SetToolTip(Me.lblT, "T")
            tooltip1.SetToolTip(Me.chkMU, "If checked, LL will be cleared on a MU change and Set.")
            tooltip1.SetToolTip(Me.txtMF, "Step Make Up Frequency. (Steps/Sec.)" & vbCrLf & "Note: Limited to max system speed. See Clock Width.")
            tooltip1.SetToolTip(Me.lblMF, "MF")
            tooltip1.SetToolTip(Me.txtMU, "Step Make Up:" & vbCrLf & "     0=Off" & vbCrLf & "     1=Use Make Up Frequency (See MF)" & vbCrLf & "     2=Use Max. System Speed (See Clock Width)")
            tooltip1.SetToolTip(Me.lblMU, "MU")
            tooltip1.SetToolTip(Me.txtLT, "Locked Rotor Timeout (mS)." & vbCrLf & "Note: A Locked Rotor disables the bridge.")
            tooltip1.SetToolTip(Me.Label31, "LT")
            tooltip1.SetToolTip(Me.lblCF, "CF")
            tooltip1.SetToolTip(Me.txtLR, "Locked Rotor Flag")
            tooltip1.SetToolTip(Me.lblLR, "LR")
            tooltip1.SetToolTip(Me.txtLG, "Set position Lag Limit step count.")
            tooltip1.SetToolTip(Me.Label28, "LG")
            tooltip1.SetToolTip(Me.txtLD, "Set position Lead Limit step count.")
            tooltip1.SetToolTip(Me.Label27, "LD")
            tooltip1.SetToolTip(Me.txtLL, "Position Lead/Lag  step count.")
            tooltip1.SetToolTip(Me.lblLL, "LL")
            tooltip1.SetToolTip(Me.txtCB, "Control bounds in full motor steps." & vbCrLf & "Bounds of 1.1 will produce the greatest torque." & vbCrLf & "Bounds of 1.7 will produce the greatest speed.")
            tooltip1.SetToolTip(Me.Label25, "CB")
            tooltip1.SetToolTip(Me.Label6, "EM")
            tooltip1.SetToolTip(Me.fraES, "ES")
            tooltip1.SetToolTip(Me.radES1, "Default")
            tooltip1.SetToolTip(Me.txtEM, "Echo Mode: 0(default)=Full Duplex" & vbCrLf & "                    1=Half Duplex" & vbCrLf & "                    2=List/Print Only" & vbCrLf & "                    3=Queue Immediate  Command Echo" & vbCrLf & "                    " & vbCrLf)
            tooltip1.SetToolTip(Me.txtBD, "Note: Power cycle required after set before new baud rate takes effect.")
            tooltip1.SetToolTip(Me.fraQD, "QD")
            tooltip1.SetToolTip(Me.radQDdis, "Default")
            ' The doubled quote is the Visual Basic escape for a single quote character, so the
            ' tooltip shows ^ wrapped in quotes.
            tooltip1.SetToolTip(Me.radQDenb, "Will respond to the address ""^"" in party mode.")
            tooltip1.SetToolTip(Me.fraPY, "PY")
            tooltip1.SetToolTip(Me.radDGenb, "Note: Only one device on the communications bus should be set to 'Enabled'.")
            tooltip1.SetToolTip(Me.fraCheckSum, "CK")
            tooltip1.SetToolTip(Me.radCK2, "ACK/NAK Checksum only")
            tooltip1.SetToolTip(Me.radCK1, "ACK/NAK Checksum & Error")
            tooltip1.SetToolTip(Me.fraContC, "CE")
            tooltip1.SetToolTip(Me.radCntCaddy, "Party Mode")
            tooltip1.SetToolTip(Me.radCntCenb, "Default")
            tooltip1.SetToolTip(Me.txtDN, "Allowed: A to Z, a to z, 0 to 9")
            tooltip1.SetToolTip(Me.Label5, "DN")
            tooltip1.SetToolTip(Me.Label1, "BD")
            tooltip1.SetToolTip(Me.fraAO, "Attention Output Line")
            tooltip1.SetToolTip(Me.chkAO16, "Hybrid Motion Technology active")
            tooltip1.SetToolTip(Me.chkAO512, "Current reduction is active")
            tooltip1.SetToolTip(Me.txtWT, "Temperature warning active set point.")
            tooltip1.SetToolTip(Me.lblWT, "WT")
            tooltip1.SetToolTip(Me.fraCI, "CI")
            tooltip1.SetToolTip(Me.fraIA, "AO")
            tooltip1.SetToolTip(Me.lblEA, "EA")
            tooltip1.SetToolTip(Me.txtFM, "Filter Step/Dir lines.")
            tooltip1.SetToolTip(Me.Label14, "FM")
            tooltip1.SetToolTip(Me.txtCW, "Maximum system reaction time." & vbCrLf & "         <Clock step width>")
            tooltip1.SetToolTip(Me.lblCW, "CW")
            tooltip1.SetToolTip(Me.txtEA, "Enable Active" & vbCrLf & "(1) = Active High (def.)" & vbCrLf & "(0) = Active Low")
            tooltip1.SetToolTip(Me.lblSP, "SP")
            tooltip1.SetToolTip(Me.txtFE, "Filter drive 'Enable' line - 0 to 255 mSec ")
            tooltip1.SetToolTip(Me.txtSP, "Set Start/Stop switch stop state polarity:" & vbCrLf & "       1 = Stop Active High, disconnected (default)" & vbCrLf & "       0 = Stop Active Low, ")
            tooltip1.SetToolTip(Me.Label13, "FE")
            tooltip1.SetToolTip(Me.lblID, "ID")
            tooltip1.SetToolTip(Me.lblDD, "DD")
            tooltip1.SetToolTip(Me.txtSD, "Start/Stop input debounce time. (mS)")
            tooltip1.SetToolTip(Me.txtDD, "Direction Debounce (mS)")
            tooltip1.SetToolTip(Me.lblSD, "SD")
            tooltip1.SetToolTip(Me.lblCM, "CM")
            tooltip1.SetToolTip(Me.tpgInputs, "State of valid input lines.")
            tooltip1.SetToolTip(Me.tpgOutputs, "Writable outputs ports." & vbCrLf & "     0=False" & vbCrLf & "     1=True")
            tooltip1.SetToolTip(Me.lblC2, "C2")
            tooltip1.SetToolTip(Me.lblC1, "C1")
            tooltip1.SetToolTip(Me.txtMT, "Motor Settling Delay Time.")
            tooltip1.SetToolTip(Me.lblMT, "MT")
            tooltip1.SetToolTip(Me.txtHT, "Motor Hold Current Delay Time")
            tooltip1.SetToolTip(Me.lblHT, "HT")
            tooltip1.SetToolTip(Me.txtMSEL, "Microstep Resolution")
            tooltip1.SetToolTip(Me.txtHC, "Motor Hold Current%" & vbCrLf)
            tooltip1.SetToolTip(Me.txtRC, "Motor Run Current%")
            tooltip1.SetToolTip(Me.Label12, "MS <MSEL>")
            tooltip1.SetToolTip(Me.lblHC, "HC")
            tooltip1.SetToolTip(Me.lblRC, "RC")
            tooltip1.SetToolTip(Me.txtV, "Current Velocity")
            tooltip1.SetToolTip(Me.Label43, "V")
            tooltip1.SetToolTip(Me.txtVC, "Velocity Change Flag")
            tooltip1.SetToolTip(Me.Label42, "VC")
            tooltip1.SetToolTip(Me.txtMV, "Moving Flag")
            tooltip1.SetToolTip(Me.Label41, "MV")
            tooltip1.SetToolTip(Me.Label7, "SL")
            tooltip1.SetToolTip(Me.lblSL, "SL")
            tooltip1.SetToolTip(Me.txtSL, " ***Slew Steps/Sec.***" & vbCrLf & "Enter value then click 'Go'.")
            tooltip1.SetToolTip(Me.txtVM, "Maximum Velocity")
            tooltip1.SetToolTip(Me.Label39, "VM")
            tooltip1.SetToolTip(Me.txtVI, "Initial Velocity")
            tooltip1.SetToolTip(Me.Label40, "VI")
            tooltip1.SetToolTip(Me.txtD, "Deceleration")
            tooltip1.SetToolTip(Me.Label18, "D")
            tooltip1.SetToolTip(Me.txtA, "Acceleration")
            tooltip1.SetToolTip(Me.Label15, "A")
            tooltip1.SetToolTip(Me.fraAI, "AI")
            tooltip1.SetToolTip(Me.txtAI, "Analog In (Cts - 10 bit)")
            tooltip1.SetToolTip(Me.Label35, "AF")
            tooltip1.SetToolTip(Me.txtAF, "ADC Full-scale Count")
            tooltip1.SetToolTip(Me.txtAC, "ADC Center Count")
            tooltip1.SetToolTip(Me.Label38, "AA")
            tooltip1.SetToolTip(Me.Label36, "AC")
            tooltip1.SetToolTip(Me.txtAA, "ADC Average, 1 to 1000")
            tooltip1.SetToolTip(Me.txtAD, "ADC Deadband Count")
            tooltip1.SetToolTip(Me.Label37, "AD")
            tooltip1.SetToolTip(Me.fraAM, "AM")
            tooltip1.SetToolTip(Me.radRestoPrev, "Mnemonic values before last write.")
            tooltip1.SetToolTip(Me.radRestoDef, "Factory defaults")
            tooltip1.SetToolTip(Me.cmdRestore, "Restore factory defaults or previous values before last write.")
            ' blnFactory is read only here. When it is False, the two PWM boxes get no tooltip
            ' from this call, so it must already hold its intended value before LoadToolTip runs.
            If blnFactory = True Then
                tooltip1.SetToolTip(Me.txtPWM2, "PWMPER: CAUTION! Period setting has a max. value of 95 allowed.")
                tooltip1.SetToolTip(Me.txtPWM4, "PWMCTL : CAUTION! Bit 2 must be true and Bit 1 must be false on a write.")
            End If
            tooltip1.SetToolTip(Me.txtBV, "Boot Loader Version")
            tooltip1.SetToolTip(Me.txtFX, "Fix Encoder and/or Motor direction with FX:" & vbCrLf & "     0=None" & vbCrLf & "     1=Encoder" & vbCrLf & "     2=Motor" & vbCrLf & "     3=Both")
            tooltip1.SetToolTip(Me.txtAV, "Asic Version")
            tooltip1.SetToolTip(Me.txtVT, "Power supply voltage.")
            tooltip1.SetToolTip(Me.lblSupply, "VT")
            tooltip1.SetToolTip(Me.cmdERreset, "Click to set Error value to zero")
            tooltip1.SetToolTip(Me.txtIT, "Internal Temperature of motor phase power bridge circuitry.")
            tooltip1.SetToolTip(Me.txtIT2, "Internal Temperature of digital logic circuitry.")
            tooltip1.SetToolTip(Me.Label17, "Internal Temperature of motor phase power bridge circuitry.")
            tooltip1.SetToolTip(Me.Label48, "Internal Temperature of digital logic circuitry.")
            tooltip1.SetToolTip(Me.cmdRecall, "Read")
            tooltip1.SetToolTip(Me.cmdSet, "Click to set and save changes made. (Blue forecolor)")
            tooltip1.SetToolTip(Me.cmdAppDefs, "Restores all parameters except for application type and HMT mode setting.")

        Catch ex As Exception
            ' ex.ToString gives the exception type, message and stack trace. The Catch wraps all
            ' the calls, so the first SetToolTip that throws stops the method, and every tooltip
            ' after it is left unset. A control that is still Nothing, for example, makes
            ' SetToolTip throw ArgumentNullException. The form keeps running after the message box
            ' closes.
            Dim sMessage As String = ex.ToString
            MsgBox(sMessage)
        End Try
    End Sub
    ''' <summary>
    ''' Maps a Short to a code from 1 to 21 by exact match only, with no rounding. Values such as 3
    ''' or 6, which sit between listed cases, fall through to 21 rather than to a neighbouring code,
    ''' and so do negative values.
    ''' </summary>
    Public Function MSELlookUPtbl(ByVal velleNoLval As Short) As Short
        Select Case velleNoLval
            ' The powers of two from 2 to 256 map to 1 through 8 in order, so for them the result
            ' is the exponent: 32 is 2 to the 5th and returns 5.
            Case 2
                Return 1
            Case 4
                Return 2
            Case 8
                Return 3
            Case 16
                Return 4
            Case 32
                Return 5
            Case 64
                Return 6
            Case 128
                Return 7
            Case 256
                Return 8
            ' From here the cases leave that pattern, and 5, 10, 25, 50, 125 and 250 map to 9
            ' through 14. All case values are distinct, so reordering the cases would not change
            ' any result.
            Case 5
                Return 9
            Case 10
                Return 10
            Case 25
                Return 11
            Case 50
                Return 12
            Case 125
                Return 13
            Case 250
                Return 14
            ' An input of 1 returns 15, not 0, so the result cannot be read as a base-two exponent
            ' outside the range 2 to 256.
            Case 1
                Return 15
            Case 180
                Return 16
            Case 100
                Return 17
            Case 127
                Return 18
            Case 200
                Return 19
            Case 108
                Return 20
            ' 21 is one past the last listed code, so it marks any unlisted input. For example,
            ' both 0 and 512 land here.
            Case Else
                Return 21
        End Select
    End Function
End Class
