''' <summary>
''' Dialog that collects an optional label and a local user variable with a starting value and
''' comments, checks each name as it is typed, and on Set sends "LB" and "va" commands through
''' MakeLoad_Cmd before closing. iValid holds two flags: bit 0 for the label and bit 1 for the
''' variable. Each name's TextChanged handler clears or sets only its own bit, and Set goes ahead
''' only when both bits are set.
''' </summary>
Public Class frmLocalUserVar
    ' Bit 0 = Label. Bit1 = UserVar Should be 3 to accpt Label/UserVar
    Dim iValid As Integer
    Dim iChanged As Integer


    Private Sub frmLocalUserVar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtLabel.Text = ""
        txtUsrVar.Text = ""
        txtValue.Text = "0"
        txtComment.Text = ""
        txtPgmComment.Text = ""
        ' The label and program comment can be edited only when the active document is in
        ' programming mode.
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' This is set after the text resets above, so any bits cleared by TextChanged handlers
        ' those resets raise are restored.
        iValid = 3
        iChanged = 0
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With Me.txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        ' A label is rejected if its uppercased syntax fails bTestLabel or wFindLabel finds it in
        ' a table (Table > 0).
        If Not bTestLabel(Me.txtLabel.Text.ToUpper) Or (wFindLabel(Me.txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0) Then
            ' Clears only the label bit and keeps the variable bit, e.g. 3 And 2 = 2.
            iValid = iValid And 2
            ' Invalidate
            Me.txtLabel.ForeColor = Color.Red
        Else
            iValid = iValid Or 1
            Me.txtLabel.ForeColor = Color.Black
        End If
    End Sub

    Private Sub txtUsrVar_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsrVar.GotFocus
        With Me.txtUsrVar
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtUsrVar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtUsrVar.LostFocus
        txtUsrVar.Text = txtUsrVar.Text.ToUpper
    End Sub

    Private Sub txtUsrVar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUsrVar.TextChanged
        Dim iRet As Integer
        Dim bBadVar As Boolean
        With Me.txtUsrVar
            iRet = wFindLabel(.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table
            If iRet > 0 Then
                bBadVar = True
            Else
                bBadVar = Not bTestLabel(.Text.ToUpper)
            End If
            If bBadVar Then
                .ForeColor = Color.Red
                ' Clears only the variable bit, e.g. 3 And 1 = 1, so Set is refused.
                iValid = iValid And 1
            Else
                .ForeColor = Color.Black
                iValid = iValid Or 2
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim s As String = ""
        If iValid = 3 Then
            If txtLabel.Text.Length > 0 Then
                s = "LB " & txtLabel.Text
                MakeLoad_Cmd(s, txtPgmComment.Text, True, False)
            End If
            If txtUsrVar.Text.Length > 0 Then
                ' The name syntax is tested again here before the command is built.
                If bTestLabel(txtUsrVar.Text.ToUpper) Then
                    s = "va " & txtUsrVar.Text
                    ' The value is added only when it is numeric, e.g. name CNT with value 5
                    ' builds "va CNT = 5". Otherwise the command declares the variable with no
                    ' value.
                    If IsNumeric(txtValue.Text) Then
                        s &= " = " & txtValue.Text
                    End If
                    MakeLoad_Cmd(s, txtComment.Text, True, False)
                End If
            End If
            ' The form closes only after a valid submission; on invalid input it stays open behind
            ' the message.
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Local User Variables")
        End If
    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        With Me.txtValue
            ' Only the text colour changes here; a non-numeric value does not touch iValid and is
            ' simply left out of the command.
            If IsNumeric(.Text) Then
                .ForeColor = Color.Black
            Else
                .ForeColor = Color.Red

            End If
        End With
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

End Class
