' Shared state and helpers for a CAN utility that reads object entries by index and subindex.
' msDelay waits by pumping the message loop while a form timer runs. Code_To_Status and
' Display_Results turn status codes and frames into text, and Display_Line writes that text to
' Form1's list. Read_Index sends a read request, polls for the matching reply, counts timeouts,
' mismatches and slow replies, and unpacks the returned bytes. Its last reply frame is left in
' glbMyActualMsg.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility.VB6

Partial Module Module1

    Public iTimed_Out As Short
    ''' <summary>
    ''' Bounds 0 to 300 give 301 entries.
    ''' </summary>
    Public tGlbObjDict(300) As typObjDict

    Public strUSERappname As String

    Public tGlbSdoRx As CANque
    Public tGlbMiscRx As CANque
    Public tGlbAllTx As CANque
    ''' <summary>
    ''' The default node id is the text "41", not a number.
    ''' </summary>
    Public strNode_ID_gbl As String = CStr(41)
    Public iBaud_Idx_gbl As Short = 0
    Public glbNodeId As Integer
    Public glbMyActualMsg As TCLightMsg
    Public gN
    Public lngGlbTimerMs As Integer
    Public glbPTimeMs, glbPTimeN
    Public glbElapsedTimeS
    Public glbExerciseBase
    Public glbMoveDir
    Public glbVelDir
    Public glbIdx6040Wr As Short
    Public glbIdx6041old As Integer
    Public glbBackgroundOn As Boolean
    Public glbAppSoftVer As String
    Public glbBootSoftVerPrefix As Short
    Public glbBootSoftVerSuffix As Short
    Public glbTgtPosition As Integer
    Public glbTgtVelocity As Integer
    Public glbRelative As Byte
    Public glbImmediate As Byte
    Public glbEngageTgtPosition As Boolean
    Public glbEngageTgtVelocity As Boolean
    Public glbCycleModeOfOperations As Boolean
    Public glbDesiredMode As Short
    Public glbUpgradeTxCOB As Short
    Public glbUpgradeRxCOB As Short
    Public glbRetCanStatus
    Public glbTestNum As Short
    Public glbWrongIndexReply, glbNoReplyTimeouts, glbRxOverTime
    Public glbExecuteDir As String
    Private glbTms(50)
    Private glbPos(2, 50)
    Private glbVel(2, 50)
    Public glbSetNodeIdAndBaud As Boolean = False

    ''' <summary>
    ''' iTik is passed ByRef, so a zero or negative value is also changed to 1 in the caller's
    ''' variable.
    ''' </summary>
    Public Sub msDelay(ByRef iTik As Integer)
        iTimed_Out = False
        If iTik <= 0 Then iTik = 1
        frmCyriRioCANopenIntLIGHT.tDelay.Interval = iTik
        frmCyriRioCANopenIntLIGHT.tDelay.Enabled = True
        ' The loop ends once iTimed_Out is set nonzero, which nothing in this module does, or when
        ' both forms are hidden, so closing the windows cannot leave it spinning.
        Do
            System.Windows.Forms.Application.DoEvents()
        Loop While iTimed_Out = False And (frmCyriRioCANopenIntLIGHT.Visible = True Or _
            Form1.Visible = True)
        frmCyriRioCANopenIntLIGHT.tDelay.Enabled = False
        ' Clearing the flag again stops a late timeout from ending the next delay at once.
        iTimed_Out = False
    End Sub

    ''' <summary>
    ''' Each set bit puts its name in front of the text built so far, so higher bits come first. For
    ''' example, 3 gives "3h = OVERRUNTMXFULL ", and 0 gives "0h = ok".
    ''' </summary>
    Public Function Code_To_Status(ByRef ErrCode) As String
        Dim sStatus As String = ""
        If ErrCode = 0 Then sStatus = "ok"
        If (ErrCode And 1) = 1 Then sStatus = "TMXFULL " & sStatus
        If (ErrCode And 2) = 2 Then sStatus = "OVERRUN" & sStatus
        If (ErrCode And 4) = 4 Then sStatus = "BUSLIGHT" & sStatus
        If (ErrCode And 8) = 8 Then sStatus = "BUSHEAVY" & sStatus
        If (ErrCode And 16) = 16 Then sStatus = "BUSOFF" & sStatus
        If (ErrCode And 32) = 32 Then sStatus = "QRCVEMPTY" & sStatus
        If (ErrCode And 64) = 64 Then sStatus = "QOVERRUN" & sStatus
        If (ErrCode And 128) = 128 Then sStatus = "QXMTFULL" & sStatus
        If (ErrCode And 256) = 256 Then sStatus = "REGTEST" & sStatus
        If (ErrCode And 512) = 512 Then sStatus = "NOVXD" & sStatus
        If (ErrCode And 8192) = 8192 Then sStatus = "RESOURCE" & sStatus
        If (ErrCode And 16384) = 16384 Then sStatus = "ILLPARAMTYPE" & sStatus
        If (ErrCode And 32768) = 32768 Then sStatus = "ILLPARAMVAL" & sStatus
        If (ErrCode And 65536) = 65536 Then sStatus = "Port Closed" & sStatus
        Return Hex(ErrCode) & "h = " & sStatus
    End Function

    Public Sub Inc_lngGlbTimerMs(ByRef dt)
        lngGlbTimerMs = lngGlbTimerMs + dt
    End Sub

    Public Sub Display_Results(ByRef PassYes As Object, ByRef pMsg As TCLightMsg)
        Dim ix, s
        If PassYes Then
            s = "p  "
        Else
            s = "F  "
        End If
        s = s & "ID: x"
        ' Hex has no padding, so five zeros are added and the last six digits are kept. For
        ' example, ID 181h becomes "000181".
        s = s & Right("00000" & Hex(pMsg.ID), 6)
        s = s & "  LEN: " & Support.Format(pMsg.Len, "#0 ")
        For ix = 0 To pMsg.Len - 1
            s = s & " x" & Right("0" & Hex(pMsg.DATA(ix)), 2)
        Next ix
        Display_Line(s)
    End Sub

    Public Sub Display_Line(ByRef sTitle)
        ' Past 32700 items, only up to ten warning lines are added, and after that new lines are
        ' dropped.
        If Form1.List1.Items.Count < 32700 Then
            Form1.List1.Items.Add(sTitle)
            Form1.List1.TopIndex = Form1.List1.Items.Count - 1
        Else
            If Form1.List1.Items.Count < 32710 Then
                Form1.List1.Items.Add("End of the list warning")
                Form1.List1.TopIndex = Form1.List1.Items.Count - 1
            End If
        End If
    End Sub

    Public Function Read_Index(ByRef Index, ByRef SubIndex, ByRef NumSigned)
        Dim T1, TimeDelMs, Cnt, ErrRet
        Dim s As String = ""
        Dim MyRxMsg As New TCLightMsg

        Dim Ix, LenData, Data, RetIndex, RetSubIndex, SignExt
        Dim Attempt, RxTimeCount
        Attempt = 0
        ' There are at most four tries. A request is sent only on tries 0 and 2, and the odd tries
        ' just listen again for a late reply.
        Do
            If Fix(Attempt / 2) = Attempt / 2 Then
                ErrRet = CAN_Tx_SDO_Request_Read(glbNodeId, Index, SubIndex, False)
                If ErrRet <> 0 Then
                    s = "ErrRet=" & Str(ErrRet) & ", Index =" & fHex(Index, 2) & "h." & Trim(Str(SubIndex))
                    Display_Line(s)
                End If
            End If

            For RxTimeCount = 1 To 1
                T1 = Timer * 1000
                Cnt = 0
                ' Polling stops on a return of 0 or 7200, or after 2311 ms with at least two
                ' polls. A negative elapsed time, seen when Timer wraps at midnight, also ends it.
                Do
                    TimeDelMs = Timer * 1000 - T1
                    ErrRet = CAN_Rx_Sdo(glbNodeId, MyRxMsg)
                    If TimeDelMs >= 311 Then System.Windows.Forms.Application.DoEvents()
                    Cnt = Cnt + 1
                    If ErrRet = 0 Or ErrRet = 7200 Or ((TimeDelMs >= 2311 Or TimeDelMs < 0) And Cnt >= 2) Then Exit Do
                Loop
                ' Text1Overtime keeps the longest wait seen so far, and each new record adds to
                ' glbRxOverTime.
                If TimeDelMs > Val(Form1.Text1Overtime.Text) Then
                    Form1.Text1Overtime.Text = FormatNumber(TimeDelMs, 0, , , TriState.False)
                    glbRxOverTime = glbRxOverTime + 1
                    Form1.Lbl1RxOverTime.Text = FormatNumber(glbRxOverTime, 0)
                End If
                ' The index comes back little-endian in bytes 1 and 2. It is read even when
                ' nothing arrived, so the stale frame's values are compared.
                RetIndex = MyRxMsg.DATA(2) * 256 + MyRxMsg.DATA(1) 'returned index
                RetSubIndex = MyRxMsg.DATA(3)  'returned subIndex
            Next RxTimeCount
            If ErrRet <> 0 Then
                glbNoReplyTimeouts = glbNoReplyTimeouts + 1
                Form1.LblNoReply.Text = CStr(glbNoReplyTimeouts)
                Do
                    System.Windows.Forms.Application.DoEvents()
                Loop While False
            ElseIf (RetIndex <> Index) Or (RetSubIndex <> SubIndex) Then
                glbWrongIndexReply = glbWrongIndexReply + 1
                Form1.LblWrngIndx.Text = CStr(glbWrongIndexReply)
                s = "Err=Mismatch, ExpIndex =" & fHex(Index, 2) & "h." & Trim(Str(SubIndex))
                s = s & ", ActIndex =" & fHex(RetIndex, 2) & "h." & Trim(Str(RetSubIndex))
                Display_Line(s)
                Do
                    System.Windows.Forms.Application.DoEvents()
                Loop While False
            End If
            Attempt = Attempt + 1
        Loop Until (RetIndex = Index And RetSubIndex = SubIndex) Or Attempt = 4
        SignExt = False
        ' Bits 2 and 3 of byte 0 count the unused data bytes. For example, 4Bh And 12 = 8, which
        ' is 2 unused, so LenData = 2.
        LenData = 4 - ((MyRxMsg.DATA(0) And 12) / 4)
        Data = 0 ' assume no data was returned. Check the length
        ' The loop starts at the highest byte, so the little-endian bytes 4 up to 3+LenData build
        ' the value most significant first.
        For Ix = LenData To 1 Step -1
            Data = Data * 256 + MyRxMsg.DATA(3 + Ix)
            If Ix = LenData Then
                If (MyRxMsg.DATA(3 + Ix) And 128) <> 0 Then
                    If NumSigned Then SignExt = True
                End If
            End If
        Next Ix
        ' For example, with LenData = 2 and bytes FEh FFh, Data is 65534, and 65534 - 65536 = -2.
        If SignExt Then Data = Data - (256 ^ LenData)
        ' A command byte of 128 (an SDO abort) replaces the result with 123456.
        If MyRxMsg.DATA(0) = 128 Then Data = 123456

        glbMyActualMsg = MyRxMsg
        Read_Index = Data
    End Function

End Module
