<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class userctlTerminal
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.vellenoComm = New CommPort.SerComm()
        Me.pnlKeys = New System.Windows.Forms.Panel()
        Me.ckbConnect = New System.Windows.Forms.CheckBox()
        Me.btnFGroup = New System.Windows.Forms.Button()
        Me.btnF1 = New System.Windows.Forms.Button()
        Me.btnF2 = New System.Windows.Forms.Button()
        Me.btnF3 = New System.Windows.Forms.Button()
        Me.btnF4 = New System.Windows.Forms.Button()
        Me.btnF5 = New System.Windows.Forms.Button()
        Me.lblSettings = New System.Windows.Forms.Label()
        Me.gbxSettings = New System.Windows.Forms.GroupBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.nudPort = New System.Windows.Forms.NumericUpDown()
        Me.lblBaud = New System.Windows.Forms.Label()
        Me.cboBaud = New System.Windows.Forms.ComboBox()
        Me.ckbTCPIP = New System.Windows.Forms.CheckBox()
        Me.txtIPAddress = New System.Windows.Forms.TextBox()
        Me.btnSetOK = New System.Windows.Forms.Button()
        Me.btnSetCancel = New System.Windows.Forms.Button()
        Me.tmrTCP = New System.Windows.Forms.Timer(Me.components)
        Me.pnlKeys.SuspendLayout()
        Me.gbxSettings.SuspendLayout()
        CType(Me.nudPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'vellenoComm
        '
        Me.vellenoComm.AutoProcess = 0
        Me.vellenoComm.TerminalVisible = True
        Me.vellenoComm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vellenoComm.Location = New System.Drawing.Point(0, 0)
        Me.vellenoComm.Name = "vellenoComm"
        Me.vellenoComm.Size = New System.Drawing.Size(600, 344)
        Me.vellenoComm.TabIndex = 0
        '
        'pnlKeys
        '
        Me.pnlKeys.Controls.Add(Me.ckbConnect)
        Me.pnlKeys.Controls.Add(Me.btnFGroup)
        Me.pnlKeys.Controls.Add(Me.btnF1)
        Me.pnlKeys.Controls.Add(Me.btnF2)
        Me.pnlKeys.Controls.Add(Me.btnF3)
        Me.pnlKeys.Controls.Add(Me.btnF4)
        Me.pnlKeys.Controls.Add(Me.btnF5)
        Me.pnlKeys.Controls.Add(Me.lblSettings)
        Me.pnlKeys.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlKeys.Location = New System.Drawing.Point(0, 344)
        Me.pnlKeys.Name = "pnlKeys"
        Me.pnlKeys.Size = New System.Drawing.Size(600, 56)
        Me.pnlKeys.TabIndex = 1
        '
        'ckbConnect
        '
        Me.ckbConnect.Appearance = System.Windows.Forms.Appearance.Button
        Me.ckbConnect.Location = New System.Drawing.Point(2, 3)
        Me.ckbConnect.Name = "ckbConnect"
        Me.ckbConnect.Size = New System.Drawing.Size(80, 24)
        Me.ckbConnect.TabIndex = 0
        Me.ckbConnect.Text = "Connect"
        Me.ckbConnect.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnFGroup
        '
        Me.btnFGroup.Location = New System.Drawing.Point(2, 29)
        Me.btnFGroup.Name = "btnFGroup"
        Me.btnFGroup.Size = New System.Drawing.Size(64, 24)
        Me.btnFGroup.TabIndex = 1
        Me.btnFGroup.Text = "Group1"
        '
        'btnF1
        '
        Me.btnF1.Location = New System.Drawing.Point(70, 29)
        Me.btnF1.Name = "btnF1"
        Me.btnF1.Size = New System.Drawing.Size(66, 24)
        Me.btnF1.TabIndex = 2
        Me.btnF1.Text = "F1"
        '
        'btnF2
        '
        Me.btnF2.Location = New System.Drawing.Point(140, 29)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(66, 24)
        Me.btnF2.TabIndex = 3
        Me.btnF2.Text = "F2"
        '
        'btnF3
        '
        Me.btnF3.Location = New System.Drawing.Point(210, 29)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(66, 24)
        Me.btnF3.TabIndex = 4
        Me.btnF3.Text = "F3"
        '
        'btnF4
        '
        Me.btnF4.Location = New System.Drawing.Point(280, 29)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(66, 24)
        Me.btnF4.TabIndex = 5
        Me.btnF4.Text = "F4"
        '
        'btnF5
        '
        Me.btnF5.Location = New System.Drawing.Point(350, 29)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(66, 24)
        Me.btnF5.TabIndex = 6
        Me.btnF5.Text = "F5"
        '
        'lblSettings
        '
        Me.lblSettings.AutoSize = True
        Me.lblSettings.Location = New System.Drawing.Point(88, 8)
        Me.lblSettings.Name = "lblSettings"
        Me.lblSettings.TabIndex = 7
        '
        'gbxSettings
        '
        Me.gbxSettings.Controls.Add(Me.lblPort)
        Me.gbxSettings.Controls.Add(Me.nudPort)
        Me.gbxSettings.Controls.Add(Me.lblBaud)
        Me.gbxSettings.Controls.Add(Me.cboBaud)
        Me.gbxSettings.Controls.Add(Me.ckbTCPIP)
        Me.gbxSettings.Controls.Add(Me.txtIPAddress)
        Me.gbxSettings.Controls.Add(Me.btnSetOK)
        Me.gbxSettings.Controls.Add(Me.btnSetCancel)
        Me.gbxSettings.Location = New System.Drawing.Point(20, 20)
        Me.gbxSettings.Name = "gbxSettings"
        Me.gbxSettings.Size = New System.Drawing.Size(260, 150)
        Me.gbxSettings.TabIndex = 2
        Me.gbxSettings.Text = "Terminal Settings"
        Me.gbxSettings.Visible = False
        '
        'lblPort
        '
        Me.lblPort.AutoSize = True
        Me.lblPort.Location = New System.Drawing.Point(10, 24)
        Me.lblPort.Name = "lblPort"
        Me.lblPort.Text = "Comm Port"
        '
        'nudPort
        '
        Me.nudPort.Location = New System.Drawing.Point(100, 20)
        Me.nudPort.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudPort.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudPort.Name = "nudPort"
        Me.nudPort.Size = New System.Drawing.Size(60, 20)
        Me.nudPort.TabIndex = 0
        Me.nudPort.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblBaud
        '
        Me.lblBaud.AutoSize = True
        Me.lblBaud.Location = New System.Drawing.Point(10, 52)
        Me.lblBaud.Name = "lblBaud"
        Me.lblBaud.Text = "Settings"
        '
        'cboBaud
        '
        Me.cboBaud.Items.AddRange(New Object() {"4800,N,8,1", "9600,N,8,1", "19200,N,8,1", "38400,N,8,1", "115200,N,8,1"})
        Me.cboBaud.Location = New System.Drawing.Point(100, 48)
        Me.cboBaud.Name = "cboBaud"
        Me.cboBaud.Size = New System.Drawing.Size(140, 21)
        Me.cboBaud.TabIndex = 1
        '
        'ckbTCPIP
        '
        Me.ckbTCPIP.AutoSize = True
        Me.ckbTCPIP.Location = New System.Drawing.Point(10, 80)
        Me.ckbTCPIP.Name = "ckbTCPIP"
        Me.ckbTCPIP.TabIndex = 2
        Me.ckbTCPIP.Text = "TCP/IP"
        '
        'txtIPAddress
        '
        Me.txtIPAddress.Location = New System.Drawing.Point(100, 78)
        Me.txtIPAddress.Name = "txtIPAddress"
        Me.txtIPAddress.Size = New System.Drawing.Size(140, 20)
        Me.txtIPAddress.TabIndex = 3
        '
        'btnSetOK
        '
        Me.btnSetOK.Location = New System.Drawing.Point(100, 112)
        Me.btnSetOK.Name = "btnSetOK"
        Me.btnSetOK.Size = New System.Drawing.Size(68, 24)
        Me.btnSetOK.TabIndex = 4
        Me.btnSetOK.Text = "OK"
        '
        'btnSetCancel
        '
        Me.btnSetCancel.Location = New System.Drawing.Point(172, 112)
        Me.btnSetCancel.Name = "btnSetCancel"
        Me.btnSetCancel.Size = New System.Drawing.Size(68, 24)
        Me.btnSetCancel.TabIndex = 5
        Me.btnSetCancel.Text = "Cancel"
        '
        'tmrTCP
        '
        Me.tmrTCP.Interval = 20
        '
        'userctlTerminal
        '
        Me.Controls.Add(Me.gbxSettings)
        Me.Controls.Add(Me.vellenoComm)
        Me.Controls.Add(Me.pnlKeys)
        Me.Name = "userctlTerminal"
        Me.Size = New System.Drawing.Size(600, 400)
        Me.pnlKeys.ResumeLayout(False)
        Me.pnlKeys.PerformLayout()
        Me.gbxSettings.ResumeLayout(False)
        Me.gbxSettings.PerformLayout()
        CType(Me.nudPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents vellenoComm As CommPort.SerComm
    Friend WithEvents pnlKeys As System.Windows.Forms.Panel
    Friend WithEvents ckbConnect As System.Windows.Forms.CheckBox
    Friend WithEvents btnFGroup As System.Windows.Forms.Button
    Friend WithEvents btnF1 As System.Windows.Forms.Button
    Friend WithEvents btnF2 As System.Windows.Forms.Button
    Friend WithEvents btnF3 As System.Windows.Forms.Button
    Friend WithEvents btnF4 As System.Windows.Forms.Button
    Friend WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents lblSettings As System.Windows.Forms.Label
    Friend WithEvents gbxSettings As System.Windows.Forms.GroupBox
    Friend WithEvents lblPort As System.Windows.Forms.Label
    Friend WithEvents nudPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblBaud As System.Windows.Forms.Label
    Friend WithEvents cboBaud As System.Windows.Forms.ComboBox
    Friend WithEvents ckbTCPIP As System.Windows.Forms.CheckBox
    Friend WithEvents txtIPAddress As System.Windows.Forms.TextBox
    Friend WithEvents btnSetOK As System.Windows.Forms.Button
    Friend WithEvents btnSetCancel As System.Windows.Forms.Button
    Friend WithEvents tmrTCP As System.Windows.Forms.Timer

End Class
