''' <summary>
''' Packet Watch: the hex log of every packet sent (txtTx) and received (txtRx), with the count of
''' received packets (lblRxCnt). frmMain writes the logs through this form's default instance,
''' also while it is hidden; closing only hides it, so the log is kept.
''' </summary>
Public Class frmTraffic
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtTx As System.Windows.Forms.TextBox
    Friend WithEvents txtRx As System.Windows.Forms.TextBox
    Friend WithEvents lblRxCnt As System.Windows.Forms.Label

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dim lblTx As New System.Windows.Forms.Label
        Dim lblRx As New System.Windows.Forms.Label
        Me.txtTx = New System.Windows.Forms.TextBox
        Me.txtRx = New System.Windows.Forms.TextBox
        Me.lblRxCnt = New System.Windows.Forms.Label
        Me.SuspendLayout()
        lblTx.Text = "Tx:"
        lblTx.Location = New System.Drawing.Point(8, 8)
        lblTx.AutoSize = True
        Me.txtTx.Multiline = True
        Me.txtTx.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTx.Location = New System.Drawing.Point(8, 28)
        Me.txtTx.Size = New System.Drawing.Size(584, 200)
        lblRx.Text = "Rx:"
        lblRx.Location = New System.Drawing.Point(8, 236)
        lblRx.AutoSize = True
        Me.lblRxCnt.Text = "0"
        Me.lblRxCnt.Location = New System.Drawing.Point(48, 236)
        Me.lblRxCnt.AutoSize = True
        Me.txtRx.Multiline = True
        Me.txtRx.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRx.Location = New System.Drawing.Point(8, 256)
        Me.txtRx.Size = New System.Drawing.Size(584, 200)
        Me.ClientSize = New System.Drawing.Size(600, 464)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {lblTx, Me.txtTx, lblRx, Me.lblRxCnt, Me.txtRx})
        Me.Text = "Packet Watch"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Sub frmTraffic_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = System.Windows.Forms.CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub
End Class
