Partial Module Module1

    Public glbTxMsgScript As TCLightMsg

    ''' <summary>
    ''' Sends one frame with Len data bytes; bScript also passes it to the script display. Returns
    ''' the adapter's code, 0 when the frame was sent.
    ''' </summary>
    Function CAN_Tx_Msg0_7(ByVal ID, ByVal MsgType, ByVal bScript, ByVal Len, ByVal d0, ByVal d1, ByVal d2, ByVal d3, ByVal d4, ByVal d5, ByVal d6, ByVal d7)
        Dim Msg As New TCLightMsg
        Msg.ID = ID
        Msg.MsgType = MsgType
        Msg.Len = Len
        Msg.DATA = New Byte() {d0, d1, d2, d3, d4, d5, d6, d7}
        If bScript Then Script_Check_And_Display(1, ">> ", Msg, Timer)
        CAN_Tx_Msg0_7 = CANLight.Write(Msg)
    End Function

    ''' <summary>
    ''' SDO upload request [40 idxLo idxHi sub] to 600h + NodeId.
    ''' </summary>
    Function CAN_Tx_SDO_Request_Read(ByVal NodeId, ByVal Index, ByVal SubIndex, ByVal bScript)
        CAN_Tx_SDO_Request_Read = CAN_Tx_Msg0_7(&H600 + NodeId, 0, bScript, 8, &H40, Index And &HFF, Index \ 256, SubIndex, 0, 0, 0, 0)
    End Function

    ''' <summary>
    ''' Expedited SDO download of DataLen (1 to 4) bytes, low byte first: 4 bytes give 23h, 2 give
    ''' 2Bh, 1 gives 2Fh. Negative values go out as their two's complement.
    ''' </summary>
    Function CAN_Tx_SDO_Request_Write(ByVal NodeId, ByVal Index, ByVal SubIndex, ByVal vValue, ByVal DataLen)
        Dim v As Long = CLng(vValue) And &HFFFFFFFFL
        CAN_Tx_SDO_Request_Write = CAN_Tx_Msg0_7(&H600 + NodeId, 0, False, 8, &H23 Or ((4 - DataLen) * 4), Index And &HFF, Index \ 256, SubIndex,
                                                 v And &HFF, (v >> 8) And &HFF, (v >> 16) And &HFF, (v >> 24) And &HFF)
    End Function

    ''' <summary>
    ''' Waits up to TimeoutMs for any frame. Returns 0 with the frame in Msg, else the adapter's
    ''' last code.
    ''' </summary>
    Function CAN_Read_Msg_Or_Timeout(ByRef TimeoutMs As Object, ByRef Msg As TCLightMsg) As Object
        Dim tStart = Timer * 1000
        Do
            CAN_Read_Msg_Or_Timeout = CANLight.Read(Msg)
            System.Windows.Forms.Application.DoEvents()
        Loop Until CAN_Read_Msg_Or_Timeout = 0 Or (Timer * 1000 - tStart) >= TimeoutMs Or (Timer * 1000 < tStart)
    End Function

    ''' <summary>
    ''' Writes an object of the node glbNodeId and waits for its reply. Returns 0 when the node
    ''' confirmed the same index and subindex with 60h, 1 for another reply, else the adapter's
    ''' code.
    ''' </summary>
    Public Function Write_Index(ByRef Index, ByRef SubIndex, ByRef Value, ByRef DataLen)
        Dim MyRxMsg As New TCLightMsg
        Dim ErrRet = CAN_Tx_SDO_Request_Write(glbNodeId, Index, SubIndex, Value, DataLen)
        If ErrRet = 0 Then ErrRet = CAN_Rx_Sdo(glbNodeId, MyRxMsg)
        If ErrRet = 0 And Not (MyRxMsg.DATA(0) = &H60 And MyRxMsg.DATA(2) * 256 + MyRxMsg.DATA(1) = Index And MyRxMsg.DATA(3) = SubIndex) Then
            ErrRet = 1
        End If
        Write_Index = ErrRet
    End Function

    ''' <summary>
    ''' Reads a VISIBLE_STRING object of the node glbNodeId: expedited (up to 4 characters) or
    ''' segmented (60h/70h requests, 7 - n characters a segment until the last bit). Returns "" when
    ''' the node does not answer or aborts.
    ''' </summary>
    Public Function Read_Index_Vstring(ByRef Index, ByRef SubIndex, ByRef bScript) As String
        Dim MyRxMsg As New TCLightMsg
        Dim s As String = ""
        Dim Ix, Toggle
        Read_Index_Vstring = ""
        CAN_Tx_SDO_Request_Read(glbNodeId, Index, SubIndex, bScript)
        If CAN_Rx_Sdo(glbNodeId, MyRxMsg) <> 0 Then Exit Function
        If (MyRxMsg.DATA(0) And &HE2) = &H42 Then
            ' Expedited: bits 2-3 count the unused bytes when bit 0 is set.
            For Ix = 4 To 7 - IIf(MyRxMsg.DATA(0) And 1, (MyRxMsg.DATA(0) And 12) / 4, 0)
                s = s & Chr(MyRxMsg.DATA(Ix))
            Next Ix
        ElseIf (MyRxMsg.DATA(0) And &HE2) = &H40 Then
            Toggle = 0
            Do
                CAN_Tx_Msg0_7(&H600 + glbNodeId, 0, bScript, 8, &H60 Or Toggle, 0, 0, 0, 0, 0, 0, 0)
                If CAN_Rx_Sdo(glbNodeId, MyRxMsg) <> 0 Then Exit Function
                If (MyRxMsg.DATA(0) And &HE0) <> 0 Then Exit Function
                For Ix = 1 To 7 - ((MyRxMsg.DATA(0) And 14) / 2)
                    s = s & Chr(MyRxMsg.DATA(Ix))
                Next Ix
                Toggle = Toggle Xor &H10
            Loop Until (MyRxMsg.DATA(0) And 1) = 1
        Else
            Exit Function
        End If
        Read_Index_Vstring = s
    End Function

    ''' <summary>
    ''' The CiA 402 state named by the statusword, with the masks of DSP402_Form10_Statusword_Display.
    ''' </summary>
    Public Function DSP402_State_Description(ByVal Statusword) As String
        Select Case Statusword And &H6F
            Case &H0, &H20 : Return "Not ready to switch on"
            Case &H40, &H60 : Return "Switch on disabled"
            Case &H21 : Return "Ready to switch on"
            Case &H23 : Return "Switched on"
            Case &H27 : Return "Operation enabled"
            Case &H7 : Return "Quick stop active"
            Case &HF, &H2F : Return "Fault reaction active"
            Case &H8, &H28 : Return "Fault"
        End Select
        Return "Unknown state"
    End Function

    ''' <summary>
    ''' Names a statusword bit. Bits 12 and 13 depend on the mode of operation (6061h).
    ''' </summary>
    Function DSP402_Bit_Name(ByVal Bit, ByVal Mode) As String
        Select Case Bit
            Case 0 : Return "Ready to switch on"
            Case 1 : Return "Switched on"
            Case 2 : Return "Operation enabled"
            Case 3 : Return "Fault"
            Case 4 : Return "Voltage enabled"
            Case 5 : Return "Quick stop"
            Case 6 : Return "Switch on disabled"
            Case 7 : Return "Warning"
            Case 9 : Return "Remote"
            Case 10 : Return "Target reached"
            Case 11 : Return "Internal limit active"
            Case 12
                If Mode = 1 Then Return "Set-point acknowledge"
                If Mode = 3 Then Return "Speed"
                If Mode = 6 Then Return "Homing attained"
            Case 13
                If Mode = 1 Then Return "Following error"
                If Mode = 3 Then Return "Max slippage error"
                If Mode = 6 Then Return "Homing error"
        End Select
        Return "Manufacturer or mode specific"
    End Function

    ''' <summary>
    ''' "Bit" and the bit number first, e.g. "Bit10=1 Target reached", because the background
    ''' reads the bit number back from characters 4 and 5.
    ''' </summary>
    Public Function DSP402_State_Bit_Describe(ByVal Statusword, ByVal Bit, ByVal Mode) As String
        Return "Bit" & Bit & "=" & ((CLng(Statusword) >> Bit) And 1) & " " & DSP402_Bit_Name(Bit, Mode)
    End Function

    ''' <summary>
    ''' The mode-specific bits 12 and 13 of the statusword.
    ''' </summary>
    Public Function DSP402_Mode_Specific_Description(ByVal Statusword, ByVal Mode) As String
        Return DSP402_State_Bit_Describe(Statusword, 12, Mode) & ", " & DSP402_State_Bit_Describe(Statusword, 13, Mode)
    End Function

    ''' <summary>
    ''' The mode digit first, e.g. "1 = Profile_Position_Mode", because the exercise reads it back.
    ''' </summary>
    Public Function Idx6061_Modes_of_Operations_Describe(ByVal Mode) As String
        Dim Name As String = "Unknown_Mode"
        Select Case Mode
            Case 0 : Name = "No_Mode"
            Case 1 : Name = "Profile_Position_Mode"
            Case 2 : Name = "Velocity_Mode"
            Case 3 : Name = "Profile_Velocity_Mode"
            Case 4 : Name = "Profile_Torque_Mode"
            Case 6 : Name = "Homing_Mode"
            Case 7 : Name = "Interpolated_Position_Mode"
        End Select
        Return Mode & " = " & Name
    End Function

    ''' <summary>
    ''' Writes glbDesiredMode to 6060h. -1 steps to the next of the modes that Text6061 offers:
    ''' 1, 3, 6 and back to 1.
    ''' </summary>
    Public Sub Cycle_Modes_of_Operations()
        Dim Mode = glbDesiredMode
        If Mode < 0 Then
            Select Case Read_Index(&H6061, 0, True)
                Case 1 : Mode = 3
                Case 3 : Mode = 6
                Case Else : Mode = 1
            End Select
        End If
        Write_Index(&H6060, 0, Mode, 1)
    End Sub

    ''' <summary>
    ''' Writes the target position 607Ah, then pulses controlword bit 4 (New set-point) with bit 5
    ''' (Immediate) and bit 6 (Relative) set as asked.
    ''' </summary>
    Public Sub New_Position_Setpoint(ByVal Position, ByVal Relative, ByVal Immediate)
        Dim Controlword
        Write_Index(&H607A, 0, Position, 4)
        Controlword = Read_Index(&H6040, 0, True) And Not &H70
        If Immediate Then Controlword = Controlword Or &H20
        If Relative Then Controlword = Controlword Or &H40
        Write_Index(&H6040, 0, Controlword Or &H10, 2)
        Write_Index(&H6040, 0, Controlword, 2)
    End Sub

    ''' <summary>
    ''' Writes the target velocity 60FFh, which the profile velocity mode follows at once.
    ''' </summary>
    Public Sub New_Velocity_Setpoint(ByVal Velocity, ByVal Relative, ByVal Immediate)
        Write_Index(&H60FF, 0, Velocity, 4)
    End Sub

    ''' <summary>
    ''' Toggles: from Operation enabled it disables operation, from any other state it steps
    ''' Shutdown, Switch on, Enable operation.
    ''' </summary>
    Public Sub Device_Control_Operation_Enable()
        If (Read_Index(&H6041, 0, True) And &H6F) = &H27 Then
            Controlword_CmdDsp402(5)
        Else
            Controlword_CmdDsp402(0)
            Controlword_CmdDsp402(1)
            Controlword_CmdDsp402(2)
        End If
    End Sub

    ''' <summary>
    ''' The keypad digit typed into Text402State(0) moves through the CiA 402 state diagram: 2 down
    ''' toward Operation enabled, 8 back up toward Switch on disabled, 6 right into Quick stop and
    ''' 4 back left to Operation enabled.
    ''' </summary>
    Public Sub Test402StateHandler()
        Select Case Form1.Text402State(0).Tag & Hex(Read_Index(&H6041, 0, True) And &H6F)
            Case "240", "260" : Controlword_CmdDsp402(0)
            Case "221" : Controlword_CmdDsp402(1)
            Case "223" : Controlword_CmdDsp402(2)
            Case "827" : Controlword_CmdDsp402(5)
            Case "823" : Controlword_CmdDsp402(0)
            Case "821" : Controlword_CmdDsp402(3)
            Case "627" : Controlword_CmdDsp402(4)
            Case "47" : Controlword_CmdDsp402(2)
        End Select
    End Sub

End Module
