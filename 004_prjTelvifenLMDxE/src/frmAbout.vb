''' <summary>
''' About box: product, version and copyright, as My.Application.Info gives them.
''' </summary>
Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblInfo As System.Windows.Forms.Label
    Friend WithEvents cmdOK As System.Windows.Forms.Button

    Public Sub New()
        Me.lblInfo = New System.Windows.Forms.Label
        Me.cmdOK = New System.Windows.Forms.Button
        ' Layout is suspended while the controls are placed and added, and ResumeLayout(False)
        ' resumes it without forcing an immediate layout pass.
        Me.SuspendLayout()
        Me.lblInfo.Location = New System.Drawing.Point(12, 12)
        Me.lblInfo.Size = New System.Drawing.Size(296, 70)
        Me.cmdOK.Text = "OK"
        ' In a form shown with ShowDialog, clicking OK sets the form's DialogResult and closes it,
        ' and AcceptButton below makes Enter do the same.
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(233, 88)
        Me.ClientSize = New System.Drawing.Size(320, 122)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.cmdOK)
        Me.AcceptButton = Me.cmdOK
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
    End Sub

    Private Sub frmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        With My.Application.Info
            Me.Text = "About " & .Title
            ' The text is filled on Load from the assembly's attributes, one per line, with
            ' Version giving all four of its parts.
            lblInfo.Text = .ProductName & vbCrLf & "Version " & .Version.ToString & vbCrLf & .Copyright
        End With
    End Sub
End Class
