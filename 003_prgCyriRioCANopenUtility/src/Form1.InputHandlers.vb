' Handles the form's key, click and timer events and runs an automatic search for the CAN baud
' rate and node ids. Key handlers turn typed input into shared globals: a hex node id, a desired
' mode digit and a mode-cycling flag. The search first flushes the receive queue, then initializes
' the adapter at each baud code in turn until a frame arrives. On success it lists the node ids of
' the queued frames and reinitializes through CANinit. On failure it closes the adapter through
' CANclose and reports either a quiet bus or a bus error.
Partial Friend Class Form1
    Inherits System.Windows.Forms.Form

    Public WithEvents Text402State As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray

#Region "Testing"
    Private Sub Label22_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Label22.Click
        ' Requests mode cycling with -1 as the desired mode, a value the Text6061 handler never
        ' stores because it only accepts 0 to 7.
        glbCycleModeOfOperations = True
        glbDesiredMode = -1
    End Sub

    Private Sub LabelOfIdx_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

    Private Sub ListBox1_BaudSelect_Scroll()
        Dim txt As Object
        txt = ListBox1_BaudSelect.Text
    End Sub

    Private Sub MSChart1_DblClick()
        Update_Graph1_Position()
    End Sub

#End Region


#Region "TextOf..."

    ''' <summary>
    ''' On Enter the text is read as hex by prefixing "&amp;h", e.g. "1F" becomes "&amp;h1F" and
    ''' glbNodeId becomes 31; Tag holds the prefixed string, or "R" if it is not numeric, and any
    ''' other key clears Tag.
    ''' </summary>
    Public Sub Text1_NodeId_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text1_NodeId.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        Dim strVal As String
        With Text1_NodeId
            .Tag = ""
            If KeyAscii = 13 Then
                strVal = "&h" & .Text
                If IsNumeric(strVal) Then .Tag = strVal Else .Tag = "R"
                If IsNumeric(strVal) Then glbNodeId = CInt(CDec(strVal))
            End If
        End With
        ' The key is written back unchanged; only a NUL character (code 0) is marked handled.
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Text402State_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text402State.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Only the first box of the control array stores its last typed character in Tag.
        Dim Index As Short = Text402State.GetIndex(CType(eventSender, System.Windows.Forms.TextBox))
        If Index = 0 Then
            With Text402State(0)
                .Tag = Chr(KeyAscii)
            End With
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub Text6061_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles Text6061.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Digits '0' to '7' (ASCII 48 to 55) pick the mode, e.g. '6' gives 54 - 48 = 6; other keys
        ' change nothing.
        If (48 <= KeyAscii) And (KeyAscii <= 55) Then
            glbCycleModeOfOperations = True
            glbDesiredMode = KeyAscii - 48
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

    Private Sub TextOfIndex_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)

        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)

        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then eventArgs.Handled = True
    End Sub

#End Region


#Region "Timer Event"

    ''' <summary>
    ''' Each tick is counted as 100 ms by Inc_lngGlbTimerMs.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer1.Tick
        Call Inc_lngGlbTimerMs(100)
    End Sub

#End Region


#Region "Index Verification Sequence"

    Private Sub VerifyMiscIndexes_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)
    End Sub

#End Region


#Region "CAN Bus Commands"

    Private Sub cmdDetermineBaudAndNodeId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                               Handles cmdDetermineBaudAndNodeId.Click
        Dim i As Short
        Dim Baud, RetPcan As Object
        Dim strMsg, strMsg2 As String
        Dim TimeDelay_1 As Double
        Dim TimeDelay_2 As Double
        Dim BaudFound, BootUpDetect As Boolean
        Dim retCanInit, retCanClose, retRead As CANResult

        Dim MsgIn As New TCLightMsg()

        'Flush out any pending CAN messages

        retRead = CANLight.Read(MsgIn)
        glbRetCanStatus = PCAN_USB.Status()
        ' If the flush read returned anything but OK or empty queue, or the status is nonzero, the
        ' adapter is closed before the search reinitializes it.
        If (Not ((retRead = CANResult.ERR_OK) Or (retRead = CANResult.ERR_QRCVEMPTY))) Or Not (glbRetCanStatus = 0) Then retCanClose = PCAN_USB.Close()

        BaudFound = False
        BootUpDetect = True
        i = 0
        ' Timer gives seconds since midnight, so the start time is kept to measure how long the
        ' search has run.
        TimeDelay_2 = Timer

        Do
            'Change Baud Rate
            Baud = BaudCodes(i)
            retCanInit = PCAN_USB.Init(Baud, PCAN_USB.CAN_INIT_TYPE_ST)

            'Delay to allow for line settling
            DelayMs(&HEB + 100 * i)

            'See if we can read anything in the current baud rate
            retRead = CANLight.Read(MsgIn)

            'Evaluate return and set baud found appropriately
            If retRead = CANResult.ERR_OK Then
                ' The adapter stays open at this baud so the remaining queued frames can be read
                ' below.
                BaudFound = True
                glbRetCanStatus = PCAN_USB.Status()
            Else
                'Try Cycle to a new Baud
                i = i + 1
                ' Status is taken before Close so it reflects this attempt; the next attempt waits
                ' longer, since the settle delay is &HEB + 100·i, e.g. 235 at i = 0 and 535 at i =
                ' 3.
                glbRetCanStatus = PCAN_USB.Status()
                retCanClose = PCAN_USB.Close()
            End If

            ' A nonzero status on any attempt makes a failed search report a bus error instead of
            ' a quiet bus.
            If glbRetCanStatus <> PCAN_USB.CAN_ERR_OK Then BootUpDetect = False
            TimeDelay_1 = Timer - TimeDelay_2
            ' After about 0.311 s DoEvents keeps the form responsive; the loop ends on a frame,
            ' once index 8 has failed (nine codes tried), or after about 30.3 s.
            If TimeDelay_1 >= 0.211 + 0.1 Then Application.DoEvents()
        Loop Until ((BaudFound Or (i > 8) Or (TimeDelay_1 >= 0.211 + 30.1)))

        If BaudFound And (retRead = CANResult.ERR_OK) Then
            MsgBox("Bus Activity Detected and Message Received.")

            strMsg = "Baud of " & BaudDecode(Baud) & " Detected!"
            MsgBox(strMsg)

            strMsg2 = "NodeId(s) detected are"
            ' Drains the queue; each node id is the low 7 bits of the frame ID, e.g. ID &H701 And
            ' &H7F = 1, so one id is appended per frame.
            Do While retRead = CANResult.ERR_OK
                Dim nodeId As Object

                'Get node Id of where we got the msg from.
                'This was reported in the CANID of the data returned.
                nodeId = MsgIn.ID And &H7F
                If (nodeId >= 0) And (nodeId <= &H7F) Then strMsg2 = strMsg2 & " " & fHex(nodeId, 1) & "h"

                retRead = CANLight.Read(MsgIn)
            Loop
            ' The prefix text is 22 characters long, so a longer string means at least one id was
            ' added.
            If Len(strMsg2) > 22 Then MsgBox(strMsg2) Else MsgBox("No NodeIds Identified")

            ' Reinitializes at the found baud only after the queue has been emptied.
            CANinit(Baud)

            MsgBox("Test Complete. Press OK and make appropiate settings.")
            Exit Sub

        ElseIf (Not (BaudFound)) And BootUpDetect Then
            ' Reached when no baud produced a frame and every attempt's status was OK.
            MsgBox("No Bus activity detected.")
            CANclose()
            MsgBox("Cycle power to the unit to induce a BootUp Msg.")
            MsgBox("Then Re-Initiate the Test.")

        Else
            ' Reached when no baud produced a frame and at least one attempt returned a nonzero
            ' status.
            MsgBox("Bus Error. Unable to detect baud. Probably CAN bus hardware issue.")
            MsgBox("Check Bus Power and Connections.")
            CANclose()

        End If
    End Sub

#End Region

End Class
