Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "    2. Designer"
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()


        '
        'lblSEMport
        '
        Me.lblSEMport.Text = "Alternate SEM Port"
        '
        'txtSEMaltPort
        '
        Me.txtSEMaltPort.Location = New System.Drawing.Point(14, 163)
        Me.txtSEMaltPort.Name = "txtSEMaltPort"
        Me.txtSEMaltPort.Size = New System.Drawing.Size(47, 20)
        Me.txtSEMaltPort.TabIndex = 45
        Me.txtSEMaltPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(16, 93)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(103, 13)
        Me.Label38.TabIndex = 13
        Me.Label38.Text = "Subnet Mask (DEC.)"
        '
        'cmdSubMSKwrite
        '
        Me.cmdSubMSKwrite.Location = New System.Drawing.Point(178, 70)
        Me.cmdSubMSKwrite.Name = "cmdSubMSKwrite"
        Me.cmdSubMSKwrite.Size = New System.Drawing.Size(43, 19)
        Me.cmdSubMSKwrite.TabIndex = 17
        Me.cmdSubMSKwrite.Text = "Write"
        Me.cmdSubMSKwrite.UseVisualStyleBackColor = True
        '
        'txtSubMsk0
        '
        Me.txtSubMsk0.Location = New System.Drawing.Point(137, 70)
        Me.txtSubMsk0.Name = "txtSubMsk0"
        Me.txtSubMsk0.Size = New System.Drawing.Size(35, 20)
        Me.txtSubMsk0.TabIndex = 16
        '
        'txtSubMsk1
        '
        Me.txtSubMsk1.Location = New System.Drawing.Point(96, 70)
        Me.txtSubMsk1.Name = "txtSubMsk1"
        Me.txtSubMsk1.Size = New System.Drawing.Size(35, 20)
        Me.txtSubMsk1.TabIndex = 15
        '
        'txtSubMsk2
        '
        Me.txtSubMsk2.Location = New System.Drawing.Point(55, 70)
        Me.txtSubMsk2.Name = "txtSubMsk2"
        Me.txtSubMsk2.Size = New System.Drawing.Size(35, 20)
        Me.txtSubMsk2.TabIndex = 14
        '
        'txtSubMsk3
        '
        Me.txtSubMsk3.Location = New System.Drawing.Point(14, 70)
        Me.txtSubMsk3.Name = "txtSubMsk3"
        Me.txtSubMsk3.Size = New System.Drawing.Size(35, 20)
        Me.txtSubMsk3.TabIndex = 13
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(16, 47)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(51, 13)
        Me.Label35.TabIndex = 6
        Me.Label35.Text = "IP (DEC.)"
        '
        'cmdIPaddywrite
        '
        Me.cmdIPaddywrite.Location = New System.Drawing.Point(178, 25)
        Me.cmdIPaddywrite.Name = "cmdIPaddywrite"
        Me.cmdIPaddywrite.Size = New System.Drawing.Size(43, 19)
        Me.cmdIPaddywrite.TabIndex = 12
        Me.cmdIPaddywrite.Text = "Write"
        Me.cmdIPaddywrite.UseVisualStyleBackColor = True
        '
        'cmdIPaddyread
        '
        Me.cmdIPaddyread.Location = New System.Drawing.Point(227, 79)
        Me.cmdIPaddyread.Name = "cmdIPaddyread"
        Me.cmdIPaddyread.Size = New System.Drawing.Size(58, 42)
        Me.cmdIPaddyread.TabIndex = 44
        Me.cmdIPaddyread.Text = "Read" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "  All"
        Me.cmdIPaddyread.UseVisualStyleBackColor = True
        '
        'txtIPaddy0
        '
        Me.txtIPaddy0.Location = New System.Drawing.Point(137, 24)
        Me.txtIPaddy0.Name = "txtIPaddy0"
        Me.txtIPaddy0.Size = New System.Drawing.Size(35, 20)
        Me.txtIPaddy0.TabIndex = 11
        '
        'txtIPaddy1
        '
        Me.txtIPaddy1.Location = New System.Drawing.Point(96, 24)
        Me.txtIPaddy1.Name = "txtIPaddy1"
        Me.txtIPaddy1.Size = New System.Drawing.Size(35, 20)
        Me.txtIPaddy1.TabIndex = 10
        '
        'txtIPaddy2
        '
        Me.txtIPaddy2.Location = New System.Drawing.Point(55, 24)
        Me.txtIPaddy2.Name = "txtIPaddy2"
        Me.txtIPaddy2.Size = New System.Drawing.Size(35, 20)
        Me.txtIPaddy2.TabIndex = 9
        '
        'txtIPaddy3
        '
        Me.txtIPaddy3.Location = New System.Drawing.Point(14, 24)
        Me.txtIPaddy3.Name = "txtIPaddy3"
        Me.txtIPaddy3.Size = New System.Drawing.Size(35, 20)
        Me.txtIPaddy3.TabIndex = 8
        '
        'fraMAC
        '
        Me.fraMAC.Controls.Add(Me.cmdCalcCK)
        Me.fraMAC.Controls.Add(Me.chkEIPenb)
        Me.fraMAC.Controls.Add(Me.txtSigCkSumL)
        Me.fraMAC.Controls.Add(Me.txtSigCkSumH)
        Me.fraMAC.Controls.Add(Me.txtSigName)
        Me.fraMAC.Controls.Add(Me.Label34)
        Me.fraMAC.Controls.Add(Me.txtMACaddy5)
        Me.fraMAC.Controls.Add(Me.txtMACaddy4)
        Me.fraMAC.Controls.Add(Me.txtMACaddy3)
        Me.fraMAC.Controls.Add(Me.txtMACaddy2)
        Me.fraMAC.Controls.Add(Me.txtMACaddy1)
        Me.fraMAC.Controls.Add(Me.Label33)
        Me.fraMAC.Controls.Add(Me.txtUnLockMAC)
        Me.fraMAC.Controls.Add(Me.cmdWriteMAC)
        Me.fraMAC.Controls.Add(Me.cmdReadMAC)
        Me.fraMAC.Controls.Add(Me.txtMACaddy0)
        Me.fraMAC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraMAC.Location = New System.Drawing.Point(17, 5)
        Me.fraMAC.Name = "fraMAC"
        Me.fraMAC.Size = New System.Drawing.Size(288, 67)
        Me.fraMAC.TabIndex = 0
        Me.fraMAC.TabStop = False
        Me.fraMAC.Text = "MAC Address"
        '
        'cmdCalcCK
        '
        Me.cmdCalcCK.Location = New System.Drawing.Point(508, 44)
        Me.cmdCalcCK.Name = "cmdCalcCK"
        Me.cmdCalcCK.Size = New System.Drawing.Size(70, 19)
        Me.cmdCalcCK.TabIndex = 67
        Me.cmdCalcCK.Text = "Calc CKSM"
        Me.cmdCalcCK.UseVisualStyleBackColor = True
        '
        'chkEIPenb
        '
        Me.chkEIPenb.AutoSize = True
        Me.chkEIPenb.Location = New System.Drawing.Point(417, 45)
        Me.chkEIPenb.Name = "chkEIPenb"
        Me.chkEIPenb.Size = New System.Drawing.Size(83, 17)
        Me.chkEIPenb.TabIndex = 66
        Me.chkEIPenb.Text = "EtherNet/IP"
        Me.chkEIPenb.UseVisualStyleBackColor = True
        '
        'txtSigCkSumL
        '
        Me.txtSigCkSumL.Enabled = False
        Me.txtSigCkSumL.Location = New System.Drawing.Point(478, 17)
        Me.txtSigCkSumL.Name = "txtSigCkSumL"
        Me.txtSigCkSumL.Size = New System.Drawing.Size(38, 20)
        Me.txtSigCkSumL.TabIndex = 65
        Me.txtSigCkSumL.Text = "255"
        '
        'txtSigCkSumH
        '
        Me.txtSigCkSumH.Enabled = False
        Me.txtSigCkSumH.Location = New System.Drawing.Point(435, 17)
        Me.txtSigCkSumH.Name = "txtSigCkSumH"
        Me.txtSigCkSumH.Size = New System.Drawing.Size(38, 20)
        Me.txtSigCkSumH.TabIndex = 64
        Me.txtSigCkSumH.Text = "255"
        '
        'txtSigName
        '
        Me.txtSigName.Enabled = False
        Me.txtSigName.Location = New System.Drawing.Point(392, 17)
        Me.txtSigName.Name = "txtSigName"
        Me.txtSigName.Size = New System.Drawing.Size(38, 20)
        Me.txtSigName.TabIndex = 63
        Me.txtSigName.Text = "255"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(22, 50)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(41, 13)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = " (DEC.)"
        '
        'txtMACaddy5
        '
        Me.txtMACaddy5.Location = New System.Drawing.Point(18, 27)
        Me.txtMACaddy5.Name = "txtMACaddy5"
        Me.txtMACaddy5.Size = New System.Drawing.Size(25, 20)
        Me.txtMACaddy5.TabIndex = 0
        '
        'txtMACaddy4
        '
        Me.txtMACaddy4.Location = New System.Drawing.Point(49, 27)
        Me.txtMACaddy4.Name = "txtMACaddy4"
        Me.txtMACaddy4.Size = New System.Drawing.Size(25, 20)
        Me.txtMACaddy4.TabIndex = 1
        '
        'txtMACaddy3
        '
        Me.txtMACaddy3.Location = New System.Drawing.Point(80, 27)
        Me.txtMACaddy3.Name = "txtMACaddy3"
        Me.txtMACaddy3.Size = New System.Drawing.Size(25, 20)
        Me.txtMACaddy3.TabIndex = 2
        '
        'txtMACaddy2
        '
        Me.txtMACaddy2.Location = New System.Drawing.Point(111, 27)
        Me.txtMACaddy2.Name = "txtMACaddy2"
        Me.txtMACaddy2.Size = New System.Drawing.Size(25, 20)
        Me.txtMACaddy2.TabIndex = 3
        '
        'txtMACaddy1
        '
        Me.txtMACaddy1.Location = New System.Drawing.Point(142, 27)
        Me.txtMACaddy1.Name = "txtMACaddy1"
        Me.txtMACaddy1.Size = New System.Drawing.Size(25, 20)
        Me.txtMACaddy1.TabIndex = 4
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(307, 45)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(69, 13)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Unlock Code"
        '
        'txtUnLockMAC
        '
        Me.txtUnLockMAC.Location = New System.Drawing.Point(300, 17)
        Me.txtUnLockMAC.Name = "txtUnLockMAC"
        Me.txtUnLockMAC.Size = New System.Drawing.Size(79, 20)
        Me.txtUnLockMAC.TabIndex = 6
        '
        'cmdWriteMAC
        '
        Me.cmdWriteMAC.Location = New System.Drawing.Point(534, 19)
        Me.cmdWriteMAC.Name = "cmdWriteMAC"
        Me.cmdWriteMAC.Size = New System.Drawing.Size(43, 19)
        Me.cmdWriteMAC.TabIndex = 7
        Me.cmdWriteMAC.Text = "Write"
        Me.cmdWriteMAC.UseVisualStyleBackColor = True
        '
        'cmdReadMAC
        '
        Me.cmdReadMAC.Location = New System.Drawing.Point(204, 27)
        Me.cmdReadMAC.Name = "cmdReadMAC"
        Me.cmdReadMAC.Size = New System.Drawing.Size(43, 19)
        Me.cmdReadMAC.TabIndex = 61
        Me.cmdReadMAC.Text = "Read"
        Me.cmdReadMAC.UseVisualStyleBackColor = True
        '
        'txtMACaddy0
        '
        Me.txtMACaddy0.Location = New System.Drawing.Point(173, 27)
        Me.txtMACaddy0.Name = "txtMACaddy0"
        Me.txtMACaddy0.Size = New System.Drawing.Size(25, 20)
        Me.txtMACaddy0.TabIndex = 5
        '
        'tabEIP
        '
        Me.tabEIP.Controls.Add(Me.fraIOtest)
        Me.tabEIP.Controls.Add(Me.fraAssyObj)
        Me.tabEIP.Location = New System.Drawing.Point(4, 22)
        Me.tabEIP.Name = "tabEIP"
        Me.tabEIP.Size = New System.Drawing.Size(643, 468)
        Me.tabEIP.TabIndex = 5
        Me.tabEIP.Text = "E.I.P."
        Me.tabEIP.UseVisualStyleBackColor = True
        '
        'fraIOtest
        '
        Me.fraIOtest.Controls.Add(Me.cboIOtest)
        Me.fraIOtest.Controls.Add(Me.cmdSetIOtest)
        Me.fraIOtest.Controls.Add(Me.cmdGetIOtest)
        Me.fraIOtest.Location = New System.Drawing.Point(15, 409)
        Me.fraIOtest.Name = "fraIOtest"
        Me.fraIOtest.Size = New System.Drawing.Size(221, 48)
        Me.fraIOtest.TabIndex = 5
        Me.fraIOtest.TabStop = False
        Me.fraIOtest.Text = "I/O Implicit connection test"
        '
        'cboIOtest
        '
        Me.cboIOtest.FormattingEnabled = True
        Me.cboIOtest.Location = New System.Drawing.Point(8, 19)
        Me.cboIOtest.Name = "cboIOtest"
        Me.cboIOtest.Size = New System.Drawing.Size(64, 21)
        Me.cboIOtest.TabIndex = 3
        '
        'cmdSetIOtest
        '
        Me.cmdSetIOtest.Location = New System.Drawing.Point(148, 19)
        Me.cmdSetIOtest.Name = "cmdSetIOtest"
        Me.cmdSetIOtest.Size = New System.Drawing.Size(49, 20)
        Me.cmdSetIOtest.TabIndex = 2
        Me.cmdSetIOtest.Text = "Set"
        Me.cmdSetIOtest.UseVisualStyleBackColor = True
        '
        'cmdGetIOtest
        '
        Me.cmdGetIOtest.Location = New System.Drawing.Point(89, 19)
        Me.cmdGetIOtest.Name = "cmdGetIOtest"
        Me.cmdGetIOtest.Size = New System.Drawing.Size(49, 20)
        Me.cmdGetIOtest.TabIndex = 1
        Me.cmdGetIOtest.Text = "Get"
        Me.cmdGetIOtest.UseVisualStyleBackColor = True
        '
        'fraAssyObj
        '
        Me.fraAssyObj.Controls.Add(Me.lblEIPwarning)
        Me.fraAssyObj.Controls.Add(Me.cmdSetAsyObj)
        Me.fraAssyObj.Controls.Add(Me.cmdGetAsyObj)
        Me.fraAssyObj.Controls.Add(Me.fraIns112)
        Me.fraAssyObj.Controls.Add(Me.fraIns100)
        Me.fraAssyObj.Location = New System.Drawing.Point(13, 41)
        Me.fraAssyObj.Name = "fraAssyObj"
        Me.fraAssyObj.Size = New System.Drawing.Size(613, 357)
        Me.fraAssyObj.TabIndex = 2
        Me.fraAssyObj.TabStop = False
        Me.fraAssyObj.Text = "Assembly Object (0x04)"
        '
        'lblEIPwarning
        '
        Me.lblEIPwarning.AutoSize = True
        Me.lblEIPwarning.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblEIPwarning.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEIPwarning.ForeColor = System.Drawing.Color.Red
        Me.lblEIPwarning.Location = New System.Drawing.Point(390, 34)
        Me.lblEIPwarning.Name = "lblEIPwarning"
        Me.lblEIPwarning.Size = New System.Drawing.Size(204, 18)
        Me.lblEIPwarning.TabIndex = 2
        Me.lblEIPwarning.Text = "Valid for E.I.P. Devices Only"
        '
        'cmdSetAsyObj
        '
        Me.cmdSetAsyObj.Enabled = False
        Me.cmdSetAsyObj.Location = New System.Drawing.Point(528, 306)
        Me.cmdSetAsyObj.Name = "cmdSetAsyObj"
        Me.cmdSetAsyObj.Size = New System.Drawing.Size(66, 27)
        Me.cmdSetAsyObj.TabIndex = 4
        Me.cmdSetAsyObj.Text = "Set"
        Me.cmdSetAsyObj.UseVisualStyleBackColor = True
        '
        'cmdGetAsyObj
        '
        Me.cmdGetAsyObj.Location = New System.Drawing.Point(423, 306)
        Me.cmdGetAsyObj.Name = "cmdGetAsyObj"
        Me.cmdGetAsyObj.Size = New System.Drawing.Size(66, 27)
        Me.cmdGetAsyObj.TabIndex = 3
        Me.cmdGetAsyObj.Text = "Get"
        Me.cmdGetAsyObj.UseVisualStyleBackColor = True
        '
        'fraIns112
        '
        Me.fraIns112.Controls.Add(Me.Label66)
        Me.fraIns112.Controls.Add(Me.cboAOins112_14)
        Me.fraIns112.Controls.Add(Me.Label65)
        Me.fraIns112.Controls.Add(Me.Label64)
        Me.fraIns112.Controls.Add(Me.Label63)
        Me.fraIns112.Controls.Add(Me.Label62)
        Me.fraIns112.Controls.Add(Me.Label61)
        Me.fraIns112.Controls.Add(Me.Label60)
        Me.fraIns112.Controls.Add(Me.Label59)
        Me.fraIns112.Controls.Add(Me.Label58)
        Me.fraIns112.Controls.Add(Me.Label57)
        Me.fraIns112.Controls.Add(Me.Label56)
        Me.fraIns112.Controls.Add(Me.Label55)
        Me.fraIns112.Controls.Add(Me.Label54)
        Me.fraIns112.Controls.Add(Me.Label53)
        Me.fraIns112.Controls.Add(Me.Label52)
        Me.fraIns112.Controls.Add(Me.cboAOins112_13)
        Me.fraIns112.Controls.Add(Me.cboAOins112_12)
        Me.fraIns112.Controls.Add(Me.cboAOins112_11)
        Me.fraIns112.Controls.Add(Me.cboAOins112_10)
        Me.fraIns112.Controls.Add(Me.cboAOins112_9)
        Me.fraIns112.Controls.Add(Me.cboAOins112_8)
        Me.fraIns112.Controls.Add(Me.cboAOins112_7)
        Me.fraIns112.Controls.Add(Me.cboAOins112_6)
        Me.fraIns112.Controls.Add(Me.cboAOins112_5)
        Me.fraIns112.Controls.Add(Me.cboAOins112_4)
        Me.fraIns112.Controls.Add(Me.cboAOins112_3)
        Me.fraIns112.Controls.Add(Me.cboAOins112_2)
        Me.fraIns112.Controls.Add(Me.cboAOins112_1)
        Me.fraIns112.Controls.Add(Me.cboAOins112_0)
        Me.fraIns112.Location = New System.Drawing.Point(243, 74)
        Me.fraIns112.Name = "fraIns112"
        Me.fraIns112.Size = New System.Drawing.Size(351, 217)
        Me.fraIns112.TabIndex = 1
        Me.fraIns112.TabStop = False
        Me.fraIns112.Text = "Instance 112 - Output (O -> T)"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Location = New System.Drawing.Point(289, 239)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(40, 13)
        Me.Label66.TabIndex = 30
        Me.Label66.Text = "USINT"
        Me.Label66.Visible = False
        '
        'cboAOins112_14
        '
        Me.cboAOins112_14.Enabled = False
        Me.cboAOins112_14.FormattingEnabled = True
        Me.cboAOins112_14.Location = New System.Drawing.Point(188, 231)
        Me.cboAOins112_14.Name = "cboAOins112_14"
        Me.cboAOins112_14.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_14.TabIndex = 29
        Me.cboAOins112_14.Text = "pad"
        Me.cboAOins112_14.Visible = False
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(289, 212)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(40, 13)
        Me.Label65.TabIndex = 28
        Me.Label65.Text = "USINT"
        Me.Label65.Visible = False
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(289, 169)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(40, 13)
        Me.Label64.TabIndex = 27
        Me.Label64.Text = "USINT"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(289, 142)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(40, 13)
        Me.Label63.TabIndex = 26
        Me.Label63.Text = "USINT"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(289, 115)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(33, 13)
        Me.Label62.TabIndex = 25
        Me.Label62.Text = "DINT"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(289, 88)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(33, 13)
        Me.Label61.TabIndex = 24
        Me.Label61.Text = "DINT"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(287, 61)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(33, 13)
        Me.Label60.TabIndex = 23
        Me.Label60.Text = "DINT"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(287, 271)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(40, 13)
        Me.Label59.TabIndex = 22
        Me.Label59.Text = "USINT"
        Me.Label59.Visible = False
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(287, 34)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(40, 13)
        Me.Label58.TabIndex = 21
        Me.Label58.Text = "USINT"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(120, 169)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(40, 13)
        Me.Label57.TabIndex = 20
        Me.Label57.Text = "USINT"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(120, 142)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(40, 13)
        Me.Label56.TabIndex = 19
        Me.Label56.Text = "USINT"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(120, 115)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(33, 13)
        Me.Label55.TabIndex = 18
        Me.Label55.Text = "DINT"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(120, 88)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(33, 13)
        Me.Label54.TabIndex = 17
        Me.Label54.Text = "DINT"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(120, 61)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(33, 13)
        Me.Label53.TabIndex = 16
        Me.Label53.Text = "DINT"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(120, 31)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(33, 13)
        Me.Label52.TabIndex = 15
        Me.Label52.Text = "DINT"
        '
        'cboAOins112_13
        '
        Me.cboAOins112_13.Enabled = False
        Me.cboAOins112_13.FormattingEnabled = True
        Me.cboAOins112_13.Location = New System.Drawing.Point(188, 204)
        Me.cboAOins112_13.Name = "cboAOins112_13"
        Me.cboAOins112_13.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_13.TabIndex = 14
        Me.cboAOins112_13.Text = "pad"
        Me.cboAOins112_13.Visible = False
        '
        'cboAOins112_12
        '
        Me.cboAOins112_12.FormattingEnabled = True
        Me.cboAOins112_12.Location = New System.Drawing.Point(188, 161)
        Me.cboAOins112_12.Name = "cboAOins112_12"
        Me.cboAOins112_12.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_12.TabIndex = 13
        '
        'cboAOins112_11
        '
        Me.cboAOins112_11.FormattingEnabled = True
        Me.cboAOins112_11.Location = New System.Drawing.Point(188, 134)
        Me.cboAOins112_11.Name = "cboAOins112_11"
        Me.cboAOins112_11.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_11.TabIndex = 12
        '
        'cboAOins112_10
        '
        Me.cboAOins112_10.FormattingEnabled = True
        Me.cboAOins112_10.Location = New System.Drawing.Point(188, 107)
        Me.cboAOins112_10.Name = "cboAOins112_10"
        Me.cboAOins112_10.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_10.TabIndex = 11
        '
        'cboAOins112_9
        '
        Me.cboAOins112_9.FormattingEnabled = True
        Me.cboAOins112_9.Location = New System.Drawing.Point(188, 80)
        Me.cboAOins112_9.Name = "cboAOins112_9"
        Me.cboAOins112_9.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_9.TabIndex = 10
        '
        'cboAOins112_8
        '
        Me.cboAOins112_8.FormattingEnabled = True
        Me.cboAOins112_8.Location = New System.Drawing.Point(188, 53)
        Me.cboAOins112_8.Name = "cboAOins112_8"
        Me.cboAOins112_8.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_8.TabIndex = 9
        '
        'cboAOins112_7
        '
        Me.cboAOins112_7.Enabled = False
        Me.cboAOins112_7.FormattingEnabled = True
        Me.cboAOins112_7.Location = New System.Drawing.Point(188, 263)
        Me.cboAOins112_7.Name = "cboAOins112_7"
        Me.cboAOins112_7.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_7.TabIndex = 8
        Me.cboAOins112_7.Text = "pad"
        Me.cboAOins112_7.Visible = False
        '
        'cboAOins112_6
        '
        Me.cboAOins112_6.FormattingEnabled = True
        Me.cboAOins112_6.Location = New System.Drawing.Point(188, 26)
        Me.cboAOins112_6.Name = "cboAOins112_6"
        Me.cboAOins112_6.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_6.TabIndex = 7
        '
        'cboAOins112_5
        '
        Me.cboAOins112_5.FormattingEnabled = True
        Me.cboAOins112_5.Location = New System.Drawing.Point(21, 161)
        Me.cboAOins112_5.Name = "cboAOins112_5"
        Me.cboAOins112_5.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_5.TabIndex = 6
        '
        'cboAOins112_4
        '
        Me.cboAOins112_4.FormattingEnabled = True
        Me.cboAOins112_4.Location = New System.Drawing.Point(21, 134)
        Me.cboAOins112_4.Name = "cboAOins112_4"
        Me.cboAOins112_4.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_4.TabIndex = 5
        '
        'cboAOins112_3
        '
        Me.cboAOins112_3.FormattingEnabled = True
        Me.cboAOins112_3.Location = New System.Drawing.Point(21, 107)
        Me.cboAOins112_3.Name = "cboAOins112_3"
        Me.cboAOins112_3.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_3.TabIndex = 4
        '
        'cboAOins112_2
        '
        Me.cboAOins112_2.FormattingEnabled = True
        Me.cboAOins112_2.Location = New System.Drawing.Point(21, 80)
        Me.cboAOins112_2.Name = "cboAOins112_2"
        Me.cboAOins112_2.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_2.TabIndex = 3
        '
        'cboAOins112_1
        '
        Me.cboAOins112_1.FormattingEnabled = True
        Me.cboAOins112_1.Location = New System.Drawing.Point(21, 53)
        Me.cboAOins112_1.Name = "cboAOins112_1"
        Me.cboAOins112_1.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_1.TabIndex = 2
        '
        'cboAOins112_0
        '
        Me.cboAOins112_0.FormattingEnabled = True
        Me.cboAOins112_0.Location = New System.Drawing.Point(21, 26)
        Me.cboAOins112_0.Name = "cboAOins112_0"
        Me.cboAOins112_0.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins112_0.TabIndex = 1
        '
        'fraIns100
        '
        Me.fraIns100.Controls.Add(Me.zzzButton3)
        Me.fraIns100.Controls.Add(Me.zzzzDebug)
        Me.fraIns100.Controls.Add(Me.Label51)
        Me.fraIns100.Controls.Add(Me.Label50)
        Me.fraIns100.Controls.Add(Me.Label49)
        Me.fraIns100.Controls.Add(Me.Label48)
        Me.fraIns100.Controls.Add(Me.Label47)
        Me.fraIns100.Controls.Add(Me.Label46)
        Me.fraIns100.Controls.Add(Me.Label45)
        Me.fraIns100.Controls.Add(Me.Label44)
        Me.fraIns100.Controls.Add(Me.cboAOins100_7)
        Me.fraIns100.Controls.Add(Me.cboAOins100_6)
        Me.fraIns100.Controls.Add(Me.cboAOins100_5)
        Me.fraIns100.Controls.Add(Me.cboAOins100_4)
        Me.fraIns100.Controls.Add(Me.cboAOins100_3)
        Me.fraIns100.Controls.Add(Me.cboAOins100_2)
        Me.fraIns100.Controls.Add(Me.cboAOins100_1)
        Me.fraIns100.Controls.Add(Me.cboAOins100_0)
        Me.fraIns100.Location = New System.Drawing.Point(22, 74)
        Me.fraIns100.Name = "fraIns100"
        Me.fraIns100.Size = New System.Drawing.Size(201, 214)
        Me.fraIns100.TabIndex = 0
        Me.fraIns100.TabStop = False
        Me.fraIns100.Text = "Instance 100 - Input (T->O)"
        '
        'zzzButton3
        '
        Me.zzzButton3.Location = New System.Drawing.Point(138, 264)
        Me.zzzButton3.Name = "zzzButton3"
        Me.zzzButton3.Size = New System.Drawing.Size(35, 17)
        Me.zzzButton3.TabIndex = 17
        Me.zzzButton3.Text = "Button3"
        Me.zzzButton3.UseVisualStyleBackColor = True
        Me.zzzButton3.Visible = False
        '
        'zzzzDebug
        '
        Me.zzzzDebug.Location = New System.Drawing.Point(69, 259)
        Me.zzzzDebug.Name = "zzzzDebug"
        Me.zzzzDebug.Size = New System.Drawing.Size(49, 23)
        Me.zzzzDebug.TabIndex = 16
        Me.zzzzDebug.Text = "test"
        Me.zzzzDebug.UseVisualStyleBackColor = True
        Me.zzzzDebug.Visible = False
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(125, 177)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(33, 13)
        Me.Label51.TabIndex = 15
        Me.Label51.Text = "DINT"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(125, 150)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(33, 13)
        Me.Label50.TabIndex = 14
        Me.Label50.Text = "DINT"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(125, 123)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(33, 13)
        Me.Label49.TabIndex = 13
        Me.Label49.Text = "DINT"
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(125, 231)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(40, 13)
        Me.Label48.TabIndex = 12
        Me.Label48.Text = "USINT"
        Me.Label48.Visible = False
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(125, 204)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(40, 13)
        Me.Label47.TabIndex = 11
        Me.Label47.Text = "USINT"
        Me.Label47.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(125, 96)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(40, 13)
        Me.Label46.TabIndex = 10
        Me.Label46.Text = "USINT"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(125, 69)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(36, 13)
        Me.Label45.TabIndex = 9
        Me.Label45.Text = "BOOL"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(125, 40)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(36, 13)
        Me.Label44.TabIndex = 8
        Me.Label44.Text = "BOOL"
        '
        'cboAOins100_7
        '
        Me.cboAOins100_7.FormattingEnabled = True
        Me.cboAOins100_7.Location = New System.Drawing.Point(19, 169)
        Me.cboAOins100_7.Name = "cboAOins100_7"
        Me.cboAOins100_7.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins100_7.TabIndex = 7
        '
        'cboAOins100_6
        '
        Me.cboAOins100_6.FormattingEnabled = True
        Me.cboAOins100_6.Location = New System.Drawing.Point(19, 142)
        Me.cboAOins100_6.Name = "cboAOins100_6"
        Me.cboAOins100_6.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins100_6.TabIndex = 6
        '
        'cboAOins100_5
        '
        Me.cboAOins100_5.FormattingEnabled = True
        Me.cboAOins100_5.Location = New System.Drawing.Point(19, 115)
        Me.cboAOins100_5.Name = "cboAOins100_5"
        Me.cboAOins100_5.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins100_5.TabIndex = 5
        '
        'cboAOins100_4
        '
        Me.cboAOins100_4.Enabled = False
        Me.cboAOins100_4.FormattingEnabled = True
        Me.cboAOins100_4.Location = New System.Drawing.Point(18, 223)
        Me.cboAOins100_4.Name = "cboAOins100_4"
        Me.cboAOins100_4.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins100_4.TabIndex = 4
        Me.cboAOins100_4.Text = "pad"
        Me.cboAOins100_4.Visible = False
        '
        'cboAOins100_3
        '
        Me.cboAOins100_3.Enabled = False
        Me.cboAOins100_3.FormattingEnabled = True
        Me.cboAOins100_3.Location = New System.Drawing.Point(18, 196)
        Me.cboAOins100_3.Name = "cboAOins100_3"
        Me.cboAOins100_3.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins100_3.TabIndex = 3
        Me.cboAOins100_3.Text = "pad"
        Me.cboAOins100_3.Visible = False
        '
        'cboAOins100_2
        '
        Me.cboAOins100_2.FormattingEnabled = True
        Me.cboAOins100_2.Location = New System.Drawing.Point(19, 88)
        Me.cboAOins100_2.Name = "cboAOins100_2"
        Me.cboAOins100_2.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins100_2.TabIndex = 2
        '
        'cboAOins100_1
        '
        Me.cboAOins100_1.FormattingEnabled = True
        Me.cboAOins100_1.Location = New System.Drawing.Point(19, 61)
        Me.cboAOins100_1.Name = "cboAOins100_1"
        Me.cboAOins100_1.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins100_1.TabIndex = 1
        '
        'cboAOins100_0
        '
        Me.cboAOins100_0.FormattingEnabled = True
        Me.cboAOins100_0.Location = New System.Drawing.Point(19, 34)
        Me.cboAOins100_0.Name = "cboAOins100_0"
        Me.cboAOins100_0.Size = New System.Drawing.Size(86, 21)
        Me.cboAOins100_0.TabIndex = 0
        '
        'tabPNIO
        '
        Me.tabPNIO.Controls.Add(Me.cmdPNIOdef)
        Me.tabPNIO.Controls.Add(Me.cmdPNIOset)
        Me.tabPNIO.Controls.Add(Me.cmdPNIOget)
        Me.tabPNIO.Controls.Add(Me.fraPNIOdata)
        Me.tabPNIO.Location = New System.Drawing.Point(4, 22)
        Me.tabPNIO.Name = "tabPNIO"
        Me.tabPNIO.Size = New System.Drawing.Size(643, 468)
        Me.tabPNIO.TabIndex = 6
        Me.tabPNIO.Text = "PROFINET"
        Me.tabPNIO.UseVisualStyleBackColor = True
        '
        'cmdPNIOdef
        '
        Me.cmdPNIOdef.Location = New System.Drawing.Point(42, 429)
        Me.cmdPNIOdef.Name = "cmdPNIOdef"
        Me.cmdPNIOdef.Size = New System.Drawing.Size(66, 27)
        Me.cmdPNIOdef.TabIndex = 7
        Me.cmdPNIOdef.Text = "Defaults"
        Me.cmdPNIOdef.UseVisualStyleBackColor = True
        '
        'cmdPNIOset
        '
        Me.cmdPNIOset.Location = New System.Drawing.Point(560, 429)
        Me.cmdPNIOset.Name = "cmdPNIOset"
        Me.cmdPNIOset.Size = New System.Drawing.Size(66, 27)
        Me.cmdPNIOset.TabIndex = 6
        Me.cmdPNIOset.Text = "Set"
        Me.cmdPNIOset.UseVisualStyleBackColor = True
        '
        'cmdPNIOget
        '
        Me.cmdPNIOget.Location = New System.Drawing.Point(455, 429)
        Me.cmdPNIOget.Name = "cmdPNIOget"
        Me.cmdPNIOget.Size = New System.Drawing.Size(66, 27)
        Me.cmdPNIOget.TabIndex = 5
        Me.cmdPNIOget.Text = "Get"
        Me.cmdPNIOget.UseVisualStyleBackColor = True
        '
        'fraPNIOdata
        '
        Me.fraPNIOdata.Controls.Add(Me.tabIOdata)
        Me.fraPNIOdata.Location = New System.Drawing.Point(12, 30)
        Me.fraPNIOdata.Name = "fraPNIOdata"
        Me.fraPNIOdata.Size = New System.Drawing.Size(622, 381)
        Me.fraPNIOdata.TabIndex = 0
        Me.fraPNIOdata.TabStop = False
        Me.fraPNIOdata.Text = "IO Data "
        '
        'tabIOdata
        '
        Me.tabIOdata.Controls.Add(Me.tabIOouts)
        Me.tabIOdata.Controls.Add(Me.tabIOins)
        Me.tabIOdata.Location = New System.Drawing.Point(20, 19)
        Me.tabIOdata.Name = "tabIOdata"
        Me.tabIOdata.SelectedIndex = 0
        Me.tabIOdata.Size = New System.Drawing.Size(583, 356)
        Me.tabIOdata.TabIndex = 0
        '
        'tabIOouts
        '
        Me.tabIOouts.Controls.Add(Me.lblO38)
        Me.tabIOouts.Controls.Add(Me.Label141)
        Me.tabIOouts.Controls.Add(Me.lblO37)
        Me.tabIOouts.Controls.Add(Me.Label143)
        Me.tabIOouts.Controls.Add(Me.lblO36)
        Me.tabIOouts.Controls.Add(Me.Label113)
        Me.tabIOouts.Controls.Add(Me.lblO35)
        Me.tabIOouts.Controls.Add(Me.Label115)
        Me.tabIOouts.Controls.Add(Me.lblO34)
        Me.tabIOouts.Controls.Add(Me.Label117)
        Me.tabIOouts.Controls.Add(Me.lblO33)
        Me.tabIOouts.Controls.Add(Me.Label119)
        Me.tabIOouts.Controls.Add(Me.lblO32)
        Me.tabIOouts.Controls.Add(Me.Label121)
        Me.tabIOouts.Controls.Add(Me.lblO31)
        Me.tabIOouts.Controls.Add(Me.Label123)
        Me.tabIOouts.Controls.Add(Me.lblO30)
        Me.tabIOouts.Controls.Add(Me.Label125)
        Me.tabIOouts.Controls.Add(Me.lblO29)
        Me.tabIOouts.Controls.Add(Me.Label127)
        Me.tabIOouts.Controls.Add(Me.lblO28)
        Me.tabIOouts.Controls.Add(Me.Label129)
        Me.tabIOouts.Controls.Add(Me.lblO27)
        Me.tabIOouts.Controls.Add(Me.Label131)
        Me.tabIOouts.Controls.Add(Me.lblO26)
        Me.tabIOouts.Controls.Add(Me.Label133)
        Me.tabIOouts.Controls.Add(Me.lblO25)
        Me.tabIOouts.Controls.Add(Me.Label135)
        Me.tabIOouts.Controls.Add(Me.lblO24)
        Me.tabIOouts.Controls.Add(Me.Label137)
        Me.tabIOouts.Controls.Add(Me.lblO23)
        Me.tabIOouts.Controls.Add(Me.Label139)
        Me.tabIOouts.Controls.Add(Me.lblO22)
        Me.tabIOouts.Controls.Add(Me.Label85)
        Me.tabIOouts.Controls.Add(Me.lblO21)
        Me.tabIOouts.Controls.Add(Me.Label87)
        Me.tabIOouts.Controls.Add(Me.lblO20)
        Me.tabIOouts.Controls.Add(Me.Label105)
        Me.tabIOouts.Controls.Add(Me.lblO19)
        Me.tabIOouts.Controls.Add(Me.Label107)
        Me.tabIOouts.Controls.Add(Me.lblO18)
        Me.tabIOouts.Controls.Add(Me.Label109)
        Me.tabIOouts.Controls.Add(Me.lblO17)
        Me.tabIOouts.Controls.Add(Me.Label111)
        Me.tabIOouts.Controls.Add(Me.lblO16)
        Me.tabIOouts.Controls.Add(Me.Label69)
        Me.tabIOouts.Controls.Add(Me.lblO15)
        Me.tabIOouts.Controls.Add(Me.Label71)
        Me.tabIOouts.Controls.Add(Me.lblO14)
        Me.tabIOouts.Controls.Add(Me.Label73)
        Me.tabIOouts.Controls.Add(Me.lblO13)
        Me.tabIOouts.Controls.Add(Me.Label75)
        Me.tabIOouts.Controls.Add(Me.lblO12)
        Me.tabIOouts.Controls.Add(Me.Label77)
        Me.tabIOouts.Controls.Add(Me.lblO11)
        Me.tabIOouts.Controls.Add(Me.Label79)
        Me.tabIOouts.Controls.Add(Me.lblO10)
        Me.tabIOouts.Controls.Add(Me.Label81)
        Me.tabIOouts.Controls.Add(Me.lblO9)
        Me.tabIOouts.Controls.Add(Me.Label83)
        Me.tabIOouts.Controls.Add(Me.lblO8)
        Me.tabIOouts.Controls.Add(Me.Label101)
        Me.tabIOouts.Controls.Add(Me.lblO7)
        Me.tabIOouts.Controls.Add(Me.Label103)
        Me.tabIOouts.Controls.Add(Me.lblO6)
        Me.tabIOouts.Controls.Add(Me.Label89)
        Me.tabIOouts.Controls.Add(Me.lblO5)
        Me.tabIOouts.Controls.Add(Me.Label91)
        Me.tabIOouts.Controls.Add(Me.lblO4)
        Me.tabIOouts.Controls.Add(Me.Label93)
        Me.tabIOouts.Controls.Add(Me.lblO3)
        Me.tabIOouts.Controls.Add(Me.Label95)
        Me.tabIOouts.Controls.Add(Me.lblO2)
        Me.tabIOouts.Controls.Add(Me.Label97)
        Me.tabIOouts.Controls.Add(Me.lblO1)
        Me.tabIOouts.Controls.Add(Me.Label99)
        Me.tabIOouts.Controls.Add(Me.GroupBox7)
        Me.tabIOouts.Location = New System.Drawing.Point(4, 22)
        Me.tabIOouts.Name = "tabIOouts"
        Me.tabIOouts.Padding = New System.Windows.Forms.Padding(3)
        Me.tabIOouts.Size = New System.Drawing.Size(575, 330)
        Me.tabIOouts.TabIndex = 0
        Me.tabIOouts.Text = "Outputs"
        Me.tabIOouts.UseVisualStyleBackColor = True
        '
        'lblO38
        '
        Me.lblO38.BackColor = System.Drawing.Color.White
        Me.lblO38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO38.Location = New System.Drawing.Point(412, 295)
        Me.lblO38.Name = "lblO38"
        Me.lblO38.Size = New System.Drawing.Size(55, 18)
        Me.lblO38.TabIndex = 101
        Me.lblO38.Tag = "l38"
        Me.lblO38.Text = "IS"
        Me.lblO38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label141
        '
        Me.Label141.Location = New System.Drawing.Point(473, 298)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(96, 13)
        Me.Label141.TabIndex = 100
        Me.Label141.Tag = "r38"
        Me.Label141.Text = "Register 38 (Str)"
        '
        'lblO37
        '
        Me.lblO37.BackColor = System.Drawing.Color.LightGray
        Me.lblO37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO37.Location = New System.Drawing.Point(412, 275)
        Me.lblO37.Name = "lblO37"
        Me.lblO37.Size = New System.Drawing.Size(55, 18)
        Me.lblO37.TabIndex = 99
        Me.lblO37.Tag = "l37"
        Me.lblO37.Text = "VM"
        Me.lblO37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label143
        '
        Me.Label143.Location = New System.Drawing.Point(473, 278)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(96, 13)
        Me.Label143.TabIndex = 98
        Me.Label143.Tag = "r37"
        Me.Label143.Text = "Register 37 (Tggl)"
        '
        'lblO36
        '
        Me.lblO36.BackColor = System.Drawing.Color.LightGray
        Me.lblO36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO36.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblO36.Location = New System.Drawing.Point(412, 255)
        Me.lblO36.Name = "lblO36"
        Me.lblO36.Size = New System.Drawing.Size(55, 18)
        Me.lblO36.TabIndex = 97
        Me.lblO36.Tag = "l36"
        Me.lblO36.Text = "Reg 17-24"
        Me.lblO36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label113
        '
        Me.Label113.Location = New System.Drawing.Point(473, 258)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(96, 13)
        Me.Label113.TabIndex = 96
        Me.Label113.Tag = "r36"
        Me.Label113.Text = "Register 36 (Tggl)"
        '
        'lblO35
        '
        Me.lblO35.BackColor = System.Drawing.Color.LightGray
        Me.lblO35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO35.Location = New System.Drawing.Point(412, 235)
        Me.lblO35.Name = "lblO35"
        Me.lblO35.Size = New System.Drawing.Size(55, 18)
        Me.lblO35.TabIndex = 95
        Me.lblO35.Tag = "l35"
        Me.lblO35.Text = "Reg 9-16"
        Me.lblO35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label115
        '
        Me.Label115.Location = New System.Drawing.Point(473, 238)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(96, 13)
        Me.Label115.TabIndex = 94
        Me.Label115.Tag = "r35"
        Me.Label115.Text = "Register 35 (Tggl)"
        '
        'lblO34
        '
        Me.lblO34.BackColor = System.Drawing.Color.LightGray
        Me.lblO34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO34.Location = New System.Drawing.Point(412, 215)
        Me.lblO34.Name = "lblO34"
        Me.lblO34.Size = New System.Drawing.Size(55, 18)
        Me.lblO34.TabIndex = 93
        Me.lblO34.Tag = "l34"
        Me.lblO34.Text = "Reg 1-8"
        Me.lblO34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label117
        '
        Me.Label117.Location = New System.Drawing.Point(473, 218)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(96, 13)
        Me.Label117.TabIndex = 92
        Me.Label117.Tag = "r34"
        Me.Label117.Text = "Register 34 (Tggl)"
        '
        'lblO33
        '
        Me.lblO33.BackColor = System.Drawing.Color.White
        Me.lblO33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO33.Location = New System.Drawing.Point(412, 195)
        Me.lblO33.Name = "lblO33"
        Me.lblO33.Size = New System.Drawing.Size(55, 18)
        Me.lblO33.TabIndex = 91
        Me.lblO33.Tag = "l33"
        Me.lblO33.Text = "MU"
        Me.lblO33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label119
        '
        Me.Label119.Location = New System.Drawing.Point(473, 198)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(96, 13)
        Me.Label119.TabIndex = 90
        Me.Label119.Tag = "r33"
        Me.Label119.Text = "Register 33 (Str)"
        '
        'lblO32
        '
        Me.lblO32.BackColor = System.Drawing.Color.White
        Me.lblO32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO32.Location = New System.Drawing.Point(412, 175)
        Me.lblO32.Name = "lblO32"
        Me.lblO32.Size = New System.Drawing.Size(55, 18)
        Me.lblO32.TabIndex = 89
        Me.lblO32.Tag = "l32"
        Me.lblO32.Text = "OS"
        Me.lblO32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label121
        '
        Me.Label121.Location = New System.Drawing.Point(473, 178)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(96, 13)
        Me.Label121.TabIndex = 88
        Me.Label121.Tag = "r32"
        Me.Label121.Text = "Register 32 (Str)"
        '
        'lblO31
        '
        Me.lblO31.BackColor = System.Drawing.Color.LightGray
        Me.lblO31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO31.Location = New System.Drawing.Point(412, 155)
        Me.lblO31.Name = "lblO31"
        Me.lblO31.Size = New System.Drawing.Size(55, 18)
        Me.lblO31.TabIndex = 87
        Me.lblO31.Tag = "l31"
        Me.lblO31.Text = "Reg. 11"
        Me.lblO31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label123
        '
        Me.Label123.Location = New System.Drawing.Point(473, 158)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(96, 13)
        Me.Label123.TabIndex = 86
        Me.Label123.Tag = "r31"
        Me.Label123.Text = "Register 31 (Tggl)"
        '
        'lblO30
        '
        Me.lblO30.BackColor = System.Drawing.Color.LightGray
        Me.lblO30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO30.Location = New System.Drawing.Point(412, 135)
        Me.lblO30.Name = "lblO30"
        Me.lblO30.Size = New System.Drawing.Size(55, 18)
        Me.lblO30.TabIndex = 85
        Me.lblO30.Tag = "l30"
        Me.lblO30.Text = "Reg. 10"
        Me.lblO30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label125
        '
        Me.Label125.Location = New System.Drawing.Point(473, 138)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(96, 13)
        Me.Label125.TabIndex = 84
        Me.Label125.Tag = "r30"
        Me.Label125.Text = "Register 30 (Tggl)"
        '
        'lblO29
        '
        Me.lblO29.BackColor = System.Drawing.Color.LightGray
        Me.lblO29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO29.Location = New System.Drawing.Point(412, 115)
        Me.lblO29.Name = "lblO29"
        Me.lblO29.Size = New System.Drawing.Size(55, 18)
        Me.lblO29.TabIndex = 83
        Me.lblO29.Tag = "l29"
        Me.lblO29.Text = "Reg. 9"
        Me.lblO29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label127
        '
        Me.Label127.Location = New System.Drawing.Point(473, 118)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(96, 13)
        Me.Label127.TabIndex = 82
        Me.Label127.Tag = "r29"
        Me.Label127.Text = "Register 29 (Tggl)"
        '
        'lblO28
        '
        Me.lblO28.BackColor = System.Drawing.Color.White
    End Sub

#End Region

End Class
