Imports System.Net
Imports System.Net.Sockets

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region " Program Settings "
    Dim timer1_step As Integer = 0
    Dim boo_val(8) As Boolean
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds 1025 bytes, one more than ucRcvBuf.
    ''' </summary>
    Dim ucRespData(1024) As Byte

    Dim strCaller As String = ""
    Dim blnFinishFormLoad As Boolean = False
    'variables used to command debug pause
    Dim iDbgWait As Short = 0
    Dim host As String = Dns.GetHostName()

#End Region
#Region " Ethernet "
    Dim l_EndPoint As New IPEndPoint(3232243969L, 503)
    ''' <summary>
    ''' Any local address with port 0 lets the system pick the interface and an ephemeral port.
    ''' </summary>
    Dim l_LocalEP As New IPEndPoint(IPAddress.Parse("0.0.0.0"), 0)
    'read
    Dim ucRcvBuf(1023) As Byte
    Private WithEvents csSock As New modEthernet.ClientSocket
#End Region

    Private ToolTip1 As New System.Windows.Forms.ToolTip

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally still runs the base dispose if disposing components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
