''' <summary>
''' Collects a branch destination and, optionally, a new label to place before the branch, then
''' emits both as program commands. The TextChanged handlers update iValid as the user types and
''' colour each field: blue for a new name, black for an existing destination label and red for an
''' invalid entry. Set emits the commands and closes the form only when both validity bits are set.
''' Cancel closes the form without output.
''' </summary>
Public Class frmBranchTo
    Dim iValid, iChanged As Integer
    Dim PgmUV As USER_VAR
    Dim BranchUV As USER_VAR
    Private Sub frmBranchTo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        FillLabel(cboDestinationLbl)
        ' The new-label fields are editable only when bPgmming is set for the active document.
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' Bit 0 tracks the new label and bit 1 the destination; both start valid but for an empty
        ' destination, and Set needs the value 3.
        iValid = 3
        If cboDestinationLbl.Text.Length = 0 Then iValid = iValid And 1
    End Sub
    Private Sub btnSet_Click(sender As Object, e As EventArgs) Handles btnSet.Click
        If iValid = 3 Then
            ' The label command is emitted before the branch, so the new label sits ahead of the
            ' branch. PgmUV already holds the name accepted in txtLabel_TextChanged.
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            MakeLoad_Cmd("BR " & cboDestinationLbl.Text, txtComment.Text, True, False)
            Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If
    End Sub
    Private Sub cboDestinationLbl_LostFocus(sender As Object, e As EventArgs) Handles cboDestinationLbl.LostFocus
        cboDestinationLbl.Text = cboDestinationLbl.Text.ToUpper
    End Sub
    Private Sub cboDestinationLbl_TextChanged(sender As Object, e As EventArgs) Handles cboDestinationLbl.TextChanged
        Dim Lbl As FNDLBL
        With cboDestinationLbl
            Dim sLinkLbl As String = .Text.ToUpper
            ' The destination must be non-empty, pass bTestLabel and differ from the new label
            ' text, so a branch cannot target the label being created with it.
            If sLinkLbl.Length > 0 AndAlso bTestLabel(sLinkLbl) And sLinkLbl <> txtLabel.Text Then
                Lbl = wFindLabel(sLinkLbl, True, DummyUV, 1)
                ' Table 0 means no label was found, so the name is accepted as a new destination
                ' and recorded in BranchUV. Table 3 is accepted as an existing label, and any
                ' other table is rejected. And 1 keeps only the new-label bit.
                If Lbl.Table = 0 Then
                    BranchUV.UV_Name = sLinkLbl
                    BranchUV.UV_Comment = ""
                    BranchUV.UV_Value = 0
                    iValid = iValid Or 2
                    iChanged = 2
                    .ForeColor = Color.Blue
                ElseIf Lbl.Table = 3 Then
                    iValid = iValid Or 2
                    .ForeColor = Color.Black
                Else
                    iValid = iValid And 1
                    .ForeColor = Color.Red
                End If
            Else
                iValid = iValid And 1
                .ForeColor = Color.Red
            End If
        End With
    End Sub
    Private Sub txtLabel_GotFocus(sender As Object, e As EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            ' Selecting all the text on focus lets typing replace the old value.
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtLabel_LostFocus(sender As Object, e As EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub
    Private Sub txtLabel_TextChanged(sender As Object, e As EventArgs) Handles txtLabel.TextChanged

        If txtLabel.Text.Length > 0 Then
            ' A new label is rejected if it fails bTestLabel or is found in any table, so it
            ' cannot duplicate an existing name. And 254 clears only bit 0; for example, iValid 3
            ' becomes 2.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                iValid = iValid And 254
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And 254
            Else
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            ' An empty label is valid because Set then emits no label command.
            iValid = iValid Or 1
            iChanged = iChanged And 254
        End If
    End Sub
    Private Sub txtPgmComment_GotFocus(sender As Object, e As EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtComment_GotFocus(sender As Object, e As EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtPgmComment_TextChanged(sender As Object, e As EventArgs) Handles txtPgmComment.TextChanged
        ' Keeps the pending label's comment current even when it is edited after the name.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Dispose()
    End Sub
End Class
