Imports System.IO
Imports Xunit

''' <summary>
''' The program's talk with the controller, run from the main window against the stand-in
''' controller (stubs/005-controller) on the pty linked as ./Com7 and on 127.0.0.1:503: the
''' terminal, Find Comm Settings, Upload, Download, capture, function keys and the firmware upgrade
''' with its gates.
''' </summary>
Public Class CommTests
    Inherits ProgramTests
    Private Shared device As Global.Controller.Controller
    Private Shared linkDir As String

    Public Sub New()
        If device Is Nothing Then
            device = New Global.Controller.Controller()
            ' The link lies beside the tests, wherever the program's ChDir has moved the working directory.
            linkDir = AppDomain.CurrentDomain.BaseDirectory
            Environment.CurrentDirectory = linkDir
            device.Start("Com7", 503)
        End If
    End Sub

    ''' <summary>
    ''' Runs open on the UI thread, and hands each modal dialog that comes up, in turn, to the next
    ''' fill (message boxes are answered by Ui).
    ''' </summary>
    Private Sub Dialogs(open As Action, ParamArray fills() As Action(Of Form))
        Dim queue As New Queue(Of Action(Of Form))(fills)
        Dim seen As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Dim tmr As New System.Windows.Forms.Timer With {.Interval = 150}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
                                     If f.Modal AndAlso f.Visible AndAlso Not TypeOf f Is frmMDMsgBox AndAlso Not seen.Contains(f) AndAlso queue.Count > 0 Then
                                         seen.Add(f)
                                         Try
                                             queue.Dequeue()(f)
                                         Catch ex As Exception
                                             ' A step that fails closes its dialog, so the test fails instead of hanging.
                                             failure = ex
                                             f.Close()
                                         End Try
                                     End If
                                 Next
                             End Sub
        Run(Sub() tmr.Start())
        Try
            Run(open)
        Finally
            Run(Sub() tmr.Dispose())
        End Try
        If failure IsNot Nothing Then Throw New Exception("dialog step failed", failure)
    End Sub

    ''' <summary>Answers a file dialog of the main form with a file name, as the user does: types it and presses Open or Save.</summary>
    Private Function FileChosen(dlg As FileDialog, name As String) As Action(Of Form)
        Return Sub(f)
                   CType(GetType(FileDialog).GetField("fileNameComboBox", NP).GetValue(dlg), ComboBox).Text = name
                   CType(GetType(FileDialog).GetField("openSaveButton", NP).GetValue(dlg), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>Selects the tab as a click on it does.</summary>
    Private Sub SelectTab(index As Integer)
        Run(Sub()
                Frm.tbEditor_Terminal.SelectedIndex = index
                GetType(Control).GetMethod("OnClick", NP).Invoke(Frm.tbEditor_Terminal, {EventArgs.Empty})
            End Sub)
    End Sub

    ''' <summary>
    ''' Terminal1, selected, set in its settings panel to Com7 (or TCP 127.0.0.1) and connected.
    ''' </summary>
    Private Function Terminal(tcp As Boolean, Optional settings As String = "9600,N,8,1") As userctlTerminal
        ' Mono opens Com7 relative to the working directory, which the program's ChDir may have moved.
        Environment.CurrentDirectory = linkDir
        SelectTab(Run(Function() ANSI_Win(1).Tab - 1))
        Dim term As userctlTerminal = Run(Function() CTLt(1))
        Run(Sub()
                term.Get_Set_Terminal_Settings(Nothing)
                term.nudPort.Value = 7
                term.cboBaud.Text = settings
                term.ckbTCPIP.Checked = tcp
                term.txtIPAddress.Text = "127.0.0.1"
                term.btnSetOK.PerformClick()
                term.ckbConnect.Checked = True
                term.vellenoComm.ctlText = ""
            End Sub)
        Assert.True(Run(Function() ANSI_Win(1).Connected))
        Return term
    End Function

    ''' <summary>Types into the terminal screen, key by key.</summary>
    Private Sub Type(term As userctlTerminal, text As String)
        Run(Sub()
                Dim rtf As Control = CType(GetType(CommPort.SerComm).GetProperty("rtfTerm", NP).GetValue(term.vellenoComm), Control)
                For Each ch As Char In text
                    GetType(Control).GetMethod("OnKeyPress", NP).Invoke(rtf, {New KeyPressEventArgs(ch)})
                Next
            End Sub)
    End Sub

    ''' <summary>What the device answers to a line typed in the terminal.</summary>
    Private Function Ask(term As userctlTerminal, line As String, expect As String) As String
        Run(Sub() term.vellenoComm.ctlText = "")
        Type(term, line & vbCr)
        WaitFor(Function() term.vellenoComm.ctlText.Contains(expect))
        Return Run(Function() term.vellenoComm.ctlText)
    End Function

    <Fact>
    Public Sub TerminalSendsTypedKeysAndShowsTheEchoAndAnswer()
        Dim term As userctlTerminal = Terminal(False)
        Assert.Contains("pr vm" & vbLf & "768000", Ask(term, "pr vm", "768000").Replace(vbCr, ""))
        Run(Sub() Frm.tsbtnClearTerminal.PerformClick())
        Assert.Equal("", Run(Function() term.vellenoComm.ctlText))
    End Sub

    <Fact>
    Public Sub PasteInTheTerminalSendsTheClipboardOverTcp()
        Dim term As userctlTerminal = Terminal(True)
        Run(Sub()
                Clipboard.SetText("pr hc" & vbCr)
                Frm.tsbtnPaste.PerformClick()
            End Sub)
        Assert.True(WaitFor(Function() term.vellenoComm.ctlText.Replace(vbCr, "").Contains("pr hc" & vbLf & "5"), 10000))
    End Sub

    <Fact>
    Public Sub FunctionKeyEditedFromTheTerminalPlaysItsMacro()
        Dim term As userctlTerminal = Terminal(False)
        Dim cksum As String = ""
        Dialogs(Sub() GetType(userctlTerminal).GetMethod("btnF_MouseUp", NP).Invoke(term, {term.btnF1, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)}),
                Sub(f)
                    Dim fk As frmFuncKeys = CType(f, frmFuncKeys)
                    fk.txtF1Caption.Text = "VI"
                    fk.txtF1Contents.Text = "pr vi"
                    fk.txtF1Contents.SelectionStart = 5
                    ' Insert CheckSum, Timer ON and CR from the key editor's own menu, at the caret.
                    For Each item As ToolStripItem In {fk.cksum, fk.tmron, fk.cr}
                        GetType(frmFuncKeys).GetMethod("mnuContents_ItemClicked", NP).Invoke(fk, {fk.mnuContents, New ToolStripItemClickedEventArgs(item)})
                    Next
                    cksum = fk.txtF1Contents.Text.Substring(5, 1)
                    Click(f, "btnDone")
                End Sub)
        Assert.True(Run(Function() Frm.Enabled))
        ' The checksum character makes the low seven bits of the sum zero and sets the high bit;
        ' here it is 159, which Chr maps to a Unicode point above 255.
        Assert.Equal(Chr(((-"pr vi".Sum(Function(c) AscW(c))) And &H7F) + &H80), cksum)
        Assert.Equal(159, Asc(cksum))
        Assert.Equal("VI", Run(Function() term.btnF1.Text))
        ' The controller answers only a line whose checksum is right, which ^t1 left no digit behind,
        ' over serial and over TCP.
        For Each tcp As Boolean In {False, True}
            Terminal(tcp)
            Run(Sub() term.Play_Func_Key(1))
            Assert.True(WaitFor(Function() term.vellenoComm.ctlText.Contains("1000"), 10000))
        Next
    End Sub

    <Fact>
    Public Sub CaptureWritesWhatTheTerminalReceives()
        Dim term As userctlTerminal = Terminal(False)
        Dim file As String = Path.Combine(Work, "capture.txt")
        Dialogs(Sub() Frm.mnuCapture.PerformClick(), FileChosen(Frm.sfdEditor, file))
        Ask(term, "pr ms", "256")
        Run(Sub() Frm.mnuStopCapture.PerformClick())
        Assert.Contains("256", IO.File.ReadAllText(file))
        ' Cancel in the dialog, which shows that file again, starts no capture.
        Dialogs(Sub() Frm.mnuCapture.PerformClick(), Sub(f) f.DialogResult = DialogResult.Cancel)
        Assert.Contains("256", IO.File.ReadAllText(file))
    End Sub

    ''' <summary>Find at delay 0.5 s: the device answers only at 9600, and Accept keeps that rate.</summary>
    Private Function FindAndAccept() As String
        Dim found As String = ""
        Dialogs(Sub() Frm.mnuFindComm.PerformClick(),
                Sub(f)
                    Dim fc As frmFindCommSetting = CType(f, frmFindCommSetting)
                    fc.cboCtlC_Delay.SelectedIndex = 0
                    fc.btnFind.PerformClick()
                    found = fc.txtBDRT.Text
                    fc.btnAccept.PerformClick()
                End Sub)
        Return found
    End Function

    <Fact>
    Public Sub FindOverSerialFindsTheDeviceRateAndAcceptReconnects()
        Terminal(False, "19200,N,8,1")
        Assert.Equal("9600", FindAndAccept())
        Assert.Equal("9600,N,8,1", Run(Function() ANSI_Win(1).Settings))
        Assert.True(Run(Function() ANSI_Win(1).Connected))
        Assert.Equal(1, Run(Function() iComm_Ct))
    End Sub

    <Fact>
    Public Sub FindOverTcpAsksForTheBaudCode()
        Terminal(True)
        Assert.Equal("9600", FindAndAccept())
        Assert.True(Run(Function() ANSI_Win(1).Connected))
    End Sub

    <Fact>
    Public Sub FindDoneReconnectsTheTerminal()
        Terminal(False)
        Dialogs(Sub() Frm.mnuFindComm.PerformClick(), Sub(f) Click(f, "btnDone"))
        Assert.True(Run(Function() ANSI_Win(1).Connected))
    End Sub

    ''' <summary>
    ''' Opens Upload or Download from the Transfer menu and runs it with both sections (from the start
    ''' address typed, when one is given).
    ''' </summary>
    Private Sub Transfer(item As ToolStripMenuItem, start As String, ParamArray before() As Action(Of Form))
        Dim fills As New List(Of Action(Of Form))(before)
        fills.Add(Sub(f)
                      Dim ud As frmUpDnLoad = CType(f, frmUpDnLoad)
                      If start IsNot Nothing Then ud.txtStrtAddr.Text = start
                      ud.chkVariables.Checked = True
                      ud.rbtnAllVars.Checked = True
                      If Not ud.chkPrograms.Checked Then GetType(Control).GetMethod("OnClick", NP).Invoke(ud.chkPrograms, {EventArgs.Empty})
                      ud.btnUpload.PerformClick()
                  End Sub)
        Dialogs(Sub() item.PerformClick(), fills.ToArray)
    End Sub

    <Fact>
    Public Sub UploadOverSerialWritesVariablesAndProgramToAFile()
        Terminal(False)
        Dim file As String = Path.Combine(Work, "upload.ixt")
        Transfer(Frm.mnuUpload, Nothing, FileChosen(Frm.sfdEditor, file))
        Dim lines() As String = IO.File.ReadAllLines(file).Select(Function(l) l.TrimEnd(ChrW(13))).ToArray
        Assert.Equal("'[VARIABLES]", lines(0))
        Assert.Contains("A = 1000000", lines)
        Dim iPg As Integer = Array.IndexOf(lines, "PG 100")
        Assert.True(iPg > Array.IndexOf(lines, "'[PROGRAMS]"))
        Assert.Equal(" LB AA", lines(iPg + 1))
        Assert.Equal("'[END]", lines.Last)
        Assert.True(Run(Function() ANSI_Win(1).Connected))
        ' Over a port that does not open, the upload says so and writes no file.
        Run(Sub()
                CTLt(1).ckbConnect.Checked = False
                CTLt(1).Get_Set_Terminal_Settings(Nothing)
                CTLt(1).nudPort.Value = 8
                CTLt(1).btnSetOK.PerformClick()
                CTLt(1).ckbConnect.Checked = True
            End Sub)
        TakeMsgs()
        Transfer(Frm.mnuUpload, Nothing, FileChosen(Frm.sfdEditor, file & "2"))
        Assert.Contains("Upload Aborted", TakeMsgs())
        Assert.False(IO.File.Exists(file & "2"))
    End Sub

    <Fact>
    Public Sub UploadOverTcpFillsTheProgramTabFromTheStartAddress()
        Terminal(True)
        Dim ed As userctlEditor = NewProgram()
        Transfer(Frm.mnuUpload, "101")
        Dim text As String = Run(Function() ed.rtbEditor.Text)
        Assert.Contains("PG 101", text, StringComparison.OrdinalIgnoreCase)
        Assert.DoesNotContain("AA", text)
        Assert.Contains("Mr 1000", text, StringComparison.OrdinalIgnoreCase)
        ' One editor line per line uploaded: each variable, then the program.
        Dim lns() As String = Lines(ed)
        Dim iPg As Integer = Array.IndexOf(lns, "PG 101")
        Assert.All(lns.Take(iPg), Sub(l) Assert.Matches("^\w+ = \S+$", l))
        Assert.Equal({"MR 1000", "H", "E"}, lns.Skip(iPg + 1).Take(3).Select(Function(l) l.ToUpper))
        Assert.Equal("PG", lns.Last)
    End Sub

    <Fact>
    Public Sub DownloadOfAFileWithoutEndMarkerSendsItsVariables()
        Dim term As userctlTerminal = Terminal(False)
        Dim file As String = Path.Combine(Work, "download.ixt")
        IO.File.WriteAllLines(file, {"'[VARIABLES]", "RC = 40", "'[PROGRAMS]", "PG 300", "MR 7", "PG"})
        SelectTab(Run(Function() ANSI_Win(1).Tab - 1))
        Transfer(Frm.mnuDownload, Nothing, FileChosen(Frm.ofdEditor, file))
        Assert.Contains("40", Ask(term, "pr rc", "40"))
        Assert.Contains("300 MR 7", Ask(term, "l 300", "300 MR 7"))
    End Sub

    <Fact>
    Public Sub DownloadOverTcpSendsTheProgramTab()
        Dim term As userctlTerminal = Terminal(True)
        Dim ed As userctlEditor = NewProgram()
        Run(Sub() ed.rtbEditor.Text = "'[PROGRAMS]" & vbLf & "PG 400" & vbLf & "MA 12" & vbLf & "PG" & vbLf & "'[END]")
        Transfer(Frm.mnuDownload, Nothing)
        Assert.Contains("400 MA 12", Ask(term, "l 400", "400 MA 12"))
    End Sub

    ''' <summary>An S-record: type, address and data bytes in hex, and the checksum that makes them sum to FF.</summary>
    Private Function SRec(type As String, hexBody As String) As String
        Dim bytes As Integer = hexBody.Length \ 2 + 1
        Dim body As String = bytes.ToString("X2") & hexBody
        Dim sum As Integer = Enumerable.Range(0, body.Length \ 2).Sum(Function(i) Convert.ToInt32(body.Substring(i * 2, 2), 16))
        Return type & body & (255 - (sum And 255)).ToString("X2")
    End Function

    ''' <summary>
    ''' Opens frmUpgrade as Update Firmware does once the unlock code is taken, and runs Connect, Upgrade
    ''' and Done with a file of version major.minor whose two contiguous S315 records go as one S325
    ''' (over serial after an S0 header; over TCP the version record comes first, and a second,
    ''' unconnected terminal is the active one, so Terminal1 is picked in the dialog).
    ''' </summary>
    Private Sub Upgrade(tcp As Boolean, major As Integer, minor As Integer)
        Dim term As userctlTerminal = Terminal(tcp)
        If tcp Then
            Run(Sub() Frm.mnuNewTerminalTab.PerformClick())
            SelectTab(Run(Function() ANSI_Win(2).Tab - 1))
        End If
        Dim file As String = Path.Combine(Work, "LMDxM_test.SEM")
        Dim records() As String = {SRec("S3", "FFFF7FC0" & major.ToString("X2") & "00" & minor.ToString("X2") & "00"), SRec("S3", "00001000" & New String("1"c, 32)),
                                   SRec("S3", "00001010" & New String("2"c, 32)), SRec("S7", "00000000")}
        IO.File.WriteAllLines(file, If(tcp, records, {SRec("S0", "0000")}.Concat(records)))
        Dim state As String = ""
        Run(Sub() strUpgd_File = file)
        Dialogs(Sub() Global.CyriRioProgrammer.My.MyProject.Forms.frmUpgrade.ShowDialog(Frm),
                Sub(f)
                    Dim up As frmUpgrade = CType(f, frmUpgrade)
                    up.cboTerminal.SelectedIndex = 0
                    up.btnUpgrade.PerformClick()
                    state = up.btnUpgrade.Text & " " & up.txtCurVer.Text & " " & up.txtSN.Text & " " & up.txtNewVer.Text
                    If up.btnUpgrade.Text = "Upgrade" Then up.btnUpgrade.PerformClick()
                    state &= " " & up.btnUpgrade.Text
                    If up.btnUpgrade.Text = "Done" Then up.btnUpgrade.PerformClick() Else up.btnCancel.PerformClick()
                End Sub)
        ' As mnuUpgrade_Click does once the dialog is gone.
        Run(Sub() Frm.Enabled = True)
        Dim strVersion As String = major & "." & minor.ToString("000")
        Assert.Matches("^Upgrade \d\.\d{3} SN12345678 " & strVersion & " Done$", state)
        Assert.True(WaitFor(Function() ANSI_Win(1).Connected, 10000))
        ' Done over TCP leaves the bridge at 115200 ("}02:11"), and the controller restarts at 9600.
        If tcp Then Type(term, "}02:96")
        Assert.Contains(strVersion, Ask(term, "pr vr", strVersion))
        If tcp Then
            SelectTab(Run(Function() ANSI_Win(2).Tab - 1))
            Run(Sub() Frm.closetab.PerformClick())
        End If
    End Sub

    <Fact>
    Public Sub UpgradeOverSerialSendsTheMergedRecordsAndTheNewVersionRuns()
        Upgrade(False, 1, 3)
    End Sub

    <Fact>
    Public Sub UpgradeOverTcpSendsTheMergedRecordsAndTheNewVersionRuns()
        Upgrade(True, 2, 7)
    End Sub

    <Fact>
    Public Sub UpdateFirmwareRefusesOtherFilesAndStaysBehindTheUnlockCode()
        Terminal(False)
        Dim bad As String = Path.Combine(Work, "other.SEM")
        Dim good As String = Path.Combine(Work, "LMDxM_gate.SEM")
        IO.File.WriteAllText(bad, "")
        IO.File.WriteAllText(good, "")
        TakeMsgs()
        Dialogs(Sub() Frm.mnuUpgrade.PerformClick(), FileChosen(Frm.ofdEditor, bad))
        Assert.Contains("Illegal File Selected!", TakeMsgs())
        Dim unlock As String = ""
        Dialogs(Sub() Frm.mnuUpgrade.PerformClick(), FileChosen(Frm.ofdEditor, good),
                Sub(f)
                    Dim ul As frmUnlock = CType(f, frmUnlock)
                    ul.txtCode.Text = "2956102"
                    ul.btnUnlock.PerformClick()
                    unlock = ul.lblStatus.Text & " " & ul.Visible
                    ul.btnCancel.PerformClick()
                End Sub)
        Assert.Equal("Invalid Unlock Code! True", unlock)
        Assert.False(Run(Function() Application.OpenForms.OfType(Of frmUpgrade).Any))
    End Sub
End Class
