' Drives the main form's startup, shutdown and manual send/connect actions. On load, command-line
' switches decide which tabs and factory-only controls appear, and the saved remote address, port
' and TFTP settings are restored. Load then binds the shared socket csSock to the first local
' address in addys. cmdSend1_Click packs the manual header and PDU text boxes into ucSndBuf and
' passes it to send_socket, which sends over TCP when connected or as a UDP datagram, then logs
' the bytes in hex to frmTraffic. cmdConnect_Click rebinds to the l_LocalEP that load sets, so
' load must run first; on close the settings are saved back.
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports prjTelvifenLMDxE.modEthernet
Imports prjTelvifenLMDxE.modVMCcomServer
Imports prjTelvifenLMDxE.modEIP

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the session's address, port and TFTP path and file so frmMain_Load can restore them on
    ''' the next start. It then stops the delay timer, pumps pending messages once and ends the
    ''' whole process with End.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        With My.Settings
            .IP_ADDRESS = cboIPAddy.Text
            .REMOTE_PORT = txtPortNo.Text
            .TFTPD_PATH = strTftpd_path
            .TFTPD_FILENAME = strTftpd_file
            .Save()
        End With
        tDelay.Enabled = False
        iTimed_Out = -1
        Application.DoEvents()
        End
    End Sub

    Private Sub frmMain_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        MsgBox("Be sure that any firewall/antivirus security utilities on the local machine" & Chr(13) & Chr(10) & _
               "allow for exceptions for this executable to ports: 69, 502, 503 and 504.", MsgBoxStyle.Information, "Help")
    End Sub

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim shi As Short = 0

        Try
            strInstDir = CurDir()
            CmdLine = Command()
            ' The whole command line is compared, so "-f" or "-P" must be the only argument. "-f"
            ' sets both the factory flag and the flag that adds tabPNIO, while "-P" sets only the
            ' latter.
            If CmdLine = "-f" Then
                fraMAC.Width = 589
                blnFACTORY = True
                blnPROFIenb = True
            End If
            If CmdLine = "-P" Then blnPROFIenb = True

            ' Tabs are rebuilt in a fixed order, and optional ones are only appended after tabEIP,
            ' so the indexes of the first five tabs stay the same whatever the flags are.
            tabMain.TabPages.Clear()

            tabMain.TabPages.Add(tabManMDbus)
            tabMain.TabPages.Add(tabSEM)
            tabMain.TabPages.Add(tabMODBUS)
            tabMain.TabPages.Add(tabConfig)
            tabMain.TabPages.Add(tabEIP)
            If blnPROFIenb Then
                tabMain.TabPages.Add(tabPNIO)
                ' The first list gets 38 entries, Register 1 to 38 (shi + 1). The second gets 34
                ' entries, Register 39 to 72 (shi + 39), so together they number 72 registers
                ' without overlap.
                For shi = 0 To 37
                    cboPNoutReg.Items.Add("Register " & (shi + 1).ToString)
                Next shi
                cboPNoutReg.SelectedIndex = 0
                For shi = 0 To 33
                    cboPNoutReg2.Items.Add("Register " & (shi + 39).ToString)
                Next shi
                cboPNoutReg2.SelectedIndex = 0
            End If

            If blnFACTORY Then
                tabMain.TabPages.Add(tabDevTest)
                cmdReadBaud.Visible = True
                cmdBaud19.Visible = True
                cmdBaud11.Visible = True
                cmdBaud96.Visible = True
                cmdBaud512.Visible = True
                UpgradeMCodeFirmwareToolStripMenuItem.Visible = True
            End If

            tabMain.SelectedIndex = TABCFG_IDX

            lblPNIOdn.Visible = False
            txtPNIOdn.Visible = False
            cmdProfiDn.Visible = False


            ' A saved address that does not parse, such as an empty setting, falls back to a fixed
            ' default so netRemoteIP is always set.
            Try
                netRemoteIP = Net.IPAddress.Parse(My.Settings.IP_ADDRESS)
            Catch
                netRemoteIP = Net.IPAddress.Parse("192.168.33.1")
            End Try
            netRemotePort = My.Settings.REMOTE_PORT 'Read last used remote port from persisted app settings


            strTftpd_path = My.Settings.TFTPD_PATH
            strTftpd_file = My.Settings.TFTPD_FILENAME
            ' An empty saved path falls back to the current directory, which is the same value
            ' held in strInstDir.
            If strTftpd_path = "" Then strTftpd_path = CurDir()

            cboIPAddy.Items.Add(My.Settings.IP_ADDRESS)
            cboIPAddy.SelectedIndex = 0
            txtPortNo.Text = My.Settings.REMOTE_PORT 'Put last used remote port from persisted app settings into GUI field
            ' The up-down control is synced only for ports 502 and 503; any other port leaves it
            ' unchanged.
            If txtPortNo.Text = "502" Or txtPortNo.Text = "503" Then
                nupdnPort.Value = txtPortNo.Text
            End If

            ' Bind socket to a local machine network interface. Don't care about the port no.
            Try
                ' addys(0) is read right after this call, so it must leave at least one address in
                ' addys. If it does not, the index throws and the Catch below reports it. Port 0
                ' lets the system pick any free local port.
                cmdRefNICs_Click(sender, e)
                Dim netLocalEndPoint As Net.IPEndPoint = New Net.IPEndPoint(addys(0), 0) ' bind to the first element in addys array
                l_LocalEP = netLocalEndPoint
                l_LocEPxfer = l_LocalEP ' the TFTP server sends its data from this address
                csSock.Bind(l_LocalEP)
            Catch exNetSock As System.Exception
                Dim strAddy As String = ""
                ' Guards the message text so an empty or missing addys does not throw a second
                ' time inside the Catch.
                If addys IsNot Nothing AndAlso addys.Length > 0 Then strAddy = addys(0).ToString
                MsgBox(exNetSock.ToString & vbCrLf & "addys(0) = " & strAddy & vbCrLf, MsgBoxStyle.Critical, "NIC Bind Error")
            End Try

            cboApp.Items.Add("MODBUS/TCP")
            cboApp.Items.Add("EtherNet/IP")

            cboIOtest.Items.Add("On")
            cboIOtest.Items.Add("Off")

            SetAssyObjCombos()

            csSock.SynchronizingObject = Me

            ToolTip1.AutoPopDelay = 5000
            ToolTip1.InitialDelay = 10
            ToolTip1.ReshowDelay = 10
            ToolTip1.ShowAlways = True

            LoadToolTip()
        Catch ex As System.Exception
            MsgBox(ex.ToString)
        End Try

        ' Set even after an error, because the outer Catch only shows a message and does not leave
        ' the sub early.
        blnFinishFormLoad = True
    End Sub

    Private Sub cmdSend1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSend1.Click
        Dim txBuf_PDUcnt As Short
        Dim shpkt As Integer

        Try
            ' ReDim without Preserve gives a fresh 25-byte zeroed buffer, indexes 0 to 24, so no
            ' byte from an earlier send survives.
            ReDim ucSndBuf(24) 'Flush the send buffer

            ' Setup MBAP header values
            ucSndBuf(1) = Val(txtMBAP0.Text) And &HFF
            ' Each 16-bit header field is split big-endian, with the high byte at the even index
            ' and the low byte at the odd one. For example, 300 (&H12C) gives ucSndBuf(0) = &H01
            ' and ucSndBuf(1) = &H2C.
            ucSndBuf(0) = (Val(txtMBAP0.Text) >> 8) And &HFF
            ucSndBuf(3) = Val(txtMBAP1.Text) And &HFF
            ucSndBuf(2) = (Val(txtMBAP1.Text) >> 8) And &HFF
            ucSndBuf(5) = Val(txtMBAP2.Text) And &HFF
            ucSndBuf(4) = (Val(txtMBAP2.Text) >> 8) And &HFF
            ' The third header field is both sent and used as a count of the bytes after it. Bytes
            ' 6 to 16 are filled only while the count exceeds their position, so a count of 3
            ' fills indexes 6, 7 and 8.
            txBuf_PDUcnt = Val(txtMBAP2.Text)
            If txBuf_PDUcnt > 0 Then ucSndBuf(6) = Val(txtMBAP3.Text)

            'copy values from PDU fields into ucSndBuf
            If txBuf_PDUcnt > 1 Then ucSndBuf(7) = Val(txtPDU_00.Text)
            If txBuf_PDUcnt > 2 Then ucSndBuf(8) = Val(txtPDU_01.Text)
            If txBuf_PDUcnt > 3 Then ucSndBuf(9) = Val(txtPDU_02.Text)
            If txBuf_PDUcnt > 4 Then ucSndBuf(10) = Val(txtPDU_03.Text)
            If txBuf_PDUcnt > 5 Then ucSndBuf(11) = Val(txtPDU_04.Text)
            If txBuf_PDUcnt > 6 Then ucSndBuf(12) = Val(txtPDU_05.Text)
            If txBuf_PDUcnt > 7 Then ucSndBuf(13) = Val(txtPDU_06.Text)
            If txBuf_PDUcnt > 8 Then ucSndBuf(14) = Val(txtPDU_07.Text)
            If txBuf_PDUcnt > 9 Then ucSndBuf(15) = Val(txtPDU_08.Text)
            If txBuf_PDUcnt > 10 Then ucSndBuf(16) = Val(txtPDU_09.Text)

            ' Trims the buffer to upper bound count + 5, so it holds six header bytes plus count
            ' bytes. A count of 3 leaves 9 bytes. A count above 11 keeps zero padding past index
            ' 16, and a count of 0 leaves only the header.
            ReDim Preserve ucSndBuf(txBuf_PDUcnt + 5)
            ' send_socket returns -1 after a successful send and 0 on failure, so only 0 is
            ' treated as an error here.
            shpkt = send_socket(ucSndBuf, 1)
            dblBeginTime = Timer
            If shpkt = 0 Then
                MsgBox("Send Socket Error", MsgBoxStyle.Critical, "Error")
            End If

        Catch ex As System.Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends buf over TCP when that mode is selected and csSock reports connected, or as a UDP
    ''' datagram to the address and port currently typed in the form. display = 1 allows error
    ''' message boxes. The result stays at its initial -1 unless a failure path sets it to 0.
    ''' </summary>
    Private Function send_socket(ByVal buf() As Byte, ByVal display As Integer) As Integer
        Dim remoteIP As Net.IPAddress = Nothing
        Dim remotePort As Integer = 503
        Dim i As Integer
        Dim shTx As Short
        send_socket = -1 ' init return code to failed transmission condition

        If radProtoTCP.Checked Or radProtoUDP.Checked Then
            Try
                If radProtoTCP.Checked Then ' Connection oriented sends
                    If csSock.IsConnected Then
                        csSock.Send(buf)
                    Else ' not connected
                        send_socket = 0
                        If display = 1 Then MsgBox("Connected lost or not established", MsgBoxStyle.Critical, "Error")
                        Exit Function
                    End If
                Else ' Connectionless sends
                    ' UDP sends read the address and port from the GUI on every call rather than
                    ' from netRemoteIP. Text that does not parse throws, and the Catch turns that
                    ' into a return of 0.
                    remoteIP = Net.IPAddress.Parse(cboIPAddy.Text)
                    remotePort = txtPortNo.Text
                    Dim remoteEndPoint As Net.IPEndPoint = New Net.IPEndPoint(remoteIP, remotePort)
                    csSock.Connectionless_send(remoteEndPoint, buf)
                End If

                ' Logging runs only after a send that did not throw. Each byte is written as
                ' two-digit hex followed by a colon after a running packet count, so bytes 0, 1
                ' and &H2C as the fifth packet give "5)- 00:01:2C:".
                shTx = buf.Length
                lngTxPktCnt = lngTxPktCnt + 1
                frmTraffic.txtTx.Text = frmTraffic.txtTx.Text & lngTxPktCnt.ToString & ")- "
                For i = 0 To shTx - 1
                    frmTraffic.txtTx.Text = frmTraffic.txtTx.Text & Hex(buf(i)).ToString.PadLeft(2, "0") & ":"
                Next
                frmTraffic.txtTx.Text = frmTraffic.txtTx.Text & vbCrLf & vbCrLf

            Catch ex As System.Exception
                send_socket = 0
            End Try
        Else ' Not in udp or tcp select state
            send_socket = 0
            If display = 1 Then MsgBox("No Connected Established", MsgBoxStyle.Critical, "Error")
        End If

    End Function

    ''' <summary>
    ''' Rewrites a leading "0x" in the four header boxes and ten PDU boxes to VB's "&amp;H" prefix,
    ''' because Val("0x10") stops at the x and returns 0 while Val("&amp;H10") returns 16. Mid
    ''' replaces the two characters in place, so the text length does not change, and the caret is
    ''' moved to position 3.
    ''' </summary>
    Private Sub ConvertManualData()

        If Microsoft.VisualBasic.Left(txtMBAP0.Text, 2) = "0x" Then
            With txtMBAP0
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtMBAP1.Text, 2) = "0x" Then
            With txtMBAP1
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtMBAP2.Text, 2) = "0x" Then
            With txtMBAP2
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtMBAP3.Text, 2) = "0x" Then
            With txtMBAP3
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If

        If Microsoft.VisualBasic.Left(txtPDU_00.Text, 2) = "0x" Then
            With txtPDU_00
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtPDU_01.Text, 2) = "0x" Then
            With txtPDU_01
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtPDU_02.Text, 2) = "0x" Then
            With txtPDU_02
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtPDU_03.Text, 2) = "0x" Then
            With txtPDU_03
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtPDU_04.Text, 2) = "0x" Then
            With txtPDU_04
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtPDU_05.Text, 2) = "0x" Then
            With txtPDU_05
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtPDU_06.Text, 2) = "0x" Then
            With txtPDU_06
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtPDU_07.Text, 2) = "0x" Then
            With txtPDU_07
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtPDU_08.Text, 2) = "0x" Then
            With txtPDU_08
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If
        If Microsoft.VisualBasic.Left(txtPDU_09.Text, 2) = "0x" Then
            With txtPDU_09
                Mid(.Text, 1, 2) = "&H"
                .SelectionStart = 3
            End With
        End If

    End Sub

    ''' <summary>
    ''' The button caption serves as the connection state: "Connect" starts a TCP connection and any
    ''' other caption disconnects. The caption is switched before connecting, so a failure in the
    ''' Catch still calls ProcConnected with False whenever csSock is not connected.
    ''' </summary>
    Private Sub cmdConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConnect.Click

        Try
            If cmdConnect.Text = "Connect" Then
                'check to see if in UDP mode, if so report error.
                If radProtoUDP.Checked Then
                    MsgBox("UDP datagrams are connectionless.", MsgBoxStyle.Exclamation, "UDP Protocol")
                Else

                    cmdUDP_Brdcst.Enabled = False
                    cmdConnect.Text = "Disconnect"
                    cmdConnect.ForeColor = Color.LawnGreen

                    netRemoteIP = Net.IPAddress.Parse(cboIPAddy.Text)
                    netRemotePort = txtPortNo.Text
                    Dim netRemoteEP As Net.IPEndPoint = New Net.IPEndPoint(netRemoteIP, netRemotePort)
                    l_EndPoint = netRemoteEP

                    txtConnectBox.Text = "Trying to connect. Please wait."
                    ' Pumps messages so the wait text is painted before the bind and connect calls
                    ' run.
                    Application.DoEvents()

                    ' Binds again to the local endpoint chosen at load, so a connect made after a
                    ' disconnect uses the same interface.
                    csSock.Bind(l_LocalEP)
                    csSock.Connect(l_EndPoint)
                End If
            Else
                cmdConnect.Text = "Connect"
                cmdConnect.ForeColor = Color.Black
                csSock.Disconnect()
                txtConnectBox.Text = ""
                cmdUDP_Brdcst.Enabled = True

            End If
        Catch ex As System.Exception
            If Not csSock.IsConnected Then ProcConnected(False, Nothing)
            MsgBox(ex.ToString)
        End Try

    End Sub

End Class
