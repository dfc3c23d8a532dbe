' Runs the utility's background service loop and the helpers it uses: receiving CAN frames,
' routing them into two receive queues, sending queued transmit frames and cycling through SDO
' background reads. CAN_Rx_Sdo and CAN_Rx_Misc sort every frame they read by identifier. SDO
' replies (0x581–0x5FF) go to tGlbSdoRx and everything else goes to tGlbMiscRx, so each reader can
' later pop what the other pulled off the bus. Init_Of_Glb_Parameters zeroes all three queues and
' must run before they are used. The loop calls it at start and after every node-id change. Timing
' uses Timer scaled to milliseconds, and a negative difference (midnight rollover) counts as a
' timeout.
Partial Module Module1
    'Background_Form00_All

    Sub Background_Form00_All()
        'runs continously, executing routine listening for incoming messages as well as other background tasks
        Dim BackgroundVariablesToRead

        Dim NoCanMsg
        Dim retCtr
        Dim tempMsg As New TCLightMsg
        Dim tTime As Single
        Dim frmForm3 As New Form3

        ' glbBackgroundOn stays True for the whole run and is cleared only when the loop ends, so
        ' other code can tell the loop is active.
        glbBackgroundOn = True
        Call Init_Of_Glb_Parameters()
        BackgroundVariablesToRead = 0

        ' The loop body runs only when Label2 does not start with "Closed". Otherwise the sub just
        ' sets and clears glbBackgroundOn.
        If Not (Left(Form1.Label2.Text, 6) = "Closed") Then
            Do

                Form1.TextTimerDisplay.Text = Timer
                frmCyriRioCANopenIntLIGHT.TextBoxTimerDisplay.Text = Timer

                frmForm3.Timer3.Enabled = False

                ' A pending node-id change is applied here, inside the loop. The id typed on the
                ' LIGHT form is copied to Form1 and applied through Form1's button handler. Then
                ' counters and queues are reset so no frames from the old node are kept.
                If glbSetNodeIdAndBaud Then
                    Form1.Text1_NodeId.Text = frmCyriRioCANopenIntLIGHT.Text1_NodeId.Text
                    Call Form1.Cmd1SetNodeId_Click(0, Nothing)
                    Call Init_Of_Glb_Parameters()
                    glbSetNodeIdAndBaud = False
                End If

                Form1.Label8glbNodeId.Text = " for NodeId " & Hex(glbNodeId) & "h"
                frmCyriRioCANopenIntLIGHT.Label_NodeId_Cycling.Text = "Cycling NodeId: " & Hex(glbNodeId) & "h"

                glbRetCanStatus = PCAN_USB.Status()

                Form1.LabelCanStatus.Text = Code_To_Status(glbRetCanStatus)
                frmCyriRioCANopenIntLIGHT.lblLabelCanStatus.Text = Form1.LabelCanStatus.Text

                ' Drains the misc receive path. Each inner pass makes exactly one CAN_Rx_Misc
                ' call, because the loop ends at retCtr = 1. The outer loop repeats until the misc
                ' queue's In and Ot indices match. If the queue starts empty, only a single
                ' hardware read is made.
                Do
                    retCtr = 0
                    Do
                        Dim destId
                        Dim msgType
                        destId = 0
                        msgType = 0

                        ' destId and msgType (both 0) fill the TimeoutMs and NodeId slots. With a
                        ' 0 ms timeout the read loop stops after one read, and NodeId 0 accepts
                        ' frames from any node.
                        NoCanMsg = CAN_Rx_Misc(destId, msgType, tempMsg, tTime)

                        'Force it to put a message that is received here
                        If (NoCanMsg = 0) Then

                            Dim Prefix = "<< "
                            Call Script_Check_And_Display(1, Prefix, tempMsg, tTime)

                        End If

                        retCtr = retCtr + 1

                    Loop Until ((NoCanMsg <> 0) Or (retCtr = 1))

                    System.Windows.Forms.Application.DoEvents()
                Loop Until tGlbMiscRx.In_Renamed = tGlbMiscRx.Ot

                System.Windows.Forms.Application.DoEvents()

                ' Sends every frame queued in tGlbAllTx in FIFO order before the SDO monitor step
                ' runs.
                While PopQueIfNotEmpty(tGlbAllTx, tempMsg, tTime)

                    NoCanMsg = CAN_Tx_Msg0_7(tempMsg.ID, tempMsg.MsgType, True, tempMsg.Len, tempMsg.DATA(0), tempMsg.DATA(1), tempMsg.DATA(2), tempMsg.DATA(3), tempMsg.DATA(4), tempMsg.DATA(5), tempMsg.DATA(6), tempMsg.DATA(7))

                End While

                System.Windows.Forms.Application.DoEvents()

                If Form1.CheckMonitorSdo.CheckState Then

                    ' The software version at index 100Ah is read once. Init_Of_Glb_Parameters
                    ' clears glbAppSoftVer, which makes it be read again after a reset.
                    If glbAppSoftVer = "" Then
                        glbAppSoftVer = Read_Index_Vstring(&H100A, 0, False)
                    End If

                    ' Rotates the background slot. Example: 1..8, then 9 is bumped to 10, then
                    ' 10..14, then 15 wraps back to 1. Slot 9 is left out of the rotation because
                    ' it is serviced on every pass below.
                    BackgroundVariablesToRead = BackgroundVariablesToRead + 1  'change value each time thru loop to next in table
                    If (BackgroundVariablesToRead = (0 + 9)) Then
                        BackgroundVariablesToRead = 10
                    End If

                    If (BackgroundVariablesToRead >= (10 + 5)) Then
                        BackgroundVariablesToRead = 1
                    End If

                    ' Form 0, the LIGHT panel, is served while Form1 is hidden; Form1 gets the cycle.
                    If Not Form1.Visible Then BackgroundVariablesToRead = 0

                    ' The rotating read is skipped while frmForm3 is visible, and the LIGHT form's
                    ' background field then shows 0 instead of the time.
                    If Not (frmForm3.Visible) Then
                        Call Background_Variable_ReadWrite(BackgroundVariablesToRead)

                        frmCyriRioCANopenIntLIGHT.TextBoxBackgroundForm.Text = Timer
                    Else
                        frmCyriRioCANopenIntLIGHT.TextBoxBackgroundForm.Text = 0
                    End If
                    System.Windows.Forms.Application.DoEvents()

                End If
                ' Slot 9 runs on every pass, whether or not SDO monitoring is checked.
                Call Background_Variable_ReadWrite(9)

            Loop While ((Form1.CheckMonitorSdo.CheckState <> System.Windows.Forms.CheckState.Unchecked) And Form1.Visible)
        End If

        glbBackgroundOn = False

    End Sub

    ''' <summary>
    ''' Resets the timing bases, the error counters and their labels, and all three ring queues. It
    ''' also takes the node id from Form1's text box.
    ''' </summary>
    Sub Init_Of_Glb_Parameters()

        lngGlbTimerMs = (Timer * 1000)
        glbPTimeMs = 0
        glbPTimeN = 0

        glbTestNum = 1

        glbNoReplyTimeouts = 0
        Form1.LblNoReply.Text = glbNoReplyTimeouts

        glbRxOverTime = 0
        Form1.Lbl1RxOverTime.Text = glbRxOverTime

        glbWrongIndexReply = 0
        Form1.LblWrngIndx.Text = glbWrongIndexReply

        tGlbSdoRx.In_Renamed = 0
        tGlbSdoRx.Ot = 0
        tGlbSdoRx.Initialize()

        tGlbMiscRx.In_Renamed = 0
        tGlbMiscRx.Ot = 0
        tGlbMiscRx.Initialize()

        tGlbAllTx.In_Renamed = 0
        tGlbAllTx.Ot = 0
        tGlbAllTx.Initialize()

        Dim dnum As String
        ' The text is read as hex by adding "&H", so "7F" becomes 127. If the text is not numeric,
        ' glbNodeId keeps its old value.
        dnum = "&H" & Form1.Text1_NodeId.Text 'nodeid for your drive
        If IsNumeric(dnum) Then
            glbNodeId = dnum
        End If

        glbAppSoftVer = ""
        glbBootSoftVerPrefix = 0
        glbBootSoftVerSuffix = 0

    End Sub

    ''' <summary>
    ''' Maps a motion state number to "hex code = description". Example: 31 gives "1Fh = At Speed".
    ''' An unlisted state leaves Rstring unset, so the text after "= " is empty.
    ''' </summary>
    Function M3000_State_to_Description(ByRef Mstate) As String

        Dim Rstring As String

        If Mstate = 0 Then Rstring = ("Move Idle")
        If Mstate = 2 Then Rstring = ("Sim Decel to Rp (CVEL>VI)")
        If Mstate = 3 Then Rstring = ("Sim Decel to Rp (CVEL<VI)")
        If Mstate = 6 Then Rstring = ("Going to Tp")
        If Mstate = 4 Then Rstring = ("Going to PntOfNoRtn")
        If Mstate = 7 Then Rstring = ("Toward Tp & past PntOfNoRtn")
        If Mstate = 5 Then Rstring = ("Sim Decel to Et")
        If Mstate = 9 Then Rstring = ("ToEt & Past PntOfNoRtn")
        If Mstate = 16 Then Rstring = ("Velocity Idle")
        If Mstate = 18 Then Rstring = ("Sim Decel To Rp")
        If Mstate = 22 Then Rstring = ("Ramping to New Speed")
        If Mstate = 21 Then Rstring = ("Sim Decel to Stop")
        If Mstate = 31 Then Rstring = ("At Speed")

        M3000_State_to_Description = fHex(Mstate, 1) & "h = " & Rstring

    End Function


    ''' <summary>
    ''' Formats a value as hex, padded or cut to 2 digits per byte. Values above 7FFFFFFFh have 2^32
    ''' subtracted, so Hex prints them as their 32-bit pattern. Examples: fHex(5,1) gives "05" and
    ''' fHex(&amp;H1234,1) gives "34", because only the rightmost digits are kept.
    ''' </summary>
    Function fHex(ByRef value_in, ByRef num_of_bytes) As String

        If value_in > &H7FFFFFFF Then 'overflow of signed interger
            fHex = Hex(value_in - 4294967296.0)
        Else
            fHex = Hex(value_in)
        End If

        fHex = Right("0000000" & fHex, 2 * num_of_bytes)

    End Function

    ''' <summary>
    ''' Codes 0 and 1 both return the same code. An index outside 0–9 returns nothing.
    ''' </summary>
    Function BaudCodes(ByRef i)

        If i = 0 Then BaudCodes = &H14 '1M
        If i = 1 Then BaudCodes = &H14 '1M **default
        If i = 2 Then BaudCodes = &H1C '500K
        If i = 3 Then BaudCodes = &H11C '250K
        If i = 4 Then BaudCodes = &H31C '125K
        If i = 5 Then BaudCodes = &H432F '100K
        If i = 6 Then BaudCodes = &H472F '50K
        If i = 7 Then BaudCodes = &H532F '20K
        If i = 8 Then BaudCodes = &H672F '10K
        If i = 9 Then BaudCodes = &H7F7F '5K

    End Function

    ''' <summary>
    ''' The inverse of BaudCodes. An unknown code returns an empty result.
    ''' </summary>
    Function BaudDecode(ByRef bcode_num) As String

        If bcode_num = &H14 Then BaudDecode = "1M" '1M pcan only allows 3
        If bcode_num = &H14 Then BaudDecode = "1M" '1M
        If bcode_num = &H1C Then BaudDecode = "500K" '500K
        If bcode_num = &H11C Then BaudDecode = "250K" '250K
        If bcode_num = &H31C Then BaudDecode = "125K" '125K
        If bcode_num = &H432F Then BaudDecode = "100K" '100K
        If bcode_num = &H472F Then BaudDecode = "50K" '50K
        If bcode_num = &H532F Then BaudDecode = "20K" '20K
        If bcode_num = &H672F Then BaudDecode = "10K" '10K
        If bcode_num = &H7F7F Then BaudDecode = "5K" '5K

    End Function

    ''' <summary>
    ''' Waits while still pumping UI events, so forms stay responsive. The wait also ends early if
    ''' Timer wraps at midnight.
    ''' </summary>
    Sub DelayMs(ByRef DelayTimeMs)

        Dim t1
        t1 = Timer * 1000

        Do

            System.Windows.Forms.Application.DoEvents()

        Loop Until (((Timer * 1000 - t1) >= DelayTimeMs) Or (Timer * 1000 < t1))

    End Sub

    ''' <summary>
    ''' Printable ASCII 32–126 and the line-break codes 10 and 13 come back as characters. Every
    ''' other value comes back as hex in angle brackets, with values under 16 zero-padded. Examples:
    ''' 9 gives "&lt;09&gt;", 65 gives "A", 200 gives "&lt;C8&gt;".
    ''' </summary>
    Function Decode_to_Char_or_Hex(ByRef d0) As String
        'expects no more than a 4 digt number
        Dim dVal
        dVal = d0

        If ((dVal = 10) OrElse (dVal = 13)) Then

            Decode_to_Char_or_Hex = Chr(d0)

        Else

            If (dVal <= 15) Then

                Decode_to_Char_or_Hex = "<0" & Hex(d0) & ">"

            Else

                If (dVal <= &H1F) Then

                    Decode_to_Char_or_Hex = "<" & Hex(d0) & ">"

                Else

                    If (dVal >= &H7F) Then

                        Decode_to_Char_or_Hex = "<" & Hex(d0) & ">"

                    Else

                        Decode_to_Char_or_Hex = Chr(d0)

                    End If

                End If

            End If

        End If

    End Function

    ''' <summary>
    ''' Returns 0 with Msg filled when an SDO reply from NodeId is available. A reply already parked
    ''' in the SDO queue is taken first. Otherwise the adapter is read until a reply arrives, about
    ''' 1311 ms pass, or status 1C20h is returned.
    ''' </summary>
    Function CAN_Rx_Sdo(ByRef NodeId As Object, ByRef Msg As TCLightMsg) As Object

        ' routine loops here until a valid can msg is received

        Dim reply_ok As Boolean, reply_empty As Boolean
        Dim tTimeLac, dTimeLac
        Dim tTime

        CAN_Rx_Sdo = &H20     'set no msg received in pcan error


        If PopQueIfNotEmpty(tGlbSdoRx, Msg, tTime) Then
            CAN_Rx_Sdo = 0

        Else

            tTimeLac = Timer * 1000 'time now
            Do
                Do

                    CAN_Rx_Sdo = CANLight.Read(Msg)
                    System.Windows.Forms.Application.DoEvents()

                    dTimeLac = (Timer * 1000) - tTimeLac

                Loop Until ((CAN_Rx_Sdo = 0) Or (dTimeLac >= 1311) Or (dTimeLac < 0) Or (CAN_Rx_Sdo = &H1C20))

                If (CAN_Rx_Sdo <> 0) Then
                    reply_ok = False
                    reply_empty = True
                Else

                    ' An SDO reply's node is the low 7 bits of its ID, so 585h belongs to node 5.
                    ' A reply from another node is dropped and reading continues.
                    If ((&H580 < Msg.ID) And (Msg.ID <= &H5FF)) Then    'msg is an SDO reply

                        If NodeId = (Msg.ID And &H7F) Then 'nodeid matches this drive
                            reply_ok = True
                            reply_empty = True
                        Else
                            reply_ok = False
                            reply_empty = False
                        End If

                    Else

                        Dim tIgnore
                        ' Frames that are not SDO replies are parked for CAN_Rx_Misc. When the
                        ' queue is full, the frame is lost.
                        tIgnore = PushQueIfNotFull(tGlbMiscRx, Msg)

                        reply_ok = False
                        reply_empty = False
                    End If

                End If


            Loop Until (reply_empty)

        End If

    End Function

    ''' <summary>
    ''' The mirror of CAN_Rx_Sdo. It returns non-SDO frames, from NodeId or from any node when
    ''' NodeId is 0, and parks SDO replies in tGlbSdoRx. It returns &amp;H20 when nothing arrives
    ''' within TimeoutMs.
    ''' </summary>
    Function CAN_Rx_Misc(ByRef TimeoutMs As Object, ByRef NodeId As Object, ByRef Msg As TCLightMsg, ByRef tTime As Single) As Object

        Dim reply_ok As Boolean, reply_empty As Boolean
        Dim tstart, dTime

        Dim tcan_state
        tcan_state = PCAN_USB.Status()
        If tcan_state <> 0 Then CAN_Rx_Misc = 0

        CAN_Rx_Misc = &H20     'set no msg received in pcan error

        If (tGlbMiscRx.Ot <> tGlbMiscRx.In_Renamed) Then
            ' Frames already queued are returned before the adapter is read.
            If PopQueIfNotEmpty(tGlbMiscRx, Msg, tTime) Then
                CAN_Rx_Misc = 0
            End If
        Else

            tstart = (Timer * 1000)

            Do
                Do

                    CAN_Rx_Misc = CANLight.Read(Msg)
                    System.Windows.Forms.Application.DoEvents()

                    dTime = (Timer * 1000) - tstart

                Loop Until ((CAN_Rx_Misc = 0) Or (dTime >= TimeoutMs) Or (dTime < 0))

                ' The receive time is stamped after the read loop, so it marks when the frame was
                ' taken, not when it reached the bus.
                tTime = Timer

                If (CAN_Rx_Misc <> 0) Then
                    reply_ok = False
                    reply_empty = True
                Else

                    If Not ((&H580 < Msg.ID) And (Msg.ID <= &H5FF)) Then    'msg is not an SDO reply

                        If ((NodeId = 0) Or (NodeId = (Msg.ID And &H7F))) Then 'nodeid matches this drive
                            reply_ok = True
                            reply_empty = True
                        Else
                            reply_ok = False
                            reply_empty = False
                        End If

                    Else

                        Dim tIgnore
                        tIgnore = PushQueIfNotFull(tGlbSdoRx, Msg)

                        reply_ok = False
                        reply_empty = False
                    End If
                End If
            Loop Until reply_empty
        End If

    End Function

    Sub Script_Check_And_Display(ByRef nn As Object, ByRef Prefix As Object, ByRef Msg As TCLightMsg, ByRef tTimer As Object)

        System.Windows.Forms.Application.DoEvents()

    End Sub

    Sub Script_Text_vbCrLf_Display(ByRef nn As Object, ByRef strText As String)
    End Sub

    Sub Pdo_If_On_Display(ByRef sPrefix As String, ByRef Msg As TCLightMsg, ByRef tTime As Single)

        ' The static variable keeps the last timestamp between calls. It is initialised on the
        ' first call and overwritten on every call.
        Static glbPdoOldTimer

        If glbPdoOldTimer = 0 Then glbPdoOldTimer = tTime

        glbPdoOldTimer = tTime

        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Pushes onto a 16-slot ring with indices masked to 0–15. One slot always stays empty so a
    ''' full ring can be told from an empty one, which caps it at 15 messages. Example: In=15 and
    ''' Ot=0 gives (15+1) And 15 = 0 = Ot, so the ring is full and the push returns False.
    ''' </summary>
    Function PushQueIfNotFull(ByRef tQue As CANque, ByRef Msg As TCLightMsg) As Boolean

        Dim tInPlus1 As Byte
        tInPlus1 = (tQue.In_Renamed + 1) And &HF
        If (tInPlus1 = tQue.Ot) Then
            PushQueIfNotFull = False
        Else

            tQue.que(tQue.In_Renamed).Msg = Msg
            tQue.que(tQue.In_Renamed).tTime = Timer

            tQue.In_Renamed = (tQue.In_Renamed + 1) And &HF

            PushQueIfNotFull = True

        End If

    End Function

    ''' <summary>
    ''' Pops the oldest entry together with its stored timestamp and advances Ot modulo 16. When In
    ''' equals Ot the ring is empty, False is returned, and Msg is left unchanged.
    ''' </summary>
    Function PopQueIfNotEmpty(ByRef tQue As CANque, ByRef Msg As TCLightMsg, ByRef tTime As Object) As Boolean

        If (tQue.In_Renamed <> tQue.Ot) Then

            Msg = tQue.que(tQue.Ot).Msg
            tTime = tQue.que(tQue.Ot).tTime

            tQue.Ot = (tQue.Ot + 1) And &HF

            PopQueIfNotEmpty = True

        Else
            PopQueIfNotEmpty = False
        End If

    End Function

    Sub TextUpdateToPdoScreen()

    End Sub


    ''' <summary>
    ''' Driven by the button's Tag. "W" writes the save command to 1010h sub 1 and then falls
    ''' through to the read-back in the same call. "R" only reads the status back. The Tag is then
    ''' cleared, so nothing repeats until it is set again.
    ''' </summary>
    Sub Store_To_NVM_Protocal()

        '1010 1 Save - Save all parameters to Flash
        '0x65766173
        'read index 1010 subindex 1.  Expect back 00000000 when variables have been stored

        Dim i As Integer

        Dim reply
        Dim tNow
        Dim dTime

        i = 0
        If Form1.Cmd1SaveWindow.Tag = "W" Then
            i = 1

            Form1.Text1Idx1010h1Status.Text = "saving"

            reply = Write_Index(&H1010, i, CDec(&H65766173), 4)


            ' If the write returned 0, the wait ends at once. Otherwise it pauses about 511 ms,
            ' ending early at midnight rollover, before the status is read.
            tNow = Timer * 1000
            Do
                System.Windows.Forms.Application.DoEvents()
                dTime = (Timer * 1000) - tNow
            Loop Until ((reply = 0) Or (dTime >= 511) Or (dTime < 0))

            ' Tag "W" writes and then reads the status back in the same call; Tag "R" alone reads it.
            Form1.Cmd1SaveWindow.Tag = "R"

        End If

        If Form1.Cmd1SaveWindow.Tag = "R" Then
            i = 1
            ' The status is read twice, and the text box ends up showing the second result as 8
            ' hex digits.
            Form1.Text1Idx1010h1Status.Text = fHex(Read_Index(&H1010, i, True), 4)
            Form1.Text1Idx1010h1Status.Text = fHex(Read_Index(&H1010, i, True), 4)
            Form1.Cmd1SaveWindow.Tag = ""
        End If

    End Sub

    ''' <summary>
    ''' The same Tag sequence as Store_To_NVM_Protocal, applied to index 1011h sub 1. It reports
    ''' into the same status box as the save.
    ''' </summary>
    Sub ReStore_To_NVM_Protocal()

        '1011 1 Restore Default Parameters
        '0x64616f6c

        Dim i

        Dim reply
        Dim tNow
        Dim dTime

        If Form1.Cmd1LoadWindow.Tag = "W" Then

            i = 1

            Form1.Text1Idx1010h1Status.Text = "loading"

            reply = Write_Index(&H1011, i, CDec(&H64616F6C), 4)

            tNow = Timer * 1000
            Do
                System.Windows.Forms.Application.DoEvents()
                dTime = (Timer * 1000) - tNow
            Loop Until ((reply = 0) Or (dTime >= 511) Or (dTime < 0))

            Form1.Cmd1LoadWindow.Tag = "R"

        End If

        If Form1.Cmd1LoadWindow.Tag = "R" Then
            i = 1
            ' Reads 1011h sub 1 twice, and the shared status box is left showing the second
            ' result.
            Form1.Text1Idx1010h1Status.Text = fHex(Read_Index(&H1011, i, True), 4)
            Form1.Text1Idx1010h1Status.Text = fHex(Read_Index(&H1011, i, True), 4)
            Form1.Cmd1LoadWindow.Tag = ""
        End If

    End Sub

End Module
