' The example of the CommPort library: a form that hosts a SerComm, opens the port given on its
' command line at the given settings, shows what arrives and sends what is typed.
' Usage: mono SerCommExample.exe [n] [settings]   (port "Com" & n, default 1; settings default "9600,n,8,1")
Public Class frmExample
    Inherits Form

    Public WithEvents scTerm As New CommPort.SerComm

    Public Shared Sub Main(ByVal args() As String)
        Application.Run(New frmExample(If(args.Length > 0, CInt(args(0)), 1), If(args.Length > 1, args(1), "9600,n,8,1")))
    End Sub

    Public Sub New(ByVal iPort As Integer, ByVal strSettings As String)
        Text = "SerComm example - Com" & iPort & " " & strSettings
        ClientSize = New Size(640, 400)
        scTerm.TerminalVisible = True
        scTerm.Dock = DockStyle.Fill
        Controls.Add(scTerm)
        scTerm.CommPort = iPort
        scTerm.Settings = strSettings
        scTerm.PortOpen = True
    End Sub

    Private Sub scTerm_OnComm(ByVal iEvent As Integer, ByVal iEventType As Integer) Handles scTerm.OnComm
        If iEvent = CommPort.SerComm.DATA_RECEIVED Then
            Dim bytIn() As Byte = scTerm.Input
            scTerm.Disp = bytIn
        ElseIf iEvent = CommPort.SerComm.COMM_ERROR Then
            ' the port did not open (or close): said on the screen, where typing would show
            scTerm.Disp = System.Text.Encoding.ASCII.GetBytes("COMM_ERROR " & iEventType & " (Com" & scTerm.CommPort & ")" & vbCrLf)
        End If
    End Sub

    Private Sub scTerm_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles scTerm.KeyPress
        If scTerm.PortOpen Then scTerm.Output = e.KeyChar
    End Sub

End Class
