' Polls a serially attached controller once per call. It drains the input buffer, sends a "PR VR"
' query, and takes a reply that starts with one of seven three-letter prefixes as proof that the
' link is up. On a good reply it toggles the status-bar LED between green and blank, so repeated
' calls make it blink. When blnDPscan is set, it also reads a fixed sequence of values, each by a
' write, a fixed delay and a read passed through SendToScript. Each textbox turns red when its new
' value differs from the one it showed before and black when it matches, so changes stand out
' between calls.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each query assumes the previous reply has already been read. The fixed delays are the only
    ''' wait for the controller to answer, so shortening them can leave part of a reply in the
    ''' buffer, where the next query reads it instead.
    ''' </summary>
    Private Sub HeartBeatPulse()
    'Read serial buffer and throw data away, comm error cleared
    Dim strTemp As String = ""
    Dim intPos As Integer
        Try
            ' Discard stale bytes first so the version reply is not mixed with leftovers from an
            ' earlier exchange.
            Garbage = serRead()
            msDelay(50)
            serWrite("PR VR" & Chr(iMsgTerm))
            msDelay(150) 'was 300 but it seems to be working
            strTemp = SendToScript(serRead, "PR VR", False, False)
            ' Only the first three characters are checked, so any reply beginning with, for
            ' example, "MDV" counts as connected whatever follows.
            If Strings.Left(strTemp, 3) = "MDV" Or Strings.Left(strTemp, 3) = "ASV" Or Strings.Left(strTemp, 3) = "MDM" Or Strings.Left(strTemp, 3) = "ASM" Or Strings.Left(strTemp, 3) = "MDO" Or Strings.Left(strTemp, 3) = "ASO" Or Strings.Left(strTemp, 3) = "AST" Then
                strCyriRioStat = "Connected"
                ' The blink works by alternating images. The Is test compares object identity, so
                ' it relies on the status label holding the same shared image instance that was
                ' assigned to it.
                If tsslHartBeatInd.Image Is imgGreenLED Then
                    tsslHartBeatInd.Image = imgBlankLED
                Else
                    tsslHartBeatInd.Image = imgGreenLED
                End If
                If blnDPscan Then
                    'Get Analog Input value
                    serWrite("PR AI" & Chr(iMsgTerm))
                    msDelay(75)
                    ' CInt throws on a non-numeric reply. That jumps to the Catch and marks the
                    ' link disconnected even though the version check passed.
                    iAI = CInt(SendToScript(serRead(), "PR AI", False, False))
                    If txtAI.Text = iAI.ToString Then
                        txtAI.ForeColor = Color.Black
                    Else
                        txtAI.ForeColor = Color.Red
                    End If
                    txtAI.Text = iAI.ToString
                    'Get Counter 1 value
                    serWrite("PR C1" & Chr(iMsgTerm))
                    msDelay(75)
                    ' The string reply is converted to the variable's type on assignment. A reply
                    ' that cannot convert raises an exception handled by the Catch.
                    lngC1 = SendToScript(serRead(), "PR C1", False, False)
                    If lngC1.ToString = txtC1.Text Then
                        txtC1.ForeColor = Color.Black
                    Else
                        txtC1.ForeColor = Color.Red
                    End If
                    txtC1.Text = lngC1.ToString
                    'Get Error Code
                    serWrite("PR ER" & Chr(iMsgTerm))
                    msDelay(75)
                    Dim strER As String = SendToScript(serRead(), "PR ER", False, False)
                    If strER = txtER.Text Then
                        txtER.ForeColor = Color.Black
                    Else
                        txtER.ForeColor = Color.Red
                    End If
                    txtER.Text = strER
                    'Get Instantaneous amps
                    serWrite("PR IT" & Chr(iMsgTerm))
                    msDelay(75)
                    Dim strIT As String = SendToScript(serRead(), "PR IT", False, False)
                    ' The reply carries two values separated by a comma. For "12,34", intPos is 3,
                    ' the left part is "12", and the right part takes 5-3=2 characters, giving
                    ' "34".
                    intPos = InStr(strIT, ",")
                    If intPos > 0 Then
                        ' Both boxes are reset to black first and turned red only on a mismatch,
                        ' so a colour left over from a previous call does not persist.
                        txtIT.ForeColor = Color.Black
                        txtIT2.ForeColor = Color.Black
                        If txtIT.Text = Strings.Left(strIT, intPos - 1) Then
                        Else
                            txtIT.ForeColor = Color.Red
                        End If
                        txtIT.Text = Strings.Left(strIT, intPos - 1)
                        If txtIT2.Text = Strings.Right(strIT, strIT.Length - intPos) Then
                        Else
                            txtIT2.ForeColor = Color.Red
                        End If
                        txtIT2.Text = Strings.Right(strIT, strIT.Length - intPos)
                    Else
                        ' Without a comma, the whole reply goes into the first box, and the second
                        ' field is shown as "?" and flagged red.
                        txtIT.Text = strIT
                        txtIT2.Text = "?"
                        txtIT2.ForeColor = Color.Red
                    End If
                    'Get Bus Voltage
                    serWrite("PR VT" & Chr(iMsgTerm))
                    msDelay(75)
                    Dim strVT As String = SendToScript(serRead(), "PR VT", False, False)
                    'VT causing slow down here, this should pull from the last query without having to bother the Cyririo  -- *** READ 7/9/12
                    txtVT.ForeColor = Color.Black
                    ' The box stores the value with a " V." suffix, so the suffix is appended
                    ' before comparing; otherwise the value would always look changed.
                    If strVT & " V." <> txtVT.Text Then txtVT.ForeColor = Color.Red
                    txtVT.Text = strVT
                    ' The suffix has not been added yet, so Val reads the bare number. For
                    ' example, "11.5" gives 11.5, which is below 12, so the fault frame is shown,
                    ' the menu item is checked and the voltage stays red.
                    If Val(txtVT.Text) < 12 Then fraError.Visible = True : mnuFaultFrame.Checked = True : txtVT.ForeColor = Color.Red
                    txtVT.Text = txtVT.Text & " V."
                    'Get Motor Voltage and Voltage Command
                    serWrite("PR MV,VC" & Chr(iMsgTerm))
                    msDelay(75)
                    Dim strTempMVCV As String = SendToScript(serRead(), "PR MV,VC", False, False)
                    intPos = InStr(strTempMVCV, ",")
                    'Separate the MV from the VC
                    If intPos > 0 Then
                        txtMV.ForeColor = Color.Black
                        txtVC.ForeColor = Color.Black
                        If txtMV.Text = Strings.Left(strTempMVCV, intPos - 1) Then
                        Else
                            txtMV.ForeColor = Color.Red
                        End If
                        txtMV.Text = Strings.Left(strTempMVCV, intPos - 1)
                        If txtVC.Text = Strings.Right(strTempMVCV, strTempMVCV.Length - intPos) Then
                        Else
                            txtVC.ForeColor = Color.Red
                        End If
                        txtVC.Text = Strings.Right(strTempMVCV, strTempMVCV.Length - intPos)
                    Else 'There was a problem with the Cyririo returning garbage and not readable data
                        ' Both boxes are flagged red and the raw reply is shown in the MV box,
                        ' while the VC box keeps its previous text.
                        txtMV.ForeColor = Color.Red
                        txtVC.ForeColor = Color.Red
                        txtMV.Text = strTempMVCV
                    End If
                    serWrite("PR V" & Chr(iMsgTerm))
                    msDelay(75)
                    intV = SendToScript(serRead(), "PR V", False, False)
                    txtV.ForeColor = Color.Black
                    If intV.ToString <> txtV.Text Then txtV.ForeColor = Color.Red
                    txtV.Text = intV.ToString
                    ' These reads happen only while blnHasENC is set, so the encoder boxes keep
                    ' their last values otherwise.
                    If blnHasENC Then 'only check if a encoder was detected
                        serWrite("PR C2" & Chr(iMsgTerm))
                        msDelay(75)
                        lngC2 = SendToScript(serRead(), "PR C2", False, False)
                        txtC2.ForeColor = Color.Black
                        If lngC2.ToString <> txtC2.Text Then txtC2.ForeColor = Color.Red
                        txtC2.Text = lngC2.ToString
                        serWrite("PR LL" & Chr(iMsgTerm))
                        msDelay(75)
                        intLL = SendToScript(serRead(), "PR LL", False, False)
                        txtLL.ForeColor = Color.Black
                        If intLL.ToString <> txtLL.Text Then txtLL.ForeColor = Color.Red
                        txtLL.Text = Format(intLL)
                        serWrite("PR LR" & Chr(iMsgTerm))
                        msDelay(75)
                        iLR = CInt(SendToScript(serRead(), "PR LR", False, False))
                        txtLR.ForeColor = Color.Black
                        If iLR.ToString <> txtLR.Text Then txtLR.ForeColor = Color.Red
                        txtLR.Text = iLR.ToString
                        serWrite("PR ST" & Chr(iMsgTerm))
                        msDelay(75)
                        iST = CInt(SendToScript(serRead(), "PR ST", False, False))
                        ' The status value is passed to BuildAccuStatus before its textbox is
                        ' updated.
                        BuildAccuStatus(iST)
                        txtST.ForeColor = Color.Black
                        If iST.ToString <> txtST.Text Then txtST.ForeColor = Color.Red
                        txtST.Text = iST.ToString
                        'Get Tiem STR 171 for CyriRio 23
                        If blnMDT Then
                            serWrite("PR T" & Chr(iMsgTerm))
                            msDelay(75)
                            iT = SendToScript(serRead(), "PR T", False, False)
                            txtT.ForeColor = Color.Black
                            If iT.ToString <> txtT.Text Then txtT.ForeColor = Color.Red
                            txtT.Text = iT.ToString
                        End If
                    End If

                End If
            Else
                ' A failed version check blinks red in the same alternating way that a good reply
                ' blinks green.
                strCyriRioStat = "Disconnected"
                If tsslHartBeatInd.Image Is imgRedLED Then
                    tsslHartBeatInd.Image = imgBlankLED
                Else
                    tsslHartBeatInd.Image = imgRedLED
                End If
            End If
        Catch ex As Exception
            ' On an exception, the LED is forced red rather than toggled, so it shows solid red
            ' until a later call changes it.
            strCyriRioStat = "Disconnected"
            tsslHartBeatInd.Image = imgRedLED
        End Try
    End Sub

End Class
