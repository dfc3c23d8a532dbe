Imports System.Threading
Imports Xunit

''' <summary>
''' The jobs against the stand-in drive (stubs/001-drive), started afresh for each test and found
''' with Find Com as a user does; the advanced view shows to reach the pages.
''' </summary>
Public Class DriveTests
    Public Sub New()
        Ui.Start()
        Run(Sub()
                Frm.chkPScan.Checked = False
                Frm.radAdvancedMode.Checked = True
            End Sub)
        TakeMsgs()
        StartDrive()
        Run(Sub() Frm.cmdFindCom.PerformClick())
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
        Assert.Equal("Open|/dev/ttyUSB20:9600", Run(Function() Frm.tsslblComStat.Text & "|" & Frm.tsslblBaud.Text))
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

    ''' <summary>
    ''' A value entered in the basic view shows in both views; Set writes the edited fields of each
    ''' kind and recalls: the values below are the drive's answers.
    ''' </summary>
    <Fact>
    Public Sub Set_WritesEditedFieldsOfEachKindToDrive()
        Run(Sub() Frm.nupdnHTb.Value = 600)
        Assert.Equal("600|600|Blue", Run(Function() Frm.nupdnHT.Value & "|" & Frm.txtHTb.Text & "|" & Frm.txtHTb.ForeColor.Name))
        Run(Sub()
                Frm.nupdnWT.Value = 90
                Frm.nupdnMSELb.Value = 7
                Frm.chkCI2b.Checked = True
                Frm.txtC1.Text = "1234"
                Frm.nupdnApp.Value = 2
                Frm.cmdSet.PerformClick()
            End Sub)
        Assert.Equal("MDO 1.07|600|Black", Recalled())
        Assert.Equal("90|128|2|1234|2", iWT & "|" & iMSEL & "|" & iCI & "|" & lngC1 & "|" & iMM)
        Assert.Equal("", TakeMsgs())
    End Sub

    ''' <summary>Sets HT to 600, then presses Restore with the given choice.</summary>
    Private Sub RestoreAfterSet(rad As RadioButton)
        SetHT(600)
        Run(Sub()
                Frm.tabMain.SelectedTab = Frm.tbgDeviceID
                rad.Checked = True
                Frm.cmdRestore.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub RestorePrevious_WritesBackValuesBeforeSet()
        RestoreAfterSet(Frm.radRestoPrev)
        Assert.Equal("MDM 1.07|500|Black", Recalled())
        Assert.StartsWith("Previous mnemonic values restored:", Run(Function() Frm.txtDefaults.Text))
    End Sub

    <Fact>
    Public Sub FactoryDefaults_RestoresDriveAndFindsItAgain()
        RestoreAfterSet(Frm.radRestoDef)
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
                Frm.chkPScan.Checked = True
            End Sub)
        ' Restore goes in between two scan pulses, as a click does: the drive refuses it with error
        ' 72, which the next pulse shows, and Recall can be used again.
        Assert.True(WaitFor(Function() Run(Function()
                                               If blnInInterrupt Then Return False
                                               Frm.cmdRestore.PerformClick()
                                               Return True
                                           End Function)))
        Assert.Contains("Stop motion before setting factory defaults.", TakeMsgs())
        Assert.True(Run(Function() Frm.cmdRecall.Enabled))
        Assert.True(WaitFor(Function() Run(Function() Frm.txtER.Text) = "72", 10000))
        Run(Sub() Frm.chkPScan.Checked = False)
        WaitFor(Function() Not Run(Function() blnInInterrupt))
        Run(Sub()
                If Not Frm.fraError.Visible Then Frm.mnuFaultFrame.PerformClick()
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
        Assert.Equal("19200|True|False|/dev/ttyUSB20:19200", Run(Function() Frm.SerialPort1.BaudRate & "|" & Frm.mnuBaud19200.Checked & "|" & Frm.mnuBaud9600.Checked & "|" & Frm.tsslblBaud.Text))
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

    ''' <summary>
    ''' Set from the Communication tab, the focus on its party mode choice as a click leaves it: the
    ''' Read that follows rebuilds the pages and keeps that tab shown.
    ''' </summary>
    <Fact>
    Public Sub PartyMode_PrefixesNewDriveName()
        Run(Sub()
                Frm.tabMain.SelectedTab = Frm.tbgComm
                Frm.txtDN.Text = "A"
                Frm.radPYenb.Checked = True
                Frm.radPYenb.Select()
                Frm.nupdnHT.Value = 700
                Frm.cmdSet.PerformClick()
            End Sub)
        Assert.Equal("10|A", iMsgTerm & "|" & strDN)
        Assert.Equal("MDM 1.07|700|Black", Recalled())
        Assert.Same(Frm.tbgComm, Run(Function() Frm.tabMain.SelectedTab))
    End Sub

    <Fact>
    Public Sub Recall_ShowsResolution108()
        Run(Sub()
                Frm.nupdnMSEL.Value = 20
                Frm.cmdSet.PerformClick()
            End Sub)
        Assert.Equal("108|Black", Run(Function() Frm.txtMSEL.Text & "|" & Frm.txtMSEL.ForeColor.Name))
    End Sub

    ''' <summary>
    ''' Through a cable: in checksum mode a line goes out as its text, a byte that brings the text's
    ''' sum to a multiple of 128 with the high bit set ("CF=1": 247 + 137), and the terminator. A
    ''' line spoilt on the cable is answered with NAK, which the status bar shows.
    ''' </summary>
    <Fact>
    Public Sub ChecksumMode_WritesAndReadsWithChecksums_ShowsNak()
        StartDrive(True)
        Run(Sub()
                Frm.cmdFindCom.PerformClick()
                Frm.radCK1.Checked = True
                Frm.nupdnHT.Value = 700
                Frm.cmdSet.PerformClick()
                Frm.cmdCF.PerformClick()
            End Sub)
        Assert.True(blnCKenb)
        Assert.Equal("MDM 1.07|700|Black", Recalled())
        Assert.Equal("CF=1" & ChrW(137) & vbCr, CableLines.Last)
        Spoil = "PR ER"
        Run(Sub() Frm.cmdERreset.PerformClick())
        Assert.EndsWith(" -NAK Detected", Run(Function() Frm.tsslCyriRioStat.Text))
    End Sub

    <Fact>
    Public Sub UnlockCode_IsCheckedByDrive()
        Run(Sub()
                Frm.txtUnlock.Text = "1234"
                Click(Frm.cmdUnLock)
            End Sub)
        Assert.Equal(Color.Red, Run(Function() Frm.txtUnlock.ForeColor))
    End Sub

    ''' <summary>A Set whose writes stop, here on a closed port, says so and ends the bar in red.</summary>
    <Fact>
    Public Sub Set_WithPortClosed_SaysTheWritesStopped()
        Run(Sub()
                Frm.tsslblComStat.PerformClick()
                Frm.mnuRCLdisable.PerformClick()
                Frm.nupdnHT.Value = 600
                Frm.cmdSet.PerformClick()
                Frm.mnuRCLdisable.PerformClick()
            End Sub)
        Assert.Contains("Write mnemonic error", TakeMsgs())
        Assert.Equal(Color.Red, Run(Function() Frm.ssbProgBar.ForeColor))
    End Sub
End Class
