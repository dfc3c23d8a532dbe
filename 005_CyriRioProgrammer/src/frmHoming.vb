''' <summary>
''' Homing dialog: collects optional program-label, motor-current, microstep and motion-profile
''' settings, then emits load commands through MakeLoad_Cmd followed by an HM or HI homing command.
''' Edits are held in the Local copies and two bitmasks: iValid records which inputs currently hold
''' acceptable values and iChanged records which commands must be emitted. Each change handler
''' recomputes its own bits and colours its control (blue differs from the Current value, black
''' matches, red invalid). btnSet checks iValid, copies the Local values into the Current globals,
''' emits one command per set iChanged bit in a fixed order, then the homing command, and disposes
''' the form; Cancel disposes without copying anything.
''' </summary>
Public Class frmHoming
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
    ''' Validity bits: &amp;H1 label, &amp;H2 accel, &amp;H4 decel, &amp;H8 VI, &amp;H10 VM.
    ''' &amp;H20 is set here and in Load but no handler in this class changes it, so an all-valid
    ''' state is exactly &amp;H3F.
    ''' </summary>
    Dim iValid As Integer = &H3F
    ''' <summary>
    ''' Change bits, one per emitted command: &amp;H1 Lb, &amp;H2 Rc, &amp;H4 Hc, &amp;H8 Ms,
    ''' &amp;H10 A, &amp;H20 D, &amp;H40 Vi, &amp;H80 Vm.
    ''' </summary>
    Dim iChanged As Integer = &H0
    ''' <summary>
    ''' Only the motion-parameter inputs are toggled; the label, comments and homing selection stay
    ''' usable either way.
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
    Private Sub frmHoming_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' get value of parameters from Current
        LocalAccel = CurrentAccel
        LocalDecel = CurrentDecel
        LocalVI = CurrentVI
        LocalVM = CurrentVM
        LocalMsel = CurrentMsel
        LocalRC = CurrentRC
        LocalHC = CurrentHC

        nudRunCurrent.Value = LocalRC.MO_Value
        nudHoldCurrent.Value = LocalHC.MO_Value
        txtAccel.Text = LocalAccel.MO_Value.ToString
        txtDecel.Text = LocalDecel.MO_Value.ToString
        txtVI.Text = LocalVI.MO_Value.ToString
        txtVM.Text = LocalVM.MO_Value.ToString
        cboMicrostepPerRev.SelectedIndex = iGetMselIndex(CInt(LocalMsel.MO_Value))
        cboHoming.SelectedIndex = 0
        ' Filling the controls above can raise their change handlers, so both masks are reset
        ' afterwards to discard whatever bits those handlers set.
        iValid = &H3F
        iChanged = &H0
        ' The checkbox state is applied once here as well, because CheckStateChanged only reacts
        ' to later changes.
        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If
        ' The label and program comment are editable only while bPgmming is true for the active
        ' document; otherwise the label stays empty and its bits stay clear.
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
    End Sub

    Private Sub ckbUseCurrentSettings_CheckStateChanged(sender As Object, e As System.EventArgs) Handles ckbUseCurrentSettings.CheckStateChanged
        If ckbUseCurrentSettings.CheckState = CheckState.Checked Then
            EnableControls(False)
        Else
            EnableControls(True)
        End If
    End Sub

    Private Sub nudRunCurrent_ValueChanged(sender As Object, e As System.EventArgs) Handles nudRunCurrent.ValueChanged
        ' The spinner value is taken as is, so run current has no validity bit, only change bit
        ' &H2.
        LocalRC.MO_Value = CLng(nudRunCurrent.Value)
        If LocalRC.MO_Value <> CurrentRC.MO_Value Then
            iChanged = iChanged Or &H2
            nudRunCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HFD
            nudRunCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub nudholdCurrent_ValueChanged(sender As Object, e As System.EventArgs) Handles nudHoldCurrent.ValueChanged
        LocalHC.MO_Value = CLng(nudHoldCurrent.Value)
        If LocalHC.MO_Value <> CurrentHC.MO_Value Then
            iChanged = iChanged Or &H4
            nudHoldCurrent.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HFB
            nudHoldCurrent.ForeColor = Color.Black
        End If
    End Sub

    Private Sub cboMicrostepPerRev_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboMicrostepPerRev.SelectedIndexChanged
        Dim lLeft As Integer
        ' The microstep count is the number between the parentheses of the item text: for "x
        ' (256)", "(" is at position 3 and ")" at 7, so Mid(text, 4, 3) gives "256". Text without
        ' "(" leaves LocalMsel at its previous value.
        lLeft = InStr(1, cboMicrostepPerRev.Text, "(")
        If lLeft > 0 Then
            LocalMsel.MO_Value = CLng(Mid(cboMicrostepPerRev.Text, lLeft + 1, InStr(1, cboMicrostepPerRev.Text, ")") - (lLeft + 1)))
        End If
        If LocalMsel.MO_Value <> CurrentMsel.MO_Value Then
            iChanged = iChanged Or &H8
            cboMicrostepPerRev.ForeColor = Color.Blue
        Else
            iChanged = iChanged And &HF7
            cboMicrostepPerRev.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Accel accepts only text that bIsLongNumber passes and that is above zero; anything else
    ''' marks it red, clears validity bit &amp;H2 and clears change bit &amp;H10 so no A command can
    ''' be emitted.
    ''' </summary>
    Private Sub txtAccel_TextChanged(sender As Object, e As System.EventArgs) Handles txtAccel.TextChanged
        With txtAccel
            If bIsLongNumber(.Text) Then
                If CLng(.Text) > 0 Then
                    iValid = iValid Or &H2
                    LocalAccel.MO_Value = CLng(.Text)
                    If LocalAccel.MO_Value <> CurrentAccel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or &H10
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

    ''' <summary>
    ''' Same rules as accel, using validity bit &amp;H4 and change bit &amp;H20.
    ''' </summary>
    Private Sub txtDecel_TextChanged(sender As Object, e As System.EventArgs) Handles txtDecel.TextChanged
        With txtDecel
            If bIsLongNumber(.Text) Then
                If CLng(.Text) > 0 Then
                    iValid = iValid Or &H4
                    LocalDecel.MO_Value = CLng(.Text)
                    If LocalDecel.MO_Value <> CurrentDecel.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or &H20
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

    ''' <summary>
    ''' Same rules as accel, using validity bit &amp;H8 and change bit &amp;H40.
    ''' </summary>
    Private Sub txtVI_TextChanged(sender As Object, e As System.EventArgs) Handles txtVI.TextChanged
        With txtVI
            If bIsLongNumber(.Text) Then
                If CLng(.Text) > 0 Then
                    iValid = iValid Or &H8
                    LocalVI.MO_Value = CLng(.Text)
                    If LocalVI.MO_Value <> CurrentVI.MO_Value Then
                        .ForeColor = Color.Blue
                        iChanged = iChanged Or &H40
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

    ''' <summary>
    ''' Same rules as accel, using validity bit &amp;H10 and change bit &amp;H80.
    ''' </summary>
    Private Sub txtVM_TextChanged(sender As Object, e As System.EventArgs) Handles txtVM.TextChanged
        With txtVM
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

    Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
        Dim sCmd As String

        ' With "use current settings" cleared, every input must be valid; when it is checked, only
        ' the label is validated and emitted.
        If Not ckbUseCurrentSettings.Checked Then
            ' The test requires all six bits, so one red box blocks the whole command set and
            ' leaves the dialog open.
            If iValid = &H3F Then
                ' now assign current values from controls
                CurrentAccel = LocalAccel
                CurrentDecel = LocalDecel
                CurrentVI = LocalVI
                CurrentVM = LocalVM
                CurrentMsel = LocalMsel
                CurrentRC = LocalRC
                CurrentHC = LocalHC
                If Not ckbUseCurrentSettings.Checked Then
                    If Not ckbSetChangesOnly.Checked Then
                        ' When not limited to changes, bits &H2 through &H80 are forced on so all
                        ' seven parameter commands are sent; the label bit is left alone, so an
                        ' empty or rejected label still emits no Lb.
                        iChanged = iChanged Or &HFE
                    End If
                    ' Commands are emitted in this fixed order: Lb first, then Rc, Hc, Ms, A, D,
                    ' Vi, Vm, each built from the Local value.
                    If (iChanged And &H1) = &H1 Then
                        MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
                    End If
                    If (iChanged And &H2) = &H2 Then
                        MakeLoad_Cmd("Rc = " & LocalRC.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And &H4) = &H4 Then
                        MakeLoad_Cmd("Hc = " & LocalHC.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And &H8) = &H8 Then
                        MakeLoad_Cmd("Ms = " & LocalMsel.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And &H10) = &H10 Then
                        MakeLoad_Cmd("A = " & LocalAccel.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And &H20) = &H20 Then
                        MakeLoad_Cmd("D = " & LocalDecel.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And &H40) = &H40 Then
                        MakeLoad_Cmd("Vi = " & LocalVI.MO_Value.ToString, "", True, False)
                    End If
                    If (iChanged And &H80) = &H80 Then
                        MakeLoad_Cmd("Vm = " & LocalVM.MO_Value.ToString, "", True, False)
                    End If
                End If
            Else
                MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Move To...")
                Exit Sub
            End If
        Else
            ' The disabled motion boxes keep their last validity bits, so only the label bit is
            ' checked here.
            If (iValid And &H1) = &H1 Then
                ' An Lb line is written only when a non-empty label passed its checks.
                If (iChanged And &H1) = &H1 Then
                    MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
                End If
            Else
                MDMsgBox("Label and/or Position/Distance are Invalid!", MsgBoxStyle.Exclamation, "Move To...")
                Exit Sub
            End If
        End If

        ' The first four list entries map to HM 1 to HM 4 and later ones to HI starting at 1; for
        ' example index 5 gives "HI 2".
        If cboHoming.SelectedIndex < 4 Then
            sCmd = "HM " & Format(cboHoming.SelectedIndex + 1, "")
        Else
            sCmd = "HI " & Format(cboHoming.SelectedIndex - 4 + 1, "")
        End If
        MakeLoad_Cmd(sCmd, txtComment.Text, True, False)
        ' The form is disposed only after every command has been emitted; the invalid paths above
        ' return early and keep it open.
        Dispose()
    End Sub

    Private Sub txtLabel_GotFocus(sender As Object, e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(sender As Object, e As System.EventArgs) Handles txtLabel.LostFocus
        ' Uppercasing here raises TextChanged again, so PgmUV.UV_Name ends up holding the
        ' uppercase form.
        txtLabel.Text = txtLabel.Text.ToUpper()
    End Sub


    Private Sub txtLabel_TextChanged(sender As Object, e As System.EventArgs) Handles txtLabel.TextChanged
        Dim sText As String

        If txtLabel.Text.Length > 0 Then
            sText = txtLabel.Text.ToUpper()
            ' The label is rejected when bTestLabel fails on the uppercase text or when wFindLabel
            ' reports a Table above zero for it on the active device.
            If Not bTestLabel(txtLabel.Text.ToUpper()) Or wFindLabel(sText, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                iValid = iValid And &HFE
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &HFE
            Else
                ' An accepted label fills PgmUV with its name, the current program comment and
                ' value "0", which btnSet uses for the Lb command.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = CStr(0)
                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or &H1
            End If
        Else
            ' An empty label counts as valid but unchanged, so Set proceeds without emitting an Lb
            ' line.
            iValid = iValid Or &H1
            iChanged = iChanged And &HFE
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(sender As Object, e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_GotFocus(sender As Object, e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(sender As Object, e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' The comment is kept in step even before a label is accepted, so btnSet always uses the
        ' latest text.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    ''' <summary>
    ''' "Set changes only" matters only when the motion settings are emitted, so it is disabled
    ''' while current settings are used.
    ''' </summary>
    Private Sub ckbUseCurrentSettings_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbUseCurrentSettings.CheckedChanged
        If Not ckbUseCurrentSettings.Checked Then
            ckbSetChangesOnly.Enabled = True
        Else
            ckbSetChangesOnly.Enabled = False
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Dispose without copying the Local values back, so the Current settings keep whatever
        ' btnSet last assigned.
        Dispose()
    End Sub
End Class
