''' <summary>
''' A dialog that builds one branch command: an optional new label line, then "BR destination,
''' if-part is-part value-part", handed to MakeLoad_Cmd when Set is pressed. Each edit handler keeps
''' one bit of iValid up to date: bit 0 for the routine label, bit 1 for the destination, bit 2 for
''' the chosen variable. Set goes ahead only when all bits are set. Picks from the menu lists reach
''' the three condition boxes through AddToDest, which uses iMenuDestination, the box last given
''' focus, to choose where the pick goes.
''' </summary>
Public Class frmBranchToIf
    Dim iValid As Integer
    Dim iChanged As Integer
    Dim PgmUV As USER_VAR
    Dim BranchUV As USER_VAR
    Dim iMenuDestination As Integer

    Private Sub frmBranchToIf_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillLabel(cboDestinationLbl)              'Fill combo box with labels in program
        FillVarsT(tscboVariable, Doc_Win(iActiveDoc).Device)
        FillUserVarsT(tscboUserVar)
        ' Setting these indexes can raise the SelectedIndexChanged handlers; they call AddToDest
        ' while iMenuDestination is still 0, so nothing is added to any box.
        tscboSymbol.SelectedIndex = 0
        tscboIsChoices.SelectedIndex = 0
        iMenuDestination = 0
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True                       'Enable user to name routine
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' Set last, so any bits cleared by events raised while the lists were filled are reset to
        ' all valid, but for an empty destination.
        iValid = &HFF
        If cboDestinationLbl.Text.Length = 0 Then iValid = iValid And &HFD
    End Sub

    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        Dim strCmd As String
        ' Only the exact value &HFF passes, so one cleared bit (label, destination or variable)
        ' blocks the command.
        If iValid = &HFF Then
            ' PgmUV holds the name last accepted by txtLabel_TextChanged, so the label line is
            ' written before the branch that may refer to it.
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)      'Make Load Command
            ' Each condition box already ends in a space from AddToDest, so "LOOP" with boxes "I2
            ' ", "= " and "5 " gives "BR LOOP, I2  =  5 ".
            strCmd = "BR " & cboDestinationLbl.Text & ", " & txtIfChoice.Text & " " & txtIsChoice.Text & " " & txtValChoice.Text
            MakeLoad_Cmd(strCmd, txtComment.Text, True, False)
            '                                           'Make Load Command
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If
    End Sub

    Private Sub cboDestinationLbl_LostFocus(sender As Object, e As EventArgs) Handles cboDestinationLbl.LostFocus
        ' Assigning the uppercased text raises TextChanged again, so the destination is re-checked
        ' in its final form.
        cboDestinationLbl.Text = cboDestinationLbl.Text.ToUpper
    End Sub

    Private Sub cboDestinationLbl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.TextChanged
        Dim strLabel As String
        Dim udtFindLbl As FNDLBL
        With cboDestinationLbl
            strLabel = .Text.ToUpper
            ' The destination must be non-empty, pass bTestLabel and differ from the routine label
            ' typed in this dialog. The comparison uses the uppercased destination against
            ' txtLabel as it stands.
            If strLabel.Length > 0 AndAlso bTestLabel(strLabel) And (strLabel <> txtLabel.Text) Then
                udtFindLbl = wFindLabel(strLabel, True, DummyUV, ANSI_Win(iActiveCom).Device)
                ' A Table of 0 means the label was not found and is taken as new (blue). 3 is
                ' accepted as it is (black). Any other Table marks it bad (red).
                If udtFindLbl.Table = 0 Then
                    BranchUV.UV_Name = strLabel
                    BranchUV.UV_Comment = ""
                    BranchUV.UV_Value = 0
                    iValid = iValid Or &H2    'Cbox Good, not found, Add it.
                    iChanged = &H2
                    .ForeColor = Drawing.Color.Blue
                ElseIf udtFindLbl.Table = 3 Then
                    iValid = iValid Or &H2    'Cbox Good
                    .ForeColor = Drawing.Color.Black
                Else
                    iValid = iValid And &HFD    'Cbox Bad - Duplicate
                    .ForeColor = Drawing.Color.Red
                End If
            Else
                iValid = iValid And &HFD    'Cbox Bad
                .ForeColor = Drawing.Color.Red
            End If
        End With
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' Any Table above 0, meaning the name is already found, rejects the new routine label,
            ' as does failing bTestLabel.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                iValid = iValid And &HFE          'Lbl Bad
                txtLabel.ForeColor = Drawing.Color.Red
                iChanged = iChanged And &HFE      'Changes To This Controls Value do not affect any other Controls Value
            Else
                ' The name is kept as typed. Its LostFocus uppercasing raises this handler again
                ' and stores the uppercase form.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or &H1              'Lbl Good
                txtLabel.ForeColor = Drawing.Color.Blue
                iChanged = iChanged Or &H1
            End If
        Else
            ' An empty routine label is valid; Set then writes only the branch line.
            iValid = iValid Or &H1                  'Lbl Good
            iChanged = iChanged And &HFE            'iChanged is used so that a change in 1 control does not trigger a change in another. i.e. if one is changed as a result of another being changed.
        End If                                      'Therefore if there was a change in another control AND this control, this will not clear the flag in the other control.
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
        ' The comment follows the box on every keystroke, so the label line gets the latest
        ' comment even if the label was typed first.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub txtIfChoice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIfChoice.GotFocus
        ' These three focus handlers pick the box that later menu picks are appended to (1 if, 2
        ' is, 3 value).
        iMenuDestination = 1
    End Sub

    Private Sub txtIsChoice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtIsChoice.GotFocus
        iMenuDestination = 2
    End Sub

    Private Sub txtValChoice_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValChoice.GotFocus
        iMenuDestination = 3
    End Sub


    Private Sub tscboSymbol_KeyUp(sender As Object, e As KeyEventArgs) Handles tscboSymbol.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Enter commits whatever text is in the list, typed or picked, to the box chosen by
            ' iMenuDestination.
            AddToDest(tscboSymbol.Text)
            mnuChoices.Hide()
        End If

    End Sub


    ''' <summary>
    ''' After a pick from the dropped list, the list takes the focus back, so that the Enter that
    ''' its KeyUp waits for reaches it (under Mono the pick leaves the focus elsewhere).
    ''' </summary>
    Private Sub tscboList_DropDownClosed(sender As Object, e As EventArgs) Handles tscboUserVar.DropDownClosed
        CType(sender, ToolStripComboBox).Focus()
    End Sub

    ''' <summary>Once typing starts in a list's text, the list takes the focus back (see FocusMenuList).</summary>
    Private Sub tscboList_TextUpdate(sender As Object, e As EventArgs) Handles tscboVariable.TextUpdate, tscboUserVar.TextUpdate, tscboSymbol.TextUpdate
        FocusMenuList(CType(sender, ToolStripComboBox))
    End Sub

    Private Sub tscboUserVar_KeyUp(sender As Object, e As KeyEventArgs) Handles tscboUserVar.KeyUp
        If e.KeyCode = Keys.Enter Then
            AddToDest(tscboUserVar.Text)
            mnuChoices.Hide()
        End If

    End Sub

    Private Sub tscboVariable_KeyUp(sender As Object, e As KeyEventArgs) Handles tscboVariable.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim strVar As String
            ' On LDM0 and LDM3 devices the names i1, o1 and o2, in any case, are refused as the
            ' tested variable. They clear bit 2 and turn the if box red, and only a later pick of
            ' another variable sets the bit again. The same check is repeated in
            ' tscboVariable_SelectedIndexChanged and both must change together.
            If Doc_Win(iActiveDoc).LMD_Device = LMDType.lmdLDM0 Or Doc_Win(iActiveDoc).LMD_Device = LMDType.lmdLDM3 Then
                strVar = tscboVariable.Text.ToLower
                If strVar = "i1" Or strVar = "o1" Or strVar = "o2" Then
                    iValid = iValid And &HFB
                    txtIfChoice.ForeColor = Drawing.Color.Red
                Else
                    iValid = iValid Or &H4
                    txtIfChoice.ForeColor = Drawing.Color.Black
                End If
            Else
                iValid = iValid Or &H4
                txtIfChoice.ForeColor = Drawing.Color.Black
            End If
            ' The pick is still appended even when refused, so the red text shows the user what
            ' failed.
            AddToDest(tscboVariable.Text)
            mnuChoices.Hide()
        End If

    End Sub

    Private Sub AddToDest(strTxt As String)
        ' A space follows each non-empty piece so that successive picks stay separate words. An
        ' empty pick adds nothing.
        If strTxt.Length > 0 Then strTxt &= " "
        ' With iMenuDestination 0, as after Load before any condition box has had focus, no box
        ' matches and the text is dropped.
        Select Case iMenuDestination
            Case 1
                With txtIfChoice
                    .Text &= strTxt
                End With
            Case 2
                With txtIsChoice
                    .Text &= strTxt
                End With
            Case 3
                With txtValChoice
                    .Text &= strTxt
                End With
        End Select
    End Sub

    Private Sub tstxtNumber_KeyUp(sender As Object, e As KeyEventArgs) Handles tstxtNumber.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' Text that is not numeric is only shown in red; it does not touch iValid and is still
            ' appended on Enter.
            AddToDest(tstxtNumber.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tstxtNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstxtNumber.TextChanged
        With tstxtNumber
            If IsNumeric(.Text) Then
                .ForeColor = Drawing.Color.Black
            Else
                .ForeColor = Drawing.Color.Red
            End If
        End With
    End Sub

    Private Sub tscboIsChoices_KeyUp(sender As Object, e As KeyEventArgs) Handles tscboIsChoices.KeyUp
        If e.KeyCode = Keys.Enter Then
            AddToDest(tscboIsChoices.Text)
            ' The is-choices list belongs to its own menu, mnuIsChoices, so that menu is closed
            ' here rather than mnuChoices.
            mnuIsChoices.Hide()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel closes the dialog without making any load command.
        Dispose()
    End Sub

    Private Sub tscboIsChoices_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscboIsChoices.SelectedIndexChanged
        ' Choosing an item appends it at once, so the same text can be added twice if Enter is
        ' also pressed in the list.
        AddToDest(tscboIsChoices.Text)
        mnuIsChoices.Hide()
    End Sub

    Private Sub tscboSymbol_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscboSymbol.SelectedIndexChanged
        AddToDest(tscboSymbol.Text)
        mnuChoices.Hide()
    End Sub

    Private Sub tscboVariable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscboVariable.SelectedIndexChanged
        Dim strVar As String
        ' Gives the same device check and result as the Enter path in tscboVariable_KeyUp, for
        ' picks made by mouse.
        If Doc_Win(iActiveDoc).LMD_Device = LMDType.lmdLDM0 Or Doc_Win(iActiveDoc).LMD_Device = LMDType.lmdLDM3 Then
            strVar = tscboVariable.Text.ToLower
            If strVar = "i1" Or strVar = "o1" Or strVar = "o2" Then
                iValid = iValid And &HFB
                txtIfChoice.ForeColor = Drawing.Color.Red
            Else
                iValid = iValid Or &H4
                txtIfChoice.ForeColor = Drawing.Color.Black
            End If
        Else
            iValid = iValid Or &H4
            txtIfChoice.ForeColor = Drawing.Color.Black
        End If
        AddToDest(tscboVariable.Text)
        mnuChoices.Hide()
    End Sub
End Class
