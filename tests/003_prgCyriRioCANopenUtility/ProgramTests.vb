Imports prgCyriRioCANopenUtility
Imports Xunit

''' <summary>
''' The jobs of the LIGHT panel and of Form1, as the program joins them, against the adapter
''' stand-in (one drive, node 41h at 1 Mbit/s).
''' </summary>
Public Class ProgramTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so Ui.Start runs before every test and Dispose's
    ''' Ui.Reset after it.
    ''' </summary>
    Public Sub New()
        Ui.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Reset()
    End Sub

    ''' <summary>Opens the adapter from Form1 at 1 Mbit/s, with monitoring off.</summary>
    Private Shared Sub OpenFromForm1()
        ' The baud list is scrolled to its first entry before init; the checks that follow expect
        ' the status label to end in "1M".
        Run(Sub()
                Main.Show()
                Main.ListBox1_BaudSelect.TopIndex = 0
                Main.CAN_InitKey.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub StartShowsLightPanelWhichOpensForm1()
        ' At start only the LIGHT panel is up; Form1 shows only once the panel's button is
        ' pressed.
        Assert.True(Run(Function() Light.Visible And Not Main.Visible))
        Run(Sub() Light.Button_Form1.PerformClick())
        Assert.True(Run(Function() Main.Visible))
    End Sub

    <Fact>
    Public Sub OpenStatusVersionClose()
        OpenFromForm1()
        ' The label is the state, the status code (0) and the baud text.
        Assert.Equal("Initted, 0, 1M", Run(Function() Main.Label2.Text))
        Run(Sub() Main.CAN_StatusKey.PerformClick())
        Assert.Equal("0h = ok", Run(Function() Main.LabelCanStatus.Text))
        Run(Sub() Main.CAN_VersionInfoKey.PerformClick())
        ' One version query fills both Form1's list and the LIGHT panel's info box, so both must
        ' carry the adapter's text.
        Assert.Contains("stand-in", Run(Function() Main.List1.Items(0).ToString()))
        Assert.Contains("stand-in", Run(Function() Light.txtInfo.Text))
        Run(Sub() Main.CAN_CloseKey.PerformClick())
        Assert.Equal("Closed, 0", Run(Function() Main.Label2.Text))
        ' Close likewise updates the labels on both forms.
        Assert.Equal("Closed, 0", Run(Function() Light.lblLabel2.Text))
    End Sub

    <Fact>
    Public Sub DetectFindsBaudAndNodeAndReopensAtThatBaud()
        Run(Sub()
                Main.Show()
                ' Detect runs with the adapter not yet opened from Form1; afterwards the label
                ' shows it open again at the baud it found.
                Main.cmdDetermineBaudAndNodeId.PerformClick()
            End Sub)
        Assert.Contains("Baud of 1M Detected!", Msgs)
        Assert.Contains("NodeId(s) detected are 41h", Msgs)
        Assert.Equal("Initted, 0, 1M", Run(Function() Main.Label2.Text))
    End Sub

    <Fact>
    Public Sub SdoAbortsFailAndReadsSignExtendOnlyWhenAsked()
        OpenFromForm1()
        ' A write to 6041h is expected to abort, so Write_Index must return a non-zero code.
        Assert.NotEqual(0, CInt(Run(Function() Write_Index(&H6041, 0, 1, 2))))
        Assert.Equal(123456, CInt(Run(Function() Read_Index(&H6099, 0, True))))
        ' The string form of a numeric object comes back empty.
        Assert.Equal("", Run(Function() Read_Index_Vstring(&H6099, 0, True)))
        Assert.Equal(0, CInt(Run(Function() Write_Index(&H607A, 0, -1000, 4))))
        Assert.Equal(-1000, CInt(Run(Function() Read_Index(&H607A, 0, True))))
        ' Unsigned, the 32-bit pattern of -1000 reads as 4294967296 - 1000 = 4294966296; signed it
        ' reads back as -1000.
        Assert.Equal(4294966296L, CLng(Run(Function() Read_Index(&H607A, 0, False))))
    End Sub

    <Fact>
    Public Sub SetNodeIdMovesTheNodeByLss()
        OpenFromForm1()
        ' Back to 41 afterwards, the node id the other tests use.
        For Each Id In {"42", "41"}
            Run(Sub()
                    Main.Text1_NodeId.Text = Id
                    Main.Cmd1SetNodeId.PerformClick()
                    Press(Main.Text1_NodeId, ChrW(13))
                End Sub)
            Assert.Equal(&H1234, CInt(Run(Function() Read_Index(&H1018, 1, False))))
        Next
    End Sub

    <Fact>
    Public Sub StoreKeepsParametersAndRestoreBringsDefaults()
        OpenFromForm1()
        Run(Sub()
                ' Mode 3 is written to 6060h and then stored; a status of all zeros in the 1010h
                ' box means the store succeeded.
                Write_Index(&H6060, 0, 3, 1)
                Main.Cmd1SaveWindow.PerformClick()
            End Sub)
        Assert.Equal("00000000", Run(Function() Main.Text1Idx1010h1Status.Text))
        ' After the adapter is initialised again, 6061h must still report the stored mode 3; after
        ' restore it reports the default mode 1.
        Run(Sub() PCAN_USB.Init(&H14, 0))
        Assert.Equal("3 = Profile_Velocity_Mode", Run(Function() Idx6061_Modes_of_Operations_Describe(Read_Index(&H6061, 0, True))))
        Run(Sub() Main.Cmd1LoadWindow.PerformClick())
        Assert.Equal("00000000", Run(Function() Main.Text1Idx1010h1Status.Text))
        Run(Sub() PCAN_USB.Init(&H14, 0))
        Assert.Equal(1, CInt(Run(Function() Read_Index(&H6061, 0, True))))
    End Sub

    <Fact>
    Public Sub OperationToggleWalksThe402StatesAndHaltSetsBit8()
        OpenFromForm1()
        ' The toggle takes the drive to Operation enabled, and the second toggle leaves it
        ' Switched on.
        Run(Sub() Main.cmdOperToggle.PerformClick())
        Assert.Equal("Operation enabled", Run(Function() DSP402_State_Description(Read_Index(&H6041, 0, True))))
        Run(Sub() Main.cmdHalt.PerformClick())
        Assert.Equal("Halt", Run(Function() Main.cmdHalt.Text))
        ' Halt adds bit 8 to the control word: 0Fh + 100h = 10Fh; a second press clears it back to
        ' 0Fh.
        Assert.Equal(&H10F, CInt(Run(Function() Read_Index(&H6040, 0, True))))
        Run(Sub() Main.cmdHalt.PerformClick())
        Assert.Equal(&HF, CInt(Run(Function() Read_Index(&H6040, 0, True))))
        Run(Sub() Main.cmdOperToggle.PerformClick())
        Assert.Equal("Switched on", Run(Function() DSP402_State_Description(Read_Index(&H6041, 0, True))))
    End Sub

    <Fact>
    Public Sub LightPanelShowsTheNodeAndServesSetpointHaltAndOutputs()
        Run(Sub()
                Light.ComboBox1_BaudSelect.SelectedIndex = 0
                Light.CheckBox1.Checked = True
                Light.CheckBox3.Checked = True
                ' Init is done from the LIGHT panel itself at the first baud entry, and its pass
                ' then fills the node's labels.
                Light.Button_CanInit.PerformClick()
            End Sub)
        ' The vendor id is the last label of a pass.
        Assert.True(WaitFor(Function() Light.Label_VendorId.Text = "00001234"))
        Assert.Equal("00012345", Run(Function() Light.Label_SerialNumber.Text))
        Assert.Equal("STAND-IN", Run(Function() Light.Label_PartNumber.Text))
        Assert.Equal("V5.43", Run(Function() Light.Label_AppVersion.Text))
        Assert.Equal("1.0", Run(Function() Light.Label_HardwareVersion.Text))
        Assert.Equal("0640h = Switch on disabled", Run(Function() Light.TextBox_StatusWord.Text))
        ' The node's inputs are wired back from its outputs: outputs 1 and 3 light squares 1 and 3.
        Assert.True(WaitFor(Function() Light.RectangleShape1.FillColor = Drawing.Color.Black And Light.RectangleShape3.FillColor = Drawing.Color.Black))
        ' Squares 2 and 4 stay White because only outputs 1 and 3 are on.
        Assert.Equal({Drawing.Color.White, Drawing.Color.White}, Run(Function() {Light.RectangleShape2.FillColor, Light.RectangleShape4.FillColor}))
        Run(Sub()
                Light.TextBox_Set_Pos_Vel.Text = "7000"
                Light.Button_Setpoint.PerformClick()
                Light.Button_HaltVsMotion.PerformClick()
            End Sub)
        ' An empty Tag and a cleared engage flag show that the setpoint and the halt have been
        ' sent.
        Assert.True(WaitFor(Function() Light.Button_HaltVsMotion.Tag = "" And Not glbEngageTgtPosition))
        Run(Sub() Main.CheckMonitorSdo.Checked = False)
        ' Monitoring is switched off and the background pass left to stop before the SDO reads
        ' below.
        WaitFor(Function() Not glbBackgroundOn)
        Assert.Equal(7000, CInt(Run(Function() Read_Index(&H607A, 0, True))))
        ' Only bit 8 of the control word is checked: the halt must be set.
        Assert.Equal(&H100, CInt(Run(Function() Read_Index(&H6040, 0, True))) And &H100)
        ' &H50000 has bits 16 and 18 set, matching outputs 1 and 3.
        Assert.Equal(&H50000, CInt(Run(Function() Read_Index(&H60FE, 1, False))))
    End Sub

    <Fact>
    Public Sub GraphIsFedWithTheMovingPosition()
        OpenFromForm1()
        Run(Sub()
                Main.cmdOperToggle.PerformClick()
                New_Position_Setpoint(300000, 0, 255)
                Main.Cmd1DisplayForm2.PerformClick()
            End Sub)
        Post(Sub() Main.CheckMonitorSdo.Checked = True)
        ' glbPos is a private static array, read by reflection; its element (1, 50) is sampled to
        ' see the position.
        Dim Pos = GetType(Form1).Assembly.GetType("prgCyriRioCANopenUtility.Module1").GetField("glbPos", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic)
        ' The element must first become positive and then grow by more than 10000, which shows the
        ' drive moving toward the 300000 setpoint.
        Assert.True(WaitFor(Function() CDbl(CType(Pos.GetValue(Nothing), Object(,))(1, 50)) > 0))
        Dim First = Run(Function() CDbl(CType(Pos.GetValue(Nothing), Object(,))(1, 50)))
        Assert.True(WaitFor(Function() CDbl(CType(Pos.GetValue(Nothing), Object(,))(1, 50)) > First + 10000))
        Assert.True(Run(Function() Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form2.Visible))
    End Sub

    <Fact>
    Public Sub Form1PanelFollowsTheDriveAndTakesKeypadAndMode()
        OpenFromForm1()
        Post(Sub() Main.CheckMonitorSdo.Checked = True)
        ' With monitoring on, the state box follows the drive; key "2" moves it from 0040h to
        ' 0021h.
        Assert.True(WaitFor(Function() Main.Text402State(0).Text = "0040h = Switch on disabled"))
        Run(Sub() Press(Main.Text402State(0), "2"c))
        Assert.True(WaitFor(Function() Main.Text402State(0).Text = "0021h = Ready to switch on"))
        ' Key "3" in the mode box selects mode 3, and the box then names it.
        Run(Sub() Press(Main.Text6061, "3"c))
        Assert.True(WaitFor(Function() Main.Text6061.Text = "3 = Profile_Velocity_Mode"))
        Assert.True(Run(Function() Main.List2MotorState.Items.Count > 0))
        Run(Sub() Main.CmdClearScreen1MsgBds.PerformClick())
        ' Clear empties the motor-state list that monitoring had filled.
        Assert.Equal(0, Run(Function() Main.List2MotorState.Items.Count))
    End Sub

    <Fact>
    Public Sub ExerciseSendsTheSetpointWithTheCaptionsFlags()
        OpenFromForm1()
        Run(Sub()
                Main.cmdOperToggle.PerformClick()
                Main.cmdImed.PerformClick()
                Main.TextExerciseValue.Text = "5000"
                Main.Text1CycleTimeS.Text = "60"
                Main.Cmd1Exercise.PerformClick()
            End Sub)
        Post(Sub() Main.CheckMonitorSdo.Checked = True)
        ' With an exercise value of 5000, the wait is for a sent target of -5000 with the engage
        ' flag cleared.
        Assert.True(WaitFor(Function() glbTgtPosition = -5000 And Not glbEngageTgtPosition))
        ' Upgrade preparation switches the monitoring off.
        Run(Sub()
                ' Exercise and the immediate flag are pressed again before the upgrade
                ' preparation, which must stop the background pass.
                Main.Cmd1Exercise.PerformClick()
                Main.cmdImed.PerformClick()
                Main.Cmd1UpgradeMode.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() Not glbBackgroundOn))
        Assert.Equal(-5000, CInt(Run(Function() Read_Index(&H607A, 0, True))))
        ' Masking with 70h keeps bits 4 to 6 of the control word; 20h means that among them only
        ' bit 5 is set.
        Assert.Equal(&H20, CInt(Run(Function() Read_Index(&H6040, 0, True))) And &H70)
    End Sub

    <Fact>
    Public Sub SettingsAreWrittenOnCloseAndReadOnLoad()
        ' The settings file lives under Ui.ConfigHome; closing Form1 writes the node id there.
        Dim Ini = IO.Path.Combine(Ui.ConfigHome, "Example Motion", "CANopen", "CANupgrader.ini")
        Run(Sub()
                Main.Show()
                Main.Text1_NodeId.Text = "3A"
                Main.Close()
            End Sub)
        Assert.Contains("NodeId=3A", IO.File.ReadAllLines(Ini))
        ' The stored id is edited on disk so that a freshly loaded Form1 can be shown to read it:
        ' it must show 2B, not 3A.
        IO.File.WriteAllText(Ini, IO.File.ReadAllText(Ini).Replace("NodeId=3A", "NodeId=2B"))
        Dim Other = Run(Function()
                            Dim f As New Form1()
                            f.Show()
                            f.Hide()
                            Return f.Text1_NodeId.Text
                        End Function)
        Assert.Equal("2B", Other)
        ' Main's node id goes back to 41, the id the other tests use.
        Run(Sub() Main.Text1_NodeId.Text = "41")
    End Sub

End Class
