''' <summary>
''' The buttons, combos and menus that had no handler, each run from frmMain against the stand-in
''' module on 127.0.0.1.
''' </summary>
Public Class HandlerTests
    ''' <summary>
    ''' Ui.Start returns at once when the UI thread already exists, so the program starts only once
    ''' per process even though xUnit builds a new instance for each test. TakeMsgs then clears
    ''' message texts left by an earlier test, so a test that expects an empty TakeMsgs sees only
    ''' its own.
    ''' </summary>
    Public Sub New()
        Ui.Start()
        TakeMsgs()
    End Sub

    ''' <summary>
    ''' Clicks Read All and returns the WaitFor result, so a caller asserting it fails when the IP
    ''' frame's fore colour never becomes black.
    ''' </summary>
    Private Shared Function ReadAll() As Boolean
        Click(Main.cmdIPaddyread)
        Return WaitFor(Function() Main.fraIPaddy.ForeColor = Color.Black)
    End Function

    <Fact>
    Public Sub SaveUserDataTypes_WritesBothL5XFiles()
        ' The folder is named by process id and reused by later runs of that id.
        ' Directory.CreateDirectory does nothing when the folder already exists.
        Dim dir = IO.Path.Combine(IO.Path.GetTempPath(), "004l5x" & Process.GetCurrentProcess.Id)
        IO.Directory.CreateDirectory(dir)
        ' The picks are taken in order: the first file is asserted below to hold instance 112's
        ' members and the second instance 100's. Swapping them would put each file's contents
        ' under the other name.
        FilePicks.Enqueue(IO.Path.Combine(dir, "out.L5X")) : FilePicks.Enqueue(IO.Path.Combine(dir, "in.L5X"))
        Run(Sub() Main.SaveUsrDataTypMenuItem.PerformClick())
        ' The output member is named by the trimmed text of the first combo of instance 112, as
        ' DINT. The input member is named by instance 100's first combo, untrimmed, as BIT.
        Assert.Contains("<Member Name=""" & Run(Function() Main.cboAOins112_1.Text.Trim) & """ DataType=""DINT""", IO.File.ReadAllText(IO.Path.Combine(dir, "out.L5X")))
        Assert.Contains("<Member Name=""" & Run(Function() Main.cboAOins100_0.Text) & """ DataType=""BIT""", IO.File.ReadAllText(IO.Path.Combine(dir, "in.L5X")))
    End Sub

    <Fact>
    Public Sub AssemblyCombos_RedWhileTwoHoldTheSameCode()
        ' The duplicate check is made without a connection, so connect:=False is enough.
        Use(4, 503, connect:=False)
        ' The old index is kept and restored below, so later tests start from the same selection.
        Dim old = Run(Function() Main.cboAOins100_1.SelectedIndex)
        ' Giving combo 1 the text of combo 0 makes two combos hold one code. The red is then
        ' asserted on combo 0, the one not edited.
        Run(Sub() Main.cboAOins100_1.Text = Main.cboAOins100_0.Text)
        Assert.Equal(Color.Red, Run(Function() Main.cboAOins100_0.ForeColor))
        Run(Sub() Main.cboAOins100_1.SelectedIndex = old)
        Assert.Equal(Color.Black, Run(Function() Main.cboAOins100_0.ForeColor))
    End Sub

    <Fact>
    Public Sub AssemblyObject_GetThenSet()
        Use(4, 503)
        Click(Main.cmdGetAsyObj)
        ' The failure message lists every combo in the assembly frame's group boxes as
        ' name=text/colour, then the colour of the instance 100 frame. It is built on the UI
        ' thread through Run.
        Assert.True(WaitFor(Function() Main.fraIns100.ForeColor = Color.Black AndAlso Main.cmdSetAsyObj.Enabled),
                    Run(Function() String.Join(",", Main.fraAssyObj.Controls.OfType(Of GroupBox).SelectMany(Function(g) g.Controls.OfType(Of ComboBox)).Select(Function(c) c.Name & "=" & c.Text & "/" & c.ForeColor.Name)) & Main.fraIns100.ForeColor.Name))
        ' Picks a code that differs from the current one, so Set really changes the module: "DE"
        ' becomes "ST", anything else becomes "DE".
        Dim code = If(Run(Function() Main.cboAOins100_0.Text) = "DE", "ST", "DE")
        Run(Sub() Main.cboAOins100_0.Text = code)
        Click(Main.cmdSetAsyObj)
        Assert.True(WaitFor(Function() Main.fraAssyObj.Text = "Assembly Object (0x04) : " & Chr(&H83) & "OK"), Run(Function() Main.fraAssyObj.Text & Main.cmdSetAsyObj.Enabled))
        ' The combo is emptied before Get, so the final wait passes only if the value is refilled
        ' from the module.
        Run(Sub() Main.cboAOins100_0.Text = "")
        Click(Main.cmdGetAsyObj)
        Assert.True(WaitFor(Function() Main.cboAOins100_0.Text = code), Run(Function() Main.cboAOins100_0.Text))
        ' An empty result means no message box appeared during the whole round trip.
        Assert.Equal("", TakeMsgs())
    End Sub

    <Fact>
    Public Sub IoTest_GetThenSet()
        Use(4, 503)
        Click(Main.cmdGetIOtest)
        Assert.True(WaitFor(Function() Main.fraIOtest.ForeColor = Color.Black AndAlso Main.cmdSetIOtest.Enabled))
        ' 1 - index flips between the two entries: index 0 gives 1, index 1 gives 0.
        Dim other = 1 - Run(Function() Main.cboIOtest.SelectedIndex)
        Run(Sub() Main.cboIOtest.SelectedIndex = other)
        Click(Main.cmdSetIOtest)
        Assert.True(WaitFor(Function() Main.fraIOtest.Text.EndsWith(": !OK") AndAlso Main.cmdSetIOtest.Enabled))
        ' The combo is set back to the old index before Get, so seeing other afterwards proves the
        ' value came from the module.
        Run(Sub() Main.cboIOtest.SelectedIndex = 1 - other)
        Click(Main.cmdGetIOtest)
        Assert.True(WaitFor(Function() Main.cboIOtest.SelectedIndex = other))
    End Sub

    <Fact>
    Public Sub Application_SetThenReadBack()
        Use(3, 503)
        Assert.True(ReadAll())
        Dim other = 1 - Run(Function() Main.cboApp.SelectedIndex)
        Run(Sub() Main.cboApp.SelectedIndex = other)
        Click(Main.cmdSetApp)
        ' The application write is acknowledged in the title of the IP frame, not in fraApp.
        Assert.True(WaitFor(Function() Main.fraApp.ForeColor = Color.Black AndAlso Main.fraIPaddy.Text.EndsWith("!OK")))
        Run(Sub() Main.cboApp.SelectedIndex = 1 - other)
        Assert.True(ReadAll())
        Assert.Equal(other, Run(Function() Main.cboApp.SelectedIndex))
    End Sub

    <Fact>
    Public Sub GatewayAndAlternatePort_WriteThenReadBack()
        Use(3, 503)
        Assert.True(ReadAll())
        Run(Sub()
                ' Box 3 holds the first octet, so the gateway written is 10.0.0.254.
                Main.txtGateWY3.Text = "10" : Main.txtGateWY2.Text = "0" : Main.txtGateWY1.Text = "0" : Main.txtGateWY0.Text = "254"
            End Sub)
        Click(Main.cmdGatwayWrite)
        Assert.True(WaitFor(Function() Main.fraIPaddy.Text.EndsWith("!OK")))
        Run(Sub() Main.txtSEMaltPort.Text = "1234")
        ' An edited port shows blue until it is written. The write below must turn it black again.
        Assert.Equal(Color.Blue, Run(Function() Main.txtSEMaltPort.ForeColor))
        Click(Main.cmdAltSEMportWR)
        Assert.True(WaitFor(Function() Main.fraIPaddy.Text.EndsWith("!OK") AndAlso Main.txtSEMaltPort.ForeColor = Color.Black))
        Run(Sub()
                ' The last gateway octet and the port are emptied, so the read-back below must
                ' refill 254 and 1234 from the module.
                Main.txtGateWY0.Text = "" : Main.txtSEMaltPort.Text = ""
            End Sub)
        Assert.True(ReadAll())
        Assert.Equal({"254", "1234"}, Run(Function() {Main.txtGateWY0.Text, Main.txtSEMaltPort.Text}))
    End Sub

    <Fact>
    Public Sub ProfinetName_WriteThenReadBackWithoutNul()
        Use(3, 503)
        ' Device is shared by every test, so the Finally block turns Profinet off again even when
        ' an assert fails.
        Device.Profinet = True
        Try
            Assert.True(ReadAll())
            ' The PROFINET name button is expected to become visible after Read All from a
            ' PROFINET module.
            Assert.True(Run(Function() Main.cmdProfiDn.Visible))
            ' The ack of an earlier write, as it stays in the frame's title.
            Run(Sub() Main.fraIPaddy.Text = "IP Address /Subnet Mask/Alt.SEM Port: !OK")
            Run(Sub() Main.txtPNIOdn.Text = "line-4")
            Click(Main.cmdProfiDn)
            Assert.True(WaitFor(Function() Main.fraIPaddy.Text.EndsWith("!OK")))
            Run(Sub() Main.txtPNIOdn.Text = "")
            Assert.True(ReadAll())
            ' The name comes back padded with spaces to 32 characters: "line-4" plus 26 spaces.
            Assert.Equal("line-4".PadRight(32), Run(Function() Main.txtPNIOdn.Text))
        Finally
            Device.Profinet = False
        End Try
    End Sub

    <Fact>
    Public Sub AppVersion_Read()
        Use(3, 503)
        Run(Sub() Main.txtAppVer.Text = "")
        Click(Main.cmdReadAppVer)
        ' The box holds the first seven characters of the version, space-padded when shorter. For
        ' example, "1.2" is shown as "1.2" followed by four spaces.
        Assert.True(WaitFor(Function() Main.txtAppVer.Text = Device.AppVersion.PadRight(7).Substring(0, 7)))
        ' The last combo of instance 112 is expected to offer "Rx" once the version has been read.
        Assert.Contains("Rx", Run(Function() Main.cboAOins112_12.Items.Cast(Of String).ToArray))
    End Sub

    <Fact>
    Public Sub TftpAddressAndFileName_LocalIpWriteRead()
        Use(3, 503)
        Run(Sub() Main.txtTFaddy3.Text = "")
        ' The local-IP button fills the four boxes, with box 3 as the first octet.
        Click(Main.cmdLocalIP)
        Assert.Equal({"127", "0", "0", "1"}, Run(Function() {Main.txtTFaddy3.Text, Main.txtTFaddy2.Text, Main.txtTFaddy1.Text, Main.txtTFaddy0.Text}))
        Click(Main.cmdTFaddywrite)
        ' The TFTP address ack ends in "`OK" and the file-name ack in "~OK". The waits match those
        ' exact titles.
        Assert.True(WaitFor(Function() Main.fraTftpd.Text = "Tftpd Server IP: `OK"))
        Run(Sub() Main.txtTFaddy3.Text = "")
        Click(Main.cmdTFaddyread)
        Assert.True(WaitFor(Function() Main.txtTFaddy3.Text = "127"))
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "upgrade_a.S19")
        IO.File.WriteAllText(file, "S0")
        FilePicks.Enqueue(file)
        Click(Main.cmdTftpImageName)
        Assert.True(WaitFor(Function() Main.fraTftpdFile.Text = "Ethernet Upgrade File Name: ~OK"))
        ' The program keeps the full picked path, while the module is sent only the file name, as
        ' the read-back below shows.
        Assert.Equal(file, strTftpd_path)
        Run(Sub() Main.txtTfFileName.Text = "")
        Click(Main.cmdTfFileNMread)
        Assert.True(WaitFor(Function() Main.txtTfFileName.Text = "upgrade_a.S19"))
        Run(Sub() Main.txtTfFileName.Text = "intflash_d.elf.S19")
        Click(Main.cmdTfFileNMwrite)
        Assert.True(WaitFor(Function() Main.fraTftpdFile.Text.EndsWith("~OK")))
    End Sub

    <Fact>
    Public Sub ClearBroadcast()
        Use(3, 503, connect:=False)
        ' The text has the shape of a discovery entry: ":" then the address, ":" and a serial.
        Run(Sub() Main.txtBroadcast.Text = ":127.0.0.1:1")
        Click(Main.cmdClearBroadcast)
        Assert.Equal("", Run(Function() Main.txtBroadcast.Text))
    End Sub

    <Fact>
    Public Sub NicRefreshAndSelect_BindsTheChosenAddress()
        Use(3, 503, connect:=False)
        Run(Sub() Main.cboNICs.Items.Clear())
        Click(Main.cmdRefNICs)
        Dim i = Run(Function() Main.cboNICs.Items.IndexOf("127.0.0.1"))
        Assert.True(i >= 0)
        Run(Sub() Main.cboNICs.SelectedIndex = i)
        Click(Main.cmdSelectNIC)
        ' Selecting the NIC binds l_LocEPxfer to the chosen address. The connection made next is
        ' expected to show that address first in the connect box.
        Assert.Equal("127.0.0.1", l_LocEPxfer.Address.ToString)
        Use(3, 503)
        Assert.StartsWith("127.0.0.1:", Run(Function() Main.txtConnectBox.Text))
    End Sub

    <Fact>
    Public Sub BaudButtonsThenGatewaySync()
        Use(1, 503)
        Click(Main.cmdBaud96)
        ' LF is turned into CR so the check matches either line end. The echo must end with "96"
        ' and a CR, and the failure message shows the whole window.
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text.Replace(vbLf, vbCr).EndsWith("96" & vbCr)), Run(Function() Main.rtxtComWin.Text))
        Use(3, 503)
        Run(Sub() Main.mnuGatewatSyncVisb.PerformClick())
        Assert.True(Run(Function() Main.fraCC700.Visible))
        Click(Main.cmdBDsync)
        ' The sync is expected to report 9600, the rate set by the earlier button on the SEM tab.
        Assert.True(WaitFor(Function() Main.fraCC700.Text = "MD-CC700 gateway COM port Baud sync: 9600"))
        ' A Label has no PerformClick, so its protected OnClick is raised through Fire.
        Fire(Main.lblCloseGatewayVisb, "OnClick")
        Assert.False(Run(Function() Main.fraCC700.Visible))
        Use(1, 503)
        Click(Main.cmdBaud512)
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text.Replace(vbLf, vbCr).EndsWith("51" & vbCr)), Run(Function() Main.rtxtComWin.Text))
    End Sub

    <Theory>
    <InlineData(1024)>
    <InlineData(92160)>
    Public Sub UpgradeAndTftpServer_ModuleGetsTheFileByteForByte(size As Integer)
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "004tftp", "intflash_d.elf.S19")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        Dim data(size - 1) As Byte
        ' The Random is seeded with the size, so each case sends the same bytes on every run. At
        ' TFTP's default 512-byte block, 1024 bytes is 2 blocks and 92160 is 180, so both sizes
        ' end on a full block.
        Call New Random(size).NextBytes(data)
        IO.File.WriteAllBytes(file, data)
        Use(3, 503)
        Run(Sub() Main.mnuTFTPserver.PerformClick())
        FilePicks.Enqueue(file)
        ' Browse takes the queued pick as the image for the TFTP server form.
        Run(Sub() Forms.frmTFTP.cmdBrowse.PerformClick())
        ' MsgYes is on only around the upgrade click, so only that confirmation is answered yes.
        ' It is switched back at once for the message boxes that follow.
        MsgYes = True
        Run(Sub() Main.mnuUpgrade.PerformClick())
        MsgYes = False
        Assert.True(WaitFor(Function() Forms.frmTFTP.txtMessage.Text.StartsWith("Successfully entered")))
        Assert.True(Device.InUpgradeMode)
        ' The returned task yields the bytes the module received, or Nothing with TftpStatus as
        ' the failure message. It is given up to 60 s.
        Dim got = Device.PowerCycle()
        Assert.True(got.Wait(60000))
        Assert.True(got.Result IsNot Nothing, Device.TftpStatus)
        Assert.Equal(data, got.Result)
        Assert.True(WaitFor(Function() Forms.frmTFTP.txtMessage.Text.StartsWith("Cycle power on unit")))
        ' Msgs keeps the texts of the message boxes closed so far. The transfer is complete only
        ' once the server has reported it.
        Assert.True(WaitFor(Function() Msgs.Any(Function(m) m.StartsWith("Complete: Transfer complete"))))
        Run(Sub() Forms.frmTFTP.cmdQuit.PerformClick())
    End Sub

    <Fact>
    Public Sub Upgrade_NotSentWithoutConfirmation()
        Use(3, 503)
        Run(Sub() Main.mnuUpgrade.PerformClick())
        ' The UI gets 300 ms, so a request sent despite the refusal would have time to reach the
        ' device.
        Pump(300)
        Assert.False(Device.InUpgradeMode)
        ' The confirmation, whose text contains "Upgrade!: ", was answered no because MsgYes was
        ' off.
        Assert.Contains("Upgrade!: ", TakeMsgs())
    End Sub

    <Fact>
    Public Sub InputsCoilsAndOutput_ThroughTheDriveModel()
        Use(2, 502)
        ' The module's discrete inputs are wired back from its coils: outputs 1 and 3 light inputs 1 and 3.
        Run(Sub() Main.radCact.Checked = True)
        For Each out In {Main.radOut1, Main.radOut3}
            Run(Sub()
                    ' The reply box is emptied before each write, so WaitFor sees this write's
                    ' reply and not the previous one.
                    out.Checked = True : Main.txtRcvFnc.Text = ""
                End Sub)
            Click(Main.cmdWriteCoil)
            ' The reply is handled before the next click: a reply keyed by the next button is misread.
            Assert.True(WaitFor(Function() Main.txtRcvFnc.Text = "0x5"))
        Next
        Click(Main.cmdDiscInputs)
        ' Inputs 1 and 3 are bits 0 and 2, so 1 + 4 gives "5 dec.".
        Assert.True(WaitFor(Function() Main.txtIN.Text = "5 dec."), Run(Function() Main.txtIN.Text))
        Assert.Equal({True, False, True}, Run(Function() {Main.chkIN1.Checked, Main.chkIN2.Checked, Main.chkIN3.Checked}))
        Run(Sub() Main.radMDrvAll.Checked = True)
        Click(Main.cmdReadCoils)
        ' The coils read back as the same 5, with coil 3 checked.
        Assert.True(WaitFor(Function() Main.txtReadCoils.Text = "5 dec." AndAlso Main.chkC3.Checked))
        Run(Sub() Main.radLEX23.Checked = True)
        ' Choosing the LEX23 drive is expected to hide the Read Coils button.
        Assert.False(Run(Function() Main.cmdReadCoils.Visible))
        Assert.Equal("", TakeMsgs())
    End Sub

    <Fact>
    Public Sub EtherNetIpBox_EnablesTheSignatureFields()
        Use(3, 503, connect:=False)
        Run(Sub() Main.chkEIPenb.Checked = True)
        Assert.True(Run(Function() Main.txtSigCkSumH.Enabled AndAlso Main.txtSigCkSumL.Enabled AndAlso Main.txtSigName.Enabled))
        Run(Sub() Main.chkEIPenb.Checked = False)
        Assert.False(Run(Function() Main.txtSigCkSumH.Enabled))
    End Sub

    <Fact>
    Public Sub ProfinetOutputs_ChooseAddSetAndGetBack()
        Use(5, 503)
        Run(Sub() Main.cboPNoutReg.SelectedIndex = 1)
        ' Both sides are sorted, so only the set of mnemonics is compared, not their order.
        Assert.Equal(strU32olst.OrderBy(Function(c) c), Run(Function() Main.cboPNmnem.Items.Cast(Of String).OrderBy(Function(c) c).ToArray))
        ' Picks a code other than the one in slot O2, so Set and Get must change the label.
        Dim code = If(Run(Function() Main.lblO2.Text) = "VM", "VI", "VM")
        Run(Sub() Main.cboPNmnem.Text = code)
        Click(Main.cmdAddMnem)
        Assert.Equal(code, Run(Function() Main.lblO2.Text))
        Click(Main.cmdPNIOset)
        Assert.True(WaitFor(Function() Main.fraPNIOdata.Text = "IO Data : " & Chr(&H83) & "ok"))
        ' The label is emptied before Get, so the wait below needs the module's value.
        Run(Sub() Main.lblO2.Text = "")
        Click(Main.cmdPNIOget)
        Assert.True(WaitFor(Function() Main.lblO2.Text = code))
    End Sub

    <Fact>
    Public Sub PortSpinner_SetsThePortBox()
        Use(3, 503, connect:=False)
        Run(Sub() Main.nupdnPort.Value = 502)
        Assert.Equal("502", Run(Function() Main.txtPortNo.Text))
        Run(Sub() Main.nupdnPort.Value = 503)
        Assert.Equal("503", Run(Function() Main.txtPortNo.Text))
    End Sub

    <Fact>
    Public Sub DevLoopPacket_SendsTheManualFrameTxtLoopCntTimes()
        Use(6, 502)
        Run(Sub()
                ' This is a Modbus TCP read of holding registers (function 3) for one register at
                ' address 0. The MBAP boxes give transaction 1, protocol 0, length 6 (unit plus
                ' five PDU bytes) and unit 1.
                Main.txtMBAP0.Text = "1" : Main.txtMBAP1.Text = "0" : Main.txtMBAP2.Text = "6" : Main.txtMBAP3.Text = "1"
                Main.txtPDU_00.Text = "3" : Main.txtPDU_01.Text = "0" : Main.txtPDU_02.Text = "0" : Main.txtPDU_03.Text = "0" : Main.txtPDU_04.Text = "1"
                ' The loop count is 3. chkDontProc is off so that replies are processed and
                ' counted.
                Main.txtLoopCnt.Text = "3" : Main.chkAbort.Checked = True : Main.chkRun.Checked = True : Main.chkDontProc.Checked = False
            End Sub)
        ' The count must rise by exactly 3. After a 300 ms pause it must still be 3 higher, which
        ' shows no fourth frame was sent.
        Dim before = lngRcvPktCnt
        Click(Main.zzzDebugLoopPK)
        Assert.True(WaitFor(Function() lngRcvPktCnt = before + 3))
        Pump(300)
        Assert.Equal(before + 3, lngRcvPktCnt)
        Assert.Equal("0x3", Run(Function() Main.txtRcvFnc.Text))
    End Sub

    <Fact>
    Public Sub DevPacketTiming_StopsOnANewMaximum()
        Use(6, 502)
        Run(Sub()
                Main.txtMBAP2.Text = "6" : Main.txtPDU_00.Text = "3" : Main.txtPDU_04.Text = "1"
                ' With both timing boxes empty and stop-on-max checked, the first timing is
                ' already a new maximum. Both boxes should then hold that same positive time.
                Main.txtClrk1.Text = "" : Main.txtClrk2.Text = "" : Main.chkClark.Checked = True : Main.chkclrkPSonMax.Checked = True
            End Sub)
        Click(Main.zzzcmdClark)
        Dim t = Run(Function() Main.txtClrk1.Text)
        Assert.True(Val(t) > 0, t)
        Assert.Equal(t, Run(Function() Main.txtClrk2.Text))
        ' The timing box is unchecked so later tests on the Dev tab do not start a timed run.
        Run(Sub() Main.chkClark.Checked = False)
    End Sub

    <Fact>
    Public Sub DevPrC2_LoopsUntilClickedAgain()
        Use(6, 503)
        Run(Sub()
                Main.chkTestC2.Checked = True : Main.chkDontProc.Checked = True
            End Sub)
        ' The current length marks where this test's sends begin in the device's received text.
        Dim before = Device.Received.Length
        ' The loop runs inside the click handler until it is clicked again, so the first click is
        ' posted without waiting.
        Main.BeginInvoke(New Action(Sub() Main.zzzzBtnC2.PerformClick()))
        ' Two "PR C2" commands in a row show that the loop is repeating.
        Assert.True(WaitFor(Function() Device.Received.Substring(before).StartsWith("PR C2" & vbCr & "PR C2" & vbCr)))
        Click(Main.zzzzBtnC2)
        Assert.True(WaitFor(Function() CStr(Main.zzzzBtnC2.Tag) = "0"))
        ' The loop gets 1.2 s to wind down. An unchanged length over the next second then proves
        ' nothing more is sent.
        Pump(1200)
        Dim sent = Device.Received.Length
        Pump(1000)
        Assert.Equal(sent, Device.Received.Length)
        ' Reply processing is turned back on for the tests that follow.
        Run(Sub() Main.chkDontProc.Checked = False)
        Assert.Equal("", TakeMsgs())
    End Sub
End Class
