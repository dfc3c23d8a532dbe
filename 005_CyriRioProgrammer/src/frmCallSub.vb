''' <summary>
''' Builds the program lines for a call to a label: an optional "Lb" line that defines a new label
''' here, then a "CL" line naming the destination. The two input handlers keep the two low bits of
''' iValid up to date. Bit &amp;H1 means the label box is acceptable, and bit &amp;H2 means the
''' destination is acceptable. Any label edit re-runs the destination check, because the destination
''' must differ from the label. Set writes through MakeLoad_Cmd only when both bits are set.
''' </summary>
Public Class frmCallSub
    Dim iValid As Integer
    Dim iChanged As Integer
    Dim PgmUV As USER_VAR

    Dim BranchUV As USER_VAR
    Private Sub frmBranchTo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillLabel(cboDestinationLbl)

        ' The label and its comment can be edited only while bPgmming is true for the active
        ' document; otherwise the label stays empty and Set writes the CL line alone.
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True

        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False

        End If

        ' Assigned last, so the dialog opens with only the label bit set whatever events earlier
        ' in Load changed; the destination bit then follows what the combo shows.
        iValid = &H1
        cboDestinationLbl_TextChanged(cboDestinationLbl, EventArgs.Empty)
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        ' Both bits must be set. For example, a valid destination with a label that is already in
        ' use gives &H2, so the warning shows and the dialog stays open.
        If iValid = &H3 Then

            ' The label line is written before the call line, so the new label comes first.
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)


            MakeLoad_Cmd("CL " & cboDestinationLbl.Text, txtComment.Text, True, False)

            Dispose()

        Else

            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If

    End Sub

    Private Sub cboDestinationLbl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.LostFocus
        ' Uppercasing text that has lowercase letters changes it, which runs the destination check
        ' again.
        cboDestinationLbl.Text = cboDestinationLbl.Text.ToUpper
    End Sub

    Private Sub cboDestinationLbl_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.TextChanged
        Dim wSearchResult As FNDLBL
        Dim sDestination As String
        With cboDestinationLbl
            ' Validation works on an uppercase copy, so typed lowercase is judged the same as the
            ' text after LostFocus.
            sDestination = .Text.ToUpper

            ' A destination must be a non-empty valid label name and differ from the label being added here.
            If sDestination.Length > 0 AndAlso bTestLabel(sDestination) And sDestination <> txtLabel.Text Then
                ' The Table result picks the case. A result of 0 means the name is not found and
                ' is accepted as a new destination (blue). A result of 3 is accepted (black), and
                ' any other result is rejected (red).
                wSearchResult = wFindLabel(sDestination, True, DummyUV, ANSI_Win(iActiveCom).Device)
                If wSearchResult.Table = 0 Then 'UNDEFINED DESTINATION
                    BranchUV.UV_Name = sDestination
                    BranchUV.UV_Comment = ""
                    BranchUV.UV_Value = CInt(0)
                    iValid = iValid Or &H2

                    iChanged = &H2
                    .ForeColor = Color.Blue

                ElseIf wSearchResult.Table = 3 Then
                    iValid = iValid Or &H2
                    .ForeColor = Color.Black
                Else
                    ' And &H1 clears only the destination bit and keeps the label bit.
                    iValid = iValid And &H1
                    .ForeColor = Color.Red
                End If

            Else
                iValid = iValid And &H1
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
        Dim wFNDLbl As FNDLBL
        If txtLabel.Text.Length > 0 Then
            ' A non-empty label must pass bTestLabel and must not be found in any table, so an
            ' existing name cannot be defined again.
            If bTestLabel(txtLabel.Text.ToUpper) = False Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                ' And &HFE clears only bit &H1: for example, &H3 becomes &H2.
                iValid = iValid And &HFE
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And &HFE
            Else
                ' The name is stored as typed; uppercasing on LostFocus comes back through this
                ' handler and stores it again.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or &H1
                txtLabel.ForeColor = Color.Blue

                iChanged = iChanged Or &H1 'Set the Changed Flag
            End If
        Else
            ' An empty label counts as valid, because Set then skips the Lb line.
            iValid = iValid Or &H1
            iChanged = iChanged And &HFE
        End If
        cboDestinationLbl_TextChanged(cboDestinationLbl, EventArgs.Empty)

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
        ' The label comment is stored as it is typed, so a comment entered after the label still
        ' reaches the Lb line.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel closes the dialog without writing any lines.
        Dispose()
    End Sub
End Class
