Public Class frmSlewAt
    Dim LocalAccel As MOTION_VAR        'Local Motion variables
    Dim LocalDecel As MOTION_VAR
    Dim LocalVI As MOTION_VAR
    Dim LocalVM As MOTION_VAR
    Dim LocalMsel As MOTION_VAR
    Dim LocalRC As MOTION_VAR
    Dim LocalHC As MOTION_VAR

    Dim PgmUV As USER_VAR

    Dim iMsel As Integer
    ''' <summary>
    ''' Bits of iValid: &amp;H1 label, &amp;H2 Accel, &amp;H4 Decel, &amp;H8 VI, &amp;H10 VM,
    ''' &amp;H20 slew velocity. &amp;H3F means all six are valid, which Set requires.
    ''' </summary>
    Dim iValid As Integer = &H3F
    ''' <summary>
    ''' Bits of iChanged: &amp;H1 label, &amp;H2 Rc, &amp;H4 Hc, &amp;H8 Ms, &amp;H10 A, &amp;H20 D,
    ''' &amp;H40 Vi, &amp;H80 Vm. Each set bit makes Set emit that command. The clear masks
    ''' (&amp;HFD, &amp;HFB ...) keep only the low 8 bits, which covers every bit used here.
    ''' </summary>
    Dim iChanged As Integer = 0

    Private Sub EnableControls(ByVal bEnable As Boolean)
        nudRunCurrent.Enabled = bEnable
        nudHoldCurrent.Enabled = bEnable
        cboMicrostepPerRev.Enabled = bEnable
        txtAccel.Enabled = bEnable
        txtDecel.Enabled = bEnable
        txtVI.Enabled = bEnable
        txtVM.Enabled = bEnable
    End Sub

    Private Sub frmSlewAt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        LocalAccel = CurrentAccel         'update local instances
        LocalDecel = CurrentDecel
        LocalVI = CurrentVI
        LocalVM = CurrentVM
        LocalMsel = CurrentMsel
        LocalRC = CurrentRC
        LocalHC = CurrentHC

        ' The loaded run and hold currents must lie within each NumericUpDown's range; the
        ' designer leaves the default of 0 to 100. A value outside it throws here.
        nudRunCurrent.Value = LocalRC.MO_Value
        nudHoldCurrent.Value = LocalHC.MO_Value
        txtAccel.Text = LocalAccel.MO_Value.ToString
        txtDecel.Text = LocalDecel.MO_Value.ToString
        txtVI.Text = LocalVI.MO_Value.ToString
        txtVM.Text = LocalVM.MO_Value.ToString
        ' Setting SelectedIndex raises SelectedIndexChanged when the index changes, which parses
        ' the selected text back into LocalMsel.
        cboMicrostepPerRev.SelectedIndex = iGetMselIndex(LocalMsel.MO_Value)        'msel 
        Call FillVarsT(tscboVariable, Doc_Win(iActiveDoc).Device)
        Call FillUserVarsT(tscboUserVar)
        ' This reset must stay after the fills above. Setting those control values fires the
        ' change handlers, which may already have set or cleared bits.
        iValid = &H3F
        If txtSlewVel.Text.Trim.Length = 0 Then iValid = iValid And &HDF
        iChanged = 0
        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If

        ' The label and program comment can be entered only while bPgmming is set for the active
        ' document.
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False

        End If
    End Sub

    ''' <summary>
    ''' This handler and ckbUseCurrentSettings_CheckedChanged both run on CheckedChanged. This one
    ''' toggles the motion inputs; the other toggles ckbSetChangesOnly.
    ''' </summary>
    Private Sub ckbUseCurrentSettings_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbUseCurrentSettings.CheckedChanged
        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then        ' use current motion settings
            EnableControls(False)
        Else
            EnableControls(True)
        End If
    End Sub

    Private Sub nudRunCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRunCurrent.ValueChanged
        LocalRC.MO_Value = CType(nudRunCurrent.Value, Long)        'update local instance of Run Current
        ' The control is shown in blue and its bit set only while it differs from the current
        ' setting. Returning to the same value clears the bit again.
        If LocalRC.MO_Value <> CurrentRC.MO_Value Then
            iChanged = iChanged Or &H2
            nudRunCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HFD
            nudRunCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudholdCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudHoldCurrent.ValueChanged
        LocalHC.MO_Value = CType(nudHoldCurrent.Value, Long)        'update local instance of Hold current
        If LocalHC.MO_Value <> CurrentHC.MO_Value Then
            iChanged = iChanged Or &H4
            nudHoldCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HFB
            nudHoldCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cboMicrostepPerRev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMicrostepPerRev.SelectedIndexChanged
        Dim i As Integer
        i = InStr(1, cboMicrostepPerRev.Text, "(")        'update local instance of current
        ' Takes the number inside the brackets, so "3200 (16)" stores 16, not 3200. A missing
        ' space before "(", as in "25400(127)", still parses.
        If i > 0 Then LocalMsel.MO_Value = CLng(Mid(cboMicrostepPerRev.Text, i + 1, InStr(1, cboMicrostepPerRev.Text, ")") - (i + 1)))
        If LocalMsel.MO_Value <> CurrentMsel.MO_Value Then
            iChanged = iChanged Or &H8
            cboMicrostepPerRev.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HF7
            cboMicrostepPerRev.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtAccel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccel.TextChanged
        Dim txt As TextBox
        txt = txtAccel
        If IsNumeric(txt.Text) Then        'numeric value??
            ' CLng rounds half to even, so "2.5" is stored as 2 and "0.4" rounds to 0 and is
            ' rejected. This applies to all four motion boxes.
            If bIsLongNumber(txt.Text) AndAlso CLng(txt.Text) > 0 Then     'yes, check limits
                iValid = iValid Or &H2 'set Vaild bit for Accel
                LocalAccel.MO_Value = CLng(txt.Text)        'update local instance of current
                If LocalAccel.MO_Value <> CurrentAccel.MO_Value Then
                    txt.ForeColor = Color.Blue
                    iChanged = iChanged Or &H10
                Else
                    txt.ForeColor = Color.Black
                    iChanged = iChanged And &HEF
                End If
            Else
                ' A zero or negative value clears both the valid bit and the changed bit, so no A
                ' command is built from it.
                iValid = iValid And &HFD    'Clear vaild bit for Accel
                txt.ForeColor = Color.Red
                iChanged = iChanged And &HEF
            End If
        Else        'no, set error color and clear Vaild bit
            iValid = iValid And &HFD    'Clear vaild bit for Accel
            txt.ForeColor = Color.Red
            iChanged = iChanged And &HEF
        End If
        txt = Nothing
    End Sub

    Private Sub txtDecel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDecel.TextChanged
        Dim txt As TextBox
        txt = txtDecel
        If IsNumeric(txt.Text) Then        'numeric value??
            If bIsLongNumber(txt.Text) AndAlso CLng(txt.Text) > 0 Then     'yes, check limits
                iValid = iValid Or &H4 'set Vaild bit for Decel
                LocalDecel.MO_Value = CLng(txt.Text)        'update local instance of current
                If LocalDecel.MO_Value <> CurrentDecel.MO_Value Then
                    txt.ForeColor = Color.Blue
                    iChanged = iChanged Or &H20
                Else
                    txt.ForeColor = Color.Black
                    iChanged = iChanged And &HDF
                End If
            Else
                iValid = iValid And &HFB    'Clear vaild bit for Decel
                txt.ForeColor = Color.Red
                iChanged = iChanged And &HDF
            End If
        Else        'no, set error color and clear Vaild bit
            iValid = iValid And &HFB    'Clear vaild bit for Decel
            txt.ForeColor = Color.Red
            iChanged = iChanged And &HDF
        End If
        txt = Nothing
    End Sub

    Private Sub txtVI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVI.TextChanged
        Dim txt As TextBox
        txt = txtVI
        If IsNumeric(txt.Text) Then        'numeric value??
            If bIsLongNumber(txt.Text) AndAlso CLng(txt.Text) > 0 Then     'yes, check limits
                iValid = iValid Or &H8 'set Vaild bit for VI
                LocalVI.MO_Value = CLng(txt.Text)        'update local instance of current
                If LocalVI.MO_Value <> CurrentVI.MO_Value Then
                    txt.ForeColor = Color.Blue
                    iChanged = iChanged Or &H40
                Else
                    txt.ForeColor = Color.Black
                    iChanged = iChanged And &HBF
                End If
            Else
                iValid = iValid And &HF7    'Clear vaild bit for VI
                txt.ForeColor = Color.Red
                iChanged = iChanged And &HBF
            End If
        Else        'no, set error color and clear Vaild bit
            iValid = iValid And &HF7    'Clear vaild bit for VI
            txt.ForeColor = Color.Red
            iChanged = iChanged And &HBF
        End If
        txt = Nothing
    End Sub

    Private Sub txtVM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVM.TextChanged
        Dim txt As TextBox
        txt = txtVM
        If IsNumeric(txt.Text) Then        'numeric value??
            If bIsLongNumber(txt.Text) AndAlso CLng(txt.Text) > 0 Then     'yes, check limits
                iValid = iValid Or &H10 'set Vaild bit for VM
                LocalVM.MO_Value = CLng(txt.Text)        'update local instance of current
                If LocalVM.MO_Value <> CurrentVM.MO_Value Then
                    txt.ForeColor = Color.Blue
                    iChanged = iChanged Or &H80
                Else
                    txt.ForeColor = Color.Black
                    iChanged = iChanged And &H7F
                End If
            Else
                iValid = iValid And &HEF    'Clear vaild bit for VM
                txt.ForeColor = Color.Red
                iChanged = iChanged And &H7F
            End If
        Else        'no, set error color and clear Vaild bit
            iValid = iValid And &HEF    'Clear vaild bit for VM
            txt.ForeColor = Color.Red
            iChanged = iChanged And &H7F
        End If
        txt = Nothing
    End Sub


    Private Sub txtSlewVel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSlewVel.TextChanged
        Dim txt As TextBox
        txt = txtSlewVel
        ' Any non-blank text counts as valid here, because the menu entries put a variable or user-variable
        ' name into this box instead of a number.
        If txt.Text.Trim.Length > 0 Then
            iValid = iValid Or &H20
            txt.ForeColor = Color.Blue
        Else
            iValid = iValid And &HDF
            txt.ForeColor = Color.Red
        End If
        txt = Nothing
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim sMsg As String

        If ckbUseCurrentSettings.Checked = False Then
            If iValid = &H3F Then       'all motion values valid -- make the commands to change
                ' Current* takes the edited values before the commands are built. The commands
                ' themselves read the Local* values.
                CurrentAccel = LocalAccel       'set changes into effect
                CurrentDecel = LocalDecel
                CurrentVI = LocalVI
                CurrentVM = LocalVM
                CurrentMsel = LocalMsel

                CurrentRC = LocalRC
                CurrentHC = LocalHC

                If ckbUseCurrentSettings.Checked = False Then     'make commands directly if not using them in Function
                    ' With "Set Changes Only" off, &HFE forces every setting command from Rc to Vm
                    ' out. The label bit is left alone, so Lb is still emitted only for a new
                    ' valid label.
                    If ckbSetChangesOnly.Checked = False Then iChanged = iChanged Or &HFE
                    If (iChanged And &H1) = &H1 Then        'Label Changed
                        MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)

                    End If
                    If (iChanged And &H2) = &H2 Then        'Run Current changed
                        MakeLoad_Cmd("Rc = " & LocalRC.MO_Value.ToString, "", True, False)

                    End If

                    If (iChanged And &H4) = &H4 Then        'Hold Current changed
                        MakeLoad_Cmd("Hc = " & LocalHC.MO_Value.ToString, "", True, False)

                    End If


                    If (iChanged And &H8) = &H8 Then        'Ms changed
                        MakeLoad_Cmd("Ms = " & LocalMsel.MO_Value.ToString, "", True, False)

                    End If


                    If (iChanged And &H10) = &H10 Then        'Accel changed
                        MakeLoad_Cmd("A = " & LocalAccel.MO_Value.ToString, "", True, False)

                    End If

                    If (iChanged And &H20) = &H20 Then        'Decel changed
                        MakeLoad_Cmd("D = " & LocalDecel.MO_Value.ToString, "", True, False)

                    End If

                    If (iChanged And &H40) = &H40 Then        'VI changed
                        MakeLoad_Cmd("Vi = " & LocalVI.MO_Value.ToString, "", True, False)
                    End If

                    If (iChanged And &H80) = &H80 Then        'VM changed
                        MakeLoad_Cmd("Vm = " & LocalVM.MO_Value.ToString, "", True, False)
                    End If

                End If
            Else        'one or more invalid values.
                MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Move To...")
                Exit Sub
            End If
        Else        'using current motion settings --ok to use label and comment
            ' The disabled motion boxes are not used, so only the label and slew velocity bits are
            ' checked.
            If (iValid And &H21) = &H21 Then        'ok to use label and comment
                If (iChanged And &H1) = &H1 Then        'Label Changed
                    MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)

                End If
            Else        'not valid label and comment      , put out message, can''t make commands
                MDMsgBox("Label and/or Position/Distance are Invalid!", MsgBoxStyle.Exclamation, "Move To...")
                Exit Sub
            End If
        End If      'end of use current settings
        ' Sl is always emitted last, after the Lb and settings commands, so the new settings come
        ' before the slew in the program.
        sMsg = "Sl " & txtSlewVel.Text
        MakeLoad_Cmd(sMsg, txtComment.Text, True, False)

        ' Dispose is reached only after the commands are built. Both invalid branches exit earlier
        ' and leave the dialog open for correction.
        Me.Dispose()

    End Sub
    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        Dim txt As TextBox
        txt = txtLabel
        txt.SelectionStart = 0
        txt.SelectionLength = txt.Text.Length
        txt = Nothing
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Rewriting the text fires TextChanged again, which stores the upper-case name in
        ' PgmUV.UV_Name. Before that it keeps the case as typed.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' Or evaluates both calls even when bTestLabel already fails. The label is rejected if
            ' its name is not accepted or is already found.
            If bTestLabel(txtLabel.Text.ToUpper) = False Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then        'is it valid label name and not in program
                iValid = iValid And &HFE
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &HFE        'clear Label Changed bit
            Else        'new valid lablel
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or &H1        'set changed bit
            End If
        Else        'no text
            ' An empty label is valid and produces no Lb command.
            iValid = iValid Or &H1      'ok not to have label name
            iChanged = iChanged And &HFE        'clear Label Changed bit
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        Dim txt As TextBox


        txt = txtPgmComment
        txt.SelectionStart = 0
        txt.SelectionLength = txt.Text.Length
        txt = Nothing
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        Dim txt As TextBox


        txt = txtComment
        txt.SelectionStart = 0
        txt.SelectionLength = txt.Text.Length
        txt = Nothing
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub ckbUseCurrentSettings_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbUseCurrentSettings.CheckedChanged
        If ckbUseCurrentSettings.Checked = False Then
            ckbSetChangesOnly.Enabled = True
        Else
            ckbSetChangesOnly.Enabled = False

        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub

    Private Sub tstxtNumber_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstxtNumber.KeyUp
        If e.KeyCode = Keys.Return Then

            txtSlewVel.Text = tstxtNumber.Text
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tstxtNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstxtNumber.TextChanged
        Dim txt As ToolStripTextBox
        txt = tstxtNumber
        If IsNumeric(txt.Text) = True Then        'numeric value??
            txt.ForeColor = Color.Black
        Else        'no, set error color
            txt.ForeColor = Color.Red
        End If
        txt = Nothing
    End Sub

    ''' <summary>
    ''' After a pick from the dropped list, the list takes the focus back, so that the Enter that
    ''' its KeyUp waits for reaches it (under Mono the pick leaves the focus elsewhere).
    ''' </summary>
    Private Sub tscboList_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscboVariable.DropDownClosed, tscboUserVar.DropDownClosed
        CType(sender, ToolStripComboBox).Focus()
    End Sub

    ''' <summary>Once typing starts in a list's text, the list takes the focus back (see FocusMenuList).</summary>
    Private Sub tscboList_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscboVariable.TextUpdate, tscboUserVar.TextUpdate
        FocusMenuList(CType(sender, ToolStripComboBox))
    End Sub

    Private Sub tscboUserVar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboUserVar.KeyUp
        If e.KeyCode = Keys.Return Then
            txtSlewVel.Text = tscboUserVar.Text
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tscboVariable_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboVariable.KeyUp
        If e.KeyCode = Keys.Return Then
            txtSlewVel.Text = tscboVariable.Text
            mnuChoices.Hide()
        End If
    End Sub
End Class
