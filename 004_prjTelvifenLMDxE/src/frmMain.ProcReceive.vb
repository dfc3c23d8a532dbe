' Decodes each packet raised by csSock's Receive event and shows it on the form, choosing the
' layout by the tab selected in tabMain. Every packet is first counted and logged as hex in
' frmTraffic. Tabs other than the SEM, CFG, EIP and PNIO tabs get a header-and-data breakdown in
' txtRcvFnc and txtRcvData. The four named tabs instead read the packet as text, as a reply keyed
' by its first byte, or as a block of fixed-offset fields. On the Test and Modbus tabs the packet
' is then copied into ucRespData, and the Modbus tab hands it on to ReceiveMODBUS with strCaller,
' which is cleared after that call.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Runs once per packet; every step sits inside the Try, so a packet too short for the offsets
	''' a branch reads raises an index exception that the Catch reports, and the rest of that
	''' packet's handling is skipped.
	''' </summary>
	Private Sub ProcReceive(ByVal ucTmpBytes() As Byte) Handles csSock.Receive
        Dim uctrlObj As Control
        ' UShort is enough because no loop here runs past index 253 or past the packet length.
        Dim I As UShort 'reusable integer variable to act as an index
        ' Holds the 1-based position of the first colon in a search reply; 0 means no colon was
        ' found.
        Dim intJunk As Integer
        Dim UpLim As Integer
        Dim strRcv As String
        Dim k As UShort
        ' Receives the 32 characters of the PNIO name taken from bytes 25 to 56.
        Dim ucAryHolder() As Char
        ' While blnUGinProc is set, packets are dropped before they are counted or logged.
        If blnUGinProc Then Exit Sub
        strRcv = ""
        intJunk = 0
        Try
            ' The drop needs both conditions, so with blnFACTORY false the checkbox has no effect.
            If chkDontProc.Checked = True And blnFACTORY = True Then Exit Sub
            dblEndTime = Microsoft.VisualBasic.DateAndTime.Timer
            lngRcvPktCnt = lngRcvPktCnt + 1
            frmTraffic.lblRxCnt.Text = lngRcvPktCnt.ToString
            UpLim = ucTmpBytes.Length

            ' Each packet is logged as "<count>)- " and then each byte as two hex digits and a
            ' colon; packet 3 holding 0x00, 0x0A logs "3)- 00:0A:" followed by a blank line.
            frmTraffic.txtRx.Text = frmTraffic.txtRx.Text & lngRcvPktCnt.ToString & ")- "
            For I = 0 To UpLim - 1
                frmTraffic.txtRx.Text = frmTraffic.txtRx.Text & Hex(ucTmpBytes(I)).ToString.PadLeft(2, "0"c) & ":"
            Next
            frmTraffic.txtRx.Text = frmTraffic.txtRx.Text & vbCrLf & vbCrLf
            ' The assignment stores a reference to the same array, so ucRcvBufCpy holds the packet
            ' as it was received.
            ucRcvBufCpy = ucTmpBytes 'Back up the receive buffer

            ' This branch always reads bytes 0 to 7, so a packet shorter than eight bytes ends in
            ' the Catch.
            If tabMain.SelectedIndex <> TABSEM_IDX And tabMain.SelectedIndex <> TABCFG_IDX And tabMain.SelectedIndex <> TABEIP_IDX And tabMain.SelectedIndex <> TABPNIO_IDX Then
                txtRcvFnc.Text = "0x" & Hex(ucTmpBytes(7))
                ' Only the second byte of each pair is padded, so bytes 0x00 and 0x05 display as
                ' "TransID:0x005".
                txtRcvData.Text = "TransID:0x" & Hex(ucTmpBytes(0)) & Hex(ucTmpBytes(1)).PadLeft(2, "0"c)
                txtRcvData.Text = txtRcvData.Text & "; Protocol:0x" & Hex(ucTmpBytes(2)) & Hex(ucTmpBytes(3)).PadLeft(2, "0"c)
                txtRcvData.Text = txtRcvData.Text & "; Length:0x" & Hex(ucTmpBytes(4)) & Hex(ucTmpBytes(5)).PadLeft(2, "0"c)
                txtRcvData.Text = txtRcvData.Text & "; Unit_ID:0x" & Hex(ucTmpBytes(6))
                txtRcvData.Text = txtRcvData.Text & "; Function_Code:0x" & Hex(ucTmpBytes(7))
                If UpLim > 8 Then txtRcvData.Text = txtRcvData.Text & "; Data(01):0x" & Hex(ucTmpBytes(8))
                If UpLim > 9 Then txtRcvData.Text = txtRcvData.Text & "; Data(02):0x" & Hex(ucTmpBytes(9))
                If UpLim > 10 Then txtRcvData.Text = txtRcvData.Text & "; Data(03):0x" & Hex(ucTmpBytes(10))
                If UpLim > 11 Then txtRcvData.Text = txtRcvData.Text & "; Data(04):0x" & Hex(ucTmpBytes(11))
                If UpLim > 12 Then txtRcvData.Text = txtRcvData.Text & "; Data(05):0x" & Hex(ucTmpBytes(12))
                If UpLim > 13 Then txtRcvData.Text = txtRcvData.Text & "; Data(06):0x" & Hex(ucTmpBytes(13))
                If UpLim > 14 Then txtRcvData.Text = txtRcvData.Text & "; Data(07):0x" & Hex(ucTmpBytes(14))
                If UpLim > 15 Then txtRcvData.Text = txtRcvData.Text & "; Data(08):0x" & Hex(ucTmpBytes(15))
                If UpLim > 16 Then txtRcvData.Text = txtRcvData.Text & "; Data(09):0x" & Hex(ucTmpBytes(16))
                ' Data numbers continue from Data(09) as I - 7, so byte 17 is Data(10); the loop
                ' stops at the first index that is not below the packet length, and bytes past
                ' index 253 are not shown.
                For I = 17 To 253 'Display all of the data but get to the last.
                    If UpLim > I Then
                        txtRcvData.Text = txtRcvData.Text & "; Data(" & (I - 7).ToString & "):0x" & Hex(ucTmpBytes(I))
                    Else
                        Exit For
                    End If
                Next I
                lblDebugTime.Text = (dblEndTime - dblBeginTime).ToString
                ' lblMaxTime keeps the largest round-trip time seen so far, compared as numbers
                ' through Val rather than as text.
                If Val(lblDebugTime.Text) > Val(lblMaxTime.Text) Then lblMaxTime.Text = lblDebugTime.Text
                ' Function bytes from 129 to 255 give pending window messages a chance to run, but
                ' only while chkERpause is checked.
                If chkERpause.Checked = True And ucTmpBytes(7) > 128 Then System.Windows.Forms.Application.DoEvents()
            Else
                If tabMain.SelectedIndex = TABSEM_IDX Then
                    For I = 0 To UpLim
                        If UpLim > I Then
                            ' Byte 10 is skipped so that lines are not broken twice, and every
                            ' other byte is appended as one character.
                            If ucTmpBytes(I) <> 10 Then rtxtComWin.Text = rtxtComWin.Text & Chr(ucTmpBytes(I)) 'Format Carriage Returns
                            rtxtComWin.SelectionStart = rtxtComWin.Text.Length
                            ' Once the window holds 32500 characters it is emptied, so its text
                            ' never grows past that size.
                            If rtxtComWin.TextLength >= 32500 Then rtxtComWin.Text = ""
                        Else
                            Exit For
                        End If
                    Next I
                ElseIf tabMain.SelectedIndex = TABCFG_IDX Then 'Details
                    ' On this tab the first byte selects the kind of reply, and any first byte not
                    ' matched below is ignored.
                    If ucTmpBytes(0) = &H40 Then '@version incoming
                        If ucTmpBytes(1) = &H56 And ucTmpBytes(2) = &H45 And ucTmpBytes(3) = &H52 Then
                            ' The version is the seven characters in bytes 4 to 10, so this reply
                            ' must be at least 11 bytes long.
                            txtAppVer.Text = Chr(ucTmpBytes(4)) & Chr(ucTmpBytes(5)) & Chr(ucTmpBytes(6)) & Chr(ucTmpBytes(7)) & Chr(ucTmpBytes(8)) & Chr(ucTmpBytes(9)) & Chr(ucTmpBytes(10))
                            fraEthVER.ForeColor = Color.Black
                            ' blnZENNENIXadded keeps the extra entry from being added again on
                            ' later version replies. ReDim Preserve grows strU8ary112 by one, so
                            ' the array and the combo gain the same entry.
                            If Microsoft.VisualBasic.Left(txtAppVer.Text, 3) = "2.7" And blnZENNENIXadded = False Then
                                ReDim Preserve strU8ary112(strU8ary112.Length)
                                strU8ary112(strU8ary112.Length - 1) = "Rx"
                                cboAOins112_12.Items.Add("Rx")
                                blnZENNENIXadded = True
                            End If
                        Else
                            ' The six MAC bytes arrive with the highest part first, so byte 1 goes
                            ' to txtMACaddy5; each byte is shown as a decimal number.
                            txtMACaddy5.Text = ucTmpBytes(1)
                            txtMACaddy4.Text = ucTmpBytes(2)
                            txtMACaddy3.Text = ucTmpBytes(3)
                            txtMACaddy2.Text = ucTmpBytes(4)
                            txtMACaddy1.Text = ucTmpBytes(5)
                            txtMACaddy0.Text = ucTmpBytes(6)
                            fraMAC.ForeColor = Color.Black
                        End If
                    ElseIf ucTmpBytes(0) = &H24 Then
                        If ucTmpBytes(1) = &H4F And ucTmpBytes(2) = &H4B Then
                            fraMAC.ForeColor = Color.Black
                            fraMAC.Text = "MAC Address: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                        Else
                            fraMAC.ForeColor = Color.Red
                            fraMAC.Text = "MAC Address: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                        End If
                    ElseIf ucTmpBytes(0) = &H25 Then 'Starting Ethernet data
                        ' The PNIO fields are hidden, the alternate-port controls are enabled, and
                        ' the application choice is reset here; later flags in the same packet may
                        ' override each of these.
                        txtPNIOdn.Visible = False
                        lblPNIOdn.Visible = False
                        cmdProfiDn.Visible = False
                        txtSEMaltPort.Enabled = True
                        lblSEMport.Enabled = True
                        cmdAltSEMportWR.Enabled = True
                        ' The IP address arrives highest part first, in bytes 1 to 4.
                        txtIPaddy3.Text = ucTmpBytes(1)
                        txtIPaddy2.Text = ucTmpBytes(2)
                        txtIPaddy1.Text = ucTmpBytes(3)
                        txtIPaddy0.Text = ucTmpBytes(4)
                        cboApp.SelectedIndex = 0
                        fraApp.Enabled = False
                        lblEIPwarning.Enabled = True
                        ' Once the packet is longer than five bytes, the subnet mask is read from
                        ' bytes 6 to 9 and the port from bytes 13 and 14, and bytes 10 to 12 are
                        ' not read.
                        If UpLim > 5 Then '454
                            txtSubMsk3.Text = ucTmpBytes(6)
                            txtSubMsk2.Text = ucTmpBytes(7)
                            txtSubMsk1.Text = ucTmpBytes(8)
                            txtSubMsk0.Text = ucTmpBytes(9)
                            ' The port is big-endian, so bytes 0x1F and 0x90 give 31 * 256 + 144 =
                            ' 8080.
                            txtSEMaltPort.Text = (ucTmpBytes(13) * 256) + ucTmpBytes(14)
                            If UpLim > 15 Then
                                txtGateWY3.Text = ucTmpBytes(16)
                                txtGateWY2.Text = ucTmpBytes(17)
                                txtGateWY1.Text = ucTmpBytes(18)
                                txtGateWY0.Text = ucTmpBytes(19)
                                If UpLim > 20 Then
                                    ' Only the exact value 0x80 enables the application frame;
                                    ' then the low two bits of byte 21 being 2 select entry 1, so
                                    ' 0x06 gives 0x06 And 3 = 2.
                                    If ucTmpBytes(20) = &H80 Then ' on is a 10xxxxxx
                                        fraApp.Visible = True
                                        fraApp.Enabled = True
                                        cboApp.SelectedIndex = 0
                                        If (ucTmpBytes(21) And &H3) = &H2 Then
                                            cboApp.SelectedIndex = 1
                                            fraApp.ForeColor = Color.Black
                                            lblEIPwarning.Enabled = False
                                        End If
                                    End If
                                    ' The I/O test setting is changed only when byte 22 is exactly
                                    ' 0x86, with byte 23 equal to 1 selecting entry 1 and any
                                    ' other value entry 0.
                                    If UpLim > 22 Then ' what is the flag for I/O test (this is the easy way, but not the best coding intent)
                                        If ucTmpBytes(22) = &H86 Then
                                            If ucTmpBytes(23) = &H1 Then
                                                cboIOtest.SelectedIndex = 1
                                            Else
                                                cboIOtest.SelectedIndex = 0
                                            End If
                                            fraIOtest.ForeColor = Color.Black
                                        End If
                                    End If
                                    If UpLim > 24 Then
                                        ' Bit 2 of byte 21 switches the tab to PNIO mode; byte 21
                                        ' = 0x06 sets both this bit and the application choice
                                        ' above, and the name read then needs a packet of at least
                                        ' 57 bytes.
                                        If (ucTmpBytes(21) And &H4) = &H4 Then
                                            fraApp.Visible = False
                                            txtSEMaltPort.Enabled = False : lblSEMport.Enabled = False : cmdAltSEMportWR.Enabled = False
                                            txtPNIOdn.Visible = True : lblPNIOdn.Visible = True : cmdProfiDn.Visible = True
                                            ReDim ucAryHolder(31)
                                            For k = 0 To 31
                                                ucAryHolder(k) = Chr(ucTmpBytes(k + 25))
                                            Next
                                            txtPNIOdn.Text = New String(ucAryHolder)
                                        End If
                                    End If
                                End If
                            Else
                                ' A packet of 6 to 15 bytes carries no gateway, so the four fields
                                ' show N/A.
                                txtGateWY3.Text = "N/A"
                                txtGateWY2.Text = "N/A"
                                txtGateWY1.Text = "N/A"
                                txtGateWY0.Text = "N/A"
                            End If
                            fraIPaddy.ForeColor = Color.Black
                            txtSEMaltPort.ForeColor = Color.Black
                        End If
                    ElseIf ucTmpBytes(0) = &H7B Then 'Starting Ethernet data
                        txtSubMsk3.Text = ucTmpBytes(1)
                        txtSubMsk2.Text = ucTmpBytes(2)
                        txtSubMsk1.Text = ucTmpBytes(3)
                        txtSubMsk0.Text = ucTmpBytes(4)
                        fraIPaddy.ForeColor = Color.Black
                    ElseIf ucTmpBytes(0) = &H21 Then
                        If ucTmpBytes(1) = &H4F And ucTmpBytes(2) = &H4B Then
                            fraIPaddy.ForeColor = Color.Black
                            txtSEMaltPort.ForeColor = Color.Black
                            fraApp.ForeColor = Color.Black
                            fraIPaddy.Text = "IP Address /Subnet Mask/Alt.SEM Port: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                        Else
                            fraIPaddy.ForeColor = Color.Red
                            fraIPaddy.Text = "IP Address /Subnet Mask/Alt.SEM Port: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                        End If
                    ElseIf ucTmpBytes(0) = &H6 Then 'Response to an search query 0706
                        'Receive broadcast data
                        For I = 1 To UpLim - 1
                            ' The whole reply after byte 0 is shown, but the text kept for the
                            ' address list starts at byte 2.
                            txtBroadcast.Text = txtBroadcast.Text & Chr(ucTmpBytes(I))
                            If I > 1 Then strRcv = strRcv & Chr(ucTmpBytes(I))
                        Next I
                        txtBroadcast.Text = txtBroadcast.Text & vbCrLf
                        txtBroadcast.Text = txtBroadcast.Text & "**************************************" & vbCrLf
                        intJunk = InStr(strRcv, ":")
                        If (intJunk > 0) Then
                            strRcv = Microsoft.VisualBasic.Left(strRcv, intJunk - 1)
                            cboIPAddy.Items.Add(strRcv)
                        End If
                    ElseIf ucTmpBytes(0) = &H60 Then
                        If ucTmpBytes(1) = &H4F And ucTmpBytes(2) = &H4B Then
                            fraTftpd.ForeColor = Color.Black
                            fraTftpd.Text = "Tftpd Server IP: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                        Else
                            fraTftpd.ForeColor = Color.Red
                            fraTftpd.Text = "Tftpd Server IP: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                        End If
                    ElseIf ucTmpBytes(0) = &H7D Then 'Starting Ethernet data
                        txtTFaddy3.Text = ucTmpBytes(1)
                        txtTFaddy2.Text = ucTmpBytes(2)
                        txtTFaddy1.Text = ucTmpBytes(3)
                        txtTFaddy0.Text = ucTmpBytes(4)
                        fraTftpd.ForeColor = Color.Black
                    ElseIf ucTmpBytes(0) = &H7C Then 'Starting Ethernet data
                        ' The file name is cleared first so that the reply replaces it, and every
                        ' byte after byte 0 becomes one character.
                        txtTfFileName.Text = ""
                        For I = 1 To UpLim - 1
                            txtTfFileName.Text = txtTfFileName.Text & Chr(ucTmpBytes(I)).ToString
                        Next
                        fraTftpdFile.ForeColor = Color.Black
                        txtTfFileName.ForeColor = Color.Black
                    ElseIf ucTmpBytes(0) = &H7E Then
                        If ucTmpBytes(1) = &H4F And ucTmpBytes(2) = &H4B Then
                            fraTftpdFile.ForeColor = Color.Black
                            txtTfFileName.ForeColor = Color.Black
                            fraTftpdFile.Text = "Ethernet Upgrade File Name: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                        Else
                            fraTftpdFile.ForeColor = Color.Red
                            fraTftpdFile.Text = "Ethernet Upgrade File Name: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                        End If
                    ElseIf ucTmpBytes(0) = &H23 Then
                        ' When frmTFTP is open the result is written into its message box, and
                        ' otherwise message boxes are shown instead.
                        If My.Application.OpenForms.Cast(Of Form).Contains(frmTFTP) Then
                            If ucTmpBytes(1) = &H4F And ucTmpBytes(2) = &H4B Then
                                frmTFTP.txtMessage.Text = "Successfully entered Ethernet firmware upgrade mode."
                            Else
                                frmTFTP.txtMessage.Text = "Error entering Ethernet firmware upgrade mode!"
                            End If
                        Else
                            If ucTmpBytes(1) = &H4F And ucTmpBytes(2) = &H4B Then
                                MsgBox("Successfully entered Ethernet firmware upgrade mode.", MsgBoxStyle.OkOnly, Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)))
                                MsgBox("Cycle power to upgrade Ethernet firmware via Tftpd server.", vbInformation, "OK to cycle power now")
                            Else
                                MsgBox("Error entering Ethernet firmware upgrade mode.", vbCritical, Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4)))
                            End If
                        End If
                    ElseIf ucTmpBytes(0) = &H84 Then
                        If ucTmpBytes(1) = &H4F And ucTmpBytes(2) = &H4B Then
                            fraCC700.ForeColor = Color.Black
                            fraCC700.Text = "MD-CC700 gateway COM port Baud sync:"
                            ' Byte 4 minus 49 selects the rate, so byte 4 = 54 gives 5 and "
                            ' 9600"; for case 7, byte 3 separates 38400 from 4800, and any value
                            ' not listed shows bytes 3 and 4 as text.
                            Select Case CInt(ucTmpBytes(4)) - 49
                                Case 0 ' 1 incoming.
                                    fraCC700.Text = fraCC700.Text & " 115200"
                                Case 7 ' 8 incoming.
                                    If ucTmpBytes(3) = &H33 Then
                                        fraCC700.Text = fraCC700.Text & " 38400"
                                    Else
                                        fraCC700.Text = fraCC700.Text & " 4800"
                                    End If
                                Case 8 ' 9 incoming.
                                    fraCC700.Text = fraCC700.Text & " 19200"
                                Case 5 ' 6 incoming.
                                    fraCC700.Text = fraCC700.Text & " 9600"
                                Case Else
                                    fraCC700.Text = fraCC700.Text & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                            End Select
                            ToolTip1.SetToolTip(lblGateway, Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4)))
                        Else
                            fraCC700.ForeColor = Color.Red
                            ' This failure text uses bytes 1 to 3, while the other failure
                            ' branches show bytes 0 to 4.
                            fraCC700.Text = "MD-CC700 gateway COM port Baud sync: " & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3))
                        End If
                    Else 'Omit any Ethernet string.
                    End If
                ElseIf tabMain.SelectedIndex = TABEIP_IDX Then 'Assembly Objects
                    ' Each combo takes two characters on a four-byte stride: slot n of the list
                    ' reads bytes 4n + 3 and 4n + 4, so 100_0 reads 3 and 4, and 112_12, as slot
                    ' 20, reads 83 and 84; slots 100_3, 100_4 and 112_7 are skipped, and the
                    ' packet needs at least 85 bytes.
                    If ucTmpBytes(0) = &H83 And ucTmpBytes(1) = 58 Then
                        cboAOins100_0.Text = Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                        cboAOins100_1.Text = Chr(ucTmpBytes(7)) & Chr(ucTmpBytes(8))
                        cboAOins100_2.Text = Chr(ucTmpBytes(11)) & Chr(ucTmpBytes(12))
                        cboAOins100_5.Text = Chr(ucTmpBytes(23)) & Chr(ucTmpBytes(24))
                        cboAOins100_6.Text = Chr(ucTmpBytes(27)) & Chr(ucTmpBytes(28))
                        cboAOins100_7.Text = Chr(ucTmpBytes(31)) & Chr(ucTmpBytes(32))
                        cboAOins112_0.Text = Chr(ucTmpBytes(35)) & Chr(ucTmpBytes(36))
                        cboAOins112_1.Text = Chr(ucTmpBytes(39)) & Chr(ucTmpBytes(40))
                        cboAOins112_2.Text = Chr(ucTmpBytes(43)) & Chr(ucTmpBytes(44))
                        cboAOins112_3.Text = Chr(ucTmpBytes(47)) & Chr(ucTmpBytes(48))
                        cboAOins112_4.Text = Chr(ucTmpBytes(51)) & Chr(ucTmpBytes(52))
                        cboAOins112_5.Text = Chr(ucTmpBytes(55)) & Chr(ucTmpBytes(56))
                        cboAOins112_6.Text = Chr(ucTmpBytes(59)) & Chr(ucTmpBytes(60))
                        cboAOins112_8.Text = Chr(ucTmpBytes(67)) & Chr(ucTmpBytes(68))
                        cboAOins112_9.Text = Chr(ucTmpBytes(71)) & Chr(ucTmpBytes(72))
                        cboAOins112_10.Text = Chr(ucTmpBytes(75)) & Chr(ucTmpBytes(76))
                        cboAOins112_11.Text = Chr(ucTmpBytes(79)) & Chr(ucTmpBytes(80))
                        cboAOins112_12.Text = Chr(ucTmpBytes(83)) & Chr(ucTmpBytes(84))
                        blnFreshConn = False
                        fraIns100.ForeColor = Color.Black : fraIns112.ForeColor = Color.Black
                        ' Runs only after all the combos above have been filled from this packet.
                        VerifyASObjVals()
                    End If
                    ' This check is a separate If rather than part of the one above, so a packet
                    ' can meet both.
                    If ucTmpBytes(0) = &H83 And ucTmpBytes(1) = &H4F And ucTmpBytes(2) = &H4B Then
                        fraIns100.ForeColor = Color.Black
                        fraIns112.ForeColor = Color.Black
                        fraAssyObj.Text = "Assembly Object (0x04) : " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                    ElseIf ucTmpBytes(0) = &H83 And ucTmpBytes(1) = &H45 And ucTmpBytes(2) = &H52 Then
                        fraIns100.ForeColor = Color.Red
                        fraIns112.ForeColor = Color.Red
                        fraAssyObj.Text = "Assembly Object (0x04) : " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                    End If
                    ' On this tab the 0x25 reply is used only for the I/O test flag at bytes 22
                    ' and 23, at the same offsets as on the CFG tab; a reply of 22 bytes or fewer
                    ' resets the choice and disables the set button.
                    If ucTmpBytes(0) = &H25 And UpLim > 22 Then '454
                        If ucTmpBytes(22) = &H86 Then
                            If ucTmpBytes(23) = &H1 Then
                                cboIOtest.SelectedIndex = 1
                            Else
                                cboIOtest.SelectedIndex = 0
                            End If
                        End If
                        fraIOtest.ForeColor = Color.Black : cmdSetIOtest.Enabled = True
                    ElseIf ucTmpBytes(0) = &H25 And UpLim <= 22 Then '454
                        cboIOtest.SelectedIndex = 0 : cmdSetIOtest.Enabled = False
                    End If
                    If ucTmpBytes(0) = &H21 Then
                        If ucTmpBytes(1) = &H4F And ucTmpBytes(2) = &H4B Then
                            fraIOtest.ForeColor = Color.Black : fraIOtest.Text = "I/O Implicit connection test: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                        Else
                            fraIOtest.ForeColor = Color.Red : fraIOtest.Text = "I/O Implicit connection test: " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                        End If
                        ' The set button is enabled again after either result.
                        cmdSetIOtest.Enabled = True
                    End If
                ElseIf tabMain.SelectedIndex = TABPNIO_IDX Then 'IO Upicker
                    ' Labels are matched through Tag, which must be "l" followed by an integer n;
                    ' a Tag whose remainder is not a number raises an exception that the Catch
                    ' reports.
                    If ucTmpBytes(0) = &H83 And ucTmpBytes(1) = &H3B Then
                        For Each uctrlObj In Me.tabIOouts.Controls
                            If TypeOf uctrlObj Is Label Then
                                If InStr(Microsoft.VisualBasic.Left(uctrlObj.Tag, 1), "l") > 0 And uctrlObj.Name <> "lblO27" And uctrlObj.Name <> "lblO29" And uctrlObj.Name <> "lblO30" And uctrlObj.Name <> "lblO31" And uctrlObj.Name <> "lblO34" And uctrlObj.Name <> "lblO35" And uctrlObj.Name <> "lblO36" And uctrlObj.Name <> "lblO37" Then
                                    ' Label n shows bytes 2n + 68 and 2n + 69, so Tag "l3" reads
                                    ' bytes 74 and 75; the eight labels named above are left
                                    ' unchanged.
                                    uctrlObj.Text = Chr(ucTmpBytes(CInt(Microsoft.VisualBasic.Right(uctrlObj.Tag, Len(uctrlObj.Tag) - 1)) + (68 + CInt(Microsoft.VisualBasic.Right(uctrlObj.Tag, Len(uctrlObj.Tag) - 1))))) & Chr(ucTmpBytes(CInt(Microsoft.VisualBasic.Right(uctrlObj.Tag, Len(uctrlObj.Tag) - 1)) + (69 + CInt(Microsoft.VisualBasic.Right(uctrlObj.Tag, Len(uctrlObj.Tag) - 1)))))
                                    uctrlObj.ForeColor = Color.Black
                                End If
                            End If
                        Next uctrlObj
                        For Each uctrlObj In Me.tabIOins.Controls
                            If TypeOf uctrlObj Is Label Then
                                If InStr(Microsoft.VisualBasic.Left(uctrlObj.Tag, 1), "l") > 0 Then
                                    ' For input labels the offset is n - (76 - n) = 2n - 76, so
                                    ' Tag "l40" reads bytes 4 and 5.
                                    uctrlObj.Text = Chr(ucTmpBytes(CInt(Microsoft.VisualBasic.Right(uctrlObj.Tag, Len(uctrlObj.Tag) - 1)) - (76 - CInt(Microsoft.VisualBasic.Right(uctrlObj.Tag, Len(uctrlObj.Tag) - 1))))) & Chr(ucTmpBytes(CInt(Microsoft.VisualBasic.Right(uctrlObj.Tag, Len(uctrlObj.Tag) - 1)) - (75 - CInt(Microsoft.VisualBasic.Right(uctrlObj.Tag, Len(uctrlObj.Tag) - 1)))))
                                    uctrlObj.ForeColor = Color.Black
                                End If
                            End If
                        Next uctrlObj
                        fraPNIOdata.ForeColor = Color.Black
                        fraPNIOdata.Text = "IO Data : Rcv."
                    End If
                    ' These two checks match the lowercase forms of the reply bytes and are
                    ' independent of the data block above.
                    If ucTmpBytes(0) = &H83 And ucTmpBytes(1) = &H6F And ucTmpBytes(2) = &H6B Then
                        fraPNIOdata.ForeColor = Color.Black
                        fraPNIOdata.Text = "IO Data : " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2))
                    End If
                    If ucTmpBytes(0) = &H83 And ucTmpBytes(1) = &H65 And ucTmpBytes(2) = &H72 Then
                        fraPNIOdata.ForeColor = Color.Red
                        fraPNIOdata.Text = "IO Data : " & Chr(ucTmpBytes(0)) & Chr(ucTmpBytes(1)) & Chr(ucTmpBytes(2)) & Chr(ucTmpBytes(3)) & Chr(ucTmpBytes(4))
                    End If
                End If
            End If

            ' Runs after the display code for every packet on these two tabs, and Array.Copy needs
            ' ucRespData to be at least as long as the packet.
            If tabMain.SelectedIndex = TABTEST_IDX Or tabMain.SelectedIndex = TABMODBUS_IDX Then 'We are sending out of this App only from a SendTo-RxTx tab.
                Array.Copy(ucTmpBytes, ucRespData, ucTmpBytes.Length)
                If tabMain.SelectedIndex = TABMODBUS_IDX Then
                    Call ReceiveMODBUS(strCaller)
                    ' Clearing strCaller means a later packet does not reuse the same caller
                    ' value.
                    strCaller = ""
                End If
                If chkClark.Checked = True Then
                    ' Records the arrival time and sets iDbgWait to 1, but only when chkClark is
                    ' checked.
                    dblClrkEndTime = Microsoft.VisualBasic.DateAndTime.Timer
                    iDbgWait = 1
                End If
            End If

        Catch ex As Exception
            ' Any failure shows the full exception text, and the packet count and traffic log
            ' already updated for the packet remain.
            MsgBox(ex.ToString)
        End Try
    End Sub
End Class
