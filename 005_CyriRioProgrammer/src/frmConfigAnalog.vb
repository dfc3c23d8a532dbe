' Edits a working copy of the analog IO port record held in GlobalI5, using the type,
' active-range, comment and optional label controls. Each control's change handler writes into
' LocalIO or PgmUV and colours the control blue when it differs from GlobalI5. The Set button
' copies LocalIO back to GlobalI5 and emits an optional label command and then the IS command
' through MakeLoad_Cmd. iValid is a bit mask, and Set proceeds only when it equals 3.
Option Explicit On
Public Class frmConfigAnalog
    Private LocalIO As IO_PORT

    ''' <summary>
    ''' Bit 2 is cleared by a rejected label and set again by an accepted or empty one; no handler
    ''' here clears bit 1.
    ''' </summary>
    Private iValid As Integer
    Private iLine As Integer
    Private PgmUV As USER_VAR

    Private Sub frmConfigAnalog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalIO = GlobalI5
        ' Setting the index raises cboType_SelectedIndexChanged, which fills cboActive's items, so
        ' the next line has a list to select from.
        cboType.SelectedIndex = LocalIO.IO_Type - &H9
        cboActive.SelectedIndex = LocalIO.IO_Active
        txtComment.Text = LocalIO.IO_Comment
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' Starts the form in the accepted state, so Set works without any edits.
        iValid = 3
    End Sub
    Private Sub FillActive(ByVal iType As Integer)
        With cboActive.Items
            .Clear()
            ' Type index 0 offers the two voltage ranges, and any other index offers the two
            ' current ranges.
            If iType = 0 Then
                .Add("5 Volts")
                .Add("10 Volts")
            Else : .Add("0-20 mA")
                .Add("4-20 mA")
            End If
        End With
    End Sub
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        If iValid = 3 Then
            ' updates label and implements changes
            If txtLabel.Text.Length > 0 Then MakeLoad_Cmd(("Lb " + PgmUV.UV_Name), (PgmUV.UV_Comment), True, False) ' place comment after label if present and not null
            GlobalI5 = LocalIO
            ' For example, type 10 and active 1 produce "IS = 5, 10, 1".
            MakeLoad_Cmd(("IS = 5, " + LocalIO.IO_Type.ToString + ", " + LocalIO.IO_Active.ToString), LocalIO.IO_Comment, True, False)
            cboType.ForeColor = Color.Black
            cboActive.ForeColor = Color.Black
            ' Disposing closes the form, so changes are committed only through this path.
            Me.Dispose()
        Else : MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        LocalIO.IO_Comment = txtComment.Text
    End Sub

    Private Sub cboActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActive.SelectedIndexChanged
        LocalIO.IO_Active = cboActive.SelectedIndex
        ' Black means the value matches the stored setting; blue marks a pending change.
        If LocalIO.IO_Active = GlobalI5.IO_Active Then
            cboActive.ForeColor = Color.Black
        Else
            cboActive.ForeColor = Color.Blue
        End If
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Changing the text raises TextChanged again, so PgmUV.UV_Name is stored in upper case.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub
    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then 'make sure there is no whitespace in between
            ' A label is rejected when bTestLabel fails or wFindLabel reports a table above 0 for
            ' it.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                ' And 1 keeps only bit 1, so iValid becomes 1 and Set is blocked.
                iValid = iValid And 1 'invalid
                txtLabel.ForeColor = Color.Red
            Else
                iValid = iValid Or 2
                txtLabel.ForeColor = Color.Blue
                PgmUV.UV_Name = txtLabel.Text
                ' Each accepted label edit takes the program comment from txtPgmComment.
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
            End If
        Else : iValid = iValid Or 2 'valid
        End If
    End Sub


    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub cboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        ' Combo index maps to the stored type by adding &H9; for example, index 1 gives type 10.
        LocalIO.IO_Type = cboType.SelectedIndex + &H9
        FillActive(cboType.SelectedIndex)
        ' The active index carries over unchanged, so index 1 changes from "10 Volts" to "4-20 mA"
        ' when the type switches from voltage to current.
        cboActive.SelectedIndex = LocalIO.IO_Active
        txtComment.Text = LocalIO.IO_Comment
        cboActive.Refresh()
        If LocalIO.IO_Type = GlobalI5.IO_Type Then
            cboType.ForeColor = Color.Black
        Else
            cboType.ForeColor = Color.Blue
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

End Class
