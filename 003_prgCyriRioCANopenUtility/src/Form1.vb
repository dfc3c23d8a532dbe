' Main CAN utility window. It opens and closes a PCAN_USB channel at a chosen baud rate, shows the
' driver version and bus status, writes CANopen objects to a drive, and assigns a node ID and bit
' rate through LSS commands. Label2's text doubles as the channel state: CANinit opens the channel
' only when the text starts with "Closed", and CANclose and FormClosing close it only when it
' starts with "Initted". Status text is mirrored into frmCyriRioCANopenIntLIGHT, which drives this
' form while it is hidden. Position, node ID and baud index are read from CANupgrader.ini on load
' and written back on close.
Option Strict Off
Option Explicit On
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form
    Friend WithEvents cmdDetermineBaudAndNodeId As System.Windows.Forms.Button
    Public WithEvents CheckMonitorSdo As System.Windows.Forms.CheckBox
    Public WithEvents Cmd1LoadWindow As System.Windows.Forms.Button
    Public WithEvents Cmd1Exercise As System.Windows.Forms.Button
    ''' <summary>
    ''' The baud choice is held in this list's TopIndex rather than its selection: Form1_Load
    ''' restores it from NodeBaud, FormClosing saves it, and CAN_InitKey_Click and
    ''' Cmd1SetNodeId_Click read it.
    ''' </summary>
    Public WithEvents ListBox1_BaudSelect As System.Windows.Forms.ListBox
    Public WithEvents Text1_NodeId As System.Windows.Forms.TextBox
    Public WithEvents Cmd1SaveWindow As System.Windows.Forms.Button
    Public WithEvents List2MotorState As System.Windows.Forms.ListBox
    Public WithEvents cmdHalt As System.Windows.Forms.Button
    Public WithEvents cmdBackground As System.Windows.Forms.Button
    Public WithEvents Cmd1DisplayForm2 As System.Windows.Forms.Button
    Public WithEvents cmdOperToggle As System.Windows.Forms.Button
    Public WithEvents cmdImed As System.Windows.Forms.Button
    Public WithEvents cmdRelAbsN As System.Windows.Forms.Button
    ''' <summary>
    ''' Timer1 is disabled in Form1_FormClosed.
    ''' </summary>
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents List1 As System.Windows.Forms.ListBox
    ''' <summary>
    ''' Cleared whenever the channel is initialised or closed, and filled only by
    ''' CAN_StatusKey_Click.
    ''' </summary>
    Public WithEvents LabelCanStatus As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label

    Sub CAN_VersionInfoKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CAN_VersionInfoKey.Click
        Try
            ' CANRet is never inspected, so a failed VersionInfo call still shows whatever text
            ' the buffer holds.
            Dim CAN_Version As System.Text.StringBuilder, CANRet As CANResult
            Dim Version As String

            ' Creates a buffer of 256 characters
            CAN_Version = New System.Text.StringBuilder(256)

            ' We execute the "VersionInfo" API...
            CANRet = PCAN_USB.VersionInfo(CAN_Version)

            '   Converts the stringbuilder to string
            Version = CAN_Version.ToString

            '   Replaces new line characters with carriage return and new line characters
            Version = Version.Replace(Chr(10), Chr(13) + Chr(10))

            '   Displays result
            Me.List1.Items.Add(Version)
            ' The text is appended rather than assigned, so repeated clicks pile up in txtInfo
            ' until CANinit clears it.
            frmCyriRioCANopenIntLIGHT.txtInfo.Text = frmCyriRioCANopenIntLIGHT.txtInfo.Text & Version & vbCrLf

        Catch exc As Exception
            MsgBox("CANopen Utility has encountered an error: " & vbCrLf & exc.ToString, MsgBoxStyle.Critical, "Error")
        End Try
    End Sub
    Sub CAN_InitKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CAN_InitKey.Click
        ' While this form is hidden, frmCyriRioCANopenIntLIGHT drives it, so the baud index comes
        ' from that form's combo box instead of this list.
        If Me.Visible = False Then
            ListBox1_BaudSelect.TopIndex = frmCyriRioCANopenIntLIGHT.ComboBox1_BaudSelect.SelectedIndex
        End If
        ' BaudCodes maps the list index to the driver's code. That code goes to CANinit, which
        ' also renders it back through BaudDecode for the label.
        CANinit(BaudCodes((ListBox1_BaudSelect.TopIndex)))
    End Sub
    ''' <summary>
    ''' Opens the channel only when Label2 reads "Closed…". Otherwise it just refreshes the status
    ''' code, so a second click never calls Init twice. Either way it clears the message list and
    ''' both forms' info and status displays.
    ''' </summary>
    Public Sub CANinit(ByRef baud_code As Object)
        If Strings.Left(Label2.Text, 6) = "Closed" Then
            '   We startup the CAN connection with desired Bitrate
            Dim RetVal As Object : RetVal = PCAN_USB.Init(baud_code, 0)
            ' The label becomes "Initted, <Init return>, <decoded baud>", and that "Initted"
            ' prefix is what CANclose and FormClosing test before calling Close.
            Label2.Text = "Initted, " & RetVal & ", " & BaudDecode(baud_code)
        Else
            glbRetCanStatus = PCAN_USB.Status
            ' The status code is written into the label after "Initted", so the label reads as
            ' open even when no Init was made here.
            Label2.Text = "Initted, " & glbRetCanStatus
        End If
        frmCyriRioCANopenIntLIGHT.lblLabel2.Text = Label2.Text

        '   Clears the display messages and erases related data
        List1.Items.Clear()

        frmCyriRioCANopenIntLIGHT.txtInfo.Text = ""
        frmCyriRioCANopenIntLIGHT.lblLabelCanStatus.Text = ""
        Me.LabelCanStatus.Text = ""
    End Sub
    Sub CAN_StatusKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CAN_StatusKey.Click
        '   Gets the current bus status
        glbRetCanStatus = PCAN_USB.Status
        ' Code_To_Status turns the raw status code into display text. The same text is copied to
        ' the other form so both show the same bus state.
        LabelCanStatus.Text = Code_To_Status(glbRetCanStatus)
        frmCyriRioCANopenIntLIGHT.lblLabelCanStatus.Text = LabelCanStatus.Text

    End Sub
    Sub CAN_CloseKey_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CAN_CloseKey.Click
        ' Unchecking stops the SDO monitor from repeating, and the loop below waits for
        ' glbBackgroundOn to drop before the channel is released.
        CheckMonitorSdo.CheckState = System.Windows.Forms.CheckState.Unchecked

        Dim ElapsedTime As Object
        Dim StartTime As Object = DateAndTime.Timer
        Do
            ElapsedTime = DateAndTime.Timer - StartTime
            ' DoEvents runs only on the pass where 0.311 s has elapsed, which is also an exit
            ' condition. The loop therefore spins without pumping messages until the flag clears
            ' or the time is up.
            If ElapsedTime >= 0.311 Then System.Windows.Forms.Application.DoEvents()
        Loop Until ((Not glbBackgroundOn) Or (ElapsedTime >= 0.311) Or (ElapsedTime < 0))

        '   Releases the PCan Channel
        CANclose()
    End Sub

    ''' <summary>
    ''' Closes the driver only when Label2 reads "Initted…"; otherwise it just records the current
    ''' status. It then pumps messages for about one second from entry before clearing both status
    ''' labels.
    ''' </summary>
    Sub CANclose()
        Dim RetVal As Object
        Dim StartTime As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew()
        If Strings.Left(Label2.Text, 7) = "Initted" Then
            RetVal = PCAN_USB.Close()
            Label2.Text = "Closed, " & RetVal
        Else
            glbRetCanStatus = PCAN_USB.Status
            Label2.Text = "Closed, " & glbRetCanStatus
        End If
        frmCyriRioCANopenIntLIGHT.lblLabel2.Text = Label2.Text
        ' The stopwatch started on entry, so the time already spent in Close counts toward the
        ' one-second pause.
        Do While StartTime.ElapsedMilliseconds <= 1000
            System.Windows.Forms.Application.DoEvents()
        Loop
        LabelCanStatus.Text = ""
        frmCyriRioCANopenIntLIGHT.lblLabelCanStatus.Text = LabelCanStatus.Text
    End Sub

    Private Sub CheckMonitorSdo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CheckMonitorSdo.CheckStateChanged
        ' The background loop runs once; while Form1 is shown it repeats until this is unchecked.
        If CheckMonitorSdo.Checked And Not glbBackgroundOn Then Background_Form00_All()
    End Sub
    Private Sub Check6041BitLatch_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    Private Sub Cmd1_MotorConfiguration_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub Cmd1DisplayForm2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd1DisplayForm2.Click
        ' The button caption is the only record of whether the graph is shown. It flips between
        ' "Display Graph" and "Remove Graph".
        If Cmd1DisplayForm2.Text = "Display Graph" Then
            Form2.Show()
            Form2.Visible = True
            Cmd1DisplayForm2.Text = "Remove Graph"
        Else
            Form2.Visible = False
            Cmd1DisplayForm2.Text = "Display Graph"
        End If
        ' Form2 lives in the MDI window, which shows and hides with it.
        frmMDImain.Visible = (Cmd1DisplayForm2.Text = "Remove Graph")
    End Sub
    Private Sub Cmd1DisplayIOwindow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    Private Sub Cmd1DisplayPDOs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        Try

        Catch exc As Exception
            MsgBox(exc.ToString)
        End Try
    End Sub
    Private Sub Cmd1Exercise_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd1Exercise.Click
        With Cmd1Exercise
            ' Only the caption flips here; no bus traffic is sent.
            If .Text = "Exercise Unit Is Off" Then
                .Text = "Exercise Unit Is On"
            Else
                .Text = "Exercise Unit Is Off"
            End If
        End With
    End Sub
    Private Sub Cmd1HelpResetAndNMT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub Cmd1LoadWindow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd1LoadWindow.Click
        ' When SDO monitoring is on, only the Tag is set to "W" and nothing is sent. When it is
        ' off, the Tag is set the same way and the restore runs at once.
        If Not CheckMonitorSdo.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Cmd1LoadWindow.Tag = "W"
        Else
            Cmd1LoadWindow.Tag = "W"
            ReStore_To_NVM_Protocal()
        End If
    End Sub
    Private Sub Cmd1SaveWindow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd1SaveWindow.Click
        ' Same pattern as the load button: the store runs immediately only when monitoring is off,
        ' and the Tag is "W" on both paths.
        If Not CheckMonitorSdo.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            Cmd1SaveWindow.Tag = "W"
        Else
            Cmd1SaveWindow.Tag = "W"
            Store_To_NVM_Protocal()
        End If
    End Sub

    Public Sub Cmd1SetNodeId_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd1SetNodeId.Click
        ' Prefixing &h makes the node box text read as hexadecimal. Text that is not a valid hex
        ' literal fails IsNumeric below, so no frames are sent.
        Dim TmpNodeId As String : TmpNodeId = "&h" & Text1_NodeId.Text
        Dim MsgResponse As Object : MsgResponse = MsgBoxResult.Yes
        Dim RetVal As Object
        Dim Start_Wait_for_resp_Time As Object
        Dim Diff_Time As Object
        Dim ReadResult As PCAN_USB.TPCANMsg
        If Me.Visible = False Then
            ListBox1_BaudSelect.TopIndex = frmCyriRioCANopenIntLIGHT.ComboBox1_BaudSelect.SelectedIndex
        End If
        ' Temp is the baud index sent to the node. Index 1 asks the user to confirm, and anything
        ' outside 0 to 8 forces MsgResponse to No, so nothing is sent.
        Dim Temp As Object : Temp = ListBox1_BaudSelect.TopIndex
        If Temp = 1 Then
            MsgResponse = MsgBox("Not recommended since GUI cannot talk at 800MHz! Continue?", MsgBoxStyle.YesNo)
        End If
        If Temp < 0 Or 9 <= Temp Then
            MsgResponse = MsgBox("Not a legal Baud Rate Index Number", MsgBoxStyle.OkOnly)
            MsgResponse = MsgBoxResult.No
        End If
        If IsNumeric(TmpNodeId) And MsgResponse = MsgBoxResult.Yes Then
            Dim Node_Id As Object : Node_Id = CDec(TmpNodeId)
            ' Identifier 0x7E5 is the CANopen LSS master request. Command byte 0x04 with value 1
            ' switches listening nodes into configuration mode before the node ID is set.
            RetVal = CAN_Tx_Msg0_7(&H7E5, 0, True, 2, &H4, 1, 0, 0, 0, 0, 0, 0)
            'Send node id
            RetVal = CAN_Tx_Msg0_7(&H7E5, 0, True, 2, &H11, Node_Id, 0, 0, 0, 0, 0, 0)
            ' Each wait below polls Read for up to 1311 ms, stopping as soon as Read returns 0. A
            ' negative difference means DateAndTime.Timer wrapped at midnight, which also ends the
            ' wait.
            Start_Wait_for_resp_Time = DateAndTime.Timer * 1000
            Do
                RetVal = PCAN_USB.Read(ReadResult)
                System.Windows.Forms.Application.DoEvents()
                Diff_Time = (DateAndTime.Timer * 1000) - Start_Wait_for_resp_Time
            Loop Until RetVal = 0 Or (Diff_Time >= 1311) Or (Diff_Time < 0)
            'Send baud code
            RetVal = CAN_Tx_Msg0_7(&H7E5, 0, True, 3, &H13, 0, Temp, 0, 0, 0, 0, 0)
            Start_Wait_for_resp_Time = DateAndTime.Timer * 1000
            Do
                RetVal = PCAN_USB.Read(ReadResult)
                System.Windows.Forms.Application.DoEvents()
                Diff_Time = (DateAndTime.Timer * 1000) - Start_Wait_for_resp_Time
            Loop Until RetVal = 0 Or (Diff_Time >= 1311) Or (Diff_Time < 0)
            ' LSS command 0x17 stores the configured node ID and bit timing in the node.
            RetVal = CAN_Tx_Msg0_7(&H7E5, 0, True, 1, &H17, 0, 0, 0, 0, 0, 0, 0)
            Start_Wait_for_resp_Time = DateAndTime.Timer * 1000
            Do
                RetVal = PCAN_USB.Read(ReadResult)
                System.Windows.Forms.Application.DoEvents()
                Diff_Time = (DateAndTime.Timer * 1000) - Start_Wait_for_resp_Time
            Loop Until RetVal = 0 Or (Diff_Time >= 1311) Or (Diff_Time < 0)
            ' Command 0x04 with value 0 returns the node to waiting mode, ending configuration.
            RetVal = CAN_Tx_Msg0_7(&H7E5, 0, True, 2, &H4, 0, 0, 0, 0, 0, 0, 0)
            Start_Wait_for_resp_Time = DateAndTime.Timer * 1000
            Do
                RetVal = PCAN_USB.Read(ReadResult)
                System.Windows.Forms.Application.DoEvents()
                Diff_Time = (DateAndTime.Timer * 1000) - Start_Wait_for_resp_Time
            Loop Until RetVal = 0 Or (Diff_Time >= 1311) Or (Diff_Time < 0)
        End If
    End Sub

    Private Sub Cmd1UpgradeMode_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Cmd1UpgradeMode.Click
        ' Stops the SDO monitor, then pauses 300 ms.
        CheckMonitorSdo.CheckState = System.Windows.Forms.CheckState.Unchecked
        DelayMs(300)
    End Sub

    Private Sub cmdBackground_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    Private Sub CmdCaptInTripOut_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    Private Sub CmdClearScreen1MsgBds_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdClearScreen1MsgBds.Click
        List1.Items.Clear()
        List2MotorState.Items.Clear()
    End Sub
    Private Sub CmdDeviceCntrl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub CmdDisplayTestWindow_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDisplayTestWindow.Click
        Form15.Show()
    End Sub
    Private Sub CmdFactorGroup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

    End Sub
    '---------------------------------------------------------------------
    Private Sub cmdHalt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHalt.Click
        Dim outval, RetVal As Object
        ' The caption flips first, and the new caption decides the bit written. "Halt" sets bit 8
        ' of controlword 0x6040; "Motion" clears it.
        If cmdHalt.Text = "Motion" Then
            cmdHalt.Text = "Halt"
        Else
            cmdHalt.Text = "Motion"
        End If
        ' With monitoring on, only the Tag is set to "W" and the controlword is left unchanged
        ' here.
        If Not CheckMonitorSdo.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            cmdHalt.Tag = "W"
        Else
            If cmdHalt.Text = "Motion" Then
                ' Read-modify-write keeps the other controlword bits. For example, 0x010F And
                ' 0xFEFF gives 0x000F, while 0x000F Or 0x100 gives 0x010F.
                outval = Read_Index(&H6040, 0, True) And &HFEFF
            Else
                outval = (Read_Index(&H6040, 0, True) Or &H100)
            End If
            ' The 2 passed to Write_Index matches the 16-bit width of the controlword.
            RetVal = Write_Index(&H6040, 0, outval, 2)
            cmdHalt.Tag = ""
        End If
    End Sub
    '---------------------------------------------------------------------
    Private Sub cmdImed_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImed.Click
        ' Only the caption toggles between "Finish First" and "Immediate".
        If cmdImed.Text = "Finish First" Then
            cmdImed.Text = "Immediate"
        Else
            cmdImed.Text = "Finish First"
        End If
    End Sub
    Private Sub CmdNmt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub CmdNVM_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    '---------------------------------------------------------------------
    Private Sub cmdOperToggle_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOperToggle.Click
        ' Same deferral rule as the halt button: with monitoring on, only the Tag is set to "W".
        ' Otherwise Device_Control_Operation_Enable runs at once.
        If Not CheckMonitorSdo.CheckState = System.Windows.Forms.CheckState.Unchecked Then
            cmdOperToggle.Tag = "W"
        Else
            Device_Control_Operation_Enable()
        End If
    End Sub
    Private Sub CmdPosVelCntrl_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    '---------------------------------------------------------------------
    Private Sub cmdRelAbsN_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdRelAbsN.Click
        ' Only the caption toggles between "Absolute" and "Relative".
        If cmdRelAbsN.Text = "Absolute" Then
            cmdRelAbsN.Text = "Relative"
        Else
            cmdRelAbsN.Text = "Absolute"
        End If
    End Sub
    Private Sub Command1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub
    Private Sub Cmd6041BitLatchClear_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
        Dim outvalMsg As Object
    End Sub
    Private Sub Form1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Click
        System.Windows.Forms.Application.DoEvents()
    End Sub
    Private Sub Form1_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' glbExecuteDir must be set before the ini path is built here and again in FormClosing.
        glbExecuteDir = strGetAndOrEstablish_AppUserDataLocation()

        glbTxMsgScript = New TCLightMsg

        'Get Files
        Dim LineItem As String
        Dim LineItemCommand As String
        Dim LineItemValue As String
        Dim LineNum As Object
        Dim LineItemValueV5 As Object
        Dim WinFileName As String

        Select Case Strings.Left(glbExecuteDir, 1)
            Case "C"
            Case "D"
            Case Else
        End Select

        ' Every error after this point, including a missing file, jumps to FileDidntOpen. Both
        ' exits still call Init_Of_Glb_Parameters.
        WinFileName = IO.Path.Combine(glbExecuteDir, "CANupgrader.ini")
        On Error GoTo FileDidntOpen
        Dim FileNum As Object : FileNum = FreeFile()
        FileOpen(FileNum, WinFileName, OpenMode.Input, OpenAccess.Read)
        ' Lines are skipped until the exact "[Start]Form1" marker. If the marker is missing,
        ' LineInput reaches end of file and raises, landing at FileDidntOpen.
        Do
            LineItem = LineInput(FileNum)
        Loop Until LineItem = "[Start]Form1"
        Do
            LineItem = LineInput(FileNum)
            ' Each line is split at its first "=", so "NodeId=1A" gives the command NodeId and the
            ' value 1A. A line with no "=", such as the [End]Form1 marker, gives LineNum 0. Mid
            ' then gets a length of -1 and raises, which also leaves through FileDidntOpen.
            LineNum = InStr(1, LineItem, "=")
            LineItemCommand = Mid(LineItem, 1, LineNum - 1)
            LineItemValue = Strings.Right(LineItem, Len(LineItem) - LineNum)
            LineItemValueV5 = Val(LineItemValue)
            Select Case LineItemCommand
                Case "Left"
                    If LineItemValueV5 < 0 Then LineItemValueV5 = 0
                    ' Positions are stored in twips. At 96 dpi, where 15 twips make one pixel,
                    ' Left=1500 places the form at 100 pixels. Negative values are clamped to 0.
                    Me.Left = CInt(VB6.TwipsToPixelsX(Val(LineItemValueV5)))
                Case "Top"
                    If LineItemValueV5 < 0 Then LineItemValueV5 = 0
                    Me.Top = CInt(VB6.TwipsToPixelsY(Val(LineItemValueV5)))
                Case "NodeId"
                    ' The raw text is kept, not its numeric value, because Cmd1SetNodeId_Click
                    ' later reads it as hexadecimal.
                    Text1_NodeId.Text = LineItemValue
                Case "NodeBaud"
                    If LineItemValueV5 < 0 Then LineItemValueV5 = 0
                    ' The saved index only scrolls the list; it is not range-checked against the
                    ' item count here.
                    ListBox1_BaudSelect.TopIndex = LineItemValueV5
                Case Else
                    'Do Nothing
            End Select
        Loop Until LineItem = ""
        ' Reached only if an empty line ends the loop before any line without "=".
        FileClose(FileNum)
        Init_Of_Glb_Parameters()
        Exit Sub
