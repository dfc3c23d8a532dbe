''' <summary>
''' The jobs that the first commit already handles, each run from frmMain against the stand-in
''' module on 127.0.0.1 (tabs: 0 Manual, 1 SEM Port, 2 MODBUS, 3 Config, 4 E.I.P., 5 PROFINET, 6 Dev).
''' </summary>
Public Class JobTests
    ''' <summary>
    ''' The same per-test start as in the other test class.
    ''' </summary>
    Public Sub New()
        Ui.Start()
        TakeMsgs()
    End Sub

    <Fact>
    Public Sub ConnectAndDisconnect()
        Use(3, 503)
        Assert.Equal("Disconnect", Run(Function() Main.cmdConnect.Text))
        Assert.False(Run(Function() Main.cmdUDP_Brdcst.Enabled))
        Click(Main.cmdConnect)
        ' Clicking again disconnects: the button reads Connect and the connect box empties.
        Assert.True(WaitFor(Function() Main.cmdConnect.Text = "Connect" AndAlso Main.txtConnectBox.Text = ""))
        Pump(300)
        ' Broadcast discovery is enabled again only after the disconnect.
        Assert.True(Run(Function() Main.cmdUDP_Brdcst.Enabled))
        Assert.Equal("", TakeMsgs())
    End Sub

    ''' <summary>
    ''' A Read All record of each length the decoding accepts fills what that length carries: IP (5),
    ''' mask and alternate port (15, gateway N/A), gateway (20), application (22), I/O test flag (24),
    ''' PROFINET name (57).
    ''' </summary>
    <Theory>
    <InlineData(5, "10.1.2.3||||0|-1|False|")>
    <InlineData(15, "10.1.2.3|255.255.255.0|502|N/A.N/A.N/A.N/A|0|-1|False|")>
    <InlineData(20, "10.1.2.3|255.255.255.0|502|10.1.2.254|0|-1|False|")>
    <InlineData(22, "10.1.2.3|255.255.255.0|502|10.1.2.254|1|-1|False|")>
    <InlineData(24, "10.1.2.3|255.255.255.0|502|10.1.2.254|1|1|False|")>
    <InlineData(57, "10.1.2.3|255.255.255.0|502|10.1.2.254|1|1|True|pn-dev")>
    Public Sub ReadAllRecord_EachLengthFillsItsFields(length As Integer, expected As String)
        ' The buffer holds 57 bytes: 25 field bytes followed by the 32-byte name.
        Dim record(56) As Byte
        Dim fields = {New Byte() {&H25, 10, 1, 2, 3, &H7B, 255, 255, 255, 0, 0, 0, &H82, 1, &HF6, &H81, 10, 1, 2, 254, &H80, 2 Or 4, &H86, 1, &H85},
                      Text.Encoding.ASCII.GetBytes("pn-dev".PadRight(32))}
        ' The name is copied at offset 25, right after the fields, so a length of 57 carries all
        ' of it.
        fields(0).CopyTo(record, 0) : fields(1).CopyTo(record, 25)
        Use(3, 503, connect:=False)
        Run(Sub()
                ' These boxes and the I/O test combo are cleared, so fields a short record does
                ' not carry stay empty, or -1 for the combo. The IP boxes are not cleared because
                ' every length fills them.
                For Each box In {Main.txtSubMsk3, Main.txtSubMsk2, Main.txtSubMsk1, Main.txtSubMsk0, Main.txtSEMaltPort, Main.txtGateWY3, Main.txtGateWY2, Main.txtGateWY1, Main.txtGateWY0, Main.txtPNIOdn}
                    box.Text = ""
                Next
                Main.cboIOtest.SelectedIndex = -1
            End Sub)
        ' Only the first length bytes are handed over. For example, 5 reaches the IP address
        ' alone.
        Reply(record.Take(length).ToArray)
        ' Mask and gateway are trimmed of dots, so four empty boxes join to "..." and end up as
        ' "".
        Assert.Equal(expected, Run(Function() String.Join("|", String.Join(".", Main.txtIPaddy3.Text, Main.txtIPaddy2.Text, Main.txtIPaddy1.Text, Main.txtIPaddy0.Text),
            String.Join(".", Main.txtSubMsk3.Text, Main.txtSubMsk2.Text, Main.txtSubMsk1.Text, Main.txtSubMsk0.Text).Trim("."c), Main.txtSEMaltPort.Text,
            String.Join(".", Main.txtGateWY3.Text, Main.txtGateWY2.Text, Main.txtGateWY1.Text, Main.txtGateWY0.Text).Trim("."c),
            Main.cboApp.SelectedIndex, Main.cboIOtest.SelectedIndex, Main.txtPNIOdn.Visible, Main.txtPNIOdn.Text.TrimEnd)))
        ' The name box keeps all 32 characters only when the full 57-byte record arrives. It stays
        ' empty otherwise.
        Assert.Equal(If(length = 57, 32, 0), Run(Function() Main.txtPNIOdn.Text.Length))
        Assert.Equal("", TakeMsgs())
    End Sub

    ''' <summary>
    ''' Read All by UDP, then back to TCP and Connect, in five rounds: the last receive of the UDP
    ''' socket that Connect closes must neither show the new connection lost nor be taken for the
    ''' TCP socket's (the next round's Use then sees its two lost reports).
    ''' </summary>
    <Fact>
    Public Sub UdpMode_ReadAllByDatagram()
        For round = 1 To 5
            Use(3, 503, connect:=False)
            ' UDP is accepted here because the program is not connected and this is not the MODBUS
            ' tab.
            Run(Sub() Main.radProtoUDP.Checked = True)
            Run(Sub() Main.txtIPaddy3.Text = "")
            Click(Main.cmdIPaddyread)
            Assert.True(WaitFor(Function() Main.txtIPaddy3.Text = "127"))
            Assert.Equal("", TakeMsgs())
            Use(3, 503)
            ' The UI gets 300 ms for a late UDP receive to land. The connect box must still show
            ' the TCP connection.
            Pump(300)
            Assert.EndsWith("127.0.0.1:503", Run(Function() Main.txtConnectBox.Text))
        Next
    End Sub

    <Fact>
    Public Sub UdpMode_RefusedOnModbusTabAndWhileConnected()
        Use(2, 502, connect:=False)
        ' On the MODBUS tab the choice is refused: the radio falls back to TCP and a "Protocol
        ' Conflict" box is shown.
        Run(Sub() Main.radProtoUDP.Checked = True)
        Assert.True(Run(Function() Main.radProtoTCP.Checked))
        Assert.Contains("Protocol Conflict", TakeMsgs())
        Use(3, 503)
        ' While connected by TCP, UDP is refused in the same way, with a different message.
        Run(Sub() Main.radProtoUDP.Checked = True)
        Assert.True(Run(Function() Main.radProtoTCP.Checked))
        Assert.Contains("Connected to TCP", TakeMsgs())
    End Sub

    <Fact>
    Public Sub ManualModbusFrame_ReadsHoldingRegister()
        ' Register 0x20 is preset, so the reply must carry the bytes 0x12 and 0x34.
        Device.Registers(&H20) = &H1234
        Use(0, 502)
        Run(Sub()
                Main.txtMBAP0.Text = "7" : Main.txtMBAP1.Text = "0" : Main.txtMBAP2.Text = "6" : Main.txtMBAP3.Text = "1"
                Main.txtPDU_00.Text = "3" : Main.txtPDU_01.Text = "0" : Main.txtPDU_02.Text = "0x20"
                Main.txtPDU_03.Text = "0" : Main.txtPDU_04.Text = "1"
            End Sub)
        ' A hex value typed as "0x20" is rewritten in the box as "&H20".
        Assert.Equal("&H20", Run(Function() Main.txtPDU_02.Text))
        Click(Main.cmdSend1)
        Assert.True(WaitFor(Function() Main.txtRcvFnc.Text = "0x3"))
        ' The reply echoes transaction 7. Its length 5 counts the unit, the function, the byte
        ' count 2 and the two data bytes.
        Assert.Contains("TransID:0x007; Protocol:0x000; Length:0x005; Unit_ID:0x1; Function_Code:0x3; Data(01):0x2; Data(02):0x12; Data(03):0x34", Run(Function() Main.txtRcvData.Text))
    End Sub

    <Fact>
    Public Sub SemTerminal_SendsKeysAndShowsEcho()
        Use(1, 503)
        Run(Sub() Main.rtxtComWin.Text = "")
        For Each ch In "PR VM" & vbCr
            ' Each character, including the final CR, is typed through Key as a keyboard would.
            Key(Main.txtLineCmd, ch)
        Next
        Assert.True(WaitFor(Function() Main.rtxtComWin.Text = "PR VM" & vbCr))
        Assert.EndsWith("PR VM" & vbCr, Device.Received)
    End Sub

    <Fact>
    Public Sub DeviceId_FillsTheSevenObjects()
        Use(2, 502)
        Click(Main.cmdFC_2B)
        ' The button is disabled during the read and enabled again when it finishes, which is what
        ' the wait looks for.
        Assert.True(WaitFor(Function() Main.cmdFC_2B.Enabled))
        Assert.Equal({"Stand-in", "004-MODULE", Device.AppVersion, "http://127.0.0.1/", "Ethernet module stand-in", "MODULE", "stubs/004-module"},
                     Run(Function() {Main.lblOds_00.Text, Main.lblOds_01.Text, Main.lblOds_02.Text, Main.lblOds_03.Text, Main.lblOds_04.Text, Main.lblOds_05.Text, Main.lblOds_06.Text}))
        Assert.Equal("", TakeMsgs())
    End Sub

    <Fact>
    Public Sub MotionWriteThenRead_LowWordFirst()
        Use(2, 502)
        ' 100000 is 0x186A0, so the low word 0x86A0 goes to register 0x8B and the high word 1 to
        ' 0x8C.
        Run(Sub() Main.txtVM.Text = "100000")
        Click(Main.cmdWriteVM)
        Assert.True(WaitFor(Function() Device.Registers(&H8B) = &H86A0 AndAlso Device.Registers(&H8C) = 1))
        Pump(200)
        Run(Sub() Main.txtVM.Text = "")
        Click(Main.cmdReadVM)
        Assert.True(WaitFor(Function() Main.txtVM.Text = "100000"))
        ' Both words at 0xFFFF make the 32-bit value 0xFFFFFFFF, read back as signed -1.
        Device.Registers(&H57) = &HFFFF : Device.Registers(&H58) = &HFFFF
        Click(Main.cmdReadP)
        Assert.True(WaitFor(Function() Main.txtP.Text = "-1"))
        Assert.Equal("", TakeMsgs())
    End Sub

    <Fact>
    Public Sub ReadAll_ThenWriteIpAndMask()
        Use(3, 503)
        Click(Main.cmdIPaddyread)
        ' The wait also needs the mask box, so the whole record has been shown before the IP
        ' asserts.
        Assert.True(WaitFor(Function() Main.fraIPaddy.ForeColor = Color.Black AndAlso Main.txtSubMsk3.Text = "255"))
        Assert.Equal({"127", "0", "0", "1"}, Run(Function() {Main.txtIPaddy3.Text, Main.txtIPaddy2.Text, Main.txtIPaddy1.Text, Main.txtIPaddy0.Text}))
        Run(Sub()
                Main.txtIPaddy0.Text = "9" : Main.txtSubMsk2.Text = "255"
            End Sub)
        Click(Main.cmdIPaddywrite)
        Assert.True(WaitFor(Function() Main.fraIPaddy.Text.EndsWith("!OK")))
        Click(Main.cmdSubMSKwrite)
        Assert.True(WaitFor(Function() Main.fraIPaddy.Text.EndsWith("!OK") AndAlso Main.fraIPaddy.ForeColor = Color.Black))
        Run(Sub()
                Main.txtIPaddy0.Text = "" : Main.txtSubMsk2.Text = ""
            End Sub)
        Click(Main.cmdIPaddyread)
        Assert.True(WaitFor(Function() Main.txtIPaddy0.Text = "9" AndAlso Main.txtSubMsk2.Text = "255"))
        Run(Sub() Main.txtIPaddy0.Text = "1")
        Click(Main.cmdIPaddywrite)
        Assert.True(WaitFor(Function() Main.fraIPaddy.ForeColor = Color.Black))
    End Sub

    <Fact>
    Public Sub MacRead_AndFactoryWriteRefusedWithoutTheUnlockCode()
        Use(3, 503)
        Click(Main.cmdReadMAC)
        Assert.True(WaitFor(Function() Main.txtMACaddy0.Text = "1" AndAlso Main.txtMACaddy5.Text = "2"))
        Run(Sub() Main.txtUnLockMAC.Text = "ABCDE")
        Click(Main.cmdWriteMAC)
        ' The wrong unlock code is refused with "$ERLK" in the MAC frame's title, shown in red.
        Assert.True(WaitFor(Function() Main.fraMAC.Text = "MAC Address: $ERLK"))
        Assert.Equal(Color.Red, Run(Function() Main.fraMAC.ForeColor))
    End Sub

    <Fact>
    Public Sub Discovery_ListsTheModuleAndAddsItsAddress()
        Use(3, 503, connect:=False)
        Run(Sub()
                Main.txtBroadcastAddy.Text = "127.0.0.1" : Main.txtBroadcast.Text = ""
            End Sub)
        Assert.True(Run(Function() Main.cmdUDP_Brdcst.Enabled))
        Click(Main.cmdUDP_Brdcst)
        Assert.True(WaitFor(Function() Main.txtBroadcast.Text.StartsWith(":127.0.0.1:" & Device.SerialNumber & vbCrLf)), Run(Function() Main.txtBroadcast.Text) & TakeMsgs())
        ' The found address is appended as the last item of the IP combo.
        Assert.Equal("127.0.0.1", Run(Function() Main.cboIPAddy.Items(Main.cboIPAddy.Items.Count - 1).ToString))
        Assert.Equal("", TakeMsgs())
    End Sub

    <Fact>
    Public Sub ProfinetIoMap_GetDefaultsAndAdd()
        Use(5, 503)
        ' The frame keeps "Rcv." from an earlier get, so it is cleared with the labels.
        Run(Sub()
                Main.lblI1.Text = "" : Main.lblO1.Text = "" : Main.fraPNIOdata.Text = ""
            End Sub)
        Click(Main.cmdPNIOget)
        Assert.True(WaitFor(Function() Main.fraPNIOdata.Text = "IO Data : Rcv."))
        ' The defaults come back with a leading space, such as " A".
        Assert.Equal({" A", " D", " A"}, Run(Function() {Main.lblI1.Text, Main.lblI2.Text, Main.lblO1.Text}))
        Run(Sub() Main.lblI2.Text = "xx")
        Click(Main.cmdPNIOdef)
        Assert.Equal(" D", Run(Function() Main.lblI2.Text))
        ' Blue marks a slot changed by Defaults but not yet sent.
        Assert.Equal(Color.Blue, Run(Function() Main.lblI2.ForeColor))
        Run(Sub() Main.cboPNoutReg2.SelectedIndex = 1)
        Assert.Equal(strU32ilst.Length, Run(Function() Main.cboPNmnem2.Items.Count))
        Run(Sub() Main.cboPNmnem2.SelectedIndex = Main.cboPNmnem2.Items.IndexOf("VM"))
        Click(Main.cmdAddMnem2)
        Assert.Equal("VM", Run(Function() Main.lblI2.Text))
    End Sub

    <Fact>
    Public Sub FactorySoakTest_WritesPollsAndStopsOnAbort()
        Use(6, 502)
        ' Registers 43h-44h start at 0xFFFF, so reaching zero shows the test wrote them.
        Device.Registers(&H4A) = 0 : Device.Registers(&H43) = &HFFFF : Device.Registers(&H44) = &HFFFF
        Run(Sub()
                Main.chkAbort.Checked = True : Main.chkRun.Checked = False
            End Sub)
        ' The test runs inside the click handler, so the click is posted without waiting.
        Main.BeginInvoke(New Action(Sub() Main.cmdTest.PerformClick()))
        ' The random value, then zero, reach registers 43h-44h; the test then pauses (chkRun off).
        Assert.True(WaitFor(Function() Device.Registers(&H43) = 0 AndAlso Device.Registers(&H44) = 0, 5000))
        Pump(300)
        ' Clearing Abort lets the paused test go on. The log below must then hold a write-multiple
        ' (0x10) frame, with a loop count of 1.
        Run(Sub() Main.chkAbort.Checked = False)
        Assert.True(WaitFor(Function() Main.chkAbort.Checked = False))
        Pump(800)
        Dim log = Run(Function() Main.txtTest.Text)
        Assert.Contains("Function_Code:0x10", log)
        Assert.Equal("1", Run(Function() Main.txtLoopCnt.Text))
        ' The register values are widened by CInt before adding.
        Assert.Equal(0, CInt(Device.Registers(&H43)) + Device.Registers(&H44))
        Assert.Equal("", TakeMsgs())
    End Sub

    ''' <summary>
    ''' A wait that a handler run inside another wait starts (the TFTP server's send does) ends both.
    ''' </summary>
    <Fact>
    Public Sub MsDelay_ANestedWaitEndsTheOuterOneToo()
        Dim done = False
        ' The posted 20 ms wait can run only while the outer 200 ms wait lets queued calls
        ' through. done is set only once the outer call returns.
        Main.BeginInvoke(New Action(Sub()
                                        Main.BeginInvoke(New Action(Sub() Main.msDelay(20)))
                                        Main.msDelay(200)
                                        done = True
                                    End Sub))
        Assert.True(WaitFor(Function() done))
    End Sub

    <Fact>
    Public Sub PacketWatch_ShowsSentAndReceivedBytes()
        Use(3, 503)
        Click(Main.cmdIPaddyread)
        ' The receive log fills even while the traffic window is hidden. The window is opened only
        ' afterwards.
        Assert.True(WaitFor(Function() Forms.frmTraffic.txtRx.Text.Contains(")- 25:7F:00:00:01:")))
        Run(Sub() Main.PacketWatchToolStripMenuItem.PerformClick())
        Assert.True(Run(Function() Forms.frmTraffic.Visible))
        Assert.Contains(")- 25:3A:FF:FF:FF:FF:3A:FF:FF:FF:FF:" & vbCrLf, Run(Function() Forms.frmTraffic.txtTx.Text))
        Run(Sub() Forms.frmTraffic.Close())
        Assert.False(Run(Function() Forms.frmTraffic.Visible))
    End Sub

    <Fact>
    Public Sub DownloadUserProgram_SendsEachLineWithCarriageReturn()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), "004pgm.mxt")
        IO.File.WriteAllLines(file, {"VA X=0", "PG 100", "PR X"})
        Use(1, 503)
        Dim before = Device.Received.Length
        FilePicks.Enqueue(file)
        Run(Sub() Main.DownloadUserPgmToolStripMenuItem.PerformClick())
        ' The expected stream is two ESC characters and a Ctrl-C, then each program line followed
        ' by CR and NUL. On failure the code points actually received are listed.
        Assert.True(WaitFor(Function() Device.Received.Substring(before) = ChrW(27) & ChrW(27) & ChrW(3) & "VA X=0" & vbCr & ChrW(0) & "PG 100" & vbCr & ChrW(0) & "PR X" & vbCr & ChrW(0)), String.Join(",", Device.Received.Substring(before).Select(Function(c) AscW(c))))
        ' The message window must not be left open after the download.
        Assert.False(Run(Function() Forms.frmMsg.Visible))
        Assert.Equal("", TakeMsgs())
    End Sub

    <Fact>
    Public Sub About_ShowsProductAndVersion()
        ' The click is posted without waiting, so a dialog that holds the handler open cannot
        ' block the test.
        Main.BeginInvoke(New Action(Sub() Main.AboutToolStripMenuItem.PerformClick()))
        Assert.True(WaitFor(Function() Forms.frmAbout.Visible))
        Assert.Contains("Version ", Run(Function() Forms.frmAbout.lblInfo.Text))
        ' OK must close the About form, as the wait below checks.
        Run(Sub() Forms.frmAbout.cmdOK.PerformClick())
        Assert.True(WaitFor(Function() Not Forms.frmAbout.Visible))
    End Sub
End Class
