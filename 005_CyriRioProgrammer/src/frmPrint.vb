''' <summary>
''' Builds a print command in a dialog and loads it through MakeLoad_Cmd, preceded by a label
''' command when a label was entered. The combo boxes and toolstrip entries add variables, quoted
''' text, escape pairs or caret control characters to txtPrint, mostly as a comma-separated list
''' through AddToPrint. The field iValid is a bit mask seeded to &amp;H7 in Load. Label checks clear
''' or restore bit &amp;H1, and variable picks clear or restore bit &amp;H4. btnSet emits commands
''' only while the mask is still &amp;H7, and PgmUV carries the label's name and comment from the
''' text handlers to btnSet.
''' </summary>
Public Class frmPrint

    Dim iValid, iChanged As Integer
    Dim PgmUV As USER_VAR
    ''' <summary>
    ''' Stays False until Load has filled both combo boxes, so SelectedIndexChanged events raised
    ''' during filling add nothing to txtPrint.
    ''' </summary>
    Dim bLoaded As Boolean = False

    Private Sub frmPrint_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        FillVarsT(tscboVariable, Doc_Win(iActiveDoc).Device)
        FillUserVarsT(tscboUserVar)
        ' A label and its program comment can only be entered in programming mode; otherwise
        ' txtLabel stays empty and no Lb command is built.
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

        ' Seeded after filling so every check starts as passed; each handler then clears or
        ' restores only its own bit.
        iValid = &H7
        bLoaded = True
    End Sub

    Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
        If iValid = &H7 Then
            Dim StrCmd As String
            If txtLabel.Text.Length > 0 Then
                ' PgmUV holds the label as last accepted by txtLabel_TextChanged, which is
                ' uppercase once focus has left the box.
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            StrCmd = "Pr"
            If txtPrint.Text <> "" Then
                StrCmd &= " " & txtPrint.Text
                ' The semicolon is added only when there are items: txtPrint "A", X with the box
                ' checked gives Pr "A", X; while an empty txtPrint gives plain Pr whatever the box
                ' says.
                If chkSuppressCR.Checked Then StrCmd &= ";"
            End If
            MakeLoad_Cmd(StrCmd, txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If
    End Sub

    Private Sub txtLabel_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(sender As System.Object, e As System.EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' A label fails when bTestLabel rejects its uppercase form or wFindLabel reports a
            ' Table above zero for it; failing clears bit &H1 so btnSet refuses.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                iValid = iValid And &HFE&
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &HFE
            Else
                ' The uppercasing in LostFocus raises this handler again, so the stored name ends
                ' up uppercase.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or &H1
            End If
        Else
            ' An empty label counts as valid because btnSet then skips the Lb command.
            iValid = iValid Or &H1
            iChanged = iChanged And &HFE
        End If

    End Sub

    Private Sub txtPgmComment_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_GotFocus(sender As System.Object, e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' Keeps the comment current when it is edited after the label was accepted.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub AddToPrint(ByVal strTxt As String)
        ' Items are joined with a comma and a space, so adding A and then B yields "A, B".
        If txtPrint.TextLength > 0 Then strTxt = ", " & strTxt
        txtPrint.Text &= strTxt
    End Sub

    Private Sub tscboUserVar_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles tscboUserVar.KeyUp
        ' Enter adds whatever is typed in the combo box, even text that is not in its list.
        If e.KeyCode = Keys.Enter Then
            AddToPrint(tscboUserVar.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tscboVariable_KeyUp(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles tscboVariable.KeyUp
        If e.KeyCode = Keys.Enter Then
            ' On LMD_Device 0 or 3, choosing i1, o1 or o2 clears bit 0x4 and shows red. A later
            ' choice of another variable leaves the bit cleared.
            If Doc_Win(iActiveDoc).LMD_Device = 0 Or Doc_Win(iActiveDoc).LMD_Device = 3 Then
                Select Case tscboVariable.Text.ToLower
                    Case "i1", "o1", "o2"
                        iValid = iValid And &HFB&
                        txtPrint.ForeColor = Color.Red
                    Case Else
                        ' Black is restored only while bit &H4 is still set.
                        If (iValid And &H4) <> 0 Then txtPrint.ForeColor = Color.Black
                End Select
            Else
                ' Other devices accept every variable, so the bit and the colour are reset here.
                iValid = iValid Or &H4
                txtPrint.ForeColor = Color.Black
            End If
            AddToPrint(tscboVariable.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub tsmnuBckSpc_Click(sender As System.Object, e As System.EventArgs) Handles tsmnuBckSpc.Click
        ' VB strings treat a backslash as an ordinary character, so this appends a backslash and
        ' then b; the menu handlers below do the same with their own letters.
        txtPrint.Text &= "\b"
    End Sub

    Private Sub tsmnuCtlC_Click(sender As System.Object, e As System.EventArgs) Handles tsmnuCtlC.Click
        txtPrint.Text &= "\c"
    End Sub

    Private Sub tsmnuESC_Click(sender As System.Object, e As System.EventArgs) Handles tsmnuESC.Click
        txtPrint.Text &= "\e"
    End Sub

    Private Sub tsmnuBell_Click(sender As System.Object, e As System.EventArgs) Handles tsmnuBell.Click
        txtPrint.Text &= "\g"
    End Sub

    Private Sub tsmnuLF_Click(sender As System.Object, e As System.EventArgs) Handles tsmnuLF.Click
        txtPrint.Text &= "\n"
    End Sub

    Private Sub tsmnuCR_Click(sender As System.Object, e As System.EventArgs) Handles tsmnuCR.Click
        txtPrint.Text &= "\r"
    End Sub

    Private Sub tsmnuTAB_Click(sender As System.Object, e As System.EventArgs) Handles tsmnuTAB.Click
        txtPrint.Text &= "\t"
    End Sub

    Private Sub tstxtCtlChr_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tstxtCtlChr.KeyPress

        Select Case e.KeyChar
            ' The range is ASCII 64 to 95, meaning the at sign, the uppercase letters and [ \ ] ^
            ' _. Typing A appends ^A, while lowercase a (97) is rejected.
            Case "@"c To "_"c
                txtPrint.Text &= "^" & e.KeyChar
                e.Handled = True
            Case Else
                ' Every key is marked handled, so nothing is typed into the box itself; the menu
                ' stays open after a rejected key.
                e.Handled = True
                Exit Sub
        End Select
        mnuChoices.Hide()
    End Sub

    Private Sub tstxtText_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles tstxtText.KeyPress

        ' Chr(13) is the carriage return sent by Enter. The typed text is appended in double
        ' quotes and comma-separated, as in AddToPrint.
        If e.KeyChar = Chr(13&) Then
            With txtPrint
                If .TextLength > 0 Then .Text &= ", "
                .Text &= """" & tstxtText.Text & """"
            End With
            e.Handled = True

            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tscboUserVar_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tscboUserVar.SelectedIndexChanged
        ' Ignored during Load; afterwards a pick from the list adds the entry just as Enter does.
        If bLoaded Then
            AddToPrint(tscboUserVar.Text)
            mnuChoices.Hide()
        End If
    End Sub

    Private Sub tscboVariable_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tscboVariable.SelectedIndexChanged
        If bLoaded Then
            ' Applies the same device rule as tscboVariable_KeyUp before adding the pick.
            If Doc_Win(iActiveDoc).LMD_Device = 0 Or Doc_Win(iActiveDoc).LMD_Device = 3 Then
                Select Case tscboVariable.Text.ToLower
                    Case "i1", "o1", "o2"
                        iValid = iValid And &HFB&
                        txtPrint.ForeColor = Color.Red
                    Case Else
                        If (iValid And &H4) <> 0 Then txtPrint.ForeColor = Color.Black
                End Select
            Else
                iValid = iValid Or &H4
                txtPrint.ForeColor = Color.Black
            End If
            AddToPrint(tscboVariable.Text)
            mnuChoices.Hide()
        End If
    End Sub

End Class
