#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ' ///////////////////////////////////////////////////////////////////////////
    '                             MAIN FORM
    '                               LAYOUT
    ' ///////////////////////////////////////////////////////////////////////////

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ---------------------------------------------------------------------------
        ' Initailize the serial ports and tooltips
        ' ---------------------------------------------------------------------------

        ' it is impossible to continue in the event of an
        ' error number 8000 (no available serial ports)
        '
        Try
            ' Any exception in this block is reported as missing ports. A saved CommPortIndex
            ' past the end of a port list that holds ports is not applied; with no ports at all,
            ' setting SelectedIndex out of range throws and is reported.
            strInstDir = Application.StartupPath
            ' perform our initial port setup
            SyncPorts()
            ' the combo, cboPort, picks up the CommPortIndex setting
            ' from the project settings
            If cboPort.Items.Count = 0 OrElse My.Settings.CommPortIndex < cboPort.Items.Count Then cboPort.SelectedIndex = My.Settings.CommPortIndex
            ' remember, cboPort.Text is ONLY used by the scanner function!!!
            SetComDefaults()
            ' set the VAR defaults
            SetVARdefaults(False)
        Catch ex As Exception
            MsgBox("Can't find any available com ports." + vbCrLf + vbCrLf + ex.ToString, , "Port Setup Error")
        End Try

        ' Any exception here skips every later step in this block, including the factory tab, the
        ' tooltips and the size lock. Image.FromFile on a missing file is one such exception.
        Try


            ' Remove the Foctory Tab while running the base software
            ' MUST BE IN ONLY ONE PLACE, DON'T DELETE When copying tabpage - only code one
            tabMain.TabPages.Remove(tbgFactory)

            ' set some graphic images
            imgPortOpen = Image.FromFile(IO.Path.Combine(Application.StartupPath, "NET10A.ICO"))
            imgPortClosed = Image.FromFile(IO.Path.Combine(Application.StartupPath, "NET10B.ICO"))
            imgRedLED = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Red_Ind_wSpruceBak.bmp"))
            imgGreenLED = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Green_Ind_wSpruceBak.bmp"))
            imgBlankLED = Image.FromFile(IO.Path.Combine(Application.StartupPath, "Spruce_Ind_wSpruceBak.bmp"))

            ' get some static settings from the project DB
            lngHistoryTime = My.Settings.HistoryTime

            blnRecallOnSet = My.Settings.RecallOnSet
            blnAutoScaleLive = My.Settings.AutoScaleLive


            clrPlotBackColor = My.Settings.LiveGridBackColor
            clrPlotPlotColor = My.Settings.LiveGridPlotColor
            stpStopBits = My.Settings.StopBits


            ' This runs before the "-f" check below. The saved application index is used when
            ' blnFactory was already True on entering Load or the command line is "-f".
            If blnFactory OrElse Command$() = "-f" Then
                iApplicationIndex = My.Settings.Application
            Else
                iApplicationIndex = 0
            End If

            ' Check to see if we have valid command line parameter
            strCMDline = Command$()
            ' The whole argument text must equal "-f"; any extra argument leaves factory mode off.
            If strCMDline = "-f" Then
                blnFactory = True
                fraAppSelect.Text = "FACTORY MODE"
                txtEL.Enabled = True
                nupdnEL.Enabled = True
            End If


            If blnFactory Then
                tabMain.TabPages.Add(tbgFactory)

            End If
            SetControls()
            ' setup the software application name
            Me.Text = My.Application.Info.ProductName

            ' set the tooltips' properties
            tooltip1.AutoPopDelay = 5000
            tooltip1.InitialDelay = 10
            tooltip1.ReshowDelay = 10
            tooltip1.ShowAlways = True

            ' assign the tips
            LoadToolTip()
            ' Drop the unmax option on the form!
            Me.MaximumSize = New Size(Me.Width, Me.Height)

        Catch ex As Exception
            MsgBox(ex.ToString)

        End Try

    End Sub


    ' ---------------- take string input and decode ---------------
    Private Function DetectApp(Optional blnDisplayError As Boolean = True) As String
        Dim TestString As String
        Dim V3msg As Boolean


        TestString = ""
        V3msg = False
        Try

            ' The buffered text is read and ignored here so older output does not end up in the
            ' reply parsed below.
            Garbage = serRead()
            msDelay(50)
            ' Captured before the query is sent, then passed on to SendToScript with the reply.
            V3msg = blnParty
            serWrite("PR VR" & Chr(iMsgTerm))
            ' The 150 ms wait gives the drive time to answer before the buffer is read.
            msDelay(150)
            TestString = SendToScript(serRead, "PR VR", V3msg, False)
            fraMain.Text = TestString
            ' Keeps everything after the fourth character. A reply shorter than four characters
            ' makes the length negative, so Right throws and the catch returns "ERR".
            strCurAppVer = Strings.Right(TestString, Len(TestString) - 4)
            ' The 3.0, 903, 5.0 and 905 families all report as "MDI"; any other reply returns its
            ' first three characters unchanged.
            If Strings.Left(TestString, 3) = "3.0" Or Strings.Left(TestString, 3) = "903" Or Strings.Left(TestString, 3) = "5.0" Or Strings.Left(TestString, 3) = "905" Then
                DetectApp = "MDI"
            Else
                DetectApp = Strings.Left(TestString, 3)
            End If

        Catch ex As Exception
            If blnDisplayError Then MsgBox(ex.ToString)
            strCurAppVer = "0.0.00"
            DetectApp = "ERR"
        End Try


    End Function
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed


        ' Save the settings
        With My.Settings
            .BaudRate = lBaud

            ' SelectedIndex is -1 when no port is chosen. That value is saved and, on the next
            ' Load, clears the selection.
            .CommPortIndex = CShort(cboPort.SelectedIndex)


            .HistoryTime = lngHistoryTime


            .RecallOnSet = blnRecallOnSet


            .AutoScaleLive = blnAutoScaleLive
            ' Save the settings

            .LiveGridBackColor = clrPlotBackColor
            .LiveGridPlotColor = clrPlotPlotColor
            .StopBits = stpStopBits
            .Application = iApplicationIndex
            .Save()
        End With

        msDelay(50)
        ' Reset timers in preparation of closing form
        tmrHeartBeat.Enabled = False

        iTimed_Out = -1


        tmrHeartBeat.Dispose()
        tDelay.Dispose()
        tUsageTimer.Dispose()

        Application.DoEvents()


    End Sub

