Imports System.IO
Imports Xunit

''' <summary>
''' Firmware upgrade through the stand-in drive's boot loader, parameter files, About and the
''' manual.
''' </summary>
Public Class UpgradeAndFilesTests
    ''' <summary>Header, the version record (1.003) and one data record.</summary>
    Private Shared ReadOnly strRecords() As String = {"S00600004844521B", "S309FFFF7FC001000300B5", "S31500001000000102030405060708090A0B0C0D0E0F62"}

    ''' <summary>What the dialog shows after the upgrade (see Upgrade), the power-cycle prompt last.</summary>
    Private Const strDone As String = "Done|1.003|001.007|100001|Complete! Click 'Done' to return.|Power cycle needed.: Please cycle power to drive allowing supply to drain completely then click 'Ok'."

    ''' <summary>The running Help ▸ Upgrade step; it ends when the dialog has closed.</summary>
    Private upgradeStep As IAsyncResult

    Public Sub New()
        Ui.Start()
        TakeMsgs()
    End Sub

    ''' <summary>
    ''' Lets a step open a file dialog (without waiting, as the dialog is modal), then answers it as
    ''' a user would: types the path and presses Open or Save. Returns the running step.
    ''' </summary>
    Private Shared Function WithFile(dlg As FileDialog, strPath As String, act As Action) As IAsyncResult
        WithFile = Frm.BeginInvoke(act)
        WaitFor(Function() If(CType(GetType(FileDialog).GetField("form", NP).GetValue(dlg), Form)?.Visible, False), 10000)
        Run(Sub()
                CType(GetType(FileDialog).GetField("fileNameComboBox", NP).GetValue(dlg), ComboBox).Text = strPath
                CType(GetType(FileDialog).GetField("openSaveButton", NP).GetValue(dlg), Button).PerformClick()
            End Sub)
    End Function

    ''' <summary>Writes the lines to a new file (its name is returned) and picks it through Help ▸ Upgrade.</summary>
    Private Function OpenUpgrade(strLines As IEnumerable(Of String), ByRef upg As frmUpgrade) As String
        Dim strFile As String = Path.Combine(Path.GetTempPath(), "upgrade" & Guid.NewGuid.ToString("N") & ".mot")
        File.WriteAllLines(strFile, strLines)
        upgradeStep = WithFile(Frm.ofdOpenUpgrade, strFile, Sub() Frm.mnuUpgrade.PerformClick())
        WaitFor(Function() Application.OpenForms.OfType(Of frmUpgrade).Any, 10000)
        upg = Run(Function() Application.OpenForms.OfType(Of frmUpgrade).FirstOrDefault)
        Return strFile
    End Function

    ''' <summary>
    ''' Picks the file through Help ▸ Upgrade, presses Upgrade and returns what the dialog shows:
    ''' button, file version, drive version, serial number, the first line of its log, the messages.
    ''' </summary>
    Private Function Upgrade(strLines() As String) As String
        Dim upg As frmUpgrade = Nothing
        Dim strFile As String = OpenUpgrade(strLines, upg)
        Run(Sub() upg.btnUpgrade.PerformClick())
        Upgrade = Run(Function() upg.btnUpgrade.Text & "|" & upg.txtNewVer.Text & "|" & upg.txtCurVer.Text & "|" & upg.txtSN.Text & "|" & upg.txtDebug.Lines(0) & "|" & TakeMsgs())
        File.Delete(strFile)
    End Function

    ''' <summary>
    ''' A file without an S7/S8/S9 end line: every line is programmed, then Done hands the port back
    ''' to the main form at the baud in the button's Tag.
    ''' </summary>
    <Fact>
    Public Sub Upgrade_ThroughBootLoader_ReachesDoneWithVersions()
        StartDrive()
        Assert.Equal(strDone, Upgrade(strRecords))
        Run(Sub() Application.OpenForms.OfType(Of frmUpgrade).First.btnUpgrade.PerformClick())
        Assert.True(upgradeStep.AsyncWaitHandle.WaitOne(5000))
        Assert.Equal("|True|/dev/ttyUSB20:9600", Run(Function() TakeMsgs() & "|" & Frm.Enabled & "|" & Frm.tsslblBaud.Text))
    End Sub

    ''' <summary>
    ''' The cable spoils the data line once: the drive answers NAK, the line goes again and the
    ''' upgrade runs on to the end line.
    ''' </summary>
    <Fact>
    Public Sub Upgrade_NakedLineIsResent()
        StartDrive(True)
        Spoil = strRecords(2)
        Try
            Assert.Equal(strDone, Upgrade(strRecords.Concat({"S70500001000EA"}).ToArray))
            Assert.Equal(2, CableLines.Where(Function(l) l.StartsWith(strRecords(2))).Count)
        Finally
            Run(Sub() Application.OpenForms.OfType(Of frmUpgrade).FirstOrDefault?.btnCancel.PerformClick())
            upgradeStep?.AsyncWaitHandle.WaitOne(5000)
        End Try
    End Sub

    ''' <summary>
    ''' Abort during the transfer ends the run as Failed, not Done, and the retry that Failed offers
    ''' runs to the end.
    ''' </summary>
    <Fact>
    Public Sub Upgrade_AbortedRunFailsAndTheRetryCompletes()
        StartDrive()
        Dim upg As frmUpgrade = Nothing
        Dim strFile As String = OpenUpgrade(strRecords.Concat(Enumerable.Repeat(strRecords(2), 100)), upg)
        Dim firstRun As IAsyncResult = upg.BeginInvoke(New Action(Sub() upg.btnUpgrade.PerformClick()))
        Try
            Assert.True(WaitFor(Function() Run(Function() upg.tsslProgressBar.Value) > 0, 20000))
            Run(Sub() upg.btnUpgrade.PerformClick())
            Assert.True(firstRun.AsyncWaitHandle.WaitOne(20000))
            Assert.Equal("Failed", Run(Function() upg.btnUpgrade.Text))
            Run(Sub() upg.btnUpgrade.PerformClick())
            Assert.Equal("Done", Run(Function() upg.btnUpgrade.Text))
        Finally
            Run(Sub() upg.btnCancel.PerformClick())
            upgradeStep.AsyncWaitHandle.WaitOne(5000)
            File.Delete(strFile)
        End Try
    End Sub

    ''' <summary>
    ''' Save writes the screen's values; after the fields are put back, Open brings the saved values
    ''' back, marks the ones that differ from the drive's Blue, and saves to the same file again.
    ''' </summary>
    <Fact>
    Public Sub SaveThenOpen_GivesSameValuesAndMarksChangedBlue()
        Dim strFile() As String = {Path.GetTempFileName(), Path.GetTempFileName()}
        Array.ForEach(strFile, Sub(f) File.Delete(f))
        Dim radES() As RadioButton = Run(Function() {Frm.radES0, Frm.radES1, Frm.radES2, Frm.radES3})
        Run(Sub()
                Frm.nupdnHT.Value = intHT
                Frm.nupdnRC.Value = iRC + 5
                radES((iES + 1) Mod 4).Checked = True
            End Sub)
        Frm.EndInvoke(WithFile(Frm.sfdSaveFile, strFile(0), Sub() Frm.mnuSaveSettings.PerformClick()))
        Run(Sub()
                Frm.nupdnRC.Value = iRC
                radES(iES).Checked = True
            End Sub)
        Assert.Equal("Black|Black", Run(Function() Frm.txtRC.ForeColor.Name & "|" & Frm.fraES.ForeColor.Name))
        Frm.EndInvoke(WithFile(Frm.ofdOpenApp, strFile(0), Sub() Frm.tbcmdOpen.PerformClick()))
        Assert.Equal((iRC + 5) & "|Blue|Blue|Black|True", Run(Function() Frm.txtRC.Text & "|" & Frm.txtRC.ForeColor.Name & "|" & Frm.fraES.ForeColor.Name & "|" & Frm.txtHT.ForeColor.Name & "|" & radES((iES + 1) Mod 4).Checked))
        Frm.EndInvoke(WithFile(Frm.sfdSaveFile, strFile(1), Sub() Frm.tbcmdSave.PerformClick()))
        Assert.Equal(CStr(iRC + 5), XElement.Load(strFile(0)).Element("RC").Value)
        Assert.Equal(File.ReadAllText(strFile(0)), File.ReadAllText(strFile(1)))
        Assert.Equal("", TakeMsgs())
        Array.ForEach(strFile, Sub(f) File.Delete(f))
    End Sub

    <Fact>
    Public Sub About_ShowsProductAndVersion()
        Run(Sub() Frm.tbcmdInfo.PerformClick())
        Assert.StartsWith("About prjTelvifenLMDxP: prjTelvifenLMDxP" & vbCrLf & "Version 1.0.0.0", TakeMsgs())
    End Sub

    ''' <summary>This machine has no handler for the manual's address, so a message says so.</summary>
    <Fact>
    Public Sub Manual_WithoutHandler_SaysSo()
        Run(Sub()
                Global.prjTelvifenLMDxP.My.MySettings.Default.OnlineManual = Path.Combine(Path.GetTempPath(), "manual.pdf")
                Frm.tbcmdHelp.PerformClick()
            End Sub)
        Assert.StartsWith("Online Manual: The manual """ & Path.Combine(Path.GetTempPath(), "manual.pdf") & """ could not be opened:", TakeMsgs())
    End Sub
End Class
