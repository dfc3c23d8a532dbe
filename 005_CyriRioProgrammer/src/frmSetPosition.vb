''' <summary>
''' Dialog that sends a position command, and optionally a new label, through MakeLoad_Cmd. Typing
''' in txtLabel checks the label and, when it is accepted, fills PgmUV and sets bit 0 of iChanged.
''' btnSet sends the label command first and then the position command, but only when iValid still
''' holds all six low bits. After sending, or on Cancel, the form disposes itself.
''' </summary>
Public Class frmSetPosition
    Dim iChanged As Integer = 0
    ''' <summary>
    ''' Starts at 63, with bits 0 to 5 all set; only bit 0, label validity, is changed here.
    ''' </summary>
    Dim iValid As Integer = 63
    Dim PgmUV As StartUpModule.USER_VAR


    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim lPos As Long

        ' An empty position is allowed and only skips the position command; any other text must
        ' pass bIsLongNumber.
        If txtPosition.Text.Length > 0 AndAlso Not bIsLongNumber(txtPosition.Text) Then
            txtPosition.Focus()
            Exit Sub
        End If
        ' A rejected label leaves iValid at 62, so the form stays open and nothing is sent.
        If iValid = 63 Then
            If (iChanged And 1) = 1 Then
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            If txtPosition.Text.Length > 0 Then
                ' Text such as "123" becomes "P = 123".
                lPos = txtPosition.Text
                MakeLoad_Cmd("P = " & lPos.ToString, txtComment.Text, True, False)
            End If
            Me.Dispose()
        End If
    End Sub

    Private Sub frmSetPosition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Label fields are enabled only when bPgmming is true for the active document.
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        Me.Show()
        txtPosition.Focus()
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Setting Text raises TextChanged again, so UV_Name is stored in uppercase.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' The label is rejected if it fails bTestLabel or wFindLabel finds it in a table; both
            ' calls always run.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                iValid = iValid And 254
                txtLabel.ForeColor = System.Drawing.Color.Red
                iChanged = iChanged And 254
            Else
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or 1
                txtLabel.ForeColor = System.Drawing.Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            ' An empty label is valid but sends no label command.
            iValid = iValid Or 1
            iChanged = iChanged And 254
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
        ' Keeps the comment that btnSet sends with the label current.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
