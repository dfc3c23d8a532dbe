' Handles the connect and disconnect display, reads device identification over Modbus function
' 0x2B, exports two user-defined data type L5X XML files, and downloads a text program to the
' connected device. Build_DeviceID sends its requests through SetMBpacket and cmdSend1_Click, then
' parses the reply from ucRcvBufCpy after fixed waits. SetAssyObjCombos fills the cboAOins combo
' boxes, and the two L5X writers read their current text as member names. DownloadUSERpgm streams
' the file named by strDownloadFile through send_socket. The blnUGinProc and blnByteBnage flags
' decide whether the device is first interrupted and whether each character is sent on its own.
Imports System.IO
Imports System.Net

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The box shows the local end point, then the remote one. cmdSetAsyObj is disabled on connect
    ''' and blnFreshConn is set. On disconnect only the button and box are reset and broadcast is
    ''' enabled again.
    ''' </summary>
    Private Sub ProcConnected(ByVal blnConnected As Boolean, ByVal sock As System.Net.Sockets.Socket) Handles csSock.Connected
        'Process the connected event - update label or button.
        Dim locInfo As String
        Dim ClientIP As String
        Dim ClientPort As String
        Dim ipAddr As IPAddress
        Try
            If blnConnected Then
                'when connected, read the client info
                ipAddr = IPAddress.Parse(CType(sock.LocalEndPoint, System.Net.IPEndPoint).Address.ToString)
                ' The local address is parsed and printed again, so locInfo holds its standard
                ' text form followed by ':' and the local port.
                locInfo = ipAddr.ToString
                locInfo = locInfo & ":" & CType(sock.LocalEndPoint, System.Net.IPEndPoint).Port.ToString
                ipAddr = IPAddress.Parse(CType(sock.RemoteEndPoint, System.Net.IPEndPoint).Address.ToString)
                ClientIP = ipAddr.ToString
                ClientPort = CType(sock.RemoteEndPoint, System.Net.IPEndPoint).Port.ToString
                txtConnectBox.Text = locInfo & " Is connected to: " & ClientIP & ":" & ClientPort
                blnFreshConn = True
                cmdSetAsyObj.Enabled = False
            Else
                'Not Connected
                cmdConnect.Text = "Connect"
                cmdConnect.ForeColor = Color.Black
                txtConnectBox.Text = ""
                cmdUDP_Brdcst.Enabled = True
            End If
        Catch ex As Exception
            ' A socket whose end points are not IPEndPoint makes the CType casts throw, and the
            ' error text is shown here instead of updating the box.
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Maps 0 to 0x00 and 1 to 0x02, and every other value, negatives included, to 0x00.
    ''' </summary>
    Private Function Build_ApplicationByte(ByVal i As Integer) As Byte
        Select Case i
            Case 0
                Build_ApplicationByte = CByte(&H0)
            Case 1
                Build_ApplicationByte = CByte(&H2)
            Case Else
                Build_ApplicationByte = CByte(&H0)

        End Select

    End Function
    ''' <summary>
    ''' Sends two Read Device Identification requests and copies each returned object's text into
    ''' the lblOds labels, the first request into labels 00-02 and the second into 03-06. The button
    ''' is disabled for the whole exchange.
    ''' </summary>
    Private Sub Build_DeviceID()
        Dim e As System.EventArgs = Nothing
        Dim cnt As Integer = 0
        Dim msgIdx As Integer
        Dim prodcLoc As Integer
        Dim revicLoc As Integer
        Dim nextLoc As Integer
        Dim strTemp As String = ""
        Try
            cmdFC_2B.Enabled = False
            ' Function 0x2B with MEI type 14 is the Modbus Read Device Identification request. The
            ' response is read only after a fixed 150 ms wait, with no other check that it has
            ' arrived.
            Call SetMBpacket(1, 0, 5, 1, &H2B, 14, 1, 0, 0, 0, 0, 0, 0, 0)
            cmdSend1_Click(0, e)
            Call msDelay(150)
            ' In a Modbus TCP reply byte 7 is the function code. Bytes 14, 15 and 16 onward hold
            ' the first object's id, length and value.
            If ucRcvBufCpy(7) = &H2B Then
                cnt = 16
                ' If byte 15 is 5, the value occupies bytes 16..20, so msgIdx is 20.
                msgIdx = 16 + (CInt(ucRcvBufCpy(15)) - 1)
                For cnt = cnt To msgIdx
                    strTemp = strTemp & Chr(ucRcvBufCpy(cnt))
                Next
                lblOds_00.Text = strTemp
                ' Byte 13 is the number of objects in the reply. The second and third objects are
                ' read only when that many were returned.
                If ucRcvBufCpy(13) > 1 Then
                    ' Each object takes an id byte, a length byte and its value. With a first
                    ' length of 5, the next id is at 21, its length at 22 and its value starts at
                    ' 23 (5+15+3). The loop end is that length plus 22, the last value byte.
                    prodcLoc = ucRcvBufCpy(15) + 15 + 3
                    strTemp = ""
                    cnt = prodcLoc
                    For cnt = cnt To (ucRcvBufCpy(prodcLoc - 1) + (prodcLoc - 1))
                        strTemp = strTemp & Chr(ucRcvBufCpy(cnt))
                    Next
                    lblOds_01.Text = strTemp
                End If
                If ucRcvBufCpy(13) > 2 Then
                    ' After the loop cnt is one past the last value byte, so it points at the next
                    ' object's id. The length is then at cnt+1 and the value starts at cnt+2.
                    revicLoc = cnt + 2
                    strTemp = ""
                    cnt = revicLoc
                    For cnt = cnt To (ucRcvBufCpy(revicLoc - 1) + (revicLoc - 1))
                        strTemp = strTemp & Chr(ucRcvBufCpy(cnt))
                    Next
                    lblOds_02.Text = strTemp
                End If
            Else
                ' An exception reply does not carry 0x2B in byte 7, and byte 8 then holds the
                ' exception code. Both bytes are shown in the message.
                MsgBox("Error Occurred: " & ucRcvBufCpy(8).ToString, MsgBoxStyle.Critical, ucRcvBufCpy(7).ToString)
            End If
            ' The second request asks with code 2 rather than 1 and waits longer, 550 ms, before
            ' the buffer is parsed.
            Call SetMBpacket(2, 0, 5, 1, &H2B, 14, 2, 0, 0, 0, 0, 0, 0, 0)
            cmdSend1_Click(0, e)
            Call msDelay(550)
            strTemp = ""
            ' This reply has no error branch, so on failure labels 03-06 keep their earlier text.
            If ucRcvBufCpy(7) = &H2B Then
                cnt = 16
                msgIdx = 16 + (CInt(ucRcvBufCpy(15)) - 1)
                For cnt = cnt To msgIdx
                    strTemp = strTemp & Chr(ucRcvBufCpy(cnt))
                Next
                lblOds_03.Text = strTemp
                If ucRcvBufCpy(13) > 1 Then
                    prodcLoc = ucRcvBufCpy(15) + 15 + 3
                    strTemp = ""
                    cnt = prodcLoc
                    For cnt = cnt To (ucRcvBufCpy(prodcLoc - 1) + (prodcLoc - 1))
                        strTemp = strTemp & Chr(ucRcvBufCpy(cnt))
                    Next
                    lblOds_04.Text = strTemp
                End If
                If ucRcvBufCpy(13) > 2 Then
                    revicLoc = cnt + 2
                    strTemp = ""
                    cnt = revicLoc
                    For cnt = cnt To (ucRcvBufCpy(revicLoc - 1) + (revicLoc - 1))
                        strTemp = strTemp & Chr(ucRcvBufCpy(cnt))
                    Next
                    lblOds_05.Text = strTemp
                End If
                ' A fourth object is chained the same way from cnt, one past the third value.
                If ucRcvBufCpy(13) > 3 Then
                    nextLoc = cnt + 2
                    strTemp = ""
                    cnt = nextLoc
                    For cnt = cnt To (ucRcvBufCpy(nextLoc - 1) + (nextLoc - 1))
                        strTemp = strTemp & Chr(ucRcvBufCpy(cnt))
                    Next
                    lblOds_06.Text = strTemp
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Placed after the Try block, so the button is enabled again even when parsing throws, for
        ' example on an index past the buffer.
        cmdFC_2B.Enabled = True
    End Sub
    ''' <summary>
    ''' Asks for a save path and writes an output data type as L5X XML. The header comes from the
    ''' strO2Tdata strings, followed by one Member element per cboAOins112 box.
    ''' </summary>
    Private Sub CreatO2T_L5X_file()
        Dim strUDT As String = "CyriRio_Outputs_O2T.L5X"
        Dim strPath As String = "C:\"
        Dim strFilter As String = "*.L5X"
        Dim strMsg As String = ""
        Dim objWriter As StreamWriter
        Dim strDate As String
        Try
            With sfdSaveFile
                ' Reset clears settings left on the shared sfdSaveFile by the other export before
                ' this title, filter and default name are applied.
                .Reset()
                .Title = "Select Dir./Path to save CyriRioOutputs_O2T.L5X file"
                .CheckPathExists = True
                .Filter = "User Defined Data Type Files(" & strFilter & ")|" & strFilter
                .InitialDirectory = CurDir()
                .FileName = strUDT
                ' Cancelling the dialog returns without creating any file.
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    strPath = .FileName
                Else
                    Exit Sub
                End If
            End With
            ' File.CreateText creates the file, or overwrites an existing one, as UTF-8 text.
            objWriter = File.CreateText(strPath)
            Using objWriter
                With objWriter
                    ' The export date is the current UTC time in the "U" full date/time pattern,
                    ' wrapped in quotes so it forms the ExportDate attribute value.
                    strDate = """" & Now.ToUniversalTime.ToString("U") & """"
                    .WriteLine(strO2Tdata0)
                    .WriteLine(strO2Tdata1 & strO2Tdata2 & "ExportDate=" & strDate & strO2Tdata3)
                    .WriteLine(strO2Tdata4)
                    .WriteLine(strO2Tdata5)
                    .WriteLine(strO2Tdata6)
                    .WriteLine("<Members>")
                    ' Each member name is the trimmed combo text. Boxes filled from strI32ary112
                    ' (0-3, 8-10) end with strO2Tdata7. Those filled from strU8ary112 (4-6, 11,
                    ' 12) end with strO2Tdata8.
                    .WriteLine("<Member Name=""" & cboAOins112_0.Text.Trim(" ") & """" & strO2Tdata7)
                    .WriteLine("<Member Name=""" & cboAOins112_1.Text.Trim(" ") & """" & strO2Tdata7)
                    .WriteLine("<Member Name=""" & cboAOins112_2.Text.Trim(" ") & """" & strO2Tdata7)
                    .WriteLine("<Member Name=""" & cboAOins112_3.Text.Trim(" ") & """" & strO2Tdata7)
                    .WriteLine("<Member Name=""" & cboAOins112_4.Text.Trim(" ") & """" & strO2Tdata8)
                    .WriteLine("<Member Name=""" & cboAOins112_5.Text.Trim(" ") & """" & strO2Tdata8)
                    .WriteLine("<Member Name=""" & cboAOins112_6.Text.Trim(" ") & """" & strO2Tdata8)
                    .WriteLine("<Member Name=""" & cboAOins112_8.Text.Trim(" ") & """" & strO2Tdata7)
                    .WriteLine("<Member Name=""" & cboAOins112_9.Text.Trim(" ") & """" & strO2Tdata7)
                    .WriteLine("<Member Name=""" & cboAOins112_10.Text.Trim(" ") & """" & strO2Tdata7)
                    .WriteLine("<Member Name=""" & cboAOins112_11.Text.Trim(" ") & """" & strO2Tdata8)
                    .WriteLine("<Member Name=""" & cboAOins112_12.Text.Trim(" ") & """" & strO2Tdata8)
                    .WriteLine("</Members>")
                    ' The closing tags are written in reverse nesting order: Members, DataType,
                    ' DataTypes, Controller and the root element.
                    .WriteLine("</DataType>")
                    .WriteLine("</DataTypes>")
                    .WriteLine("</Controller>")
                    .WriteLine("</RSLogix5000Content>")
                    .Flush()
                    .Close()
                End With
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as the output export, but for the input data type, using the strT2Odata strings
    ''' and the cboAOins100 boxes.
    ''' </summary>
    Private Sub CreatT2O_L5X_file()
        Dim strUDT As String = "CyriRio_Inputs_T2O.L5X"
        Dim strPath As String = "C:\"
        Dim strFilter As String = "*.L5X"
        Dim strMsg As String = ""
        Dim objWriter As StreamWriter
        Dim strDate As String
        Try
            With sfdSaveFile
                .Reset()
                .Title = "Select Dir./Path to save CyriRio_Inputs_T2O.L5X file"
                .CheckPathExists = True
                .Filter = "User Defined Data Type Files(" & strFilter & ")|" & strFilter
                .InitialDirectory = CurDir()
                .FileName = strUDT
                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    strPath = .FileName
                Else
                    Exit Sub
                End If
            End With
            objWriter = File.CreateText(strPath)
            Using objWriter
                With objWriter
                    strDate = """" & Now.ToUniversalTime.ToString("U") & """"
                    .WriteLine(strT2Odata0)
                    .WriteLine(strT2Odata1 & strT2Odata2 & "ExportDate=" & strDate & strT2Odata3)
                    .WriteLine(strT2Odata4)
                    .WriteLine(strT2Odata5)
                    .WriteLine(strT2Odata6)
                    .WriteLine("<Members>")
                    ' A hidden SINT member is written before the two bit members that follow it.
                    .WriteLine("<Member Name=""ZZZZZZZZZZMDrive0"" DataType=""SINT"" Dimension=""0"" Radix=""Decimal"" Hidden=""true""/>")
                    ' The two bit-list members share strT2Odata9 and are finished with the quoted
                    ' values 0 and 1.
                    .WriteLine("<Member Name=""" & cboAOins100_0.Text.Trim(" ") & """" & strT2Odata9 & """0""/>")
                    .WriteLine("<Member Name=""" & cboAOins100_1.Text.Trim(" ") & """" & strT2Odata9 & """1""/>")
                    ' The byte-list member ends with strT2Odata8. The three members from
                    ' strI32ary100 end with strT2Odata7.
                    .WriteLine("<Member Name=""" & cboAOins100_2.Text.Trim(" ") & """" & strT2Odata8)
                    .WriteLine("<Member Name=""" & cboAOins100_5.Text.Trim(" ") & """" & strT2Odata7)
                    .WriteLine("<Member Name=""" & cboAOins100_6.Text.Trim(" ") & """" & strT2Odata7)
                    .WriteLine("<Member Name=""" & cboAOins100_7.Text.Trim(" ") & """" & strT2Odata7)
                    .WriteLine("</Members>")
                    .WriteLine("</DataType>")
                    .WriteLine("</DataTypes>")
                    .WriteLine("</Controller>")
                    .WriteLine("</RSLogix5000Content>")
                    .Flush()
                    .Close()
                End With
            End Using
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Shows the progress form and, unless blnUGinProc is set, interrupts the device. It then sends
    ''' strDownloadFile one text line at a time, each followed by a carriage return and a pause.
    ''' </summary>
    Private Sub DownloadUSERpgm()
        Dim bytTransData(0) As Byte
        Dim blncarRet As Boolean = False
        Dim strTmp As String
        Dim strLine As String
        Dim linCnt As Long
        Dim lngLoop As Long
        Dim lngloopRst As Integer
        Dim intFlNo As Short
        Dim srtPspot As Short
        Dim cntr As Integer
        Try
            System.Windows.Forms.Application.DoEvents()
            strTmp = ""
            frmMsg.lblMsg.Text = "Program downloding" & vbCrLf & "Please wait..."
            frmMsg.Text = "Message"
            frmMsg.Show()

            ' When blnUGinProc is already True, the Escape and Ctrl-C sequence is skipped and only
            ' the 1485 ms wait remains.
            If blnUGinProc = False Then
                bytTransData(0) = &H1B 'Escape - Quit any program
                cntr = send_socket(bytTransData, 1)
                ' A zero return from send_socket aborts the download. intFlNo is still 0 here, so
                ' the Finally block closes nothing.
                If cntr = 0 Then MsgBox("Communication Error.", MsgBoxStyle.Critical, "Connection Error") : Exit Sub
                Call msDelay(275)
                ' The second Escape and the Ctrl-C are sent without checking the return value.
                send_socket(bytTransData, 1)
                bytTransData(0) = &H3 'control-C to return assembler
                send_socket(bytTransData, 1)
            End If
            Call msDelay(1485)
            'count the lines of the file
            intFlNo = FreeFile()
            ' The first pass only counts lines for the "Line n of m" title. The file is then
            ' closed and reopened under the same number to read it again from the start.
            FileOpen(intFlNo, strDownloadFile, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            Do While EOF(intFlNo) <> True
                linCnt += 1
                strLine = LineInput(intFlNo)
            Loop

            FileClose(intFlNo)
            Call msDelay(250)
            FileOpen(intFlNo, strDownloadFile, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
            Call msDelay(250)
            Do While EOF(intFlNo) <> True
                lngLoop += 1
                frmMsg.Text = "Line " & lngLoop.ToString & " of " & linCnt.ToString & " lines."
                System.Windows.Forms.Application.DoEvents()
                strLine = LineInput(intFlNo)
                ' A line containing "PG" gets an extra 700 ms pause after its carriage return.
                srtPspot = InStr(strLine, "PG") 'find pg label
                If srtPspot > 0 Then blncarRet = True
                ' In byte mode each character goes out in its own send, and any failed send aborts
                ' the download.
                If blnByteBnage = True Then 'if set up for byte at a time data pass
                    For lngloopRst = 1 To Len(strLine)
                        bytTransData(0) = (Asc(Mid(strLine, lngloopRst, 1))) 'Mid Start at 1 until lngloug incr by +1, Len(strLine) is length of string
                        cntr = send_socket(bytTransData, 1)
                        If cntr = 0 Then MsgBox("Communication Error.", MsgBoxStyle.Critical, "Connection Error") : Exit Sub
                        System.Windows.Forms.Application.DoEvents()
                    Next lngloopRst
                Else
                    'Download in Line at a time mode - strLine is the line of data from textfile
                    ReDim bytTransData(Len(strLine) - 1)
                    ' The buffer is resized to the line length, so a blank line leaves an empty
                    ' array before the send.
                    For lngloopRst = 1 To Len(strLine)
                        bytTransData(lngloopRst - 1) = Asc(Mid(strLine, lngloopRst, 1))
                        System.Windows.Forms.Application.DoEvents()
                    Next lngloopRst
                    cntr = send_socket(bytTransData, 1)
                    If cntr = 0 Then MsgBox("Communication Error.", MsgBoxStyle.Critical, "Connection Error") : Exit Sub
                    ' This leaves two elements. Only element 0 is set for the carriage return that
                    ' follows.
                    ReDim bytTransData(1)
                End If
                ' LineInput strips the line terminator, so a carriage return is sent after every
                ' line in both modes.
                bytTransData(0) = &HD 'send carriage return
                send_socket(bytTransData, 1)
                System.Windows.Forms.Application.DoEvents()
                Call msDelay(60)
                If blncarRet = True Then 'allow delay for program block
                    Call msDelay(700)
                    blncarRet = False
                End If
            Loop
            FileClose(intFlNo)
        Catch ex As Exception
            MsgBox(ex.ToString)
            Call msDelay(500)
        Finally
            ' The Finally block also runs on the Exit Sub paths, so a download aborted mid-file
            ' still releases the file number.
            If intFlNo > 0 Then FileClose(intFlNo)
        End Try
    End Sub
    ''' <summary>
    ''' Signals a timeout by setting iTimed_Out to -1. It also disables the timer, so the tick fires
    ''' only once until tDelay is enabled again.
    ''' </summary>
    Private Sub tDelay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tDelay.Tick
        iTimed_Out = -1
        tDelay.Enabled = False
    End Sub
    ''' <summary>
    ''' Fills the assembly-object combos from the name arrays, then picks a default item in each.
    ''' Items are appended without clearing, so calling this twice duplicates every list.
    ''' </summary>
    Private Sub SetAssyObjCombos()
        Dim lngLoop As Integer = 0
        For lngLoop = 0 To (strBITary100.Length - 1)
            Me.cboAOins100_0.Items.Add(strBITary100(lngLoop))
            Me.cboAOins100_1.Items.Add(strBITary100(lngLoop))
        Next
        For lngLoop = 0 To (strU8ary100.Length - 1)
            Me.cboAOins100_2.Items.Add(strU8ary100(lngLoop))
        Next
        For lngLoop = 0 To (strI32ary100.Length - 1)
            Me.cboAOins100_5.Items.Add(strI32ary100(lngLoop))
            Me.cboAOins100_6.Items.Add(strI32ary100(lngLoop))
            Me.cboAOins100_7.Items.Add(strI32ary100(lngLoop))
        Next
        For lngLoop = 0 To (strU8ary112.Length - 1)
            Me.cboAOins112_4.Items.Add(strU8ary112(lngLoop))
            Me.cboAOins112_5.Items.Add(strU8ary112(lngLoop))
            Me.cboAOins112_6.Items.Add(strU8ary112(lngLoop))
            Me.cboAOins112_11.Items.Add(strU8ary112(lngLoop))
            Me.cboAOins112_12.Items.Add(strU8ary112(lngLoop))
        Next
        For lngLoop = 0 To (strI32ary112.Length - 1)
            Me.cboAOins112_0.Items.Add(strI32ary112(lngLoop))
            Me.cboAOins112_1.Items.Add(strI32ary112(lngLoop))
            Me.cboAOins112_2.Items.Add(strI32ary112(lngLoop))
            Me.cboAOins112_3.Items.Add(strI32ary112(lngLoop))
            Me.cboAOins112_8.Items.Add(strI32ary112(lngLoop))
            Me.cboAOins112_9.Items.Add(strI32ary112(lngLoop))
            Me.cboAOins112_10.Items.Add(strI32ary112(lngLoop))
        Next
        ' Each default index must exist in the array that filled that box. For example, index 27
        ' needs strI32ary112 to hold at least 28 names, or setting SelectedIndex throws
        ' ArgumentOutOfRangeException.
        Me.cboAOins100_0.SelectedIndex = 2
        Me.cboAOins100_1.SelectedIndex = 11
        Me.cboAOins100_2.SelectedIndex = 10
        Me.cboAOins100_5.SelectedIndex = 2
        Me.cboAOins100_6.SelectedIndex = 3
        Me.cboAOins100_7.SelectedIndex = 12
        Me.cboAOins112_0.SelectedIndex = 0
        Me.cboAOins112_1.SelectedIndex = 4
        Me.cboAOins112_2.SelectedIndex = 12
        Me.cboAOins112_3.SelectedIndex = 14
        Me.cboAOins112_4.SelectedIndex = 20
        Me.cboAOins112_5.SelectedIndex = 12
        Me.cboAOins112_6.SelectedIndex = 18
        Me.cboAOins112_8.SelectedIndex = 23
        Me.cboAOins112_9.SelectedIndex = 26
        Me.cboAOins112_10.SelectedIndex = 27
        Me.cboAOins112_11.SelectedIndex = 24
        Me.cboAOins112_12.SelectedIndex = 9

    End Sub

End Class
