Public Class frmInpTrip
    Private iValid, iChanged As Integer
    Private PgmUV, TripUV As USER_VAR

    Private Sub frmInpTrip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillLabel(cboDestinationLbl)

        'Fill in Input Combo Box
        With cboInput.Items
            .Clear()
            ' I1 is listed only when LMD_Device is neither 0 nor 3.
            If ((Doc_Win(iActiveDoc).LMD_Device <> 0) And (Doc_Win(iActiveDoc).LMD_Device <> (3))) Then .Add("I1")
            .Add("I2")
            .Add("I3")
            .Add("I4")
        End With
        cboInput.SelectedIndex = 0

        If bPgmming(iActiveDoc) = True Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If

        ' Both bits start set but for an empty destination, so the form counts as valid until a
        ' TextChanged handler clears a bit.
        iValid = 3 'iValid is a one byte vector.  A bit is set for each component that is valid
        ' bit 0 = label valid,  bit 1 = Destination Label Valid 
        If cboDestinationLbl.Text.Length = 0 Then iValid = iValid And 1

        cboInput.SelectedIndex = 0
    End Sub
    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            'select the contents of the textbox so that first keystroke will write over it
            .SelectionStart = 0
            .SelectionLength = (.Text.Length)
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus

        ' Upper-casing fires TextChanged again, so the label is revalidated and PgmUV.UV_Name is
        ' stored in upper case.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        Dim FNDL As FNDLBL, sName As String

        If txtLabel.Text.Length > 0 Then 'text field changed, validate the label
            ' The upper-cased text is rejected if bTestLabel fails or wFindLabel reports a nonzero
            ' Table.
            If ((Not bTestLabel(txtLabel.Text.ToUpper)) Or (wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0)) Then
                iValid = iValid And &HFE
                txtLabel.ForeColor = Drawing.Color.Red
                iChanged = iChanged And &HFE
            Else
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or 1

                txtLabel.ForeColor = Drawing.Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            ' An empty label is allowed because the program label is optional; Set then writes no
            ' Lb command.
            iValid = iValid Or 1
            iChanged = iChanged And &HFE
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            'select the contents of the textbox so that first keystroke will write over it
            .SelectionStart = 0
            .SelectionLength = (.Text.Length)
        End With
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            'select the contents of the textbox so that first keystroke will write over it
            .SelectionStart = 0
            .SelectionLength = (.Text.Length)
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' This comment goes out with the Lb command, not the Ti command.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub cboDestinationLbl_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.LostFocus
        cboDestinationLbl.Text = cboDestinationLbl.Text.ToUpper
    End Sub

    Private Sub cboDestinationLbl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDestinationLbl.TextChanged
        With cboDestinationLbl
            Dim FNDL As FNDLBL, sString As String
            sString = .Text.ToUpper
            ' A destination equal to the label typed above is rejected.
            If sString.Length > 0 AndAlso bTestLabel(sString) And (sString <> txtLabel.Text) Then 'text field changed, validate the label
                FNDL = wFindLabel(sString, True, DummyUV, ANSI_Win(iActiveCom).Device)
                If (FNDL.Table = 0) Then
                    TripUV.UV_Name = sString
                    TripUV.UV_Comment = ""
                    TripUV.UV_Value = 0
                    iValid = iValid Or 2
                    iChanged = 2
                    .ForeColor = Drawing.Color.Blue
                ElseIf (FNDL.Table = 3) Then 'This means the Destination Label is the next one..OK to progress
                    iValid = iValid Or 2
                    .ForeColor = Drawing.Color.Black
                Else
                    ' Clears only the destination bit and keeps the label bit.
                    iValid = iValid And 1
                    .ForeColor = Drawing.Color.Red
                End If
            Else
                iValid = iValid And 1
                .ForeColor = Drawing.Color.Red
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim sCmd As String
        ' Set works only when both bits are set; any red field leaves iValid below 3 and shows the
        ' message instead.
        If iValid = 3 Then  'Everything Is OK


            If txtLabel.Text.Length > 0 Then
                ' The Lb command is written before the Ti command, so the label comes first in the
                ' program.
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If

            ' The input number comes from the item's name ("I2" gives "Ti = 2, "), as devices 0
            ' and 3 list no I1.
            sCmd = "Ti = " & Mid(cboInput.Text, 2) & ", " & cboDestinationLbl.Text
            MakeLoad_Cmd(sCmd, txtComment.Text, True, False)

            ' The form is disposed after writing, so it is not reused.
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", vbExclamation, "Global IO Settings")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
