Imports System.Reflection
Imports System.Threading

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as it starts itself in factory mode (My.MyApplication creates frmMain, its
''' default instance; factory mode shows every tab) on one UI thread with a message
''' loop, and hands the tests' steps to that thread. The stand-in module listens on 127.0.0.1.
''' Message boxes are closed as they appear and their texts kept in Msgs; a file dialog is answered
''' with the next path in FilePicks. frmMain is never closed: its FormClosed ends the process.
''' </summary>
Public Module Ui
    Public Main As frmMain
    ''' <summary>The tab that frmMain showed when it had loaded.</summary>
    Public StartTab As TabPage
    Public Device As ModuleStandIn.ModuleStandIn
    Public ReadOnly Msgs As New List(Of String)
    ''' <summary>The paths that the next file dialogs are answered with, in turn.</summary>
    Public ReadOnly FilePicks As New Queue(Of String)
    ''' <summary>Set: a message box that asks Yes or No is answered Yes.</summary>
    Public MsgYes As Boolean
    Private uiThread As Thread
    ''' <summary>The program's default form instances (My.Forms).</summary>
    Friend ReadOnly Property Forms As prjTelvifenLMDxE.My.MyProject.MyForms
        Get
            Return prjTelvifenLMDxE.My.MyProject.Forms
        End Get
    End Property
    Private watcher As System.Windows.Forms.Timer
    Private Const NP As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub Start()
        If uiThread IsNot Nothing Then Return
        Device = New ModuleStandIn.ModuleStandIn
        Device.Start("127.0.0.1")
        ' What "-f" sets in Load, before Load runs (under Mono, Command() gives the test host's
        ' arguments): the factory tabs and buttons, and the PROFINET tab.
        modEthernet.blnFACTORY = True : modEthernet.blnPROFIenb = True
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  Main = CreateMain()
                                  watcher = New System.Windows.Forms.Timer With {.Interval = 100}
                                  AddHandler watcher.Tick, AddressOf Answer
                                  watcher.Start()
                                  Main.Show()
                                  StartTab = Main.tabMain.SelectedTab
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
        Pump(300)
    End Sub

    ''' <summary>The main form as My.MyApplication creates it.</summary>
    Friend Function CreateMain() As frmMain
        Dim app As New Global.prjTelvifenLMDxE.My.MyApplication()
        app.GetType.GetMethod("OnCreateMainForm", NP).Invoke(app, Nothing)
        Return CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", NP).GetValue(app), frmMain)
    End Function

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
            If frm.GetType.Name = "MessageBoxForm" Then
                SyncLock Msgs
                    Msgs.Add(frm.Text & ": " & CStr(frm.GetType.GetField("msgbox_text", NP).GetValue(frm)))
                End SyncLock
                Dim yes = frm.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                If MsgYes AndAlso yes IsNot Nothing Then yes.PerformClick() Else frm.Close()
            ElseIf frm.GetType.Name = "DialogForm" AndAlso frm.Visible Then
                Dim dlg As Object = frm.GetType.GetField("owner", NP)?.GetValue(frm)
                If FilePicks.Count = 0 OrElse Not TypeOf dlg Is FileDialog Then frm.Close() : Continue For
                CType(GetType(FileDialog).GetField("fileNameComboBox", NP).GetValue(dlg), ComboBox).Text = FilePicks.Dequeue
                CType(GetType(FileDialog).GetField("openSaveButton", NP).GetValue(dlg), Button).PerformClick()
            End If
        Next
    End Sub

    ''' <summary>Runs a step on the UI thread and waits for it (message boxes inside it are answered).</summary>
    Public Sub Run(act As Action)
        Main.Invoke(act)
    End Sub

    Public Function Run(Of T)(fn As Func(Of T)) As T
        Return CType(Main.Invoke(fn), T)
    End Function

    ''' <summary>
    ''' Points the program at the stand-in as a user does: TCP, the IP box, the port box, the tab,
    ''' then Connect (an open connection is closed first, as the user does).
    ''' </summary>
    Public Sub Use(tab As Integer, port As Integer, Optional connect As Boolean = True)
        If Run(Function() Main.cmdConnect.Text = "Disconnect") Then
            Click(Main.cmdConnect)
            Pump(300)
        End If
        ' What closing the old connection said is not the next job's.
        Dim closing = TakeMsgs()
        Run(Sub()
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

    ''' <summary>Lets the UI thread work (socket replies arrive through it) for ms milliseconds.</summary>
    Public Sub Pump(ms As Integer)
        Thread.Sleep(ms)
        Run(Sub() Application.DoEvents())
    End Sub

    ''' <summary>Waits up to ms for a condition read on the UI thread.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional ms As Integer = 3000) As Boolean
        Dim sw = Stopwatch.StartNew
        Do
            If Run(cond) Then Return True
            Thread.Sleep(50)
        Loop While sw.ElapsedMilliseconds < ms
        Return Run(cond)
    End Function

    Public Function TakeMsgs() As String
        SyncLock Msgs
            TakeMsgs = String.Join(" | ", Msgs)
            Msgs.Clear()
        End SyncLock
    End Function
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
