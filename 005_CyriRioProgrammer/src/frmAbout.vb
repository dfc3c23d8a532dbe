''' <summary>
''' Help › About: the program's title, version (strVersion) and copyright.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' AutoSize lets the label grow to fit the three lines that Load writes into it.
    ''' </summary>
    Friend WithEvents lblAbout As New Label With {.AutoSize = True, .Location = New Point(15, 15)}
    Friend WithEvents btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(110, 85)}

    Public Sub New()
        Text = "About Motion Control Programmer"
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 120)
        ' Enter presses btnOK, and its DialogResult of OK closes the modal dialog with that
        ' result.
        AcceptButton = btnOK
        Controls.AddRange(New Control() {lblAbout, btnOK})
    End Sub

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblAbout.Text = "Motion Control Programmer" & vbCrLf & "Version " & strVersion & vbCrLf & My.Application.Info.Copyright
    End Sub
End Class
