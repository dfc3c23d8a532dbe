''' <summary>
''' The program's message box, shown by MDMsgBox and frmFind: strMessage under the title strTitle,
''' with the buttons that iMsgBoxStyle asks for (these module fields are set before it is shown).
''' The button pressed is the DialogResult, whose numbers are those of MsgBoxResult.
''' </summary>
Public Class frmMDMsgBox
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMessage As New Label With {.AutoSize = True, .MaximumSize = New Size(460, 0), .Location = New Point(15, 15)}
    Friend WithEvents flpButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 38, .FlowDirection = FlowDirection.RightToLeft}

    Public Sub New()
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(lblMessage)
        Controls.Add(flpButtons)
    End Sub

    Public Shadows Function ShowDialog(ByVal owner As IWin32Window) As DialogResult
        Dim Results() As DialogResult
        Select Case iMsgBoxStyle And 7
            Case MsgBoxStyle.OkCancel
                Results = {DialogResult.OK, DialogResult.Cancel}
            Case MsgBoxStyle.AbortRetryIgnore
                Results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            Case MsgBoxStyle.YesNoCancel
                Results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
            Case MsgBoxStyle.YesNo
                Results = {DialogResult.Yes, DialogResult.No}
            Case MsgBoxStyle.RetryCancel
                Results = {DialogResult.Retry, DialogResult.Cancel}
            Case Else
                Results = {DialogResult.OK}
        End Select
        Text = strTitle
        lblMessage.Text = strMessage
        flpButtons.Controls.Clear()
        ' Right to left, so the last button is added first.
        For i As Integer = Results.Length - 1 To 0 Step -1
            flpButtons.Controls.Add(New Button With {.Text = Results(i).ToString, .DialogResult = Results(i), .TabIndex = i})
        Next
        AcceptButton = CType(flpButtons.Controls(Results.Length - 1), IButtonControl)
        CancelButton = CType(flpButtons.Controls(0), IButtonControl)
        ActiveControl = flpButtons.Controls(Results.Length - 1)
        ClientSize = New Size(Math.Max(lblMessage.Right, Results.Length * 81) + 15, lblMessage.Bottom + 15 + flpButtons.Height)
        Return MyBase.ShowDialog(owner)
    End Function
End Class
