' Serves one firmware file to an Ethernet device using TFTP read requests, on a form that shows
' progress and messages. Load starts the UDP listener on csSockServer, and every datagram it
' raises arrives in ProcReceive, which dispatches on the low opcode byte. An octet RRQ for the
' selected file gets block 1, and each later ACK gets the next 512-byte block until a short block
' has been acknowledged, which stops and disposes the listener. strServerTagStat carries the
' transfer state between received packets. The path and name picked through cmdBrowse decide which
' request is accepted.
Imports System.Net, System.Net.Sockets, System.Text, System.IO
Public Class frmTFTP


    ' Default error message for Ethernet "File not found".
    Private ucByteER1() As Byte = {&H0, &H5, &H0, &H1, &H46, &H69, &H6C, &H65, &H20, &H6E, &H6F, &H74, &H20, &H66, &H6F, &H75, &H6E, &H64, &H0}
    ''' <summary>
    ''' Transfer counters kept between packets: iLenOfFile is the file length, iByteCount the total
    ''' used as the progress denominator, and iNumOfBytes the bytes sent so far.
    ''' </summary>
    Private iLenOfFile, iBlock, iNumOfBytes, iByteCount As Integer
    ''' <summary>
    ''' Transfer state: "Null" means idle, "Send" means more full blocks follow, and "Check end"
    ''' means the last block has gone out and the next ACK finishes the transfer.
    ''' </summary>
    Private strServerTagStat As String = "Null"
    ' Dim IPEndPoint to the targeted Ethernet device, about the port used to open the socket.
    Private l_EndPoint As New System.Net.IPEndPoint(3232243969L, 503)
    ' Dim IPEndPoint to the local machine, about any available port to open the socket.
    Private l_LocalEP As New System.Net.IPEndPoint(System.Net.IPAddress.Any, 0)
    Private ucRcvBuf(1023) As Byte
    ''' <summary>
    ''' ProcReceive handles this socket's Receive event, so every incoming datagram is processed
    ''' through it.
    ''' </summary>
    Private WithEvents csSockServer As New ClientSocket
    Private receivingUdpClient As UdpClient
    Private RemoteIpEndPoint As New IPEndPoint(IPAddress.Any, 0)


    ''' <summary>
    ''' Disposes the socket whichever way the form closes; a failure is only shown, so closing
    ''' always completes.
    ''' </summary>
    Private Sub frmTFTP_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            csSockServer.Dispose()
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        Application.DoEvents()
    End Sub

    Private Sub frmTFTP_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested
        MsgBox("Be sure that any firewall/antivirus security utilities on the local machine" & vbNewLine & _
               "allow for exceptions for this executable to ports: 69, 502, 503 and 504.", MsgBoxStyle.Information, "Help")
    End Sub
    ''' <summary>
    ''' Tag reports the result to whoever opens the form: "OK" on success, or "ERROR" if any step
    ''' throws, most likely because the UDP listener could not bind.
    ''' </summary>
    Private Sub frmTFTP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Me.Tag = "OK"
            netRemoteIP = IPAddress.Parse("192.168.33.1")
            netRemoteTFTPport = 69
            ' Set before ListenUDP so that it is in place before any Receive event can be raised.
            csSockServer.SynchronizingObject = Me
            csSockServer.ListenUDP()
            ' Seeds the combo box with the current shared path; SelectedIndex 0 assumes the list
            ' was empty.
            cboTFTPpath.Items.Add(strTftpd_path)
            cboTFTPpath.SelectedIndex = 0
            sslblConnInfo.Text = frmMain.txtConnectBox.Text
        Catch ex As Exception
            MsgBox("Verify no other open application is listening to port 69 or a firewall is blocking this application from listening to port 69 and try again.", MsgBoxStyle.Critical, "Can't bind socket.   UDP")
            Me.Tag = "ERROR"
        End Try
    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        csSockServer.Dispose()
        Me.Close()
    End Sub
    ''' <summary>
    ''' Waits through frmMain.msDelay(1) before each send and returns the count from Send_UDP. On an
    ''' exception, nothing is assigned to the return value, so the Function returns 0, and the
    ''' exception is only shown when display is 1.
    ''' </summary>
    Private Function send_socket(buf() As Byte, display As Integer) As Integer
        Try
            Dim n As Integer = 0
            Dim remoteEp As IPEndPoint
            frmMain.msDelay(1)
            remoteEp = New IPEndPoint(netRemoteIP, 1025)
            n = csSockServer.Send_UDP(r_RemEPxfer, buf)
            Return n
        Catch Er As Exception
            If display = 1 Then
                MsgBox(Er.ToString)
            End If
        End Try
    End Function
    Private Sub BlockProc(buf() As Byte)
        Dim x As New UdpClient(1025)
        x.Send(buf, buf.Length)
    End Sub
    ''' <summary>
    ''' All decisions use byte 1 of the packet, the low opcode byte; byte 0 is read but never
    ''' checked.
    ''' </summary>
    Private Sub ProcReceive(ucRcvBuf() As Byte) Handles csSockServer.Receive
        Dim i As Integer = 0
        Dim iPacketInt As Integer = 0
        Dim strErrMsg As String = ""
        Dim strMsg As String = ""
        Dim strMsg1 As String = ""
        Dim strMode As String = ""
        Dim iLenOfMsg As Integer = 0
        Dim ucOpcode(2) As Byte
        Dim tftpd_fid As Integer = 0
        Dim strBufChar As String = ""
        Dim iHibyte As Integer = 0
        Dim iLoByte As Integer = 0
        Dim iBlock As Integer = 0
        Dim iLastByte As Integer = 0
        Dim bufMsg() As Byte
        Try
            iPacketInt = ucRcvBuf.Length
            ' Empty datagrams are ignored silently, while 1 to 3 bytes are too short for an opcode
            ' plus two more bytes and are reported.
            If iPacketInt < 1 Then Exit Sub
            If iPacketInt < 4 Then
                txtMessage.Text = "Request error. Data: " & strErrMsg & vbNewLine & "Packet < 4 Bytes" & vbNewLine
                Exit Sub
            End If
            ucOpcode(0) = ucRcvBuf(0)
            ucOpcode(1) = ucRcvBuf(1)
            If ucOpcode(1) = &H2 Then
                txtMessage.Text = "WRQ's are not allowed in this version. Data: " & strErrMsg & vbNewLine
                Exit Sub
            End If
            If ucOpcode(1) = &H0 Then    'Exit if there is no opcode to process. [0000 0000]
                txtMessage.Text = "Opcode #0 is not a valid opcode. Data: " & strErrMsg & vbNewLine
                Exit Sub
            End If
            If ucOpcode(1) = &H1 Then
                ' Reads the file name from byte 2 up to its zero terminator; iLastByte is the
                ' index of the name's last character, so the mode string starts at iLastByte + 2.
                For ix As Integer = 2 To iPacketInt - 1
                    If ucRcvBuf(ix) = 0 Then
                        iLastByte = ix - 1
                        Exit For
                    End If
                    strMsg &= Chr(ucRcvBuf(ix)).ToString
                Next
                iLenOfMsg = Len(strMsg)
                txtMessage.Text = strStringHoldingREG1
                txtMessage.Text = "CAUTION: Do not cycle power while Ethernet firmware is updating." & vbNewLine & _
                              "Failure to complete Ethernet firmware update can result in a non-functioning" & vbNewLine & _
                              "unit and will require an upgrade restart." & vbNewLine & txtMessage.Text
                txtMessage.Text = "RRQ Detected" & vbNewLine & txtMessage.Text
                ' While a transfer is running, a repeated RRQ is logged but not answered, so the
                ' block sequence already under way is not restarted.
                If strServerTagStat <> "Null" Then Exit Sub
                For jx As Integer = iLastByte + 2 To iPacketInt - 1
                    If ucRcvBuf(jx) = 0 Then
                        i = jx - 1
                        Exit For
                    End If
                    strMsg1 &= Chr(ucRcvBuf(jx)).ToString
                Next
                If strMsg1 = "octet" Then
                    ' The name is compared exactly, case included, with strTftpd_file; on a
                    ' mismatch the device receives the stored error packet and no file is opened.
                    If strMsg <> strTftpd_file Then
                        txtMessage.Text = "Requested file by Ethernet device: " & strMsg & " | " & "File selected with this interface: " & strTftpd_file & vbNewLine & txtMessage.Text
                        txtMessage.Text = "File requested by device doesn’t match file name selected by TFTP server interface." & vbNewLine & txtMessage.Text
                        sslblConnInfo.Text = "No connection."
                        send_socket(ucByteER1, 1)
                        Exit Sub
                    End If
                    tftpd_fid = FreeFile()
                    FileOpen(tftpd_fid, strTftpd_path, OpenMode.Binary)
                    iLenOfFile = LOF(tftpd_fid)
                    iNumOfBytes = iLenOfFile
                    ' Loc is read right after the file is opened, so the remainder is the whole
                    ' file; a file under 512 bytes fits in block 1 and goes straight to "Check
                    ' end".
                    If iLenOfFile - Loc(tftpd_fid) < 512 Then
                        strBufChar = Space(iLenOfFile - Loc(tftpd_fid))
                        strServerTagStat = "Check end"
                        iByteCount = iLenOfFile - Loc(tftpd_fid)
                        iNumOfBytes = iByteCount
                    Else
                        strBufChar = Space(512)
                        strServerTagStat = "Send"    'Transfering file tag.
                        iByteCount = iLenOfFile - Loc(tftpd_fid)
                        iNumOfBytes = 512
                    End If
                    FileGet(tftpd_fid, strBufChar)
                    ' Prefixes the TFTP DATA header: opcode 0,3 and block number 0,1.
                    strBufChar = Chr(0) & Chr(3) & Chr(0) & Chr(1) & strBufChar
                    ' Code page 1252 turns each character of the header and data string into the
                    ' single byte sent on the wire.
                    bufMsg = System.Text.Encoding.GetEncoding(1252).GetBytes(strBufChar)
                    send_socket(bufMsg, 1)
                    FileClose(tftpd_fid)
                Else
                    txtMessage.Text = "Only octet requests accepted." & vbNewLine & txtMessage.Text
                    sslblConnInfo.Text = "No connection."
                    Exit Sub
                End If
            End If
            If ucOpcode(1) = &H3 Then    'Not implemented in this version.
            End If
            ' An ACK is answered only while state is "Check end" or "Send"; in "Null" it falls
            ' through unanswered.
            If ucOpcode(1) = &H4 Then
                If strServerTagStat = "Check end" Then
                    ' Ends the session here: the receive thread is stopped, the state is reset to
                    ' "Null" and the socket is disposed, so a further transfer needs the form
                    ' reloaded.
                    csSockServer.ThreadUDPstat(False)
                    txtMessage.Text = "Transfer complete. Connection closing. Click 'Close' to hide server form." + vbNewLine + txtMessage.Text
                    txtMessage.Text = "Cycle power on unit and connect to configure." + vbNewLine + txtMessage.Text
                    strServerTagStat = "Null"
                    sspbFlood.Value = 100
                    sspbFlood.ToolTipText = "100% Complete"
                    sslblConnInfo.Text = "No connection."
                    csSockServer.Dispose()
                    MsgBox("Transfer complete. Connection closing. Click 'Close' to hide server form." + vbNewLine & _
                           "Cycle power on unit and connect to configure." + vbNewLine & _
                           "Unit will now be set to factory Ethernet defaults.", MsgBoxStyle.Information, "Complete")
                    Exit Sub
                End If
                If strServerTagStat = "Send" Then
                    iHibyte = ucRcvBuf(2) : iLoByte = ucRcvBuf(3) : iLoByte += 1    'iHibyte or iLoByte can increment to 256 in below statement!
                    If iLoByte = 256 Then iLoByte = 0 : iHibyte += 1    'Must be within boundary of a byte so if LoByte = 256 then reset LoByte and increment hibyte.
                    ' The next block is one more than the acknowledged one; for example, an ACK
                    ' carrying 0 and 255 gives iLoByte 256, which wraps to 0 with iHibyte 1, so
                    ' block 256 is sent.
                    iBlock = iHibyte : iBlock = iBlock * 256 : iBlock += iLoByte
                    tftpd_fid = FreeFile()
                    FileOpen(tftpd_fid, strTftpd_path, OpenMode.Binary)
                    ' Block n starts at 1-based file position n*512-511, so this value is the
                    ' bytes left from there minus one; for a 1024-byte file, block 2 starts at 513
                    ' and gives 511, which is not below 511, so a full 512-byte block is read.
                    iPacketInt = LOF(tftpd_fid) - (iBlock * 512 - 511)    'Limited to Integer range ~2Gb.
                    sslblConnInfo.Text = "Ethernet application firmware update in progress! Do not close or remove power!"
                    If iPacketInt < 511 Then
                        ' The +1 restores the true remainder, so block 3 of a 1300-byte file reads
                        ' 276 bytes. A file that ends on a full block gets one more, empty block,
                        ' which ends the transfer.
                        strBufChar = Space(iPacketInt + 1)
                        FileGet(tftpd_fid, strBufChar, (iBlock * 512 - 511), 0)
                        strBufChar = Chr(0) & Chr(3) & Chr(iHibyte) & Chr(iLoByte) & strBufChar
                        strServerTagStat = "Check end"
                    Else
                        strBufChar = Space(512)
                        FileGet(tftpd_fid, strBufChar, (iBlock * 512 - 511), 0)
                        strBufChar = Chr(0) & Chr(3) & Chr(iHibyte) & Chr(iLoByte) & strBufChar
                        strServerTagStat = "Send"
                    End If
                    ' Counts a full 512 even for the short last block, so the bar value is clamped
                    ' with Math.Min to stay within 100.
                    iNumOfBytes += 512
                    sspbFlood.Value = CInt(Math.Min(100, 100 * (iNumOfBytes / iByteCount)))
                    sspbFlood.ToolTipText = Format(100 * (iNumOfBytes / iByteCount), "0.0") + "% Complete"
                    bufMsg = System.Text.Encoding.GetEncoding(1252).GetBytes(strBufChar)
                    send_socket(bufMsg, 1)
                    FileClose(tftpd_fid)
                End If
            End If
            ' Error packet layout: bytes 2 and 3 hold the error code, and the message runs from
            ' byte 4 up to its zero terminator; the final byte is shown as received.
            If ucOpcode(1) = &H5 Then
                sslblConnInfo.Text = "No connection."
                If iPacketInt < 4 Then Exit Sub
                'Decode to get the error msg.
                For ix As Integer = 4 To iPacketInt - 1
                    If ucRcvBuf(ix) = 0 Then Exit For
                    strErrMsg &= Chr(ucRcvBuf(ix)).ToString
                Next
                txtMessage.Text = "Error Opcode received. (Err code<2bytes>,msg<string>,0x0 term byte" & vbNewLine & _
                                  "Error packet: " & ucRcvBuf(2).ToString & " " & ucRcvBuf(3).ToString & " , " & strErrMsg & ", " & ucRcvBuf(iPacketInt - 1).ToString & vbNewLine & _
                                  txtMessage.Text
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        Finally
            ' Closes a file opened in either branch even when reading or sending threw before its
            ' own FileClose.
            If tftpd_fid > 0 Then FileClose(tftpd_fid)
        End Try
    End Sub

    '-------------------------------------Browse to upgrade file folder---------------------------------------------
    Public Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        Try
            dlgOpenFileFirmware.Filter = "Ethernet upgrade files(*.S19)|*.S19;"
            ' If the stored path names an existing file, the dialog opens in that file's folder;
            ' otherwise the stored value itself is used as the folder.
            dlgOpenFileFirmware.InitialDirectory = If(IO.File.Exists(strTftpd_path), IO.Path.GetDirectoryName(strTftpd_path), strTftpd_path)
            If dlgOpenFileFirmware.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Both the shared path and the bare file name are updated, because ProcReceive
                ' opens the path but matches the device's request against the name.
                strTftpd_path = dlgOpenFileFirmware.FileName
                strTftpd_file = System.IO.Path.GetFileName(dlgOpenFileFirmware.FileName)
                cboTFTPpath.Items.Add(strTftpd_path)
                ' Every browsed file is added to the list and selected, so repeated picks of the
                ' same file add duplicate entries.
                cboTFTPpath.SelectedIndex = cboTFTPpath.Items.Count - 1
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    Private Sub cmdClearText_Click(sender As Object, e As EventArgs) Handles cmdClearText.Click
        txtMessage.Text = ""
    End Sub
End Class
