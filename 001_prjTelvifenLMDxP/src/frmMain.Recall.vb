' Reads a connected drive's stored settings over the serial link and loads them into the main
' form's controls, flags and shared fields. Recall works in strict request-reply pairs: serWrite
' sends a mnemonic query ended by Chr(iMsgTerm), msDelay waits, and serRead's reply goes through
' SendToScript before it is parsed and shown. FT= writes select what later PR R1 and PR PW queries
' answer from, and FT=0 is written back before ordinary reads resume, so the order of these writes
' matters. Values read early, such as the encoder bit and the active application, decide which
' later groups are read and which controls are enabled. Any exception stops the remaining reads
' and is reported in a message box, while the closing status and timer lines run either way.
Option Explicit On

Imports System
Imports System.IO.Ports
Imports System.Threading
Imports System.IO


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "   Form functions"

#Region "Read Mnemonics once connected"

    ''' <summary>
    ''' A reply is matched to its query only by its position in this sequence, so each PR query is
    ''' followed by exactly one read of its answer. Multiple-choice settings that match no known
    ''' case turn their control or frame red rather than stopping the read; failed conversions and
    ''' out-of-range spinner values do stop it.
    ''' </summary>
    Public Sub Recall()
        '=========================================================
        '
        '               Read Mnemonics once connected
        '
        '=========================================================


        Dim iBDidx As Integer
        Dim j As String
        ' Holds the first PR R1 reply, then only the text before its first comma.
        Dim i As String = "0" '  result code
        ' TBb4, TBb4t5 and TB5 keep the selected indexes of tabMain, TabAccuStep and TabMotion
        ' across a SetPARAview call so they can be put back afterwards.
        Dim TBb4 As Integer = 0
        Dim TBb4t5 As Integer = 0
        Dim TB5 As Integer = 0

        Try
            ' The bar is shown here and hidden later by the usage timer, which is armed after the
            ' Try block.
            ssbProgBar.Visible = True
            ssbProgBar.Value = 1
            lblDLstatus.Text = "Status: Reading"
            ssbProgBar.ForeColor = Color.Green
            'Start the read process
            txtDefaults.Text = ""


            ' The FT=51200 and FT=7 writes come before the PR R1 query so that its reply carries
            ' the first field tested below for the encoder bit.
            serWrite("FT=51200" & Chr(iMsgTerm))        'unprotect flash memory
            msDelay(75)
            serWrite("FT=7" & Chr(iMsgTerm))            'Main Level
            msDelay(75)
            ' The FT writes are never read back, so whatever they left in the buffer is discarded
            ' here; otherwise it would be parsed as the PR R1 reply.
            Garbage = serRead()   'flush read buffer

            msDelay(50)
            serWrite("PR R1" & Chr(iMsgTerm))           'any errors on main level array
            msDelay(75)
            i = SendToScript((serRead), "PR R1", blnParty, False)

            ' FT=0 is written right after the PR R1 read, so every ordinary PR query that follows
            ' runs at level 0.
            serWrite("FT=0" & Chr(iMsgTerm))            'Main Level

            msDelay(75)


            'find out what application is active
            TBb4 = InStr(i, ",")
            ' InStr gives the 1-based comma position, so a reply of "12,34" gives 3 and Left keeps
            ' "12". A reply with no comma gives 0, Left is asked for length -1 and throws, and the
            ' Catch block ends the whole read.
            i = Microsoft.VisualBasic.Left(i, (TBb4 - 1))

            ' Reset so the tab-saving code in the cases below starts from zero.
            TBb4 = 0
            TBb4t5 = 0
            TB5 = 0

            ' Bit value 4 of the first field marks an encoder: 12 And 4 = 4 enables the encoder
            ' buttons, while 3 And 4 = 0 disables them. blnHasENC later gates the C2 read and the
            ' whole encoder block.
            If (Val(i) And 4) = 4 Then
                'test for encoder
                blnHasENC = True
                cmdCF.Enabled = True
                cmdSC1.Enabled = True
                cmdSC0.Enabled = True


            Else
                blnHasENC = False
                cmdCF.Enabled = False
                cmdSC1.Enabled = False
                cmdSC0.Enabled = False
            End If

            ' DetectApp's answer picks the application mode; each named case sets exactly one of
            ' the four mode flags and a page number iMM from 1 to 4.
            j = DetectApp(True)
            Select Case j 'Return the active application mnemonic
                Case "ASM", "MDM"    'read
                    blnMDM = True
                    blnMDO = False
                    blnMDT = False
                    blnMDV = False
                    iMM = 1
                    ' SetPARAview is called here only when the spinner already shows this page.
                    ' The tab selections are saved before the call and restored after it, so the
                    ' user stays on the tab they were viewing.
                    If nupdnApp.Value = iMM Then
                        'we are on the right page
                        TBb4 = tabMain.SelectedIndex
                        TBb4t5 = TabAccuStep.SelectedIndex
                        SetPARAview(nupdnApp.Value, 1)
                        tabMain.SelectedIndex = TBb4
                        TabAccuStep.SelectedIndex = TBb4t5
                    End If

                    ' The spinner is set after the page check so that the comparison above sees
                    ' the value it had before this read.
                    nupdnApp.Value = iMM   'Set  screen value

                    fraAppSelect.ForeColor = Color.Black
                    ' Torque settings stay disabled for this application; the AST case is the only
                    ' one that enables them.
                    fraTorque.Enabled = False


                ' Same pattern with page 3. TabMotion's selection is also kept, and advanced mode
                ' is switched on if it was off.
                Case "AST"
                    'AS64 Indexer
                    blnMDT = True
                    blnMDO = False
                    blnMDM = False
                    blnMDV = False
                    iMM = 3
                    If nupdnApp.Value = iMM Then
                        'we are on the right page
                        TBb4 = tabMain.SelectedIndex
                        TB5 = TabMotion.SelectedIndex
                        TBb4t5 = TabAccuStep.SelectedIndex
                        SetPARAview(nupdnApp.Value, 1)
                        tabMain.SelectedIndex = TBb4
                        TabMotion.SelectedIndex = TB5
                        TabAccuStep.SelectedIndex = TBb4t5
                    End If
                    nupdnApp.Value = iMM  '  Set screen value


                    fraAppSelect.ForeColor = Color.Black
                    fraTorque.Enabled = True 'Torque enable only with motion
                    If Not radAdvancedMode.Checked Then
                        'Only use advanced mode when motion app
                        radAdvancedMode.Checked = True
                    End If

                ' Page 2; handled like the AST case except that torque stays disabled.
                Case "ASO", "MDO"
                    'Single axis STP or BLC
                    blnMDO = True
                    blnMDM = False
                    blnMDT = False
                    blnMDV = False
                    iMM = 2
                    If nupdnApp.Value = iMM Then
                        'we are on the right page
                        TBb4 = tabMain.SelectedIndex
                        TB5 = TabMotion.SelectedIndex
                        TBb4t5 = TabAccuStep.SelectedIndex
                        SetPARAview(nupdnApp.Value, 1)
                        tabMain.SelectedIndex = TBb4
                        TabMotion.SelectedIndex = TB5
                        TabAccuStep.SelectedIndex = TBb4t5
                    End If
                    nupdnApp.Value = iMM    'Set screen value


                    fraAppSelect.ForeColor = Color.Black
                    fraTorque.Enabled = False
                    If Not radAdvancedMode.Checked Then
                        'Only use advanced mode when motion app
                        radAdvancedMode.Checked = True
                    End If

                ' Page 4; handled like the ASO case.
                Case "ASV", "MDV"
                    'Snap shot Velocity
                    blnMDV = True
                    blnMDO = False
                    blnMDT = False
                    blnMDM = False

                    iMM = 4
                    If nupdnApp.Value = iMM Then
                        'we are on the right page
                        TBb4 = tabMain.SelectedIndex
                        TB5 = TabMotion.SelectedIndex
                        TBb4t5 = TabAccuStep.SelectedIndex
                        SetPARAview(nupdnApp.Value, 1)
                        tabMain.SelectedIndex = TBb4
                        TabMotion.SelectedIndex = TB5
                        TabAccuStep.SelectedIndex = TBb4t5
                    End If
                    nupdnApp.Value = iMM   'Set screen value

                    fraAppSelect.ForeColor = Color.Black
                    fraTorque.Enabled = False
                    If Not radAdvancedMode.Checked Then
                        'Only use advanced mode when motion app
                        radAdvancedMode.Checked = True
                    End If

                ' An unrecognised answer clears every mode flag and also blnHasENC, so the C2 read
                ' and the encoder block are skipped even if bit 4 was set. iMM, the spinner and
                ' the encoder buttons keep their earlier state.
                Case Else
                    blnMDO = False
                    blnMDT = False
                    blnMDM = False
                    blnMDV = False
                    blnHasENC = False
            End Select

            'get current version of loader/app for waveware
            Dim T1 As String = Microsoft.VisualBasic.Left(strCurAppVer, 1)
            ' T2 joins the first character of strCurAppVer to the numeric value of its last two
            ' characters. For "A1.05", Right gives "05", Val gives 5, and T2 becomes "A * 5".
            Dim TBMiddle As String = " * "
            Dim S1 As Double
            Dim T2 As String

            S1 = Val(Microsoft.VisualBasic.Right(strCurAppVer, 2))
            T2 = T1 & TBMiddle & S1.ToString           'get value

            ' Cleared here and tested before the PR TS read in the encoder block.
            blnCWvalid = False
            blnCAduelArg = True     ' do not clear on entry

            ''''''''''''''''''''''''''''''''''''''''''''
            '
            ' Read all progress Array Address parameters
            '
            '''''''''''''''''''''''''''''''''''''''''''''


            'Password
            serWrite("PR PW" & Chr(iMsgTerm))           'password
            msDelay(75)
            strPW = SendToScript((serRead), "PR PW", blnParty, False)
            ' A password reply shorter than seven characters disables the password frame and
            ' resets the drive's error code with ER=0. A longer reply is decoded by BuildPWMset
            ' into iPW1 to iPW4, which are shown below. The encoder-line controls are enabled only
            ' when blnMForce is set.
            If Len(strPW) < 7 Then
                fraPW.Enabled = False
                serWrite("ER=0" & Chr(iMsgTerm))     'Clear error
                msDelay(75)
            Else
                fraPW.Enabled = True
                If blnMForce Then
                    txtEL.Enabled = True
                    nupdnEL.Enabled = True
                End If

                BuildPWMset(strPW)

                'show results on screen
                txtPWM1.Text = iPW1.ToString
                txtPWM2.Text = iPW2.ToString
                txtPWM3.Text = iPW3.ToString
                txtPWM4.Text = iPW4.ToString
                fraPW.ForeColor = Color.Black
                txtPWM1.ForeColor = Color.Black
                txtPWM2.ForeColor = Color.Black
                txtPWM3.ForeColor = Color.Black
                txtPWM4.ForeColor = Color.Black

            End If
            ' Discards anything left unread before the next query, for the same reason as the
            ' flush at the start.
            Garbage = serRead()   'flush read buffer

            msDelay(50)
            serWrite("PR EM" & Chr(iMsgTerm))    'Application Esats
            msDelay(75)
            ' The reply is matched as text. "0" to "4" select the same index in strEMarray, iEM
            ' and the spinner; any other reply only turns the text red and leaves iEM as it was.
            Select Case SendToScript((serRead), "PR EM", blnParty, False)
                Case "0"
                    txtEM.Text = strEMarray(0)
                    iEM = 0
                    nupdnEM.Value = 0           'Set screen value
                    txtEM.ForeColor = Color.Black
                Case "1"
                    txtEM.Text = strEMarray(1)
                    iEM = 1
                    nupdnEM.Value = 1           'Set screen value
                    txtEM.ForeColor = Color.Black
                Case "2"
                    txtEM.Text = strEMarray(2)
                    iEM = 2
                    nupdnEM.Value = 2           'Set screen value
                    txtEM.ForeColor = Color.Black
                Case "3"
                    txtEM.Text = strEMarray(3)
                    iEM = 3
                    nupdnEM.Value = 3           'Set screen value
                    txtEM.ForeColor = Color.Black
                Case "4"
                    txtEM.Text = strEMarray(4)
                    iEM = 4
                    nupdnEM.Value = 4           'Set screen value
                    txtEM.ForeColor = Color.Black
                Case Else
                    txtEM.ForeColor = Color.Red
            End Select

            serWrite("PR BD" & Chr(iMsgTerm))           'baud rate
            msDelay(75)

            ' The five accepted replies map in order to spinner positions 1 to 5 and to the same
            ' strBDarray index, so "19" gives intBD = 19 and position 3. An unmatched reply turns
            ' the text red and keeps intBD.
            Select Case SendToScript((serRead), "PR BD", blnParty, False)

                Case "48"
                    txtBD.Text = strBDarray(1)
                    intBD = 48
                    nupdnBD.Value = 1           'Set screen value
                    txtBD.ForeColor = Color.Black
                Case "96"
                    txtBD.Text = strBDarray(2)
                    intBD = 96
                    nupdnBD.Value = 2           'Set screen value
                    txtBD.ForeColor = Color.Black
                Case "19"
                    txtBD.Text = strBDarray(3)
                    intBD = 19
                    nupdnBD.Value = 3           'Set screen value
                    txtBD.ForeColor = Color.Black
                Case "38"
                    txtBD.Text = strBDarray(4)
                    intBD = 38
                    nupdnBD.Value = 4           'Set screen value
                    txtBD.ForeColor = Color.Black
                Case "11"
                    txtBD.Text = strBDarray(5)
                    intBD = 11
                    nupdnBD.Value = 5          'Set screen value
                    txtBD.ForeColor = Color.Black
                Case Else
                    txtBD.ForeColor = Color.Red
            End Select

            'Drive name
            serWrite("PR DN" & Chr(iMsgTerm))           '3Drive name
            msDelay(75)
            txtDN.ForeColor = Color.Black
            j = SendToScript((serRead), "PR DN", blnParty, True)
            txtDN.Text = j
            ' strDN, strPN and strSN keep the shown text; strPN and strSN are reused on the
            ' factory tab further down.
            strDN = txtDN.Text

            'Part number
            serWrite("PR PN" & Chr(iMsgTerm))           '3Drive Part number
            msDelay(75)
            txtPartno.ForeColor = Color.Black
            txtPartno.Text = SendToScript((serRead), "PR PN", False, False)
            ' The part number is mirrored into a second text box, and so is the serial number
            ' below.
            txtPartnoB.Text = txtPartno.Text
            strPN = txtPartno.Text

            'Serial number
            serWrite("PR SN" & Chr(iMsgTerm))           '3Drive serial number
            msDelay(75)
            txtSerNo.ForeColor = Color.Black
            j = SendToScript((serRead), "PR SN", False, False)
            txtSerNo.Text = j
            txtSerNoB.Text = txtSerNo.Text
            strSN = txtSerNo.Text

            'Read auto config
            serWrite("PR PY" & Chr(iMsgTerm))           'auto config - serial config
            msDelay(75)
            j = SendToScript((serRead), "PR PY", False, False)
            ' CInt throws on a non-numeric reply, which ends the read through the Catch block; the
            ' same holds for every CInt conversion further down.
            iPY = CInt(j) 'GET CTL FROM READ

            ' Only 0 and 1 have radio buttons; any other value unchecks both and turns the frame
            ' red. The QD block below follows the same rule.
            If iPY = 0 Then
                radPYdis.Checked = True
                fraPY.ForeColor = Color.Black

            ElseIf iPY = 1 Then
                radPYenb.Checked = True
                fraPY.ForeColor = Color.Black

            Else
                'unknown'
                radPYdis.Checked = False
                radPYenb.Checked = False
                fraPY.ForeColor = Color.Red
            End If


            serWrite("PR QD" & Chr(iMsgTerm))           '3Drive auto configuration from encoder feedback
            msDelay(75)
            iQD = CInt(SendToScript((serRead), "PR QD", False, False))

            If iQD = 0 Then
                radQDdis.Checked = True
                fraQD.ForeColor = Color.Black

            ElseIf iQD = 1 Then
                radQDenb.Checked = True
                fraQD.ForeColor = Color.Black

            Else
                'unknown'
                radQDdis.Checked = False
                radQDenb.Checked = False
                fraQD.ForeColor = Color.Red
            End If

            serWrite("PR CE" & Chr(iMsgTerm))           '3Drive cantrips  function
            msDelay(75)

            iCE = CInt(SendToScript((serRead), "PR CE", False, False))

            ' CE accepts a third state, 2, which has its own radio button.
            If iCE = 0 Then
                radCntCdis.Checked = True
                fraContC.ForeColor = Color.Black

            ElseIf iCE = 1 Then
                radCntCenb.Checked = True
                fraContC.ForeColor = Color.Black

            ElseIf iCE = 2 Then
                radCntCaddy.Checked = True
                fraContC.ForeColor = Color.Black

            Else
                'unknown'
                radCntCaddy.Checked = False
                radCntCdis.Checked = False
                radCntCenb.Checked = False
                fraContC.ForeColor = Color.Red
            End If

            serWrite("PR CK" & Chr(iMsgTerm))           '3Drive checksum function
            msDelay(75)

            iCK = CInt(SendToScript((serRead), "PR CK", False, False))

            ' blnCKenb records whether either checksum mode is on: it is true for 1 and 2 and
            ' false for 0 and for unknown values.
            If iCK = 0 Then
                radCKoff.Checked = True
                fraCheckSum.ForeColor = Color.Black
                blnCKenb = False
            ElseIf iCK = 1 Then
                radCK1.Checked = True
                fraCheckSum.ForeColor = Color.Black
                blnCKenb = True
            ElseIf iCK = 2 Then
                radCK2.Checked = True
                fraCheckSum.ForeColor = Color.Black
                blnCKenb = True
            Else
                'unknown
                radCK1.Checked = False
                radCK2.Checked = False
                radCKoff.Checked = False
                fraCheckSum.ForeColor = Color.Red
                blnCKenb = False
            End If
            serWrite("PR DG" & Chr(iMsgTerm))           '3Drive Diag. LED 7 Function
            msDelay(75)

            iDG = CInt(SendToScript((serRead), "PR DG", False, False))

            ' The mapping is reversed compared with the PY and QD blocks: 0 checks the enable
            ' button and 1 checks the disable button.
            If iDG = 0 Then
                radDGenb.Checked = True
                fraDG.ForeColor = Color.Black
            ElseIf iDG = 1 Then
                radDGdis.Checked = True
                fraDG.ForeColor = Color.Black
            Else
                ' unknown
                radDGdis.Checked = False
                radDGenb.Checked = False
                fraDG.ForeColor = Color.Red
            End If
            serWrite("PR ES" & Chr(iMsgTerm))           '3Drive encoder simulation function
            msDelay(75)

            iES = CInt(SendToScript((serRead), "PR ES", False, False))

            ' Four modes, 0 to 3, each with its own radio button; unknown values clear all four.
            If iES = 0 Then
                radES0.Checked = True
                fraES.ForeColor = Color.Black
            ElseIf iES = 1 Then
                radES1.Checked = True
                fraES.ForeColor = Color.Black
            ElseIf iES = 2 Then
                radES2.Checked = True
                fraES.ForeColor = Color.Black
            ElseIf iES = 3 Then
                radES3.Checked = True
                fraES.ForeColor = Color.Black
            Else
                'Unknown
                radES0.Checked = False
                radES1.Checked = False
                radES2.Checked = False
                radES3.Checked = False
                fraES.ForeColor = Color.Red
            End If

            '''''''''''''''''''''''''''''''
            '
            '              C1&C2
            '
            '''''''''''''''''''''''''''''''

            ssbProgBar.Value = 25

            serWrite("PR C1" & Chr(iMsgTerm))           '3Drive first ctl word
            msDelay(75)

            ' The reply text goes straight into lngC1 and is shown again through ToString.
            lngC1 = SendToScript((serRead), "PR C1", False, False)


            txtC1.Text = lngC1.ToString         'Set screen value
            txtC1.ForeColor = Color.Black

            ' The second control word is read only on encoder drives; otherwise txtC2 keeps its
            ' previous text.
            If blnHasENC Then
                serWrite("PR C2" & Chr(iMsgTerm))        '3Drive second ctl word
                msDelay(75)

                lngC2 = SendToScript((serRead), "PR C2", False, False)


                txtC2.Text = lngC2.ToString            'Set screen value
                txtC2.ForeColor = Color.Black

            End If
            ''''''''''''''''''''''''''
            '
            ' Read current parameters
            '
            ''''''''''''''''''''''''''

            '''''''''''''''''''''''''''
            '
            '  Adjustment params
            '
            '''''''''''''''''''''''''''

            serWrite("PR RC" & Chr(iMsgTerm))   ' current loop; rc; loop consigne du courant
            msDelay(75)

            iRC = CInt(SendToScript((serRead), "PR RC", False, False))
            ' Setting Maximum first makes the final assignment a change of value, which raises
            ' ValueChanged, even if the spinner already held iRC (unless iRC equals Maximum). A
            ' value outside Minimum to Maximum throws and ends the read. The other spinners set
            ' this way below follow the same rule.
            nupdnRC.Value = nupdnRC.Maximum
            nupdnRC.Value = iRC     'Set screen value
            txtRC.ForeColor = Color.Black

            serWrite("PR HC" & Chr(iMsgTerm))           'HOLDING CURRENT
            msDelay(75)

            iHC = CInt(SendToScript((serRead), "PR HC", False, False))
            nupdnHC.Value = nupdnHC.Maximum
            nupdnHC.Value = iHC     'Set screen value
            txtHC.ForeColor = Color.Black           'Set text to black to show it is the current parameter

            serWrite("PR HT" & Chr(iMsgTerm))           'HOLDING CURRENT TIME
            msDelay(75)

            intHT = SendToScript((serRead), "PR HT", False, False)
            nupdnHT.Value = nupdnHT.Maximum
            nupdnHT.Value = intHT     'Set screen value
            txtHT.ForeColor = Color.Black           'Set text to black to show it is the current parameter

            serWrite("PR MS" & Chr(iMsgTerm))           ' MICROSTEP LEVEL

            msDelay(75)

            iMSEL = CInt(SendToScript((serRead), "PR MS", False, False))
            ' An unknown resolution (index 21) is shown as Error and leaves nupdnMSEL as it was.
            iBDidx = MSELlookUPtbl(iMSEL)
            If iBDidx > 20 Then         ' Set screen value
                txtMSEL.Text = "Error"
                txtMSEL.ForeColor = Color.Red
            Else
                ' Format with an empty pattern just turns the table entry into text.
                nupdnMSEL.Value = iBDidx
                txtMSEL.Text = Format(iMSELarray(nupdnMSEL.Value), "")
                txtMSEL.ForeColor = Color.Black
            End If


            serWrite("PR DE" & Chr(iMsgTerm))           'DRIVE ENABLE CODES  - 17 dev & 33 perf.

            msDelay(75)

            iDE = CInt(SendToScript((serRead), "PR DE", False, False))

            ' The masks test bits of iDE itself. Example: iDE = 17 and iDE = 33 both pass the
            ' first mask and fail the second.
            If (iDE And &H1) <> 0 Then
                radDEenb.Checked = True
            Else
                radDEdis.Checked = True
            End If

            ' Bit value 2 controls only the text: iDE = 2 or 3 reads "Enabled" and iDE = 1 reads
            ' "Disabled".
            If (iDE And &H2) <> 0 Then
                txtDE.Text = "Enabled"
            Else
                txtDE.Text = "Disabled"
            End If

            fraDE.ForeColor = Color.Black
            ' The shared MAXPOWER is 2 only for the Dec2Bin call that builds the frame title, and
            ' is set back to 8 right after, so other code that reads it sees 8.
            MAXPOWER = 2
            fraDE.Text = "Drive Enable State  - (" & Format(Dec2Bin(iDE), "") & ")"
            MAXPOWER = 8
            ' Progress marks are 25, 50, 75, 85 on encoder drives only, and 100.
            ssbProgBar.Value = 50

            '''''''''''''''''''''''''''
            '
            ' Now do motor params
            '
            ''''''''''''''''''''''''''
            serWrite("PR A" & Chr(iMsgTerm))

            ' Acceleration
            msDelay(75)
            intA = SendToScript((serRead), "PR A", False, False)
            nupdnA.Value = nupdnA.Maximum
            nupdnA.Value = intA
            txtA.ForeColor = Color.Black

            serWrite("PR D" & Chr(iMsgTerm))

            ' Deceleration
            msDelay(75)
            intD = SendToScript((serRead), "PR D", False, False)
            nupdnD.Value = nupdnD.Maximum
            nupdnD.Value = intD
            txtD.ForeColor = Color.Black

            serWrite("PR MT" & Chr(iMsgTerm))
            ' Motion time
            msDelay(75)
            u16MT = CInt(SendToScript((serRead), "PR MT", False, False))
            nupdnMT.Value = nupdnMT.Maximum
            nupdnMT.Value = u16MT
            txtMT.ForeColor = Color.Black

            serWrite("PR VI" & Chr(iMsgTerm))           ' Initial velocity
            msDelay(75)
            intVI = SendToScript((serRead), "PR VI", False, False)
            nupdnVI.Value = nupdnVI.Maximum
            nupdnVI.Value = intVI
            txtVI.ForeColor = Color.Black

            serWrite("PR VM" & Chr(iMsgTerm))           ' MAXIMUM VELOCITY
            msDelay(75)
            intVM = SendToScript((serRead), "PR VM", False, False)
            nupdnVM.Value = nupdnVM.Maximum
            nupdnVM.Value = intVM
            txtVM.ForeColor = Color.Black

            serWrite("PR V" & Chr(iMsgTerm))            ' CURRENT VELOCITY
            msDelay(75)
            intV = SendToScript((serRead), "PR V", False, False)
            ' Current velocity and the speed values that follow are shown as text only, with no
            ' spinner to update.
            txtV.Text = intV.ToString

            serWrite("PR MV" & Chr(iMsgTerm))           '  Maximum Speed limit
            msDelay(75)
            iMV = CInt(SendToScript((serRead), "PR MV", False, False))

            txtMV.Text = iMV.ToString

            serWrite("PR VC" & Chr(iMsgTerm))           '  variable CONSTANT SPEED
            msDelay(75)
            iVC = CInt(SendToScript((serRead), "PR VC", False, False))
            txtVC.Text = iVC.ToString

            serWrite("PR SL" & Chr(iMsgTerm))           '    Speed loop integral constant
            msDelay(75)
            txtSL.ForeColor = Color.Black
            intSL = SendToScript((serRead), "PR SL", False, False)
            txtSL.Text = intSL.ToString

            serWrite("PR VF" & Chr(iMsgTerm))           ' Speed Loop Filter
            msDelay(75)
            iVF = SendToScript((serRead), "PR VF", False, False)
            nupdnVF.Value = nupdnVF.Maximum
            nupdnVF.Value = iVF
            txtVF.ForeColor = Color.Black

            serWrite("PR FE" & Chr(iMsgTerm))           ' FOLLOWING ERROR
            msDelay(75)
            iFE = CInt(SendToScript((serRead), "PR FE", False, False))
            nupdnFE.Value = nupdnFE.Maximum
            nupdnFE.Value = iFE
            txtFE.ForeColor = Color.Black

            serWrite("PR FM" & Chr(iMsgTerm))           ' FOLLOWING ERROR MODE
            msDelay(75)
            iFM = CInt(SendToScript((serRead), "PR FM", False, False))
            ' FM, CM, ID, DD and SD go straight to their spinners without the Maximum step, so
            ' ValueChanged fires only if the value differs from what the spinner already held.
            nupdnFM.Value = iFM
            txtFM.ForeColor = Color.Black

            serWrite("PR CM" & Chr(iMsgTerm))           ' CURRENT MEASUREMENT MODE
            msDelay(75)
            iCM = CInt(SendToScript((serRead), "PR CM", False, False))
            nupdnCM.Value = iCM
            txtCM.ForeColor = Color.Black

            serWrite("PR CI" & Chr(iMsgTerm))           ' CURRENT learning DURING MOVE
            msDelay(75)
            iCI = CInt(SendToScript((serRead), "PR CI", False, False))
            ' The reply is masked with each box's Tag value, and any non-zero result checks the
            ' box. With Tags of 1 and 2, for example, a reply of 2 checks only the second box and
            ' a reply of 3 checks both.
            chkCI1.Checked = iCI And chkCI1.Tag
            chkCI2.Checked = iCI And chkCI2.Tag
            fraCI.ForeColor = Color.Black

            serWrite("PR ID" & Chr(iMsgTerm))           ' IV DELAY TIME
            msDelay(75)
            iID = CInt(SendToScript((serRead), "PR ID", False, False))
            nupdnID.Value = iID
            txtID.ForeColor = Color.Black

            serWrite("PR DD" & Chr(iMsgTerm))           ' DECEL DELAY TIME
            msDelay(75)
            iDD = CInt(SendToScript((serRead), "PR DD", False, False))
            nupdnDD.Value = iDD
            txtDD.ForeColor = Color.Black

            serWrite("PR SD" & Chr(iMsgTerm))           '    ' SPEED BEFORE DECEL
            msDelay(75)
            iSD = CInt(SendToScript((serRead), "PR SD", False, False))
            nupdnSD.Value = iSD
            txtSD.ForeColor = Color.Black

            ''''''''''''''''''''''''
            '
            ' IT line
            '
            ''''''''''''''''''''''''
            Dim iIT As Integer
            Dim strIT As String

            serWrite("PR IT" & Chr(iMsgTerm))   '3Drive Read last fault

            msDelay(75)

            strIT = SendToScript((serRead), "PR IT", False, False)
            ' The reply is split at the first comma. For "5,12", iIT is 2, Left gives "5", and
            ' Right of length 4 - 2 = 2 gives "12". With no comma, the whole text goes in the
            ' first box and "?" in the second.
            iIT = InStr(strIT, ",")
            If iIT > 0 Then
                txtIT.Text = Microsoft.VisualBasic.Left(strIT, (iIT - 1))
                txtIT2.Text = Microsoft.VisualBasic.Right(strIT, (strIT.Length - iIT))
            Else
                txtIT.Text = strIT
                txtIT2.Text = "?"
            End If

            ' Any non-empty first field, even "0", opens the fault frame and ticks its menu item.
            If txtIT.Text <> "" Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If

            ''''''''''''''''''''''''
            '
            ' Done with shared (flash and non-flash parameters). DO AI params
            '
            ''''''''''''''''''''''''
            '

            serWrite("PR EA" & Chr(iMsgTerm))   '3Drive Attn. enable


            msDelay(75)

            iEA = CInt(SendToScript((serRead), "PR EA", False, False))
            nupdnEA.Value = iEA
            txtEA.ForeColor = Color.Black

            serWrite("PR IA" & Chr(iMsgTerm))   'Read Input Attn. State

            msDelay(75)

            iIA = CInt(SendToScript((serRead), "PR IA", False, False))

            ' Only bit value 1 of the reply sets the box: 3 And 1 = 1 checks it, and 2 And 1 = 0
            ' clears it.
            chkIA.Checked = (iIA) And 1
            fraIA.ForeColor = Color.Black

            serWrite("PR AO" & Chr(iMsgTerm))   '3Drive Attn. output state


            msDelay(75)

            ' The reply is kept in both iBDidx and intAO. In the title, "&&" shows a single
            ' ampersand, because one "&" in a WinForms caption marks a mnemonic key.
            iBDidx = SendToScript((serRead), "PR AO", False, False)
            fraAO.Text = "Attn. output && LED2 (" & Format(iBDidx, "") & ")"
            BuildAttnOut(iBDidx)
            intAO = iBDidx
            fraAO.ForeColor = Color.Black

            serWrite("PR SP" & Chr(iMsgTerm))   ' Speed change
            msDelay(75)

            iSP = CInt(SendToScript((serRead), "PR SP", False, False))
            nupdnSP.Value = iSP
            txtSP.ForeColor = Color.Black

            serWrite("PR WT" & Chr(iMsgTerm))           ' Wait Time
            msDelay(75)

            iWT = CInt(SendToScript((serRead), "PR WT", False, False))
            nupdnWT.Value = iWT
            txtWT.ForeColor = Color.Black

            ssbProgBar.Value = 75

            If blnHasENC Then

                serWrite("PR AS" & Chr(iMsgTerm))           ' Speed Division Constant
                msDelay(75)
                iAS = CInt(SendToScript((serRead), "PR AS", False, False))
                nupdnAS.Value = iAS
                txtAS.ForeColor = Color.Black

                serWrite("PR EL" & Chr(iMsgTerm))           '  3Drive Encoder Ratio
                msDelay(75)

                iEL = CInt(SendToScript((serRead), "PR EL", False, False))

                ' EncLookUPtble maps the raw reply to a spinner position. Positions above 8 are
                ' shown as Error and leave nupdnEL unchanged; iEL itself still keeps the raw
                ' reply.
                iBDidx = EncLookUPtble(iEL)
                If iBDidx > 8 Then
                    txtEL.Text = "Error"
                    txtEL.ForeColor = Color.Red
                Else
                    nupdnEL.Value = iBDidx
                    txtEL.ForeColor = Color.Black
                End If

                serWrite("PR CB" & Chr(iMsgTerm))           '   Clear brake ENC
                msDelay(75)

                iCB = CInt(SendToScript((serRead), "PR CB", False, False))
                nupdnCB.Value = iCB
                txtCB.ForeColor = Color.Black

                serWrite("PR LL" & Chr(iMsgTerm))           '  Ref. LINE LOCATION ENCODER
                msDelay(75)

                intLL = SendToScript((serRead), "PR LL", False, False)
                ' LL is shown as text only; Format with an empty pattern gives the number's
                ' default string.
                txtLL.Text = Format((intLL), "")
                txtLL.ForeColor = Color.Black

                serWrite("PR LD" & Chr(iMsgTerm))           '  Lag distance
                msDelay(75)

                intLD = SendToScript((serRead), "PR LD", False, False)
                nupdnLD.Value = nupdnLD.Maximum
                nupdnLD.Value = intLD
                txtLD.ForeColor = Color.Black

                serWrite("PR LG" & Chr(iMsgTerm))           '   Lead ENCODER
                msDelay(75)

                intLG = SendToScript((serRead), "PR LG", False, False)
                nupdnLG.Value = nupdnLG.Maximum
                nupdnLG.Value = intLG
                txtLG.ForeColor = Color.Black

                serWrite("PR MU" & Chr(iMsgTerm))           '   Multiplier number
                msDelay(75)

                strMU = SendToScript((serRead), "PR MU", False, False)
                ' strMU keeps the multiplier as text and goes to the spinner without the Maximum
                ' step. The multiplier check box is disabled both here and after the divisor read.
                nupdnMU.Value = CInt(strMU)
                txtMU.ForeColor = Color.Black
                chkMU.Enabled = False

                serWrite("PR MF" & Chr(iMsgTerm))           '    ' NUMBER FOR DIVISION
                msDelay(75)

                intMF = SendToScript((serRead), "PR MF", False, False)
                nupdnMF.Value = nupdnMF.Maximum
                nupdnMF.Value = intMF
                txtMF.ForeColor = Color.Black
                chkMU.Enabled = False

                serWrite("PR TQ" & Chr(iMsgTerm))
                msDelay(75)
                iTQ = SendToScript((serRead), "PR TQ", False, False)
                nupdnTQ.Value = nupdnTQ.Maximum
                nupdnTQ.Value = iTQ
                txtTQ.ForeColor = Color.Black

                serWrite("PR T" & Chr(iMsgTerm))
                msDelay(75)
                iT = SendToScript((serRead), "PR T", False, False)
                txtT.Text = Format((iT), "")

                ' PR TS is queried only while blnCWvalid is false; it is cleared near the top of
                ' this routine.
                If Not blnCWvalid Then
                    serWrite("PR TS" & Chr(iMsgTerm))           '3
                    msDelay(75)
                    intSS = SendToScript((serRead), "PR TS", False, False)
                    nupdnSS.Value = intSS
                    txtSS.ForeColor = Color.Black

                End If

                serWrite("PR LT" & Chr(iMsgTerm))
                msDelay(75)
                u16LT = CInt(SendToScript((serRead), "PR LT", False, False))
                nupdnLT.Value = nupdnLT.Maximum
                nupdnLT.Value = u16LT
                txtLT.ForeColor = Color.Black

                serWrite("PR LR" & Chr(iMsgTerm))
                msDelay(75)
                iLR = CInt(SendToScript((serRead), "PR LR", False, False))
                txtLR.Text = Format((iLR), "")

                serWrite("PR ST" & Chr(iMsgTerm))           '  3Drive Status word
                msDelay(75)
                iST = CInt(SendToScript((serRead), "PR ST", False, False))
                ' The status word is handed to BuildAccuStatus and also shown raw.
                BuildAccuStatus(iST)
                txtST.Text = Format((iST), "")
                ssbProgBar.Value = 85

            End If

            serWrite("PR AF" & Chr(iMsgTerm))           ' FORCE VALUE
            msDelay(75)
            iAF = CInt(SendToScript((serRead), "PR AF", False, False))
            nupdnAF.Value = nupdnAF.Maximum
            nupdnAF.Value = iAF
            txtAF.ForeColor = Color.Black

            serWrite("PR AC" & Chr(iMsgTerm))           ' Acceleration value
            msDelay(75)
            iAC = CInt(SendToScript((serRead), "PR AC", False, False))
            nupdnAC.Value = nupdnAC.Maximum
            nupdnAC.Value = iAC
            txtAC.ForeColor = Color.Black

            serWrite("PR AD" & Chr(iMsgTerm))           ' Deceleration Value
            msDelay(75)
            iAD = CInt(SendToScript((serRead), "PR AD", False, False))
            nupdnAD.Value = nupdnAD.Maximum
            nupdnAD.Value = iAD
            txtAD.ForeColor = Color.Black

            serWrite("PR AA" & Chr(iMsgTerm))           ' ANALOG SPEED DEADBAND
            msDelay(75)
            iAA = CInt(SendToScript((serRead), "PR AA", False, False))
            nupdnAA.Value = nupdnAA.Maximum
            nupdnAA.Value = iAA
            txtAA.ForeColor = Color.Black

            serWrite("PR AM" & Chr(iMsgTerm))           ' Analong input mode
            msDelay(75)
            iAM = CInt(SendToScript((serRead), "PR AM", False, False))
            ' Four input modes, 0 to 3. Unlike the PY-style blocks, an unknown value leaves the
            ' radio buttons as they were and only turns the frame red.
            Select Case iAM
                Case 0
                    radAM0.Checked = True
                    fraAM.ForeColor = Color.Black
                Case 1
                    radAM1.Checked = True
                    fraAM.ForeColor = Color.Black
                Case 2
                    radAM2.Checked = True
                    fraAM.ForeColor = Color.Black
                Case 3
                    radAM3.Checked = True
                    fraAM.ForeColor = Color.Black
                Case Else
                    fraAM.ForeColor = Color.Red
            End Select

            serWrite("PR AI" & Chr(iMsgTerm))           '1 is open 0, is closed (ASSUMING NC input)
            msDelay(75)
            iAI = CInt(SendToScript((serRead), "PR AI", False, False))
            txtAI.Text = iAI.ToString

            ' Firmware and bootloader versions

            'We now get version numbers in short form
            txtFWVer.Text = strCurAppVer
            ' The firmware version comes from strCurAppVer, which the program already holds, not
            ' from a query here.
            txtFWVerB.Text = txtFWVer.Text
            ' Bootloader

            serWrite("FT=51200" & Chr(iMsgTerm))   'Password to read flash
            ' Reading the version words needs FT=51200 again, then FT=10, and the buffer is
            ' flushed before PR R1 for the same reason as at the start.
            msDelay(75)
            serWrite("FT=10" & Chr(iMsgTerm))           'factory flash
            msDelay(75)
            Garbage = serRead()   'flush read buffer
            msDelay(50)
            serWrite("PR R1" & Chr(iMsgTerm))           'Boot loader PN
            msDelay(75)
            strAV = SendToScript((serRead), "PR R1", False, False)
            'We now get version numbers in short form
            txtAV.Text = strAV
            ' The same reply fills the AV box and both hardware version boxes.
            txtHWVer.Text = strAV
            txtHWVerB.Text = txtHWVer.Text

            'Main flash
            serWrite("FT=9" & Chr(iMsgTerm))            'factory memory set
            ' FT=9 is written without a new FT=51200 and is again followed by a flush before its
            ' PR R1.
            msDelay(75)
            Garbage = serRead()   'flush read buffer
            msDelay(50)
            serWrite("PR R1" & Chr(iMsgTerm))           'Boot loader PN
            msDelay(75)
            strBV = SendToScript((serRead), "PR R1", False, False)
            txtBV.Text = strBV         'show results on screen
            txtBTver.Text = strBV

            ' FT=0 must be restored before the fault queries below, which are ordinary PR reads.
            serWrite("FT=0" & Chr(iMsgTerm))            'normal flash memory
            msDelay(75)
            Garbage = serRead()   'flush read buffer
            msDelay(50)
            ' Factory tab only. iEL is read only in the encoder block, so on a drive without the
            ' encoder bit this tab shows whatever value iEL already held.
            If blnFactory Then
                'Special factory tab info
                txtENClineFT.Text = iEL.ToString
                fraENCft.ForeColor = Color.Black
                txtPNft.Text = strPN
                fraPNft.ForeColor = Color.Black
                txtSNft.Text = strSN
                fraSNft.ForeColor = Color.Black
                ' PWM
                serWrite("FT=51200" & Chr(iMsgTerm))           'Password to read flash
                msDelay(75)
                ' This PR PW answer, read at level FT=2, goes through BuildPWMset again and
                ' replaces iPW1 to iPW4. After this, those fields no longer match what txtPWM1 to
                ' txtPWM4 show.
                serWrite("FT=2" & Chr(iMsgTerm))            'main level set
                msDelay(75)
                Garbage = serRead()   'flush read buffer

                msDelay(50)

                serWrite("PR PW" & Chr(iMsgTerm))           'Pulse width PN
                msDelay(75)
                strPW = SendToScript((serRead), "PR PW", False, False)
                BuildPWMset(strPW)
                txtMSKft.Text = iPW1.ToString
                txtPERft.Text = iPW2.ToString
                txtFRQft.Text = iPW3.ToString
                txtCTLft.Text = iPW4.ToString
                fraPWMft.ForeColor = Color.Black
                txtCTLft.ForeColor = Color.Black
                'Output vectors

                serWrite("FT=7" & Chr(iMsgTerm))            'Main Level
                msDelay(75)
                Garbage = serRead()   'flush read buffer
                msDelay(50)

                ' PR R1 is read here at level FT=7, the same level as the first query, and
                ' BuildOptionSet decodes it into iOPT1 to iOPT3.
                serWrite("PR R1" & Chr(iMsgTerm))           ' PC IT
                msDelay(75)
                strOPT = SendToScript((serRead), "PR R1", False, False)  ' parameter file name
                BuildOptionSet(strOPT)
                txtOpt1.Text = iOPT1.ToString 'low
                txtOpt2.Text = iOPT2.ToString
                txtOpt3.Text = iOPT3.ToString
                fraOptionSet.ForeColor = Color.Black
                ' Restores level 0 before the fault reads.
                serWrite("FT=0" & Chr(iMsgTerm))            'Main Level
                msDelay(75)
                Garbage = serRead()   'flush read buffer
                msDelay(50)

            End If
            'Now do faults

            txtVT.ForeColor = Color.Black   'clear

            serWrite("PR VT" & Chr(iMsgTerm))           ' Fault neg 2 - V.DC bus
            msDelay(75)
            txtVT.Text = SendToScript((serRead), "PR VT", False, False)
            'Turn on show of drive fault if DC bus < 12V
            If Val(txtVT.Text) < 12 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
                txtVT.ForeColor = Color.Red
            End If
            txtVT.Text = txtVT.Text & " V."


            serWrite("PR ER" & Chr(iMsgTerm))           '3Drive last fault error code

            msDelay(75)
            txtER.Text = SendToScript((serRead), "PR ER", False, False)
            ' A non-zero error code opens the fault frame.
            If Not Val(txtER.Text) = 0 Then
                fraError.Visible = True
                mnuFaultFrame.Checked = True
            End If

            ' Val returns a Double, which is converted to the array index; a code beyond
            ' strErrCodearray's bounds throws and is handled by the Catch block.
            tooltip1.SetToolTip(txtER, strErrCodearray(Val(Me.txtER.Text)))
            ' Code 79 also marks the bus voltage red, whatever the voltage reading was.
            If Val(txtER.Text) = 79 Then
                txtVT.ForeColor = Color.Red
            End If

            ssbProgBar.Value = 100
        Catch ex As Exception
            'Trap errors generated during the read
            intPress = MsgBox("Read mnemonic error." & vbCrLf & "Click 'OK' below for info or 'Cancel' to exit.", MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical, "Error")
            ' Cancel skips the details. Either way, the queries after the failing one are not
            ' sent, and controls already updated keep their new values.
            If intPress = vbOK Then  'Process based on user choice
                '   User chose yes.
                MsgBox("        Error Details           " & vbCrLf & vbCrLf & ex.ToString, MsgBoxStyle.Information, "Info")
            End If
        End Try

        'disable progress bar
        lblDLstatus.Text = "Status: Ready"
        ' These lines sit outside the Try, so they run after a full read and after a failed one;
        ' the bar stays visible until the 3000 ms timer fires.
        blnHideProgBar = True
        tUsageTimer.Interval = 3000   'Depends on transmission speed and # of parameters
        tUsageTimer.Enabled = True   'Enable the timer    ***This turns off progress bar***
    End Sub

#End Region

#End Region

End Class
