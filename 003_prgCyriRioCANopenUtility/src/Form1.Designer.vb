<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form
    Private components As System.ComponentModel.IContainer
    Public WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _TextOfIndex_12 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_11 As System.Windows.Forms.TextBox
    Public WithEvents TextExerciseValue As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_0 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_10 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_9 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_8 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_7 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_6 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_5 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_4 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_3 As System.Windows.Forms.TextBox
    Public WithEvents _Check6041BitLatch_9 As System.Windows.Forms.CheckBox
    Public WithEvents _Check6041BitLatch_8 As System.Windows.Forms.CheckBox
    Public WithEvents _Check6041BitLatch_7 As System.Windows.Forms.CheckBox
    Public WithEvents _Check6041BitLatch_6 As System.Windows.Forms.CheckBox
    Public WithEvents _Check6041BitLatch_5 As System.Windows.Forms.CheckBox
    Public WithEvents _Check6041BitLatch_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Check6041BitLatch_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Check6041BitLatch_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Check6041BitLatch_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Check6041BitLatch_0 As System.Windows.Forms.CheckBox
    Public WithEvents _TextOfIndex_2 As System.Windows.Forms.TextBox
    Public WithEvents TextTimerDisplay As System.Windows.Forms.TextBox
    Public WithEvents Command1 As System.Windows.Forms.Button
    Public WithEvents _CmdNmt_4 As System.Windows.Forms.Button
    Public WithEvents _CmdNmt_3 As System.Windows.Forms.Button
    Public WithEvents _CmdNmt_2 As System.Windows.Forms.Button
    Public WithEvents _CmdNmt_1 As System.Windows.Forms.Button
    Public WithEvents _CmdNmt_0 As System.Windows.Forms.Button
    Public WithEvents Cmd1_MotorConfiguration As System.Windows.Forms.Button
    Public WithEvents Text1CycleTimeS As System.Windows.Forms.TextBox
    Public WithEvents VerifyMiscIndexes As System.Windows.Forms.Button
    Public WithEvents Text5246 As System.Windows.Forms.TextBox
    Public WithEvents Text6061 As System.Windows.Forms.TextBox
    Public WithEvents _Text402State_0 As System.Windows.Forms.TextBox
    Public WithEvents Text6041 As System.Windows.Forms.TextBox
    Public WithEvents Text2VelAct As System.Windows.Forms.TextBox
    Public WithEvents Label8glbNodeId As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_0 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_10 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_9 As System.Windows.Forms.Label
    Public WithEvents Label25 As System.Windows.Forms.Label
    Public WithEvents Label20 As System.Windows.Forms.Label
    Public WithEvents CmdNVM As System.Windows.Forms.Button
    Public WithEvents Cmd1HelpResetAndNMT As System.Windows.Forms.Button
    Public WithEvents CmdDisplayTestWindow As System.Windows.Forms.Button
    Public WithEvents CmdFactorGroup As System.Windows.Forms.Button
    Public WithEvents CmdCaptInTripOut As System.Windows.Forms.Button
    Public WithEvents Cmd6041BitLatchClear As System.Windows.Forms.Button
    Public WithEvents _Text6041Bit_9 As System.Windows.Forms.TextBox
    Public WithEvents _Text6041Bit_8 As System.Windows.Forms.TextBox
    Public WithEvents _Text6041Bit_7 As System.Windows.Forms.TextBox
    Public WithEvents _Text6041Bit_6 As System.Windows.Forms.TextBox
    Public WithEvents _Text6041Bit_5 As System.Windows.Forms.TextBox
    Public WithEvents _Text402State_1 As System.Windows.Forms.TextBox
    Public WithEvents _TextOfIndex_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text6041Bit_4 As System.Windows.Forms.TextBox
    Public WithEvents _Text6041Bit_3 As System.Windows.Forms.TextBox
    Public WithEvents _Text6041Bit_2 As System.Windows.Forms.TextBox
    Public WithEvents _Text6041Bit_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text6041Bit_0 As System.Windows.Forms.TextBox
    Public WithEvents CmdPosVelCntrl As System.Windows.Forms.Button
    Public WithEvents CmdClearScreen1MsgBds As System.Windows.Forms.Button
    Public WithEvents CmdDeviceCntrl As System.Windows.Forms.Button
    Public WithEvents Cmd1DisplayPDOs As System.Windows.Forms.Button
    Public WithEvents _Text1SDOQueSize_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text1MiscQueSize_1 As System.Windows.Forms.TextBox
    Public WithEvents _Text1MiscQueSize_0 As System.Windows.Forms.TextBox
    Public WithEvents _Text1SDOQueSize_0 As System.Windows.Forms.TextBox
    Public WithEvents Text1Overtime As System.Windows.Forms.TextBox
    Public WithEvents Cmd1SetNodeId As System.Windows.Forms.Button
    Public WithEvents Text1Idx1010h1Status As System.Windows.Forms.TextBox
    Public WithEvents Cmd1DisplayIOwindow As System.Windows.Forms.Button
    Public WithEvents Cmd1UpgradeMode As System.Windows.Forms.Button
    Public WithEvents CAN_CloseKey As System.Windows.Forms.Button
    Public WithEvents CAN_StatusKey As System.Windows.Forms.Button
    Public WithEvents CAN_InitKey As System.Windows.Forms.Button
    Public WithEvents CAN_VersionInfoKey As System.Windows.Forms.Button
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label13 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_12 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_12 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_11 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_11 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_0 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_10 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_9 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_8 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_8 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_7 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_7 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_6 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_6 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_5 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_5 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_4 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_4 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_3 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_2 As System.Windows.Forms.Label
    Public WithEvents _LabelOfIdx_1 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_3 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_2 As System.Windows.Forms.Label
    Public WithEvents _LabelIdx_1 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label32 As System.Windows.Forms.Label
    Public WithEvents Lbl1RxOverTime As System.Windows.Forms.Label
    Public WithEvents Label33 As System.Windows.Forms.Label
    Public WithEvents Label31 As System.Windows.Forms.Label
    Public WithEvents Label30 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents LblWrngIndx As System.Windows.Forms.Label
    Public WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents LblNoReply As System.Windows.Forms.Label
    Public WithEvents Label22 As System.Windows.Forms.Label
    Public WithEvents Label21 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label16 As System.Windows.Forms.Label
    Public WithEvents Text6041Bit As Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckMonitorSdo = New System.Windows.Forms.CheckBox()
        Me.Cmd1LoadWindow = New System.Windows.Forms.Button()
        Me._TextOfIndex_12 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_11 = New System.Windows.Forms.TextBox()
        Me.TextExerciseValue = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_0 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_10 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_9 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_8 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_7 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_6 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_5 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_4 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_3 = New System.Windows.Forms.TextBox()
        Me._Check6041BitLatch_9 = New System.Windows.Forms.CheckBox()
        Me._Check6041BitLatch_8 = New System.Windows.Forms.CheckBox()
        Me._Check6041BitLatch_7 = New System.Windows.Forms.CheckBox()
        Me._Check6041BitLatch_6 = New System.Windows.Forms.CheckBox()
        Me._Check6041BitLatch_5 = New System.Windows.Forms.CheckBox()
        Me._Check6041BitLatch_4 = New System.Windows.Forms.CheckBox()
        Me._Check6041BitLatch_3 = New System.Windows.Forms.CheckBox()
        Me._Check6041BitLatch_2 = New System.Windows.Forms.CheckBox()
        Me._Check6041BitLatch_1 = New System.Windows.Forms.CheckBox()
        Me._Check6041BitLatch_0 = New System.Windows.Forms.CheckBox()
        Me._TextOfIndex_2 = New System.Windows.Forms.TextBox()
        Me.TextTimerDisplay = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me._CmdNmt_4 = New System.Windows.Forms.Button()
        Me._CmdNmt_3 = New System.Windows.Forms.Button()
        Me._CmdNmt_2 = New System.Windows.Forms.Button()
        Me._CmdNmt_1 = New System.Windows.Forms.Button()
        Me._CmdNmt_0 = New System.Windows.Forms.Button()
        Me.Cmd1_MotorConfiguration = New System.Windows.Forms.Button()
        Me.Text1CycleTimeS = New System.Windows.Forms.TextBox()
        Me.Cmd1SaveWindow = New System.Windows.Forms.Button()
        Me.VerifyMiscIndexes = New System.Windows.Forms.Button()
        Me.Text5246 = New System.Windows.Forms.TextBox()
        Me.cmdBackground = New System.Windows.Forms.Button()
        Me.Text6061 = New System.Windows.Forms.TextBox()
        Me._Text402State_0 = New System.Windows.Forms.TextBox()
        Me.Text6041 = New System.Windows.Forms.TextBox()
        Me.Text2VelAct = New System.Windows.Forms.TextBox()
        Me.Label8glbNodeId = New System.Windows.Forms.Label()
        Me._LabelIdx_0 = New System.Windows.Forms.Label()
        Me._LabelIdx_10 = New System.Windows.Forms.Label()
        Me._LabelIdx_9 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.cmdDetermineBaudAndNodeId = New System.Windows.Forms.Button()
        Me.CmdNVM = New System.Windows.Forms.Button()
        Me.Cmd1HelpResetAndNMT = New System.Windows.Forms.Button()
        Me.CmdDisplayTestWindow = New System.Windows.Forms.Button()
        Me.CmdFactorGroup = New System.Windows.Forms.Button()
        Me.CmdCaptInTripOut = New System.Windows.Forms.Button()
        Me.Cmd6041BitLatchClear = New System.Windows.Forms.Button()
        Me._Text6041Bit_9 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_8 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_7 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_6 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_5 = New System.Windows.Forms.TextBox()
        Me._Text402State_1 = New System.Windows.Forms.TextBox()
        Me._TextOfIndex_1 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_4 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_3 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_2 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_1 = New System.Windows.Forms.TextBox()
        Me._Text6041Bit_0 = New System.Windows.Forms.TextBox()
        Me.CmdPosVelCntrl = New System.Windows.Forms.Button()
        Me.CmdClearScreen1MsgBds = New System.Windows.Forms.Button()
        Me.CmdDeviceCntrl = New System.Windows.Forms.Button()
        Me.Cmd1DisplayPDOs = New System.Windows.Forms.Button()
        Me._Text1SDOQueSize_1 = New System.Windows.Forms.TextBox()
        Me._Text1MiscQueSize_1 = New System.Windows.Forms.TextBox()
        Me._Text1MiscQueSize_0 = New System.Windows.Forms.TextBox()
        Me._Text1SDOQueSize_0 = New System.Windows.Forms.TextBox()
        Me.Text1Overtime = New System.Windows.Forms.TextBox()
        Me.Cmd1Exercise = New System.Windows.Forms.Button()
        Me.ListBox1_BaudSelect = New System.Windows.Forms.ListBox()
        Me.Text1_NodeId = New System.Windows.Forms.TextBox()
        Me.Cmd1SetNodeId = New System.Windows.Forms.Button()
        Me.Text1Idx1010h1Status = New System.Windows.Forms.TextBox()
        Me.Cmd1DisplayIOwindow = New System.Windows.Forms.Button()
        Me.Cmd1UpgradeMode = New System.Windows.Forms.Button()
        Me.CAN_CloseKey = New System.Windows.Forms.Button()
        Me.CAN_StatusKey = New System.Windows.Forms.Button()
        Me.List2MotorState = New System.Windows.Forms.ListBox()
        Me.cmdHalt = New System.Windows.Forms.Button()
        Me.Cmd1DisplayForm2 = New System.Windows.Forms.Button()
        Me.cmdOperToggle = New System.Windows.Forms.Button()
        Me.cmdImed = New System.Windows.Forms.Button()
        Me.cmdRelAbsN = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.CAN_InitKey = New System.Windows.Forms.Button()
        Me.CAN_VersionInfoKey = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_12 = New System.Windows.Forms.Label()
        Me._LabelIdx_12 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_11 = New System.Windows.Forms.Label()
        Me._LabelIdx_11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_0 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_10 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_9 = New System.Windows.Forms.Label()
        Me._LabelIdx_8 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_8 = New System.Windows.Forms.Label()
        Me._LabelIdx_7 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_7 = New System.Windows.Forms.Label()
        Me._LabelIdx_6 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_6 = New System.Windows.Forms.Label()
        Me._LabelIdx_5 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_5 = New System.Windows.Forms.Label()
        Me._LabelIdx_4 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_4 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_3 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_2 = New System.Windows.Forms.Label()
        Me._LabelOfIdx_1 = New System.Windows.Forms.Label()
        Me._LabelIdx_3 = New System.Windows.Forms.Label()
        Me._LabelIdx_2 = New System.Windows.Forms.Label()
        Me._LabelIdx_1 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Lbl1RxOverTime = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.LabelCanStatus = New System.Windows.Forms.Label()
        Me.LblWrngIndx = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LblNoReply = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Text402State = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        Me.Text6041Bit = New Microsoft.VisualBasic.Compatibility.VB6.TextBoxArray(Me.components)
        CType(Me.Text402State, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Text6041Bit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckMonitorSdo
        '
        Me.CheckMonitorSdo.BackColor = System.Drawing.SystemColors.Control
        Me.CheckMonitorSdo.Cursor = System.Windows.Forms.Cursors.Default
        Me.CheckMonitorSdo.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckMonitorSdo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckMonitorSdo.Location = New System.Drawing.Point(608, 144)
        Me.CheckMonitorSdo.Name = "CheckMonitorSdo"
        Me.CheckMonitorSdo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CheckMonitorSdo.Size = New System.Drawing.Size(113, 36)
        Me.CheckMonitorSdo.TabIndex = 20
        Me.CheckMonitorSdo.Text = "Cycle Reading of Indexes"
        Me.ToolTip1.SetToolTip(Me.CheckMonitorSdo, "Background must be on to Cycle Reading of Indexes")
        Me.CheckMonitorSdo.UseVisualStyleBackColor = False
        '
        'Cmd1LoadWindow
        '
        Me.Cmd1LoadWindow.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1LoadWindow.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1LoadWindow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1LoadWindow.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1LoadWindow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1LoadWindow.Location = New System.Drawing.Point(736, 146)
        Me.Cmd1LoadWindow.Name = "Cmd1LoadWindow"
        Me.Cmd1LoadWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1LoadWindow.Size = New System.Drawing.Size(89, 14)
        Me.Cmd1LoadWindow.TabIndex = 136
        Me.Cmd1LoadWindow.Tag = "R"
        Me.Cmd1LoadWindow.Text = "ReStore Defaults"
        Me.ToolTip1.SetToolTip(Me.Cmd1LoadWindow, "Writes to Idx 1011h.1 <= 64616F6Ch, Clears specific section of NVM so that Defaul" & _
        "t Values are loaded to Current values upon a Reset and/or PowerUp")
        Me.Cmd1LoadWindow.UseVisualStyleBackColor = False
        '
        '_TextOfIndex_12
        '
        Me._TextOfIndex_12.AcceptsReturn = True
        Me._TextOfIndex_12.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_12.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_12.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_12.Location = New System.Drawing.Point(448, 136)
        Me._TextOfIndex_12.MaxLength = 0
        Me._TextOfIndex_12.Name = "_TextOfIndex_12"
        Me._TextOfIndex_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_12.Size = New System.Drawing.Size(81, 20)
        Me._TextOfIndex_12.TabIndex = 7
        Me._TextOfIndex_12.Tag = "RWR"
        Me._TextOfIndex_12.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_12, "QuickDecel in steps/sec^2")
        '
        '_TextOfIndex_11
        '
        Me._TextOfIndex_11.AcceptsReturn = True
        Me._TextOfIndex_11.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_11.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_11.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_11.Location = New System.Drawing.Point(448, 120)
        Me._TextOfIndex_11.MaxLength = 0
        Me._TextOfIndex_11.Name = "_TextOfIndex_11"
        Me._TextOfIndex_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_11.Size = New System.Drawing.Size(81, 20)
        Me._TextOfIndex_11.TabIndex = 6
        Me._TextOfIndex_11.Tag = "RWR"
        Me._TextOfIndex_11.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_11, "Decel in steps/sec^2")
        '
        'TextExerciseValue
        '
        Me.TextExerciseValue.AcceptsReturn = True
        Me.TextExerciseValue.BackColor = System.Drawing.SystemColors.Window
        Me.TextExerciseValue.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextExerciseValue.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextExerciseValue.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextExerciseValue.Location = New System.Drawing.Point(648, 89)
        Me.TextExerciseValue.MaxLength = 0
        Me.TextExerciseValue.Name = "TextExerciseValue"
        Me.TextExerciseValue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextExerciseValue.Size = New System.Drawing.Size(57, 20)
        Me.TextExerciseValue.TabIndex = 125
        Me.TextExerciseValue.Text = "100000"
        Me.ToolTip1.SetToolTip(Me.TextExerciseValue, "Exercise value for 607A or 60FF")
        '
        '_TextOfIndex_0
        '
        Me._TextOfIndex_0.AcceptsReturn = True
        Me._TextOfIndex_0.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_0.Location = New System.Drawing.Point(512, 36)
        Me._TextOfIndex_0.MaxLength = 0
        Me._TextOfIndex_0.Name = "_TextOfIndex_0"
        Me._TextOfIndex_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_0.Size = New System.Drawing.Size(81, 20)
        Me._TextOfIndex_0.TabIndex = 2
        Me._TextOfIndex_0.Tag = "RWR"
        Me._TextOfIndex_0.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_0, "Idx60FF<==Enter Velocity")
        '
        '_TextOfIndex_10
        '
        Me._TextOfIndex_10.AcceptsReturn = True
        Me._TextOfIndex_10.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_10.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_10.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_10.Location = New System.Drawing.Point(512, 16)
        Me._TextOfIndex_10.MaxLength = 0
        Me._TextOfIndex_10.Name = "_TextOfIndex_10"
        Me._TextOfIndex_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_10.Size = New System.Drawing.Size(81, 20)
        Me._TextOfIndex_10.TabIndex = 1
        Me._TextOfIndex_10.Tag = "RWR"
        Me._TextOfIndex_10.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_10, "Idx607A<==Enter Position")
        '
        '_TextOfIndex_9
        '
        Me._TextOfIndex_9.AcceptsReturn = True
        Me._TextOfIndex_9.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_9.Location = New System.Drawing.Point(96, 248)
        Me._TextOfIndex_9.MaxLength = 0
        Me._TextOfIndex_9.Name = "_TextOfIndex_9"
        Me._TextOfIndex_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_9.Size = New System.Drawing.Size(57, 20)
        Me._TextOfIndex_9.TabIndex = 117
        Me._TextOfIndex_9.Tag = "RWR"
        Me._TextOfIndex_9.Text = "Idx5300h"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_9, "Click Upgrade to Activate Upgrade Window.")
        '
        '_TextOfIndex_8
        '
        Me._TextOfIndex_8.AcceptsReturn = True
        Me._TextOfIndex_8.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_8.Location = New System.Drawing.Point(448, 211)
        Me._TextOfIndex_8.MaxLength = 0
        Me._TextOfIndex_8.Multiline = True
        Me._TextOfIndex_8.Name = "_TextOfIndex_8"
        Me._TextOfIndex_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_8.Size = New System.Drawing.Size(57, 16)
        Me._TextOfIndex_8.TabIndex = 18
        Me._TextOfIndex_8.Tag = "RWR"
        Me._TextOfIndex_8.Text = "------"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_8, "Controlword bbbb = EnOps,QuickStop*,EnVolt,SwitchOn")
        '
        '_TextOfIndex_7
        '
        Me._TextOfIndex_7.AcceptsReturn = True
        Me._TextOfIndex_7.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_7.Location = New System.Drawing.Point(448, 176)
        Me._TextOfIndex_7.MaxLength = 0
        Me._TextOfIndex_7.Name = "_TextOfIndex_7"
        Me._TextOfIndex_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_7.Size = New System.Drawing.Size(49, 20)
        Me._TextOfIndex_7.TabIndex = 9
        Me._TextOfIndex_7.Tag = "RWR"
        Me._TextOfIndex_7.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_7, "Hold Current in % (0 to 100)")
        '
        '_TextOfIndex_6
        '
        Me._TextOfIndex_6.AcceptsReturn = True
        Me._TextOfIndex_6.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_6.Location = New System.Drawing.Point(448, 160)
        Me._TextOfIndex_6.MaxLength = 0
        Me._TextOfIndex_6.Name = "_TextOfIndex_6"
        Me._TextOfIndex_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_6.Size = New System.Drawing.Size(49, 20)
        Me._TextOfIndex_6.TabIndex = 8
        Me._TextOfIndex_6.Tag = "RWR"
        Me._TextOfIndex_6.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_6, "Run Current in % (0 to 100)")
        '
        '_TextOfIndex_5
        '
        Me._TextOfIndex_5.AcceptsReturn = True
        Me._TextOfIndex_5.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_5.Location = New System.Drawing.Point(448, 104)
        Me._TextOfIndex_5.MaxLength = 0
        Me._TextOfIndex_5.Name = "_TextOfIndex_5"
        Me._TextOfIndex_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_5.Size = New System.Drawing.Size(81, 20)
        Me._TextOfIndex_5.TabIndex = 5
        Me._TextOfIndex_5.Tag = "RWR"
        Me._TextOfIndex_5.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_5, "Accel in steps/sec^2")
        '
        '_TextOfIndex_4
        '
        Me._TextOfIndex_4.AcceptsReturn = True
        Me._TextOfIndex_4.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_4.Location = New System.Drawing.Point(448, 88)
        Me._TextOfIndex_4.MaxLength = 0
        Me._TextOfIndex_4.Name = "_TextOfIndex_4"
        Me._TextOfIndex_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_4.Size = New System.Drawing.Size(81, 20)
        Me._TextOfIndex_4.TabIndex = 4
        Me._TextOfIndex_4.Tag = "RWR"
        Me._TextOfIndex_4.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_4, "Vinitial steps/sec ")
        '
        '_TextOfIndex_3
        '
        Me._TextOfIndex_3.AcceptsReturn = True
        Me._TextOfIndex_3.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_3.Location = New System.Drawing.Point(448, 72)
        Me._TextOfIndex_3.MaxLength = 0
        Me._TextOfIndex_3.Name = "_TextOfIndex_3"
        Me._TextOfIndex_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_3.Size = New System.Drawing.Size(81, 20)
        Me._TextOfIndex_3.TabIndex = 3
        Me._TextOfIndex_3.Tag = "RWR"
        Me._TextOfIndex_3.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_3, "Vmax steps/sec")
        '
        '_Check6041BitLatch_9
        '
        Me._Check6041BitLatch_9.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_9.Location = New System.Drawing.Point(600, 346)
        Me._Check6041BitLatch_9.Name = "_Check6041BitLatch_9"
        Me._Check6041BitLatch_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_9.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_9.TabIndex = 101
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_9, "Latch, double click to clear")
        Me._Check6041BitLatch_9.UseVisualStyleBackColor = False
        '
        '_Check6041BitLatch_8
        '
        Me._Check6041BitLatch_8.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_8.Location = New System.Drawing.Point(600, 330)
        Me._Check6041BitLatch_8.Name = "_Check6041BitLatch_8"
        Me._Check6041BitLatch_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_8.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_8.TabIndex = 100
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_8, "Latch, double click to clear")
        Me._Check6041BitLatch_8.UseVisualStyleBackColor = False
        '
        '_Check6041BitLatch_7
        '
        Me._Check6041BitLatch_7.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_7.Location = New System.Drawing.Point(600, 314)
        Me._Check6041BitLatch_7.Name = "_Check6041BitLatch_7"
        Me._Check6041BitLatch_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_7.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_7.TabIndex = 99
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_7, "Latch, double click to clear")
        Me._Check6041BitLatch_7.UseVisualStyleBackColor = False
        '
        '_Check6041BitLatch_6
        '
        Me._Check6041BitLatch_6.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_6.Location = New System.Drawing.Point(600, 298)
        Me._Check6041BitLatch_6.Name = "_Check6041BitLatch_6"
        Me._Check6041BitLatch_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_6.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_6.TabIndex = 98
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_6, "Latch, double click to clear")
        Me._Check6041BitLatch_6.UseVisualStyleBackColor = False
        '
        '_Check6041BitLatch_5
        '
        Me._Check6041BitLatch_5.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_5.Location = New System.Drawing.Point(600, 282)
        Me._Check6041BitLatch_5.Name = "_Check6041BitLatch_5"
        Me._Check6041BitLatch_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_5.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_5.TabIndex = 97
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_5, "Latch, double click to clear")
        Me._Check6041BitLatch_5.UseVisualStyleBackColor = False
        '
        '_Check6041BitLatch_4
        '
        Me._Check6041BitLatch_4.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_4.Location = New System.Drawing.Point(376, 346)
        Me._Check6041BitLatch_4.Name = "_Check6041BitLatch_4"
        Me._Check6041BitLatch_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_4.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_4.TabIndex = 96
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_4, "Latch, double click to clear")
        Me._Check6041BitLatch_4.UseVisualStyleBackColor = False
        '
        '_Check6041BitLatch_3
        '
        Me._Check6041BitLatch_3.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_3.Location = New System.Drawing.Point(376, 330)
        Me._Check6041BitLatch_3.Name = "_Check6041BitLatch_3"
        Me._Check6041BitLatch_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_3.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_3.TabIndex = 95
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_3, "Latch, double click to clear")
        Me._Check6041BitLatch_3.UseVisualStyleBackColor = False
        '
        '_Check6041BitLatch_2
        '
        Me._Check6041BitLatch_2.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_2.Location = New System.Drawing.Point(376, 314)
        Me._Check6041BitLatch_2.Name = "_Check6041BitLatch_2"
        Me._Check6041BitLatch_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_2.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_2.TabIndex = 94
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_2, "Latch, double click to clear")
        Me._Check6041BitLatch_2.UseVisualStyleBackColor = False
        '
        '_Check6041BitLatch_1
        '
        Me._Check6041BitLatch_1.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_1.Location = New System.Drawing.Point(376, 298)
        Me._Check6041BitLatch_1.Name = "_Check6041BitLatch_1"
        Me._Check6041BitLatch_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_1.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_1.TabIndex = 93
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_1, "Latch, double click to clear")
        Me._Check6041BitLatch_1.UseVisualStyleBackColor = False
        '
        '_Check6041BitLatch_0
        '
        Me._Check6041BitLatch_0.BackColor = System.Drawing.SystemColors.Control
        Me._Check6041BitLatch_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check6041BitLatch_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check6041BitLatch_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Check6041BitLatch_0.Location = New System.Drawing.Point(376, 282)
        Me._Check6041BitLatch_0.Name = "_Check6041BitLatch_0"
        Me._Check6041BitLatch_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check6041BitLatch_0.Size = New System.Drawing.Size(17, 20)
        Me._Check6041BitLatch_0.TabIndex = 92
        Me.ToolTip1.SetToolTip(Me._Check6041BitLatch_0, "Latch, double click to clear")
        Me._Check6041BitLatch_0.UseVisualStyleBackColor = False
        '
        '_TextOfIndex_2
        '
        Me._TextOfIndex_2.AcceptsReturn = True
        Me._TextOfIndex_2.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_2.Location = New System.Drawing.Point(680, 32)
        Me._TextOfIndex_2.MaxLength = 0
        Me._TextOfIndex_2.Multiline = True
        Me._TextOfIndex_2.Name = "_TextOfIndex_2"
        Me._TextOfIndex_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_2.Size = New System.Drawing.Size(81, 16)
        Me._TextOfIndex_2.TabIndex = 84
        Me._TextOfIndex_2.Tag = "ROR"
        Me._TextOfIndex_2.Text = "0"
        Me.ToolTip1.SetToolTip(Me._TextOfIndex_2, "Commanded Velocity in User Units")
        '
        'TextTimerDisplay
        '
        Me.TextTimerDisplay.AcceptsReturn = True
        Me.TextTimerDisplay.BackColor = System.Drawing.SystemColors.Window
        Me.TextTimerDisplay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TextTimerDisplay.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTimerDisplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextTimerDisplay.Location = New System.Drawing.Point(760, 384)
        Me.TextTimerDisplay.MaxLength = 0
        Me.TextTimerDisplay.Name = "TextTimerDisplay"
        Me.TextTimerDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TextTimerDisplay.Size = New System.Drawing.Size(89, 20)
        Me.TextTimerDisplay.TabIndex = 71
        Me.TextTimerDisplay.Text = "0"
        Me.ToolTip1.SetToolTip(Me.TextTimerDisplay, "Timer Counter in Sec")
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(168, 104)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(81, 30)
        Me.Command1.TabIndex = 70
        Me.Command1.Text = "MsgWindow & Scripts"
        Me.ToolTip1.SetToolTip(Me.Command1, "To Generate and Monitor CAN messages")
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_CmdNmt_4
        '
        Me._CmdNmt_4.BackColor = System.Drawing.SystemColors.Control
        Me._CmdNmt_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdNmt_4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._CmdNmt_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdNmt_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdNmt_4.Location = New System.Drawing.Point(736, 240)
        Me._CmdNmt_4.Name = "_CmdNmt_4"
        Me._CmdNmt_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdNmt_4.Size = New System.Drawing.Size(89, 14)
        Me._CmdNmt_4.TabIndex = 65
        Me._CmdNmt_4.Text = "Reset Comm"
        Me.ToolTip1.SetToolTip(Me._CmdNmt_4, "CobId=000, Data=82 NodeId ==> State7F")
        Me._CmdNmt_4.UseVisualStyleBackColor = False
        '
        '_CmdNmt_3
        '
        Me._CmdNmt_3.BackColor = System.Drawing.SystemColors.Control
        Me._CmdNmt_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdNmt_3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._CmdNmt_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdNmt_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdNmt_3.Location = New System.Drawing.Point(736, 224)
        Me._CmdNmt_3.Name = "_CmdNmt_3"
        Me._CmdNmt_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdNmt_3.Size = New System.Drawing.Size(89, 14)
        Me._CmdNmt_3.TabIndex = 64
        Me._CmdNmt_3.Text = "Reset App"
        Me.ToolTip1.SetToolTip(Me._CmdNmt_3, "CobId=000, Data=81 NodeId ==> State7F")
        Me._CmdNmt_3.UseVisualStyleBackColor = False
        '
        '_CmdNmt_2
        '
        Me._CmdNmt_2.BackColor = System.Drawing.SystemColors.Control
        Me._CmdNmt_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdNmt_2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._CmdNmt_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdNmt_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdNmt_2.Location = New System.Drawing.Point(736, 208)
        Me._CmdNmt_2.Name = "_CmdNmt_2"
        Me._CmdNmt_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdNmt_2.Size = New System.Drawing.Size(89, 14)
        Me._CmdNmt_2.TabIndex = 63
        Me._CmdNmt_2.Text = "Operational"
        Me.ToolTip1.SetToolTip(Me._CmdNmt_2, "CobId=000, Data=01 NodeId ==> State05")
        Me._CmdNmt_2.UseVisualStyleBackColor = False
        '
        '_CmdNmt_1
        '
        Me._CmdNmt_1.BackColor = System.Drawing.SystemColors.Control
        Me._CmdNmt_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdNmt_1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._CmdNmt_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdNmt_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdNmt_1.Location = New System.Drawing.Point(736, 192)
        Me._CmdNmt_1.Name = "_CmdNmt_1"
        Me._CmdNmt_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdNmt_1.Size = New System.Drawing.Size(89, 14)
        Me._CmdNmt_1.TabIndex = 62
        Me._CmdNmt_1.Text = "Pre-Operational"
        Me.ToolTip1.SetToolTip(Me._CmdNmt_1, "CobId=000, Data=80 NodeId ==> State7F")
        Me._CmdNmt_1.UseVisualStyleBackColor = False
        '
        '_CmdNmt_0
        '
        Me._CmdNmt_0.BackColor = System.Drawing.SystemColors.Control
        Me._CmdNmt_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._CmdNmt_0.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me._CmdNmt_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._CmdNmt_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._CmdNmt_0.Location = New System.Drawing.Point(736, 176)
        Me._CmdNmt_0.Name = "_CmdNmt_0"
        Me._CmdNmt_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._CmdNmt_0.Size = New System.Drawing.Size(89, 14)
        Me._CmdNmt_0.TabIndex = 61
        Me._CmdNmt_0.Text = "NMT Stop"
        Me.ToolTip1.SetToolTip(Me._CmdNmt_0, "CobId=000, Data=02 NodeId ==> State04")
        Me._CmdNmt_0.UseVisualStyleBackColor = False
        '
        'Cmd1_MotorConfiguration
        '
        Me.Cmd1_MotorConfiguration.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1_MotorConfiguration.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1_MotorConfiguration.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1_MotorConfiguration.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1_MotorConfiguration.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1_MotorConfiguration.Location = New System.Drawing.Point(8, 24)
        Me.Cmd1_MotorConfiguration.Name = "Cmd1_MotorConfiguration"
        Me.Cmd1_MotorConfiguration.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1_MotorConfiguration.Size = New System.Drawing.Size(153, 14)
        Me.Cmd1_MotorConfiguration.TabIndex = 58
        Me.Cmd1_MotorConfiguration.Text = "Factory Unit Config"
        Me.ToolTip1.SetToolTip(Me.Cmd1_MotorConfiguration, "MotorParam, Sn, PartNumber")
        Me.Cmd1_MotorConfiguration.UseVisualStyleBackColor = False
        '
        'Text1CycleTimeS
        '
        Me.Text1CycleTimeS.AcceptsReturn = True
        Me.Text1CycleTimeS.BackColor = System.Drawing.SystemColors.Window
        Me.Text1CycleTimeS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1CycleTimeS.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1CycleTimeS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1CycleTimeS.Location = New System.Drawing.Point(600, 89)
        Me.Text1CycleTimeS.MaxLength = 0
        Me.Text1CycleTimeS.Name = "Text1CycleTimeS"
        Me.Text1CycleTimeS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1CycleTimeS.Size = New System.Drawing.Size(25, 20)
        Me.Text1CycleTimeS.TabIndex = 42
        Me.Text1CycleTimeS.Text = "3"
        Me.ToolTip1.SetToolTip(Me.Text1CycleTimeS, "CycleTimeInSeconds")
        '
        'Cmd1SaveWindow
        '
        Me.Cmd1SaveWindow.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1SaveWindow.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1SaveWindow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1SaveWindow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1SaveWindow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1SaveWindow.Location = New System.Drawing.Point(736, 112)
        Me.Cmd1SaveWindow.Name = "Cmd1SaveWindow"
        Me.Cmd1SaveWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1SaveWindow.Size = New System.Drawing.Size(89, 14)
        Me.Cmd1SaveWindow.TabIndex = 47
        Me.Cmd1SaveWindow.Tag = "R"
        Me.Cmd1SaveWindow.Text = "Store To NVM"
        Me.ToolTip1.SetToolTip(Me.Cmd1SaveWindow, "Writes to Idx 1010h.1 <= 65766173h, Stores Current Values to NVM. Note NVM values" & _
        " become Current value upon a Reset and/or PowerUp")
        Me.Cmd1SaveWindow.UseVisualStyleBackColor = False
        '
        'VerifyMiscIndexes
        '
        Me.VerifyMiscIndexes.BackColor = System.Drawing.SystemColors.Control
        Me.VerifyMiscIndexes.Cursor = System.Windows.Forms.Cursors.Default
        Me.VerifyMiscIndexes.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.VerifyMiscIndexes.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VerifyMiscIndexes.ForeColor = System.Drawing.SystemColors.ControlText
        Me.VerifyMiscIndexes.Location = New System.Drawing.Point(8, 40)
        Me.VerifyMiscIndexes.Name = "VerifyMiscIndexes"
        Me.VerifyMiscIndexes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.VerifyMiscIndexes.Size = New System.Drawing.Size(153, 30)
        Me.VerifyMiscIndexes.TabIndex = 39
        Me.VerifyMiscIndexes.Text = "DS301, Error Reg, Node Guard, Heartbeat, Test"
        Me.ToolTip1.SetToolTip(Me.VerifyMiscIndexes, "Errors, Node Guard, Heartbeat, Versions, TestMode")
        Me.VerifyMiscIndexes.UseVisualStyleBackColor = False
        '
        'Text5246
        '
        Me.Text5246.AcceptsReturn = True
        Me.Text5246.BackColor = System.Drawing.SystemColors.Window
        Me.Text5246.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text5246.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text5246.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text5246.Location = New System.Drawing.Point(320, 216)
        Me.Text5246.MaxLength = 0
        Me.Text5246.Name = "Text5246"
        Me.Text5246.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text5246.Size = New System.Drawing.Size(41, 20)
        Me.Text5246.TabIndex = 31
        Me.Text5246.Text = "----"
        Me.ToolTip1.SetToolTip(Me.Text5246, "Motor State")
        '
        'cmdBackground
        '
        Me.cmdBackground.BackColor = System.Drawing.SystemColors.Control
        Me.cmdBackground.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBackground.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBackground.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBackground.Location = New System.Drawing.Point(384, 424)
        Me.cmdBackground.Name = "cmdBackground"
        Me.cmdBackground.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBackground.Size = New System.Drawing.Size(105, 17)
        Me.cmdBackground.TabIndex = 25
        Me.cmdBackground.Text = "Background is On"
        Me.ToolTip1.SetToolTip(Me.cmdBackground, "To Monitor the CAN Bus")
        Me.cmdBackground.UseVisualStyleBackColor = False
        Me.cmdBackground.Visible = False
        '
        'Text6061
        '
        Me.Text6061.AcceptsReturn = True
        Me.Text6061.BackColor = System.Drawing.SystemColors.Window
        Me.Text6061.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6061.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text6061.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6061.Location = New System.Drawing.Point(432, 392)
        Me.Text6061.MaxLength = 0
        Me.Text6061.Name = "Text6061"
        Me.Text6061.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text6061.Size = New System.Drawing.Size(201, 20)
        Me.Text6061.TabIndex = 11
        Me.Text6061.Text = "-------"
        Me.ToolTip1.SetToolTip(Me.Text6061, "Type ""1"" for Profile_Position_Mode, ""3"" for Profile_Velocity_Mode, ""6"" for Homin" & _
        "g_Mode""")
        '
        '_Text402State_0
        '
        Me._Text402State_0.AcceptsReturn = True
        Me._Text402State_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text402State_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text402State_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text402State_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text402State.SetIndex(Me._Text402State_0, CType(0, Short))
        Me._Text402State_0.Location = New System.Drawing.Point(456, 248)
        Me._Text402State_0.MaxLength = 0
        Me._Text402State_0.Multiline = True
        Me._Text402State_0.Name = "_Text402State_0"
        Me._Text402State_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text402State_0.Size = New System.Drawing.Size(249, 16)
        Me._Text402State_0.TabIndex = 44
        Me._Text402State_0.Text = "-----"
        Me.ToolTip1.SetToolTip(Me._Text402State_0, "Use side keypad to move up down left or right, of the DSP402 Device Control")
        '
        'Text6041
        '
        Me.Text6041.AcceptsReturn = True
        Me.Text6041.BackColor = System.Drawing.SystemColors.Window
        Me.Text6041.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text6041.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text6041.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041.Location = New System.Drawing.Point(448, 227)
        Me.Text6041.MaxLength = 0
        Me.Text6041.Multiline = True
        Me.Text6041.Name = "Text6041"
        Me.Text6041.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text6041.Size = New System.Drawing.Size(81, 16)
        Me.Text6041.TabIndex = 19
        Me.Text6041.Text = "------"
        Me.ToolTip1.SetToolTip(Me.Text6041, "Statusword")
        '
        'Text2VelAct
        '
        Me.Text2VelAct.AcceptsReturn = True
        Me.Text2VelAct.BackColor = System.Drawing.SystemColors.Window
        Me.Text2VelAct.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text2VelAct.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text2VelAct.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text2VelAct.Location = New System.Drawing.Point(680, 48)
        Me.Text2VelAct.MaxLength = 0
        Me.Text2VelAct.Multiline = True
        Me.Text2VelAct.Name = "Text2VelAct"
        Me.Text2VelAct.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text2VelAct.Size = New System.Drawing.Size(81, 16)
        Me.Text2VelAct.TabIndex = 14
        Me.Text2VelAct.Text = "0"
        Me.ToolTip1.SetToolTip(Me.Text2VelAct, "Display<==Idx5215/1.6777216")
        Me.Text2VelAct.Visible = False
        '
        'Label8glbNodeId
        '
        Me.Label8glbNodeId.BackColor = System.Drawing.SystemColors.Control
        Me.Label8glbNodeId.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8glbNodeId.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8glbNodeId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8glbNodeId.Location = New System.Drawing.Point(616, 177)
        Me.Label8glbNodeId.Name = "Label8glbNodeId"
        Me.Label8glbNodeId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8glbNodeId.Size = New System.Drawing.Size(89, 17)
        Me.Label8glbNodeId.TabIndex = 137
        Me.Label8glbNodeId.Text = "for NodeId ??"
        Me.Label8glbNodeId.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.Label8glbNodeId, "Type new value in LSS box, then cycle background for new NodeId")
        '
        '_LabelIdx_0
        '
        Me._LabelIdx_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_0.Location = New System.Drawing.Point(448, 37)
        Me._LabelIdx_0.Name = "_LabelIdx_0"
        Me._LabelIdx_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_0.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_0.TabIndex = 122
        Me._LabelIdx_0.Tag = "S4"
        Me._LabelIdx_0.Text = "Idx60FFh.0"
        Me.ToolTip1.SetToolTip(Me._LabelIdx_0, "Target Velocity")
        '
        '_LabelIdx_10
        '
        Me._LabelIdx_10.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_10.Location = New System.Drawing.Point(448, 16)
        Me._LabelIdx_10.Name = "_LabelIdx_10"
        Me._LabelIdx_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_10.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_10.TabIndex = 121
        Me._LabelIdx_10.Tag = "S4"
        Me._LabelIdx_10.Text = "Idx607Ah.0"
        Me.ToolTip1.SetToolTip(Me._LabelIdx_10, "Target Position")
        '
        '_LabelIdx_9
        '
        Me._LabelIdx_9.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_9.Location = New System.Drawing.Point(96, 232)
        Me._LabelIdx_9.Name = "_LabelIdx_9"
        Me._LabelIdx_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_9.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_9.TabIndex = 118
        Me._LabelIdx_9.Tag = "U2"
        Me._LabelIdx_9.Text = "Idx5300h.0"
        Me.ToolTip1.SetToolTip(Me._LabelIdx_9, "Upgrade Index")
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.SystemColors.Control
        Me.Label25.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label25.Location = New System.Drawing.Point(264, 216)
        Me.Label25.Name = "Label25"
        Me.Label25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label25.Size = New System.Drawing.Size(57, 17)
        Me.Label25.TabIndex = 32
        Me.Label25.Text = "Idx5246h="
        Me.ToolTip1.SetToolTip(Me.Label25, "ucState3000")
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.SystemColors.Control
        Me.Label20.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(376, 227)
        Me.Label20.Name = "Label20"
        Me.Label20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label20.Size = New System.Drawing.Size(73, 17)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "Idx6041h.0 ="
        Me.ToolTip1.SetToolTip(Me.Label20, "Statusword")
        '
        'cmdDetermineBaudAndNodeId
        '
        Me.cmdDetermineBaudAndNodeId.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdDetermineBaudAndNodeId.Location = New System.Drawing.Point(168, 63)
        Me.cmdDetermineBaudAndNodeId.Name = "cmdDetermineBaudAndNodeId"
        Me.cmdDetermineBaudAndNodeId.Size = New System.Drawing.Size(81, 35)
        Me.cmdDetermineBaudAndNodeId.TabIndex = 142
        Me.cmdDetermineBaudAndNodeId.Text = "Detect Baud and NodeID"
        Me.ToolTip1.SetToolTip(Me.cmdDetermineBaudAndNodeId, "Phytec Dongle will be cycled for each baud rate for a BootUp message")
        Me.cmdDetermineBaudAndNodeId.UseVisualStyleBackColor = True
        '
        'CmdNVM
        '
        Me.CmdNVM.BackColor = System.Drawing.SystemColors.Control
        Me.CmdNVM.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdNVM.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdNVM.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdNVM.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdNVM.Location = New System.Drawing.Point(168, 200)
        Me.CmdNVM.Name = "CmdNVM"
        Me.CmdNVM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdNVM.Size = New System.Drawing.Size(81, 22)
        Me.CmdNVM.TabIndex = 141
        Me.CmdNVM.Text = "NVM"
        Me.CmdNVM.UseVisualStyleBackColor = False
        Me.CmdNVM.Visible = False
        '
        'Cmd1HelpResetAndNMT
        '
        Me.Cmd1HelpResetAndNMT.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1HelpResetAndNMT.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1HelpResetAndNMT.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1HelpResetAndNMT.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1HelpResetAndNMT.Location = New System.Drawing.Point(825, 112)
        Me.Cmd1HelpResetAndNMT.Name = "Cmd1HelpResetAndNMT"
        Me.Cmd1HelpResetAndNMT.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1HelpResetAndNMT.Size = New System.Drawing.Size(17, 145)
        Me.Cmd1HelpResetAndNMT.TabIndex = 140
        Me.Cmd1HelpResetAndNMT.Text = "?"
        Me.Cmd1HelpResetAndNMT.UseVisualStyleBackColor = False
        '
        'CmdDisplayTestWindow
        '
        Me.CmdDisplayTestWindow.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDisplayTestWindow.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDisplayTestWindow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdDisplayTestWindow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDisplayTestWindow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDisplayTestWindow.Location = New System.Drawing.Point(168, 168)
        Me.CmdDisplayTestWindow.Name = "CmdDisplayTestWindow"
        Me.CmdDisplayTestWindow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDisplayTestWindow.Size = New System.Drawing.Size(81, 30)
        Me.CmdDisplayTestWindow.TabIndex = 135
        Me.CmdDisplayTestWindow.Text = "Display Test Window"
        Me.CmdDisplayTestWindow.UseVisualStyleBackColor = False
        Me.CmdDisplayTestWindow.Visible = False
        '
        'CmdFactorGroup
        '
        Me.CmdFactorGroup.BackColor = System.Drawing.SystemColors.Control
        Me.CmdFactorGroup.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdFactorGroup.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdFactorGroup.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdFactorGroup.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdFactorGroup.Location = New System.Drawing.Point(8, 176)
        Me.CmdFactorGroup.Name = "CmdFactorGroup"
        Me.CmdFactorGroup.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdFactorGroup.Size = New System.Drawing.Size(153, 22)
        Me.CmdFactorGroup.TabIndex = 128
        Me.CmdFactorGroup.Text = "Factor Group (Ch9)"
        Me.CmdFactorGroup.UseVisualStyleBackColor = False
        '
        'CmdCaptInTripOut
        '
        Me.CmdCaptInTripOut.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCaptInTripOut.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCaptInTripOut.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdCaptInTripOut.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdCaptInTripOut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCaptInTripOut.Location = New System.Drawing.Point(8, 72)
        Me.CmdCaptInTripOut.Name = "CmdCaptInTripOut"
        Me.CmdCaptInTripOut.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCaptInTripOut.Size = New System.Drawing.Size(153, 46)
        Me.CmdCaptInTripOut.TabIndex = 127
        Me.CmdCaptInTripOut.Text = "Encoder, AutoSync, Bridge, Step, Dir, CaptureIn, TripOut, AnalogIn, Temperature, " & _
        "Misc"
        Me.CmdCaptInTripOut.UseVisualStyleBackColor = False
        '
        'Cmd6041BitLatchClear
        '
        Me.Cmd6041BitLatchClear.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd6041BitLatchClear.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd6041BitLatchClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd6041BitLatchClear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd6041BitLatchClear.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd6041BitLatchClear.Location = New System.Drawing.Point(512, 367)
        Me.Cmd6041BitLatchClear.Name = "Cmd6041BitLatchClear"
        Me.Cmd6041BitLatchClear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd6041BitLatchClear.Size = New System.Drawing.Size(129, 19)
        Me.Cmd6041BitLatchClear.TabIndex = 102
        Me.Cmd6041BitLatchClear.Text = "Clear All Check Latches"
        Me.Cmd6041BitLatchClear.UseVisualStyleBackColor = False
        '
        '_Text6041Bit_9
        '
        Me._Text6041Bit_9.AcceptsReturn = True
        Me._Text6041Bit_9.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_9.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_9.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_9, CType(9, Short))
        Me._Text6041Bit_9.Location = New System.Drawing.Point(616, 346)
        Me._Text6041Bit_9.MaxLength = 0
        Me._Text6041Bit_9.Name = "_Text6041Bit_9"
        Me._Text6041Bit_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_9.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_9.TabIndex = 91
        Me._Text6041Bit_9.Text = "Bit15"
        '
        '_Text6041Bit_8
        '
        Me._Text6041Bit_8.AcceptsReturn = True
        Me._Text6041Bit_8.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_8.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_8.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_8, CType(8, Short))
        Me._Text6041Bit_8.Location = New System.Drawing.Point(616, 330)
        Me._Text6041Bit_8.MaxLength = 0
        Me._Text6041Bit_8.Name = "_Text6041Bit_8"
        Me._Text6041Bit_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_8.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_8.TabIndex = 90
        Me._Text6041Bit_8.Text = "Bit14"
        '
        '_Text6041Bit_7
        '
        Me._Text6041Bit_7.AcceptsReturn = True
        Me._Text6041Bit_7.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_7.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_7, CType(7, Short))
        Me._Text6041Bit_7.Location = New System.Drawing.Point(616, 314)
        Me._Text6041Bit_7.MaxLength = 0
        Me._Text6041Bit_7.Name = "_Text6041Bit_7"
        Me._Text6041Bit_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_7.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_7.TabIndex = 89
        Me._Text6041Bit_7.Text = "Bit13"
        '
        '_Text6041Bit_6
        '
        Me._Text6041Bit_6.AcceptsReturn = True
        Me._Text6041Bit_6.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_6.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_6, CType(6, Short))
        Me._Text6041Bit_6.Location = New System.Drawing.Point(616, 298)
        Me._Text6041Bit_6.MaxLength = 0
        Me._Text6041Bit_6.Name = "_Text6041Bit_6"
        Me._Text6041Bit_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_6.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_6.TabIndex = 88
        Me._Text6041Bit_6.Text = "Bit12"
        '
        '_Text6041Bit_5
        '
        Me._Text6041Bit_5.AcceptsReturn = True
        Me._Text6041Bit_5.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_5.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_5, CType(5, Short))
        Me._Text6041Bit_5.Location = New System.Drawing.Point(616, 282)
        Me._Text6041Bit_5.MaxLength = 0
        Me._Text6041Bit_5.Name = "_Text6041Bit_5"
        Me._Text6041Bit_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_5.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_5.TabIndex = 87
        Me._Text6041Bit_5.Text = "Bit11"
        '
        '_Text402State_1
        '
        Me._Text402State_1.AcceptsReturn = True
        Me._Text402State_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text402State_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text402State_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text402State_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text402State.SetIndex(Me._Text402State_1, CType(1, Short))
        Me._Text402State_1.Location = New System.Drawing.Point(456, 264)
        Me._Text402State_1.MaxLength = 0
        Me._Text402State_1.Multiline = True
        Me._Text402State_1.Name = "_Text402State_1"
        Me._Text402State_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text402State_1.Size = New System.Drawing.Size(249, 16)
        Me._Text402State_1.TabIndex = 86
        Me._Text402State_1.Text = "-----"
        '
        '_TextOfIndex_1
        '
        Me._TextOfIndex_1.AcceptsReturn = True
        Me._TextOfIndex_1.BackColor = System.Drawing.SystemColors.Window
        Me._TextOfIndex_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._TextOfIndex_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._TextOfIndex_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._TextOfIndex_1.Location = New System.Drawing.Point(680, 16)
        Me._TextOfIndex_1.MaxLength = 0
        Me._TextOfIndex_1.Multiline = True
        Me._TextOfIndex_1.Name = "_TextOfIndex_1"
        Me._TextOfIndex_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._TextOfIndex_1.Size = New System.Drawing.Size(81, 16)
        Me._TextOfIndex_1.TabIndex = 82
        Me._TextOfIndex_1.Tag = "ROR"
        Me._TextOfIndex_1.Text = "0"
        '
        '_Text6041Bit_4
        '
        Me._Text6041Bit_4.AcceptsReturn = True
        Me._Text6041Bit_4.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_4.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_4, CType(4, Short))
        Me._Text6041Bit_4.Location = New System.Drawing.Point(392, 346)
        Me._Text6041Bit_4.MaxLength = 0
        Me._Text6041Bit_4.Name = "_Text6041Bit_4"
        Me._Text6041Bit_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_4.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_4.TabIndex = 81
        Me._Text6041Bit_4.Text = "Bit10"
        '
        '_Text6041Bit_3
        '
        Me._Text6041Bit_3.AcceptsReturn = True
        Me._Text6041Bit_3.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_3.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_3, CType(3, Short))
        Me._Text6041Bit_3.Location = New System.Drawing.Point(392, 330)
        Me._Text6041Bit_3.MaxLength = 0
        Me._Text6041Bit_3.Name = "_Text6041Bit_3"
        Me._Text6041Bit_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_3.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_3.TabIndex = 80
        Me._Text6041Bit_3.Text = "Bit9"
        '
        '_Text6041Bit_2
        '
        Me._Text6041Bit_2.AcceptsReturn = True
        Me._Text6041Bit_2.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_2, CType(2, Short))
        Me._Text6041Bit_2.Location = New System.Drawing.Point(392, 314)
        Me._Text6041Bit_2.MaxLength = 0
        Me._Text6041Bit_2.Name = "_Text6041Bit_2"
        Me._Text6041Bit_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_2.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_2.TabIndex = 79
        Me._Text6041Bit_2.Text = "Bit7"
        '
        '_Text6041Bit_1
        '
        Me._Text6041Bit_1.AcceptsReturn = True
        Me._Text6041Bit_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_1, CType(1, Short))
        Me._Text6041Bit_1.Location = New System.Drawing.Point(392, 298)
        Me._Text6041Bit_1.MaxLength = 0
        Me._Text6041Bit_1.Name = "_Text6041Bit_1"
        Me._Text6041Bit_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_1.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_1.TabIndex = 78
        Me._Text6041Bit_1.Text = "Bit5"
        '
        '_Text6041Bit_0
        '
        Me._Text6041Bit_0.AcceptsReturn = True
        Me._Text6041Bit_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text6041Bit_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text6041Bit_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text6041Bit_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text6041Bit.SetIndex(Me._Text6041Bit_0, CType(0, Short))
        Me._Text6041Bit_0.Location = New System.Drawing.Point(392, 282)
        Me._Text6041Bit_0.MaxLength = 0
        Me._Text6041Bit_0.Name = "_Text6041Bit_0"
        Me._Text6041Bit_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text6041Bit_0.Size = New System.Drawing.Size(193, 20)
        Me._Text6041Bit_0.TabIndex = 77
        Me._Text6041Bit_0.Text = "Bit4"
        '
        'CmdPosVelCntrl
        '
        Me.CmdPosVelCntrl.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPosVelCntrl.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPosVelCntrl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdPosVelCntrl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdPosVelCntrl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPosVelCntrl.Location = New System.Drawing.Point(8, 144)
        Me.CmdPosVelCntrl.Name = "CmdPosVelCntrl"
        Me.CmdPosVelCntrl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPosVelCntrl.Size = New System.Drawing.Size(153, 30)
        Me.CmdPosVelCntrl.TabIndex = 76
        Me.CmdPosVelCntrl.Text = "Position, Velocity && Homing Status (Ch8, 12, 14, && 11)"
        Me.CmdPosVelCntrl.UseVisualStyleBackColor = False
        '
        'CmdClearScreen1MsgBds
        '
        Me.CmdClearScreen1MsgBds.BackColor = System.Drawing.SystemColors.Control
        Me.CmdClearScreen1MsgBds.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdClearScreen1MsgBds.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdClearScreen1MsgBds.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdClearScreen1MsgBds.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdClearScreen1MsgBds.Location = New System.Drawing.Point(264, 319)
        Me.CmdClearScreen1MsgBds.Name = "CmdClearScreen1MsgBds"
        Me.CmdClearScreen1MsgBds.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdClearScreen1MsgBds.Size = New System.Drawing.Size(97, 17)
        Me.CmdClearScreen1MsgBds.TabIndex = 73
        Me.CmdClearScreen1MsgBds.Text = "Clear Screens"
        Me.CmdClearScreen1MsgBds.UseVisualStyleBackColor = False
        '
        'CmdDeviceCntrl
        '
        Me.CmdDeviceCntrl.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDeviceCntrl.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDeviceCntrl.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CmdDeviceCntrl.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmdDeviceCntrl.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDeviceCntrl.Location = New System.Drawing.Point(8, 120)
        Me.CmdDeviceCntrl.Name = "CmdDeviceCntrl"
        Me.CmdDeviceCntrl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDeviceCntrl.Size = New System.Drawing.Size(153, 22)
        Me.CmdDeviceCntrl.TabIndex = 72
        Me.CmdDeviceCntrl.Text = "Device Control (Ch8)"
        Me.CmdDeviceCntrl.UseVisualStyleBackColor = False
        '
        'Cmd1DisplayPDOs
        '
        Me.Cmd1DisplayPDOs.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1DisplayPDOs.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1DisplayPDOs.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1DisplayPDOs.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1DisplayPDOs.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1DisplayPDOs.Location = New System.Drawing.Point(168, 136)
        Me.Cmd1DisplayPDOs.Name = "Cmd1DisplayPDOs"
        Me.Cmd1DisplayPDOs.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1DisplayPDOs.Size = New System.Drawing.Size(81, 30)
        Me.Cmd1DisplayPDOs.TabIndex = 69
        Me.Cmd1DisplayPDOs.Text = "Display PDO Window"
        Me.Cmd1DisplayPDOs.UseVisualStyleBackColor = False
        '
        '_Text1SDOQueSize_1
        '
        Me._Text1SDOQueSize_1.AcceptsReturn = True
        Me._Text1SDOQueSize_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text1SDOQueSize_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1SDOQueSize_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1SDOQueSize_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1SDOQueSize_1.Location = New System.Drawing.Point(312, 160)
        Me._Text1SDOQueSize_1.MaxLength = 0
        Me._Text1SDOQueSize_1.Multiline = True
        Me._Text1SDOQueSize_1.Name = "_Text1SDOQueSize_1"
        Me._Text1SDOQueSize_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1SDOQueSize_1.Size = New System.Drawing.Size(49, 16)
        Me._Text1SDOQueSize_1.TabIndex = 67
        '
        '_Text1MiscQueSize_1
        '
        Me._Text1MiscQueSize_1.AcceptsReturn = True
        Me._Text1MiscQueSize_1.BackColor = System.Drawing.SystemColors.Window
        Me._Text1MiscQueSize_1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1MiscQueSize_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1MiscQueSize_1.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1MiscQueSize_1.Location = New System.Drawing.Point(312, 176)
        Me._Text1MiscQueSize_1.MaxLength = 0
        Me._Text1MiscQueSize_1.Multiline = True
        Me._Text1MiscQueSize_1.Name = "_Text1MiscQueSize_1"
        Me._Text1MiscQueSize_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1MiscQueSize_1.Size = New System.Drawing.Size(49, 16)
        Me._Text1MiscQueSize_1.TabIndex = 66
        '
        '_Text1MiscQueSize_0
        '
        Me._Text1MiscQueSize_0.AcceptsReturn = True
        Me._Text1MiscQueSize_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text1MiscQueSize_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1MiscQueSize_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1MiscQueSize_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1MiscQueSize_0.Location = New System.Drawing.Point(264, 176)
        Me._Text1MiscQueSize_0.MaxLength = 0
        Me._Text1MiscQueSize_0.Multiline = True
        Me._Text1MiscQueSize_0.Name = "_Text1MiscQueSize_0"
        Me._Text1MiscQueSize_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1MiscQueSize_0.Size = New System.Drawing.Size(49, 16)
        Me._Text1MiscQueSize_0.TabIndex = 60
        '
        '_Text1SDOQueSize_0
        '
        Me._Text1SDOQueSize_0.AcceptsReturn = True
        Me._Text1SDOQueSize_0.BackColor = System.Drawing.SystemColors.Window
        Me._Text1SDOQueSize_0.Cursor = System.Windows.Forms.Cursors.IBeam
        Me._Text1SDOQueSize_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Text1SDOQueSize_0.ForeColor = System.Drawing.SystemColors.WindowText
        Me._Text1SDOQueSize_0.Location = New System.Drawing.Point(264, 160)
        Me._Text1SDOQueSize_0.MaxLength = 0
        Me._Text1SDOQueSize_0.Multiline = True
        Me._Text1SDOQueSize_0.Name = "_Text1SDOQueSize_0"
        Me._Text1SDOQueSize_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Text1SDOQueSize_0.Size = New System.Drawing.Size(49, 16)
        Me._Text1SDOQueSize_0.TabIndex = 59
        '
        'Text1Overtime
        '
        Me.Text1Overtime.AcceptsReturn = True
        Me.Text1Overtime.BackColor = System.Drawing.SystemColors.Window
        Me.Text1Overtime.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1Overtime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1Overtime.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1Overtime.Location = New System.Drawing.Point(144, 304)
        Me.Text1Overtime.MaxLength = 0
        Me.Text1Overtime.Name = "Text1Overtime"
        Me.Text1Overtime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1Overtime.Size = New System.Drawing.Size(57, 20)
        Me.Text1Overtime.TabIndex = 54
        Me.Text1Overtime.Text = "311"
        '
        'Cmd1Exercise
        '
        Me.Cmd1Exercise.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1Exercise.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1Exercise.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1Exercise.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1Exercise.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1Exercise.Location = New System.Drawing.Point(600, 72)
        Me.Cmd1Exercise.Name = "Cmd1Exercise"
        Me.Cmd1Exercise.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1Exercise.Size = New System.Drawing.Size(121, 17)
        Me.Cmd1Exercise.TabIndex = 43
        Me.Cmd1Exercise.Text = "Exercise Unit Is Off"
        Me.Cmd1Exercise.UseVisualStyleBackColor = False
        '
        'ListBox1_BaudSelect
        '
        Me.ListBox1_BaudSelect.BackColor = System.Drawing.SystemColors.Window
        Me.ListBox1_BaudSelect.Cursor = System.Windows.Forms.Cursors.Default
        Me.ListBox1_BaudSelect.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1_BaudSelect.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ListBox1_BaudSelect.ItemHeight = 14
        Me.ListBox1_BaudSelect.Items.AddRange(New Object() {"0 = 1 Mbits", "1 = 800 kbits", "2 = 500 kbits", "3 = 250 kbits", "4 = 125 kbits", "5 = 100 kbits", "6 = 50 kbits", "7 = 20 kbits", "8 = 10 kbits", "9 = 5 kbits"})
        Me.ListBox1_BaudSelect.Location = New System.Drawing.Point(264, 120)
        Me.ListBox1_BaudSelect.Name = "ListBox1_BaudSelect"
        Me.ListBox1_BaudSelect.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ListBox1_BaudSelect.Size = New System.Drawing.Size(89, 18)
        Me.ListBox1_BaudSelect.TabIndex = 50
        '
        'Text1_NodeId
        '
        Me.Text1_NodeId.AcceptsReturn = True
        Me.Text1_NodeId.BackColor = System.Drawing.SystemColors.Window
        Me.Text1_NodeId.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1_NodeId.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1_NodeId.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1_NodeId.Location = New System.Drawing.Point(280, 104)
        Me.Text1_NodeId.MaxLength = 0
        Me.Text1_NodeId.Name = "Text1_NodeId"
        Me.Text1_NodeId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1_NodeId.Size = New System.Drawing.Size(49, 20)
        Me.Text1_NodeId.TabIndex = 49
        Me.Text1_NodeId.Text = "41"
        '
        'Cmd1SetNodeId
        '
        Me.Cmd1SetNodeId.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1SetNodeId.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1SetNodeId.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1SetNodeId.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1SetNodeId.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1SetNodeId.Location = New System.Drawing.Point(264, 87)
        Me.Cmd1SetNodeId.Name = "Cmd1SetNodeId"
        Me.Cmd1SetNodeId.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1SetNodeId.Size = New System.Drawing.Size(89, 17)
        Me.Cmd1SetNodeId.TabIndex = 52
        Me.Cmd1SetNodeId.Text = "Set Node Id To"
        Me.Cmd1SetNodeId.UseVisualStyleBackColor = False
        '
        'Text1Idx1010h1Status
        '
        Me.Text1Idx1010h1Status.AcceptsReturn = True
        Me.Text1Idx1010h1Status.BackColor = System.Drawing.SystemColors.Window
        Me.Text1Idx1010h1Status.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.Text1Idx1010h1Status.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text1Idx1010h1Status.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Text1Idx1010h1Status.Location = New System.Drawing.Point(736, 128)
        Me.Text1Idx1010h1Status.MaxLength = 0
        Me.Text1Idx1010h1Status.Name = "Text1Idx1010h1Status"
        Me.Text1Idx1010h1Status.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text1Idx1010h1Status.Size = New System.Drawing.Size(89, 20)
        Me.Text1Idx1010h1Status.TabIndex = 48
        '
        'Cmd1DisplayIOwindow
        '
        Me.Cmd1DisplayIOwindow.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1DisplayIOwindow.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1DisplayIOwindow.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1DisplayIOwindow.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1DisplayIOwindow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1DisplayIOwindow.Location = New System.Drawing.Point(8, 200)
        Me.Cmd1DisplayIOwindow.Name = "Cmd1DisplayIOwindow"
        Me.Cmd1DisplayIOwindow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1DisplayIOwindow.Size = New System.Drawing.Size(153, 30)
        Me.Cmd1DisplayIOwindow.TabIndex = 46
        Me.Cmd1DisplayIOwindow.Text = "Homing (Ch11), External IO (Ch20),  Bridge && Brake"
        Me.Cmd1DisplayIOwindow.UseVisualStyleBackColor = False
        '
        'Cmd1UpgradeMode
        '
        Me.Cmd1UpgradeMode.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1UpgradeMode.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1UpgradeMode.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1UpgradeMode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1UpgradeMode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1UpgradeMode.Location = New System.Drawing.Point(8, 232)
        Me.Cmd1UpgradeMode.Name = "Cmd1UpgradeMode"
        Me.Cmd1UpgradeMode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1UpgradeMode.Size = New System.Drawing.Size(81, 22)
        Me.Cmd1UpgradeMode.TabIndex = 45
        Me.Cmd1UpgradeMode.Text = "Upgrade"
        Me.Cmd1UpgradeMode.UseVisualStyleBackColor = False
        '
        'CAN_CloseKey
        '
        Me.CAN_CloseKey.BackColor = System.Drawing.SystemColors.Control
        Me.CAN_CloseKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.CAN_CloseKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CAN_CloseKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CAN_CloseKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CAN_CloseKey.Location = New System.Drawing.Point(168, 40)
        Me.CAN_CloseKey.Name = "CAN_CloseKey"
        Me.CAN_CloseKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CAN_CloseKey.Size = New System.Drawing.Size(73, 14)
        Me.CAN_CloseKey.TabIndex = 37
        Me.CAN_CloseKey.Text = "CAN_Close"
        Me.CAN_CloseKey.UseVisualStyleBackColor = False
        '
        'CAN_StatusKey
        '
        Me.CAN_StatusKey.BackColor = System.Drawing.SystemColors.Control
        Me.CAN_StatusKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.CAN_StatusKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CAN_StatusKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CAN_StatusKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CAN_StatusKey.Location = New System.Drawing.Point(168, 24)
        Me.CAN_StatusKey.Name = "CAN_StatusKey"
        Me.CAN_StatusKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CAN_StatusKey.Size = New System.Drawing.Size(73, 14)
        Me.CAN_StatusKey.TabIndex = 35
        Me.CAN_StatusKey.Text = "CAN_Status"
        Me.CAN_StatusKey.UseVisualStyleBackColor = False
        '
        'List2MotorState
        '
        Me.List2MotorState.BackColor = System.Drawing.SystemColors.Window
        Me.List2MotorState.Cursor = System.Windows.Forms.Cursors.Default
        Me.List2MotorState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List2MotorState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List2MotorState.ItemHeight = 14
        Me.List2MotorState.Location = New System.Drawing.Point(184, 232)
        Me.List2MotorState.Name = "List2MotorState"
        Me.List2MotorState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List2MotorState.Size = New System.Drawing.Size(177, 60)
        Me.List2MotorState.TabIndex = 33
        '
        'cmdHalt
        '
        Me.cmdHalt.BackColor = System.Drawing.SystemColors.Control
        Me.cmdHalt.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdHalt.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdHalt.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHalt.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdHalt.Location = New System.Drawing.Point(360, 40)
        Me.cmdHalt.Name = "cmdHalt"
        Me.cmdHalt.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdHalt.Size = New System.Drawing.Size(81, 14)
        Me.cmdHalt.TabIndex = 41
        Me.cmdHalt.Text = "Motion"
        Me.cmdHalt.UseVisualStyleBackColor = False
        '
        'Cmd1DisplayForm2
        '
        Me.Cmd1DisplayForm2.BackColor = System.Drawing.SystemColors.Control
        Me.Cmd1DisplayForm2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Cmd1DisplayForm2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Cmd1DisplayForm2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cmd1DisplayForm2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Cmd1DisplayForm2.Location = New System.Drawing.Point(8, 8)
        Me.Cmd1DisplayForm2.Name = "Cmd1DisplayForm2"
        Me.Cmd1DisplayForm2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Cmd1DisplayForm2.Size = New System.Drawing.Size(137, 14)
        Me.Cmd1DisplayForm2.TabIndex = 24
        Me.Cmd1DisplayForm2.Text = "Display Graph"
        Me.Cmd1DisplayForm2.UseVisualStyleBackColor = False
        '
        'cmdOperToggle
        '
        Me.cmdOperToggle.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOperToggle.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOperToggle.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdOperToggle.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOperToggle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOperToggle.Location = New System.Drawing.Point(536, 229)
        Me.cmdOperToggle.Name = "cmdOperToggle"
        Me.cmdOperToggle.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOperToggle.Size = New System.Drawing.Size(105, 19)
        Me.cmdOperToggle.TabIndex = 10
        Me.cmdOperToggle.Text = "Operation_Toggle"
        Me.cmdOperToggle.UseVisualStyleBackColor = False
        '
        'cmdImed
        '
        Me.cmdImed.BackColor = System.Drawing.SystemColors.Control
        Me.cmdImed.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdImed.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdImed.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImed.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdImed.Location = New System.Drawing.Point(360, 24)
        Me.cmdImed.Name = "cmdImed"
        Me.cmdImed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdImed.Size = New System.Drawing.Size(81, 14)
        Me.cmdImed.TabIndex = 40
        Me.cmdImed.Text = "Finish First"
        Me.cmdImed.UseVisualStyleBackColor = False
        '
        'cmdRelAbsN
        '
        Me.cmdRelAbsN.BackColor = System.Drawing.SystemColors.Control
        Me.cmdRelAbsN.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdRelAbsN.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cmdRelAbsN.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRelAbsN.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdRelAbsN.Location = New System.Drawing.Point(360, 8)
        Me.cmdRelAbsN.Name = "cmdRelAbsN"
        Me.cmdRelAbsN.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdRelAbsN.Size = New System.Drawing.Size(81, 14)
        Me.cmdRelAbsN.TabIndex = 38
        Me.cmdRelAbsN.Text = "Absolute"
        Me.cmdRelAbsN.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'List1
        '
        Me.List1.BackColor = System.Drawing.SystemColors.Window
        Me.List1.Cursor = System.Windows.Forms.Cursors.Cross
        Me.List1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.List1.ItemHeight = 14
        Me.List1.Location = New System.Drawing.Point(8, 336)
        Me.List1.Name = "List1"
        Me.List1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.List1.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.List1.Size = New System.Drawing.Size(353, 74)
        Me.List1.TabIndex = 13
        '
        'CAN_InitKey
        '
        Me.CAN_InitKey.BackColor = System.Drawing.SystemColors.Control
        Me.CAN_InitKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.CAN_InitKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CAN_InitKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CAN_InitKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CAN_InitKey.Location = New System.Drawing.Point(168, 8)
        Me.CAN_InitKey.Name = "CAN_InitKey"
        Me.CAN_InitKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CAN_InitKey.Size = New System.Drawing.Size(73, 14)
        Me.CAN_InitKey.TabIndex = 0
        Me.CAN_InitKey.Text = "CAN_Init"
        Me.CAN_InitKey.UseVisualStyleBackColor = False
        '
        'CAN_VersionInfoKey
        '
        Me.CAN_VersionInfoKey.BackColor = System.Drawing.SystemColors.Control
        Me.CAN_VersionInfoKey.Cursor = System.Windows.Forms.Cursors.Default
        Me.CAN_VersionInfoKey.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CAN_VersionInfoKey.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CAN_VersionInfoKey.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CAN_VersionInfoKey.Location = New System.Drawing.Point(8, 320)
        Me.CAN_VersionInfoKey.Name = "CAN_VersionInfoKey"
        Me.CAN_VersionInfoKey.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CAN_VersionInfoKey.Size = New System.Drawing.Size(113, 14)
        Me.CAN_VersionInfoKey.TabIndex = 12
        Me.CAN_VersionInfoKey.Text = "CAN_VersionInfo"
        Me.CAN_VersionInfoKey.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(728, 88)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(121, 177)
        Me.Label10.TabIndex = 139
        Me.Label10.Text = "DS301, NMT"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(208, 312)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(33, 17)
        Me.Label8.TabIndex = 138
        Me.Label8.Text = "mS"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.SystemColors.Control
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label13.Location = New System.Drawing.Point(336, 104)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label13.Size = New System.Drawing.Size(17, 25)
        Me.Label13.TabIndex = 134
        Me.Label13.Text = "h"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(256, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(105, 89)
        Me.Label7.TabIndex = 133
        Me.Label7.Text = "Layer Setting Services"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_LabelOfIdx_12
        '
        Me._LabelOfIdx_12.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_12.Location = New System.Drawing.Point(536, 136)
        Me._LabelOfIdx_12.Name = "_LabelOfIdx_12"
        Me._LabelOfIdx_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_12.Size = New System.Drawing.Size(74, 17)
        Me._LabelOfIdx_12.TabIndex = 132
        Me._LabelOfIdx_12.Text = "d QuickDecl"
        '
        '_LabelIdx_12
        '
        Me._LabelIdx_12.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_12.Location = New System.Drawing.Point(384, 136)
        Me._LabelIdx_12.Name = "_LabelIdx_12"
        Me._LabelIdx_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_12.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_12.TabIndex = 131
        Me._LabelIdx_12.Tag = "U4"
        Me._LabelIdx_12.Text = "Idx6085h.0"
        '
        '_LabelOfIdx_11
        '
        Me._LabelOfIdx_11.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_11.Location = New System.Drawing.Point(536, 120)
        Me._LabelOfIdx_11.Name = "_LabelOfIdx_11"
        Me._LabelOfIdx_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_11.Size = New System.Drawing.Size(57, 17)
        Me._LabelOfIdx_11.TabIndex = 130
        Me._LabelOfIdx_11.Text = "d Decl"
        '
        '_LabelIdx_11
        '
        Me._LabelIdx_11.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_11.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_11.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_11.Location = New System.Drawing.Point(384, 120)
        Me._LabelIdx_11.Name = "_LabelIdx_11"
        Me._LabelIdx_11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_11.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_11.TabIndex = 129
        Me._LabelIdx_11.Tag = "U4"
        Me._LabelIdx_11.Text = "Idx6084h.0"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(712, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(17, 17)
        Me.Label6.TabIndex = 126
        Me.Label6.Text = "d"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(624, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(17, 17)
        Me.Label1.TabIndex = 124
        Me.Label1.Text = " sec"
        '
        '_LabelOfIdx_0
        '
        Me._LabelOfIdx_0.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_0.Location = New System.Drawing.Point(600, 32)
        Me._LabelOfIdx_0.Name = "_LabelOfIdx_0"
        Me._LabelOfIdx_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_0.Size = New System.Drawing.Size(17, 17)
        Me._LabelOfIdx_0.TabIndex = 123
        Me._LabelOfIdx_0.Text = "d"
        '
        '_LabelOfIdx_10
        '
        Me._LabelOfIdx_10.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_10.Location = New System.Drawing.Point(600, 16)
        Me._LabelOfIdx_10.Name = "_LabelOfIdx_10"
        Me._LabelOfIdx_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_10.Size = New System.Drawing.Size(17, 17)
        Me._LabelOfIdx_10.TabIndex = 120
        Me._LabelOfIdx_10.Text = "d"
        '
        '_LabelOfIdx_9
        '
        Me._LabelOfIdx_9.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_9.Location = New System.Drawing.Point(160, 240)
        Me._LabelOfIdx_9.Name = "_LabelOfIdx_9"
        Me._LabelOfIdx_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_9.Size = New System.Drawing.Size(17, 17)
        Me._LabelOfIdx_9.TabIndex = 119
        Me._LabelOfIdx_9.Text = "d"
        '
        '_LabelIdx_8
        '
        Me._LabelIdx_8.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_8.Location = New System.Drawing.Point(376, 211)
        Me._LabelIdx_8.Name = "_LabelIdx_8"
        Me._LabelIdx_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_8.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_8.TabIndex = 116
        Me._LabelIdx_8.Tag = "U2"
        Me._LabelIdx_8.Text = "Idx6040h.0"
        '
        '_LabelOfIdx_8
        '
        Me._LabelOfIdx_8.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_8.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_8.Location = New System.Drawing.Point(507, 211)
        Me._LabelOfIdx_8.Name = "_LabelOfIdx_8"
        Me._LabelOfIdx_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_8.Size = New System.Drawing.Size(223, 17)
        Me._LabelOfIdx_8.TabIndex = 115
        Me._LabelOfIdx_8.Text = "h ,,,,,,,Halt; Fault,Rel,Imed,New; eo,~gs,ev,so"
        '
        '_LabelIdx_7
        '
        Me._LabelIdx_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_7.Location = New System.Drawing.Point(384, 176)
        Me._LabelIdx_7.Name = "_LabelIdx_7"
        Me._LabelIdx_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_7.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_7.TabIndex = 114
        Me._LabelIdx_7.Tag = "U1"
        Me._LabelIdx_7.Text = "Idx2205h.0"
        '
        '_LabelOfIdx_7
        '
        Me._LabelOfIdx_7.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_7.Location = New System.Drawing.Point(504, 176)
        Me._LabelOfIdx_7.Name = "_LabelOfIdx_7"
        Me._LabelOfIdx_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_7.Size = New System.Drawing.Size(89, 17)
        Me._LabelOfIdx_7.TabIndex = 113
        Me._LabelOfIdx_7.Text = "d %Hold Current"
        '
        '_LabelIdx_6
        '
        Me._LabelIdx_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_6.Location = New System.Drawing.Point(384, 160)
        Me._LabelIdx_6.Name = "_LabelIdx_6"
        Me._LabelIdx_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_6.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_6.TabIndex = 112
        Me._LabelIdx_6.Tag = "U1"
        Me._LabelIdx_6.Text = "Idx2204h.0"
        '
        '_LabelOfIdx_6
        '
        Me._LabelOfIdx_6.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_6.Location = New System.Drawing.Point(504, 160)
        Me._LabelOfIdx_6.Name = "_LabelOfIdx_6"
        Me._LabelOfIdx_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_6.Size = New System.Drawing.Size(98, 17)
        Me._LabelOfIdx_6.TabIndex = 111
        Me._LabelOfIdx_6.Text = "d %Run Current"
        '
        '_LabelIdx_5
        '
        Me._LabelIdx_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_5.Location = New System.Drawing.Point(384, 104)
        Me._LabelIdx_5.Name = "_LabelIdx_5"
        Me._LabelIdx_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_5.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_5.TabIndex = 110
        Me._LabelIdx_5.Tag = "U4"
        Me._LabelIdx_5.Text = "Idx6083h.0"
        '
        '_LabelOfIdx_5
        '
        Me._LabelOfIdx_5.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_5.Location = New System.Drawing.Point(536, 104)
        Me._LabelOfIdx_5.Name = "_LabelOfIdx_5"
        Me._LabelOfIdx_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_5.Size = New System.Drawing.Size(57, 17)
        Me._LabelOfIdx_5.TabIndex = 109
        Me._LabelOfIdx_5.Text = "d Accl"
        '
        '_LabelIdx_4
        '
        Me._LabelIdx_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_4.Location = New System.Drawing.Point(384, 88)
        Me._LabelIdx_4.Name = "_LabelIdx_4"
        Me._LabelIdx_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_4.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_4.TabIndex = 108
        Me._LabelIdx_4.Tag = "U4"
        Me._LabelIdx_4.Text = "Idx6082h.0"
        '
        '_LabelOfIdx_4
        '
        Me._LabelOfIdx_4.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_4.Location = New System.Drawing.Point(536, 88)
        Me._LabelOfIdx_4.Name = "_LabelOfIdx_4"
        Me._LabelOfIdx_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_4.Size = New System.Drawing.Size(33, 17)
        Me._LabelOfIdx_4.TabIndex = 107
        Me._LabelOfIdx_4.Text = "d Vi"
        '
        '_LabelOfIdx_3
        '
        Me._LabelOfIdx_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_3.Location = New System.Drawing.Point(536, 72)
        Me._LabelOfIdx_3.Name = "_LabelOfIdx_3"
        Me._LabelOfIdx_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_3.Size = New System.Drawing.Size(33, 17)
        Me._LabelOfIdx_3.TabIndex = 106
        Me._LabelOfIdx_3.Text = "d Vm"
        '
        '_LabelOfIdx_2
        '
        Me._LabelOfIdx_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_2.Location = New System.Drawing.Point(768, 32)
        Me._LabelOfIdx_2.Name = "_LabelOfIdx_2"
        Me._LabelOfIdx_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_2.Size = New System.Drawing.Size(57, 17)
        Me._LabelOfIdx_2.TabIndex = 105
        Me._LabelOfIdx_2.Text = "d Velocity"
        '
        '_LabelOfIdx_1
        '
        Me._LabelOfIdx_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelOfIdx_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelOfIdx_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelOfIdx_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelOfIdx_1.Location = New System.Drawing.Point(768, 16)
        Me._LabelOfIdx_1.Name = "_LabelOfIdx_1"
        Me._LabelOfIdx_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelOfIdx_1.Size = New System.Drawing.Size(57, 17)
        Me._LabelOfIdx_1.TabIndex = 104
        Me._LabelOfIdx_1.Text = "d Position"
        '
        '_LabelIdx_3
        '
        Me._LabelIdx_3.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_3.Location = New System.Drawing.Point(384, 72)
        Me._LabelIdx_3.Name = "_LabelIdx_3"
        Me._LabelIdx_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_3.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_3.TabIndex = 103
        Me._LabelIdx_3.Tag = "U4"
        Me._LabelIdx_3.Text = "Idx6081h.0"
        '
        '_LabelIdx_2
        '
        Me._LabelIdx_2.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_2.Location = New System.Drawing.Point(616, 32)
        Me._LabelIdx_2.Name = "_LabelIdx_2"
        Me._LabelIdx_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_2.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_2.TabIndex = 85
        Me._LabelIdx_2.Tag = "S4"
        Me._LabelIdx_2.Text = "Idx606Ch.0"
        '
        '_LabelIdx_1
        '
        Me._LabelIdx_1.BackColor = System.Drawing.SystemColors.Control
        Me._LabelIdx_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LabelIdx_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._LabelIdx_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._LabelIdx_1.Location = New System.Drawing.Point(616, 16)
        Me._LabelIdx_1.Name = "_LabelIdx_1"
        Me._LabelIdx_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._LabelIdx_1.Size = New System.Drawing.Size(65, 17)
        Me._LabelIdx_1.TabIndex = 83
        Me._LabelIdx_1.Tag = "S4"
        Me._LabelIdx_1.Text = "Idx6064h.0"
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.SystemColors.Control
        Me.Label35.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label35.Location = New System.Drawing.Point(616, 48)
        Me.Label35.Name = "Label35"
        Me.Label35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label35.Size = New System.Drawing.Size(65, 17)
        Me.Label35.TabIndex = 75
        Me.Label35.Text = "Idx5215h.0"
        Me.Label35.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Label9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(767, 403)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(89, 17)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = " Background Clock"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.SystemColors.Control
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(280, 144)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(73, 17)
        Me.Label34.TabIndex = 68
        Me.Label34.Text = "IN          OUT"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.SystemColors.Control
        Me.Label32.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label32.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label32.Location = New System.Drawing.Point(328, 104)
        Me.Label32.Name = "Label32"
        Me.Label32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label32.Size = New System.Drawing.Size(17, 17)
        Me.Label32.TabIndex = 57
        Me.Label32.Text = " h"
        '
        'Lbl1RxOverTime
        '
        Me.Lbl1RxOverTime.BackColor = System.Drawing.SystemColors.Control
        Me.Lbl1RxOverTime.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl1RxOverTime.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl1RxOverTime.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl1RxOverTime.Location = New System.Drawing.Point(120, 304)
        Me.Lbl1RxOverTime.Name = "Lbl1RxOverTime"
        Me.Lbl1RxOverTime.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Lbl1RxOverTime.Size = New System.Drawing.Size(49, 17)
        Me.Lbl1RxOverTime.TabIndex = 56
        Me.Lbl1RxOverTime.Text = "0"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.SystemColors.Control
        Me.Label33.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label33.Location = New System.Drawing.Point(8, 304)
        Me.Label33.Name = "Label33"
        Me.Label33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label33.Size = New System.Drawing.Size(105, 17)
        Me.Label33.TabIndex = 55
        Me.Label33.Text = "glbRxOvertime="
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.SystemColors.Control
        Me.Label31.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label31.Location = New System.Drawing.Point(264, 104)
        Me.Label31.Name = "Label31"
        Me.Label31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label31.Size = New System.Drawing.Size(25, 17)
        Me.Label31.TabIndex = 53
        Me.Label31.Text = "ID:"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.SystemColors.Control
        Me.Label30.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label30.Location = New System.Drawing.Point(312, 104)
        Me.Label30.Name = "Label30"
        Me.Label30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label30.Size = New System.Drawing.Size(17, 17)
        Me.Label30.TabIndex = 51
        Me.Label30.Text = "h"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(248, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(49, 17)
        Me.Label4.TabIndex = 36
        '
        'LabelCanStatus
        '
        Me.LabelCanStatus.BackColor = System.Drawing.SystemColors.Control
        Me.LabelCanStatus.Cursor = System.Windows.Forms.Cursors.Default
        Me.LabelCanStatus.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCanStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelCanStatus.Location = New System.Drawing.Point(248, 24)
        Me.LabelCanStatus.Name = "LabelCanStatus"
        Me.LabelCanStatus.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LabelCanStatus.Size = New System.Drawing.Size(233, 17)
        Me.LabelCanStatus.TabIndex = 34
        '
        'LblWrngIndx
        '
        Me.LblWrngIndx.BackColor = System.Drawing.SystemColors.Control
        Me.LblWrngIndx.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblWrngIndx.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblWrngIndx.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblWrngIndx.Location = New System.Drawing.Point(120, 272)
        Me.LblWrngIndx.Name = "LblWrngIndx"
        Me.LblWrngIndx.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblWrngIndx.Size = New System.Drawing.Size(57, 17)
        Me.LblWrngIndx.TabIndex = 30
        Me.LblWrngIndx.Text = "0"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.SystemColors.Control
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(8, 272)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label12.Size = New System.Drawing.Size(113, 17)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "glbWrongIndexReply="
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(8, 288)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(113, 17)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "glbNoReplyTimeouts="
        '
        'LblNoReply
        '
        Me.LblNoReply.BackColor = System.Drawing.SystemColors.Control
        Me.LblNoReply.Cursor = System.Windows.Forms.Cursors.Default
        Me.LblNoReply.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblNoReply.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LblNoReply.Location = New System.Drawing.Point(120, 288)
        Me.LblNoReply.Name = "LblNoReply"
        Me.LblNoReply.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LblNoReply.Size = New System.Drawing.Size(49, 17)
        Me.LblNoReply.TabIndex = 27
        Me.LblNoReply.Text = "0"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(248, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Closed"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.SystemColors.Control
        Me.Label22.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label22.Location = New System.Drawing.Point(376, 368)
        Me.Label22.Name = "Label22"
        Me.Label22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label22.Size = New System.Drawing.Size(65, 49)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "Modes of Operations 6061h.0="
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.SystemColors.Control
        Me.Label21.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label21.Location = New System.Drawing.Point(392, 248)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label21.Size = New System.Drawing.Size(57, 17)
        Me.Label21.TabIndex = 22
        Me.Label21.Text = "402 State ="
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.SystemColors.Control
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label19.Location = New System.Drawing.Point(696, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label19.Size = New System.Drawing.Size(41, 17)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Actual"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(512, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(98, 17)
        Me.Label18.TabIndex = 16
        Me.Label18.Text = "Desired Setpoint"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(768, 48)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label16.Size = New System.Drawing.Size(49, 17)
        Me.Label16.TabIndex = 15
        Me.Label16.Text = "Velocity"
        Me.Label16.Visible = False
        '
        'Form1
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(862, 421)
        Me.Controls.Add(Me.cmdDetermineBaudAndNodeId)
        Me.Controls.Add(Me.CmdNVM)
        Me.Controls.Add(Me.CheckMonitorSdo)
        Me.Controls.Add(Me.Cmd1HelpResetAndNMT)
        Me.Controls.Add(Me.Cmd1LoadWindow)
        Me.Controls.Add(Me.CmdDisplayTestWindow)
        Me.Controls.Add(Me._TextOfIndex_12)
        Me.Controls.Add(Me._TextOfIndex_11)
        Me.Controls.Add(Me.CmdFactorGroup)
        Me.Controls.Add(Me.CmdCaptInTripOut)
        Me.Controls.Add(Me.TextExerciseValue)
        Me.Controls.Add(Me._TextOfIndex_0)
        Me.Controls.Add(Me._TextOfIndex_10)
        Me.Controls.Add(Me._TextOfIndex_9)
        Me.Controls.Add(Me._TextOfIndex_8)
        Me.Controls.Add(Me._TextOfIndex_7)
        Me.Controls.Add(Me._TextOfIndex_6)
        Me.Controls.Add(Me._TextOfIndex_5)
        Me.Controls.Add(Me._TextOfIndex_4)
        Me.Controls.Add(Me._TextOfIndex_3)
        Me.Controls.Add(Me.Cmd6041BitLatchClear)
        Me.Controls.Add(Me._Check6041BitLatch_9)
        Me.Controls.Add(Me._Check6041BitLatch_8)
        Me.Controls.Add(Me._Check6041BitLatch_7)
        Me.Controls.Add(Me._Check6041BitLatch_6)
        Me.Controls.Add(Me._Check6041BitLatch_5)
        Me.Controls.Add(Me._Check6041BitLatch_4)
        Me.Controls.Add(Me._Check6041BitLatch_3)
        Me.Controls.Add(Me._Check6041BitLatch_2)
        Me.Controls.Add(Me._Check6041BitLatch_1)
        Me.Controls.Add(Me._Check6041BitLatch_0)
        Me.Controls.Add(Me._Text6041Bit_9)
        Me.Controls.Add(Me._Text6041Bit_8)
        Me.Controls.Add(Me._Text6041Bit_7)
        Me.Controls.Add(Me._Text6041Bit_6)
        Me.Controls.Add(Me._Text6041Bit_5)
        Me.Controls.Add(Me._Text402State_1)
        Me.Controls.Add(Me._TextOfIndex_2)
        Me.Controls.Add(Me._TextOfIndex_1)
        Me.Controls.Add(Me._Text6041Bit_4)
        Me.Controls.Add(Me._Text6041Bit_3)
        Me.Controls.Add(Me._Text6041Bit_2)
        Me.Controls.Add(Me._Text6041Bit_1)
        Me.Controls.Add(Me._Text6041Bit_0)
        Me.Controls.Add(Me.CmdPosVelCntrl)
        Me.Controls.Add(Me.CmdClearScreen1MsgBds)
        Me.Controls.Add(Me.CmdDeviceCntrl)
        Me.Controls.Add(Me.TextTimerDisplay)
        Me.Controls.Add(Me.Command1)
        Me.Controls.Add(Me.Cmd1DisplayPDOs)
        Me.Controls.Add(Me._Text1SDOQueSize_1)
        Me.Controls.Add(Me._Text1MiscQueSize_1)
        Me.Controls.Add(Me._CmdNmt_4)
        Me.Controls.Add(Me._CmdNmt_3)
        Me.Controls.Add(Me._CmdNmt_2)
        Me.Controls.Add(Me._CmdNmt_1)
        Me.Controls.Add(Me._CmdNmt_0)
        Me.Controls.Add(Me._Text1MiscQueSize_0)
        Me.Controls.Add(Me._Text1SDOQueSize_0)
        Me.Controls.Add(Me.Cmd1_MotorConfiguration)
        Me.Controls.Add(Me.Text1Overtime)
        Me.Controls.Add(Me.Text1CycleTimeS)
        Me.Controls.Add(Me.Cmd1Exercise)
        Me.Controls.Add(Me.ListBox1_BaudSelect)
        Me.Controls.Add(Me.Text1_NodeId)
        Me.Controls.Add(Me.Cmd1SetNodeId)
        Me.Controls.Add(Me.Text1Idx1010h1Status)
        Me.Controls.Add(Me.Cmd1SaveWindow)
        Me.Controls.Add(Me.Cmd1DisplayIOwindow)
        Me.Controls.Add(Me.Cmd1UpgradeMode)
        Me.Controls.Add(Me.VerifyMiscIndexes)
        Me.Controls.Add(Me.CAN_CloseKey)
        Me.Controls.Add(Me.CAN_StatusKey)
        Me.Controls.Add(Me.List2MotorState)
        Me.Controls.Add(Me.Text5246)
        Me.Controls.Add(Me.cmdHalt)
        Me.Controls.Add(Me.cmdBackground)
        Me.Controls.Add(Me.Cmd1DisplayForm2)
        Me.Controls.Add(Me.Text6061)
        Me.Controls.Add(Me._Text402State_0)
        Me.Controls.Add(Me.Text6041)
        Me.Controls.Add(Me.cmdOperToggle)
        Me.Controls.Add(Me.cmdImed)
        Me.Controls.Add(Me.cmdRelAbsN)
        Me.Controls.Add(Me.Text2VelAct)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.CAN_InitKey)
        Me.Controls.Add(Me.CAN_VersionInfoKey)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label8glbNodeId)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me._LabelOfIdx_12)
        Me.Controls.Add(Me._LabelIdx_12)
        Me.Controls.Add(Me._LabelOfIdx_11)
        Me.Controls.Add(Me._LabelIdx_11)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me._LabelOfIdx_0)
        Me.Controls.Add(Me._LabelIdx_0)
        Me.Controls.Add(Me._LabelIdx_10)
        Me.Controls.Add(Me._LabelOfIdx_10)
        Me.Controls.Add(Me._LabelOfIdx_9)
        Me.Controls.Add(Me._LabelIdx_9)
        Me.Controls.Add(Me._LabelIdx_8)
        Me.Controls.Add(Me._LabelOfIdx_8)
        Me.Controls.Add(Me._LabelIdx_7)
        Me.Controls.Add(Me._LabelOfIdx_7)
        Me.Controls.Add(Me._LabelIdx_6)
        Me.Controls.Add(Me._LabelOfIdx_6)
        Me.Controls.Add(Me._LabelIdx_5)
        Me.Controls.Add(Me._LabelOfIdx_5)
        Me.Controls.Add(Me._LabelIdx_4)
        Me.Controls.Add(Me._LabelOfIdx_4)
        Me.Controls.Add(Me._LabelOfIdx_3)
        Me.Controls.Add(Me._LabelOfIdx_2)
        Me.Controls.Add(Me._LabelOfIdx_1)
        Me.Controls.Add(Me._LabelIdx_3)
        Me.Controls.Add(Me._LabelIdx_2)
        Me.Controls.Add(Me._LabelIdx_1)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Lbl1RxOverTime)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LabelCanStatus)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.LblWrngIndx)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LblNoReply)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label16)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Times New Roman", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(4, 23)
        Me.Name = "Form1"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Telvifen CT - ILT CanOpen"
        CType(Me.Text402State, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Text6041Bit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region 
End Class
