''' <summary>
''' Asks for the unlock code that Update Firmware needs before frmUpgrade opens
''' (frmCyriRioProgrammer.mnuUpgrade_Click). The program holds no rule for a valid code, and none is
''' made up here: every code is refused, so this dialog never answers OK and the upgrade stays
''' locked.
''' </summary>
Public Class frmUnlock
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblCode As New Label With {.Text = "Unlock Code:", .AutoSize = True, .Location = New Point(12, 15)}
    Friend WithEvents txtCode As New TextBox With {.Location = New Point(95, 12), .Width = 150}
    Friend WithEvents lblStatus As New Label With {.AutoSize = True, .ForeColor = Color.Red, .Location = New Point(12, 45)}
    Friend WithEvents btnUnlock As New Button With {.Text = "Unlock", .Location = New Point(60, 70)}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Location = New Point(150, 70)}

    Public Sub New()
        Text = "Unlock"
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(260, 105)
        AcceptButton = btnUnlock
        CancelButton = btnCancel
        Controls.AddRange(New Control() {lblCode, txtCode, lblStatus, btnUnlock, btnCancel})
    End Sub

    Private Sub btnUnlock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnlock.Click
        lblStatus.Text = "Invalid Unlock Code!"
        txtCode.SelectAll()
        txtCode.Focus()
    End Sub
End Class
