''' <summary>
''' Builds one conditional subroutine-call ("cl") line for the active program document, optionally
''' preceded by a label line. Each entry field is checked as it changes, and its result is kept as a
''' bit in iValid: 1 for the optional own label, 2 for the destination label and 4 for the tested
''' variable. Set emits commands only when all three bits are set. The If, Is and Value boxes are
''' filled from pop-up menus: focusing a box records it in iMenuDestination, and Enter or a pick in
''' a menu list appends that list's text to the recorded box through AddToDest. Set and Cancel both
''' dispose the form.
''' </summary>
Public Class frmCallSubIf
    ''' <summary>
    ''' iChanged uses bit 1 when txtLabel holds an accepted new label and value 2 when wFindLabel
    ''' did not find the destination. For example, a rejected own label turns iValid 7 into 6, which
    ''' blocks Set.
    ''' </summary>
    Dim iValid As Integer, iChanged As Integer
    Dim PgmUV As USER_VAR
    Dim BranchUV As USER_VAR
    ''' <summary>
    ''' Stays 0 until one of the three choice boxes gets focus, so menu picks made before that
    ''' append nothing.
    ''' </summary>
    Dim iMenuDestination As Integer

    Private Sub frmCallSubIf_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call FillLabel(cboDestinationLbl)
        Call FillVarsT(tscboVariable, Doc_Win(iActiveDoc).Device)
        Call FillUserVarsT(tscboUserVar)
        tscboSymbol.SelectedIndex = 0
        tscboIsChoices.SelectedIndex = 0
        iMenuDestination = 0
        ' The own label and its comment can be typed into only while bPgmming is true for the
        ' active document.
        If (bPgmming(iActiveDoc) = True) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' All bits start set but for an empty destination, so Set works before any field is
        ' touched once a destination is shown. Bits are only cleared by an edit that fails its check.
        iValid = 7
        If cboDestinationLbl.Text.Length = 0 Then iValid = iValid And 5

    End Sub

    Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
        Dim outStr As String

        If (iValid = 7) Then
            ' The label line is emitted before the call line so that it comes first. Its name and
            ' comment come from PgmUV, which is filled by txtLabel_TextChanged and
            ' txtPgmComment_TextChanged.
            If (txtLabel.Text.Length > 0) Then Call MakeLoad_Cmd(("Lb " & PgmUV.UV_Name), PgmUV.UV_Comment, True, False)

            ' Picks carry trailing spaces from AddToDest. With destination LOOP and boxes "x ", "=
            ' " and "5 ", the line is "cl LOOP, x  =  5 " with doubled gaps.
            outStr = "cl " & cboDestinationLbl.Text & ", " & txtIfChoice.Text & " " & txtIsChoice.Text & " " & txtValChoice.Text
            Call MakeLoad_Cmd(outStr, txtComment.Text, True, False)

            Me.Dispose()
        Else
            Call MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If
    End Sub

    Private Sub cboDestinationLbl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.LostFocus
        With cboDestinationLbl
            ' Uppercasing here raises TextChanged again, so the destination is revalidated in its
            ' final form.
            .Text = .Text.ToUpper
        End With
    End Sub
    Private Sub cboDestinationLbl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.TextChanged
        Dim strLabel As String
        Dim LblReturn As FNDLBL

        With cboDestinationLbl
            strLabel = .Text.ToUpper
            ' A destination must be non-empty, pass bTestLabel, and differ from the text of the
            ' form's own new label.
            If (strLabel.Length > 0 AndAlso bTestLabel(strLabel) = True And strLabel <> txtLabel.Text) Then
                LblReturn = wFindLabel(strLabel, True, DummyUV, ANSI_Win(iActiveCom).Device)
                ' A result of 0 records the name in BranchUV and is accepted in blue. iChanged
                ' becomes 2, which drops any bit 1 that txtLabel had set.
                If (LblReturn.Table = 0) Then
                    BranchUV.UV_Name = strLabel
                    BranchUV.UV_Comment = ""
                    BranchUV.UV_Value = 0

                    iValid = iValid Or 2
                    iChanged = 2
                    .ForeColor = Color.Blue

                ElseIf (LblReturn.Table = 3) Then
                    iValid = iValid Or 2
                    .ForeColor = Color.Black

                Else
                    ' And 5 clears only the destination-label bit 2.
                    iValid = iValid And 5
                    .ForeColor = Color.Red
                End If
            Else
                iValid = iValid And 5
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        Dim strLabel As String

        If (txtLabel.Text.Length > 0) Then
            ' The own label is refused when bTestLabel fails or when wFindLabel reports a table
            ' above 0. And 254 clears only bit 1, and iChanged keeps only its bit 2.
            If (bTestLabel(txtLabel.Text.ToUpper) = False Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0) Then
                iValid = iValid And 254
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And 2
            Else
                PgmUV.UV_Name = txtLabel.Text
                ' Changing the label keeps the comment currently shown in txtPgmComment.
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            ' An empty own label is allowed: bit 1 is set, and btnSet then skips the Lb line.
            iValid = iValid Or 1
            iChanged = iChanged And 2
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub txtIfChoice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIfChoice.GotFocus
        ' The record is not reset when the box loses focus, so later picks from the menu still go
        ' to this box.
        iMenuDestination = 1
    End Sub
    Private Sub txtIsChoice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIsChoice.GotFocus
        iMenuDestination = 2
    End Sub
    Private Sub txtValChoice_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValChoice.GotFocus
        iMenuDestination = 3
    End Sub
    ''' <summary>
    ''' After a pick from the dropped list, the list takes the focus back, so that the Enter that
    ''' its KeyUp waits for reaches it (under Mono the pick leaves the focus elsewhere).
    ''' </summary>
    Private Sub tscboList_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscboSymbol.DropDownClosed, tscboUserVar.DropDownClosed, tscboIsChoices.DropDownClosed
        CType(sender, ToolStripComboBox).Focus()
    End Sub

    Private Sub tscboSymbol_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboSymbol.KeyUp

        If (e.KeyCode = Keys.Enter) Then
            Call AddToDest(tscboSymbol.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tscboUserVar_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboUserVar.KeyUp

        If (e.KeyCode = Keys.Enter) Then
            Call AddToDest(tscboUserVar.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tscboVariable_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboVariable.KeyUp
        Dim strVar As String

        If (e.KeyCode = Keys.Enter) Then
            ' On FIVEESI and SCII devices the variables i1, o1 and o2, compared in lowercase, are
            ' refused for the If box. And &H3 clears only bit 4, so 7 becomes 3. The text is still
            ' appended, with the box shown in red.
            If (Doc_Win(iActiveDoc).LMD_Device = DEVICE.FIVEESI Or Doc_Win(iActiveDoc).LMD_Device = DEVICE.SCII) Then
                strVar = tscboVariable.Text.ToLower
                If (strVar = "i1" Or strVar = "o1" Or strVar = "o2") Then
                    iValid = iValid And &H3
                    txtIfChoice.ForeColor = Color.Red
                Else
                    iValid = iValid Or &H4
                    txtIfChoice.ForeColor = Color.Black
                End If
            Else
                iValid = iValid Or &H4
                txtIfChoice.ForeColor = Color.Black
            End If

            Call AddToDest(tscboVariable.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub AddToDest(ByVal strTxt As String)
        ' The trailing space separates successive picks in one box. An empty pick appends nothing,
        ' and a destination other than 1 to 3 leaves every box unchanged.
        If (strTxt.Length > 0) Then strTxt = strTxt & " "

        Select Case iMenuDestination
            Case 1
                With txtIfChoice
                    .Text = .Text & strTxt
                End With
            Case 2
                With txtIsChoice
                    .Text = .Text & strTxt
                End With
            Case 3
                With txtValChoice
                    .Text = .Text & strTxt
                End With
        End Select
    End Sub

    Private Sub tstxtNumber_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tstxtNumber.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            Call AddToDest(tstxtNumber.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tstxtNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tstxtNumber.TextChanged
        With tstxtNumber
            ' Only the colour reflects the check. The value never touches iValid, and Enter
            ' appends it even when it is shown in red.
            If (IsNumeric(.Text) = True) Then
                .ForeColor = Color.Black
            Else
                .ForeColor = Color.Red
            End If
        End With
    End Sub

    ''' <summary>Once typing starts in a list's text, the list takes the focus back (see FocusMenuList).</summary>
    Private Sub tscboList_TextUpdate(ByVal sender As Object, ByVal e As System.EventArgs) Handles tscboVariable.TextUpdate, tscboUserVar.TextUpdate, tscboSymbol.TextUpdate, tscboIsChoices.TextUpdate
        FocusMenuList(CType(sender, ToolStripComboBox))
    End Sub

    ' Enter is taken as it goes down: under Mono, while mnuIsChoices (the menu itself, not a submenu)
    ' holds the keyboard, a key's release never reaches the list.
    Private Sub tscboIsChoices_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tscboIsChoices.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Call AddToDest(tscboIsChoices.Text)
            ' This list closes mnuIsChoices, while the other lists close mnuChoices.
            mnuIsChoices.Hide()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Nothing is emitted. PgmUV and BranchUV are form fields, so they go with the form.
        Me.Dispose()
    End Sub

    Private Sub tscboVariable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscboVariable.SelectedIndexChanged
        Dim strVar As String

        ' This runs the same check as tscboVariable_KeyUp, so a mouse pick is validated and
        ' appended without Enter. Within 0 to 7, &HFB clears bit 4 just as &H3 does.
        If (Doc_Win(iActiveDoc).LMD_Device = DEVICE.FIVEESI Or Doc_Win(iActiveDoc).LMD_Device = DEVICE.SCII) Then
            strVar = tscboVariable.Text.ToLower
            If (strVar = "i1" Or strVar = "o1" Or strVar = "o2") Then
                iValid = iValid And &HFB
                txtIfChoice.ForeColor = Color.Red
            Else
                iValid = iValid Or &H4
                txtIfChoice.ForeColor = Color.Black
            End If
        Else
            iValid = iValid Or &H4
            txtIfChoice.ForeColor = Color.Black
        End If

        Call AddToDest(tscboVariable.Text)
        mnuChoices.Hide()
    End Sub
End Class
