Option Strict Off
Option Explicit On
Friend Class Form2
	
	
	Private Sub Form2_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		MdiParent = frmMDImain
	End Sub
	
	Private Sub Form2_FormClosing(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
		
		Dim Cancel As Boolean = eventArgs.Cancel
		Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
		' 1 converts to True; cancelling a user close keeps the form and its charts alive for
		' reshowing.
		If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
			Cancel = 1
			Me.Hide()
		End If
		
		eventArgs.Cancel = Cancel
	End Sub
End Class
