<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCyriRioCANopenIntLIGHT
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents Label_Baud As System.Windows.Forms.Label
    Public WithEvents ComboBox1_BaudSelect As System.Windows.Forms.ComboBox
    Public WithEvents Button_CanInit As System.Windows.Forms.Button
    Public WithEvents Button_CanClose As System.Windows.Forms.Button
    Public WithEvents Button_VersionInfo As System.Windows.Forms.Button
    Public WithEvents lblLabel2 As System.Windows.Forms.Label
    Public WithEvents lblLabelCanStatus As System.Windows.Forms.Label
    Public WithEvents txtInfo As System.Windows.Forms.TextBox
    Public WithEvents Label_Node As System.Windows.Forms.Label
    Public WithEvents Text1_NodeId As System.Windows.Forms.TextBox
    Public WithEvents Button_SetNodeId As System.Windows.Forms.Button
    Public WithEvents Label_NodeId_Cycling As System.Windows.Forms.Label
    Public WithEvents Label_Serial As System.Windows.Forms.Label
    Public WithEvents Label_SerialNumber As System.Windows.Forms.Label
    Public WithEvents Label_Part As System.Windows.Forms.Label
    Public WithEvents Label_PartNumber As System.Windows.Forms.Label
    Public WithEvents Label_Hardware As System.Windows.Forms.Label
    Public WithEvents Label_HardwareVersion As System.Windows.Forms.Label
    Public WithEvents Label_Vendor As System.Windows.Forms.Label
    Public WithEvents Label_VendorId As System.Windows.Forms.Label
    Public WithEvents Label_App As System.Windows.Forms.Label
    Public WithEvents Label_AppVersion As System.Windows.Forms.Label
    Public WithEvents Label_StatusWord As System.Windows.Forms.Label
    Public WithEvents TextBox_StatusWord As System.Windows.Forms.TextBox
    Public WithEvents ComboBox_Profile As System.Windows.Forms.ComboBox
    Public WithEvents TextBox_Set_Pos_Vel As System.Windows.Forms.TextBox
    Public WithEvents Button_Setpoint As System.Windows.Forms.Button
    Public WithEvents Button_HaltVsMotion As System.Windows.Forms.Button
    Public WithEvents Button_Form1 As System.Windows.Forms.Button
    Public WithEvents Label_Outputs As System.Windows.Forms.Label
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox3 As System.Windows.Forms.CheckBox
    Public WithEvents Label_Inputs As System.Windows.Forms.Label
    Public WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Public WithEvents Label_Timer As System.Windows.Forms.Label
    Public WithEvents TextBoxTimerDisplay As System.Windows.Forms.TextBox
    Public WithEvents Label_Background As System.Windows.Forms.Label
    Public WithEvents TextBoxBackgroundForm As System.Windows.Forms.TextBox
    Public WithEvents tDelay As System.Windows.Forms.Timer
    Public WithEvents tBackground As System.Windows.Forms.Timer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Label_Baud = New System.Windows.Forms.Label()
        Me.ComboBox1_BaudSelect = New System.Windows.Forms.ComboBox()
        Me.Button_CanInit = New System.Windows.Forms.Button()
        Me.Button_CanClose = New System.Windows.Forms.Button()
        Me.Button_VersionInfo = New System.Windows.Forms.Button()
        Me.lblLabel2 = New System.Windows.Forms.Label()
        Me.lblLabelCanStatus = New System.Windows.Forms.Label()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.Label_Node = New System.Windows.Forms.Label()
        Me.Text1_NodeId = New System.Windows.Forms.TextBox()
        Me.Button_SetNodeId = New System.Windows.Forms.Button()
        Me.Label_NodeId_Cycling = New System.Windows.Forms.Label()
        Me.Label_Serial = New System.Windows.Forms.Label()
        Me.Label_SerialNumber = New System.Windows.Forms.Label()
        Me.Label_Part = New System.Windows.Forms.Label()
        Me.Label_PartNumber = New System.Windows.Forms.Label()
        Me.Label_Hardware = New System.Windows.Forms.Label()
        Me.Label_HardwareVersion = New System.Windows.Forms.Label()
        Me.Label_Vendor = New System.Windows.Forms.Label()
        Me.Label_VendorId = New System.Windows.Forms.Label()
        Me.Label_App = New System.Windows.Forms.Label()
        Me.Label_AppVersion = New System.Windows.Forms.Label()
        Me.Label_StatusWord = New System.Windows.Forms.Label()
        Me.TextBox_StatusWord = New System.Windows.Forms.TextBox()
        Me.ComboBox_Profile = New System.Windows.Forms.ComboBox()
        Me.TextBox_Set_Pos_Vel = New System.Windows.Forms.TextBox()
        Me.Button_Setpoint = New System.Windows.Forms.Button()
        Me.Button_HaltVsMotion = New System.Windows.Forms.Button()
        Me.Button_Form1 = New System.Windows.Forms.Button()
        Me.Label_Outputs = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.Label_Inputs = New System.Windows.Forms.Label()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.Label_Timer = New System.Windows.Forms.Label()
        Me.TextBoxTimerDisplay = New System.Windows.Forms.TextBox()
        Me.Label_Background = New System.Windows.Forms.Label()
        Me.TextBoxBackgroundForm = New System.Windows.Forms.TextBox()
        Me.tDelay = New System.Windows.Forms.Timer(Me.components)
        Me.tBackground = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'Label_Baud
        '
        Me.Label_Baud.Location = New System.Drawing.Point(8, 12)
        Me.Label_Baud.Name = "Label_Baud"
        Me.Label_Baud.Size = New System.Drawing.Size(60, 16)
        Me.Label_Baud.Text = "Baud"
        '
        'ComboBox1_BaudSelect
        '
        Me.ComboBox1_BaudSelect.Location = New System.Drawing.Point(72, 8)
        Me.ComboBox1_BaudSelect.Name = "ComboBox1_BaudSelect"
        Me.ComboBox1_BaudSelect.Size = New System.Drawing.Size(120, 21)
        Me.ComboBox1_BaudSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'Button_CanInit
        '
        Me.Button_CanInit.Location = New System.Drawing.Point(200, 7)
        Me.Button_CanInit.Name = "Button_CanInit"
        Me.Button_CanInit.Size = New System.Drawing.Size(90, 23)
        Me.Button_CanInit.Text = "CAN_Init"
        '
        'Button_CanClose
        '
        Me.Button_CanClose.Location = New System.Drawing.Point(296, 7)
        Me.Button_CanClose.Name = "Button_CanClose"
        Me.Button_CanClose.Size = New System.Drawing.Size(90, 23)
        Me.Button_CanClose.Text = "CAN_Close"
        '
        'Button_VersionInfo
        '
        Me.Button_VersionInfo.Location = New System.Drawing.Point(392, 7)
        Me.Button_VersionInfo.Name = "Button_VersionInfo"
        Me.Button_VersionInfo.Size = New System.Drawing.Size(110, 23)
        Me.Button_VersionInfo.Text = "CAN_VersionInfo"
        '
        'lblLabel2
        '
        Me.lblLabel2.Location = New System.Drawing.Point(8, 36)
        Me.lblLabel2.Name = "lblLabel2"
        Me.lblLabel2.Size = New System.Drawing.Size(240, 16)
        Me.lblLabel2.Text = "Closed"
        '
        'lblLabelCanStatus
        '
        Me.lblLabelCanStatus.Location = New System.Drawing.Point(256, 36)
        Me.lblLabelCanStatus.Name = "lblLabelCanStatus"
        Me.lblLabelCanStatus.Size = New System.Drawing.Size(246, 16)
        Me.lblLabelCanStatus.Text = ""
        '
        'txtInfo
        '
        Me.txtInfo.Location = New System.Drawing.Point(8, 56)
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.Size = New System.Drawing.Size(494, 48)
        Me.txtInfo.Text = ""
        Me.txtInfo.Multiline = True
        Me.txtInfo.ReadOnly = True
        Me.txtInfo.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        '
        'Label_Node
        '
        Me.Label_Node.Location = New System.Drawing.Point(8, 116)
        Me.Label_Node.Name = "Label_Node"
        Me.Label_Node.Size = New System.Drawing.Size(60, 16)
        Me.Label_Node.Text = "NodeId (hex)"
        '
        'Text1_NodeId
        '
        Me.Text1_NodeId.Location = New System.Drawing.Point(72, 112)
        Me.Text1_NodeId.Name = "Text1_NodeId"
        Me.Text1_NodeId.Size = New System.Drawing.Size(40, 20)
        Me.Text1_NodeId.Text = "41"
        '
        'Button_SetNodeId
        '
        Me.Button_SetNodeId.Location = New System.Drawing.Point(120, 111)
        Me.Button_SetNodeId.Name = "Button_SetNodeId"
        Me.Button_SetNodeId.Size = New System.Drawing.Size(110, 23)
        Me.Button_SetNodeId.Text = "Set Node Id To"
        '
        'Label_NodeId_Cycling
        '
        Me.Label_NodeId_Cycling.Location = New System.Drawing.Point(240, 116)
        Me.Label_NodeId_Cycling.Name = "Label_NodeId_Cycling"
        Me.Label_NodeId_Cycling.Size = New System.Drawing.Size(262, 16)
        Me.Label_NodeId_Cycling.Text = ""
        '
        'Label_Serial
        '
        Me.Label_Serial.Location = New System.Drawing.Point(8, 144)
        Me.Label_Serial.Name = "Label_Serial"
        Me.Label_Serial.Size = New System.Drawing.Size(90, 16)
        Me.Label_Serial.Text = "Serial number"
        '
        'Label_SerialNumber
        '
        Me.Label_SerialNumber.Location = New System.Drawing.Point(104, 144)
        Me.Label_SerialNumber.Name = "Label_SerialNumber"
        Me.Label_SerialNumber.Size = New System.Drawing.Size(140, 16)
        Me.Label_SerialNumber.Text = ""
        '
        'Label_Part
        '
        Me.Label_Part.Location = New System.Drawing.Point(256, 144)
        Me.Label_Part.Name = "Label_Part"
        Me.Label_Part.Size = New System.Drawing.Size(90, 16)
        Me.Label_Part.Text = "Part number"
        '
        'Label_PartNumber
        '
        Me.Label_PartNumber.Location = New System.Drawing.Point(352, 144)
        Me.Label_PartNumber.Name = "Label_PartNumber"
        Me.Label_PartNumber.Size = New System.Drawing.Size(150, 16)
        Me.Label_PartNumber.Text = ""
        '
        'Label_Hardware
        '
        Me.Label_Hardware.Location = New System.Drawing.Point(8, 164)
        Me.Label_Hardware.Name = "Label_Hardware"
        Me.Label_Hardware.Size = New System.Drawing.Size(90, 16)
        Me.Label_Hardware.Text = "Hardware"
        '
        'Label_HardwareVersion
        '
        Me.Label_HardwareVersion.Location = New System.Drawing.Point(104, 164)
        Me.Label_HardwareVersion.Name = "Label_HardwareVersion"
        Me.Label_HardwareVersion.Size = New System.Drawing.Size(140, 16)
        Me.Label_HardwareVersion.Text = ""
        '
        'Label_Vendor
        '
        Me.Label_Vendor.Location = New System.Drawing.Point(256, 164)
        Me.Label_Vendor.Name = "Label_Vendor"
        Me.Label_Vendor.Size = New System.Drawing.Size(90, 16)
        Me.Label_Vendor.Text = "Vendor Id"
        '
        'Label_VendorId
        '
        Me.Label_VendorId.Location = New System.Drawing.Point(352, 164)
        Me.Label_VendorId.Name = "Label_VendorId"
        Me.Label_VendorId.Size = New System.Drawing.Size(150, 16)
        Me.Label_VendorId.Text = ""
        '
        'Label_App
        '
        Me.Label_App.Location = New System.Drawing.Point(8, 184)
        Me.Label_App.Name = "Label_App"
        Me.Label_App.Size = New System.Drawing.Size(90, 16)
        Me.Label_App.Text = "Application"
        '
        'Label_AppVersion
        '
        Me.Label_AppVersion.Location = New System.Drawing.Point(104, 184)
        Me.Label_AppVersion.Name = "Label_AppVersion"
        Me.Label_AppVersion.Size = New System.Drawing.Size(140, 16)
        Me.Label_AppVersion.Text = ""
        '
        'Label_StatusWord
        '
        Me.Label_StatusWord.Location = New System.Drawing.Point(8, 212)
        Me.Label_StatusWord.Name = "Label_StatusWord"
        Me.Label_StatusWord.Size = New System.Drawing.Size(90, 16)
        Me.Label_StatusWord.Text = "Statusword"
        '
        'TextBox_StatusWord
        '
        Me.TextBox_StatusWord.Location = New System.Drawing.Point(104, 208)
        Me.TextBox_StatusWord.Name = "TextBox_StatusWord"
        Me.TextBox_StatusWord.Size = New System.Drawing.Size(398, 20)
        Me.TextBox_StatusWord.Text = ""
        Me.TextBox_StatusWord.ReadOnly = True
        '
        'ComboBox_Profile
        '
        Me.ComboBox_Profile.Location = New System.Drawing.Point(8, 236)
        Me.ComboBox_Profile.Name = "ComboBox_Profile"
        Me.ComboBox_Profile.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox_Profile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        '
        'TextBox_Set_Pos_Vel
        '
        Me.TextBox_Set_Pos_Vel.Location = New System.Drawing.Point(166, 236)
        Me.TextBox_Set_Pos_Vel.Name = "TextBox_Set_Pos_Vel"
        Me.TextBox_Set_Pos_Vel.Size = New System.Drawing.Size(100, 20)
        Me.TextBox_Set_Pos_Vel.Text = "0"
        '
        'Button_Setpoint
        '
        Me.Button_Setpoint.Location = New System.Drawing.Point(274, 235)
        Me.Button_Setpoint.Name = "Button_Setpoint"
        Me.Button_Setpoint.Size = New System.Drawing.Size(70, 23)
        Me.Button_Setpoint.Text = "Go"
        '
        'Button_HaltVsMotion
        '
        Me.Button_HaltVsMotion.Location = New System.Drawing.Point(352, 235)
        Me.Button_HaltVsMotion.Name = "Button_HaltVsMotion"
        Me.Button_HaltVsMotion.Size = New System.Drawing.Size(70, 23)
        Me.Button_HaltVsMotion.Text = "Motion"
        '
        'Button_Form1
        '
        Me.Button_Form1.Location = New System.Drawing.Point(8, 364)
        Me.Button_Form1.Name = "Button_Form1"
        Me.Button_Form1.Size = New System.Drawing.Size(150, 23)
        Me.Button_Form1.Text = "Full CANopen Utility"
        '
        'Label_Outputs
        '
        Me.Label_Outputs.Location = New System.Drawing.Point(8, 272)
        Me.Label_Outputs.Name = "Label_Outputs"
        Me.Label_Outputs.Size = New System.Drawing.Size(60, 16)
        Me.Label_Outputs.Text = "Outputs"
        '
        'CheckBox1
        '
        Me.CheckBox1.Location = New System.Drawing.Point(72, 270)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(50, 20)
        Me.CheckBox1.Text = "1"
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(128, 270)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(50, 20)
        Me.CheckBox2.Text = "2"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(184, 270)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(50, 20)
        Me.CheckBox3.Text = "3"
        '
        'Label_Inputs
        '
        Me.Label_Inputs.Location = New System.Drawing.Point(8, 300)
        Me.Label_Inputs.Name = "Label_Inputs"
        Me.Label_Inputs.Size = New System.Drawing.Size(60, 16)
        Me.Label_Inputs.Text = "Inputs"
        '
        'RectangleShape1
        '
        Me.RectangleShape1.Location = New System.Drawing.Point(72, 298)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(40, 20)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.Location = New System.Drawing.Point(128, 298)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(40, 20)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.Location = New System.Drawing.Point(184, 298)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(40, 20)
        '
        'RectangleShape4
        '
        Me.RectangleShape4.Location = New System.Drawing.Point(240, 298)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(40, 20)
        '
        'Label_Timer
        '
        Me.Label_Timer.Location = New System.Drawing.Point(8, 336)
        Me.Label_Timer.Name = "Label_Timer"
        Me.Label_Timer.Size = New System.Drawing.Size(90, 16)
        Me.Label_Timer.Text = "Timer"
        '
        'TextBoxTimerDisplay
        '
        Me.TextBoxTimerDisplay.Location = New System.Drawing.Point(104, 332)
        Me.TextBoxTimerDisplay.Name = "TextBoxTimerDisplay"
        Me.TextBoxTimerDisplay.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxTimerDisplay.Text = ""
        Me.TextBoxTimerDisplay.ReadOnly = True
        '
        'Label_Background
        '
        Me.Label_Background.Location = New System.Drawing.Point(232, 336)
        Me.Label_Background.Name = "Label_Background"
        Me.Label_Background.Size = New System.Drawing.Size(90, 16)
        Me.Label_Background.Text = "Background"
        '
        'TextBoxBackgroundForm
        '
        Me.TextBoxBackgroundForm.Location = New System.Drawing.Point(328, 332)
        Me.TextBoxBackgroundForm.Name = "TextBoxBackgroundForm"
        Me.TextBoxBackgroundForm.Size = New System.Drawing.Size(120, 20)
        Me.TextBoxBackgroundForm.Text = ""
        Me.TextBoxBackgroundForm.ReadOnly = True
        Me.ComboBox1_BaudSelect.Items.AddRange(New Object() {"0 = 1 Mbits", "1 = 800 kbits", "2 = 500 kbits", "3 = 250 kbits", "4 = 125 kbits", "5 = 100 kbits", "6 = 50 kbits", "7 = 20 kbits", "8 = 10 kbits"})
        Me.ComboBox1_BaudSelect.SelectedIndex = 0
        Me.ComboBox_Profile.Items.AddRange(New Object() {"1 = Profile Position", "3 = Profile Velocity"})
        Me.ComboBox_Profile.SelectedIndex = 0
        '
        'tDelay
        '
        Me.tDelay.Interval = 1
        '
        'tBackground
        '
        Me.tBackground.Enabled = True
        Me.tBackground.Interval = 100
        '
        'frmCyriRioCANopenIntLIGHT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(512, 396)
        Me.Controls.Add(Me.Label_Baud)
        Me.Controls.Add(Me.ComboBox1_BaudSelect)
        Me.Controls.Add(Me.Button_CanInit)
        Me.Controls.Add(Me.Button_CanClose)
        Me.Controls.Add(Me.Button_VersionInfo)
        Me.Controls.Add(Me.lblLabel2)
        Me.Controls.Add(Me.lblLabelCanStatus)
        Me.Controls.Add(Me.txtInfo)
        Me.Controls.Add(Me.Label_Node)
        Me.Controls.Add(Me.Text1_NodeId)
        Me.Controls.Add(Me.Button_SetNodeId)
        Me.Controls.Add(Me.Label_NodeId_Cycling)
        Me.Controls.Add(Me.Label_Serial)
        Me.Controls.Add(Me.Label_SerialNumber)
        Me.Controls.Add(Me.Label_Part)
        Me.Controls.Add(Me.Label_PartNumber)
        Me.Controls.Add(Me.Label_Hardware)
        Me.Controls.Add(Me.Label_HardwareVersion)
        Me.Controls.Add(Me.Label_Vendor)
        Me.Controls.Add(Me.Label_VendorId)
        Me.Controls.Add(Me.Label_App)
        Me.Controls.Add(Me.Label_AppVersion)
        Me.Controls.Add(Me.Label_StatusWord)
        Me.Controls.Add(Me.TextBox_StatusWord)
        Me.Controls.Add(Me.ComboBox_Profile)
        Me.Controls.Add(Me.TextBox_Set_Pos_Vel)
        Me.Controls.Add(Me.Button_Setpoint)
        Me.Controls.Add(Me.Button_HaltVsMotion)
        Me.Controls.Add(Me.Button_Form1)
        Me.Controls.Add(Me.Label_Outputs)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.Label_Inputs)
        Me.Controls.Add(Me.RectangleShape1)
        Me.Controls.Add(Me.RectangleShape2)
        Me.Controls.Add(Me.RectangleShape3)
        Me.Controls.Add(Me.RectangleShape4)
        Me.Controls.Add(Me.Label_Timer)
        Me.Controls.Add(Me.TextBoxTimerDisplay)
        Me.Controls.Add(Me.Label_Background)
        Me.Controls.Add(Me.TextBoxBackgroundForm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmCyriRioCANopenIntLIGHT"
        Me.Text = "CANopen Utility LIGHT"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
