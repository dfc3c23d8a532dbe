Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unpacks the reply in ucRespData into the box chosen by the key. Index 7 is the function code
    ''' and index 8 the byte count, so data starts at index 9, as in any Modbus TCP response. The
    ''' key "4A" matches register 0x4A, which cmdTest_Click polls.
    ''' </summary>
    Public Sub ReceiveMODBUS(ByVal strCaller As String)
        Try
            Select Case strCaller
                Case "00"
                    ' The low word comes first and each word is high byte first. Bytes 9..12 = 00
                    ' 10 00 01 give 0x00010010 = 65552. Long arithmetic keeps this unsigned, so FF
                    ' FF FF FF shows as 4294967295.
                    txtACCL.Text = Val(CLng(ucRespData(9)) << 8 Or ucRespData(10) Or CLng(ucRespData(11)) << 24 Or CLng(ucRespData(12)) << 16)
                Case "18"
                    txtDECL.Text = Val(CLng(ucRespData(9)) << 8 Or ucRespData(10) Or CLng(ucRespData(11)) << 24 Or CLng(ucRespData(12)) << 16)
                Case "89"
                    txtVI.Text = Val(CLng(ucRespData(9)) << 8 Or ucRespData(10) Or CLng(ucRespData(11)) << 24 Or CLng(ucRespData(12)) << 16)
                Case "8B"
                    txtVM.Text = Val(CLng(ucRespData(9)) << 8 Or ucRespData(10) Or CLng(ucRespData(11)) << 24 Or CLng(ucRespData(12)) << 16)
                Case "4A"
                    ' Only one register is used here: bytes 01 2C give 300.
                    txtMV.Text = Val(CLng(ucRespData(9)) << 8 Or ucRespData(10))
                Case "57"
                    ' BAToInt32 keeps the sign, so FF FF FF FF shows as -1 rather than 4294967295.
                    txtP.Text = BAToInt32(ucRespData, 9).ToString()
                Case "85" 'VL (encoder velocity)
                    txtV.Text = BAToInt32(ucRespData, 9).ToString()
                Case "21" 'ER (error register)
                    txtER.Text = Val(CLng(ucRespData(9)) << 8 Or ucRespData(10))
                Case "rc" 'read coils
                    ' Only the first data byte is shown, as 0 to 255.
                    txtReadCoils.Text = Val(CLng(ucRespData(9))) & " dec."

                    ' Any nonzero bit test converts to True. Only the first four coils are shown.
                    chkC1.Checked = (ucRespData(9) And &H1) 'b0000 0001 (dec 1)
                    chkC2.Checked = (ucRespData(9) And &H2) 'b0000 0010 (dec 2)
                    chkC3.Checked = (ucRespData(9) And &H4) 'b0000 0100 (dec 4)
                    chkC4.Checked = (ucRespData(9) And &H8) 'b0000 1000 (dec 8)

                Case "ri" 'read discrete input states
                    txtIN.Text = Val(CLng(ucRespData(9))) & " dec."

                    chkIN1.Checked = (ucRespData(9) And &H1) 'b0000 0001 (dec 1)
                    chkIN2.Checked = (ucRespData(9) And &H2) 'b0000 0010 (dec 2)
                    chkIN3.Checked = (ucRespData(9) And &H4) 'b0000 0100 (dec 4)
                    chkIN4.Checked = (ucRespData(9) And &H8) 'b0000 1000 (dec 8)

                ' Unknown keys leave every box unchanged.
                Case Else
            End Select
        Catch ex As Exception
            ' A reply shorter than the indexes read here throws. Boxes not yet written keep their
            ' old text.
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same word order as the Long form above, but signed. Bytes AA BB CC DD become 0xCCDDAABB.
    ''' BitConverter reads the host byte order, which is low byte first on Windows.
    ''' </summary>
    Function BAToInt32(ByVal bbytes As Byte(), ByVal index As Integer) As Integer

        Dim intRes As Integer
        ' This allocates five bytes, and ToInt32 reads the first four.
        Dim bValue(4) As Byte
        bValue(0) = bbytes(index + 1)
        bValue(1) = bbytes(index)
        bValue(2) = bbytes(index + 3)
        bValue(3) = bbytes(index + 2)
        intRes = BitConverter.ToInt32(bValue, 0)
        Return intRes
    End Function

    ''' <summary>
    ''' Waits at least iTik milliseconds while still pumping messages. Other handlers, including
    ''' repeat clicks, can run during the wait.
    ''' </summary>
    Public Sub msDelay(ByRef iTik As Integer)
        iTimed_Out = 0                 'clear time out. this variable is modified for time out

        ' iTik is ByRef, so a caller's variable holding 0 or less is changed to 1.
        If iTik <= 0 Then iTik = 1          'just incase pass in value is 0 or less
        Dim swWait As Stopwatch = Stopwatch.StartNew()
        tDelay.Interval = iTik         'set the interval to what ever was passed to this sub
        tDelay.Enabled = True          'turn on tmrDelay, it starts running

        Do
            Application.DoEvents()
        Loop Until iTimed_Out OrElse (Not tDelay.Enabled AndAlso swWait.ElapsedMilliseconds >= iTik)     'enters into this loop. It will stay in it until timer sets iTimed_Out as true, or a nested call stopped the timer and the interval has passed
        tDelay.Enabled = False         'turn of timer. not needed it should already be off
        iTimed_Out = 0                 'clear any timer out
    End Sub

    ''' <summary>
    ''' Runs up to 32000 cycles: write a random value, poll until it settles, write zero, poll
    ''' again, then pause while chkRun is unchecked. The loop count is also sent as the transaction
    ''' ID.
    ''' </summary>
    Private Sub cmdTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTest.Click
        Dim lngTestLoop As UInteger
        Dim lngDly As UInteger
        Dim ulngTestLoop As UInteger = 0
        Dim blnTimedOut As Boolean = False
        Dim ucVals(4) As Byte
        txtTest.Text = ""
        For lngTestLoop = 1 To 32000
            txtLoopCnt.Text = lngTestLoop.ToString
            ulngTestLoop = lngTestLoop
            Try
                ' CByte rounds, so a draw just under the top gives 256 and overflows. The empty
                ' Catch then leaves this byte and the ones after it at their previous values.
                ucVals(0) = CByte((255 * Rnd) + 1)
                ucVals(1) = CByte((255 * Rnd) + 1)
                ' Rounding gives 0 to 4 here.
                ucVals(2) = CByte((4 * Rnd) + 0)
            Catch

            End Try
            'Set velocity to some random number 1 to 255 with random direction
            SetMBpacket(ulngTestLoop, 0, 11, 1, 16, 0, &H43, 0, 2, 4, CByte("&H" & Hex(ucVals(1))), CByte("&H" & Hex(ucVals(0))), 0, CByte("&H" & Hex(ucVals(2))))
            ' The frame set above uses function 16 to write two registers at 0x43, with length 11
            ' = unit 1 + function 1 + address 2 + quantity 2 + count 1 + data 4. If the drive uses
            ' the word order ReceiveMODBUS decodes, the value written is ucVals(2)*65536 +
            ' ucVals(1)*256 + ucVals(0). For example, 0, 20, 10 gives 5130. The hex string round
            ' trip leaves each byte unchanged.
            cmdSend1_Click(0, e)
            msDelay(1)
            txtTest.Text = txtTest.Text + txtRcvData.Text + vbCrLf
            lngDly = 0
            Do While blnTimedOut = False
                ' Preset to 1 so that only a reply writing 0 here ends the wait, not a zero left
                ' over from earlier.
                ucRespData(10) = CByte("1")

                ' Function 3 reads one register at 0x4A. The length is 6 = unit + function +
                ' address 2 + quantity 2.
                SetMBpacket(ulngTestLoop, 0, 6, 1, 3, 0, &H4A, 0, 1)
                cmdSend1_Click(0, e)
                msDelay(1)
                ' The test runs only while chkAbort is checked; unchecking it ends the test at the
                ' next check.
                If chkAbort.Checked = False Then Exit Sub
                Application.DoEvents()
                txtTest.Text = txtTest.Text + txtRcvData.Text + vbCrLf
                ' The string "0" is compared as a number, so this is true when the low byte of the
                ' reply is 0.
                If ucRespData(10) = "0" Then
                    blnTimedOut = True
                End If

                ' This reply is only logged and does not affect the loop condition.
                SetMBpacket(ulngTestLoop, 0, 6, 1, 3, 0, 7, 0, 2)
                cmdSend1_Click(0, e)
                txtTest.Text = txtTest.Text + txtRcvData.Text + vbCrLf
                Application.DoEvents()
                If chkAbort.Checked = False Then Exit Sub
                lngDly = lngDly + 1
            Loop
            blnTimedOut = False
            ' Writes 0 to the same two registers, then waits for the same 0x4A reading as above.
            SetMBpacket(ulngTestLoop, 0, 11, 1, 16, 0, &H43, 0, 2, 4, 0, 0, 0, 0)
            cmdSend1_Click(0, e)
            msDelay(1)
            txtTest.Text = txtTest.Text + txtRcvData.Text + vbCrLf
            Do While blnTimedOut = False
                ucRespData(10) = CByte("1")

                SetMBpacket(ulngTestLoop, 0, 6, 1, 3, 0, &H4A, 0, 1)
                cmdSend1_Click(0, e)
                msDelay(1)
                txtTest.Text = txtTest.Text + txtRcvData.Text + vbCrLf
                If ucRespData(10) = "0" Then
                    blnTimedOut = True
                End If
                Application.DoEvents()
                If chkAbort.Checked = False Then Exit Sub
            Loop
            blnTimedOut = False
            ' Pauses between cycles while chkRun is unchecked, checking every 500 ms.
            Do Until chkRun.Checked = True
                Application.DoEvents()
                msDelay(500)
                If chkAbort.Checked = False Then Exit Sub
            Loop


            ' Caps the log, because appending to an ever longer string gets slower each pass.
            If txtTest.TextLength > 20000 Then txtTest.Text = ""
            If chkAbort.Checked = False Then Exit Sub
        Next
        txtTest.Text = txtTest.Text + "Done" & vbCrLf
    End Sub
    ''' <summary>
    ''' Callers in this file pass, in order: transaction ID, protocol ID 0, length, unit ID 1,
    ''' function code, address high and low, quantity high and low, then for writes the byte count
    ''' and data. The length counts every byte after the length field: 6 for a read, 11 for a
    ''' two-register write. Omitted arguments show as &amp;H0.
    ''' </summary>
    Private Sub SetMBpacket(Optional ByVal ulMB0 As UInteger = 0,
        Optional ByVal ulMB1 As UInteger = 0,
        Optional ByVal ulMB2 As UInteger = 0,
        Optional ByVal ucMB3 As Byte = 0,
        Optional ByVal ucPD00 As Byte = 0,
        Optional ByVal ucPD01 As Byte = 0,
        Optional ByVal ucPD02 As Byte = 0,
        Optional ByVal ucPD03 As Byte = 0,
        Optional ByVal ucPD04 As Byte = 0,
        Optional ByVal ucPD05 As Byte = 0,
        Optional ByVal ucPD06 As Byte = 0,
        Optional ByVal ucPD07 As Byte = 0,
        Optional ByVal ucPD08 As Byte = 0,
        Optional ByVal ucPD09 As Byte = 0)
        ' The frame header is also called MODBUS Application Protocol (MBAP) header.
        ' The MBAP Header assures the compatibility with the modbus over serial line and modbus tcp communication.
        txtMBAP0.Text = "&H" & Hex(ulMB0).ToString             'Transaction ID 1
        txtMBAP1.Text = "&H" & Hex(ulMB1).ToString             'Transaction ID 2
        txtMBAP2.Text = "&H" & Hex(ulMB2).ToString             'Protocol ID
        txtMBAP3.Text = "&H" & Hex(ucMB3).ToString             'Length 2 bytes: Counts to the last byte in PDU
        ' The PDU consists of the elements listed below:
        ' * Field:
        '       Function code.
        ' * Field:
        '       Data 7n bytes.
        ' The function code defines the action that the unit will execute
        ' The data frame area contains
        ' DATA
        ' DATA 1
        ' DATA 2
        ' DATA 3
        ' DATA 4
        ' DATA 5
        txtPDU_00.Text = "&H" & Hex(ucPD00).ToString            'Unit ID 1 if fieldbus, 255 not used when TCPIP.
        txtPDU_01.Text = "&H" & Hex(ucPD01).ToString            'Function code 1
        txtPDU_02.Text = "&H" & Hex(ucPD02).ToString            'DATA
        txtPDU_03.Text = "&H" & Hex(ucPD03).ToString            'DATA 1 = number of words Hi
        txtPDU_04.Text = "&H" & Hex(ucPD04).ToString            'DATA 2 = number of words Lo
        txtPDU_05.Text = "&H" & Hex(ucPD05).ToString            'DATA 3 = number of bytes to write
        txtPDU_06.Text = "&H" & Hex(ucPD06).ToString            'DATA 4
        txtPDU_07.Text = "&H" & Hex(ucPD07).ToString            'DATA 5
        txtPDU_08.Text = "&H" & Hex(ucPD08).ToString            'DATA 6
        txtPDU_09.Text = "&H" & Hex(ucPD09).ToString            'DATA 7
    End Sub

    ''' <summary>
    ''' Sends a fixed sequence of terminal bytes paced by delays, downloads the chosen file, then
    ''' restores echo and leaves the form in its disconnected state.
    ''' </summary>
    Private Sub UpgradeMCode()
        Dim ucVals(6) As Byte
        Try
            'check to verify we are on the tcp tab
            If tabMain.SelectedIndex <> TABSEM_IDX Then 'TCP must be the active tab
                MsgBox("Selected tab must be 'SEM Port', with unit in upgrade mode and connected to port 503 via TCP.", MsgBoxStyle.Critical, "Error")
                Exit Sub
            End If
            If blnFACTORY = False Then blnUGinProc = True
            '   1. Select and then open the application file.
            '   - Select Upgrade Flash (Controller) and then browse for the VELLENO file.

            ofdOpenApp.FileName = "*.VELLENO"
            ' The dialog opens in the current working directory.
            ofdOpenApp.InitialDirectory = CurDir()

            If ofdOpenApp.ShowDialog = Windows.Forms.DialogResult.OK Then
                strDownloadFile = ofdOpenApp.FileName
                rtxtComWin.Text = rtxtComWin.Text + "PLEASE WAIT...." + vbCrLf
                ucVals(0) = &H7D 'send capture chr
                ucVals(1) = &H30 'Send echo off
                ucVals(2) = &H32 'Send echo off
                ucVals(3) = &H3A
                ucVals(4) = &H31 'SC1
                ucVals(5) = &H39
                send_socket(ucVals, 1)
                ' ReDim without Preserve zeroes the buffer, and each buffer has one element more
                ' than is filled, so that last element stays 0.
                ReDim ucVals(1)
                ucVals(0) = &H3 ' interrupt
                send_socket(ucVals, 1)
                ' Waits 1.5 s before the next command. Messages are still pumped during this and
                ' every later delay.
                msDelay(1500)   'Delay
                '      Send the following three commands.
                ReDim ucVals(8)
                ucVals(0) = &H3A 'interrupt build mode
                ucVals(1) = &H49 'interrupt build mode
                ucVals(2) = &H4D 'interrupt build mode
                ucVals(3) = &H53 'interrupt build mode
                ucVals(4) = &H49 'interrupt build mode
                ucVals(5) = &H6E
                ucVals(6) = &H63
                ucVals(7) = &HD
                send_socket(ucVals, 1)
                msDelay(1000)
                '   "MI",CR - Cause the node to enter build mode.
                '   When entering this command, the node must be first idle
                '   - these two commands must be sent immediately following the first command:
                '   "SU",CR - Clear the user memory.
                '   "MI",CR - Cause the node to enter build mode.
                ReDim ucVals(4)
                ucVals(0) = &H3A 'interrupt v
                ucVals(1) = &H3A 'interrupt v
                ucVals(2) = &H76 'interrupt v
                ucVals(3) = &HD  'interrupt to build mode
                send_socket(ucVals, 1)
                msDelay(1000)
                ucVals(0) = &H3A 'interrupt v
                ucVals(1) = &H3A 'interrupt v
                ucVals(2) = &H63 'interrupt v
                ucVals(3) = &HD  'interrupt to build mode
                send_socket(ucVals, 1)
                msDelay(1000)
                ucVals(0) = &H3A 'interrupt v
                ucVals(1) = &H3A 'interrupt v
                ucVals(2) = &H70 'interrupt v
                ucVals(3) = &HD  'interrupt to build mode
                send_socket(ucVals, 1)
                msDelay(1000)
                ucVals(0) = &H3A 'interrupt v
                ucVals(1) = &H3A 'interrupt v
                ucVals(2) = &H73 'interrupt v
                ucVals(3) = &HD  'interrupt to build mode
                send_socket(ucVals, 1)
                msDelay(1000)
                ucVals(0) = &H3A 'interrupt v
                ucVals(1) = &H3A 'interrupt v
                ucVals(2) = &H65 'interrupt v
                ucVals(3) = &HD  'interrupt to build mode
                send_socket(ucVals, 1)
                msDelay(1000)
                blnUGinProc = True 'tell program to expect "waiting for input" after interrupt chanrs
                ' strDownloadFile was set from the dialog above, before this step.
                DownloadUSERpgm()
                '   - these two commands must be sent immediately following the first command:
                ReDim ucVals(1)
                ucVals(0) = &H3 ' interrupt
                send_socket(ucVals, 1)
                ReDim ucVals(6)
                '   "MI",CR - Cause the node to enter build mode.
                '   When entering this command, the node must be first idle
                ucVals(0) = &H7D '
                ucVals(1) = &H30 ' back to normal echo ON
                ucVals(2) = &H32 ' back to normal echo ON
                ucVals(3) = &H3A '
                ucVals(4) = &H31 'SC1
                ucVals(5) = &H31 ' back to normal echo ON
                send_socket(ucVals, 1)
                msDelay(1000)
                ReDim ucVals(1)
                msDelay(1000)
                ' Shows the disconnected state; the user must cycle power and reconnect.
                cmdConnect.Text = "Connect"
                cmdConnect.ForeColor = Color.Black
                txtConnectBox.Text = ""
                MsgBox("Cycle power on drive then reconnect.", MsgBoxStyle.Critical, "Cycle Power")
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        ' Reached after success, a cancelled dialog or an exception, so the flag is always
        ' cleared. The COMPLETE line is printed in all three cases.
        blnUGinProc = False
        rtxtComWin.Text = rtxtComWin.Text + "...COMPLETE" + vbCrLf
    End Sub

    ''' <summary>
    ''' Turns each group of combo boxes red, and disables cmdSetAsyObj, when their texts are not all
    ''' found in that group's list.
    ''' </summary>
    Private Sub VerifyASObjVals()
        Dim iVal As Integer = 0
        Dim iIdx As Integer
        Try
            ' Enabled first and then disabled by any failing group. After a fresh connection the
            ' button is only ever disabled here.
            If blnFreshConn = False Then cmdSetAsyObj.Enabled = True
            'instances 100, 101
            For iIdx = 0 To strBITary100.Length - 1
                ' Each list entry counts once even if it matches both boxes. Two boxes holding the
                ' same text give 1 and fail, so a pass needs distinct entries, assuming the list
                ' has no duplicates.
                If (strBITary100(iIdx) = cboAOins100_0.Text) Or (strBITary100(iIdx) = cboAOins100_1.Text) Then iVal = iVal + 1
            Next
            If iVal = 2 Then
                cboAOins100_0.ForeColor = Color.Black
                cboAOins100_1.ForeColor = Color.Black
            Else
                cmdSetAsyObj.Enabled = False
                cboAOins100_0.ForeColor = Color.Red
                cboAOins100_1.ForeColor = Color.Red
            End If
            'instance 102
            iVal = 0
            For iIdx = 0 To strU8ary100.Length - 1
                ' This is a single box, so any one match passes.
                If (strU8ary100(iIdx) = cboAOins100_2.Text) Then iVal = 1
            Next
            If iVal = 1 Then
                cboAOins100_2.ForeColor = Color.Black
            Else
                cboAOins100_2.ForeColor = Color.Red
                cmdSetAsyObj.Enabled = False
            End If
            'instances 105-107
            iVal = 0
            For iIdx = 0 To strI32ary100.Length - 1
                ' Same counting as above: all three boxes must hold different list entries.
                If (strI32ary100(iIdx) = cboAOins100_5.Text) Or (strI32ary100(iIdx) = cboAOins100_6.Text) Or (strI32ary100(iIdx) = cboAOins100_7.Text) Then iVal = iVal + 1
            Next
            If iVal = 3 Then
                cboAOins100_5.ForeColor = Color.Black
                cboAOins100_6.ForeColor = Color.Black
                cboAOins100_7.ForeColor = Color.Black
            Else
                cmdSetAsyObj.Enabled = False
                cboAOins100_5.ForeColor = Color.Red
                cboAOins100_6.ForeColor = Color.Red
                cboAOins100_7.ForeColor = Color.Red
            End If
            'instance 112-121
            iVal = 0
            For iIdx = 0 To strI32ary112.Length - 1
                ' Seven boxes, so a pass needs seven different matches. cboAOins112_4 to _6 and
                ' _11 to _12 are checked against the U8 list below.
                If (strI32ary112(iIdx) = cboAOins112_0.Text) Or (strI32ary112(iIdx) = cboAOins112_1.Text) Or (strI32ary112(iIdx) = cboAOins112_2.Text) Or (strI32ary112(iIdx) = cboAOins112_3.Text) _
                        Or (strI32ary112(iIdx) = cboAOins112_8.Text) Or (strI32ary112(iIdx) = cboAOins112_9.Text) Or (strI32ary112(iIdx) = cboAOins112_10.Text) Then iVal = iVal + 1
            Next
            If iVal = 7 Then
                cboAOins112_0.ForeColor = Color.Black
                cboAOins112_1.ForeColor = Color.Black
                cboAOins112_2.ForeColor = Color.Black
                cboAOins112_3.ForeColor = Color.Black
                cboAOins112_8.ForeColor = Color.Black
                cboAOins112_9.ForeColor = Color.Black
                cboAOins112_10.ForeColor = Color.Black
            Else
                cmdSetAsyObj.Enabled = False
                cboAOins112_0.ForeColor = Color.Red
                cboAOins112_1.ForeColor = Color.Red
                cboAOins112_2.ForeColor = Color.Red
                cboAOins112_3.ForeColor = Color.Red
                cboAOins112_8.ForeColor = Color.Red
                cboAOins112_9.ForeColor = Color.Red
                cboAOins112_10.ForeColor = Color.Red
            End If
            'instance 122-127
            iVal = 0
            For iIdx = 0 To strU8ary112.Length - 1
                ' Five boxes, so a pass needs five different matches.
                If (strU8ary112(iIdx) = cboAOins112_4.Text) Or (strU8ary112(iIdx) = cboAOins112_5.Text) Or (strU8ary112(iIdx) = cboAOins112_6.Text) _
                        Or (strU8ary112(iIdx) = cboAOins112_11.Text) Or (strU8ary112(iIdx) = cboAOins112_12.Text) Then iVal = iVal + 1
            Next
            If iVal = 5 Then
                cboAOins112_4.ForeColor = Color.Black
                cboAOins112_5.ForeColor = Color.Black
                cboAOins112_6.ForeColor = Color.Black
                cboAOins112_11.ForeColor = Color.Black
                cboAOins112_12.ForeColor = Color.Black
            Else
                cmdSetAsyObj.Enabled = False
                cboAOins112_4.ForeColor = Color.Red
                cboAOins112_5.ForeColor = Color.Red
                cboAOins112_6.ForeColor = Color.Red
                cboAOins112_11.ForeColor = Color.Red
                cboAOins112_12.ForeColor = Color.Red
            End If
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sends every key press with a code up to 255 at once as one byte, including Enter and Backspace, whether or not
    ''' local echo is on.
    ''' </summary>
    Private Sub txtLineCmd_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLineCmd.KeyPress
        Dim ucChars(0) As Byte
        If AscW(e.KeyChar) > 255 Then Exit Sub

        If chkLocalEcho.Checked = True Then rtxtComWin.Text = rtxtComWin.Text + e.KeyChar
        rtxtComWin.SelectionStart = rtxtComWin.Text.Length
        ' Character codes above 255 returned above, so this code fits the Byte.
        ucChars(0) = AscW(e.KeyChar)
        send_socket(ucChars, 1)
        ' KeyPress runs before the key is added, so the count excludes the current character.
        If txtLineCmd.TextLength >= 32500 Then txtLineCmd.Text = ""
    End Sub

    Private Sub cmdFC_2B_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFC_2B.Click
        Build_DeviceID()
    End Sub


End Class
