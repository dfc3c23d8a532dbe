''' <summary>
''' Edits seven motion settings (run and hold current, microstep selection, acceleration,
''' deceleration, VI and VM) on local copies of the global MOTION_VAR values, then commits them
''' together. Load copies each global into its local and fills the controls. Each control's change
''' handler writes into its local copy and sets or clears that item's bit in iChanged, depending on
''' whether the value differs from the global. The four numeric text boxes also keep a bit each in
''' iValid. Set needs CTLe(iActiveDoc) to be visible and all four validity bits; it then copies the
''' locals back to the globals and calls MakeLoad_Cmd once per selected item.
''' </summary>
Public Class frmGlobalMotionVars
    Private LocalAccel As MOTION_VAR
    Private LocalDecel As MOTION_VAR
    Private LocalVI As MOTION_VAR
    Private LocalVM As MOTION_VAR
    Private LocalMsel As MOTION_VAR
    Private LocalRC As MOTION_VAR
    Private LocalHC As MOTION_VAR
    Private iMsel As Int32
    ''' <summary>
    ''' Holds one validity bit per text box: &amp;H1 Accel, &amp;H2 Decel, &amp;H4 VI and &amp;H8
    ''' VM. It starts with all four set, so Set works if no text box fails its check.
    ''' </summary>
    Private iValid As Int32 = 15
    ''' <summary>
    ''' Holds one change bit per item: &amp;H1 RC, &amp;H2 HC, &amp;H4 Msel, &amp;H8 Accel, &amp;H10
    ''' Decel, &amp;H20 VI and &amp;H40 VM. A bit is set when the local value differs from the
    ''' global one.
    ''' </summary>
    Private iChanged As Int32 = 0

    Private Sub frmGlobalMotionVars_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalAccel = GlobalAccel
        LocalDecel = GlobalDecel
        LocalVI = GlobalVI
        LocalVM = GlobalVM
        LocalMsel = GlobalMsel
        LocalRC = GlobalRC
        LocalHC = GlobalHC
        nudRunCurrent.Value = LocalRC.MO_Value
        nudHoldCurrent.Value = LocalHC.MO_Value
        ' Assigning Text to a text box whose text differs runs its TextChanged check. That check
        ' revalidates the loaded value and updates iValid and iChanged.
        txtAccel.Text = LocalAccel.MO_Value.ToString
        txtDecel.Text = LocalDecel.MO_Value.ToString
        txtVI.Text = LocalVI.MO_Value.ToString
        txtVM.Text = LocalVM.MO_Value.ToString
        ' The combo index comes from iGetMselIndex. When the selection changes, the handler
        ' reparses the value from the item text instead of using LocalMsel directly.
        cboMicrostepPerRev.SelectedIndex = iGetMselIndex(CInt(LocalMsel.MO_Value))
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' This check runs before anything is copied, so the globals stay untouched when the
        ' document is hidden.
        If CTLe(iActiveDoc).Visible = False Then
            MDMsgBox("Document not visible", MsgBoxStyle.Information, "Set Global Motion Variables")
            Exit Sub
        End If
        ' &HF means all four numeric fields passed. For example, an invalid Accel leaves iValid =
        ' &HE, and nothing is saved or sent.
        If iValid = &HF Then
            ' save values
            GlobalAccel = LocalAccel
            GlobalDecel = LocalDecel
            GlobalVI = LocalVI
            GlobalVM = LocalVM
            GlobalRC = LocalRC
            GlobalHC = LocalHC
            GlobalMsel = LocalMsel
            ' &HFF sets every change bit, so all seven commands are emitted even for values that
            ' match the old globals.
            If ckbSetChangesOnly.Checked = False Then iChanged = &HFF
            ' Each command has the form "name = value" and carries that item's comment. Commands
            ' are emitted in a fixed order: Rc, Hc, Ms, A, D, Vi, Vm.
            If (iChanged And &H1) Then MakeLoad_Cmd("Rc = " & LocalRC.MO_Value.ToString, LocalRC.MO_Comment, True, False)
            If (iChanged And &H2) Then MakeLoad_Cmd("Hc = " & LocalHC.MO_Value.ToString, LocalHC.MO_Comment, True, False)
            If (iChanged And &H4) Then MakeLoad_Cmd("Ms = " & LocalMsel.MO_Value.ToString, LocalMsel.MO_Comment, True, False)
            If (iChanged And &H8) Then MakeLoad_Cmd("A = " & LocalAccel.MO_Value.ToString, LocalAccel.MO_Comment, True, False)
            If (iChanged And &H10) Then MakeLoad_Cmd("D = " & LocalDecel.MO_Value.ToString, LocalDecel.MO_Comment, True, False)
            If (iChanged And &H20) Then MakeLoad_Cmd("Vi = " & LocalVI.MO_Value.ToString, LocalVI.MO_Comment, True, False)
            If (iChanged And &H40) Then MakeLoad_Cmd("Vm = " & LocalVM.MO_Value.ToString, LocalVM.MO_Comment, True, False)
            ' The form closes only after a successful save; an invalid entry keeps it open for
            ' correction.
            Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global Motion Variables")
        End If
    End Sub

    Private Sub nudRunCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudRunCurrent.ValueChanged
        LocalRC.MO_Value = nudRunCurrent.Value
        If LocalRC.MO_Value <> GlobalRC.MO_Value Then
            iChanged = iChanged Or &H1
            nudRunCurrent.ForeColor = Color.Blue
        Else
            ' &HFE clears only the RC bit. The bits of the other items are kept, so setting a
            ' value back to its global cancels just this item's change.
            iChanged = iChanged And &HFE
            nudRunCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudholdCurrent_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudHoldCurrent.ValueChanged
        LocalHC.MO_Value = nudHoldCurrent.Value
        If LocalHC.MO_Value <> GlobalHC.MO_Value Then
            iChanged = iChanged Or &H2
            nudHoldCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HFD
            nudHoldCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cboMicrostepPerRev_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMicrostepPerRev.SelectedIndexChanged
        ' Reads the number between the parentheses of the selected item. For example, with "x
        ' (256)", "(" is at position 3 and ")" at 7, so Mid(s, 4, 7 - 4) gives "256". An item
        ' without "(" leaves LocalMsel unchanged.
        Dim i As Int32 = InStr(1, cboMicrostepPerRev.SelectedItem.ToString, "(")
        If i > 0 Then
            LocalMsel.MO_Value = Mid(cboMicrostepPerRev.SelectedItem.ToString, i + 1, _
                 InStr(1, cboMicrostepPerRev.SelectedItem.ToString, ")") - (i + 1))
            If LocalMsel.MO_Value <> GlobalMsel.MO_Value Then
                iChanged = iChanged Or &H4
                cboMicrostepPerRev.ForeColor = Color.Blue
            Else
                iChanged = iChanged And &HFB
                cboMicrostepPerRev.ForeColor = Color.Black
            End If
        End If
    End Sub

    ''' <summary>
    ''' Comment boxes only update the local comment and never touch iChanged. An edit to a comment
    ''' alone is therefore not sent while "set changes only" is checked.
    ''' </summary>
    Private Sub txtRC_Comment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRC_Comment.TextChanged
        LocalRC.MO_Comment = txtRC_Comment.Text
    End Sub

    Private Sub txtHC_Comment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHC_Comment.TextChanged
        LocalHC.MO_Comment = txtHC_Comment.Text
    End Sub

    Private Sub txtMsel_Comment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMSEL_Comment.TextChanged
        LocalMsel.MO_Comment = txtMSEL_Comment.Text
    End Sub

    Private Sub txtAccel_Comment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccel_Comment.TextChanged
        LocalAccel.MO_Comment = txtAccel_Comment.Text
    End Sub

    Private Sub txtDecel_Comment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDecel_Comment.TextChanged
        LocalDecel.MO_Comment = txtDecel_Comment.Text
    End Sub

    Private Sub txtVI_Comment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVI_Comment.TextChanged
        LocalVI.MO_Comment = txtVI_Comment.Text
    End Sub

    Private Sub txtVM_Comment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVM_Comment.TextChanged
        LocalVM.MO_Comment = txtVM_Comment.Text
    End Sub

    ''' <summary>
    ''' Accepts only a whole number greater than zero. An accepted value is stored in LocalAccel,
    ''' and its change bit &amp;H8 follows the comparison with the global. Zero, negative or
    ''' non-numeric text clears validity bit &amp;H1 and turns the box red, while LocalAccel keeps
    ''' its last good value. For example, "0" turns iValid from 15 into 14, and Set refuses.
    ''' </summary>
    Private Sub txtAccel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAccel.TextChanged
        Dim txt As TextBox = txtAccel
        If bIsLongNumber(txt.Text) Then
            If CLng(txt.Text) > 0 Then
                iValid = iValid Or &H1
                LocalAccel.MO_Value = CLng(txt.Text)
                If LocalAccel.MO_Value <> GlobalAccel.MO_Value Then
                    iChanged = iChanged Or &H8
                    txt.ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &HF7
                    txt.ForeColor = Color.Black
                End If
            Else
                iValid = iValid And &HE
                txt.ForeColor = Color.Red
            End If
        Else
            iValid = iValid And &HE
            txt.ForeColor = Color.Red
        End If
        txt = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same rules as Accel, but uses validity bit &amp;H2 (cleared with &amp;HD) and
    ''' change bit &amp;H10.
    ''' </summary>
    Private Sub txtDecel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDecel.TextChanged
        Dim txt As TextBox = txtDecel
        If bIsLongNumber(txt.Text) Then
            If CLng(txt.Text) > 0 Then
                iValid = iValid Or &H2
                LocalDecel.MO_Value = CLng(txt.Text)
                If LocalDecel.MO_Value <> GlobalDecel.MO_Value Then
                    iChanged = iChanged Or &H10
                    txt.ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &HEF
                    txt.ForeColor = Color.Black
                End If
            Else
                iValid = iValid And &HD
                txt.ForeColor = Color.Red
            End If
        Else
            iValid = iValid And &HD
            txt.ForeColor = Color.Red
        End If
        txt = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same rules as Accel, but uses validity bit &amp;H4 (cleared with &amp;HB) and
    ''' change bit &amp;H20.
    ''' </summary>
    Private Sub txtVI_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVI.TextChanged
        Dim txt As TextBox = txtVI
        If bIsLongNumber(txt.Text) Then
            If CLng(txt.Text) > 0 Then
                iValid = iValid Or &H4
                LocalVI.MO_Value = CLng(txt.Text)
                If LocalVI.MO_Value <> GlobalVI.MO_Value Then
                    iChanged = iChanged Or &H20
                    txt.ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &HDF
                    txt.ForeColor = Color.Black
                End If
            Else
                iValid = iValid And &HB
                txt.ForeColor = Color.Red
            End If
        Else
            iValid = iValid And &HB
            txt.ForeColor = Color.Red
        End If
        txt = Nothing
    End Sub

    ''' <summary>
    ''' Follows the same rules as Accel, but uses validity bit &amp;H8 (cleared with &amp;H7) and
    ''' change bit &amp;H40.
    ''' </summary>
    Private Sub txtVM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVM.TextChanged
        Dim txt As TextBox = txtVM
        If bIsLongNumber(txt.Text) Then
            If CLng(txt.Text) > 0 Then
                iValid = iValid Or &H8
                LocalVM.MO_Value = CLng(txt.Text)
                If LocalVM.MO_Value <> GlobalVM.MO_Value Then
                    iChanged = iChanged Or &H40
                    txt.ForeColor = Color.Blue
                Else
                    iChanged = iChanged And &HBF
                    txt.ForeColor = Color.Black
                End If
            Else
                iValid = iValid And &H7
                txt.ForeColor = Color.Red
            End If
        Else
            iValid = iValid And &H7
            txt.ForeColor = Color.Red
        End If
        txt = Nothing
    End Sub

    ''' <summary>
    ''' Closes the form without copying the locals to the globals and without emitting commands, so
    ''' all edits are dropped.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub

End Class
