Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'lblOid_05
        '
        Me.lblOid_05.Size = New System.Drawing.Size(30, 13)
        Me.lblOid_05.TabIndex = 7
        Me.lblOid_05.Text = "0x05"
        '
        'lblOid_04
        '
        Me.lblOid_04.AutoSize = True
        Me.lblOid_04.Location = New System.Drawing.Point(21, 132)
        Me.lblOid_04.Name = "lblOid_04"
        Me.lblOid_04.Size = New System.Drawing.Size(30, 13)
        Me.lblOid_04.TabIndex = 6
        Me.lblOid_04.Text = "0x04"
        '
        'lblOid_03
        '
        Me.lblOid_03.AutoSize = True
        Me.lblOid_03.Location = New System.Drawing.Point(21, 111)
        Me.lblOid_03.Name = "lblOid_03"
        Me.lblOid_03.Size = New System.Drawing.Size(30, 13)
        Me.lblOid_03.TabIndex = 5
        Me.lblOid_03.Text = "0x03"
        '
        'lblOid_02
        '
        Me.lblOid_02.AutoSize = True
        Me.lblOid_02.Location = New System.Drawing.Point(21, 90)
        Me.lblOid_02.Name = "lblOid_02"
        Me.lblOid_02.Size = New System.Drawing.Size(30, 13)
        Me.lblOid_02.TabIndex = 4
        Me.lblOid_02.Text = "0x02"
        '
        'lblOid_01
        '
        Me.lblOid_01.AutoSize = True
        Me.lblOid_01.Location = New System.Drawing.Point(21, 69)
        Me.lblOid_01.Name = "lblOid_01"
        Me.lblOid_01.Size = New System.Drawing.Size(30, 13)
        Me.lblOid_01.TabIndex = 3
        Me.lblOid_01.Text = "0x01"
        '
        'lblOid_00
        '
        Me.lblOid_00.AutoSize = True
        Me.lblOid_00.Location = New System.Drawing.Point(21, 48)
        Me.lblOid_00.Name = "lblOid_00"
        Me.lblOid_00.Size = New System.Drawing.Size(30, 13)
        Me.lblOid_00.TabIndex = 2
        Me.lblOid_00.Text = "0x00"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(89, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(75, 13)
        Me.Label21.TabIndex = 1
        Me.Label21.Text = "Object Data"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(6, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(59, 13)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "Object Id"
        '
        'tabMotion
        '
        Me.tabMotion.Controls.Add(Me.txtMotTransID)
        Me.tabMotion.Controls.Add(Me.Label32)
        Me.tabMotion.Controls.Add(Me.GroupBox3)
        Me.tabMotion.Location = New System.Drawing.Point(4, 22)
        Me.tabMotion.Name = "tabMotion"
        Me.tabMotion.Padding = New System.Windows.Forms.Padding(3)
        Me.tabMotion.Size = New System.Drawing.Size(629, 288)
        Me.tabMotion.TabIndex = 1
        Me.tabMotion.Text = "Motion"
        Me.tabMotion.UseVisualStyleBackColor = True
        '
        'txtMotTransID
        '
        Me.txtMotTransID.Location = New System.Drawing.Point(98, 8)
        Me.txtMotTransID.Name = "txtMotTransID"
        Me.txtMotTransID.Size = New System.Drawing.Size(45, 20)
        Me.txtMotTransID.TabIndex = 3
        Me.txtMotTransID.Text = "1"
        Me.txtMotTransID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(15, 11)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(77, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Transaction ID"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmdWriteER)
        Me.GroupBox3.Controls.Add(Me.cmdReadER)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.txtER)
        Me.GroupBox3.Controls.Add(Me.Label31)
        Me.GroupBox3.Controls.Add(Me.cmdReadV)
        Me.GroupBox3.Controls.Add(Me.txtV)
        Me.GroupBox3.Controls.Add(Me.Label30)
        Me.GroupBox3.Controls.Add(Me.cmdReadP)
        Me.GroupBox3.Controls.Add(Me.txtP)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.cmdReadMV)
        Me.GroupBox3.Controls.Add(Me.txtMV)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.cmdWriteSL)
        Me.GroupBox3.Controls.Add(Me.txtSL)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Controls.Add(Me.cmdWriteMR)
        Me.GroupBox3.Controls.Add(Me.txtMR)
        Me.GroupBox3.Controls.Add(Me.Label26)
        Me.GroupBox3.Controls.Add(Me.cmdWriteMA)
        Me.GroupBox3.Controls.Add(Me.txtMA)
        Me.GroupBox3.Controls.Add(Me.Label25)
        Me.GroupBox3.Controls.Add(Me.cmdWriteVM)
        Me.GroupBox3.Controls.Add(Me.cmdReadVM)
        Me.GroupBox3.Controls.Add(Me.txtVM)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Controls.Add(Me.cmdWriteVI)
        Me.GroupBox3.Controls.Add(Me.cmdReadVI)
        Me.GroupBox3.Controls.Add(Me.txtVI)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.cmdWriteD)
        Me.GroupBox3.Controls.Add(Me.cmdReadD)
        Me.GroupBox3.Controls.Add(Me.txtDECL)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.cmdWriteA)
        Me.GroupBox3.Controls.Add(Me.cmdReadA)
        Me.GroupBox3.Controls.Add(Me.txtACCL)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 34)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(617, 248)
        Me.GroupBox3.TabIndex = 1
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Motion"
        '
        'cmdWriteER
        '
        Me.cmdWriteER.Location = New System.Drawing.Point(310, 222)
        Me.cmdWriteER.Name = "cmdWriteER"
        Me.cmdWriteER.Size = New System.Drawing.Size(44, 19)
        Me.cmdWriteER.TabIndex = 41
        Me.cmdWriteER.Tag = "w21"
        Me.cmdWriteER.Text = "Write"
        Me.cmdWriteER.UseVisualStyleBackColor = True
        '
        'cmdReadER
        '
        Me.cmdReadER.Location = New System.Drawing.Point(260, 222)
        Me.cmdReadER.Name = "cmdReadER"
        Me.cmdReadER.Size = New System.Drawing.Size(44, 19)
        Me.cmdReadER.TabIndex = 40
        Me.cmdReadER.Tag = "r21"
        Me.cmdReadER.Text = "Read"
        Me.cmdReadER.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label39.Location = New System.Drawing.Point(128, 224)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(34, 13)
        Me.Label39.TabIndex = 39
        Me.Label39.Text = "Error"
        '
        'txtER
        '
        Me.txtER.Location = New System.Drawing.Point(168, 221)
        Me.txtER.Name = "txtER"
        Me.txtER.Size = New System.Drawing.Size(85, 20)
        Me.txtER.TabIndex = 38
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(301, 77)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(15, 13)
        Me.Label31.TabIndex = 37
        Me.Label31.Text = "V"
        '
        'cmdReadV
        '
        Me.cmdReadV.Location = New System.Drawing.Point(436, 77)
        Me.cmdReadV.Name = "cmdReadV"
        Me.cmdReadV.Size = New System.Drawing.Size(44, 19)
        Me.cmdReadV.TabIndex = 36
        Me.cmdReadV.Tag = "r85"
        Me.cmdReadV.Text = "Read"
        Me.cmdReadV.UseVisualStyleBackColor = True
        '
        'txtV
        '
        Me.txtV.Location = New System.Drawing.Point(345, 74)
        Me.txtV.Name = "txtV"
        Me.txtV.Size = New System.Drawing.Size(85, 20)
        Me.txtV.TabIndex = 35
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(301, 51)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(32, 13)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "POS"
        '
        'cmdReadP
        '
        Me.cmdReadP.Location = New System.Drawing.Point(436, 48)
        Me.cmdReadP.Name = "cmdReadP"
        Me.cmdReadP.Size = New System.Drawing.Size(44, 19)
        Me.cmdReadP.TabIndex = 33
        Me.cmdReadP.Tag = "r57"
        Me.cmdReadP.Text = "Read"
        Me.cmdReadP.UseVisualStyleBackColor = True
        '
        'txtP
        '
        Me.txtP.Location = New System.Drawing.Point(345, 48)
        Me.txtP.Name = "txtP"
        Me.txtP.Size = New System.Drawing.Size(85, 20)
        Me.txtP.TabIndex = 32
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(301, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(25, 13)
        Me.Label29.TabIndex = 31
        Me.Label29.Text = "MV"
        '
        'cmdReadMV
        '
        Me.cmdReadMV.Location = New System.Drawing.Point(436, 22)
        Me.cmdReadMV.Name = "cmdReadMV"
        Me.cmdReadMV.Size = New System.Drawing.Size(44, 19)
        Me.cmdReadMV.TabIndex = 29
        Me.cmdReadMV.Tag = "r4A"
        Me.cmdReadMV.Text = "Read"
        Me.cmdReadMV.UseVisualStyleBackColor = True
        '
        'txtMV
        '
        Me.txtMV.Location = New System.Drawing.Point(345, 22)
        Me.txtMV.Name = "txtMV"
        Me.txtMV.Size = New System.Drawing.Size(85, 20)
        Me.txtMV.TabIndex = 28
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(6, 181)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(34, 13)
        Me.Label28.TabIndex = 27
        Me.Label28.Text = "Slew"
        '
        'cmdWriteSL
        '
        Me.cmdWriteSL.Location = New System.Drawing.Point(181, 178)
        Me.cmdWriteSL.Name = "cmdWriteSL"
        Me.cmdWriteSL.Size = New System.Drawing.Size(44, 19)
        Me.cmdWriteSL.TabIndex = 26
        Me.cmdWriteSL.Tag = "w78"
        Me.cmdWriteSL.Text = "Write"
        Me.cmdWriteSL.UseVisualStyleBackColor = True
        '
        'txtSL
        '
        Me.txtSL.Location = New System.Drawing.Point(50, 178)
        Me.txtSL.Name = "txtSL"
        Me.txtSL.Size = New System.Drawing.Size(125, 20)
        Me.txtSL.TabIndex = 24
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(6, 155)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(25, 13)
        Me.Label27.TabIndex = 23
        Me.Label27.Text = "MR"
        '
        'cmdWriteMR
        '
        Me.cmdWriteMR.Location = New System.Drawing.Point(181, 152)
        Me.cmdWriteMR.Name = "cmdWriteMR"
        Me.cmdWriteMR.Size = New System.Drawing.Size(44, 19)
        Me.cmdWriteMR.TabIndex = 22
        Me.cmdWriteMR.Tag = "w46"
        Me.cmdWriteMR.Text = "Write"
        Me.cmdWriteMR.UseVisualStyleBackColor = True
        '
        'txtMR
        '
        Me.txtMR.Location = New System.Drawing.Point(50, 152)
        Me.txtMR.Name = "txtMR"
        Me.txtMR.Size = New System.Drawing.Size(125, 20)
        Me.txtMR.TabIndex = 20
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(6, 129)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(25, 13)
        Me.Label26.TabIndex = 19
        Me.Label26.Text = "MA"
        '
        'cmdWriteMA
        '
        Me.cmdWriteMA.Location = New System.Drawing.Point(181, 126)
        Me.cmdWriteMA.Name = "cmdWriteMA"
        Me.cmdWriteMA.Size = New System.Drawing.Size(44, 19)
        Me.cmdWriteMA.TabIndex = 18
        Me.cmdWriteMA.Tag = "w43"
        Me.cmdWriteMA.Text = "Write"
        Me.cmdWriteMA.UseVisualStyleBackColor = True
        '
        'txtMA
        '
        Me.txtMA.Location = New System.Drawing.Point(50, 126)
        Me.txtMA.Name = "txtMA"
        Me.txtMA.Size = New System.Drawing.Size(125, 20)
        Me.txtMA.TabIndex = 16
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(6, 103)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(25, 13)
        Me.Label25.TabIndex = 15
        Me.Label25.Text = "VM"
        '
        'cmdWriteVM
        '
        Me.cmdWriteVM.Location = New System.Drawing.Point(231, 100)
        Me.cmdWriteVM.Name = "cmdWriteVM"
        Me.cmdWriteVM.Size = New System.Drawing.Size(44, 19)
        Me.cmdWriteVM.TabIndex = 14
        Me.cmdWriteVM.Tag = "w8B"
        Me.cmdWriteVM.Text = "Write"
        Me.cmdWriteVM.UseVisualStyleBackColor = True
        '
        'cmdReadVM
        '
        Me.cmdReadVM.Location = New System.Drawing.Point(181, 100)
        Me.cmdReadVM.Name = "cmdReadVM"
        Me.cmdReadVM.Size = New System.Drawing.Size(44, 19)
        Me.cmdReadVM.TabIndex = 13
        Me.cmdReadVM.Tag = "r8B"
        Me.cmdReadVM.Text = "Read"
        Me.cmdReadVM.UseVisualStyleBackColor = True
        '
        'txtVM
        '
        Me.txtVM.Location = New System.Drawing.Point(50, 100)
        Me.txtVM.Name = "txtVM"
        Me.txtVM.Size = New System.Drawing.Size(125, 20)
        Me.txtVM.TabIndex = 12
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(6, 77)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(19, 13)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "VI"
        '
        'cmdWriteVI
        '
        Me.cmdWriteVI.Location = New System.Drawing.Point(231, 74)
        Me.cmdWriteVI.Name = "cmdWriteVI"
        Me.cmdWriteVI.Size = New System.Drawing.Size(44, 19)
        Me.cmdWriteVI.TabIndex = 10
        Me.cmdWriteVI.Tag = "w89"
        Me.cmdWriteVI.Text = "Write"
        Me.cmdWriteVI.UseVisualStyleBackColor = True
        '
        'cmdReadVI
        '
        Me.cmdReadVI.Location = New System.Drawing.Point(181, 74)
        Me.cmdReadVI.Name = "cmdReadVI"
        Me.cmdReadVI.Size = New System.Drawing.Size(44, 19)
        Me.cmdReadVI.TabIndex = 9
        Me.cmdReadVI.Tag = "r89"
        Me.cmdReadVI.Text = "Read"
        Me.cmdReadVI.UseVisualStyleBackColor = True
        '
        'txtVI
        '
        Me.txtVI.Location = New System.Drawing.Point(50, 74)
        Me.txtVI.Name = "txtVI"
        Me.txtVI.Size = New System.Drawing.Size(125, 20)
        Me.txtVI.TabIndex = 8
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(6, 51)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 13)
        Me.Label23.TabIndex = 7
        Me.Label23.Text = "DECL"
        '
        'cmdWriteD
        '
        Me.cmdWriteD.Location = New System.Drawing.Point(231, 48)
        Me.cmdWriteD.Name = "cmdWriteD"
        Me.cmdWriteD.Size = New System.Drawing.Size(44, 19)
        Me.cmdWriteD.TabIndex = 6
        Me.cmdWriteD.Tag = "w18"
        Me.cmdWriteD.Text = "Write"
        Me.cmdWriteD.UseVisualStyleBackColor = True
        '
        'cmdReadD
        '
        Me.cmdReadD.Location = New System.Drawing.Point(181, 48)
        Me.cmdReadD.Name = "cmdReadD"
        Me.cmdReadD.Size = New System.Drawing.Size(44, 19)
        Me.cmdReadD.TabIndex = 5
        Me.cmdReadD.Tag = "r18"
        Me.cmdReadD.Text = "Read"
        Me.cmdReadD.UseVisualStyleBackColor = True
        '
        'txtDECL
        '
        Me.txtDECL.Location = New System.Drawing.Point(50, 48)
        Me.txtDECL.Name = "txtDECL"
        Me.txtDECL.Size = New System.Drawing.Size(125, 20)
        Me.txtDECL.TabIndex = 4
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(6, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 13)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "ACCL"
        '
        'cmdWriteA
        '
        Me.cmdWriteA.Location = New System.Drawing.Point(231, 22)
        Me.cmdWriteA.Name = "cmdWriteA"
        Me.cmdWriteA.Size = New System.Drawing.Size(44, 19)
        Me.cmdWriteA.TabIndex = 2
        Me.cmdWriteA.Tag = "w00"
        Me.cmdWriteA.Text = "Write"
        Me.cmdWriteA.UseVisualStyleBackColor = True
        '
        'cmdReadA
        '
        Me.cmdReadA.Location = New System.Drawing.Point(181, 22)
        Me.cmdReadA.Name = "cmdReadA"
        Me.cmdReadA.Size = New System.Drawing.Size(44, 19)
        Me.cmdReadA.TabIndex = 1
        Me.cmdReadA.Tag = "r00"
        Me.cmdReadA.Text = "Read"
        Me.cmdReadA.UseVisualStyleBackColor = True
        '
        'txtACCL
        '
        Me.txtACCL.Location = New System.Drawing.Point(50, 22)
        Me.txtACCL.Name = "txtACCL"
        Me.txtACCL.Size = New System.Drawing.Size(125, 20)
        Me.txtACCL.TabIndex = 0
        '
        'tabIO
        '
        Me.tabIO.Controls.Add(Me.GroupBox4)
        Me.tabIO.Controls.Add(Me.txtIOTransID)
        Me.tabIO.Controls.Add(Me.Label40)
        Me.tabIO.Location = New System.Drawing.Point(4, 22)
        Me.tabIO.Name = "tabIO"
        Me.tabIO.Size = New System.Drawing.Size(629, 288)
        Me.tabIO.TabIndex = 2
        Me.tabIO.Text = "I/O"
        Me.tabIO.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.fraModel)
        Me.GroupBox4.Controls.Add(Me.chkIN4)
        Me.GroupBox4.Controls.Add(Me.chkIN3)
        Me.GroupBox4.Controls.Add(Me.chkIN2)
        Me.GroupBox4.Controls.Add(Me.chkIN1)
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.fraWC1)
        Me.GroupBox4.Controls.Add(Me.chkC4)
        Me.GroupBox4.Controls.Add(Me.chkC3)
        Me.GroupBox4.Controls.Add(Me.chkC2)
        Me.GroupBox4.Controls.Add(Me.cmdWriteCoil)
        Me.GroupBox4.Controls.Add(Me.chkC1)
        Me.GroupBox4.Controls.Add(Me.cmdDiscInputs)
        Me.GroupBox4.Controls.Add(Me.txtIN)
        Me.GroupBox4.Controls.Add(Me.txtReadCoils)
        Me.GroupBox4.Controls.Add(Me.cmdReadCoils)
        Me.GroupBox4.Location = New System.Drawing.Point(20, 37)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(589, 234)
        Me.GroupBox4.TabIndex = 6
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "I/O"
        '
        'fraModel
        '
        Me.fraModel.Controls.Add(Me.radMDrvAll)
        Me.fraModel.Controls.Add(Me.radLEX17)
        Me.fraModel.Controls.Add(Me.radLEX23)
        Me.fraModel.Location = New System.Drawing.Point(453, 43)
        Me.fraModel.Name = "fraModel"
        Me.fraModel.Size = New System.Drawing.Size(122, 149)
        Me.fraModel.TabIndex = 17
        Me.fraModel.TabStop = False
        Me.fraModel.Text = "Drive Type"
        '
        'radMDrvAll
        '
        Me.radMDrvAll.AutoSize = True
        Me.radMDrvAll.Location = New System.Drawing.Point(10, 110)
        Me.radMDrvAll.Name = "radMDrvAll"
        Me.radMDrvAll.Size = New System.Drawing.Size(95, 17)
        Me.radMDrvAll.TabIndex = 2
        Me.radMDrvAll.Text = "Classic CyriRio"
        Me.radMDrvAll.UseVisualStyleBackColor = True
        Me.radMDrvAll.Visible = False
        '
        'radLEX17
        '
        Me.radLEX17.AutoSize = True
        Me.radLEX17.Location = New System.Drawing.Point(10, 71)
        Me.radLEX17.Name = "radLEX17"
        Me.radLEX17.Size = New System.Drawing.Size(63, 17)
        Me.radLEX17.TabIndex = 1
        Me.radLEX17.Text = "LMD 17"
        Me.radLEX17.UseVisualStyleBackColor = True
        '
        'radLEX23
        '
        Me.radLEX23.AutoSize = True
        Me.radLEX23.Checked = True
        Me.radLEX23.Location = New System.Drawing.Point(10, 32)
        Me.radLEX23.Name = "radLEX23"
        Me.radLEX23.Size = New System.Drawing.Size(80, 17)
        Me.radLEX23.TabIndex = 0
        Me.radLEX23.TabStop = True
        Me.radLEX23.Text = "LMD 23/34"
        Me.radLEX23.UseVisualStyleBackColor = True
        '
        'chkIN4
        '
        Me.chkIN4.AutoSize = True
        Me.chkIN4.Enabled = False
        Me.chkIN4.Location = New System.Drawing.Point(379, 43)
        Me.chkIN4.Name = "chkIN4"
        Me.chkIN4.Size = New System.Drawing.Size(59, 17)
        Me.chkIN4.TabIndex = 16
        Me.chkIN4.Text = "Input 4"
        Me.chkIN4.UseVisualStyleBackColor = True
        '
        'chkIN3
        '
        Me.chkIN3.AutoSize = True
        Me.chkIN3.Enabled = False
        Me.chkIN3.Location = New System.Drawing.Point(320, 43)
        Me.chkIN3.Name = "chkIN3"
        Me.chkIN3.Size = New System.Drawing.Size(59, 17)
        Me.chkIN3.TabIndex = 15
        Me.chkIN3.Text = "Input 3"
        Me.chkIN3.UseVisualStyleBackColor = True
        '
        'chkIN2
        '
        Me.chkIN2.AutoSize = True
        Me.chkIN2.Enabled = False
        Me.chkIN2.Location = New System.Drawing.Point(261, 43)
        Me.chkIN2.Name = "chkIN2"
        Me.chkIN2.Size = New System.Drawing.Size(59, 17)
        Me.chkIN2.TabIndex = 14
        Me.chkIN2.Text = "Input 2"
        Me.chkIN2.UseVisualStyleBackColor = True
        '
        'chkIN1
        '
        Me.chkIN1.AutoSize = True
        Me.chkIN1.Enabled = False
        Me.chkIN1.Location = New System.Drawing.Point(202, 43)
        Me.chkIN1.Name = "chkIN1"
        Me.chkIN1.Size = New System.Drawing.Size(59, 17)
        Me.chkIN1.TabIndex = 13
        Me.chkIN1.Text = "Input 1"
        Me.chkIN1.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.radOut4)
        Me.GroupBox6.Controls.Add(Me.radOut3)
        Me.GroupBox6.Controls.Add(Me.radOut2)
        Me.GroupBox6.Controls.Add(Me.radOut1)
        Me.GroupBox6.Location = New System.Drawing.Point(210, 81)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(214, 66)
        Me.GroupBox6.TabIndex = 12
        Me.GroupBox6.TabStop = False
        '
        'radOut4
        '
        Me.radOut4.AutoSize = True
        Me.radOut4.Location = New System.Drawing.Point(160, 28)
        Me.radOut4.Name = "radOut4"
        Me.radOut4.Size = New System.Drawing.Size(48, 17)
        Me.radOut4.TabIndex = 3
        Me.radOut4.TabStop = True
        Me.radOut4.Text = "Out4"
        Me.radOut4.UseVisualStyleBackColor = True
        '
        'radOut3
        '
        Me.radOut3.AutoSize = True
        Me.radOut3.Location = New System.Drawing.Point(108, 28)
        Me.radOut3.Name = "radOut3"
        Me.radOut3.Size = New System.Drawing.Size(48, 17)
        Me.radOut3.TabIndex = 2
        Me.radOut3.TabStop = True
        Me.radOut3.Text = "Out3"
        Me.radOut3.UseVisualStyleBackColor = True
        '
        'radOut2
        '
        Me.radOut2.AutoSize = True
        Me.radOut2.Location = New System.Drawing.Point(56, 28)
        Me.radOut2.Name = "radOut2"
        Me.radOut2.Size = New System.Drawing.Size(48, 17)
        Me.radOut2.TabIndex = 1
        Me.radOut2.TabStop = True
        Me.radOut2.Text = "Out2"
        Me.radOut2.UseVisualStyleBackColor = True
        '
        'radOut1
        '
        Me.radOut1.AutoSize = True
        Me.radOut1.Location = New System.Drawing.Point(4, 28)
        Me.radOut1.Name = "radOut1"
        Me.radOut1.Size = New System.Drawing.Size(48, 17)
        Me.radOut1.TabIndex = 0
        Me.radOut1.TabStop = True
        Me.radOut1.Text = "Out1"
        Me.radOut1.UseVisualStyleBackColor = True
        '
        'fraWC1
        '
        Me.fraWC1.Controls.Add(Me.radCoff)
        Me.fraWC1.Controls.Add(Me.radCact)
        Me.fraWC1.Location = New System.Drawing.Point(122, 81)
        Me.fraWC1.Name = "fraWC1"
        Me.fraWC1.Size = New System.Drawing.Size(72, 66)
        Me.fraWC1.TabIndex = 11
        Me.fraWC1.TabStop = False
        '
        'radCoff
        '
        Me.radCoff.AutoSize = True
        Me.radCoff.Checked = True
        Me.radCoff.Location = New System.Drawing.Point(5, 37)
        Me.radCoff.Name = "radCoff"
        Me.radCoff.Size = New System.Drawing.Size(39, 17)
        Me.radCoff.TabIndex = 1
        Me.radCoff.TabStop = True
        Me.radCoff.Text = "Off"
        Me.radCoff.UseVisualStyleBackColor = True
        '
        'radCact
        '
        Me.radCact.AutoSize = True
        Me.radCact.Location = New System.Drawing.Point(5, 15)
        Me.radCact.Name = "radCact"
        Me.radCact.Size = New System.Drawing.Size(55, 17)
        Me.radCact.TabIndex = 0
        Me.radCact.TabStop = True
        Me.radCact.Text = "Active"
        Me.radCact.UseVisualStyleBackColor = True
        '
        'chkC4
        '
        Me.chkC4.AutoSize = True
        Me.chkC4.Enabled = False
        Me.chkC4.Location = New System.Drawing.Point(328, 210)
        Me.chkC4.Name = "chkC4"
        Me.chkC4.Size = New System.Drawing.Size(49, 17)
        Me.chkC4.TabIndex = 10
        Me.chkC4.Text = "Out4"
        Me.chkC4.UseVisualStyleBackColor = True
        Me.chkC4.Visible = False
        '
        'chkC3
        '
        Me.chkC3.AutoSize = True
        Me.chkC3.Enabled = False
        Me.chkC3.Location = New System.Drawing.Point(277, 210)
        Me.chkC3.Name = "chkC3"
        Me.chkC3.Size = New System.Drawing.Size(49, 17)
        Me.chkC3.TabIndex = 9
        Me.chkC3.Text = "Out3"
        Me.chkC3.UseVisualStyleBackColor = True
        Me.chkC3.Visible = False
        '
        'chkC2
        '
        Me.chkC2.AutoSize = True
        Me.chkC2.Enabled = False
        Me.chkC2.Location = New System.Drawing.Point(226, 210)
        Me.chkC2.Name = "chkC2"
        Me.chkC2.Size = New System.Drawing.Size(49, 17)
        Me.chkC2.TabIndex = 8
        Me.chkC2.Text = "Out2"
        Me.chkC2.UseVisualStyleBackColor = True
        Me.chkC2.Visible = False
        '
        'cmdWriteCoil
        '
        Me.cmdWriteCoil.Location = New System.Drawing.Point(22, 91)
        Me.cmdWriteCoil.Name = "cmdWriteCoil"
        Me.cmdWriteCoil.Size = New System.Drawing.Size(94, 20)
        Me.cmdWriteCoil.TabIndex = 6
        Me.cmdWriteCoil.Tag = "Wwc"
        Me.cmdWriteCoil.Text = "Write Output"
        Me.cmdWriteCoil.UseVisualStyleBackColor = True
        '
        'chkC1
        '
        Me.chkC1.AutoSize = True
        Me.chkC1.Enabled = False
        Me.chkC1.Location = New System.Drawing.Point(171, 210)
        Me.chkC1.Name = "chkC1"
        Me.chkC1.Size = New System.Drawing.Size(49, 17)
        Me.chkC1.TabIndex = 5
        Me.chkC1.Text = "Out1"
        Me.chkC1.UseVisualStyleBackColor = True
        Me.chkC1.Visible = False
        '
        'cmdDiscInputs
        '
        Me.cmdDiscInputs.Location = New System.Drawing.Point(22, 39)
        Me.cmdDiscInputs.Name = "cmdDiscInputs"
        Me.cmdDiscInputs.Size = New System.Drawing.Size(94, 20)
        Me.cmdDiscInputs.TabIndex = 4
        Me.cmdDiscInputs.Tag = "Rri"
        Me.cmdDiscInputs.Text = "Read Inputs"
        Me.cmdDiscInputs.UseVisualStyleBackColor = True
        '
        'txtIN
        '
        Me.txtIN.Location = New System.Drawing.Point(145, 40)
        Me.txtIN.Name = "txtIN"
        Me.txtIN.Size = New System.Drawing.Size(49, 20)
        Me.txtIN.TabIndex = 3
        '
        'txtReadCoils
        '
        Me.txtReadCoils.Location = New System.Drawing.Point(122, 208)
        Me.txtReadCoils.Name = "txtReadCoils"
        Me.txtReadCoils.Size = New System.Drawing.Size(43, 20)
        Me.txtReadCoils.TabIndex = 2
        Me.txtReadCoils.Visible = False
        '
        'cmdReadCoils
        '
        Me.cmdReadCoils.Location = New System.Drawing.Point(22, 208)
        Me.cmdReadCoils.Name = "cmdReadCoils"
        Me.cmdReadCoils.Size = New System.Drawing.Size(94, 20)
        Me.cmdReadCoils.TabIndex = 1
        Me.cmdReadCoils.Tag = "Rrc"
        Me.cmdReadCoils.Text = "Read Coils"
        Me.cmdReadCoils.UseVisualStyleBackColor = True
        Me.cmdReadCoils.Visible = False
        '
        'txtIOTransID
        '
        Me.txtIOTransID.Location = New System.Drawing.Point(97, 11)
        Me.txtIOTransID.Name = "txtIOTransID"
        Me.txtIOTransID.Size = New System.Drawing.Size(45, 20)
        Me.txtIOTransID.TabIndex = 5
        Me.txtIOTransID.Text = "1"
        Me.txtIOTransID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(14, 14)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(77, 13)
        Me.Label40.TabIndex = 4
        Me.Label40.Text = "Transaction ID"
        '
        'tabConfig
        '
        Me.tabConfig.Controls.Add(Me.fraCC700)
        Me.tabConfig.Controls.Add(Me.fraEthVER)
        Me.tabConfig.Controls.Add(Me.fraTftpdFile)
        Me.tabConfig.Controls.Add(Me.fraTftpd)
        Me.tabConfig.Controls.Add(Me.fraBroadcast)
        Me.tabConfig.Controls.Add(Me.fraIPaddy)
        Me.tabConfig.Controls.Add(Me.fraMAC)
        Me.tabConfig.Location = New System.Drawing.Point(4, 22)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.Size = New System.Drawing.Size(643, 468)
        Me.tabConfig.TabIndex = 4
        Me.tabConfig.Text = "Config"
        Me.tabConfig.UseVisualStyleBackColor = True
        '
        'fraCC700
        '
        Me.fraCC700.Controls.Add(Me.lblCloseGatewayVisb)
        Me.fraCC700.Controls.Add(Me.lblGateway)
        Me.fraCC700.Controls.Add(Me.cmdBDsync)
        Me.fraCC700.Location = New System.Drawing.Point(322, 270)
        Me.fraCC700.Name = "fraCC700"
        Me.fraCC700.Size = New System.Drawing.Size(282, 84)
        Me.fraCC700.TabIndex = 6
        Me.fraCC700.TabStop = False
        Me.fraCC700.Text = "MD-CC700 gateway COM port Baud sync: "
        Me.fraCC700.Visible = False
        '
        'lblCloseGatewayVisb
        '
        Me.lblCloseGatewayVisb.AutoSize = True
        Me.lblCloseGatewayVisb.Location = New System.Drawing.Point(264, 6)
        Me.lblCloseGatewayVisb.Name = "lblCloseGatewayVisb"
        Me.lblCloseGatewayVisb.Size = New System.Drawing.Size(12, 13)
        Me.lblCloseGatewayVisb.TabIndex = 2
        Me.lblCloseGatewayVisb.Text = "x"
        '
        'lblGateway
        '
        Me.lblGateway.AutoSize = True
        Me.lblGateway.Location = New System.Drawing.Point(28, 23)
        Me.lblGateway.Name = "lblGateway"
        Me.lblGateway.Size = New System.Drawing.Size(232, 13)
        Me.lblGateway.TabIndex = 1
        Me.lblGateway.Text = "For use with MD-CC700 Ethernet Gateway only!"
        '
        'cmdBDsync
        '
        Me.cmdBDsync.Location = New System.Drawing.Point(182, 50)
        Me.cmdBDsync.Name = "cmdBDsync"
        Me.cmdBDsync.Size = New System.Drawing.Size(79, 28)
        Me.cmdBDsync.TabIndex = 0
        Me.cmdBDsync.Text = "Sync"
        Me.cmdBDsync.UseVisualStyleBackColor = True
        '
        'fraEthVER
        '
        Me.fraEthVER.Controls.Add(Me.cmdReadAppVer)
        Me.fraEthVER.Controls.Add(Me.txtAppVer)
        Me.fraEthVER.Location = New System.Drawing.Point(529, 382)
        Me.fraEthVER.Name = "fraEthVER"
        Me.fraEthVER.Size = New System.Drawing.Size(103, 74)
        Me.fraEthVER.TabIndex = 5
        Me.fraEthVER.TabStop = False
        Me.fraEthVER.Text = "TCP/IP App Ver."
        '
        'cmdReadAppVer
        '
        Me.cmdReadAppVer.Location = New System.Drawing.Point(30, 50)
        Me.cmdReadAppVer.Name = "cmdReadAppVer"
        Me.cmdReadAppVer.Size = New System.Drawing.Size(43, 20)
        Me.cmdReadAppVer.TabIndex = 21
        Me.cmdReadAppVer.Text = "Read"
        Me.cmdReadAppVer.UseVisualStyleBackColor = True
        '
        'txtAppVer
        '
        Me.txtAppVer.Location = New System.Drawing.Point(8, 24)
        Me.txtAppVer.Name = "txtAppVer"
        Me.txtAppVer.Size = New System.Drawing.Size(84, 20)
        Me.txtAppVer.TabIndex = 0
        '
        'fraTftpdFile
        '
        Me.fraTftpdFile.Controls.Add(Me.cmdTftpImageName)
        Me.fraTftpdFile.Controls.Add(Me.cmdTfFileNMread)
        Me.fraTftpdFile.Controls.Add(Me.cmdTfFileNMwrite)
        Me.fraTftpdFile.Controls.Add(Me.txtTfFileName)
        Me.fraTftpdFile.Location = New System.Drawing.Point(319, 152)
        Me.fraTftpdFile.Name = "fraTftpdFile"
        Me.fraTftpdFile.Size = New System.Drawing.Size(286, 73)
        Me.fraTftpdFile.TabIndex = 4
        Me.fraTftpdFile.TabStop = False
        Me.fraTftpdFile.Text = "Ethernet Upgrade File Name"
        '
        'cmdTftpImageName
        '
        Me.cmdTftpImageName.Location = New System.Drawing.Point(8, 47)
        Me.cmdTftpImageName.Name = "cmdTftpImageName"
        Me.cmdTftpImageName.Size = New System.Drawing.Size(136, 20)
        Me.cmdTftpImageName.TabIndex = 21
        Me.cmdTftpImageName.Text = "Browse && set file name"
        Me.cmdTftpImageName.UseVisualStyleBackColor = True
        '
        'cmdTfFileNMread
        '
        Me.cmdTfFileNMread.Location = New System.Drawing.Point(221, 48)
        Me.cmdTfFileNMread.Name = "cmdTfFileNMread"
        Me.cmdTfFileNMread.Size = New System.Drawing.Size(43, 20)
        Me.cmdTfFileNMread.TabIndex = 20
        Me.cmdTfFileNMread.Text = "Read"
        Me.cmdTfFileNMread.UseVisualStyleBackColor = True
        '
        'cmdTfFileNMwrite
        '
        Me.cmdTfFileNMwrite.Location = New System.Drawing.Point(172, 48)
        Me.cmdTfFileNMwrite.Name = "cmdTfFileNMwrite"
        Me.cmdTfFileNMwrite.Size = New System.Drawing.Size(43, 20)
        Me.cmdTfFileNMwrite.TabIndex = 19
        Me.cmdTfFileNMwrite.Text = "Write"
        Me.cmdTfFileNMwrite.UseVisualStyleBackColor = True
        '
        'txtTfFileName
        '
        Me.txtTfFileName.Location = New System.Drawing.Point(8, 21)
        Me.txtTfFileName.Name = "txtTfFileName"
        Me.txtTfFileName.Size = New System.Drawing.Size(256, 20)
        Me.txtTfFileName.TabIndex = 0
        '
        'fraTftpd
        '
        Me.fraTftpd.Controls.Add(Me.cmdLocalIP)
        Me.fraTftpd.Controls.Add(Me.cmdTFaddyread)
        Me.fraTftpd.Controls.Add(Me.cmdTFaddywrite)
        Me.fraTftpd.Controls.Add(Me.txtTFaddy0)
        Me.fraTftpd.Controls.Add(Me.txtTFaddy1)
        Me.fraTftpd.Controls.Add(Me.txtTFaddy2)
        Me.fraTftpd.Controls.Add(Me.txtTFaddy3)
        Me.fraTftpd.Location = New System.Drawing.Point(318, 82)
        Me.fraTftpd.Name = "fraTftpd"
        Me.fraTftpd.Size = New System.Drawing.Size(288, 64)
        Me.fraTftpd.TabIndex = 3
        Me.fraTftpd.TabStop = False
        Me.fraTftpd.Text = "Tftpd Server IP"
        '
        'cmdLocalIP
        '
        Me.cmdLocalIP.Location = New System.Drawing.Point(173, 37)
        Me.cmdLocalIP.Name = "cmdLocalIP"
        Me.cmdLocalIP.Size = New System.Drawing.Size(92, 19)
        Me.cmdLocalIP.TabIndex = 19
        Me.cmdLocalIP.Text = "Get local IP"
        Me.cmdLocalIP.UseVisualStyleBackColor = True
        '
        'cmdTFaddyread
        '
        Me.cmdTFaddyread.Location = New System.Drawing.Point(222, 12)
        Me.cmdTFaddyread.Name = "cmdTFaddyread"
        Me.cmdTFaddyread.Size = New System.Drawing.Size(43, 19)
        Me.cmdTFaddyread.TabIndex = 18
        Me.cmdTFaddyread.Text = "Read"
        Me.cmdTFaddyread.UseVisualStyleBackColor = True
        '
        'cmdTFaddywrite
        '
        Me.cmdTFaddywrite.Location = New System.Drawing.Point(173, 12)
        Me.cmdTFaddywrite.Name = "cmdTFaddywrite"
        Me.cmdTFaddywrite.Size = New System.Drawing.Size(43, 19)
        Me.cmdTFaddywrite.TabIndex = 17
        Me.cmdTFaddywrite.Text = "Write"
        Me.cmdTFaddywrite.UseVisualStyleBackColor = True
        '
        'txtTFaddy0
        '
        Me.txtTFaddy0.Location = New System.Drawing.Point(132, 19)
        Me.txtTFaddy0.Name = "txtTFaddy0"
        Me.txtTFaddy0.Size = New System.Drawing.Size(35, 20)
        Me.txtTFaddy0.TabIndex = 16
        '
        'txtTFaddy1
        '
        Me.txtTFaddy1.Location = New System.Drawing.Point(91, 19)
        Me.txtTFaddy1.Name = "txtTFaddy1"
        Me.txtTFaddy1.Size = New System.Drawing.Size(35, 20)
        Me.txtTFaddy1.TabIndex = 15
        '
        'txtTFaddy2
        '
        Me.txtTFaddy2.Location = New System.Drawing.Point(50, 19)
        Me.txtTFaddy2.Name = "txtTFaddy2"
        Me.txtTFaddy2.Size = New System.Drawing.Size(35, 20)
        Me.txtTFaddy2.TabIndex = 14
        '
        'txtTFaddy3
        '
        Me.txtTFaddy3.Location = New System.Drawing.Point(9, 19)
        Me.txtTFaddy3.Name = "txtTFaddy3"
        Me.txtTFaddy3.Size = New System.Drawing.Size(35, 20)
        Me.txtTFaddy3.TabIndex = 13
        '
        'fraBroadcast
        '
        Me.fraBroadcast.Controls.Add(Me.Label43)
        Me.fraBroadcast.Controls.Add(Me.txtBroadcastAddy)
        Me.fraBroadcast.Controls.Add(Me.cmdClearBroadcast)
        Me.fraBroadcast.Controls.Add(Me.txtBroadcast)
        Me.fraBroadcast.Controls.Add(Me.cmdUDP_Brdcst)
        Me.fraBroadcast.Location = New System.Drawing.Point(20, 361)
        Me.fraBroadcast.Name = "fraBroadcast"
        Me.fraBroadcast.Size = New System.Drawing.Size(497, 95)
        Me.fraBroadcast.TabIndex = 2
        Me.fraBroadcast.TabStop = False
        Me.fraBroadcast.Text = "Broadcast (Retrieve IP and serial no. of units on the network)"
        '
        'Label43
        '
        Me.Label43.Location = New System.Drawing.Point(119, 56)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 39)
        Me.Label43.TabIndex = 41
        Me.Label43.Text = "Broadcast" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Address"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBroadcastAddy
        '
        Me.txtBroadcastAddy.Location = New System.Drawing.Point(9, 64)
        Me.txtBroadcastAddy.Name = "txtBroadcastAddy"
        Me.txtBroadcastAddy.Size = New System.Drawing.Size(104, 20)
        Me.txtBroadcastAddy.TabIndex = 40
        Me.txtBroadcastAddy.Text = "255.255.255.255"
        Me.txtBroadcastAddy.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cmdClearBroadcast
        '
        Me.cmdClearBroadcast.Location = New System.Drawing.Point(119, 30)
        Me.cmdClearBroadcast.Name = "cmdClearBroadcast"
        Me.cmdClearBroadcast.Size = New System.Drawing.Size(54, 23)
        Me.cmdClearBroadcast.TabIndex = 39
        Me.cmdClearBroadcast.Text = "Clear"
        Me.cmdClearBroadcast.UseVisualStyleBackColor = True
        '
        'txtBroadcast
        '
        Me.txtBroadcast.Location = New System.Drawing.Point(185, 23)
        Me.txtBroadcast.Multiline = True
        Me.txtBroadcast.Name = "txtBroadcast"
        Me.txtBroadcast.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtBroadcast.Size = New System.Drawing.Size(303, 61)
        Me.txtBroadcast.TabIndex = 38
        '
        'cmdUDP_Brdcst
        '
        Me.cmdUDP_Brdcst.Location = New System.Drawing.Point(6, 30)
        Me.cmdUDP_Brdcst.Name = "cmdUDP_Brdcst"
        Me.cmdUDP_Brdcst.Size = New System.Drawing.Size(107, 23)
        Me.cmdUDP_Brdcst.TabIndex = 37
        Me.cmdUDP_Brdcst.Text = "UDP Broadcast"
        Me.cmdUDP_Brdcst.UseVisualStyleBackColor = True
        '
        'fraIPaddy
        '
        Me.fraIPaddy.Controls.Add(Me.lblPNIOdn)
        Me.fraIPaddy.Controls.Add(Me.txtPNIOdn)
        Me.fraIPaddy.Controls.Add(Me.cmdProfiDn)
        Me.fraIPaddy.Controls.Add(Me.fraApp)
        Me.fraIPaddy.Controls.Add(Me.Label42)
        Me.fraIPaddy.Controls.Add(Me.cmdGatwayWrite)
        Me.fraIPaddy.Controls.Add(Me.txtGateWY0)
        Me.fraIPaddy.Controls.Add(Me.txtGateWY1)
        Me.fraIPaddy.Controls.Add(Me.txtGateWY2)
        Me.fraIPaddy.Controls.Add(Me.txtGateWY3)
        Me.fraIPaddy.Controls.Add(Me.cmdAltSEMportWR)
        Me.fraIPaddy.Controls.Add(Me.lblSEMport)
        Me.fraIPaddy.Controls.Add(Me.txtSEMaltPort)
        Me.fraIPaddy.Controls.Add(Me.Label38)
        Me.fraIPaddy.Controls.Add(Me.cmdSubMSKwrite)
        Me.fraIPaddy.Controls.Add(Me.txtSubMsk0)
        Me.fraIPaddy.Controls.Add(Me.txtSubMsk1)
        Me.fraIPaddy.Controls.Add(Me.txtSubMsk2)
        Me.fraIPaddy.Controls.Add(Me.txtSubMsk3)
        Me.fraIPaddy.Controls.Add(Me.Label35)
        Me.fraIPaddy.Controls.Add(Me.cmdIPaddywrite)
        Me.fraIPaddy.Controls.Add(Me.cmdIPaddyread)
        Me.fraIPaddy.Controls.Add(Me.txtIPaddy0)
        Me.fraIPaddy.Controls.Add(Me.txtIPaddy1)
        Me.fraIPaddy.Controls.Add(Me.txtIPaddy2)
        Me.fraIPaddy.Controls.Add(Me.txtIPaddy3)
        Me.fraIPaddy.Location = New System.Drawing.Point(17, 82)
        Me.fraIPaddy.Name = "fraIPaddy"
        Me.fraIPaddy.Size = New System.Drawing.Size(288, 273)
        Me.fraIPaddy.TabIndex = 1
        Me.fraIPaddy.TabStop = False
        Me.fraIPaddy.Text = "IP Address /Subnet Mask/Alt.SEM Port"
        '
        'lblPNIOdn
        '
        Me.lblPNIOdn.AutoSize = True
        Me.lblPNIOdn.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPNIOdn.Location = New System.Drawing.Point(14, 204)
        Me.lblPNIOdn.Name = "lblPNIOdn"
        Me.lblPNIOdn.Size = New System.Drawing.Size(108, 12)
        Me.lblPNIOdn.TabIndex = 57
        Me.lblPNIOdn.Text = "Profinet IO Device Name"
        '
        'txtPNIOdn
        '
        Me.txtPNIOdn.Location = New System.Drawing.Point(14, 223)
        Me.txtPNIOdn.MaxLength = 32
        Me.txtPNIOdn.Name = "txtPNIOdn"
        Me.txtPNIOdn.Size = New System.Drawing.Size(153, 20)
        Me.txtPNIOdn.TabIndex = 56
        '
        'cmdProfiDn
        '
        Me.cmdProfiDn.Location = New System.Drawing.Point(178, 224)
        Me.cmdProfiDn.Name = "cmdProfiDn"
        Me.cmdProfiDn.Size = New System.Drawing.Size(43, 19)
        Me.cmdProfiDn.TabIndex = 55
        Me.cmdProfiDn.Text = "Write"
        Me.cmdProfiDn.UseVisualStyleBackColor = True
        '
        'fraApp
        '
        Me.fraApp.Controls.Add(Me.cmdSetApp)
        Me.fraApp.Controls.Add(Me.cboApp)
        Me.fraApp.Enabled = False
        Me.fraApp.Location = New System.Drawing.Point(6, 194)
        Me.fraApp.Name = "fraApp"
        Me.fraApp.Size = New System.Drawing.Size(170, 73)
        Me.fraApp.TabIndex = 6
        Me.fraApp.TabStop = False
        Me.fraApp.Text = "Application Protocol"
        '
        'cmdSetApp
        '
        Me.cmdSetApp.Location = New System.Drawing.Point(129, 29)
        Me.cmdSetApp.Name = "cmdSetApp"
        Me.cmdSetApp.Size = New System.Drawing.Size(33, 20)
        Me.cmdSetApp.TabIndex = 1
        Me.cmdSetApp.Text = "Set"
        Me.cmdSetApp.UseVisualStyleBackColor = True
        '
        'cboApp
        '
        Me.cboApp.FormattingEnabled = True
        Me.cboApp.Location = New System.Drawing.Point(6, 30)
        Me.cboApp.Name = "cboApp"
        Me.cboApp.Size = New System.Drawing.Size(117, 21)
        Me.cboApp.TabIndex = 0
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(16, 142)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 13)
        Me.Label42.TabIndex = 49
        Me.Label42.Text = "Gateway IP (DEC.)"
        '
        'cmdGatwayWrite
        '
        Me.cmdGatwayWrite.Location = New System.Drawing.Point(178, 119)
        Me.cmdGatwayWrite.Name = "cmdGatwayWrite"
        Me.cmdGatwayWrite.Size = New System.Drawing.Size(43, 19)
        Me.cmdGatwayWrite.TabIndex = 53
        Me.cmdGatwayWrite.Text = "Write"
        Me.cmdGatwayWrite.UseVisualStyleBackColor = True
        '
        'txtGateWY0
        '
        Me.txtGateWY0.Location = New System.Drawing.Point(137, 119)
        Me.txtGateWY0.Name = "txtGateWY0"
        Me.txtGateWY0.Size = New System.Drawing.Size(35, 20)
        Me.txtGateWY0.TabIndex = 52
        '
        'txtGateWY1
        '
        Me.txtGateWY1.Location = New System.Drawing.Point(96, 119)
        Me.txtGateWY1.Name = "txtGateWY1"
        Me.txtGateWY1.Size = New System.Drawing.Size(35, 20)
        Me.txtGateWY1.TabIndex = 51
        '
        'txtGateWY2
        '
        Me.txtGateWY2.Location = New System.Drawing.Point(55, 119)
        Me.txtGateWY2.Name = "txtGateWY2"
        Me.txtGateWY2.Size = New System.Drawing.Size(35, 20)
        Me.txtGateWY2.TabIndex = 50
        '
        'txtGateWY3
        '
        Me.txtGateWY3.Location = New System.Drawing.Point(14, 119)
        Me.txtGateWY3.Name = "txtGateWY3"
        Me.txtGateWY3.Size = New System.Drawing.Size(35, 20)
        Me.txtGateWY3.TabIndex = 48
        '
        'cmdAltSEMportWR
        '
        Me.cmdAltSEMportWR.Enabled = False
        Me.cmdAltSEMportWR.Location = New System.Drawing.Point(178, 163)
        Me.cmdAltSEMportWR.Name = "cmdAltSEMportWR"
        Me.cmdAltSEMportWR.Size = New System.Drawing.Size(43, 19)
        Me.cmdAltSEMportWR.TabIndex = 47
        Me.cmdAltSEMportWR.Text = "Write"
        Me.cmdAltSEMportWR.UseVisualStyleBackColor = True
        '
        'lblSEMport
        '
        Me.lblSEMport.AutoSize = True
        Me.lblSEMport.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(0, Byte))
        Me.lblSEMport.Location = New System.Drawing.Point(76, 167)
        Me.lblSEMport.Name = "lblSEMport"
        Me.lblSEMport.Size = New System.Drawing.Size(97, 13)
        Me.lblSEMport.TabIndex = 46
    End Sub

End Class
