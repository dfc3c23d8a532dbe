' Runs the periodic polling work for the utility's forms; only the Form01 and Form02 passes
' contain code. The Form01 pass reads CANopen object dictionary entries through Read_Index, writes
' requested changes through Write_Index, and refreshes Form1's controls. Buttons and other code
' request work by setting a control Tag to "W" or a glb flag, and the pass performs the request
' and then clears it, so a request is serviced at most once per pass. The Form01 pass also drives
' an exercise mode that alternates position or velocity setpoints on a timer. The Form02 pass
' samples position and velocity into 50-slot rolling arrays, which the two chart routines copy
' into Form2's charts.
Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System.Globalization.CultureInfo



Partial Module Module1

    Public Sub Background_Form01_ReadWrite()       'performs all routine background reads and writes
        Dim i, j, k, n, NumRead, Result, StatusWord, Index, BtnTag, DataType, IdxVal
        Dim DataStr, MotorState, Value, Temp
        Store_To_NVM_Protocal()
        ReStore_To_NVM_Protocal()
        ' A Tag of "W" marks a pending halt request. The controlword is read and only bit 8
        ' (&H100) is changed before it is written back. Button text "Motion" clears that bit (And
        ' &HFEFF), and any other text sets it. The Tag is then cleared so the next pass does not
        ' repeat the write.
        If Form1.cmdHalt.Tag = "W" Then
            If Form1.cmdHalt.Text = "Motion" Then
                StatusWord = Read_Index(&H6040, 0, True) And &HFEFF 'status word to write
            Else
                StatusWord = Read_Index(&H6040, 0, True) Or (&H100) 'status word to write
            End If
            Result = Write_Index(&H6040, 0, StatusWord, 2)
            Form1.cmdHalt.Tag = ""      'write operation completed
        End If
        If Form1.cmdOperToggle.Tag = "W" Then   'command to toggle operation bit
            Device_Control_Operation_Enable()               'sequences through the device operation states so operation enabled
            Form1.cmdOperToggle.Tag = ""
        End If

        ' Setpoints queued by the exercise block further down are sent here on the following pass,
        ' because those flags are set after this point. Each flag is cleared so its request is
        ' sent only once.
        If glbEngageTgtPosition Then
            Call New_Position_Setpoint(glbTgtPosition, glbRelative, glbImmediate)
            glbEngageTgtPosition = False
        End If

        If glbEngageTgtVelocity Then
            Call New_Velocity_Setpoint(glbTgtVelocity, glbRelative, glbImmediate)
            glbEngageTgtVelocity = False
        End If

        StatusWord = Read_Index(&H6040, 0, True)                                        'controlword
        Value = Read_Index(&H6041, 0, True)                                             'statusword
        Form1.Text6041.Text = fHex(Value, 2) & "h"
        ' Masking with &H6F keeps statusword bits 0 to 3, 5 and 6, which carry the drive state;
        ' for example 637h And 6Fh gives 27h.
        Temp = Value And &H6F
        Form1.Text402State(0).Text = fHex(Temp, 2) & "h = " & DSP402_State_Description(Value)
        ' The mode digit comes from the Text6061 text written on the previous pass, because
        ' Text6061 is only refreshed further down.
        IdxVal = Val(Left(Form1.Text6061.Text, 1))
        Form1.Text402State(1).Text = DSP402_Mode_Specific_Description(Value, IdxVal)            'statusword
        With Form1.Text402State(0)
            ' A non-empty numeric Tag triggers Test402StateHandler. The Tag is cleared whether it
            ' was numeric or not.
            If .Tag <> "" Then
                If IsNumeric(.Tag) Then Call Test402StateHandler()
                .Tag = ""
            End If
        End With
        With Form1.Text6041Bit                                                          'statusword
            For i = .LBound To .UBound
                ' Each bit button keeps its bit number in characters 4 and 5 of its text. The
                ' regenerated text must keep that layout so the next pass can parse it again. Val
                ' yields 0 if those characters are not digits.
                BtnTag = Val(Mid(.Item(i).Text, 4, 2))                                    'status bit
                .Item(i).Text = DSP402_State_Bit_Describe(0, BtnTag, IdxVal)           'device status or fault
                .Item(i).Text = DSP402_State_Bit_Describe(Value, BtnTag, IdxVal)           'device status or fault

                Temp = Value And (2 ^ BtnTag)
                If Temp <> 0 Then
                End If
            Next
        End With                                                                        'statusword

        If glbCycleModeOfOperations Then                                                'detected change in communication state
            Call Cycle_Modes_of_Operations()
            glbCycleModeOfOperations = False
        End If

        Value = Read_Index(&H6061, 0, True)                                       'read current state
        Form1.Text6061.Text = Idx6061_Modes_of_Operations_Describe(Value)


        If InStr(Form1.Cmd1Exercise.Text, "On", vbBinaryCompare) > 0 Then                     'Elapsed time measured in seconds
            ' Timer counts seconds since midnight, and the -1 marker makes this pass take a fresh
            ' base. A negative elapsed value means midnight has passed, and that also starts a new
            ' cycle.
            If glbElapsedTimeS = -1 Then glbExerciseBase = Int(Timer * 1000 / 1000)  'Seconds since midnight
            glbElapsedTimeS = Int(Timer * 1000 / 1000) - glbExerciseBase
            If glbElapsedTimeS >= Val(Form1.Text1CycleTimeS.Text) Or glbElapsedTimeS < 0 Then


                glbElapsedTimeS = -1                                                    'start new cycle

                If Left(Form1.Text6061.Text, 1) = "1" Then                              'position mode
                    'am now in position mode

                    glbImmediate = 0                                                    'clear
                    ' 255 is the set value for the immediate and relative flags that are later
                    ' handed to New_Position_Setpoint.
                    If "Immediate" = Form1.cmdImed.Text Then glbImmediate = 255          'set
                    glbRelative = 0                                                     'clear
                    If "Relative" = Form1.cmdRelAbsN.Text Then glbRelative = 255      'set
                    ' glbMoveDir starts as 1 if it is 0 and then flips sign every cycle. With an
                    ' exercise value of 5000, the targets go -5000, 5000, -5000. A non-numeric
                    ' value leaves the previous target unchanged but still engages it.
                    If glbMoveDir = 0 Then glbMoveDir = 1
                    glbMoveDir = -glbMoveDir
                    glbEngageTgtPosition = True
                    Temp = Form1.TextExerciseValue.Text
                    If IsNumeric(Temp) Then glbTgtPosition = Val(CStr(glbMoveDir * Val(Temp)))

                End If

                If Left(Form1.Text6061.Text, 1) = "3" Then                              'velocity mode

                    glbImmediate = 0                                                    'clear
                    If "Immediate" = Form1.cmdImed.Text Then glbImmediate = 255         'set
                    glbRelative = 0                                                     'clear
                    If "Relative" = Form1.cmdRelAbsN.Text Then glbRelative = 255
                    ' Velocity mode uses the same sign alternation as position mode, applied here
                    ' to the target velocity.
                    If glbVelDir = 0 Then glbVelDir = 1
                    glbVelDir = -glbVelDir
                    glbEngageTgtVelocity = True
                    Temp = Form1.TextExerciseValue.Text
                    If IsNumeric(Temp) Then glbTgtVelocity = Val(CStr(glbVelDir * Val(Temp)))

                End If
            End If
        End If

        Value = Read_Index(&H5246, 0, True)                                         'M3000 State
        ' A motor state entry is logged only when its hex text changes. The list keeps the newest
        ' 100 entries by dropping the oldest before adding, then scrolls to the last entry.
        If fHex(Value, 1) & "h" <> Form1.Text5246.Text Then
            MotorState = M3000_State_to_Description(Value)
            If Form1.List2MotorState.Items.Count >= 100 Then Form1.List2MotorState.Items.RemoveAt(0)
            Form1.List2MotorState.Items.Add(MotorState)
            Form1.List2MotorState.TopIndex = Form1.List2MotorState.Items.Count - 1
        End If
        Form1.Text5246.Text = fHex(Value, 1) & "h"

    End Sub
    Public Sub Background_Form02_ReadWrite()       'performs all routine background reads and writes
        Dim i, j, k, n, NumRead, Result, StatusWord, Index, BtnTag, DataType, IdxVal
        Dim DataStr, MotorState, Value, Temp
        ' Sampling runs at most once per 100 ms. A negative difference means Timer wrapped at
        ' midnight, and this also forces a sample so polling cannot stall.
        If (Timer * 1000 - glbPTimeMs) >= 100 Or (Timer * 1000 - glbPTimeMs) < 0 Then            'bypass timer everesting
            glbPTimeMs = Timer * 1000  'ms
            ' glbPTimeN counts samples down to the next chart redraw.
            glbPTimeN = glbPTimeN - 1
            Value = Read_Index(&H6064, 0, True)                                             'position actual value
            ' Temp holds the expected position: object 2212h when bIndexAndSubValid accepts it,
            ' otherwise the actual position, so both traces coincide.
            If bIndexAndSubValid(&H2212, 0) Then
                Temp = Read_Index(&H2212, 0, True)
            Else
                Temp = Value
            End If

            DataStr = Read_Index(&H5216, 0, True)
            ' The 5216h and 5215h readings are both divided by the same factor, 1.6777216. The
            ' scaled 5216h value becomes the expected velocity trace.
            DataStr = Math.Round(DataStr / 1.6777216, 0)
            Result = Read_Index(&H5215, 0, True)

            Form1.Text2VelAct.Text = Math.Round(Result / 1.6777216, 1)               'VELACTUAL

            If bIndexAndSubValid(&H606C, 0) Then
                IdxVal = Read_Index(&H606C, 0, True)                                             'velocity actual value
            Else
                IdxVal = Math.Round(Result / 1.6777216, 1)                               'VELACTUAL
            End If

            StatusWord = Read_Index(&H6041, 0, True)                                        'statusword
            ' When statusword bit 4 (&H10) is set, the expected position is replaced by the actual
            ' one. Otherwise the expected velocity is replaced by the actual velocity, so only one
            ' chart shows a separate expected trace at a time.
            If (StatusWord And &H10) Then
                Temp = Value
            Else
                DataStr = IdxVal
            End If
            Call Push_Pos_Vel_Data_In_Graph_Array(Temp, Value, DataStr, IdxVal)
            ' After a redraw, glbPTimeN restarts at 4 and reaches 0 on the fourth later sample, so
            ' the charts refresh about every 400 ms. They refresh only while the button reads
            ' "Remove Graph".
            If glbPTimeN <= 0 Then
                If Form1.Cmd1DisplayForm2.Text = "Remove Graph" Then
                    Call Update_Graph1_Position()
                    Call Update_Graph2_Velocity()
                End If
                glbPTimeN = 4
            End If
        End If


    End Sub
    Public Sub Background_Form04_ReadWrite()       'performs all routine background reads and writes
        Dim i, j, k, n, NumRead, Result, StatusWord, Index, BtnTag, DataType, IdxVal
        Dim DataStr, MotorState, Value, Temp
    End Sub
    Public Sub Background_Form05_ReadWrite()       'performs all routine background reads and writes
        Dim i, j, k, n, NumRead, Result, StatusWord, Index, BtnTag, DataType, IdxVal
        Dim DataStr, MotorState, Value, Temp
    End Sub
    Public Sub Background_Form06_ReadWrite()       'performs all idxread/writes
        Dim i, j, k, n, NumRead, Result, StatusWord, Index, BtnTag, DataType, IdxVal
        Dim DataStr, MotorState, Value, Temp
    End Sub
    Public Sub Background_Form07_ReadWrite()       'performs all idxread/writes
        Dim i, j, k, n, t27lb, a27lb, NumRead, Result, StatusWord, Index, BtnTag, DataType, IdxVal, DataStr, MotorState, Value, Temp, LBs
    End Sub
    Public Sub Background_Form08_ReadWrite()       'performs all idxread/writes
        Dim i, j, k, Result, StatusWord, Index, BtnTag, DataType, IdxVal, DataStr, MotorState, Value, Temp, LBs

    End Sub
    Public Sub Background_Form11_ReadWrite()       'performs all idxread/writes
        Dim i, j, k, NumRead, Result, StatusWord, Index, BtnTag, DataType, IdxVal
        Dim DataStr, MotorState, Value, Temp
    End Sub
    Public Sub Background_Form12_ReadWrite()       'performs all idxread/writes
    End Sub
    Public Sub Background_Form13_ReadWrite()       'performs all idxread/writes
        Dim i, j, k, NumRead, Result, StatusWord, Index, BtnTag, DataType, IdxVal
        Dim DataStr, MotorState, Value, Temp
    End Sub
    Public Sub Background_Form14_ReadWrite()       'performs all idxread/writes
        Dim i, j, k, NumRead, Result, StatusWord, Index, BtnTag, DataType, IdxVal
        Dim DataStr, MotorState, Value, Temp
    End Sub
    Public Sub Update_Graph1_Position()
        Dim TMS, ActChart, ExpChart, Row, Col, LBL, i, j
        ' Repaint is turned off while the 100 cells are written, so the chart redraws once at the
        ' end. Column 1 takes actual values and column 2 expected values, and each row is labelled
        ' with its sample counter.
        Form2.MSChart1.Repaint = False
        For Row = 1 To 50
            Form2.MSChart1.Row = Row
            Form2.MSChart1.RowLabel = glbTms(Row)
            For Col = 1 To 2
                Form2.MSChart1.Column() = Col
                Form2.MSChart1.Data = glbPos(Col, Row)
            Next Col
        Next Row
        Form2.MSChart1.Repaint = True
    End Sub
    Public Sub Update_Graph2_Velocity()
        Dim TMS, ActChart, ExpChart, Row, Col, LBL, i, j
        ' Performs the same copy as the position chart, from glbVel into MSChart2.
        Form2.MSChart2.Repaint = False
        For Row = 1 To 50
            Form2.MSChart2.Row = Row
            Form2.MSChart2.RowLabel = glbTms(Row)
            For Col = 1 To 2
                Form2.MSChart2.Column() = Col
                Form2.MSChart2.Data = glbVel(Col, Row)
            Next Col
        Next Row
        Form2.MSChart2.Repaint = True
    End Sub
    ''' <summary>
    ''' Shifts slots 2 to 50 down one place, dropping slot 1, and writes the new sample into slot
    ''' 50, so the arrays hold the last 50 samples oldest first. In each pair, index 1 is actual and
    ''' index 2 expected, matching the chart columns. gN gives each sample a rising label.
    ''' </summary>
    Sub Push_Pos_Vel_Data_In_Graph_Array(ByRef expY, ByRef actY, ByRef expYv, ByRef actYv)
        Dim i, j
        For i = 1 To 49
            glbTms(i) = glbTms(i + 1)
            For j = 1 To 2
                glbPos(j, i) = glbPos(j, i + 1)
                glbVel(j, i) = glbVel(j, i + 1)
            Next j
        Next i
        glbTms(50) = gN
        glbPos(1, 50) = actY
        glbPos(2, 50) = expY
        glbVel(1, 50) = actYv
        glbVel(2, 50) = expYv
        gN = gN + 1
    End Sub


End Module
