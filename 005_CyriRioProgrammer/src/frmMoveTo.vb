''' <summary>
''' A dialog that builds a move command for the active document. The user edits motion settings (run
''' and hold current, microstep, accel, decel, initial and max velocity), an optional label and a
''' position or distance, and Set emits load commands through MakeLoad_Cmd. Load copies the global
''' Current* settings into the Local* fields and fills the controls. Each control's change handler
''' then updates its local value and the two bitmasks iValid and iChanged. btnSet_Click reads those
''' masks to choose which setting commands to send, writes the locals back to the globals, then
''' sends the Ma or Mr move and disposes the form.
''' </summary>
Public Class frmMoveTo
    Dim LocalAccel As MOTION_VAR
    Dim LocalDecel As MOTION_VAR
    Dim LocalVI As MOTION_VAR
    Dim LocalVM As MOTION_VAR
    Dim LocalMsel As MOTION_VAR
    Dim LocalRC As MOTION_VAR
    Dim LocalHC As MOTION_VAR

    Dim PgmUV As USER_VAR

    Dim iMsel As Integer
    ''' <summary>
    ''' Validity bits: 1 label, 2 accel, 4 decel, 8 VI, &amp;H10 VM, &amp;H20 position, so &amp;H3F
    ''' means all six are valid. Run current, hold current and microstep have no bit here, so they
    ''' never block Set.
    ''' </summary>
    Dim iValid As Integer = &H3F
    ''' <summary>
    ''' Change bits: 1 label, 2 run current, 4 hold current, 8 microstep, 16 accel, 32 decel, 64 VI,
    ''' 128 VM. A set bit makes btnSet_Click send that setting's command.
    ''' </summary>
    Dim iChanged As Integer = &H0

    ''' <summary>
    ''' Disables only the motion setting inputs when current settings are kept; the label, comments
    ''' and position stay editable.
    ''' </summary>
    Private Sub EnableControls(ByVal bEnable As Boolean)
        nudRunCurrent.Enabled = bEnable
        nudHoldCurrent.Enabled = bEnable
        cboMicrostepPerRev.Enabled = bEnable
        txtAccel.Enabled = bEnable
        txtDecel.Enabled = bEnable
        txtVI.Enabled = bEnable
        txtVM.Enabled = bEnable

    End Sub

    Private Sub frmMoveTo_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LocalAccel = CurrentAccel
        LocalDecel = CurrentDecel
        LocalVI = CurrentVI
        LocalVM = CurrentVM
        LocalMsel = CurrentMsel
        LocalRC = CurrentRC
        LocalHC = CurrentHC

        nudRunCurrent.Value = CType(LocalRC.MO_Value, Decimal)
        nudHoldCurrent.Value = CType(LocalHC.MO_Value, Decimal)
        txtAccel.Text = LocalAccel.MO_Value.ToString()
        txtDecel.Text = LocalDecel.MO_Value.ToString
        txtVI.Text = LocalVI.MO_Value.ToString
        txtVM.Text = LocalVM.MO_Value.ToString
        ' Setting the index raises SelectedIndexChanged, which parses the microstep value back out
        ' of the selected text into LocalMsel.
        cboMicrostepPerRev.SelectedIndex = iGetMselIndex(CType(LocalMsel.MO_Value, Integer))

        ' Fills the drop lists of the mnuChoices menu, from which a variable name can be picked as
        ' the position.
        FillVarsT(tscboVariable, Doc_Win(iActiveDoc).Device)
        FillUserVarsT(tscboUserVar)

        ' Filling the controls above can raise their change handlers. Resetting here makes the
        ' dialog start with everything valid except an empty position, and nothing marked changed.
        iValid = &H3F
        iChanged = &H0
        ' With an empty position, bit &H20 is cleared (iValid becomes &H1F), so Set refuses until
        ' something is typed there.
        If txtPos_Dist.Text.Trim().Length = 0 Then iValid = iValid And &HDF
        If ckbUseCurrentSettings.CheckState = Windows.Forms.CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If
        ' The label and program comment can only be edited while bPgmming is true for the active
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
    ''' The CheckedChanged handler below also runs on the same toggle, so this one handles the
    ''' inputs and that one handles ckbSetChangesOnly.
    ''' </summary>
    Private Sub ckbUseCurrentSettings_CheckStateChanged(sender As Object, e As System.EventArgs) Handles ckbUseCurrentSettings.CheckStateChanged
        If ckbUseCurrentSettings.CheckState = Windows.Forms.CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If
    End Sub

    Private Sub rbtnAbsolute_Click(sender As System.Object, e As System.EventArgs) Handles rbtnAbsolute.Click
        Label1.Text = "Move To:"
    End Sub

    Private Sub rbtnRelative_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnRelative.Click
        Label1.Text = "Move:"
    End Sub

    Private Sub nudRunCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRunCurrent.ValueChanged

        LocalRC.MO_Value = CType(nudRunCurrent.Value, Int64)
        ' Blue means the value differs from the global and will be sent. Black clears bit 2 (&HFD
        ' keeps every other bit) so a changes-only Set skips it.
        If LocalRC.MO_Value <> CurrentRC.MO_Value Then
            iChanged = iChanged Or 2
            nudRunCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HFD
            nudRunCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudholdCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudHoldCurrent.ValueChanged
        LocalHC.MO_Value = CType(nudHoldCurrent.Value, Int64)
        If LocalHC.MO_Value <> CurrentHC.MO_Value Then
            iChanged = iChanged Or 4
            nudHoldCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HFB
            nudHoldCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cboMicrostepPerRev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMicrostepPerRev.SelectedIndexChanged
        ' Takes the number between the parentheses in the item text. For "x (256)", "(" is at 3
        ' and ")" at 7, so Mid(text, 4, 3) gives "256". Text without "(" leaves LocalMsel
        ' unchanged.
        Dim index As Integer = InStr(1, cboMicrostepPerRev.Text, "(")
        If index > 0 Then
            LocalMsel.MO_Value = CLng((Mid(cboMicrostepPerRev.Text, index + 1, (InStr(1, cboMicrostepPerRev.Text, ")")) - (index + 1))))
        End If
        If LocalMsel.MO_Value <> CurrentMsel.MO_Value Then
            iChanged = iChanged Or 8
            cboMicrostepPerRev.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HF7
            cboMicrostepPerRev.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtAccel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccel.TextChanged
        With txtAccel
            ' Only a whole number above zero is accepted. Zero, negative or non-numeric text
            ' clears valid bit 2, turns the box red and clears change bit 16, while LocalAccel
            ' keeps its last accepted value.
            If bIsLongNumber(.Text) Then
                If CLng(.Text) > 0 Then
                    iValid = iValid Or 2
                    LocalAccel.MO_Value = CLng(.Text)
                    If LocalAccel.MO_Value <> CurrentAccel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 16
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And &HEF
                    End If
                Else
                    iValid = iValid And &HFD
                    .ForeColor = Color.Red
                    iChanged = iChanged And &HEF
                End If
            Else
                iValid = iValid And &HFD
                .ForeColor = Color.Red
                iChanged = iChanged And &HEF
            End If
        End With
    End Sub

    Private Sub txtDecel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDecel.TextChanged
        With txtDecel
            ' Same rule as accel, using valid bit 4 and change bit 32.
            If bIsLongNumber(.Text) Then
                If CLng(.Text) > 0 Then
                    iValid = iValid Or 4
                    LocalDecel.MO_Value = CLng(.Text)
                    If LocalDecel.MO_Value <> CurrentDecel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 32
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And &HDF
                    End If
                Else
                    iValid = iValid And &HFB
                    .ForeColor = Color.Red
                    iChanged = iChanged And &HDF
                End If
            Else
                iValid = iValid And &HFB
                .ForeColor = Color.Red
                iChanged = iChanged And &HDF
            End If
        End With
    End Sub

    Private Sub txtVI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVI.TextChanged
        With txtVI
            ' Same rule as accel, using valid bit 8 and change bit 64.
            If bIsLongNumber(.Text) Then
                If CLng(.Text) > 0 Then
                    iValid = iValid Or 8
                    LocalVI.MO_Value = CLng(.Text)
                    If LocalVI.MO_Value <> CurrentVI.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or 64
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And &HBF
                    End If
                Else
                    iValid = iValid And &HF7
                    .ForeColor = Color.Red
                    iChanged = iChanged And &HBF
                End If
            Else
                iValid = iValid And &HF7
                .ForeColor = Color.Red
                iChanged = iChanged And &HBF
            End If
        End With
    End Sub

    Private Sub txtVM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVM.TextChanged
        With txtVM
            ' Same rule as accel, using valid bit &H10 and change bit &H80.
            If bIsLongNumber(.Text) Then
                If CLng(.Text) > 0 Then
                    iValid = iValid Or &H10
                    LocalVM.MO_Value = CLng(.Text)
                    If LocalVM.MO_Value <> CurrentVM.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or &H80
                    Else
                        .ForeColor = Color.Black
                        iChanged = iChanged And &H7F
                    End If

                Else
                    iValid = iValid And &HEF
                    .ForeColor = Color.Red
                    iChanged = iChanged And &H7F
                End If
            Else
                iValid = iValid And &HEF
                .ForeColor = Color.Red
                iChanged = iChanged And &H7F
            End If
        End With
    End Sub

    Private Sub txtPos_Dist_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPos_Dist.TextChanged
        With txtPos_Dist
            ' Any non-blank text here is marked valid. It goes into the move command
            ' exactly as typed.
            If .Text.Trim().Length > 0 Then
                iValid = iValid Or &H20
                .ForeColor = Color.Blue
            Else
                iValid = iValid And &HDF
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim sCmd As String

        ' There are two paths. If current settings are not kept, all six fields must be valid. If
        ' they are kept, only the label and position are checked.
        If ckbUseCurrentSettings.Checked = False Then
            If iValid = &H3F Then
                ' The locals are written back to the globals before sending, so the next time this
                ' dialog loads it compares against these values.
                CurrentAccel = LocalAccel
                CurrentDecel = LocalDecel
                CurrentVI = LocalVI
                CurrentVM = LocalVM
                CurrentMsel = LocalMsel
                CurrentRC = LocalRC
                CurrentHC = LocalHC
                If ckbUseCurrentSettings.Checked = False Then 'Send all values?
                    If ckbSetChangesOnly.Checked = False Then 'yes, force all values regardless of change
                        ' &HFE sets every setting bit from 2 to 128 but not the label bit, so a
                        ' label is still sent only when one was accepted. For example, &H10
                        ' becomes &HFE, and &H11 becomes &HFF.
                        iChanged = iChanged Or &HFE
                    End If
                    ' Commands go out in a fixed order: label first, then Rc, Hc, Ms, A, D, Vi and
                    ' Vm, with the move command last.
                    If (iChanged And 1) = 1 Then
                        MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
                    End If
                    If (iChanged And 2) = 2 Then
                        MakeLoad_Cmd("Rc = " & LocalRC.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And 4) = 4 Then
                        MakeLoad_Cmd("Hc = " & LocalHC.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And 8) = 8 Then
                        MakeLoad_Cmd("Ms = " & LocalMsel.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And 16) = 16 Then
                        MakeLoad_Cmd("A = " & LocalAccel.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And 32) = 32 Then
                        MakeLoad_Cmd("D = " & LocalDecel.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And 64) = 64 Then
                        MakeLoad_Cmd("Vi = " & LocalVI.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And 128) = 128 Then
                        MakeLoad_Cmd("Vm = " & LocalVM.MO_Value.ToString, "", True, False)
                    End If

                End If
            Else
                ' Exiting here skips the move command and leaves the dialog open for correction.
                MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Move To...")
                Exit Sub
            End If
        Else 'Updating label only?
            ' With current settings kept, only the label bit can produce a command. The motion
            ' fields are ignored, so only the label and position bits are checked.
            If (iValid And &H21) = &H21 Then
                If (iChanged And 1) = 1 Then
                    MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
                End If
            Else
                MDMsgBox("Label and/or Position/Distance are Invalid!", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Move To...")
                Exit Sub
            End If
        End If

        ' The absolute button selects "Ma " and the relative button "Mr ". The position text is
        ' appended as typed, so "Mr " with "200" gives "Mr 200", sent with txtComment as its
        ' comment.
        If rbtnAbsolute.Checked = True Then
            sCmd = "Ma "
        Else
            sCmd = "Mr "
        End If
        sCmd = sCmd & txtPos_Dist.Text
        MakeLoad_Cmd(sCmd, txtComment.Text, True, False)
        ' Disposing closes the dialog after the commands are queued; Cancel does the same without
        ' sending anything.
        Me.Dispose()
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Upper-casing the text raises TextChanged again, so the label is checked once more in its
        ' final form.
        txtLabel.Text = txtLabel.Text.ToUpper()
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        'check to see if it is already defined
        'Label can be up to 3 characters in length. Valid characters
        'include A = Z and 0 - 9
        If txtLabel.Text.Length > 0 Then
            ' A label is rejected when bTestLabel fails or wFindLabel reports a table above zero.
            ' Rejection clears valid bit 1 and change bit 1, and the 254 mask keeps every other
            ' bit.
            If bTestLabel(txtLabel.Text.ToUpper()) = False Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                iValid = 254 And iValid
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &HFE
            Else
                ' The name and the program comment are kept in PgmUV for the "Lb" command that Set
                ' sends.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            ' An empty label counts as valid and sends no label command.
            iValid = iValid Or &H1
            iChanged = iChanged And &HFE
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' Keeps PgmUV's comment current even when the comment is typed after the label.
        PgmUV.UV_Comment = txtPgmComment.Text()
    End Sub

    Private Sub ckbUseCurrentSettings_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbUseCurrentSettings.CheckedChanged
        ' Set-changes-only matters only when settings are sent, so it is enabled only while
        ' current settings are not kept.
        If ckbUseCurrentSettings.Checked = False Then
            ckbSetChangesOnly.Enabled = True
        Else
            ckbSetChangesOnly.Enabled = False
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub tstxtNumber_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstxtNumber.KeyUp
        ' Enter copies the typed text into the position box whatever its color, because IsNumeric
        ' below only recolors it. The position's own TextChanged then checks that it is non-blank.
        If e.KeyCode = Keys.Enter Then
            txtPos_Dist.Text = tstxtNumber.Text
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tstxtNumber_TextChanged(sender As Object, e As System.EventArgs) Handles tstxtNumber.TextChanged
        With tstxtNumber
            If IsNumeric(.Text) Then
                .ForeColor = Color.Black
            Else
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub tscboUserVar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboUserVar.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter copies the chosen user variable name into the position, so the move command
            ' refers to it by name.
            txtPos_Dist.Text = tscboUserVar.Text
            mnuChoices.Hide()
        End If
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

    Private Sub tscboVariable_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboVariable.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter copies the chosen device variable name into the position, the same way as for
            ' user variables.
            txtPos_Dist.Text = tscboVariable.Text
            mnuChoices.Hide()
        End If
    End Sub

End Class