FileDidntOpen:
        ' FileClose here also runs when FileOpen itself failed.
        FileClose(FileNum)
        ' Sets up the receive queues and glbNodeId from the node box for the jobs that run without
        ' the background.
        Init_Of_Glb_Parameters()
    End Sub
    Public Sub EndThis()
        ' Goes through Form1_FormClosing, which releases the channel and rewrites the ini file.
        Me.Close()
    End Sub
    Public Sub Form1_FormClosing(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim Cancel As Boolean = eventArgs.Cancel
        Dim UnloadMode As System.Windows.Forms.CloseReason = eventArgs.CloseReason
        ' This array holds up to 101 lines of the existing ini, loaded before the file is reopened
        ' for output and truncated.
        Dim str1(100) As String
        Dim WinFileName As String
        Dim FileNum As Object
        Dim RetVal As Object
        Dim RetCount As Object

        '   Releases the PCan Channel
        If Strings.Left(Label2.Text, 7) = "Initted" Then
            RetVal = PCAN_USB.Close()
            Label2.Text = "Closed, " & RetVal
        Else
            glbRetCanStatus = PCAN_USB.Status
            Label2.Text = "Closed, " & glbRetCanStatus
        End If
        cmdBackground.Text = "Background is Off"
        WinFileName = IO.Path.Combine(glbExecuteDir, "CANupgrader.ini")
        'Setting Initial file values
        On Error GoTo NoFileFormClose
        ' The old file contents must be read before FileOpen in Output mode empties it. RetCount
        ' and RetVal come back from this call and are passed on to Xfer_To_FileNum_Form_Info.
        Load_File_Into_Array(WinFileName, str1, RetCount, RetVal)
        FileNum = FreeFile()
        FileOpen(FileNum, WinFileName, OpenMode.Output, OpenAccess.Write)
        ' The section is written in the layout Form1_Load parses: a start marker, key=value lines,
        ' an end marker, then an empty line.
        PrintLine(FileNum, "[Start]Form1")
        PrintLine(FileNum, "Left=" & VB6.Format(VB6.PixelsToTwipsX(Me.Left)))
        PrintLine(FileNum, "Top=" & VB6.Format(VB6.PixelsToTwipsY(Me.Top)))
        PrintLine(FileNum, "NodeId=" & Text1_NodeId.Text)
        PrintLine(FileNum, "NodeBaud=" & VB6.Format(ListBox1_BaudSelect.TopIndex))
        PrintLine(FileNum, "[End]Form1")
        PrintLine(FileNum, "")
        ' The earlier loaded lines are handed to Xfer_To_FileNum_Form_Info to write after Form1's
        ' section.
        Xfer_To_FileNum_Form_Info(FileNum, str1, 2, 14, RetCount, RetVal)
        If RetVal Then
        Else
        End If
NoFileFormClose:
        ' Any file error lands here, so the close still falls through to the hide logic below.
        FileClose(FileNum)
        ' End CANupgrader.ini
        On Error GoTo 0
        ' Cancelling a user close and hiding keeps the form object alive, so
        ' frmCyriRioCANopenIntLIGHT can keep using its controls and the Me.Visible = False paths.
        If UnloadMode = System.Windows.Forms.CloseReason.UserClosing Then
            ' Whatever the close reason, the channel is released and the ini is rewritten above.
            ' Only a user close is cancelled.
            Cancel = True
            Me.Hide()
        End If
        eventArgs.Cancel = Cancel
    End Sub
    Private Sub Form1_FormClosed(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs only for a close that the user did not start, since this form's own handler
        ' cancels a user close.
        Timer1.Enabled = False
    End Sub
End Class
