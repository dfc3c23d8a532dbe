''' <summary>
''' Starts the program as it starts itself in factory mode (My.MyApplication creates frmMain, its
''' default instance; factory mode shows every tab) on the UI thread of tests/Common/UiThread.vb.
''' The stand-in module listens on 127.0.0.1. Message boxes are closed as they appear and their
''' texts kept in Msgs; a file dialog is answered with the next path in FilePicks. frmMain is never
''' closed: its FormClosed ends the process.
''' </summary>
Public Module Ui
    Public Main As frmMain
    ''' <summary>The tab that frmMain showed when it had loaded.</summary>
    Public StartTab As TabPage
    Public Device As ModuleStandIn.ModuleStandIn
    ''' <summary>The paths that the next file dialogs are answered with, in turn.</summary>
    Public ReadOnly FilePicks As New Queue(Of String)
    ''' <summary>Set: a message box that asks Yes or No is answered Yes.</summary>
    Public MsgYes As Boolean
    ''' <summary>The program's default form instances (My.Forms).</summary>
    Friend ReadOnly Property Forms As prjTelvifenLMDxE.My.MyProject.MyForms
        Get
            Return prjTelvifenLMDxE.My.MyProject.Forms
        End Get
    End Property

    Public Sub Start()
        If uiThread IsNot Nothing Then Return
        Device = New ModuleStandIn.ModuleStandIn
        Device.Start("127.0.0.1")
        ' What "-f" sets in Load, before Load runs (under Mono, Command() gives the test host's
        ' arguments): the factory tabs and buttons, and the PROFINET tab.
        modEthernet.blnFACTORY = True : modEthernet.blnPROFIenb = True
        Main = CType(StartUi(AddressOf CreateMain), frmMain)
        StartTab = Run(Function() Main.tabMain.SelectedTab)
        Pump(300)
    End Sub

    ''' <summary>The main form as My.MyApplication creates it.</summary>
    Friend Function CreateMain() As frmMain
        Return CType(CreateMainForm(New Global.prjTelvifenLMDxE.My.MyApplication()), frmMain)
    End Function

    Private Sub Answer(frm As Form)
        If KeepMessageBox(frm, True) Then
            Dim yes = frm.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
            If MsgYes AndAlso yes IsNot Nothing Then yes.PerformClick() Else frm.Close()
        ElseIf frm.GetType.Name = "DialogForm" AndAlso frm.Visible Then
            Dim dlg As Object = frm.GetType.GetField("owner", NP)?.GetValue(frm)
            If FilePicks.Count = 0 OrElse Not TypeOf dlg Is FileDialog Then frm.Close() : Return
            CType(GetType(FileDialog).GetField("fileNameComboBox", NP).GetValue(dlg), ComboBox).Text = FilePicks.Dequeue
            CType(GetType(FileDialog).GetField("openSaveButton", NP).GetValue(dlg), Button).PerformClick()
        End If
    End Sub

    ''' <summary>
    ''' Points the program at the stand-in as a user does: TCP, the IP box, the port box, the tab,
    ''' then Connect (an open connection is closed first, as the user does).
    ''' </summary>
    Public Sub Use(tab As Integer, port As Integer, Optional connect As Boolean = True)
        If Run(Function() Main.cmdConnect.Text = "Disconnect") Then
            ' The old socket's pending receive ends on a pool thread and reports the lost
            ' connection a second time; a new connection made before that report would be shown
            ' closed. So both reports are awaited.
            Dim lost = 0
            Dim sock = CType(GetType(frmMain).GetProperty("csSock", NP).GetValue(Main), modEthernet.ClientSocket)
            Dim counter As modEthernet.ClientSocket.ConnectedEventHandler = Sub(connected, s) If Not connected Then lost += 1
            AddHandler sock.Connected, counter
            Click(Main.cmdConnect)
            Xunit.Assert.True(WaitFor(Function() lost >= 2), "the old connection reported lost " & lost & " times")
            RemoveHandler sock.Connected, counter
            Pump(100)
        End If
        ' What closing the old connection said is not the next job's.
        Dim closing = TakeMsgs()
        ' Nor is the traffic log of earlier jobs: the program sets the log's whole Text once for
        ' each byte it logs, and Mono lays the whole text out again on each set, so a log carried
        ' over from earlier jobs slows each later one until its waits run out.
        Run(Sub()
                Forms.frmTraffic.txtTx.Text = ""
                Forms.frmTraffic.txtRx.Text = ""
                Main.radProtoTCP.Checked = True
                Main.cboIPAddy.Text = "127.0.0.1"
                Main.txtPortNo.Text = port.ToString
                Main.tabMain.SelectedIndex = tab
                If connect Then Main.cmdConnect.PerformClick()
            End Sub)
        If connect Then Xunit.Assert.True(WaitFor(Function() Main.txtConnectBox.Text.EndsWith("127.0.0.1:" & port)), Run(Function() Main.txtConnectBox.Text) & " | " & closing & " | " & TakeMsgs())
        Pump(100)
    End Sub

    ''' <summary>Clicks a button as a user does, after bringing up the inner tab pages that hold it.</summary>
    Public Sub Click(btn As Button)
        Run(Sub()
                Dim c As Control = btn
                Do While c.Parent IsNot Nothing
                    If TypeOf c.Parent Is TabPage AndAlso c.Parent.Parent IsNot Main.tabMain Then CType(c.Parent.Parent, TabControl).SelectedTab = CType(c.Parent, TabPage)
                    c = c.Parent
                Loop
                btn.PerformClick()
            End Sub)
    End Sub

    ''' <summary>Types one key into a control (its KeyPress event).</summary>
    Public Sub Key(ctl As Control, ch As Char)
        Run(Sub() GetType(Control).GetMethod("OnKeyPress", NP).Invoke(ctl, {New KeyPressEventArgs(ch)}))
    End Sub

    ''' <summary>Raises an event of a control that has no PerformClick (OnClick, OnCheckedChanged...).</summary>
    Public Sub Fire(ctl As Object, onEvent As String)
        Run(Sub() ctl.GetType.GetMethod(onEvent, NP).Invoke(ctl, {EventArgs.Empty}))
    End Sub

    ''' <summary>Hands a reply to frmMain as its socket does (csSock.Receive).</summary>
    Public Sub Reply(ParamArray bytes As Byte())
        Run(Sub() GetType(frmMain).GetMethod("ProcReceive", NP).Invoke(Main, {bytes}))
    End Sub
End Module

Public Class ExitRun
    ''' <summary>
    ''' Run as a process by the Exit test: starts the program, types 127.0.0.1 and 502 into the IP
    ''' and port boxes and chooses Exit, whose FormClosed saves the settings and ends the process.
    ''' </summary>
    Public Shared Sub Main()
        Dim frm = CreateMain()
        AddHandler frm.Shown, Sub()
                                  frm.cboIPAddy.Text = "127.0.0.1"
                                  frm.txtPortNo.Text = "502"
                                  frm.ExitToolStripMenuItem.PerformClick()
                              End Sub
        Application.Run(frm)
    End Sub
End Class