#Region "Form Control Functions"

    ''' <summary>
    ''' Known line counts map to 0 through 8, so 512 returns 6; every other value returns 9.
    ''' </summary>
    Public Function EncLookUPtble(iEncL As Integer) As Short
        ' enter with the encoder lines containing the
        ' value to test.  This function will return the
        ' proper ENCOD index [if found] or -1 if the test
        ' value is not found.
        Select Case iEncL
            Case 100
                Return (0)
            Case 200
                Return (1)
            Case 250
                Return (2)
            Case 256
                Return (3)
            Case 400
                Return (4)
            Case 500
                Return (5)
            Case 512
                Return (6)
            Case 1000
                Return (7)
            Case 1024
                Return (8)
            Case Else
                Return (9)
        End Select

    End Function

    ''' <summary>
    ''' Expects "a, b, c, d", with a comma and one space between fields. Each start offset is
    ''' rebuilt from the digit counts of the values already parsed, so "10, 20, 30, 40" gives 10,
    ''' 20, 30 and 40. Padding or leading zeros shift the offsets.
    ''' </summary>
    Private Sub BuildPWMset(strPWM As Object)
        ' --------------------------------------------------------------------
        ' break the input string into the active PWM set
        ' Note: array iPW2(3) holds the index of the LUT position
        ' containing the active Test Mode option.
        ' We want to break apart the curent option set containing
        ' the current test mode options.
        ' --------------------------------------------------------------------
        Dim Index As Short
        Index = InStr(1, strPWM, ",")
        iPW1 = CInt(Trim(Mid(strPWM, 1, Index - 1)))

        Index = InStr(Index + 1, strPWM, ",")
        iPW2 = CInt(Trim(Mid(strPWM, Len(iPW1.ToString) + 1 + 1, Index - (Len(iPW1.ToString) + 1 + 1))))

        Index = InStr(Index + 1, strPWM, ",")
        iPW3 = CInt(Trim(Mid(strPWM, Len(iPW2.ToString) + 1 + 1 + Len(iPW1.ToString) + 1 + 1, Index - (Len(iPW2.ToString) + 1 + 1 + Len(iPW1.ToString) + 1 + 1))))

        iPW4 = CInt(Trim(Mid(strPWM, Len(iPW3.ToString) + 1 + 1 + Len(iPW2.ToString) + 1 + 1 + Len(iPW1.ToString) + 2, Len(strPWM) + 1 - (Len(iPW3.ToString) + 1 + Len(iPW2.ToString) + 1 + Len(iPW1.ToString) + 1 + 1))))
    End Sub

    ''' <summary>
    ''' Expects "a, b, c," with a comma after every field, the last one included; "1, 2, 3," gives
    ''' 1, 2 and 3. Without the closing comma InStr returns 0, the length goes negative and Mid
    ''' throws.
    ''' </summary>
    Private Sub BuildOptionSet(strOPT As String)
        ' --------------------------------------------------------------------
        ' break the input string into the active optionset
        ' Note: array iOPT2(3) holds the index of the LUT position
        ' containing the active Test Mode option.
        ' We want to break apart the curent opption set containing
        ' the current test mode options.
        ' --------------------------------------------------------------------
        Dim Index As Short
        Index = InStr(1, strOPT, ",")
        iOPT1 = CInt(Mid(strOPT, 1, Index - 1))

        Index = InStr(Index + 1, strOPT, ",")
        iOPT2 = CInt(Mid(strOPT, Len(iOPT1.ToString) + 1 + 1, Index - (Len(iOPT1.ToString) + 1 + 1)))

        Index = InStr(Index + 1, strOPT, ",")
        Dim strOpt3 As String
        strOpt3 = Mid(strOPT, Len(iOPT2.ToString) + 1 + 1 + Len(iOPT1.ToString) + 1 + 1, Index - (Len(iOPT2.ToString) + 1 + Len(iOPT1.ToString) + 1 + 2))
        iOPT3 = CInt(strOpt3)


    End Sub
    ''' <summary>
    ''' Sums the Tag of each checked box, so boxes tagged 1 and 4 give 5. The sum matches a bitwise
    ''' OR only while every Tag is a distinct single bit.
    ''' </summary>
    Public Function BuildAttnOut() As Integer
        ' ---------------------------------------------------------------------------
        ' take the currently selectec blocks(s) from ATTNOUT LISTBox and pass an int
        ' with the combination of bits reflecting its passed selection.
        ' ---------------------------------------------------------------------------
        BuildAttnOut = 0
        If chkAO1.Checked Then BuildAttnOut += chkAO1.Tag
        If chkAO2.Checked Then BuildAttnOut += chkAO2.Tag
        If chkAO4.Checked Then BuildAttnOut += chkAO4.Tag
        If chkAO8.Checked Then BuildAttnOut += chkAO8.Tag
        If chkAO16.Checked Then BuildAttnOut += chkAO16.Tag
        If chkAO32.Checked Then BuildAttnOut += chkAO32.Tag
        If chkAO64.Checked Then BuildAttnOut += chkAO64.Tag
        If chkAO128.Checked Then BuildAttnOut += chkAO128.Tag
        If chkAO256.Checked Then BuildAttnOut += chkAO256.Tag
        If chkAO512.Checked Then BuildAttnOut += chkAO512.Tag
        If chkAO1024.Checked Then BuildAttnOut += chkAO1024.Tag
        If chkAO2048.Checked Then BuildAttnOut += chkAO2048.Tag
        If chkAO4096.Checked Then BuildAttnOut += chkAO4096.Tag
        If chkAO8192.Checked Then BuildAttnOut += chkAO8192.Tag
        If chkAO16384.Checked Then BuildAttnOut += chkAO16384.Tag
        Return BuildAttnOut
    End Function


#End Region

    ''' <summary>
    ''' This is the inverse of the function above. A box is checked when intAOstat shares any bit
    ''' with its Tag, so 5 checks the boxes tagged 1 and 4.
    ''' </summary>
    Public Sub BuildAttnOut(intAOstat As Integer)
        '****************************************************************************
        '*  Load the atten output block.
        '*
        '
        chkAO1.Checked = intAOstat And chkAO1.Tag
        chkAO2.Checked = intAOstat And chkAO2.Tag
        chkAO4.Checked = intAOstat And chkAO4.Tag
        chkAO8.Checked = intAOstat And chkAO8.Tag
        chkAO16.Checked = intAOstat And chkAO16.Tag
        chkAO32.Checked = intAOstat And chkAO32.Tag
        chkAO64.Checked = intAOstat And chkAO64.Tag
        chkAO128.Checked = intAOstat And chkAO128.Tag
        chkAO256.Checked = intAOstat And chkAO256.Tag
        chkAO512.Checked = intAOstat And chkAO512.Tag
        chkAO1024.Checked = intAOstat And chkAO1024.Tag
        chkAO2048.Checked = intAOstat And chkAO2048.Tag
        chkAO4096.Checked = intAOstat And chkAO4096.Tag
        chkAO8192.Checked = intAOstat And chkAO8192.Tag
        chkAO16384.Checked = intAOstat And chkAO16384.Tag
    End Sub
End Class
