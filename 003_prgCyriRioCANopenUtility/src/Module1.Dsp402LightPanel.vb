' Reads and writes CiA 402 drive objects over CANopen through Read_Index and Write_Index, and
' mirrors them on frmCyriRioCANopenIntLIGHT. Background_Variable_ReadWrite picks a per-form
' polling routine by form number. Background_Form00_ReadWrite runs one poll cycle: it shows the
' statusword, then acts on pending requests (global flags, or a control Tag of "W"), clearing each
' one so it runs once. It then refreshes the identity labels and the digital I/O. Inputs pass
' through glbIdx60FDh0_Inputs, which must be filled before InputIndicatorDisplay runs because that
' routine reads the field rather than its argument.
Partial Module Module1
    ''' <summary>
    ''' Last value read from 60FDh sub 0 in Background_Form00_ReadWrite; InputIndicatorDisplay tests
    ''' bits 16 to 19 of it.
    ''' </summary>
    Public glbIdx60FDh0_Inputs As Object

    ''' <summary>
    ''' Does a read-modify-write of the controlword: for command numbers 0 to 7 it clears some bits
    ''' and then sets others, so bits outside both masks keep their device value. Commands 1 and 5
    ''' give the same result, as do 2 and 6. Any other number writes back the value that was read.
    ''' Example for command 2: a read of 0x0086 becomes 0x0006 after clearing 0x80, then 0x000F
    ''' after setting 0xF.
    ''' </summary>
    Public Sub Controlword_CmdDsp402(ByRef nnTable27OnPage25)
        'based on pages 25,26 & 27

        Const Idx6040h As Integer = &H6040
        Const Idx6040h0 As Integer = &H0
        Const IdxSize As Integer = &H2
        Dim Idx6040h0_Controlword As Object
        Dim IdxWriteResult As Object


        'Read 402 Controlword from CANopen Server.
        Idx6040h0_Controlword = Read_Index(Idx6040h, Idx6040h0, True)

        ' Each command has a clear line followed by a set line; the clear mask always includes bit
        ' 7 except for command 7, so a fault-reset bit left set is dropped.
        If nnTable27OnPage25 = 0 Then Idx6040h0_Controlword = Idx6040h0_Controlword And Not (&H81)  'And Not (ByteVal("10000001"))
        If nnTable27OnPage25 = 0 Then Idx6040h0_Controlword = Idx6040h0_Controlword Or &H6  '         Or ByteVal("00000110")
        If nnTable27OnPage25 = 1 Then Idx6040h0_Controlword = Idx6040h0_Controlword And Not (&H88)  'And Not (ByteVal("10001000"))
        If nnTable27OnPage25 = 1 Then Idx6040h0_Controlword = Idx6040h0_Controlword Or &H7  '         Or ByteVal("00000111")
        If nnTable27OnPage25 = 2 Then Idx6040h0_Controlword = Idx6040h0_Controlword And Not (&H80)  'And Not (ByteVal("10000000"))
        If nnTable27OnPage25 = 2 Then Idx6040h0_Controlword = Idx6040h0_Controlword Or &HF  '         Or ByteVal("00001111")
        ' Command 3 only clears bits 7 and 1; the OR with zero on the next line changes nothing.
        If nnTable27OnPage25 = 3 Then Idx6040h0_Controlword = Idx6040h0_Controlword And Not (&H82)  'And Not (ByteVal("10000010"))
        If nnTable27OnPage25 = 3 Then Idx6040h0_Controlword = Idx6040h0_Controlword Or &H0  '         Or ByteVal("00000000")
        If nnTable27OnPage25 = 4 Then Idx6040h0_Controlword = Idx6040h0_Controlword And Not (&H84)  'And Not (ByteVal("10000100"))
        If nnTable27OnPage25 = 4 Then Idx6040h0_Controlword = Idx6040h0_Controlword Or &H2  '         Or ByteVal("00000010")
        If nnTable27OnPage25 = 5 Then Idx6040h0_Controlword = Idx6040h0_Controlword And Not (&H88)  'And Not (ByteVal("10001000"))
        If nnTable27OnPage25 = 5 Then Idx6040h0_Controlword = Idx6040h0_Controlword Or &H7  '         Or ByteVal("00000111")
        If nnTable27OnPage25 = 6 Then Idx6040h0_Controlword = Idx6040h0_Controlword And Not (&H80)  'And Not (ByteVal("10000000"))
        If nnTable27OnPage25 = 6 Then Idx6040h0_Controlword = Idx6040h0_Controlword Or &HF  '         Or ByteVal("00001111")
        ' Command 7 masks and sets nothing, so it rewrites the controlword unchanged.
        If nnTable27OnPage25 = 7 Then Idx6040h0_Controlword = Idx6040h0_Controlword And Not (&H0)  'And Not (ByteVal("00000000"))
        If nnTable27OnPage25 = 7 Then Idx6040h0_Controlword = Idx6040h0_Controlword Or &H0  '         Or ByteVal("00000000")

        'Write 402 Controlword to CANopen Server.
        IdxWriteResult = Write_Index(Idx6040h, Idx6040h0, Idx6040h0_Controlword, IdxSize)

    End Sub

    ''' <summary>
    ''' Reduces the statusword to a state number from 0 to 7 for the Form 10 description list, and
    ''' leaves -1 when no listed pattern matches. For example, a statusword of 0x0637 masked with
    ''' 0x6F gives 0x27, which is state 4.
    ''' </summary>
    Public Sub DSP402_Form10_Statusword_Display()
        'based on page 18

        Const Idx6041h As Integer = &H6041
        Const Idx6041h0 As Integer = &H0


        Dim Idx6041h0_Statusword As Object
        Dim StateIndex, StateOf402 As Object


        'Read 402 Statusword from CANopen Server.
        Idx6041h0_Statusword = Read_Index(Idx6041h, Idx6041h0, True)
        ' The mask 0x6F keeps bits 0 to 3, 5 and 6 and drops bit 4 and everything from bit 7 up,
        ' so those bits never affect the state.
        StateOf402 = Idx6041h0_Statusword And &H6F


        'Map Statusword into index of Operational Mode Description (to be displayed on Form 10)
        StateIndex = -1
        'states are not mutually exclusive.
        If StateOf402 = &H0 Or StateOf402 = &H20 Then StateIndex = &H0               '"Not ready to switch on"
        If StateOf402 = &H40 Or StateOf402 = &H60 Then StateIndex = &H1               '"Switch on disabled"
        If StateOf402 = &H21 Then StateIndex = &H2                                    '"Ready to switch on"
        If StateOf402 = &H23 Then StateIndex = &H3                                    '"Switched on"
        If StateOf402 = &H27 Then StateIndex = &H4                                    '"Operation enabled"
        If StateOf402 = &H7 Then StateIndex = &H5                                     '"Quick stop active"
        If StateOf402 = &HF Or StateOf402 = &H2F Then StateIndex = &H6                '"Fault reaction active"
        If StateOf402 = &H8 Or StateOf402 = &H28 Then StateIndex = &H7                '"Fault"

        End Sub


    ''' <summary>
    ''' Dispatches one background poll for the active form. Forms 9 and 10, and any number not
    ''' listed (such as 3 or 12), do nothing.
    ''' </summary>
    Public Sub Background_Variable_ReadWrite(ByRef FormNum)

        Select Case FormNum
            Case 0
                Background_Form00_ReadWrite()
            Case 1
                Background_Form01_ReadWrite()
            Case 2
                Background_Form02_ReadWrite()
            Case 4
                Background_Form04_ReadWrite()
            Case 5
                Background_Form05_ReadWrite()
            Case 6
                Background_Form06_ReadWrite()
            Case 7
                Background_Form07_ReadWrite()
            Case 8
                Background_Form08_ReadWrite()
            Case 9
            Case 10
            Case 11
                Background_Form11_ReadWrite()
            Case 13
                Background_Form13_ReadWrite()
            Case 14
                Background_Form14_ReadWrite()
        End Select


    End Sub


    ''' <summary>
    ''' One poll cycle for the main panel. Each request handled here is cleared after it is
    ''' serviced, so a request is acted on once per set.
    ''' </summary>
    Public Sub Background_Form00_ReadWrite()
        Const Idx6041h As Integer = &H6041
        Const Idx6041h0 As Integer = &H0, NoSubIndex As Boolean = False
        Const IdxSnSize As Integer = &H1, IdxPnSize As Integer = &H1
        Const Idx5002h As Integer = &H5002, Idx5003h As Integer = &H5003


        Dim Idx6041h0_Statusword As Object, HardwareVersion As String
        Dim Idx5002h1_SerialNumber As String, Idx5003h1_PartNumber As String
        Dim strBtnotag As Object, Idx60FEh1 As Object
        Dim Idx10180Eh0_Info As Object

        ' One-shot request: the cycling runs once, and then the flag is reset.
        If glbCycleModeOfOperations Then
            Cycle_Modes_of_Operations()
            glbCycleModeOfOperations = False
        End If


        'Update Statusword display
        Idx6041h0_Statusword = Read_Index(Idx6041h, Idx6041h0, NoSubIndex)
        ' The statusword is shown as a 2-byte hex value followed by its text description.
        frmCyriRioCANopenIntLIGHT.TextBox_StatusWord.Text = fHex(Idx6041h0_Statusword, &H2) & "h = " & _
                                              DSP402_State_Description(Idx6041h0_Statusword)


        ' InStr returns a 1-based position, so "> 1" matches only when "Position" or "Velocity"
        ' appears after the first character; profile text that starts with the word takes neither
        ' branch.
        If InStr(frmCyriRioCANopenIntLIGHT.ComboBox_Profile.Text, "Position") > 1 Then
            If glbEngageTgtPosition Then
                ' Both arguments are forced to &HFF before every position setpoint is sent from
                ' this panel.
                glbImmediate = &HFF                             'added in 2.0.0.159
                glbRelative = &HFF                              'added in 2.0.0.159
                strBtnotag = frmCyriRioCANopenIntLIGHT.TextBox_Set_Pos_Vel.Text
                ' Val turns text that is not a number into 0, so glbTgtPosition can become 0.
                ' However, the setpoint is sent only when IsNumeric accepts the text, and the flag
                ' is cleared either way, which drops a request with bad text.
                glbTgtPosition = Val(strBtnotag)        'Use PositionField

                If IsNumeric(strBtnotag) Then
                    New_Position_Setpoint(glbTgtPosition, glbRelative, glbImmediate)
                End If

                glbEngageTgtPosition = False
            End If

        ElseIf InStr(frmCyriRioCANopenIntLIGHT.ComboBox_Profile.Text, "Velocity") > 1 Then
            If glbEngageTgtVelocity Then

                strBtnotag = frmCyriRioCANopenIntLIGHT.TextBox_Set_Pos_Vel.Text
                glbTgtVelocity = Val(strBtnotag)        'Use VelocityField

                If IsNumeric(strBtnotag) Then

                    New_Velocity_Setpoint(glbTgtVelocity, False, True)

                End If

                glbEngageTgtVelocity = False
            End If

        End If


        'Check to see if Button_HaltVsMotion event has occured
        If frmCyriRioCANopenIntLIGHT.Button_HaltVsMotion.Tag = "W" Then
            ' A Tag of "W" marks a button click that has not been handled yet; it is serviced here
            ' once and reset to "" below.
            Const Idx6040h As Integer = &H6040, Idx6040h0 As Integer = &H0
            Const IdxSize642 As Integer = &H2

            Dim Idx6040h0_Controlword As Object

            'Toggle the 0x6040 HaltVsMotion and ~Halt
            If frmCyriRioCANopenIntLIGHT.Button_HaltVsMotion.Text = "Motion" Then
                'Switch from ~Halt to Halt State.
                Idx6040h0_Controlword = Read_Index(Idx6040h, Idx6040h0, True) And (&HFEFF)
            Else
                'Switch from Halt to ~Halt State.
                Idx6040h0_Controlword = Read_Index(Idx6040h, Idx6040h0, True) Or (&H100)

            End If
            ' The Halt bit, bit 8 (0x100), is cleared when the button reads "Motion" and set
            ' otherwise; the other controlword bits keep the value just read.
            Write_Index(Idx6040h, Idx6040h0, Idx6040h0_Controlword, IdxSize642)

            frmCyriRioCANopenIntLIGHT.Button_HaltVsMotion.Tag = "" 'signal that Button_HaltVsMotion event has been attended.
        End If


        'Check to see if OperationEnable-Disable toggle has occured
        If Form1.cmdOperToggle.Tag = "W" Then
            ' Uses the same Tag handshake as the halt button, but on Form1's toggle button.
            Device_Control_Operation_Enable()
            Form1.cmdOperToggle.Tag = "" 'signal that OperationEnable-Disable toggle has been attended.
        End If


        'Read application version.
        frmCyriRioCANopenIntLIGHT.ReadAppVer() 'reads DspVersion & SpeedVersion and PositionVersion


        'Read serial number
        Idx5002h1_SerialNumber = Read_Index_Vstring(Idx5002h, IdxSnSize, True)
        frmCyriRioCANopenIntLIGHT.Label_SerialNumber.Text = Idx5002h1_SerialNumber


        'Read part number
        Idx5003h1_PartNumber = Read_Index_Vstring(Idx5003h, IdxPnSize, True)
        frmCyriRioCANopenIntLIGHT.Label_PartNumber.Text = Idx5003h1_PartNumber


        'Read Hardware Version
        HardwareVersion = Read_Index_Vstring(&H1009, &H0, True)   'uses function
        ' Object 1009h sub 0 is read as a visible string, the same way as the serial and part
        ' numbers above.
        frmCyriRioCANopenIntLIGHT.Label_HardwareVersion.Text = HardwareVersion


        'Check VendorID
        Const IdxSize4 As Integer = &H4
        Const Idx1018h As Integer = &H1018, Idx1018h1 As Integer = &H1
        Idx10180Eh0_Info = Read_Index(Idx1018h, Idx1018h1, NoSubIndex)
        ' Vendor ID from 1018h sub 1, shown as a 4-byte hex value.
        frmCyriRioCANopenIntLIGHT.Label_VendorId.Text = fHex(Idx10180Eh0_Info, IdxSize4)

        Const Idx60FDh0_Inputs As Integer = &H60FD, Idx60FDh0_Status As Integer = &H0, IsIdxNoSubIndex As Boolean = False
        Const Idx60FEh1_OutputsIO As Integer = &H60FE, SubIndex1 As Integer = &H1


        ' The inputs are stored in the module field before the display call, because
        ' InputIndicatorDisplay tests that field and not its argument.
        glbIdx60FDh0_Inputs = Read_Index(Idx60FDh0_Inputs, Idx60FDh0_Status, IsIdxNoSubIndex)
        InputIndicatorDisplay(glbIdx60FDh0_Inputs)
        ' The outputs are read each cycle so that CheckBoxes_To_OutputIo can change only its three
        ' bits and write the rest back as read.
        Idx60FEh1 = Read_Index(Idx60FEh1_OutputsIO, SubIndex1, IsIdxNoSubIndex)
        CheckBoxes_To_OutputIo(Idx60FEh1)

    End Sub

    ''' <summary>
    ''' Copies CheckBox1 to CheckBox3 into bits 16, 17 and 18 of the output word, keeps all other
    ''' bits, and writes 4 bytes to 60FEh sub 1. Example: a read of 0x00050000 with only CheckBox2
    ''' checked gives 0x00040000, then 0x00060000, then 0x00020000.
    ''' </summary>
    Public Sub CheckBoxes_To_OutputIo(Idx60FEh1)

        Const Idx60FEh1_OutputsIO As Integer = &H60FE, SubIndex1 As Integer = &H1

        If frmCyriRioCANopenIntLIGHT.CheckBox1.Checked Then
            Idx60FEh1 = Idx60FEh1 Or (&H10000)
        Else
            Idx60FEh1 = Idx60FEh1 And Not (&H10000)
        End If

        If frmCyriRioCANopenIntLIGHT.CheckBox2.Checked Then
            Idx60FEh1 = Idx60FEh1 Or (&H20000)
        Else
            Idx60FEh1 = Idx60FEh1 And Not (&H20000)
        End If

        If frmCyriRioCANopenIntLIGHT.CheckBox3.Checked Then
            Idx60FEh1 = Idx60FEh1 Or (&H40000)
        Else
            Idx60FEh1 = Idx60FEh1 And Not (&H40000)
        End If

        Write_Index(Idx60FEh1_OutputsIO, SubIndex1, Idx60FEh1, &H4)

    End Sub

    ''' <summary>
    ''' Paints RectangleShape1 to RectangleShape4 black when input bits 16 to 19 are set and white
    ''' when they are clear; the Idx60FDh0 parameter is not used.
    ''' </summary>
    Public Sub InputIndicatorDisplay(ByVal Idx60FDh0)

        ' A non-zero And result converts to True, so any set bit in the mask selects black.
        If (glbIdx60FDh0_Inputs And (&H10000)) Then
            frmCyriRioCANopenIntLIGHT.RectangleShape1.FillColor = Color.Black
        Else
            frmCyriRioCANopenIntLIGHT.RectangleShape1.FillColor = Color.White
        End If

        If (glbIdx60FDh0_Inputs And (&H20000)) Then
            frmCyriRioCANopenIntLIGHT.RectangleShape2.FillColor = Color.Black
        Else
            frmCyriRioCANopenIntLIGHT.RectangleShape2.FillColor = Color.White
        End If

        If (glbIdx60FDh0_Inputs And (&H40000)) Then
            frmCyriRioCANopenIntLIGHT.RectangleShape3.FillColor = Color.Black
        Else
            frmCyriRioCANopenIntLIGHT.RectangleShape3.FillColor = Color.White
        End If

        If (glbIdx60FDh0_Inputs And (&H80000)) Then
            frmCyriRioCANopenIntLIGHT.RectangleShape4.FillColor = Color.Black
        Else
            frmCyriRioCANopenIntLIGHT.RectangleShape4.FillColor = Color.White
        End If


    End Sub


    Public Sub ClearRect(ByVal container As Control)
        For Each ctl As Control In container.Controls
            If TypeOf ctl Is Button Then
            End If
        Next
    End Sub


End Module
