Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports Xunit

''' <summary>
''' The jobs against the stand-in drive (stubs/001-drive) over a fresh socat pty pair: the program
''' refreshes its port list, opens /dev/ttyUSB10 and finds the drive with Find Com, as a user does,
''' and shows the advanced view to reach the pages.
''' </summary>
Public Class DriveTests
    Private Shared drive As Process

    Public Sub New()
        Ui.Start()
        If drive IsNot Nothing Then Quit(drive)
        Run(Sub()
                Frm.chkPScan.Checked = False
                Frm.radAdvancedMode.Checked = True
            End Sub)
        TakeMsgs()
        PtyPair(10)
        drive = Spawn("mono '" & Path.Combine(BinDir, "Drive.exe") & "' /dev/ttyUSB11")
        Thread.Sleep(1500)
        Run(Sub()
                GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Frm.cboPort, {EventArgs.Empty})
                Frm.cboPort.SelectedItem = "/dev/ttyUSB10"
                Frm.cmdFindCom.PerformClick()
            End Sub)
    End Sub

    Private Function Recalled() As String
        Return Run(Function() Frm.fraMain.Text & "|" & Frm.nupdnHT.Value & "|" & Frm.txtHT.ForeColor.Name)
    End Function

    Private Sub SetHT(iHT As Integer)
        Run(Sub()
                Frm.nupdnHT.Value = iHT
                Frm.cmdSet.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub FindCom_OpensChosenPortFindsDriveAndReads()
        Assert.Equal("", TakeMsgs())
        Assert.Equal("Open|/dev/ttyUSB10:9600", Run(Function() Frm.tsslblComStat.Text & "|" & Frm.tsslblBaud.Text))
        Assert.Equal("MDM 1.07|500|Black", Recalled())
        Assert.Equal("256|24 V.", Run(Function() Frm.txtMSEL.Text & "|" & Frm.txtVT.Text))
    End Sub

    <Fact>
    Public Sub Recall_ReadsDriveThenHidesProgressBar()
        Thread.Sleep(3500)
        Run(Sub() Frm.cmdRecall.PerformClick())
        Assert.Equal("MDM 1.07|500|Black", Recalled())
        Assert.True(Run(Function() Frm.ssbProgBar.Visible And Frm.lblDLstatus.Text = "Status: Ready"))
        Thread.Sleep(3500)
        Assert.False(Run(Function() Frm.ssbProgBar.Visible))
    End Sub

    <Fact>
    Public Sub Set_WritesChangedFieldMirroredInBasicView()
        Run(Sub() Frm.nupdnHTb.Value = 600)
        Assert.Equal("600|600|Blue", Run(Function() Frm.nupdnHT.Value & "|" & Frm.txtHTb.Text & "|" & Frm.txtHTb.ForeColor.Name))
        Run(Sub() Frm.cmdSet.PerformClick())
        Run(Sub() Frm.cmdRecall.PerformClick())
        Assert.Equal("MDM 1.07|600|Black", Recalled())
        Assert.Equal("", TakeMsgs())
    End Sub

    <Fact>
    Public Sub RestorePrevious_WritesBackValuesBeforeSet()
        SetHT(600)
        Run(Sub()
                Frm.tabMain.SelectedTab = Frm.tbgDeviceID
                Frm.radRestoPrev.Checked = True
                Frm.cmdRestore.PerformClick()
            End Sub)
        Assert.Equal("MDM 1.07|500|Black", Recalled())
        Assert.StartsWith("Previous mnemonic values restored:", Run(Function() Frm.txtDefaults.Text))
    End Sub

    <Fact>
    Public Sub FactoryDefaults_RestoresDriveAndFindsItAgain()
        SetHT(600)
        Run(Sub()
                Frm.tabMain.SelectedTab = Frm.tbgDeviceID
                Frm.radRestoDef.Checked = True
                Frm.cmdRestore.PerformClick()
            End Sub)
        Assert.Equal("MDM 1.07|500|Black", Recalled())
        Assert.False(Run(Function() Frm.radRestoPrev.Enabled))
    End Sub

    <Fact>
    Public Sub BasicViewDefaultsButton_RestoresApplicationDefaults()
        SetHT(600)
        Run(Sub()
                Frm.radBasicMode.Checked = True
                Frm.cmdFDb.PerformClick()
            End Sub)
        Assert.Equal("MDM 1.07|500|Black", Recalled())
        Assert.Contains("restore to application defaults", TakeMsgs())
    End Sub

    <Fact>
    Public Sub Slew_InVelocityApp_BlocksDefaultsWhileMoving_ErrorReset()
        Run(Sub()
                Frm.nupdnApp.Value = 4
                Frm.cmdSet.PerformClick()
                Frm.tabMain.SelectedTab = Frm.tbgMotion
                Frm.TabMotion.SelectedTab = Frm.tpgMotion2
                Frm.txtSL.Text = "100"
                Frm.cmdSL.PerformClick()
                Frm.tabMain.SelectedTab = Frm.tbgDeviceID
                Frm.radRestoDef.Checked = True
                Frm.cmdRestore.PerformClick()
            End Sub)
        Assert.Contains("Stop motion before setting factory defaults.", TakeMsgs())
        Run(Sub()
                Frm.mnuFaultFrame.PerformClick()
                Frm.cmdERreset.PerformClick()
            End Sub)
        Assert.Equal("0", Run(Function() Frm.txtER.Text))
        Run(Sub() Frm.cmdFindCom.PerformClick())
        Assert.Equal("MDV 1.07|100", Run(Function() Frm.fraMain.Text & "|" & Frm.txtV.Text))
    End Sub

    <Fact>
    Public Sub Calibrate_FixesEncoderDirection_ClearCalibration()
        Run(Sub()
                Frm.nupdnFX.Value = 1
                Frm.cmdSet.PerformClick()
                Frm.cmdSC1.PerformClick()
            End Sub)
        Assert.Contains("FX successful", TakeMsgs())
        Assert.Equal("96|0", Run(Function() Frm.txtST.Text & "|" & Frm.nupdnFX.Value))
        Run(Sub() Frm.cmdSC0.PerformClick())
        Assert.Equal("0", Run(Function() Frm.txtST.Text))
    End Sub

    <Fact>
    Public Sub BaudMenu_ChecksItemAndReopensPort()
        Run(Sub() Frm.mnuBaud19200.PerformClick())
        Assert.Equal("19200|True|False|/dev/ttyUSB10:19200", Run(Function() Frm.SerialPort1.BaudRate & "|" & Frm.mnuBaud19200.Checked & "|" & Frm.mnuBaud9600.Checked & "|" & Frm.tsslblBaud.Text))
    End Sub

    <Fact>
    Public Sub PortStatusClick_ClosesAndOpens()
        Run(Sub() Frm.tsslblComStat.PerformClick())
        Assert.Equal("Closed|False", Run(Function() Frm.tsslblComStat.Text & "|" & Frm.SerialPort1.IsOpen))
        Run(Sub() Frm.tsslblComStat.PerformClick())
        Assert.Equal("Open|True", Run(Function() Frm.tsslblComStat.Text & "|" & Frm.SerialPort1.IsOpen))
    End Sub

    <Fact>
    Public Sub Heartbeat_ShowsConnectedUntilSwitchedOff()
        Run(Sub() Frm.mnuHartBeatEnb.PerformClick())
        Thread.Sleep(5000)
        Assert.Equal(" CyriRio status: Connected", Run(Function() Frm.tsslCyriRioStat.Text))
        Run(Sub() Frm.mnuHartBeatEnb.PerformClick())
        Assert.Equal(" CyriRio status: N/A", Run(Function() Frm.tsslCyriRioStat.Text))
    End Sub

    <Fact>
    Public Sub Scan_ReadsLiveValuesWithSetDisabled()
        Run(Sub() Frm.chkPScan.Checked = True)
        Thread.Sleep(6000)
        Assert.Equal("False|0|24 V.", Run(Function() Frm.cmdSet.Enabled & "|" & Frm.txtAI.Text & "|" & Frm.txtVT.Text))
        Run(Sub() Frm.chkPScan.Checked = False)
        Assert.True(Run(Function() Frm.cmdSet.Enabled))
    End Sub

    <Fact>
    Public Sub WriteAnsweredWithQuestionMark_TurnsFieldRed()
        Run(Sub()
                Frm.mnuRCLdisable.PerformClick()
                Frm.txtDN.Text = "AB"
                Frm.cmdSet.PerformClick()
                Frm.mnuRCLdisable.PerformClick()
            End Sub)
        Assert.Equal(Color.Red, Run(Function() Frm.txtDN.ForeColor))
    End Sub

    <Fact>
    Public Sub PartyMode_PrefixesNewDriveName()
        Run(Sub()
                Frm.txtDN.Text = "A"
                Frm.radPYenb.Checked = True
                Frm.nupdnHT.Value = 700
                Frm.cmdSet.PerformClick()
            End Sub)
        Assert.Equal("10|A", iMsgTerm & "|" & strDN)
        Assert.Equal("MDM 1.07|700|Black", Recalled())
    End Sub

    <Fact>
    Public Sub Recall_ShowsResolution108()
        Run(Sub()
                Frm.nupdnMSEL.Value = 20
                Frm.cmdSet.PerformClick()
            End Sub)
        Assert.Equal("108|Black", Run(Function() Frm.txtMSEL.Text & "|" & Frm.txtMSEL.ForeColor.Name))
    End Sub

    <Fact>
    Public Sub ChecksumMode_WritesAndReadsWithChecksums()
        Run(Sub()
                Frm.radCK1.Checked = True
                Frm.nupdnHT.Value = 700
                Frm.cmdSet.PerformClick()
            End Sub)
        Assert.True(blnCKenb)
        Assert.Equal("MDM 1.07|700|Black", Recalled())
    End Sub
End Class
