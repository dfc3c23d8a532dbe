' Moves text over SerialPort1 and arranges the form around it. serWrite sends a command,
' optionally prefixed with the device name in strDN. When blnCKenb is set, it packs the command
' with a checksum through wCK_Byte and stores that checksum in strCkSumVal, which SendToScript
' later appends to the prefix it strips, so a checksum reply should be cleaned only after the
' matching serWrite. serRead fetches reply text, and SendToScript blanks control characters,
' ACK/NAK bytes and the prefix. SetComDefaults fills the form's port fields from My.Settings,
' SetCommSettings applies them and reopens the port, and SetPARAview rebuilds tabs and enables
' controls for one of four modes.
Imports System.Text

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns Msg with line feeds, NULs, carriage returns, '&gt;' and optionally double quotes
    ''' turned into spaces, with ACK/NAK removed in checksum mode, the first prefix match blanked
    ''' and the result trimmed. Blanking in place keeps every position valid while the loops run;
    ''' only the final Trim shortens the text. Because Msg and strPrStam are ByRef, a caller's
    ''' variables receive the blanked message and the checksum-extended prefix. Any exception yields
    ''' an empty string.
    ''' </summary>
    Function SendToScript(ByRef Msg As String, Optional ByRef strPrStam As String = "PR VR", Optional ByRef blnEM3notKnown As Boolean = False, Optional ByRef blnStripQuotes As Boolean = False) As String
        ' Cleans the msg. Removes "CR", "LF", Null...
        Dim iLoc As Short
        Dim strReturned As String
        Dim strWrk As String
        Dim strSpaceFill As String = ""

        iLoc = 0
        strSend2ScptDbg = ""
        Try
            ' strSend2ScptDbg keeps the text as received; the Mid statements below assign new
            ' strings to Msg, so this copy is not altered.
            strSend2ScptDbg = Msg

            ' Remove all unwanted characters from the string
            Do
                ' InStr is 1-based and gives 0 when nothing is found, which ends the loop. The Mid
                ' statement replaces only as many characters as the replacement holds, here one,
                ' so each pass turns a single occurrence into a space and the length never
                ' changes.
                iLoc = InStr(Msg, vbLf)
                If iLoc > 0 Then
                    Mid(Msg, iLoc, Msg.Length) = " "
                End If
            Loop While iLoc <> 0
            iLoc = 0
            Do
                iLoc = InStr(Msg, Chr(0))
                If iLoc > 0 Then
                    Mid(Msg, iLoc, Msg.Length) = " "
                End If
            Loop While iLoc <> 0
            iLoc = 0
            Do
                iLoc = InStr(Msg, Chr(13))
                If iLoc > 0 Then
                    Mid(Msg, iLoc, Msg.Length) = " "
                End If
            Loop While iLoc <> 0
            iLoc = 0
            Do
                iLoc = InStr(Msg, ">")
                If iLoc > 0 Then
                    Mid(Msg, iLoc, Msg.Length) = " "
                End If
            Loop While iLoc <> 0

            ' Quotes are blanked only on request; by default they stay in the returned text.
            If blnStripQuotes Then
                iLoc = 0
                Do
                    iLoc = InStr(Msg, Chr(34))
                    If iLoc > 0 Then
                        Mid(Msg, iLoc, Msg.Length) = " "
                    End If
                Loop While iLoc <> 0
            End If

            ' blnACK ends True only if an ACK was present and no NAK was found, since the NAK loop
            ' runs second and clears it. The prefix then gets Chr of the checksum number serWrite
            ' stored, so the search below looks for the prefix followed by that character;
            ' strCkSumVal must hold a number for this conversion, otherwise the catch returns an
            ' empty string.
            If blnCKenb Then
                blnACK = False
                iLoc = 0
                ' Remove ACK
                Do
                    iLoc = InStr(Msg, vbAck)
                    If iLoc > 0 Then
                        blnACK = True
                        Mid(Msg, iLoc, Msg.Length) = " "
                    End If
                Loop While iLoc <> 0
                ' Check for a NAK
                iLoc = 0
                Do
                    iLoc = InStr(Msg, vbNak)
                    If iLoc > 0 Then
                        blnACK = False
                        ' A NAK also shows on the status strip, appended to the last known
                        ' strCyriRioStat.
                        tsslCyriRioStat.Text = " CyriRio status: " + strCyriRioStat + " -NAK Detected"
                        Mid(Msg, iLoc, Msg.Length) = " "
                    End If
                Loop While iLoc <> 0

                ' Append the CheckSum Value 
                strPrStam = strPrStam + Chr(strCkSumVal)
            End If

            iLoc = 0
            ' In party mode a device character comes before the prefix, so the fill gets one extra
            ' space. And binds tighter than Or, so the first branch runs for (strDN = "*" And iEM
            ' = 3) or whenever blnEM3notKnown is True; it matches the prefix alone and steps one
            ' position back to take in the character before it.
            If blnParty Then
                If strDN = "*" And iEM = 3 Or blnEM3notKnown = True Then
                    ' Example with prefix "PR VR": in "1PR VR 123" InStr gives 2 and iLoc is 1,
                    ' and the six-space fill below covers "1PR VR", leaving " 123", which Trim
                    ' makes "123". A prefix at position 1 is blanked here and iLoc stays 0, so the
                    ' later step is skipped; a missing prefix gives -1, reset to 0.
                    iLoc = InStr(Msg, strPrStam) - 1
                    If iLoc = 0 Then
                        ' The prefix starts at the first character, so only the prefix is blanked.
                        Mid(Msg, 1, Msg.Length) = Space(Len(strPrStam))
                    ElseIf iLoc < 0 Then
                        iLoc = 0
                    End If
                Else
                    ' Otherwise the search is for the first character of strDN followed by the
                    ' prefix, so iLoc already points at that device character.
                    iLoc = InStr(Msg, Chr(Asc(strDN)) + strPrStam)
                End If

                ' One space per prefix character plus one for the device character.
                For iCnt = 1 To Len(strPrStam) + 1
                    strSpaceFill = strSpaceFill + " "
                Next
            Else
                ' Without party mode only the prefix itself is searched for and blanked.
                iLoc = InStr(Msg, strPrStam)

                For iCnt = 1 To Len(strPrStam)
                    strSpaceFill = strSpaceFill + " "
                Next
            End If

            ' Remove Just the Prefix string
            If iLoc > 0 Then
                ' Mid stops at the end of the text if the fill is longer, so the length stays
                ' unchanged.
                Mid(Msg, iLoc, Msg.Length) = strSpaceFill
            End If

            ' In checksum mode the last character of the trimmed text is dropped. If trimming
            ' leaves nothing, Left gets a length of -1 and throws, so the catch returns an empty
            ' string.
            strWrk = Trim(Msg)
            If blnCKenb Then
                strWrk = Microsoft.VisualBasic.Left(strWrk, Len(strWrk) - 1)
            End If
            strReturned = strWrk

        Catch ex As Exception
            ' Errors are not passed on; callers get an empty string, the same as for a reply made
            ' only of removed characters.
            strReturned = ""
        End Try

        Return strReturned

    End Function

    ''' <summary>
    ''' Reply text comes from the argument-free SetE of a fresh wCK_Byte in checksum mode, otherwise
    ''' from ReadExisting, which takes whatever is buffered without waiting. Exceptions are
    ''' swallowed, so a failure and an empty buffer both return an empty string.
    ''' </summary>
    Public Function serRead() As String
        Dim sSerCmd As New wCK_Byte
        Dim sRtnCmd As String = ""

        Try
            If blnCKenb Then
                sRtnCmd = sSerCmd.SetE()
            Else
                sRtnCmd = SerialPort1.ReadExisting()
            End If

        Catch ex As Exception

        End Try

        Return sRtnCmd
    End Function

    ''' <summary>
    ''' Writes text to the serial port.  If implementing Checksum it performs the necessary functions
    ''' </summary>
    ''' <param name="strWmsg">Text to send to the serial port</param>
    ''' <remarks></remarks>
    Public Sub serWrite(ByVal strWmsg As String)
        Dim strLastS As String = ""
        Dim strCkSum As String = ""
        Dim sSerCmd As New wCK_Byte
        ' Cleared first, so SendToScript sees no checksum from an earlier send unless this call's
        ' checksum branch reaches its calculation.
        strCkSumVal = ""

        ' Every error, including a closed port, is passed on to the caller, so it is told that
        ' nothing was sent.
        Try

            ' The last character's code is passed to SetE separately; the rest, with strDN in
            ' front in party mode, is the body the checksum covers. Example: device "1" and "RV"
            ' plus CR give last value 13 and body "1RV", and Len(body) + 2 = 5 bytes of bVal are
            ' written. An empty message makes Asc throw, which is rethrown.
            If blnCKenb = True Then
                Dim iLastSvalue As Integer
                Dim iCkSumValue As Short

                iLastSvalue = Asc(Microsoft.VisualBasic.Right(strWmsg, 1))
                strLastS = iLastSvalue.ToString

                strCkSum = Microsoft.VisualBasic.Left(strWmsg, Len(strWmsg) - 1)
                If blnParty Then
                    strCkSum = strDN + strCkSum
                End If

                ' The result of CaclCHK_SUM on the body and 128 is kept as text in strCkSumVal for
                ' SendToScript and passed with the last character code to SetE, which fills
                ' sSerCmd.bVal.
                iCkSumValue = CaclCHK_SUM(strCkSum, 128)
                strCkSumVal = iCkSumValue.ToString
                Call sSerCmd.SetE(strCkSum, CInt(strCkSumVal), CInt(strLastS))

                SerialPort1.Write(sSerCmd.bVal, 0, Len(strCkSum) + 2)

                ' Each checksum send pauses 200 ms before control returns to the caller.
                Call msDelay(200)
            Else
                ' Plain mode writes the text as a string, encoded with the port's Encoding, with
                ' strDN prepended in party mode.
                If blnParty Then
                    strWmsg = strDN + strWmsg
                End If
                SerialPort1.Write(strWmsg)

            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Loads the port fields that SetCommSettings applies, so it must run before that call. Baud
    ''' rate and stop bits come from My.Settings, parity 0 is Parity.None, data bits are 8 and the
    ''' encoding UTF-8. The status strip then shows port and baud, and the matching baud menu item
    ''' is ticked.
    ''' </summary>
    Private Sub SetComDefaults()
        ' *************** Set up these settings **********************************
        ' Default Properties

        lBaud = My.Settings.BaudRate 'Set the baud rate
        parParity = 0 'Set Parity to none
        iDataBits = 8 'Set the number of data bits to 8
        stpStopBits = My.Settings.StopBits 'Set the number of stop bits
        encEncoding = System.Text.Encoding.UTF8
        lngPortTimeOut = 1000

        ' ************************************************************************

        tsslblBaud.Text = cboPort.Text + ":" + Format(lBaud, "")

        ' Exactly one item is ticked for 4800, 9600, 19200, 38400 or 115200; any other stored rate
        ' leaves all five menu items as they were.
        Select Case lBaud
            Case 4800
                mnuBaud4800.Checked = True
                mnuBaud9600.Checked = False
                mnuBaud19200.Checked = False
                mnuBaud38400.Checked = False
                mnuBaud115200.Checked = False
            Case 9600
                mnuBaud4800.Checked = False
                mnuBaud9600.Checked = True
                mnuBaud19200.Checked = False
                mnuBaud38400.Checked = False
                mnuBaud115200.Checked = False
            Case 19200
                mnuBaud4800.Checked = False
                mnuBaud9600.Checked = False
                mnuBaud19200.Checked = True
                mnuBaud38400.Checked = False
                mnuBaud115200.Checked = False
            Case 38400
                mnuBaud4800.Checked = False
                mnuBaud9600.Checked = False
                mnuBaud19200.Checked = False
                mnuBaud38400.Checked = True
                mnuBaud115200.Checked = False
            Case 115200                   ' Added - 10/10/2011
                mnuBaud4800.Checked = False
                mnuBaud9600.Checked = False
                mnuBaud19200.Checked = False
                mnuBaud38400.Checked = False
                mnuBaud115200.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Hides the view frames and clears the heartbeat image; any error is shown in a message box,
    ''' not passed on.
    ''' </summary>
    Private Sub SetControls()
        Dim iComPort As UInt32

        iComPort = 0

        Try
            Call SetViewFrames(False)

            tsslHartBeatInd.Image = Nothing 'Not enabled - set to nothing

        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Reopens SerialPort1 with the fields set by SetComDefaults or the menus. An open port is
    ''' closed first because PortName cannot be changed while the port is open; after that the
    ''' IsOpen test is False, so the name from cboPort is used.
    ''' </summary>
    Public Sub SetCommSettings()

        Try

            If SerialPort1.IsOpen = True Then
                SerialPort1.Close()
                tsslblComStat.Text = "Closed"
                tsslblPic.Image = imgPortClosed
            End If

            With SerialPort1
                If SerialPort1.IsOpen Then
                Else
                    .PortName = cboPort.Text
                End If

                .BaudRate = CInt(lBaud)
                .Parity = parParity
                .DataBits = iDataBits
                .StopBits = stpStopBits
                .Encoding = encEncoding
                ' Reads wait at most 1000 ms, and the driver read buffer is set to 65530 bytes.
                .ReadTimeout = 1000
                .ReadBufferSize = 65530
            End With

            tsslblBaud.Text = Format(SerialPort1.PortName, "") + ":" + Format(SerialPort1.BaudRate, "")

            ' Open throws if the name is invalid, the port does not exist or it is in use; the
            ' catch then stops the heartbeat timer and shows the error, and the port stays closed.
            SerialPort1.Open()
            tsslblComStat.Text = "Open"
            tsslblPic.Image = imgPortOpen

            ' The heartbeat timer starts only with blnHeartBeat; otherwise the status reads N/A.
            If blnHeartBeat = True Then
                tmrHeartBeat.Enabled = True
            Else
                strCyriRioStat = "N/A"
                tsslCyriRioStat.Text = " CyriRio status: " + strCyriRioStat
            End If


        Catch ex As Exception
            tmrHeartBeat.Enabled = False
            MsgBox(ex.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Switches the form to one of four modes: it sets the matching one of blnMDM, blnMDO, blnMDT
    ''' or blnMDV and clears the other three, rebuilds the main and motion tab pages, and enables
    ''' the controls that mode uses. Controls a branch does not set keep the state an earlier call
    ''' left; without an encoder the MU, MF, CF and AS controls are not touched. Any other iMode
    ''' only colours fraAppSelect red and leaves flags, tabs and controls unchanged.
    ''' </summary>
    Public Sub SetPARAview(iMode As Short, Optional ByVal iCloseLP As Short = 1)
        Dim intVR As Short
        Dim ccRGB As System.Drawing.Color


        ' Select CAse iMode - iLstAppSelect
        Select Case iMode
            Case 1
                blnMDM = True '********
                blnMDO = False
                blnMDT = False
                blnMDV = False

                ' Pages are cleared and re-added, so the visible set and their order follow this
                ' list. AccuStep appears only with an encoder. No page is selected while they are
                ' cleared: Mono reads the selected page while it takes away the one that holds
                ' the focus. The first page added is selected; Recall then selects the one shown.
                tabMain.SelectedIndex = -1
                tabMain.TabPages.Clear()

                If blnHasENC Then
                    tabMain.TabPages.Add(tbgAccuStep)
                End If
                tabMain.TabPages.Add(tbgComm)
                tabMain.TabPages.Add(tbgIO)
                tabMain.TabPages.Add(tbgMotion)
                tabMain.TabPages.Add(tbgDeviceID)
                TabMotion.TabPages.Clear()
                TabMotion.TabPages.Add(tpgMotion1)


                If blnHasENC Then
                    'Rem ****** Code,Variable, Reset, Type, Min, Max, Default, VR, Display, TextBox, Description
                    fraTorque.Enabled = False
                    txtMU.Enabled = True : nupdnMU.Enabled = True : lblMU.Enabled = True
                    txtMF.Enabled = True : nupdnMF.Enabled = True : lblMF.Enabled = True
                    cmdCF.Enabled = True
                    txtC2.Enabled = True : lblC2.Enabled = True
                    nupdnAS.Enabled = True : txtAS.Enabled = True

                Else
                    txtC2.Enabled = False : lblC2.Enabled = False
                End If

                ' Mode 1 is the only mode that enables CI2, CM and the CI frame, and it disables
                ' SD, SP, MT and ID, which modes 2 and 4 enable.
                lblSS.Enabled = False : txtSS.Enabled = False : nupdnSS.Enabled = False
                chkCI2.Enabled = True
                txtCM.Enabled = True : nupdnCM.Enabled = True : lblCM.Enabled = True
                txtSD.Enabled = False : nupdnSD.Enabled = False : txtSD.Enabled = False
                txtSP.Enabled = False : nupdnSP.Enabled = False : lblSP.Enabled = False
                txtRC.Enabled = True : nupdnRC.Enabled = True : lblRC.Enabled = True
                txtHC.Enabled = True : nupdnHC.Enabled = True : lblHC.Enabled = True
                txtHT.Enabled = True : nupdnHT.Enabled = True : lblHT.Enabled = True
                txtMT.Enabled = False : nupdnMT.Enabled = False : lblMT.Enabled = False
                txtV.Enabled = False

                fraCI.Enabled = True

                nupdnID.Enabled = False : txtID.Enabled = False : lblID.Enabled = False

                ' Value is reset before Maximum drops because lowering Maximum below the current
                ' value clamps it to the new maximum; a 3 left by mode 3 therefore becomes 0, not
                ' 2.
                If nupdnAS.Value > 2 Then nupdnAS.Value = 0
                nupdnAS.Maximum = 2

                tooltip1.SetToolTip(txtMU, "Step Make Up:" & vbCrLf & _
                                          "     0=Off" & vbCrLf & _
                                          "     1=Use Make Up Frequency (See MF)" & vbCrLf & _
                                          "     2=Use Max. System Speed (~3000 RPM) ")

            ' Mode 2 shows all three motion pages; CM, CI2 and the CI frame are off, and the VEL
            ' frame is disabled while VC and V stay on.
            Case 2
                blnMDO = True
                blnMDM = False
                blnMDT = False
                blnMDV = False


                tabMain.SelectedIndex = -1
                tabMain.TabPages.Clear()
                If blnHasENC Then
                    tabMain.TabPages.Add(tbgAccuStep)
                End If
                tabMain.TabPages.Add(tbgComm)
                tabMain.TabPages.Add(tbgIO)
                tabMain.TabPages.Add(tbgMotion)
                tabMain.TabPages.Add(tbgDeviceID)
                ' Motion pages are rebuilt the same way, so their order follows the Add calls.
                TabMotion.TabPages.Clear()
                TabMotion.TabPages.Add(tpgMotion1)
                TabMotion.TabPages.Add(tpgMotion2)
                TabMotion.TabPages.Add(tpgMotion3)


                If blnHasENC Then
                    'Rem ****** Code,Variable, Reset, Type, Min, Max, Default, VR, Display, TextBox, Description
                    fraTorque.Enabled = False
                    txtMU.Enabled = True : nupdnMU.Enabled = True : lblMU.Enabled = True
                    txtMF.Enabled = True : nupdnMF.Enabled = True : lblMF.Enabled = True
                    cmdCF.Enabled = True
                    txtC2.Enabled = True : lblC2.Enabled = True
                    nupdnAS.Enabled = True : txtAS.Enabled = True
                ElseIf blnHasENC = False Then
                    'Rem ****** Code,Variable, Reset, Type, Min, Max, Default, VR, Display, TextBox, Description
                    txtC2.Enabled = False : lblC2.Enabled = False
                End If

                lblSS.Enabled = False : txtSS.Enabled = False : nupdnSS.Enabled = False
                chkCI2.Enabled = False
                txtCM.Enabled = False : nupdnCM.Enabled = False : lblCM.Enabled = False
                txtSD.Enabled = True : nupdnSD.Enabled = True : txtSD.Enabled = True
                txtSP.Enabled = True : nupdnSP.Enabled = True : lblSP.Enabled = True
                txtRC.Enabled = True : nupdnRC.Enabled = True : lblRC.Enabled = True
                txtHC.Enabled = True : nupdnHC.Enabled = True : lblHC.Enabled = True
                txtHT.Enabled = True : nupdnHT.Enabled = True : lblHT.Enabled = True
                txtMT.Enabled = True : nupdnMT.Enabled = True : lblMT.Enabled = True
                

                fraVEL.Enabled = False
                txtVC.Enabled = True : txtV.Enabled = True
                fraCI.Enabled = False

                nupdnID.Enabled = True : txtID.Enabled = True : lblID.Enabled = True

                If nupdnAS.Value > 2 Then nupdnAS.Value = 0
                nupdnAS.Maximum = 2

                tooltip1.SetToolTip(txtMU, "Step Make Up:" & vbCrLf & _
                                                          "     0=Off" & vbCrLf & _
                                                          "     1=Use Make Up Frequency (See MF)" & vbCrLf & _
                                                          "     2=Use Max. System Speed (~3000 RPM) ")


            ' Mode 3 allows AS up to 3, so no value reset is needed. AccuStep is added even
            ' without an encoder, and with one the AS, MU and MF controls are disabled while the
            ' torque frame is enabled.
            Case 3
                blnMDT = True
                blnMDO = False
                blnMDM = False
                blnMDV = False

                nupdnAS.Maximum = 3

                tabMain.SelectedIndex = -1
                tabMain.TabPages.Clear()
                tabMain.TabPages.Add(tbgAccuStep)
                tabMain.TabPages.Add(tbgComm)
                tabMain.TabPages.Add(tbgIO)
                tabMain.TabPages.Add(tbgMotion)
                tabMain.TabPages.Add(tbgDeviceID)
                TabMotion.TabPages.Clear()
                TabMotion.TabPages.Add(tpgMotion1)
                TabMotion.TabPages.Add(tpgMotion3)


                If blnHasENC Then
                    'Rem ****** Code,Variable, Reset, Type, Min, Max, Default, VR, Display, TextBox, Description
                    fraTorque.Enabled = True
                    txtMU.Enabled = False : nupdnMU.Enabled = False : lblMU.Enabled = False
                    txtMF.Enabled = False : nupdnMF.Enabled = False : lblMF.Enabled = False
                    cmdCF.Enabled = False
                    txtC2.Enabled = True : lblC2.Enabled = True
                    nupdnAS.Enabled = False : txtAS.Enabled = False
                Else
                    txtC2.Enabled = False : lblC2.Enabled = False
                End If

                ' Only mode 3 enables the SS controls and relabels them as torque speed.
                lblSS.Enabled = True : txtSS.Enabled = True : nupdnSS.Enabled = True : lblSS.Text = "Torque speed (steps/sec.)"

                chkCI2.Enabled = False
                txtCM.Enabled = False : nupdnCM.Enabled = False : lblCM.Enabled = False
                txtSD.Enabled = True : nupdnSD.Enabled = True : txtSD.Enabled = True
                txtSP.Enabled = True : nupdnSP.Enabled = True : lblSP.Enabled = True
                ' RC, HC, HT and MT are all off in mode 3, unlike in modes 2 and 4.
                txtRC.Enabled = False : nupdnRC.Enabled = False : lblRC.Enabled = False
                txtHC.Enabled = False : nupdnHC.Enabled = False : lblHC.Enabled = False
                txtHT.Enabled = False : nupdnHT.Enabled = False : lblHT.Enabled = False
                txtMT.Enabled = False : nupdnMT.Enabled = False : lblMT.Enabled = False
                txtVC.Enabled = True : txtV.Enabled = True

                fraCI.Enabled = False

                nupdnID.Enabled = True : txtID.Enabled = True : lblID.Enabled = True

                ' The MU tooltip for option 2 names the torque speed instead of the system speed.
                tooltip1.SetToolTip(txtMU, "Step Make Up:" & vbCrLf & _
                                                          "     0=Off" & vbCrLf & _
                                                          "     1=Use Make Up Frequency (See MF)" & vbCrLf & _
                                                          "     2=Use Max. Torque Speed (See 'TS')")

            ' Mode 4 matches mode 2 except that only motion pages 1 and 2 are shown and the VEL
            ' frame is enabled.
            Case 4 ' Velocity Mode
                blnMDV = True
                blnMDO = False
                blnMDT = False
                blnMDM = False

                tabMain.SelectedIndex = -1
                tabMain.TabPages.Clear()
                If blnHasENC Then
                    tabMain.TabPages.Add(tbgAccuStep)
                End If
                tabMain.TabPages.Add(tbgComm)
                tabMain.TabPages.Add(tbgIO)
                tabMain.TabPages.Add(tbgMotion)
                tabMain.TabPages.Add(tbgDeviceID)
                TabMotion.TabPages.Clear()
                TabMotion.TabPages.Add(tpgMotion1)
                TabMotion.TabPages.Add(tpgMotion2)

                If blnHasENC Then
                    'Rem ****** Code,Variable, Reset, Type, Min, Max, Default, VR, Display, TextBox, Description
                    fraTorque.Enabled = False
                    txtMU.Enabled = True : nupdnMU.Enabled = True : lblMU.Enabled = True
                    txtMF.Enabled = True : nupdnMF.Enabled = True : lblMF.Enabled = True
                    cmdCF.Enabled = True
                    txtC2.Enabled = True : lblC2.Enabled = True
                    nupdnAS.Enabled = True : txtAS.Enabled = True
                Else
                    txtC2.Enabled = False : lblC2.Enabled = False
                End If

                lblSS.Enabled = False : txtSS.Enabled = False : nupdnSS.Enabled = False
                chkCI2.Enabled = False
                txtCM.Enabled = False : nupdnCM.Enabled = False : lblCM.Enabled = False
                txtSD.Enabled = True : nupdnSD.Enabled = True : txtSD.Enabled = True
                txtSP.Enabled = True : nupdnSP.Enabled = True : lblSP.Enabled = True
                txtRC.Enabled = True : nupdnRC.Enabled = True : lblRC.Enabled = True
                txtHC.Enabled = True : nupdnHC.Enabled = True : lblHC.Enabled = True
                txtHT.Enabled = True : nupdnHT.Enabled = True : lblHT.Enabled = True
                txtMT.Enabled = True : nupdnMT.Enabled = True : lblMT.Enabled = True

                fraVEL.Enabled = True
                txtVC.Enabled = True : txtV.Enabled = True
                fraCI.Enabled = False

                nupdnID.Enabled = True : txtID.Enabled = True : lblID.Enabled = True

                If nupdnAS.Value > 2 Then nupdnAS.Value = 0
                nupdnAS.Maximum = 2

                tooltip1.SetToolTip(txtMU, "Step Make Up:" & vbCrLf & _
                          "     0=Off" & vbCrLf & _
                          "     1=Use Make Up Frequency (See MF)" & vbCrLf & _
                          "     2=Use Max. System Speed (~3000 RPM) ")

            ' An unknown mode does not clear the tab pages, so the Factory page may already be
            ' present; the Contains test below keeps it from being added twice.
            Case Else
                fraAppSelect.ForeColor = Color.Red
        End Select
        ' In factory mode the Factory tab follows the pages of every rebuild.
        If blnFactory And Not tabMain.TabPages.Contains(tbgFactory) Then tabMain.TabPages.Add(tbgFactory)
    End Sub

End Class
