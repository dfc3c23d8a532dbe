' Keeps a pending copy of each device setting in step with the form's controls, so edits can be
' compared with the stored values before anything is applied. Each spinner, radio group or check
' box handler writes its control's value into a field ending in "new" and paints the related text
' box or frame blue. It turns black again when that pending value equals the field of the same
' name without "new", so blue marks an unsaved change. Typed text in the paired text boxes is
' range-checked and turned red when rejected; otherwise it is copied into the spinner, whose
' ValueChanged handler reformats the text and updates the pending field. The stored fields are
' only read here, never assigned.
Option Explicit On
Imports System.Windows.Forms.MouseEventArgs
Imports System.Drawing.Printing

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "***** UI controls *****"
    ''' <summary>
    ''' Uses the spinner value as an index into strCBarray for the displayed text, while the pending
    ''' value is the index itself, not the text. Click is also handled, so the colour is refreshed
    ''' even when a click leaves the value unchanged.
    ''' </summary>
    Private Sub nupdnCB_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnCB.Click, nupdnCB.ValueChanged
        txtCB.Text = strCBarray(nupdnCB.Value)
        txtCB.ForeColor = Color.Blue
        iCBnew = Convert.ToInt16(nupdnCB.Value)
        ' Comparing after painting blue means returning to the stored value restores black, e.g.
        ' changing 5 to 6 and back to 5.
        If iCBnew = iCB Then txtCB.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Follows the plain numeric pattern: the text box shows the raw value, intLDnew takes it as a
    ''' 32-bit integer, and the colour returns to black only when it matches intLD.
    ''' </summary>
    Private Sub nupdnLD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnLD.Click, nupdnLD.ValueChanged
        txtLD.Text = Format$(nupdnLD.Value)
        txtLD.ForeColor = Color.Blue
        intLDnew = Convert.ToInt32(nupdnLD.Value)
        If intLDnew = intLD Then txtLD.ForeColor = Color.Black
    End Sub
    Private Sub nupdnLG_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnLG.Click, nupdnLG.ValueChanged
        txtLG.Text = Format$(nupdnLG.Value)
        txtLG.ForeColor = Color.Blue
        intLGnew = Convert.ToInt32(nupdnLG.Value)
        If intLGnew = intLG Then txtLG.ForeColor = Color.Black
    End Sub
    Private Sub nupdnMF_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnMF.Click, nupdnMF.ValueChanged
        txtMF.Text = Format$(nupdnMF.Value)
        txtMF.ForeColor = Color.Blue
        intMFnew = Convert.ToInt32(nupdnMF.Value)
        If intMFnew = intMF Then txtMF.ForeColor = Color.Black
    End Sub
    Private Sub nupdnLT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnLT.Click, nupdnLT.ValueChanged
        txtLT.Text = Format$(nupdnLT.Value)
        txtLT.ForeColor = Color.Blue
        u16LTnew = Convert.ToUInt16(nupdnLT.Value)
        If u16LTnew = u16LT Then txtLT.ForeColor = Color.Black
    End Sub
    Private Sub nupdnMU_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnMU.Click, nupdnMU.ValueChanged
        txtMU.Text = strMUarray(nupdnMU.Value)
        txtMU.ForeColor = Color.Blue
        ' Enables the check box once the spinner has been touched, so the flag part can be edited
        ' from then on.
        chkMU.Enabled = True
        ' Combines the spinner index and the check box into one "index,flag" string. Val of a
        ' ticked box gives -1, and multiplying by -1 yields 1, so spinner 3 with the box ticked
        ' gives "3,1" and unticked gives "3,0". Both parts must match strMU for the text to turn
        ' black.
        strMUnew = Format$(nupdnMU.Value) & "," & Format$(Val(chkMU.Checked) * -1)
        If strMUnew = strMU Then txtMU.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Rebuilds the same "index,flag" string when only the box changes; the text colour is left as
    ''' the spinner handler last set it.
    ''' </summary>
    Private Sub chkMU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMU.CheckedChanged
        strMUnew = Format$(nupdnMU.Value) & "," & Format$(Val(chkMU.Checked) * -1)
    End Sub
    ''' <summary>
    ''' Besides updating intSSnew, regenerates the text box tooltip on every change, choosing the
    ''' "System Speed" or "Torque Speed" heading by blnMDT.
    ''' </summary>
    Private Sub nupdnSS_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnSS.Click, nupdnSS.ValueChanged
        txtSS.Text = nupdnSS.Value.ToString("0")
        txtSS.ForeColor = Color.Blue
        intSSnew = Convert.ToInt32(nupdnSS.Value)
        If Not blnMDT Then
            ' The spinner counts 50 ns steps above 100 ns, so the period in seconds is
            ' (value*50+100)*1e-9. Its reciprocal divided by 1000 is kHz, and halving gives the
            ' shown maximum frequency. For value 0 the period is 100 ns and the tooltip shows
            ' 5000.000kHz; for value 18 it is 1000 ns and shows 500.000kHz.
            tooltip1.SetToolTip(txtSS, "               System Speed" & vbCrLf &
                                     " 'Maximum system reaction time'." & vbCrLf &
                                    "            <Clock step width>" & vbCrLf &
                                    "                " & Format((1 / (Convert.ToDouble(nupdnSS.Value * 50 + 100) * 0.000000001) / 1000) / 2, "0.000") & "kHz" & vbCrLf &
                                    "              <Max. freq.>" & vbCrLf &
                                    "<double click for time/freq. display toggle>")
        Else
            ' Same text and formula as the other branch; only the heading differs.
            tooltip1.SetToolTip(txtSS, "               Torque Speed" & vbCrLf &
                         " 'Maximum system reaction time'." & vbCrLf &
                        "            <Clock step width>" & vbCrLf &
                        "                " & Format((1 / (Convert.ToDouble(nupdnSS.Value * 50 + 100) * 0.000000001) / 1000) / 2, "0.000") & "kHz" & vbCrLf &
                        "              <Max. freq.>" & vbCrLf &
                        "<double click for time/freq. display toggle>")
        End If
        If intSSnew = intSS Then txtSS.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' The text box shows the value with a percent suffix, while the pending value is the bare
    ''' 16-bit integer compared with iTQ.
    ''' </summary>
    Private Sub nupdnTQ_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnTQ.Click, nupdnTQ.ValueChanged
        txtTQ.Text = Format$(nupdnTQ.Value) & " %"
        txtTQ.ForeColor = Color.Blue
        iTQnew = Convert.ToInt16(nupdnTQ.Value)
        If iTQnew = iTQ Then txtTQ.ForeColor = Color.Black
    End Sub
    Private Sub nupdnBD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnBD.Click, nupdnBD.ValueChanged
        txtBD.Text = strBDarray(nupdnBD.Value)
        txtBD.ForeColor = Color.Blue
        ' The pending value is the first two characters of the selected strBDarray entry,
        ' converted implicitly to the integer field. The comparison with intBD therefore uses only
        ' that leading number, not the whole label.
        intBDnew = Strings.Left(strBDarray(nupdnBD.Value), 2)
        If intBDnew = intBD Then txtBD.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' One handler serves both radio buttons of the pair, so it can run once for each button whose
    ''' state flips. The result depends only on radPYenb, so every call gives the same answer.
    ''' </summary>
    Private Sub radPYdis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radPYdis.CheckedChanged, radPYenb.CheckedChanged
        fraPY.ForeColor = Color.Blue
        If radPYenb.Checked = True Then
            iPYnew = 1
        Else
            iPYnew = 0
        End If
        If iPYnew = iPY Then fraPY.ForeColor = Color.Black
    End Sub
    Private Sub radQDenb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radQDdis.CheckedChanged, radQDenb.CheckedChanged
        fraQD.ForeColor = Color.Blue
        If radQDenb.Checked = True Then
            iQDnew = 1
        Else
            iQDnew = 0
        End If
        If iQDnew = iQD Then fraQD.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' The coding is inverted here: the enable button gives iDGnew 0 and the disable button gives
    ''' 1, unlike the other enable/disable pairs in this file.
    ''' </summary>
    Private Sub radDGenb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDGdis.CheckedChanged, radDGenb.CheckedChanged
        fraDG.ForeColor = Color.Blue
        If radDGenb.Checked = True Then
            iDGnew = 0
        Else
            iDGnew = 1
        End If
        If iDGnew = iDG Then fraDG.ForeColor = Color.Black
    End Sub
    Private Sub nupdnEM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnEM.Click, nupdnEM.ValueChanged
        txtEM.Text = strEMarray(nupdnEM.Value)
        txtEM.ForeColor = Color.Blue
        ' Only the first character of the selected strEMarray entry is converted with CInt, and
        ' that digit becomes iEMnew.
        iEMnew = CInt(Strings.Left(strEMarray(nupdnEM.Value), 1))
        If iEMnew = iEM Then txtEM.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Accepts an entry whose first character is a digit, an upper-case letter or a lower-case
    ''' letter, and copies the whole text to strDNnew; only the first character is checked. A
    ''' leading "!" turns the text black without storing it, and any other first character turns it
    ''' red. Empty text is ignored and leaves the box blue.
    ''' </summary>
    Private Sub txtDN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDN.TextChanged, txtDN.KeyPress
        txtDN.ForeColor = Color.Blue
        If txtDN.Text <> "" Then
            ' Rejects first characters below "0" or above "z" unless they are "!". Characters
            ' inside that span that are neither digits nor letters, such as ":" or "[", pass this
            ' test and are caught by the innermost Else.
            If ((Asc(Mid$(txtDN.Text, 1, 1)) < Asc("0")) Or (Asc(Mid$(txtDN.Text, 1, 1)) > Asc("z"))) And (Asc(txtDN.Text) <> Asc("!")) Then
                txtDN.ForeColor = Color.Red
            Else
                ' The bounds are the neighbours of the accepted ranges: "/" and ":" bracket 0 to
                ' 9, "@" and "[" bracket A to Z, and "`" and "{" bracket a to z. For example "A12"
                ' and "7" are stored, while "[x" ends red.
                If (Asc(Mid$(txtDN.Text, 1, 1)) > Asc("/")) And (Asc(Mid$(txtDN.Text, 1, 1)) < Asc(":")) Then
                    strDNnew = txtDN.Text
                Else       ' It's a character.
                    If (Asc(Mid$(txtDN.Text, 1, 1)) > Asc("@")) And (Asc(Mid$(txtDN.Text, 1, 1)) < Asc("[")) Then
                        strDNnew = txtDN.Text
                    Else       ' It's a character.
                        If (Asc(Mid$(txtDN.Text, 1, 1)) > Asc("`")) And (Asc(Mid$(txtDN.Text, 1, 1)) < Asc("{")) Then
                            strDNnew = txtDN.Text
                        Else       ' It's a character.
                            If Asc(Mid$(txtDN.Text, 1, 1)) = Asc("!") Then
                                txtDN.ForeColor = Color.Black
                            Else
                                txtDN.ForeColor = Color.Red
                            End If
                        End If
                    End If
                End If
            End If
            ' Runs after every branch, and a rejected entry leaves strDNnew at its previous value.
            ' So whenever the pending name equals strDN, the text ends black whatever colour an
            ' earlier branch chose.
            If strDNnew = strDN Then txtDN.ForeColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Select Case True takes the first checked button of the three, giving 0, 1 or 2. If none is
    ''' checked, the value falls back to 0.
    ''' </summary>
    Private Sub radCntCenb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCntCdis.CheckedChanged, radCntCenb.CheckedChanged, radCntCaddy.CheckedChanged
        fraContC.ForeColor = Color.Blue
        Select Case True
            Case radCntCdis.Checked
                iCEnew = 0
            Case radCntCenb.Checked
                iCEnew = 1
            Case radCntCaddy.Checked
                iCEnew = 2

            Case Else
                iCEnew = 0            ' If one button is not true, an error has occurred!
        End Select
        If iCEnew = iCE Then fraContC.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Same three-way mapping for the checksum frame: off gives 0, the first option 1 and the
    ''' second 2, with 0 again when no button is checked.
    ''' </summary>
    Private Sub radCKoff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCKoff.CheckedChanged, radCK1.CheckedChanged, radCK2.CheckedChanged
        fraCheckSum.ForeColor = Color.Blue
        Select Case True
            Case radCKoff.Checked
                iCKnew = 0
            Case radCK1.Checked
                iCKnew = 1
            Case radCK2.Checked
                iCKnew = 2

            Case Else
                iCKnew = 0            ' If one button is not true, an error has occurred!
        End Select
        If iCKnew = iCK Then fraCheckSum.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Four buttons map to 0 to 3. Unlike the three-button groups there is no fallback, so if none
    ''' is checked iESnew keeps its previous value.
    ''' </summary>
    Private Sub radES0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radES0.CheckedChanged, radES1.CheckedChanged, radES2.CheckedChanged, radES3.CheckedChanged
        fraES.ForeColor = Color.Blue
        Select Case True
            Case radES0.Checked
                iESnew = 0
            Case radES1.Checked
                iESnew = 1
            Case radES2.Checked
                iESnew = 2
            Case radES3.Checked
                iESnew = 3
        End Select
        If iESnew = iES Then fraES.ForeColor = Color.Black
    End Sub
    Private Sub nupdnSP_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnSP.Click, nupdnSP.ValueChanged
        txtSP.Text = Format$(nupdnSP.Value)
        txtSP.ForeColor = Color.Blue
        iSPnew = Convert.ToInt16(nupdnSP.Value)
        If iSPnew = iSP Then txtSP.ForeColor = Color.Black
    End Sub
    Private Sub nupdnID_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnID.Click, nupdnID.ValueChanged
        ' Formats the value with the "YES/NO" format string instead of showing the raw number;
        ' iIDnew keeps the number itself.
        txtID.Text = Format$(nupdnID.Value, "YES/NO")
        txtID.ForeColor = Color.Blue
        iIDnew = Convert.ToInt16(nupdnID.Value)
        If iIDnew = iID Then txtID.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' DD and SD follow the plain numeric pattern and only add an " mS" suffix to the displayed
    ''' text.
    ''' </summary>
    Private Sub nupdnDD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnDD.Click, nupdnDD.ValueChanged
        txtDD.Text = Format$(nupdnDD.Value) & " mS"
        txtDD.ForeColor = Color.Blue
        iDDnew = Convert.ToInt16(nupdnDD.Value)
        If iDDnew = iDD Then txtDD.ForeColor = Color.Black
    End Sub
    Private Sub nupdnSD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnSD.Click, nupdnSD.ValueChanged
        txtSD.Text = Format$(nupdnSD.Value) & " mS"
        txtSD.ForeColor = Color.Blue
        iSDnew = Convert.ToInt16(nupdnSD.Value)
        If iSDnew = iSD Then txtSD.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' CW event handler.
    ''' </summary>
    Private Sub nupdnCW_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnCW.Click, nupdnCW.ValueChanged
        ' Shows the step as a time in nanoseconds, using the same value*50+100 mapping as the SS
        ' tooltip, e.g. value 4 shows "300 nS". iCWnew stores the raw step count, not the
        ' nanoseconds.
        txtCW.Text = Format$(nupdnCW.Value * 50 + 100) & " nS"                       '+100 without forgetting 
        txtCW.ForeColor = Color.Blue
        iCWnew = Convert.ToInt16(nupdnCW.Value)
        ' The tooltip frequency is half the reciprocal of that period, in kHz: for 300 ns,
        ' 1/(300e-9) Hz is about 3333.333 kHz, and half gives 1666.667kHz.
        tooltip1.SetToolTip(txtCW, "Maximum system reaction time." & vbCrLf &
                                   "            <Clock step width>" & vbCrLf &
                                   "            " & Format((1 / (Convert.ToDouble(nupdnCW.Value * 50 + 100) * 0.000000001) / 1000) / 2, "0.000") & "kHz" & vbCrLf &
                                   "           <Max. freq.>")
        If iCWnew = iCW Then txtCW.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Sets both colours explicitly instead of painting blue first, but follows the same rule as
    ''' elsewhere: blue only while iIAnew differs from iIA.
    ''' </summary>
    Private Sub chkIA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIA.CheckedChanged
        iIAnew = 0
        If chkIA.Checked = True Then
            iIAnew = 1
        End If
        If iIAnew <> iIA Then
            fraIA.ForeColor = Color.Blue
        Else
            fraIA.ForeColor = Color.Black
        End If
    End Sub
    ''' <summary>
    ''' Any of the fifteen AO boxes recomputes intAOnew from BuildAttnOut rather than adjusting it
    ''' for the one box that changed. The frame is then compared with intAO as a single value.
    ''' </summary>
    Private Sub chkAO1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAO128.CheckedChanged, chkAO1.CheckedChanged, chkAO2.CheckedChanged, chkAO4.CheckedChanged, chkAO8.CheckedChanged, chkAO16.CheckedChanged, chkAO32.CheckedChanged, chkAO64.CheckedChanged, chkAO256.CheckedChanged, chkAO512.CheckedChanged, chkAO1024.CheckedChanged, chkAO2048.CheckedChanged, chkAO4096.CheckedChanged, chkAO8192.CheckedChanged, chkAO16384.CheckedChanged
        intAOnew = BuildAttnOut()
        fraAO.ForeColor = Color.Blue
        If intAOnew = intAO Then fraAO.ForeColor = Color.Black
    End Sub
    Private Sub radDEenb_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radDEdis.CheckedChanged, radDEenb.CheckedChanged
        fraDE.ForeColor = Color.Blue
        If radDEenb.Checked = True Then
            iDEnew = 1
        Else
            iDEnew = 0
        End If
        If iDEnew = iDE Then fraDE.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' u16MTnew is a 16-bit unsigned value, so the spinner range must stay within 0 to 65535, or
    ''' Convert.ToUInt16 throws an OverflowException.
    ''' </summary>
    Private Sub nupdnMT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnMT.Click, nupdnMT.ValueChanged
        txtMT.Text = Format$(nupdnMT.Value)
        txtMT.ForeColor = Color.Blue
        u16MTnew = Convert.ToUInt16(nupdnMT.Value)
        If u16MTnew = u16MT Then txtMT.ForeColor = Color.Black
    End Sub
    Private Sub nupdnA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnA.Click, nupdnA.ValueChanged
        txtA.Text = Format$(nupdnA.Value)
        txtA.ForeColor = Color.Blue
        intAnew = Convert.ToInt32(nupdnA.Value)
        If intAnew = intA Then txtA.ForeColor = Color.Black
    End Sub
    Private Sub nupdnD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnD.Click, nupdnD.ValueChanged
        txtD.Text = Format$(nupdnD.Value)
        txtD.ForeColor = Color.Blue
        intDnew = Convert.ToInt32(nupdnD.Value)
        If intDnew = intD Then txtD.ForeColor = Color.Black
    End Sub
    Private Sub nupdnVI_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnVI.Click, nupdnVI.ValueChanged
        txtVI.Text = Format$(nupdnVI.Value)
        txtVI.ForeColor = Color.Blue
        intVInew = Convert.ToInt32(nupdnVI.Value)
        If intVInew = intVI Then txtVI.ForeColor = Color.Black
    End Sub
    Private Sub nupdnVM_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnVM.Click, nupdnVM.ValueChanged
        txtVM.Text = Format$(nupdnVM.Value)
        txtVM.ForeColor = Color.Blue
        intVMnew = Convert.ToInt32(nupdnVM.Value)
        If intVMnew = intVM Then txtVM.ForeColor = Color.Black
    End Sub
    Private Sub nupdnAF_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnAF.Click, nupdnAF.ValueChanged
        txtAF.Text = Format$(nupdnAF.Value)
        txtAF.ForeColor = Color.Blue
        iAFnew = Convert.ToInt16(nupdnAF.Value)
        If iAFnew = iAF Then txtAF.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' AC must stay below AF. When the shown AC is equal to or greater than the AF text, the box
    ''' turns red and iACnew keeps its old value; for example, with AF at 100 an AC of 100 is
    ''' rejected and 99 is accepted. The check reads the text boxes, and changing AF does not re-run
    ''' it.
    ''' </summary>
    Private Sub nupdnAC_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnAC.Click, nupdnAC.ValueChanged
        txtAC.Text = Format$(nupdnAC.Value)
        txtAC.ForeColor = Color.Blue
        If Val(txtAC.Text) >= Val(txtAF.Text) Then
            txtAC.ForeColor = Color.Red
        Else
            iACnew = Convert.ToInt16(nupdnAC.Value)
            If iACnew = iAC Then txtAC.ForeColor = Color.Black
        End If
    End Sub
    Private Sub nupdnAD_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnAD.Click, nupdnAD.ValueChanged
        txtAD.Text = Format$(nupdnAD.Value)
        txtAD.ForeColor = Color.Blue
        iADnew = Convert.ToInt16(nupdnAD.Value)
        If iADnew = iAD Then txtAD.ForeColor = Color.Black
    End Sub
    Private Sub nupdnAA_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nupdnAA.Click, nupdnAA.ValueChanged
        txtAA.Text = Format$(nupdnAA.Value)
        txtAA.ForeColor = Color.Blue
        iAAnew = Convert.ToInt16(nupdnAA.Value)
        If iAAnew = iAA Then txtAA.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Takes each button's code from its Tag property rather than from a number in this handler, so
    ''' a Tag that is not numeric makes CShort throw. If none is checked, iAMnew keeps its previous
    ''' value.
    ''' </summary>
    Private Sub radAM0_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radAM0.CheckedChanged, radAM1.CheckedChanged, radAM2.CheckedChanged, radAM3.CheckedChanged
        Select Case True
            Case radAM0.Checked
                iAMnew = CShort(radAM0.Tag)
            Case radAM1.Checked
                iAMnew = CShort(radAM1.Tag)
            Case radAM2.Checked
                iAMnew = CShort(radAM2.Tag)
            Case radAM3.Checked
                iAMnew = CShort(radAM3.Tag)
        End Select
        fraAM.ForeColor = Color.Blue
        If iAMnew = iAM Then fraAM.ForeColor = Color.Black
    End Sub
    ''' <summary>
    ''' Typed input has three outcomes: non-numeric text restores the stored u16CT, numeric text
    ''' outside 2 to 5000 turns red and leaves the spinner alone, and anything else is pushed into
    ''' the spinner.
    ''' </summary>
    Private Sub txtCT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCT.TextChanged, txtCT.KeyPress
        txtCT.ForeColor = Color.Blue
        If Not IsNumeric(txtCT.Text) Then                 ' Verify that value is numeric.
            nupdnCT.Value = nupdnCT.Maximum                  ' Don't allow txtCB.Text too be set outside permitted spin buttons range.
            ' Going to Maximum first guarantees the spinner's value changes before it is set back
            ' to u16CT, so ValueChanged fires even when the spinner already held u16CT. No event
            ' fires only when the spinner and u16CT both sit at the maximum.
            nupdnCT.Value = u16CT
        Else            ' Else...value is within spin button range, set spin button value to txtCB value.
            If (Val(txtCT.Text) < Val("2")) Or (Val(txtCT.Text) > Val("5000")) Then
                txtCT.ForeColor = Color.Red
            Else       ' Else...value is within spin button range, set spin button value to txtCB value.
                nupdnCT.Value = Val(txtCT.Text)
            End If
        End If
    End Sub
    Private Sub txtLD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLD.TextChanged, txtLD.KeyPress
        txtLD.ForeColor = Color.Blue
        If Not IsNumeric(txtLD.Text) Then                 ' Verify that value is numeric.
            nupdnLD.Value = nupdnLD.Maximum                  ' Don't allow txtCB.Text too be set outside permitted spin buttons range.
            ' For LD that event runs nupdnLD_ValueChanged, which rewrites txtLD from the spinner.
            ' The rewrite re-enters this handler, now with numeric text, and sets the spinner to
            ' the value it already has; that raises nothing further, which ends the loop.
            nupdnLD.Value = intLD
        Else            ' Else...value is within spin button range, set spin button value to txtCB value.
            ' Text above 2147483647 turns red here instead of reaching Convert.ToInt32 in the
            ' spinner handler.
            If (Val(txtLD.Text) < CInt("0")) Or (Val(txtLD.Text) > CInt("2147483647")) Then
                txtLD.ForeColor = Color.Red
            Else       ' Else...value is within spin button range, set spin button value to txtCB value.
                ' Valid text goes through the spinner rather than straight to intLDnew, so
                ' nupdnLD_ValueChanged does the conversion and colouring in one place.
                nupdnLD.Value = Val(txtLD.Text)
            End If
        End If
    End Sub
    Private Sub txtLG_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLG.TextChanged, txtLG.KeyPress
        txtLG.ForeColor = Color.Blue
        If Not IsNumeric(txtLG.Text) Then                 ' Verify that value is numeric.
            nupdnLG.Value = nupdnLG.Maximum                  ' Don't allow txtCB.Text too be set outside permitted spin buttons range.
            nupdnLG.Value = intLG
        Else            ' Else...value is within spin button range, set spin button value to txtCB value.
            If (Val(txtLG.Text) < CInt("0")) Or (Val(txtLG.Text) > CInt("2147483647")) Then
                txtLG.ForeColor = Color.Red
            Else       ' Else...value is within spin button range, set spin button value to txtCB value.
                nupdnLG.Value = Val(txtLG.Text)
            End If
        End If
    End Sub
    Private Sub txtMF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMF.TextChanged, txtMF.KeyPress
        txtMF.ForeColor = Color.Blue
        If Not IsNumeric(txtMF.Text) Then                 ' Verify that value is numeric.
            nupdnMF.Value = nupdnMF.Maximum                  ' Don't allow txtCB.Text too be set outside permitted spin buttons range.
            nupdnMF.Value = intMF
        Else            ' Else...value is within spin button range, set spin button value to txtCB value.
            ' MF accepts 367 to 4800000. Anything outside is only coloured red and the spinner
            ' keeps its last value, so intMFnew stays unchanged until valid text is typed.
            If (Val(txtMF.Text) < CInt("367")) Or (Val(txtMF.Text) > CInt("4800000")) Then
                txtMF.ForeColor = Color.Red
            Else       ' Else...value is within spin button range, set spin button value to txtCB value.
                nupdnMF.Value = Val(txtMF.Text)
            End If
        End If
    End Sub
    Private Sub txtLT_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLT.TextChanged, txtLT.KeyPress
        txtLT.ForeColor = Color.Blue
        If Not IsNumeric(txtLT.Text) Then                 ' Verify that value is numeric.
            nupdnLT.Value = nupdnLT.Maximum                  ' Don't allow txtCB.Text too be set outside permitted spin buttons range.
            nupdnLT.Value = u16LT
        Else            ' Else...value is within spin button range, set spin button value to txtCB value.
            ' LT is limited to 2 to 65535, which keeps the value inside the UInt16 range used by
            ' u16LTnew.
            If (Val(txtLT.Text) < CInt("2")) Or (Val(txtLT.Text) > CInt("65535")) Then
                txtLT.ForeColor = Color.Red
            Else       ' Else...value is within spin button range, set spin button value to txtCB value.
                nupdnLT.Value = Val(txtLT.Text)
            End If
        End If
    End Sub
    Private Sub txtAF_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAF.TextChanged, txtAF.KeyPress
        txtAF.ForeColor = Color.Blue
        If Not IsNumeric(txtAF.Text) Then                 ' Verify that value is numeric.
            nupdnAF.Value = nupdnAF.Maximum                  ' Don't allow txtCB.Text too be set outside permitted spin buttons range.
            nupdnAF.Value = iAF
        Else            ' Else...value is within spin button range, set spin button value to txtCB value.
            ' AF accepts 1 to 4095. Because AC must stay below AF, the lower bound of 1 always
            ' leaves AC at least the value 0.
            If (Val(txtAF.Text) < CInt("1")) Or (Val(txtAF.Text) > CInt("4095")) Then
                txtAF.ForeColor = Color.Red
            Else       ' Else...value is within spin button range, set spin button value to txtCB value.
                nupdnAF.Value = Val(txtAF.Text)
            End If
        End If
    End Sub
    Private Sub txtAC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAC.TextChanged, txtAC.KeyPress
        txtAC.ForeColor = Color.Blue
        If Not IsNumeric(txtAC.Text) Then                 ' Verify that value is numeric.
            nupdnAC.Value = nupdnAC.Maximum                  ' Don't allow txtCB.Text too be set outside permitted spin buttons range.
            nupdnAC.Value = iAC
        Else            ' Else...value is within spin button range, set spin button value to txtCB value.
            ' The upper bound is the current AF text rather than a constant, matching the check in
            ' nupdnAC_ValueChanged; with AF at 100, typing 100 turns red and 99 is accepted.
            If (Val(txtAC.Text) < CInt("0")) Or (Val(txtAC.Text) >= Val(txtAF.Text)) Then
                txtAC.ForeColor = Color.Red
            Else       ' Else...value is within spin button range, set spin button value to txtCB value.
                nupdnAC.Value = Val(txtAC.Text)
            End If
        End If
    End Sub
    Private Sub txtAD_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAD.TextChanged, txtAD.KeyPress
        txtAD.ForeColor = Color.Blue
        If Not IsNumeric(txtAD.Text) Then                 ' Verify that value is numeric.
            nupdnAD.Value = nupdnAD.Maximum                  ' Don't allow txtCB.Text too be set outside permitted spin buttons range.
            nupdnAD.Value = iAD
        Else            ' Else...value is within spin button range, set spin button value to txtCB value.
            ' AD is limited to 0 to 255, so any accepted value fits the 16-bit iADnew.
            If (Val(txtAD.Text) < CInt("0")) Or (Val(txtAD.Text) > CInt("255")) Then
                txtAD.ForeColor = Color.Red
            Else       ' Else...value is within spin button range, set spin button value to txtCB value.
                nupdnAD.Value = Val(txtAD.Text)
            End If
        End If
    End Sub

#End Region 'UI controls

End Class
