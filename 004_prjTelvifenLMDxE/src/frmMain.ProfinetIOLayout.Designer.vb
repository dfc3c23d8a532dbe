Partial Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'lblO28
        '
        Me.lblO28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO28.Location = New System.Drawing.Point(412, 95)
        Me.lblO28.Name = "lblO28"
        Me.lblO28.Size = New System.Drawing.Size(55, 18)
        Me.lblO28.TabIndex = 81
        Me.lblO28.Tag = "l28"
        Me.lblO28.Text = "CF"
        Me.lblO28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label129
        '
        Me.Label129.Location = New System.Drawing.Point(473, 98)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(96, 13)
        Me.Label129.TabIndex = 80
        Me.Label129.Tag = "r28"
        Me.Label129.Text = "Register 28 (U8)"
        '
        'lblO27
        '
        Me.lblO27.BackColor = System.Drawing.Color.LightGray
        Me.lblO27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO27.Location = New System.Drawing.Point(412, 75)
        Me.lblO27.Name = "lblO27"
        Me.lblO27.Size = New System.Drawing.Size(55, 18)
        Me.lblO27.TabIndex = 79
        Me.lblO27.Tag = "l27"
        Me.lblO27.Text = "0x1B"
        Me.lblO27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label131
        '
        Me.Label131.Location = New System.Drawing.Point(473, 78)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(96, 13)
        Me.Label131.TabIndex = 78
        Me.Label131.Tag = "r27"
        Me.Label131.Text = "Register 27 [U8]"
        '
        'lblO26
        '
        Me.lblO26.BackColor = System.Drawing.Color.White
        Me.lblO26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO26.Location = New System.Drawing.Point(412, 55)
        Me.lblO26.Name = "lblO26"
        Me.lblO26.Size = New System.Drawing.Size(55, 18)
        Me.lblO26.TabIndex = 77
        Me.lblO26.Tag = "l26"
        Me.lblO26.Text = "TD"
        Me.lblO26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label133
        '
        Me.Label133.Location = New System.Drawing.Point(473, 58)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(96, 13)
        Me.Label133.TabIndex = 76
        Me.Label133.Tag = "r26"
        Me.Label133.Text = "Register 26 (U8)"
        '
        'lblO25
        '
        Me.lblO25.BackColor = System.Drawing.Color.White
        Me.lblO25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO25.Location = New System.Drawing.Point(412, 35)
        Me.lblO25.Name = "lblO25"
        Me.lblO25.Size = New System.Drawing.Size(55, 18)
        Me.lblO25.TabIndex = 75
        Me.lblO25.Tag = "l25"
        Me.lblO25.Text = "EE"
        Me.lblO25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label135
        '
        Me.Label135.Location = New System.Drawing.Point(473, 38)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(96, 13)
        Me.Label135.TabIndex = 74
        Me.Label135.Tag = "r25"
        Me.Label135.Text = "Register 25 (U8)"
        '
        'lblO24
        '
        Me.lblO24.BackColor = System.Drawing.Color.White
        Me.lblO24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO24.Location = New System.Drawing.Point(412, 15)
        Me.lblO24.Name = "lblO24"
        Me.lblO24.Size = New System.Drawing.Size(55, 18)
        Me.lblO24.TabIndex = 73
        Me.lblO24.Tag = "l24"
        Me.lblO24.Text = "DE"
        Me.lblO24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label137
        '
        Me.Label137.Location = New System.Drawing.Point(473, 18)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(96, 13)
        Me.Label137.TabIndex = 72
        Me.Label137.Tag = "r24"
        Me.Label137.Text = "Register 24 (U8)"
        '
        'lblO23
        '
        Me.lblO23.BackColor = System.Drawing.Color.White
        Me.lblO23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO23.Location = New System.Drawing.Point(227, 295)
        Me.lblO23.Name = "lblO23"
        Me.lblO23.Size = New System.Drawing.Size(55, 18)
        Me.lblO23.TabIndex = 71
        Me.lblO23.Tag = "l23"
        Me.lblO23.Text = "HI"
        Me.lblO23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label139
        '
        Me.Label139.Location = New System.Drawing.Point(288, 298)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(96, 13)
        Me.Label139.TabIndex = 70
        Me.Label139.Tag = "r23"
        Me.Label139.Text = "Register 23 (U8)"
        '
        'lblO22
        '
        Me.lblO22.BackColor = System.Drawing.Color.White
        Me.lblO22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO22.Location = New System.Drawing.Point(227, 275)
        Me.lblO22.Name = "lblO22"
        Me.lblO22.Size = New System.Drawing.Size(55, 18)
        Me.lblO22.TabIndex = 69
        Me.lblO22.Tag = "l22"
        Me.lblO22.Text = "HM"
        Me.lblO22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label85
        '
        Me.Label85.Location = New System.Drawing.Point(288, 278)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(96, 13)
        Me.Label85.TabIndex = 68
        Me.Label85.Tag = "r22"
        Me.Label85.Text = "Register 22 (U8)"
        '
        'lblO21
        '
        Me.lblO21.BackColor = System.Drawing.Color.White
        Me.lblO21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO21.Location = New System.Drawing.Point(227, 255)
        Me.lblO21.Name = "lblO21"
        Me.lblO21.Size = New System.Drawing.Size(55, 18)
        Me.lblO21.TabIndex = 67
        Me.lblO21.Tag = "l21"
        Me.lblO21.Text = "TQ"
        Me.lblO21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label87
        '
        Me.Label87.Location = New System.Drawing.Point(288, 258)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(96, 13)
        Me.Label87.TabIndex = 66
        Me.Label87.Tag = "r21"
        Me.Label87.Text = "Register 21 (U8)"
        '
        'lblO20
        '
        Me.lblO20.BackColor = System.Drawing.Color.White
        Me.lblO20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO20.Location = New System.Drawing.Point(227, 235)
        Me.lblO20.Name = "lblO20"
        Me.lblO20.Size = New System.Drawing.Size(55, 18)
        Me.lblO20.TabIndex = 65
        Me.lblO20.Tag = "l20"
        Me.lblO20.Text = "RC"
        Me.lblO20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label105
        '
        Me.Label105.Location = New System.Drawing.Point(288, 238)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(96, 13)
        Me.Label105.TabIndex = 64
        Me.Label105.Tag = "r20"
        Me.Label105.Text = "Register 20 (U8)"
        '
        'lblO19
        '
        Me.lblO19.BackColor = System.Drawing.Color.White
        Me.lblO19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO19.Location = New System.Drawing.Point(227, 215)
        Me.lblO19.Name = "lblO19"
        Me.lblO19.Size = New System.Drawing.Size(55, 18)
        Me.lblO19.TabIndex = 63
        Me.lblO19.Tag = "l19"
        Me.lblO19.Text = "OT"
        Me.lblO19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label107
        '
        Me.Label107.Location = New System.Drawing.Point(288, 218)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(96, 13)
        Me.Label107.TabIndex = 62
        Me.Label107.Tag = "r19"
        Me.Label107.Text = "Register 19 (U8)"
        '
        'lblO18
        '
        Me.lblO18.BackColor = System.Drawing.Color.White
        Me.lblO18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO18.Location = New System.Drawing.Point(227, 195)
        Me.lblO18.Name = "lblO18"
        Me.lblO18.Size = New System.Drawing.Size(55, 18)
        Me.lblO18.TabIndex = 61
        Me.lblO18.Tag = "l18"
        Me.lblO18.Text = "HC"
        Me.lblO18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label109
        '
        Me.Label109.Location = New System.Drawing.Point(288, 198)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(96, 13)
        Me.Label109.TabIndex = 60
        Me.Label109.Tag = "r18"
        Me.Label109.Text = "Register 18 (U8)"
        '
        'lblO17
        '
        Me.lblO17.BackColor = System.Drawing.Color.White
        Me.lblO17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO17.Location = New System.Drawing.Point(227, 175)
        Me.lblO17.Name = "lblO17"
        Me.lblO17.Size = New System.Drawing.Size(55, 18)
        Me.lblO17.TabIndex = 59
        Me.lblO17.Tag = "l17"
        Me.lblO17.Text = "AS"
        Me.lblO17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label111
        '
        Me.Label111.Location = New System.Drawing.Point(288, 178)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(96, 13)
        Me.Label111.TabIndex = 58
        Me.Label111.Tag = "r17"
        Me.Label111.Text = "Register 17 (U8)"
        '
        'lblO16
        '
        Me.lblO16.BackColor = System.Drawing.Color.White
        Me.lblO16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO16.Location = New System.Drawing.Point(227, 155)
        Me.lblO16.Name = "lblO16"
        Me.lblO16.Size = New System.Drawing.Size(55, 18)
        Me.lblO16.TabIndex = 57
        Me.lblO16.Tag = "l16"
        Me.lblO16.Text = "AO"
        Me.lblO16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(288, 158)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(96, 13)
        Me.Label69.TabIndex = 56
        Me.Label69.Tag = "r16"
        Me.Label69.Text = "Register 16 (U16)"
        '
        'lblO15
        '
        Me.lblO15.BackColor = System.Drawing.Color.White
        Me.lblO15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO15.Location = New System.Drawing.Point(227, 135)
        Me.lblO15.Name = "lblO15"
        Me.lblO15.Size = New System.Drawing.Size(55, 18)
        Me.lblO15.TabIndex = 55
        Me.lblO15.Tag = "l15"
        Me.lblO15.Text = "ER"
        Me.lblO15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label71
        '
        Me.Label71.Location = New System.Drawing.Point(288, 138)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(96, 13)
        Me.Label71.TabIndex = 54
        Me.Label71.Tag = "r15"
        Me.Label71.Text = "Register 15 (U16)"
        '
        'lblO14
        '
        Me.lblO14.BackColor = System.Drawing.Color.White
        Me.lblO14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO14.Location = New System.Drawing.Point(227, 115)
        Me.lblO14.Name = "lblO14"
        Me.lblO14.Size = New System.Drawing.Size(55, 18)
        Me.lblO14.TabIndex = 53
        Me.lblO14.Tag = "l14"
        Me.lblO14.Text = "MS"
        Me.lblO14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label73
        '
        Me.Label73.Location = New System.Drawing.Point(288, 118)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(96, 13)
        Me.Label73.TabIndex = 52
        Me.Label73.Tag = "r14"
        Me.Label73.Text = "Register 14 (U16)"
        '
        'lblO13
        '
        Me.lblO13.BackColor = System.Drawing.Color.White
        Me.lblO13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO13.Location = New System.Drawing.Point(227, 95)
        Me.lblO13.Name = "lblO13"
        Me.lblO13.Size = New System.Drawing.Size(55, 18)
        Me.lblO13.TabIndex = 51
        Me.lblO13.Tag = "l13"
        Me.lblO13.Text = "MT"
        Me.lblO13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label75
        '
        Me.Label75.Location = New System.Drawing.Point(288, 98)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(96, 13)
        Me.Label75.TabIndex = 50
        Me.Label75.Tag = "r13"
        Me.Label75.Text = "Register 13 (I32)"
        '
        'lblO12
        '
        Me.lblO12.BackColor = System.Drawing.Color.White
        Me.lblO12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO12.Location = New System.Drawing.Point(227, 75)
        Me.lblO12.Name = "lblO12"
        Me.lblO12.Size = New System.Drawing.Size(55, 18)
        Me.lblO12.TabIndex = 49
        Me.lblO12.Tag = "l12"
        Me.lblO12.Text = " P"
        Me.lblO12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label77
        '
        Me.Label77.Location = New System.Drawing.Point(288, 78)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(96, 13)
        Me.Label77.TabIndex = 48
        Me.Label77.Tag = "r12"
        Me.Label77.Text = "Register 12 (I32)"
        '
        'lblO11
        '
        Me.lblO11.BackColor = System.Drawing.Color.White
        Me.lblO11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO11.Location = New System.Drawing.Point(227, 55)
        Me.lblO11.Name = "lblO11"
        Me.lblO11.Size = New System.Drawing.Size(55, 18)
        Me.lblO11.TabIndex = 47
        Me.lblO11.Tag = "l11"
        Me.lblO11.Text = "SL"
        Me.lblO11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Me.Label79.Location = New System.Drawing.Point(288, 58)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(96, 13)
        Me.Label79.TabIndex = 46
        Me.Label79.Tag = "r11"
        Me.Label79.Text = "Register 11 (I32)"
        '
        'lblO10
        '
        Me.lblO10.BackColor = System.Drawing.Color.White
        Me.lblO10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO10.Location = New System.Drawing.Point(227, 35)
        Me.lblO10.Name = "lblO10"
        Me.lblO10.Size = New System.Drawing.Size(55, 18)
        Me.lblO10.TabIndex = 45
        Me.lblO10.Tag = "l10"
        Me.lblO10.Text = "MR"
        Me.lblO10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.Location = New System.Drawing.Point(288, 38)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(96, 13)
        Me.Label81.TabIndex = 44
        Me.Label81.Tag = "r10"
        Me.Label81.Text = "Register 10 (I32)"
        '
        'lblO9
        '
        Me.lblO9.BackColor = System.Drawing.Color.White
        Me.lblO9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO9.Location = New System.Drawing.Point(227, 15)
        Me.lblO9.Name = "lblO9"
        Me.lblO9.Size = New System.Drawing.Size(55, 18)
        Me.lblO9.TabIndex = 43
        Me.lblO9.Tag = "l9"
        Me.lblO9.Text = "MA"
        Me.lblO9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label83
        '
        Me.Label83.Location = New System.Drawing.Point(288, 18)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(96, 13)
        Me.Label83.TabIndex = 42
        Me.Label83.Tag = "r9"
        Me.Label83.Text = "Register 9 (I32)"
        '
        'lblO8
        '
        Me.lblO8.BackColor = System.Drawing.Color.White
        Me.lblO8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO8.Location = New System.Drawing.Point(24, 295)
        Me.lblO8.Name = "lblO8"
        Me.lblO8.Size = New System.Drawing.Size(55, 18)
        Me.lblO8.TabIndex = 41
        Me.lblO8.Tag = "l8"
        Me.lblO8.Text = "HT"
        Me.lblO8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label101
        '
        Me.Label101.Location = New System.Drawing.Point(85, 298)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(96, 13)
        Me.Label101.TabIndex = 40
        Me.Label101.Tag = "r8"
        Me.Label101.Text = "Register 8 (I32)"
        '
        'lblO7
        '
        Me.lblO7.BackColor = System.Drawing.Color.White
        Me.lblO7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO7.Location = New System.Drawing.Point(24, 275)
        Me.lblO7.Name = "lblO7"
        Me.lblO7.Size = New System.Drawing.Size(55, 18)
        Me.lblO7.TabIndex = 39
        Me.lblO7.Tag = "l7"
        Me.lblO7.Text = "C2"
        Me.lblO7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label103
        '
        Me.Label103.Location = New System.Drawing.Point(85, 278)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(96, 13)
        Me.Label103.TabIndex = 38
        Me.Label103.Tag = "r7"
        Me.Label103.Text = "Register 7 (I32)"
        '
        'lblO6
        '
        Me.lblO6.BackColor = System.Drawing.Color.White
        Me.lblO6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO6.Location = New System.Drawing.Point(24, 255)
        Me.lblO6.Name = "lblO6"
        Me.lblO6.Size = New System.Drawing.Size(55, 18)
        Me.lblO6.TabIndex = 37
        Me.lblO6.Tag = "l6"
        Me.lblO6.Text = "C1"
        Me.lblO6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label89
        '
        Me.Label89.Location = New System.Drawing.Point(85, 258)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(96, 13)
        Me.Label89.TabIndex = 36
        Me.Label89.Tag = "r6"
        Me.Label89.Text = "Register 6 (I32)"
        '
        'lblO5
        '
        Me.lblO5.BackColor = System.Drawing.Color.White
        Me.lblO5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO5.Location = New System.Drawing.Point(24, 235)
        Me.lblO5.Name = "lblO5"
        Me.lblO5.Size = New System.Drawing.Size(55, 18)
        Me.lblO5.TabIndex = 35
        Me.lblO5.Tag = "l5"
        Me.lblO5.Text = "VM"
        Me.lblO5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label91
        '
        Me.Label91.Location = New System.Drawing.Point(85, 238)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(96, 13)
        Me.Label91.TabIndex = 34
        Me.Label91.Tag = "r5"
        Me.Label91.Text = "Register 5 (U32)"
        '
        'lblO4
        '
        Me.lblO4.BackColor = System.Drawing.Color.White
        Me.lblO4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO4.Location = New System.Drawing.Point(24, 215)
        Me.lblO4.Name = "lblO4"
        Me.lblO4.Size = New System.Drawing.Size(55, 18)
        Me.lblO4.TabIndex = 33
        Me.lblO4.Tag = "l4"
        Me.lblO4.Text = "VI"
        Me.lblO4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label93
        '
        Me.Label93.Location = New System.Drawing.Point(85, 218)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(96, 13)
        Me.Label93.TabIndex = 32
        Me.Label93.Tag = "r4"
        Me.Label93.Text = "Register 4 (U32)"
        '
        'lblO3
        '
        Me.lblO3.BackColor = System.Drawing.Color.White
        Me.lblO3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO3.Location = New System.Drawing.Point(24, 195)
        Me.lblO3.Name = "lblO3"
        Me.lblO3.Size = New System.Drawing.Size(55, 18)
        Me.lblO3.TabIndex = 31
        Me.lblO3.Tag = "l3"
        Me.lblO3.Text = "TS"
        Me.lblO3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label95
        '
        Me.Label95.Location = New System.Drawing.Point(85, 198)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(96, 13)
        Me.Label95.TabIndex = 30
        Me.Label95.Tag = "r3"
        Me.Label95.Text = "Register 3 (U32)"
        '
        'lblO2
        '
        Me.lblO2.BackColor = System.Drawing.Color.White
        Me.lblO2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO2.Location = New System.Drawing.Point(24, 175)
        Me.lblO2.Name = "lblO2"
        Me.lblO2.Size = New System.Drawing.Size(55, 18)
        Me.lblO2.TabIndex = 29
        Me.lblO2.Tag = "l2"
        Me.lblO2.Text = " D"
        Me.lblO2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label97
        '
        Me.Label97.Location = New System.Drawing.Point(85, 178)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(96, 13)
        Me.Label97.TabIndex = 28
        Me.Label97.Tag = "r2"
        Me.Label97.Text = "Register 2 (U32)"
        '
        'lblO1
        '
        Me.lblO1.BackColor = System.Drawing.Color.White
        Me.lblO1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblO1.Location = New System.Drawing.Point(24, 155)
        Me.lblO1.Name = "lblO1"
        Me.lblO1.Size = New System.Drawing.Size(55, 18)
        Me.lblO1.TabIndex = 27
        Me.lblO1.Tag = "l1"
        Me.lblO1.Text = " A"
        Me.lblO1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label99
        '
        Me.Label99.Location = New System.Drawing.Point(85, 158)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(96, 13)
        Me.Label99.TabIndex = 26
        Me.Label99.Tag = "r1"
        Me.Label99.Text = "Register 1 (U32)"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.cmdAddMnem)
        Me.GroupBox7.Controls.Add(Me.Label67)
        Me.GroupBox7.Controls.Add(Me.Label41)
        Me.GroupBox7.Controls.Add(Me.cboPNmnem)
        Me.GroupBox7.Controls.Add(Me.cboPNoutReg)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 15)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(191, 124)
        Me.GroupBox7.TabIndex = 5
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "GroupBox7"
        '
        'cmdAddMnem
        '
        Me.cmdAddMnem.Enabled = False
        Me.cmdAddMnem.Location = New System.Drawing.Point(130, 95)
        Me.cmdAddMnem.Name = "cmdAddMnem"
        Me.cmdAddMnem.Size = New System.Drawing.Size(43, 21)
        Me.cmdAddMnem.TabIndex = 9
        Me.cmdAddMnem.Text = "Add"
        Me.cmdAddMnem.UseVisualStyleBackColor = True
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(126, 66)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(55, 13)
        Me.Label67.TabIndex = 8
        Me.Label67.Text = "Parameter"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(127, 22)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(46, 13)
        Me.Label41.TabIndex = 7
        Me.Label41.Text = "Register"
        '
        'cboPNmnem
        '
        Me.cboPNmnem.FormattingEnabled = True
        Me.cboPNmnem.Location = New System.Drawing.Point(18, 63)
        Me.cboPNmnem.Name = "cboPNmnem"
        Me.cboPNmnem.Size = New System.Drawing.Size(86, 21)
        Me.cboPNmnem.Sorted = True
        Me.cboPNmnem.TabIndex = 6
        '
        'cboPNoutReg
        '
        Me.cboPNoutReg.FormattingEnabled = True
        Me.cboPNoutReg.Location = New System.Drawing.Point(18, 19)
        Me.cboPNoutReg.Name = "cboPNoutReg"
        Me.cboPNoutReg.Size = New System.Drawing.Size(86, 21)
        Me.cboPNoutReg.TabIndex = 5
        '
        'tabIOins
        '
        Me.tabIOins.Controls.Add(Me.lblI34)
        Me.tabIOins.Controls.Add(Me.Label86)
        Me.tabIOins.Controls.Add(Me.lblI33)
        Me.tabIOins.Controls.Add(Me.Label90)
        Me.tabIOins.Controls.Add(Me.lblI32)
        Me.tabIOins.Controls.Add(Me.Label94)
        Me.tabIOins.Controls.Add(Me.lblI31)
        Me.tabIOins.Controls.Add(Me.Label98)
        Me.tabIOins.Controls.Add(Me.lblI30)
        Me.tabIOins.Controls.Add(Me.Label102)
        Me.tabIOins.Controls.Add(Me.lblI29)
        Me.tabIOins.Controls.Add(Me.Label106)
        Me.tabIOins.Controls.Add(Me.lblI28)
        Me.tabIOins.Controls.Add(Me.Label110)
        Me.tabIOins.Controls.Add(Me.lblI27)
        Me.tabIOins.Controls.Add(Me.Label114)
        Me.tabIOins.Controls.Add(Me.lblI26)
        Me.tabIOins.Controls.Add(Me.Label118)
        Me.tabIOins.Controls.Add(Me.lblI25)
        Me.tabIOins.Controls.Add(Me.Label122)
        Me.tabIOins.Controls.Add(Me.lblI24)
        Me.tabIOins.Controls.Add(Me.Label126)
        Me.tabIOins.Controls.Add(Me.lblI23)
        Me.tabIOins.Controls.Add(Me.Label130)
        Me.tabIOins.Controls.Add(Me.lblI22)
        Me.tabIOins.Controls.Add(Me.Label134)
        Me.tabIOins.Controls.Add(Me.lblI21)
        Me.tabIOins.Controls.Add(Me.Label138)
        Me.tabIOins.Controls.Add(Me.lblI20)
        Me.tabIOins.Controls.Add(Me.Label142)
        Me.tabIOins.Controls.Add(Me.lblI19)
        Me.tabIOins.Controls.Add(Me.Label145)
        Me.tabIOins.Controls.Add(Me.lblI18)
        Me.tabIOins.Controls.Add(Me.Label147)
        Me.tabIOins.Controls.Add(Me.lblI17)
        Me.tabIOins.Controls.Add(Me.Label149)
        Me.tabIOins.Controls.Add(Me.lblI16)
        Me.tabIOins.Controls.Add(Me.Label151)
        Me.tabIOins.Controls.Add(Me.lblI15)
        Me.tabIOins.Controls.Add(Me.Label153)
        Me.tabIOins.Controls.Add(Me.lblI14)
        Me.tabIOins.Controls.Add(Me.Label155)
        Me.tabIOins.Controls.Add(Me.lblI13)
        Me.tabIOins.Controls.Add(Me.Label157)
        Me.tabIOins.Controls.Add(Me.lblI12)
        Me.tabIOins.Controls.Add(Me.Label159)
        Me.tabIOins.Controls.Add(Me.lblI11)
        Me.tabIOins.Controls.Add(Me.Label161)
        Me.tabIOins.Controls.Add(Me.lblI10)
        Me.tabIOins.Controls.Add(Me.Label163)
        Me.tabIOins.Controls.Add(Me.lblI9)
        Me.tabIOins.Controls.Add(Me.Label165)
        Me.tabIOins.Controls.Add(Me.lblI8)
        Me.tabIOins.Controls.Add(Me.Label167)
        Me.tabIOins.Controls.Add(Me.lblI7)
        Me.tabIOins.Controls.Add(Me.Label169)
        Me.tabIOins.Controls.Add(Me.lblI6)
        Me.tabIOins.Controls.Add(Me.Label171)
        Me.tabIOins.Controls.Add(Me.lblI5)
        Me.tabIOins.Controls.Add(Me.Label173)
        Me.tabIOins.Controls.Add(Me.lblI4)
        Me.tabIOins.Controls.Add(Me.Label175)
        Me.tabIOins.Controls.Add(Me.lblI3)
        Me.tabIOins.Controls.Add(Me.Label177)
        Me.tabIOins.Controls.Add(Me.lblI2)
        Me.tabIOins.Controls.Add(Me.Label179)
        Me.tabIOins.Controls.Add(Me.lblI1)
        Me.tabIOins.Controls.Add(Me.Label181)
        Me.tabIOins.Controls.Add(Me.GroupBox8)
        Me.tabIOins.Location = New System.Drawing.Point(4, 22)
        Me.tabIOins.Name = "tabIOins"
        Me.tabIOins.Padding = New System.Windows.Forms.Padding(3)
        Me.tabIOins.Size = New System.Drawing.Size(575, 330)
        Me.tabIOins.TabIndex = 1
        Me.tabIOins.Text = "Inputs"
        Me.tabIOins.UseVisualStyleBackColor = True
        '
        'lblI34
        '
        Me.lblI34.BackColor = System.Drawing.Color.White
        Me.lblI34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI34.Location = New System.Drawing.Point(419, 296)
        Me.lblI34.Name = "lblI34"
        Me.lblI34.Size = New System.Drawing.Size(55, 18)
        Me.lblI34.TabIndex = 170
        Me.lblI34.Tag = "l72"
        Me.lblI34.Text = "SN"
        Me.lblI34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label86
        '
        Me.Label86.Location = New System.Drawing.Point(480, 299)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(96, 13)
        Me.Label86.TabIndex = 169
        Me.Label86.Tag = "r72"
        Me.Label86.Text = "Register 72 (Str)"
        '
        'lblI33
        '
        Me.lblI33.BackColor = System.Drawing.Color.White
        Me.lblI33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI33.Location = New System.Drawing.Point(419, 276)
        Me.lblI33.Name = "lblI33"
        Me.lblI33.Size = New System.Drawing.Size(55, 18)
        Me.lblI33.TabIndex = 168
        Me.lblI33.Tag = "l71"
        Me.lblI33.Text = "MU"
        Me.lblI33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label90
        '
        Me.Label90.Location = New System.Drawing.Point(480, 279)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(96, 13)
        Me.Label90.TabIndex = 167
        Me.Label90.Tag = "r71"
        Me.Label90.Text = "Register 71 (Str)"
        '
        'lblI32
        '
        Me.lblI32.BackColor = System.Drawing.Color.White
        Me.lblI32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI32.Location = New System.Drawing.Point(419, 256)
        Me.lblI32.Name = "lblI32"
        Me.lblI32.Size = New System.Drawing.Size(55, 18)
        Me.lblI32.TabIndex = 166
        Me.lblI32.Tag = "l70"
        Me.lblI32.Text = "IT"
        Me.lblI32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label94
        '
        Me.Label94.Location = New System.Drawing.Point(480, 259)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(96, 13)
        Me.Label94.TabIndex = 165
        Me.Label94.Tag = "r70"
        Me.Label94.Text = "Register 70 (Str)"
        '
        'lblI31
        '
        Me.lblI31.BackColor = System.Drawing.Color.White
        Me.lblI31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI31.Location = New System.Drawing.Point(419, 236)
        Me.lblI31.Name = "lblI31"
        Me.lblI31.Size = New System.Drawing.Size(55, 18)
        Me.lblI31.TabIndex = 164
        Me.lblI31.Tag = "l69"
        Me.lblI31.Text = "LR"
        Me.lblI31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label98
        '
        Me.Label98.Location = New System.Drawing.Point(480, 239)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(96, 13)
        Me.Label98.TabIndex = 163
        Me.Label98.Tag = "r69"
        Me.Label98.Text = "Register 69 (U8)"
        '
        'lblI30
        '
        Me.lblI30.BackColor = System.Drawing.Color.White
        Me.lblI30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI30.Location = New System.Drawing.Point(419, 216)
        Me.lblI30.Name = "lblI30"
        Me.lblI30.Size = New System.Drawing.Size(55, 18)
        Me.lblI30.TabIndex = 162
        Me.lblI30.Tag = "l68"
        Me.lblI30.Text = "ST"
        Me.lblI30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label102
        '
        Me.Label102.Location = New System.Drawing.Point(480, 219)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(96, 13)
        Me.Label102.TabIndex = 161
        Me.Label102.Tag = "r68"
        Me.Label102.Text = "Register 68 (U8)"
        '
        'lblI29
        '
        Me.lblI29.BackColor = System.Drawing.Color.White
        Me.lblI29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI29.Location = New System.Drawing.Point(419, 196)
        Me.lblI29.Name = "lblI29"
        Me.lblI29.Size = New System.Drawing.Size(55, 18)
        Me.lblI29.TabIndex = 160
        Me.lblI29.Tag = "l67"
        Me.lblI29.Text = "VC"
        Me.lblI29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label106
        '
        Me.Label106.Location = New System.Drawing.Point(480, 199)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(96, 13)
        Me.Label106.TabIndex = 159
        Me.Label106.Tag = "r67"
        Me.Label106.Text = "Register 67 (U8)"
        '
        'lblI28
        '
        Me.lblI28.BackColor = System.Drawing.Color.White
        Me.lblI28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI28.Location = New System.Drawing.Point(419, 176)
        Me.lblI28.Name = "lblI28"
        Me.lblI28.Size = New System.Drawing.Size(55, 18)
        Me.lblI28.TabIndex = 158
        Me.lblI28.Tag = "l66"
        Me.lblI28.Text = "MP"
        Me.lblI28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label110
        '
        Me.Label110.Location = New System.Drawing.Point(480, 179)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(96, 13)
        Me.Label110.TabIndex = 157
        Me.Label110.Tag = "r66"
        Me.Label110.Text = "Register 66 (U8)"
        '
        'lblI27
        '
        Me.lblI27.BackColor = System.Drawing.Color.White
        Me.lblI27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI27.Location = New System.Drawing.Point(419, 156)
        Me.lblI27.Name = "lblI27"
        Me.lblI27.Size = New System.Drawing.Size(55, 18)
        Me.lblI27.TabIndex = 156
        Me.lblI27.Tag = "l65"
        Me.lblI27.Text = "MV"
        Me.lblI27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label114
        '
        Me.Label114.Location = New System.Drawing.Point(480, 159)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(96, 13)
        Me.Label114.TabIndex = 155
        Me.Label114.Tag = "r65"
        Me.Label114.Text = "Register 65 (U8)"
        '
        'lblI26
        '
        Me.lblI26.BackColor = System.Drawing.Color.White
        Me.lblI26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI26.Location = New System.Drawing.Point(419, 136)
        Me.lblI26.Name = "lblI26"
        Me.lblI26.Size = New System.Drawing.Size(55, 18)
        Me.lblI26.TabIndex = 154
        Me.lblI26.Tag = "l64"
        Me.lblI26.Text = "TD"
        Me.lblI26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label118
        '
        Me.Label118.Location = New System.Drawing.Point(480, 139)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(96, 13)
        Me.Label118.TabIndex = 153
        Me.Label118.Tag = "r64"
        Me.Label118.Text = "Register 64 (U8)"
        '
        'lblI25
        '
        Me.lblI25.BackColor = System.Drawing.Color.White
        Me.lblI25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI25.Location = New System.Drawing.Point(419, 116)
        Me.lblI25.Name = "lblI25"
        Me.lblI25.Size = New System.Drawing.Size(55, 18)
        Me.lblI25.TabIndex = 152
        Me.lblI25.Tag = "l63"
        Me.lblI25.Text = "EE"
        Me.lblI25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label122
        '
        Me.Label122.Location = New System.Drawing.Point(480, 119)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(96, 13)
        Me.Label122.TabIndex = 151
        Me.Label122.Tag = "r63"
        Me.Label122.Text = "Register 63 (U8)"
        '
        'lblI24
        '
        Me.lblI24.BackColor = System.Drawing.Color.White
        Me.lblI24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI24.Location = New System.Drawing.Point(419, 96)
        Me.lblI24.Name = "lblI24"
        Me.lblI24.Size = New System.Drawing.Size(55, 18)
        Me.lblI24.TabIndex = 150
        Me.lblI24.Tag = "l62"
        Me.lblI24.Text = "DE"
        Me.lblI24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label126
        '
        Me.Label126.Location = New System.Drawing.Point(480, 99)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(96, 13)
        Me.Label126.TabIndex = 149
        Me.Label126.Tag = "r62"
        Me.Label126.Text = "Register 62 (U8)"
        '
        'lblI23
        '
        Me.lblI23.BackColor = System.Drawing.Color.White
        Me.lblI23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI23.Location = New System.Drawing.Point(419, 76)
        Me.lblI23.Name = "lblI23"
        Me.lblI23.Size = New System.Drawing.Size(55, 18)
        Me.lblI23.TabIndex = 148
        Me.lblI23.Tag = "l61"
        Me.lblI23.Text = "TE"
        Me.lblI23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label130
        '
        Me.Label130.Location = New System.Drawing.Point(480, 79)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(96, 13)
        Me.Label130.TabIndex = 147
        Me.Label130.Tag = "r61"
        Me.Label130.Text = "Register 61 (U8)"
        '
        'lblI22
        '
        Me.lblI22.BackColor = System.Drawing.Color.White
        Me.lblI22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI22.Location = New System.Drawing.Point(419, 56)
        Me.lblI22.Name = "lblI22"
        Me.lblI22.Size = New System.Drawing.Size(55, 18)
        Me.lblI22.TabIndex = 146
        Me.lblI22.Tag = "l60"
        Me.lblI22.Text = "OF"
        Me.lblI22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label134
        '
        Me.Label134.Location = New System.Drawing.Point(480, 59)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(96, 13)
        Me.Label134.TabIndex = 145
        Me.Label134.Tag = "r60"
        Me.Label134.Text = "Register 60 (U8)"
        '
        'lblI21
        '
        Me.lblI21.BackColor = System.Drawing.Color.White
        Me.lblI21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI21.Location = New System.Drawing.Point(226, 296)
        Me.lblI21.Name = "lblI21"
        Me.lblI21.Size = New System.Drawing.Size(55, 18)
        Me.lblI21.TabIndex = 144
        Me.lblI21.Tag = "l59"
        Me.lblI21.Text = "TQ"
        Me.lblI21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label138
        '
        Me.Label138.Location = New System.Drawing.Point(287, 299)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(96, 13)
        Me.Label138.TabIndex = 143
        Me.Label138.Tag = "r59"
        Me.Label138.Text = "Register 59 (U8)"
        '
        'lblI20
        '
        Me.lblI20.BackColor = System.Drawing.Color.White
        Me.lblI20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI20.Location = New System.Drawing.Point(226, 276)
        Me.lblI20.Name = "lblI20"
        Me.lblI20.Size = New System.Drawing.Size(55, 18)
        Me.lblI20.TabIndex = 142
        Me.lblI20.Tag = "l58"
        Me.lblI20.Text = "RC"
        Me.lblI20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label142
        '
        Me.Label142.Location = New System.Drawing.Point(287, 279)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(96, 13)
        Me.Label142.TabIndex = 141
        Me.Label142.Tag = "r58"
        Me.Label142.Text = "Register 58 (U8)"
        '
        'lblI19
        '
        Me.lblI19.BackColor = System.Drawing.Color.White
        Me.lblI19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI19.Location = New System.Drawing.Point(226, 256)
        Me.lblI19.Name = "lblI19"
        Me.lblI19.Size = New System.Drawing.Size(55, 18)
        Me.lblI19.TabIndex = 140
        Me.lblI19.Tag = "l57"
        Me.lblI19.Text = "IN"
        Me.lblI19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label145
        '
        Me.Label145.Location = New System.Drawing.Point(287, 259)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(96, 13)
        Me.Label145.TabIndex = 139
        Me.Label145.Tag = "r57"
        Me.Label145.Text = "Register 57 (U8)"
        '
        'lblI18
        '
        Me.lblI18.BackColor = System.Drawing.Color.White
        Me.lblI18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI18.Location = New System.Drawing.Point(226, 236)
        Me.lblI18.Name = "lblI18"
        Me.lblI18.Size = New System.Drawing.Size(55, 18)
        Me.lblI18.TabIndex = 138
        Me.lblI18.Tag = "l56"
        Me.lblI18.Text = "HC"
        Me.lblI18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label147
        '
        Me.Label147.Location = New System.Drawing.Point(287, 239)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(96, 13)
        Me.Label147.TabIndex = 137
        Me.Label147.Tag = "r56"
        Me.Label147.Text = "Register 56 (U8)"
        '
        'lblI17
        '
        Me.lblI17.BackColor = System.Drawing.Color.White
        Me.lblI17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI17.Location = New System.Drawing.Point(226, 216)
        Me.lblI17.Name = "lblI17"
        Me.lblI17.Size = New System.Drawing.Size(55, 18)
        Me.lblI17.TabIndex = 136
        Me.lblI17.Tag = "l55"
        Me.lblI17.Text = "AS"
        Me.lblI17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label149
        '
        Me.Label149.Location = New System.Drawing.Point(287, 219)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(96, 13)
        Me.Label149.TabIndex = 135
        Me.Label149.Tag = "r55"
        Me.Label149.Text = "Register 55 (U8)"
        '
        'lblI16
        '
        Me.lblI16.BackColor = System.Drawing.Color.White
        Me.lblI16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI16.Location = New System.Drawing.Point(226, 196)
        Me.lblI16.Name = "lblI16"
        Me.lblI16.Size = New System.Drawing.Size(55, 18)
        Me.lblI16.TabIndex = 134
        Me.lblI16.Tag = "l54"
        Me.lblI16.Text = "I5"
        Me.lblI16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label151
        '
        Me.Label151.Location = New System.Drawing.Point(287, 199)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(96, 13)
        Me.Label151.TabIndex = 133
        Me.Label151.Tag = "r54"
        Me.Label151.Text = "Register 54 (U16)"
        '
        'lblI15
        '
        Me.lblI15.BackColor = System.Drawing.Color.White
        Me.lblI15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI15.Location = New System.Drawing.Point(226, 176)
        Me.lblI15.Name = "lblI15"
        Me.lblI15.Size = New System.Drawing.Size(55, 18)
        Me.lblI15.TabIndex = 132
        Me.lblI15.Tag = "l53"
        Me.lblI15.Text = "ER"
        Me.lblI15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label153
        '
        Me.Label153.Location = New System.Drawing.Point(287, 179)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(96, 13)
        Me.Label153.TabIndex = 131
        Me.Label153.Tag = "r53"
        Me.Label153.Text = "Register 53 (U16)"
        '
        'lblI14
        '
        Me.lblI14.BackColor = System.Drawing.Color.White
        Me.lblI14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI14.Location = New System.Drawing.Point(226, 156)
        Me.lblI14.Name = "lblI14"
        Me.lblI14.Size = New System.Drawing.Size(55, 18)
        Me.lblI14.TabIndex = 130
        Me.lblI14.Tag = "l52"
        Me.lblI14.Text = "AF"
        Me.lblI14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label155
        '
        Me.Label155.Location = New System.Drawing.Point(287, 159)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(96, 13)
        Me.Label155.TabIndex = 129
        Me.Label155.Tag = "r52"
        Me.Label155.Text = "Register 52 (U16)"
        '
        'lblI13
        '
        Me.lblI13.BackColor = System.Drawing.Color.White
        Me.lblI13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI13.Location = New System.Drawing.Point(226, 136)
        Me.lblI13.Name = "lblI13"
        Me.lblI13.Size = New System.Drawing.Size(55, 18)
        Me.lblI13.TabIndex = 128
        Me.lblI13.Tag = "l51"
        Me.lblI13.Text = "AO"
        Me.lblI13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label157
        '
        Me.Label157.Location = New System.Drawing.Point(287, 139)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(96, 13)
        Me.Label157.TabIndex = 127
        Me.Label157.Tag = "r51"
        Me.Label157.Text = "Register 51 (I32)"
        '
        'lblI12
        '
        Me.lblI12.BackColor = System.Drawing.Color.White
        Me.lblI12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI12.Location = New System.Drawing.Point(226, 116)
        Me.lblI12.Name = "lblI12"
        Me.lblI12.Size = New System.Drawing.Size(55, 18)
        Me.lblI12.TabIndex = 126
        Me.lblI12.Tag = "l50"
        Me.lblI12.Text = " P"
        Me.lblI12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label159
        '
        Me.Label159.Location = New System.Drawing.Point(287, 119)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(96, 13)
        Me.Label159.TabIndex = 125
        Me.Label159.Tag = "r50"
        Me.Label159.Text = "Register 50 (I32)"
        '
        'lblI11
        '
        Me.lblI11.BackColor = System.Drawing.Color.White
        Me.lblI11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI11.Location = New System.Drawing.Point(226, 96)
        Me.lblI11.Name = "lblI11"
        Me.lblI11.Size = New System.Drawing.Size(55, 18)
        Me.lblI11.TabIndex = 124
        Me.lblI11.Tag = "l49"
        Me.lblI11.Text = "MS"
        Me.lblI11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label161
        '
        Me.Label161.Location = New System.Drawing.Point(287, 99)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(96, 13)
        Me.Label161.TabIndex = 123
        Me.Label161.Tag = "r49"
        Me.Label161.Text = "Register 49 (I32)"
        '
        'lblI10
        '
        Me.lblI10.BackColor = System.Drawing.Color.White
        Me.lblI10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI10.Location = New System.Drawing.Point(226, 76)
        Me.lblI10.Name = "lblI10"
        Me.lblI10.Size = New System.Drawing.Size(55, 18)
        Me.lblI10.TabIndex = 122
        Me.lblI10.Tag = "l48"
        Me.lblI10.Text = "PC"
        Me.lblI10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label163
        '
        Me.Label163.Location = New System.Drawing.Point(287, 79)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(96, 13)
        Me.Label163.TabIndex = 121
        Me.Label163.Tag = "r48"
        Me.Label163.Text = "Register 48 (I32)"
        '
        'lblI9
        '
        Me.lblI9.BackColor = System.Drawing.Color.White
        Me.lblI9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblI9.Location = New System.Drawing.Point(226, 56)
        Me.lblI9.Name = "lblI9"
        Me.lblI9.Size = New System.Drawing.Size(55, 18)
        Me.lblI9.TabIndex = 120
        Me.lblI9.Tag = "l47"
        Me.lblI9.Text = " V"
        Me.lblI9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label165
        '
        Me.Label165.Location = New System.Drawing.Point(287, 59)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(96, 13)
        Me.Label165.TabIndex = 119
        Me.Label165.Tag = "r47"
    End Sub

End Class
