' Stand-in for the Winsock ActiveX control (AxMSWinsockLib.AxWinsock, MSWinsockLib types): no
' COM on Mono. It is an invisible control that opens a real TCP connection with .NET sockets.
' Connect is synchronous and throws when the host does not answer; received bytes are polled on
' the UI thread by a Forms timer and raise DataArrival there. Bytes map one to one to characters
' (Latin-1) in SendData and GetData. Dispose closes the socket.
Imports System.ComponentModel
Imports System.Net.Sockets
Imports System.Text

Namespace MSWinsockLib

    Public Enum ProtocolConstants
        sckTCPProtocol = 0
        sckUDPProtocol = 1
    End Enum

End Namespace

Namespace AxMSWinsockLib

    Public Class DMSWinsockControlEvents_DataArrivalEvent
        Public bytesTotal As Integer
        Public Sub New(ByVal bytesTotal As Integer)
            Me.bytesTotal = bytesTotal
        End Sub
    End Class

    Public Class DMSWinsockControlEvents_ErrorEvent
        Public number As Short
        Public description As String
        Public Sub New(ByVal number As Short, ByVal description As String)
            Me.number = number
            Me.description = description
        End Sub
    End Class

    Public Class AxWinsock
        Inherits Control
        Implements ISupportInitialize

        Private Const sckClosed As Short = 0
        Private Const sckConnected As Short = 7
        Private Const sckError As Short = 9
        Private Shared ReadOnly Latin1 As Encoding = Encoding.GetEncoding(28591)

        Private tcpClient As TcpClient
        Private ReadOnly rxBuffer As New List(Of Byte)
        Private WithEvents tmrPoll As New Timer With {.Interval = 20}

        Public Event DataArrival(ByVal sender As Object, ByVal e As DMSWinsockControlEvents_DataArrivalEvent)
        Public Event [Error](ByVal sender As Object, ByVal e As DMSWinsockControlEvents_ErrorEvent)

        Public Property OcxState As AxHost.State
        Public Property Protocol As MSWinsockLib.ProtocolConstants
        Public ReadOnly Property CtlState As Short = sckClosed

        Public Sub New()
            Visible = False
        End Sub

        Public ReadOnly Property BytesReceived As Integer
            Get
                Return rxBuffer.Count
            End Get
        End Property

        Public Sub Connect(Optional ByVal RemoteHost As Object = Nothing, Optional ByVal RemotePort As Object = Nothing)
            Close()
            tcpClient = New TcpClient()
            Try
                tcpClient.Connect(CStr(RemoteHost), CInt(RemotePort))
            Catch
                _CtlState = sckError
                Throw
            End Try
            _CtlState = sckConnected
            tmrPoll.Enabled = True
        End Sub

        ''' <summary>
        ''' Sends a String (one byte a character) or a Byte array as it is.
        ''' </summary>
        Public Sub SendData(ByVal data As Object)
            If _CtlState <> sckConnected Then Throw New InvalidOperationException("Wrong protocol or connection state for the requested transaction or request")
            Dim bytes() As Byte = TryCast(data, Byte())
            If bytes Is Nothing Then bytes = Latin1.GetBytes(CStr(data))
            tcpClient.GetStream().Write(bytes, 0, bytes.Length)
        End Sub

        ''' <summary>
        ''' Hands over every byte received so far as a String, or as a Byte array when data is one.
        ''' </summary>
        Public Sub GetData(ByRef data As Object, Optional ByVal type As Object = Nothing, Optional ByVal maxLen As Object = Nothing)
            Dim bytes() As Byte = rxBuffer.ToArray()
            rxBuffer.Clear()
            If TypeOf data Is Byte() Then data = bytes Else data = Latin1.GetString(bytes)
        End Sub

        Public Sub Close()
            tmrPoll.Enabled = False
            If tcpClient IsNot Nothing Then tcpClient.Close()
            tcpClient = Nothing
            rxBuffer.Clear()
            _CtlState = sckClosed
        End Sub

        Private Sub tmrPoll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrPoll.Tick
            Try
                Dim iCount As Integer = tcpClient.Available
                If iCount = 0 Then Return
                Dim bytes(iCount - 1) As Byte
                iCount = tcpClient.GetStream().Read(bytes, 0, iCount)
                rxBuffer.AddRange(bytes.Take(iCount))
                RaiseEvent DataArrival(Me, New DMSWinsockControlEvents_DataArrivalEvent(rxBuffer.Count))
            Catch ex As Exception When TypeOf ex Is SocketException OrElse TypeOf ex Is IO.IOException OrElse TypeOf ex Is ObjectDisposedException
                Close()
                _CtlState = sckError
                RaiseEvent [Error](Me, New DMSWinsockControlEvents_ErrorEvent(10054, ex.Message))
            End Try
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                Close()
                tmrPoll.Dispose()
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
