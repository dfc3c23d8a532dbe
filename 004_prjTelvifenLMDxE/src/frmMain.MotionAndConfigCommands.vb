' Handles the main form's buttons and menu items that build and send device commands, plus the
' checks and dialogs around them. The motion read and write handlers take a parameter code from
' the last two characters of the clicked control's Tag and turn it into a register byte. They pass
' that byte, the MODBUS function code (3 to read, 16 to write) and any value to SetMBpacket, then
' call cmdSend1_Click, so the packet is always set before the send. The configuration handlers for
' MAC, IP, subnet mask and baud fill fixed-layout byte arrays from text boxes and hand them to
' send_socket. The remaining handlers send a UDP broadcast, set tool tips, open other forms and
' warn when the selected tab or protocol does not match port 502 or 503 in txtPortNo.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Net.Sockets
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads one motion parameter from the device. Each Select case sets only bytFunc: 2 for the
    ''' two-register values and 1 for Actual Position ("4A"). bytFunc is passed as the count
    ''' argument to SetMBpacket. The value text boxes read here do not affect the read packet, whose
    ''' data arguments are all zero.
    ''' </summary>
    Private Sub cmdReadMotion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadA.Click, cmdReadVM.Click, cmdReadVI.Click, cmdReadD.Click, cmdReadMV.Click, cmdReadP.Click, cmdReadV.Click, cmdReadER.Click
        Dim lngTxID As Long = 1
        Dim strDES As String, strVal As String
        Dim bytCmd() As Byte
        Dim bytMBfunc As Byte, bytFunc As Byte, bytUID As Byte
        Dim bytSlave As Byte = 1, lngStart As UInteger = 6

        bytMBfunc = 3
        bytFunc = 1
        bytUID = 0
        ReDim bytCmd(4)

        Try

            'Create CMD string, byte(1)
            strVal = "0"
            ' Tag is reached late-bound under Option Strict Off. Every branch, Case Else included,
            ' sets strDES to the same two characters, so a tag that matches no case still sends a
            ' read with bytFunc left at 1.
            Select Case Microsoft.VisualBasic.Right(sender.tag, 2)
                Case "00" 'Acceleration
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    bytFunc = 2
                    strVal = txtACCL.Text
                Case "18" 'Deceleration
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    bytFunc = 2
                    strVal = txtDECL.Text
                Case "89" 'Velocity Initial
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    bytFunc = 2
                    strVal = txtVI.Text
                Case "8B" 'Velocity
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    bytFunc = 2
                    strVal = txtVM.Text
                Case "4A" 'Actual Position
                    bytFunc = 1
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                Case "57" 'Motor Revolutions
                    bytFunc = 2
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                Case "85" 'Sofware Limit
                    bytFunc = 2
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                Case "21" 'Engineering Units
                    bytFunc = 2
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                Case Else
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
            End Select

            ' The requested code is stored in the form-level strCaller before the send.
            strCaller = Microsoft.VisualBasic.Right(sender.tag, 2)
            ' The "&H" prefix makes Val parse hex, so "8B" gives 139, "4A" gives 74 and "00" gives
            ' 0. Two hex digits never exceed 255, so CByte cannot overflow. Val stops at the first
            ' non-hex character, so "&HZZ" yields 0.
            bytUID = CByte(Val("&H" & strDES))

            'Set the transaction ID
            If IsNumeric(txtMotTransID.Text) Then lngTxID = txtMotTransID.Text
            ' The transaction ID stays 1 unless txtMotTransID holds a number, which is then
            ' converted implicitly. The read packet uses start 6 and slave 1, with the register
            ' byte in the UID position and zeros for every data byte.
            SetMBpacket(lngTxID, 0, lngStart, bytSlave, bytMBfunc, 0, bytUID, 0, bytFunc, 0, 0, 0, 0, 0)

            'Send the cmd
            cmdSend1_Click(sender, e)

        Catch myEX As Exception
            ' Any failure, including a bad transaction ID conversion, is shown as the full
            ' exception text, and nothing is sent.
            MsgBox(myEX.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Writes one motion parameter with function 16. Two-register parameters use start 11 and
    ''' bytFunc 2. Engineering Units ("21") uses start 9 and bytFunc 1. bytFunc * 2 is passed as the
    ''' data byte count, giving 4 or 2. An unmatched tag keeps start 0, bytFunc 1 and value "0".
    ''' </summary>
    Private Sub cmdWriteMotion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteA.Click, cmdWriteMA.Click, cmdWriteVM.Click, cmdWriteVI.Click, cmdWriteD.Click, cmdWriteSL.Click, cmdWriteMR.Click, cmdWriteER.Click
        Dim lngTxID As Long = 1
        Dim strDES As String, strVal As String
        Dim bytCmd() As Byte
        Dim bytMBfunc As Byte, bytFunc As Byte, bytUID As Byte
        Dim bytSlave As Byte = 1, lngStart As UInteger = 0

        bytMBfunc = 16
        bytFunc = 1
        bytUID = 0
        ReDim bytCmd(4)

        Try

            'Create CMD string, byte(1)
            strVal = "0"
            Select Case Microsoft.VisualBasic.Right(sender.tag, 2)
                Case "00" 'Acceleration
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    lngStart = 11
                    bytFunc = 2
                    strVal = txtACCL.Text
                Case "18" 'Deceleration
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    lngStart = 11
                    bytFunc = 2
                    strVal = txtDECL.Text
                Case "89" 'Velocity Initial
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    lngStart = 11
                    bytFunc = 2
                    strVal = txtVI.Text
                Case "8B" 'Velocity
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    lngStart = 11
                    bytFunc = 2
                    strVal = txtVM.Text
                Case "43" 'Microstep Resolution Alternate
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    lngStart = 11
                    bytFunc = 2
                    strVal = txtMA.Text
                Case "46" 'Microstep Resolution
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    lngStart = 11
                    bytFunc = 2
                    strVal = txtMR.Text
                Case "78" 'Sofware Limit
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    lngStart = 11
                    bytFunc = 2
                    strVal = txtSL.Text
                Case "21" 'Engineering Units
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)
                    lngStart = 9
                    bytFunc = 1
                    strVal = txtER.Text
                Case Else
                    strDES = Microsoft.VisualBasic.Right(sender.tag, 2)

            End Select

            ' The register byte is derived from the hex code as in the read handler, so "46" gives
            ' 70.
            bytUID = CByte(Val("&H" & strDES))

            'Set the transaction ID
            If IsNumeric(txtMotTransID.Text) Then lngTxID = txtMotTransID.Text
            ' Val turns non-numeric or empty text into 0, and CInt rounds. Text beyond the Integer
            ' range throws and lands in the Catch. For example, 100000 = &H000186A0 gives bytes A0
            ' 86 01 00, and the packet receives 86 A0 00 01: each 16-bit word goes high byte
            ' first, with the low word first.
            bytCmd = intToByteArray(CInt(Val(strVal)))
            If bytFunc > 1 Then
                Call SetMBpacket(lngTxID, 0, lngStart, bytSlave, bytMBfunc, 0, bytUID, 0, bytFunc, bytFunc * 2, bytCmd(1), bytCmd(0), bytCmd(3), bytCmd(2))
            Else
                ' The single-register path rebuilds only the low 16 bits, so higher bits are
                ' dropped. For example, 300 = &H012C gives bytCmd(0) = &H2C and bytCmd(1) = 1,
                ' sent high byte first, and the last two data arguments are zero. A value of -1
                ' gives 255 and 255.
                bytCmd(0) = CLng(Val(strVal)) And &HFF
                bytCmd(1) = (CLng(Val(strVal)) And &HFF00) >> 8
                Call SetMBpacket(lngTxID, 0, lngStart, bytSlave, bytMBfunc, 0, bytUID, 0, bytFunc, bytFunc * 2, bytCmd(1), bytCmd(0), 0, 0)
            End If
            'Send the cmd
            cmdSend1_Click(sender, e)

        Catch myEX As Exception
            MsgBox(myEX.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' BitConverter returns the four bytes in machine byte order, which is little-endian when
    ''' BitConverter.IsLittleEndian is true. cmdWriteMotion_Click depends on that index order when
    ''' it swaps bytes into words.
    ''' </summary>
    Public Function intToByteArray(ByVal intValue As Integer) As Byte()
        Dim bytes() As Byte = BitConverter.GetBytes(intValue)
        Return bytes
    End Function

    ''' <summary>
    ''' Sets hover help for the form's controls, using Chr(13) &amp; Chr(10) as the line break. The
    ''' four implicit I/O test controls share the same text.
    ''' </summary>
    Private Sub LoadToolTip()
        Try
            ToolTip1.SetToolTip(fraCC700, "        Finds baud rate of attached drive." & Chr(13) & Chr(10) & "This is automatic upon gateway power up." & Chr(13) & Chr(10))

            ToolTip1.SetToolTip(lblCloseGatewayVisb, "Close")
            ToolTip1.SetToolTip(cmdLocalIP, "Retrieves local IP")
            ToolTip1.SetToolTip(txtBroadcast, Chr(34) & ":IP Address: Serial Number" & Chr(34))
            ToolTip1.SetToolTip(fraIOtest, "Implicit I/O connection test will stop motion without an open valid implicit I/O connection in ‘RUN’ mode." & Chr(13) & Chr(10) & "If the controller does not support CIP implicit I/O connections, (e.g. MicroLogix 1100 / 1400), you will want to disable this feature.")
            ToolTip1.SetToolTip(cboIOtest, "Implicit I/O connection test will stop motion without an open valid implicit I/O connection in ‘RUN’ mode." & Chr(13) & Chr(10) & "If the controller does not support CIP implicit I/O connections, (e.g. MicroLogix 1100 / 1400), you will want to disable this feature.")
            ToolTip1.SetToolTip(cmdSetIOtest, "Implicit I/O connection test will stop motion without an open valid implicit I/O connection in ‘RUN’ mode." & Chr(13) & Chr(10) & "If the controller does not support CIP implicit I/O connections, (e.g. MicroLogix 1100 / 1400), you will want to disable this feature.")
            ToolTip1.SetToolTip(cmdGetIOtest, "Implicit I/O connection test will stop motion without an open valid implicit I/O connection in ‘RUN’ mode." & Chr(13) & Chr(10) & "If the controller does not support CIP implicit I/O connections, (e.g. MicroLogix 1100 / 1400), you will want to disable this feature.")
            ToolTip1.SetToolTip(cboIPAddy, "Press enter after adding IP address to store to list.")
        Catch myEX As Exception
            MsgBox(myEX.ToString)

        End Try
    End Sub

    ''' <summary>
    ''' Builds a 14-byte read request with the same layout as the write request: a command byte and
    ''' a separator, then five 255 placeholders where the write puts unlock characters. After
    ''' another separator come six 255 placeholders where the write puts the MAC octets. The frame
    ''' colour is reset to blue because a failed write turns it red.
    ''' </summary>
    Private Sub cmdReadMAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadMAC.Click
        Dim strSnd(13) As Byte

        'Reset the fraMAC.forecolor color
        fraMAC.ForeColor = Color.Blue
        'Set the command to read the MAC address from the unit
        strSnd(0) = 64
        strSnd(1) = 58
        strSnd(2) = 255
        strSnd(3) = 255
        strSnd(4) = 255
        strSnd(5) = 255
        strSnd(6) = 255
        strSnd(7) = 58
        strSnd(8) = 255
        strSnd(9) = 255
        strSnd(10) = 255
        strSnd(11) = 255
        strSnd(12) = 255
        strSnd(13) = 255

        'send command
        send_socket(strSnd, 1)

    End Sub

    ''' <summary>
    ''' The array holds 18 bytes when chkEIPenb is checked and is cut to 14 otherwise. Mid takes the
    ''' first five characters of the unlock text. If that text is shorter than five, Mid returns ""
    ''' and Asc throws, which turns the frame red and skips the send.
    ''' </summary>
    Private Sub cmdWriteMAC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWriteMAC.Click
        Dim strSnd(17) As Byte
        Dim strRmtMACaddy As String

        strRmtMACaddy = txtUnLockMAC.Text
        Try
            If Not chkEIPenb.Checked Then
                ReDim strSnd(13)
            End If
            'Reset the fraMAC.forecolor color
            fraMAC.ForeColor = Color.Blue
            'set the command string to write the new MAC address
            strSnd(0) = 64
            strSnd(1) = 58
            strSnd(2) = Asc(Mid(strRmtMACaddy, 1, 1))
            strSnd(3) = Asc(Mid(strRmtMACaddy, 2, 1))
            strSnd(4) = Asc(Mid(strRmtMACaddy, 3, 1))
            strSnd(5) = Asc(Mid(strRmtMACaddy, 4, 1))
            strSnd(6) = Asc(Mid(strRmtMACaddy, 5, 1))
            strSnd(7) = 58
            ' Octet text boxes are converted to Byte implicitly, in order 5 down to 0. Text that
            ' is non-numeric or outside 0 to 255 throws, so nothing is sent.
            strSnd(8) = txtMACaddy5.Text
            strSnd(9) = txtMACaddy4.Text
            strSnd(10) = txtMACaddy3.Text
            strSnd(11) = txtMACaddy2.Text
            strSnd(12) = txtMACaddy1.Text
            strSnd(13) = txtMACaddy0.Text

            ' The separator and three signature bytes are appended only in the 18-byte form,
            ' matching the ReDim above.
            If chkEIPenb.Checked Then
                strSnd(14) = 58
                strSnd(15) = txtSigName.Text
                strSnd(16) = txtSigCkSumH.Text
                strSnd(17) = txtSigCkSumL.Text
            End If
            'send command
            send_socket(strSnd, 1)
        Catch myEX As Exception
            fraMAC.ForeColor = Color.Red
        End Try

    End Sub

    ''' <summary>
    ''' Builds an 11-byte read request. After the command byte and separator, four 255 placeholders
    ''' stand where the write puts port digits. A second separator follows, then four placeholders
    ''' for the address octets.
    ''' </summary>
    Private Sub cmdIPaddyread_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIPaddyread.Click
        Dim strSnd(10) As Byte

        'Reset the fraIPaddy.forecolor color
        fraIPaddy.ForeColor = Color.Blue

        'Set the command to read the IP address from the unit
        strSnd(0) = 37
        strSnd(1) = 58
        strSnd(2) = 255
        strSnd(3) = 255
        strSnd(4) = 255
        strSnd(5) = 255
        strSnd(6) = 58
        strSnd(7) = 255
        strSnd(8) = 255
        strSnd(9) = 255
        strSnd(10) = 255

        'send command
        send_socket(strSnd, 1)

    End Sub

    ''' <summary>
    ''' The fixed port string is sent as four ASCII digit codes, so "6" becomes 54. The address
    ''' octets follow in order 3 down to 0, each converted implicitly from text. A conversion error
    ''' turns the frame red and skips the send.
    ''' </summary>
    Private Sub cmdIPaddywrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIPaddywrite.Click
        Dim strSnd(10) As Byte
        Dim strPortNo As String

        strPortNo = "6102" 'fixed CyriRio port
        Try
            'Reset the fraIPaddy.forecolor color
            fraIPaddy.ForeColor = Color.Blue
            fraIPaddy.Text = "IP Address /Subnet Mask/Alt.SEM Port"

            'set the command string to write the new IP address
            strSnd(0) = 37
            strSnd(1) = 58
            strSnd(2) = Asc(Mid(strPortNo, 1, 1))
            strSnd(3) = Asc(Mid(strPortNo, 2, 1))
            strSnd(4) = Asc(Mid(strPortNo, 3, 1))
            strSnd(5) = Asc(Mid(strPortNo, 4, 1))
            strSnd(6) = 58
            strSnd(7) = txtIPaddy3.Text
            strSnd(8) = txtIPaddy2.Text
            strSnd(9) = txtIPaddy1.Text
            strSnd(10) = txtIPaddy0.Text

            'send command
            send_socket(strSnd, 1)
        Catch myEX As Exception
            fraIPaddy.ForeColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the label resets the shown maximum to 0, assigned as text by implicit conversion.
    ''' </summary>
    Private Sub lblMaxTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMaxTime.Click
        lblMaxTime.Text = 0
    End Sub


    ''' <summary>
    ''' Uses the same layout as the IP write but a different leading command byte and the subnet
    ''' mask boxes. Because both share fraIPaddy, failures colour that frame.
    ''' </summary>
    Private Sub cmdSubMSKwrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSubMSKwrite.Click
        Dim strSnd(10) As Byte
        Dim strPortNo As String

        strPortNo = "6102" 'fixed CyriRio port
        Try
            'Reset the fraIPaddy.forecolor color
            fraIPaddy.ForeColor = Color.Blue
            fraIPaddy.Text = "IP Address /Subnet Mask/Alt.SEM Port"

            'set the command string to write the new subnet mask
            strSnd(0) = 123
            strSnd(1) = 58
            strSnd(2) = Asc(Mid(strPortNo, 1, 1))
            strSnd(3) = Asc(Mid(strPortNo, 2, 1))
            strSnd(4) = Asc(Mid(strPortNo, 3, 1))
            strSnd(5) = Asc(Mid(strPortNo, 4, 1))
            strSnd(6) = 58
            strSnd(7) = txtSubMsk3.Text
            strSnd(8) = txtSubMsk2.Text
            strSnd(9) = txtSubMsk1.Text
            strSnd(10) = txtSubMsk0.Text

            'send command
            send_socket(strSnd, 1)
        Catch myEX As Exception
            fraIPaddy.ForeColor = Color.Red
        End Try
    End Sub

    ''' <summary>
    ''' The address check only writes a message to txtBroadcast and does not stop the handler.
    ''' IPAddress.Parse below then throws on bad text, and the Catch shows it. The port is forced to
    ''' 503 before the endpoint is built.
    ''' </summary>
    Private Sub cmdUDP_Brdcst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUDP_Brdcst.Click
        ReDim ucSndBuf(9)

        Dim msg As String = "SEMUSA6102"
        Dim utf8 As UTF8Encoding = New UTF8Encoding
        Dim ok As Boolean = False
        Dim errStr As String = ""

        Dim broadcastAddr As System.Net.IPAddress = Nothing
        Dim ntwkPort As Integer = 503

        Try
            ok = System.Net.IPAddress.TryParse(txtBroadcastAddy.Text, broadcastAddr)
            If Not ok Then
                errStr = "Invalid address"
            Else
                ' The IPv4 and IPv6 cases are deliberately empty, leaving errStr as "" so the
                ' status box is cleared.
                Select Case broadcastAddr.AddressFamily
                    Case System.Net.Sockets.AddressFamily.InterNetwork
                    Case System.Net.Sockets.AddressFamily.InterNetworkV6
                    Case Else
                        errStr = "Invalid address"
                End Select
            End If
            txtBroadcast.Text = errStr

            broadcastAddr = System.Net.IPAddress.Parse(txtBroadcastAddy.Text)
            If Not txtPortNo.Text = "503" Then txtPortNo.Text = "503"
            ntwkPort = txtPortNo.Text
            Dim anyEP As New System.Net.IPEndPoint(broadcastAddr, ntwkPort)

            ' The 10-byte UTF-8 message goes into the form-level ucSndBuf rather than being passed
            ' as an argument, and it is set before the Broadcast call. After a 500 ms wait the
            ' protocol selection switches back to TCP.
            ucSndBuf = utf8.GetBytes(msg)
            csSock.Broadcast(anyEP)
            Call msDelay(500)
            radProtoTCP.Checked = True

        Catch myEX As Exception
            MsgBox(myEX.ToString)
        End Try

    End Sub

    Private Sub PacketWatchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PacketWatchToolStripMenuItem.Click
        frmTraffic.Show()

    End Sub

    Private Sub DownloadUserPgmToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadUserPgmToolStripMenuItem.Click
        Try
            ' Or evaluates both tests. The download proceeds only when the port is 503 and the
            ' connect button no longer reads "Connect".
            If Not txtPortNo.Text = "503" Or cmdConnect.Text = "Connect" Then
                MsgBox("This feature is only available on port 503. Unit must be connected.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
            ofdOpenApp.Filter = "CyriRio Motion Files(*.mxt;*.axt;*.ast;*.lxt;*.txt)|*.mxt;*.axt;*.ast;*.lxt;*.txt"
            ofdOpenApp.InitialDirectory = CurDir()

            'Show the dialog.
            If (ofdOpenApp.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then
                ' The chosen path is stored in form-level strDownloadFile before the argument-less
                ' DownloadUSERpgm is called. frmMsg is closed after DownloadUSERpgm returns.
                strDownloadFile = ofdOpenApp.FileName
                Call DownloadUSERpgm()
                frmMsg.Close()
            End If

        Catch myEX As Exception
            MsgBox(myEX.ToString)
        End Try


    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.ShowDialog(Me)
    End Sub

    Private Sub tabMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabMain.SelectedIndexChanged
        Dim intTab As Integer

        ' Tab changes made while the form is still loading are ignored, so no port warnings appear
        ' at startup.
        If Not blnFinishFormLoad Then
            Exit Sub
        End If

        ' Only warns. The port text is left unchanged, and the tab stays selected.
        Select Case tabMain.SelectedIndex
            Case TABMANUAL_IDX, TABMODBUS_IDX 'Tabs that require port 502
                If txtPortNo.Text <> "502" Then
                    MsgBox("This tab requires communication over port 502, (MODBUS/TCP port)", MsgBoxStyle.Critical, "Port Conflict")
                End If
            Case TABSEM_IDX, TABCFG_IDX ' Tabs that require port 503
                If txtPortNo.Text <> "503" Then
                    MsgBox("This tab requires communication over port 503, (MCode/TCP port)", MsgBoxStyle.Critical, "Port Conflict")
                End If
        End Select

    End Sub

    Private Sub radProtoUDP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radProtoUDP.CheckedChanged

        ' UDP is refused on the MODBUS tabs by re-checking TCP, and the handler exits before the
        ' connection test.
        If radProtoUDP.Checked And (tabMain.SelectedIndex = TABMANUAL_IDX Or tabMain.SelectedIndex = TABMODBUS_IDX) Then
            'MODBUS/TCP, port 502, requires stream socket communication, (TCP protocol)
            MsgBox("MODBUS/TCP, port 502, requires stream socket communication, (TCP protocol).", MsgBoxStyle.Critical, "Protocol Conflict")
            radProtoTCP.Checked = True
            Exit Sub
        End If

        ' must be disconnected before switching to UDP
        If radProtoUDP.Checked And cmdConnect.Text = "Disconnect" Then
            MsgBox("Disconnect TCP before switching to UDP protocol.", MsgBoxStyle.Critical, "Connected to TCP")
            radProtoTCP.Checked = True
        Else

        End If
    End Sub

    ''' <summary>
    ''' Baud command layout: the command byte, the ASCII digits "02", a separator, then two ASCII
    ''' digits. The digits are "00" here, and the two setters use "19" and "11". Index 6 is never
    ''' set and stays 0.
    ''' </summary>
    Private Sub cmdReadBaud_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadBaud.Click
        Dim strSnd(6) As Byte

        strSnd(0) = 125
        strSnd(1) = Asc("0")
        strSnd(2) = Asc("2")
        strSnd(3) = 58
        strSnd(4) = Asc("0")
        strSnd(5) = Asc("0")
        send_socket(strSnd, 1)

    End Sub

    Private Sub cmdBaud19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaud19.Click
        Dim strSnd(6) As Byte

        strSnd(0) = 125
        strSnd(1) = Asc("0")
        strSnd(2) = Asc("2")
        strSnd(3) = 58
        strSnd(4) = Asc("1")
        strSnd(5) = Asc("9")


        send_socket(strSnd, 1)
    End Sub

    Private Sub cmdBaud11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBaud11.Click
        Dim strSnd(6) As Byte

        strSnd(0) = 125
        strSnd(1) = Asc("0")
        strSnd(2) = Asc("2")
        strSnd(3) = 58
        strSnd(4) = Asc("1")
        strSnd(5) = Asc("1")

        send_socket(strSnd, 1)
    End Sub

    Private Sub UpgradeMCodeFirmwareToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpgradeMCodeFirmwareToolStripMenuItem.Click
        ' blnUGinProc is cleared only after UpgradeMCode returns normally.
        UpgradeMCode()
        blnUGinProc = False
    End Sub

    Private Sub cboIPAddy_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboIPAddy.KeyPress
        ' Enter adds the current text with no duplicate or empty check, so pressing Enter twice
        ' adds two entries.
        If e.KeyChar = Chr(13) Then
            cboIPAddy.Items.Add(cboIPAddy.Text)
        End If
    End Sub

End Class
