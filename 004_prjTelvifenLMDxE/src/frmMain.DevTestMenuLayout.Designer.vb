Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.Label165.Text = "Register 47 (I32)"
        '
        'lblI8
        '
        Me.lblI8.BackColor = System.Drawing.Color.White
        Me.lblI8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI8.Location = New System.Drawing.Point(24, 296)
        Me.lblI8.Name = "lblI8"
        Me.lblI8.Size = New System.Drawing.Size(55, 18)
        Me.lblI8.TabIndex = 118
        Me.lblI8.Tag = "l46"
        Me.lblI8.Text = "LL"
        Me.lblI8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label167
        '
        Me.Label167.Location = New System.Drawing.Point(85, 299)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(96, 13)
        Me.Label167.TabIndex = 117
        Me.Label167.Tag = "r46"
        Me.Label167.Text = "Register 46 (I32)"
        '
        'lblI7
        '
        Me.lblI7.BackColor = System.Drawing.Color.White
        Me.lblI7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI7.Location = New System.Drawing.Point(24, 276)
        Me.lblI7.Name = "lblI7"
        Me.lblI7.Size = New System.Drawing.Size(55, 18)
        Me.lblI7.TabIndex = 116
        Me.lblI7.Tag = "l45"
        Me.lblI7.Text = "C2"
        Me.lblI7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label169
        '
        Me.Label169.Location = New System.Drawing.Point(85, 279)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(96, 13)
        Me.Label169.TabIndex = 115
        Me.Label169.Tag = "r45"
        Me.Label169.Text = "Register 45 (I32)"
        '
        'lblI6
        '
        Me.lblI6.BackColor = System.Drawing.Color.White
        Me.lblI6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI6.Location = New System.Drawing.Point(24, 256)
        Me.lblI6.Name = "lblI6"
        Me.lblI6.Size = New System.Drawing.Size(55, 18)
        Me.lblI6.TabIndex = 114
        Me.lblI6.Tag = "l44"
        Me.lblI6.Text = "C1"
        Me.lblI6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label171
        '
        Me.Label171.Location = New System.Drawing.Point(85, 259)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(96, 13)
        Me.Label171.TabIndex = 113
        Me.Label171.Tag = "r44"
        Me.Label171.Text = "Register 44 (I32)"
        '
        'lblI5
        '
        Me.lblI5.BackColor = System.Drawing.Color.White
        Me.lblI5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI5.Location = New System.Drawing.Point(24, 236)
        Me.lblI5.Name = "lblI5"
        Me.lblI5.Size = New System.Drawing.Size(55, 18)
        Me.lblI5.TabIndex = 112
        Me.lblI5.Tag = "l43"
        Me.lblI5.Text = "VM"
        Me.lblI5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label173
        '
        Me.Label173.Location = New System.Drawing.Point(85, 239)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(96, 13)
        Me.Label173.TabIndex = 111
        Me.Label173.Tag = "r43"
        Me.Label173.Text = "Register 43 (U32)"
        '
        'lblI4
        '
        Me.lblI4.BackColor = System.Drawing.Color.White
        Me.lblI4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI4.Location = New System.Drawing.Point(24, 216)
        Me.lblI4.Name = "lblI4"
        Me.lblI4.Size = New System.Drawing.Size(55, 18)
        Me.lblI4.TabIndex = 110
        Me.lblI4.Tag = "l42"
        Me.lblI4.Text = "VI"
        Me.lblI4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label175
        '
        Me.Label175.Location = New System.Drawing.Point(85, 219)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(96, 13)
        Me.Label175.TabIndex = 109
        Me.Label175.Tag = "r42"
        Me.Label175.Text = "Register 42 (U32)"
        '
        'lblI3
        '
        Me.lblI3.BackColor = System.Drawing.Color.White
        Me.lblI3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI3.Location = New System.Drawing.Point(24, 196)
        Me.lblI3.Name = "lblI3"
        Me.lblI3.Size = New System.Drawing.Size(55, 18)
        Me.lblI3.TabIndex = 108
        Me.lblI3.Tag = "l41"
        Me.lblI3.Text = "TS"
        Me.lblI3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label177
        '
        Me.Label177.Location = New System.Drawing.Point(85, 199)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(96, 13)
        Me.Label177.TabIndex = 107
        Me.Label177.Tag = "r41"
        Me.Label177.Text = "Register 41 (U32)"
        '
        'lblI2
        '
        Me.lblI2.BackColor = System.Drawing.Color.White
        Me.lblI2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI2.Location = New System.Drawing.Point(24, 176)
        Me.lblI2.Name = "lblI2"
        Me.lblI2.Size = New System.Drawing.Size(55, 18)
        Me.lblI2.TabIndex = 106
        Me.lblI2.Tag = "l40"
        Me.lblI2.Text = " D"
        Me.lblI2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label179
        '
        Me.Label179.Location = New System.Drawing.Point(85, 179)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(96, 13)
        Me.Label179.TabIndex = 105
        Me.Label179.Tag = "r40"
        Me.Label179.Text = "Register 40 (U32)"
        '
        'lblI1
        '
        Me.lblI1.BackColor = System.Drawing.Color.White
        Me.lblI1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI1.Location = New System.Drawing.Point(24, 156)
        Me.lblI1.Name = "lblI1"
        Me.lblI1.Size = New System.Drawing.Size(55, 18)
        Me.lblI1.TabIndex = 104
        Me.lblI1.Tag = "l39"
        Me.lblI1.Text = " A"
        Me.lblI1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label181
        '
        Me.Label181.Location = New System.Drawing.Point(85, 159)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(96, 13)
        Me.Label181.TabIndex = 103
        Me.Label181.Tag = "r39"
        Me.Label181.Text = "Register 39 (U32)"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.cmdAddMnem2)
        Me.GroupBox8.Controls.Add(Me.Label182)
        Me.GroupBox8.Controls.Add(Me.Label183)
        Me.GroupBox8.Controls.Add(Me.cboPNmnem2)
        Me.GroupBox8.Controls.Add(Me.cboPNoutReg2)
        Me.GroupBox8.Location = New System.Drawing.Point(6, 16)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(191, 124)
        Me.GroupBox8.TabIndex = 102
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "GroupBox8"
        '
        'cmdAddMnem2
        '
        Me.cmdAddMnem2.Enabled = False
        Me.cmdAddMnem2.Location = New System.Drawing.Point(130, 95)
        Me.cmdAddMnem2.Name = "cmdAddMnem2"
        Me.cmdAddMnem2.Size = New System.Drawing.Size(43, 21)
        Me.cmdAddMnem2.TabIndex = 9
        Me.cmdAddMnem2.Text = "Add"
        Me.cmdAddMnem2.UseVisualStyleBackColor = True
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.Location = New System.Drawing.Point(126, 66)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(55, 13)
        Me.Label182.TabIndex = 8
        Me.Label182.Text = "Parameter"
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.Location = New System.Drawing.Point(127, 22)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(46, 13)
        Me.Label183.TabIndex = 7
        Me.Label183.Text = "Register"
        '
        'cboPNmnem2
        '
        Me.cboPNmnem2.FormattingEnabled = True
        Me.cboPNmnem2.Location = New System.Drawing.Point(18, 66)
        Me.cboPNmnem2.Name = "cboPNmnem2"
        Me.cboPNmnem2.Size = New System.Drawing.Size(86, 21)
        Me.cboPNmnem2.Sorted = True
        Me.cboPNmnem2.TabIndex = 6
        '
        'cboPNoutReg2
        '
        Me.cboPNoutReg2.FormattingEnabled = True
        Me.cboPNoutReg2.Location = New System.Drawing.Point(18, 19)
        Me.cboPNoutReg2.Name = "cboPNoutReg2"
        Me.cboPNoutReg2.Size = New System.Drawing.Size(86, 21)
        Me.cboPNoutReg2.TabIndex = 5
        '
        'tabDevTest
        '
        Me.tabDevTest.Controls.Add(Me.cmdRxUpgrade)
        Me.tabDevTest.Controls.Add(Me.chkTestC2)
        Me.tabDevTest.Controls.Add(Me.zzzzBtnC2)
        Me.tabDevTest.Controls.Add(Me.chkclrkPSonMax)
        Me.tabDevTest.Controls.Add(Me.txtClrk2)
        Me.tabDevTest.Controls.Add(Me.txtClrk1)
        Me.tabDevTest.Controls.Add(Me.chkClark)
        Me.tabDevTest.Controls.Add(Me.zzzcmdClark)
        Me.tabDevTest.Controls.Add(Me.chkDontProc)
        Me.tabDevTest.Controls.Add(Me.zzzDebugLoopPK)
        Me.tabDevTest.Controls.Add(Me.Label37)
        Me.tabDevTest.Controls.Add(Me.Label36)
        Me.tabDevTest.Controls.Add(Me.lblMaxTime)
        Me.tabDevTest.Controls.Add(Me.chkERpause)
        Me.tabDevTest.Controls.Add(Me.chkAbort)
        Me.tabDevTest.Controls.Add(Me.lblDebugTime)
        Me.tabDevTest.Controls.Add(Me.chkRun)
        Me.tabDevTest.Controls.Add(Me.txtLoopCnt)
        Me.tabDevTest.Controls.Add(Me.Label19)
        Me.tabDevTest.Controls.Add(Me.txtTest)
        Me.tabDevTest.Controls.Add(Me.cmdTest)
        Me.tabDevTest.Location = New System.Drawing.Point(4, 22)
        Me.tabDevTest.Name = "tabDevTest"
        Me.tabDevTest.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDevTest.Size = New System.Drawing.Size(643, 468)
        Me.tabDevTest.TabIndex = 1
        Me.tabDevTest.Text = "Dev testing"
        Me.tabDevTest.UseVisualStyleBackColor = True
        '
        'cmdRxUpgrade
        '
        Me.cmdRxUpgrade.Location = New System.Drawing.Point(39, 405)
        Me.cmdRxUpgrade.Name = "cmdRxUpgrade"
        Me.cmdRxUpgrade.Size = New System.Drawing.Size(78, 28)
        Me.cmdRxUpgrade.TabIndex = 45
        Me.cmdRxUpgrade.Text = "Rx Upgrade"
        Me.cmdRxUpgrade.UseVisualStyleBackColor = True
        '
        'chkTestC2
        '
        Me.chkTestC2.AutoSize = True
        Me.chkTestC2.Checked = True
        Me.chkTestC2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTestC2.Location = New System.Drawing.Point(491, 433)
        Me.chkTestC2.Name = "chkTestC2"
        Me.chkTestC2.Size = New System.Drawing.Size(46, 17)
        Me.chkTestC2.TabIndex = 44
        Me.chkTestC2.Text = "loop"
        Me.chkTestC2.UseVisualStyleBackColor = True
        '
        'zzzzBtnC2
        '
        Me.zzzzBtnC2.Location = New System.Drawing.Point(481, 393)
        Me.zzzzBtnC2.Name = "zzzzBtnC2"
        Me.zzzzBtnC2.Size = New System.Drawing.Size(107, 23)
        Me.zzzzBtnC2.TabIndex = 43
        Me.zzzzBtnC2.Tag = "0"
        Me.zzzzBtnC2.Text = "PR C2"
        Me.zzzzBtnC2.UseVisualStyleBackColor = True
        '
        'chkclrkPSonMax
        '
        Me.chkclrkPSonMax.AutoSize = True
        Me.chkclrkPSonMax.Checked = True
        Me.chkclrkPSonMax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkclrkPSonMax.Location = New System.Drawing.Point(481, 193)
        Me.chkclrkPSonMax.Name = "chkclrkPSonMax"
        Me.chkclrkPSonMax.Size = New System.Drawing.Size(118, 17)
        Me.chkclrkPSonMax.TabIndex = 42
        Me.chkclrkPSonMax.Text = "Pause on MAX Val."
        Me.chkclrkPSonMax.UseVisualStyleBackColor = True
        '
        'txtClrk2
        '
        Me.txtClrk2.Location = New System.Drawing.Point(481, 167)
        Me.txtClrk2.Name = "txtClrk2"
        Me.txtClrk2.Size = New System.Drawing.Size(128, 20)
        Me.txtClrk2.TabIndex = 41
        '
        'txtClrk1
        '
        Me.txtClrk1.Location = New System.Drawing.Point(481, 141)
        Me.txtClrk1.Name = "txtClrk1"
        Me.txtClrk1.Size = New System.Drawing.Size(128, 20)
        Me.txtClrk1.TabIndex = 40
        '
        'chkClark
        '
        Me.chkClark.AutoSize = True
        Me.chkClark.Checked = True
        Me.chkClark.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClark.Location = New System.Drawing.Point(545, 108)
        Me.chkClark.Name = "chkClark"
        Me.chkClark.Size = New System.Drawing.Size(46, 17)
        Me.chkClark.TabIndex = 39
        Me.chkClark.Text = "loop"
        Me.chkClark.UseVisualStyleBackColor = True
        '
        'zzzcmdClark
        '
        Me.zzzcmdClark.Location = New System.Drawing.Point(517, 66)
        Me.zzzcmdClark.Name = "zzzcmdClark"
        Me.zzzcmdClark.Size = New System.Drawing.Size(77, 36)
        Me.zzzcmdClark.TabIndex = 38
        Me.zzzcmdClark.Text = "Robins pk testing"
        Me.zzzcmdClark.UseVisualStyleBackColor = True
        '
        'chkDontProc
        '
        Me.chkDontProc.AutoSize = True
        Me.chkDontProc.Location = New System.Drawing.Point(501, 304)
        Me.chkDontProc.Name = "chkDontProc"
        Me.chkDontProc.Size = New System.Drawing.Size(121, 17)
        Me.chkDontProc.TabIndex = 37
        Me.chkDontProc.Text = "Dont Proc Rcv Pkts"
        Me.chkDontProc.UseVisualStyleBackColor = True
        '
        'zzzDebugLoopPK
        '
        Me.zzzDebugLoopPK.Location = New System.Drawing.Point(481, 246)
        Me.zzzDebugLoopPK.Name = "zzzDebugLoopPK"
        Me.zzzDebugLoopPK.Size = New System.Drawing.Size(141, 21)
        Me.zzzDebugLoopPK.TabIndex = 36
        Me.zzzDebugLoopPK.Text = "Loop packet"
        Me.zzzDebugLoopPK.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(46, 308)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(61, 13)
        Me.Label37.TabIndex = 35
        Me.Label37.Text = "Resp. Time"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(190, 308)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(30, 13)
        Me.Label36.TabIndex = 34
        Me.Label36.Text = "Max."
        '
        'lblMaxTime
        '
        Me.lblMaxTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMaxTime.Location = New System.Drawing.Point(151, 285)
        Me.lblMaxTime.Name = "lblMaxTime"
        Me.lblMaxTime.Size = New System.Drawing.Size(126, 20)
        Me.lblMaxTime.TabIndex = 33
        Me.lblMaxTime.Text = "0"
        Me.lblMaxTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkERpause
        '
        Me.chkERpause.AutoSize = True
        Me.chkERpause.Location = New System.Drawing.Point(19, 153)
        Me.chkERpause.Name = "chkERpause"
        Me.chkERpause.Size = New System.Drawing.Size(87, 17)
        Me.chkERpause.TabIndex = 32
        Me.chkERpause.Text = "Pause on Err"
        Me.chkERpause.UseVisualStyleBackColor = True
        '
        'chkAbort
        '
        Me.chkAbort.AutoSize = True
        Me.chkAbort.Location = New System.Drawing.Point(21, 119)
        Me.chkAbort.Name = "chkAbort"
        Me.chkAbort.Size = New System.Drawing.Size(41, 17)
        Me.chkAbort.TabIndex = 31
        Me.chkAbort.Text = "run"
        Me.chkAbort.UseVisualStyleBackColor = True
        '
        'lblDebugTime
        '
        Me.lblDebugTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDebugTime.Location = New System.Drawing.Point(19, 285)
        Me.lblDebugTime.Name = "lblDebugTime"
        Me.lblDebugTime.Size = New System.Drawing.Size(126, 20)
        Me.lblDebugTime.TabIndex = 30
        Me.lblDebugTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chkRun
        '
        Me.chkRun.AutoSize = True
        Me.chkRun.Checked = True
        Me.chkRun.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRun.Location = New System.Drawing.Point(19, 85)
        Me.chkRun.Name = "chkRun"
        Me.chkRun.Size = New System.Drawing.Size(85, 17)
        Me.chkRun.TabIndex = 4
        Me.chkRun.Text = "NOT! Pause"
        Me.chkRun.UseVisualStyleBackColor = True
        '
        'txtLoopCnt
        '
        Me.txtLoopCnt.Location = New System.Drawing.Point(361, 285)
        Me.txtLoopCnt.Name = "txtLoopCnt"
        Me.txtLoopCnt.Size = New System.Drawing.Size(108, 20)
        Me.txtLoopCnt.TabIndex = 3
        Me.txtLoopCnt.Text = "10"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(387, 308)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Loop Count"
        '
        'txtTest
        '
        Me.txtTest.Location = New System.Drawing.Point(139, 46)
        Me.txtTest.Multiline = True
        Me.txtTest.Name = "txtTest"
        Me.txtTest.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTest.Size = New System.Drawing.Size(331, 183)
        Me.txtTest.TabIndex = 1
        '
        'cmdTest
        '
        Me.cmdTest.Location = New System.Drawing.Point(19, 33)
        Me.cmdTest.Name = "cmdTest"
        Me.cmdTest.Size = New System.Drawing.Size(71, 21)
        Me.cmdTest.TabIndex = 0
        Me.cmdTest.Text = "Test"
        Me.cmdTest.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nupdnPort)
        Me.GroupBox1.Controls.Add(Me.cboIPAddy)
        Me.GroupBox1.Controls.Add(Me.radProtoUDP)
        Me.GroupBox1.Controls.Add(Me.radProtoTCP)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cmdConnect)
        Me.GroupBox1.Controls.Add(Me.txtPortNo)
        Me.GroupBox1.Location = New System.Drawing.Point(384, 33)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(313, 73)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Connection"
        '
        'nupdnPort
        '
        Me.nupdnPort.Location = New System.Drawing.Point(186, 19)
        Me.nupdnPort.Maximum = New Decimal(New Integer() {503, 0, 0, 0})
        Me.nupdnPort.Minimum = New Decimal(New Integer() {502, 0, 0, 0})
        Me.nupdnPort.Name = "nupdnPort"
        Me.nupdnPort.Size = New System.Drawing.Size(16, 20)
        Me.nupdnPort.TabIndex = 15
        Me.nupdnPort.Value = New Decimal(New Integer() {502, 0, 0, 0})
        '
        'cboIPAddy
        '
        Me.cboIPAddy.FormattingEnabled = True
        Me.cboIPAddy.Location = New System.Drawing.Point(12, 18)
        Me.cboIPAddy.Name = "cboIPAddy"
        Me.cboIPAddy.Size = New System.Drawing.Size(132, 21)
        Me.cboIPAddy.TabIndex = 14
        '
        'radProtoUDP
        '
        Me.radProtoUDP.AutoSize = True
        Me.radProtoUDP.Location = New System.Drawing.Point(260, 50)
        Me.radProtoUDP.Name = "radProtoUDP"
        Me.radProtoUDP.Size = New System.Drawing.Size(48, 17)
        Me.radProtoUDP.TabIndex = 6
        Me.radProtoUDP.Text = "UDP"
        Me.radProtoUDP.UseVisualStyleBackColor = True
        '
        'radProtoTCP
        '
        Me.radProtoTCP.AutoSize = True
        Me.radProtoTCP.Checked = True
        Me.radProtoTCP.Location = New System.Drawing.Point(208, 50)
        Me.radProtoTCP.Name = "radProtoTCP"
        Me.radProtoTCP.Size = New System.Drawing.Size(46, 17)
        Me.radProtoTCP.TabIndex = 5
        Me.radProtoTCP.TabStop = True
        Me.radProtoTCP.Text = "TCP"
        Me.radProtoTCP.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(154, 42)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(26, 13)
        Me.Label16.TabIndex = 4
        Me.Label16.Text = "Port"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(46, 42)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(58, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "IP Address"
        '
        'cmdConnect
        '
        Me.cmdConnect.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.cmdConnect.Location = New System.Drawing.Point(211, 19)
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(75, 20)
        Me.cmdConnect.TabIndex = 2
        Me.cmdConnect.Text = "Connect"
        Me.cmdConnect.UseVisualStyleBackColor = True
        '
        'txtPortNo
        '
        Me.txtPortNo.Location = New System.Drawing.Point(146, 19)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(40, 20)
        Me.txtPortNo.TabIndex = 1
        Me.txtPortNo.Text = "503"
        Me.txtPortNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'tDelay
        '
        Me.tDelay.Interval = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.EditToolStripMenuItem, Me.ViewToolStripMenuItem, Me.mnuUpgrade, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(710, 24)
        Me.MenuStrip1.TabIndex = 13
        Me.MenuStrip1.Text = "MenuStrip1"
        Me.MenuStrip1.Visible = True
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DownloadUserPgmToolStripMenuItem, Me.UpgradeMCodeFirmwareToolStripMenuItem, Me.SaveUsrDataTypMenuItem, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'DownloadUserPgmToolStripMenuItem
        '
        Me.DownloadUserPgmToolStripMenuItem.Name = "DownloadUserPgmToolStripMenuItem"
        Me.DownloadUserPgmToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.DownloadUserPgmToolStripMenuItem.Text = "Download user pgm."
        '
        'UpgradeMCodeFirmwareToolStripMenuItem
        '
        Me.UpgradeMCodeFirmwareToolStripMenuItem.Name = "UpgradeMCodeFirmwareToolStripMenuItem"
        Me.UpgradeMCodeFirmwareToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.UpgradeMCodeFirmwareToolStripMenuItem.Text = "Upgrade MCode firmware"
        Me.UpgradeMCodeFirmwareToolStripMenuItem.Visible = False
        '
        'SaveUsrDataTypMenuItem
        '
        Me.SaveUsrDataTypMenuItem.Name = "SaveUsrDataTypMenuItem"
        Me.SaveUsrDataTypMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.SaveUsrDataTypMenuItem.Text = "Save EIP User Defined Data Types"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(251, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSelectTftpd})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.EditToolStripMenuItem.Text = "&Edit"
        '
        'mnuSelectTftpd
        '
        Me.mnuSelectTftpd.Name = "mnuSelectTftpd"
        Me.mnuSelectTftpd.Size = New System.Drawing.Size(222, 22)
        Me.mnuSelectTftpd.Text = "Select && launch Tftpd Server"
        Me.mnuSelectTftpd.Visible = False
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PacketWatchToolStripMenuItem, Me.mnuGatewatSyncVisb, Me.mnuTFTPserver})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'PacketWatchToolStripMenuItem
        '
        Me.PacketWatchToolStripMenuItem.Name = "PacketWatchToolStripMenuItem"
        Me.PacketWatchToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.PacketWatchToolStripMenuItem.Text = "Packet Watch"
        '
        'mnuGatewatSyncVisb
        '
        Me.mnuGatewatSyncVisb.Name = "mnuGatewatSyncVisb"
        Me.mnuGatewatSyncVisb.Size = New System.Drawing.Size(154, 22)
        Me.mnuGatewatSyncVisb.Text = "Gateway Sync"
        '
        'mnuTFTPserver
        '
        Me.mnuTFTPserver.Name = "mnuTFTPserver"
        Me.mnuTFTPserver.Size = New System.Drawing.Size(154, 22)
        Me.mnuTFTPserver.Text = "TFTP Server"
        '
        'mnuUpgrade
        '
        Me.mnuUpgrade.Name = "mnuUpgrade"
        Me.mnuUpgrade.Size = New System.Drawing.Size(64, 20)
        Me.mnuUpgrade.Text = "Upgrade!"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'ofdOpenApp
        '
        Me.ofdOpenApp.ReadOnlyChecked = True
        Me.ofdOpenApp.RestoreDirectory = True
        Me.ofdOpenApp.ShowReadOnly = True
        Me.ofdOpenApp.Title = "Select Application to Download"
        '
        'ofdOpenTftpdFileName
        '
        Me.ofdOpenTftpdFileName.ReadOnlyChecked = True
        Me.ofdOpenTftpdFileName.RestoreDirectory = True
        Me.ofdOpenTftpdFileName.ShowReadOnly = True
        Me.ofdOpenTftpdFileName.Title = "Select Upgrade *.S19 filename "
        '
        'ofdOpenTftpdServer
        '
        Me.ofdOpenTftpdServer.ReadOnlyChecked = True
        Me.ofdOpenTftpdServer.RestoreDirectory = True
        Me.ofdOpenTftpdServer.ShowReadOnly = True
        Me.ofdOpenTftpdServer.Title = "Select Tftpd Server 'tftpd32.exe'"
        '
        'sfdSaveFile
        '
        Me.sfdSaveFile.CheckPathExists = False
        Me.sfdSaveFile.CreatePrompt = True
        '
        'fraNIC
        '
        Me.fraNIC.Controls.Add(Me.lblNICdesc)
        Me.fraNIC.Controls.Add(Me.cmdSelectNIC)
        Me.fraNIC.Controls.Add(Me.cmdRefNICs)
        Me.fraNIC.Controls.Add(Me.cboNICs)
        Me.fraNIC.Location = New System.Drawing.Point(46, 33)
        Me.fraNIC.Name = "fraNIC"
        Me.fraNIC.Size = New System.Drawing.Size(332, 73)
        Me.fraNIC.TabIndex = 14
        Me.fraNIC.TabStop = False
        Me.fraNIC.Text = "Adapter (NIC)"
        '
        'lblNICdesc
        '
        Me.lblNICdesc.Location = New System.Drawing.Point(9, 47)
        Me.lblNICdesc.Name = "lblNICdesc"
        Me.lblNICdesc.Size = New System.Drawing.Size(300, 23)
        Me.lblNICdesc.TabIndex = 3
        '
        'cmdSelectNIC
        '
        Me.cmdSelectNIC.Location = New System.Drawing.Point(246, 21)
        Me.cmdSelectNIC.Name = "cmdSelectNIC"
        Me.cmdSelectNIC.Size = New System.Drawing.Size(60, 21)
        Me.cmdSelectNIC.TabIndex = 2
        Me.cmdSelectNIC.Text = "Select"
        Me.cmdSelectNIC.UseVisualStyleBackColor = True
        '
        'cmdRefNICs
        '
        Me.cmdRefNICs.Location = New System.Drawing.Point(159, 21)
        Me.cmdRefNICs.Name = "cmdRefNICs"
        Me.cmdRefNICs.Size = New System.Drawing.Size(60, 21)
        Me.cmdRefNICs.TabIndex = 1
        Me.cmdRefNICs.Text = "Refresh"
        Me.cmdRefNICs.UseVisualStyleBackColor = True
        '
        'cboNICs
        '
        Me.cboNICs.FormattingEnabled = True
        Me.cboNICs.Location = New System.Drawing.Point(12, 21)
        Me.cboNICs.Name = "cboNICs"
        Me.cboNICs.Size = New System.Drawing.Size(131, 21)
        Me.cboNICs.TabIndex = 0
        '
        'ofdOpenUpgrade
        '
        Me.ofdOpenUpgrade.ReadOnlyChecked = True
        Me.ofdOpenUpgrade.RestoreDirectory = True
        Me.ofdOpenUpgrade.ShowReadOnly = True
        Me.ofdOpenUpgrade.Title = "Select Firmware File to Download"
        '
        'frmMain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(710, 641)
        Me.ControlBox = False
        Me.Controls.Add(Me.fraNIC)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.txtConnectBox)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CyriRio EtherNet/IP - MODBUS/TCP - MCode/TCP CFG GUI"
        Me.tabMain.ResumeLayout(False)
        Me.tabManMDbus.ResumeLayout(False)
        Me.tabManMDbus.PerformLayout()
        Me.fraRecvm.ResumeLayout(False)
        Me.fraRecvm.PerformLayout()
        Me.tabSEM.ResumeLayout(False)
        Me.tabSEM.PerformLayout()
        Me.tabMODBUS.ResumeLayout(False)
        Me.tabMDbus.ResumeLayout(False)
        Me.tabDVID.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tabMotion.ResumeLayout(False)
        Me.tabMotion.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabIO.ResumeLayout(False)
        Me.tabIO.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.fraModel.ResumeLayout(False)
        Me.fraModel.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.fraWC1.ResumeLayout(False)
        Me.fraWC1.PerformLayout()
        Me.tabConfig.ResumeLayout(False)
        Me.fraCC700.ResumeLayout(False)
        Me.fraCC700.PerformLayout()
        Me.fraEthVER.ResumeLayout(False)
        Me.fraEthVER.PerformLayout()
        Me.fraTftpdFile.ResumeLayout(False)
        Me.fraTftpdFile.PerformLayout()
        Me.fraTftpd.ResumeLayout(False)
        Me.fraTftpd.PerformLayout()
        Me.fraBroadcast.ResumeLayout(False)
        Me.fraBroadcast.PerformLayout()
        Me.fraIPaddy.ResumeLayout(False)
        Me.fraIPaddy.PerformLayout()
        Me.fraApp.ResumeLayout(False)
        Me.fraMAC.ResumeLayout(False)
        Me.fraMAC.PerformLayout()
        Me.tabEIP.ResumeLayout(False)
        Me.fraIOtest.ResumeLayout(False)
        Me.fraAssyObj.ResumeLayout(False)
        Me.fraAssyObj.PerformLayout()
        Me.fraIns112.ResumeLayout(False)
        Me.fraIns112.PerformLayout()
        Me.fraIns100.ResumeLayout(False)
        Me.fraIns100.PerformLayout()
        Me.tabPNIO.ResumeLayout(False)
        Me.fraPNIOdata.ResumeLayout(False)
        Me.tabIOdata.ResumeLayout(False)
        Me.tabIOouts.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.tabIOins.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.tabDevTest.ResumeLayout(False)
        Me.tabDevTest.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nupdnPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.fraNIC.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
