Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.ApplicationServices

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the programs' tests share (each test project compiles this file): one UI thread (STA)
''' with a message loop, on which the program starts and the tests' steps run, and a watcher that
''' hands each open form, every 100 ms, to the program's own Answer (in its Ui.vb), which answers
''' its message boxes and dialogs and keeps their texts in Msgs.
''' </summary>
Partial Module Ui
    Public ReadOnly Msgs As New List(Of String)
    Public Const NP As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic
    Private uiThread As Thread
    ''' <summary>The form whose thread runs the steps (Run).</summary>
    Private uiForm As Form
    Private watcher As System.Windows.Forms.Timer

    ''' <summary>
    ''' Starts the UI thread and waits until the program is up. On it, open makes the program's
    ''' forms and returns the one that runs the steps, which is returned here. That form is shown
    ''' and the message loop runs; or, given runProgram, the program runs its own loop and is up
    ''' once that form is shown.
    ''' </summary>
    Private Function StartUi(open As Func(Of Form), Optional runProgram As Action = Nothing) As Form
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  ' Mono's NativeWindow.WndProc hands an exception raised in a dispatched message, and
                                  ' so this thread's abort when the tests' AppDomain unloads, to Application.ThreadException;
                                  ' with no handler it calls Application.Exit, whose closing of the program can open what
                                  ' no step answers (005: its Save dialog), and the abort then waits for ever.
                                  AddHandler Application.ThreadException, Sub(s, e) KeepMsg("Exception: " & e.Exception.Message)
                                  uiForm = open()
                                  watcher = New System.Windows.Forms.Timer With {.Interval = 100}
                                  AddHandler watcher.Tick, AddressOf Watch
                                  watcher.Start()
                                  If runProgram IsNot Nothing Then
                                      AddHandler uiForm.Shown, Sub() ready.Set()
                                      runProgram()
                                  Else
                                      uiForm.Show()
                                      ready.Set()
                                      Application.Run()
                                  End If
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
        Return uiForm
    End Function

    ''' <summary>The main form as My.MyApplication creates it (OnCreateMainForm, then MainForm).</summary>
    Private Function CreateMainForm(app As WindowsFormsApplicationBase) As Form
        app.GetType.GetMethod("OnCreateMainForm", NP).Invoke(app, Nothing)
        Return CType(GetType(WindowsFormsApplicationBase).GetProperty("MainForm", NP).GetValue(app), Form)
    End Function

    Private Sub Watch(sender As Object, e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
            Answer(frm)
        Next
    End Sub

    ''' <summary>
    ''' Where frm is Mono's message box (MessageBoxForm), keeps its text in Msgs, after its title
    ''' where titled is set, and returns True.
    ''' </summary>
    Private Function KeepMessageBox(frm As Form, titled As Boolean) As Boolean
        If frm.GetType.Name <> "MessageBoxForm" Then Return False
        KeepMsg(If(titled, frm.Text & ": ", "") & CStr(frm.GetType.GetField("msgbox_text", NP).GetValue(frm)))
        Return True
    End Function

    Private Sub KeepMsg(strMsg As String)
        SyncLock Msgs
            Msgs.Add(strMsg)
        End SyncLock
    End Sub

    ''' <summary>Runs a step on the UI thread and waits for it.</summary>
    Public Sub Run(act As Action)
        uiForm.Invoke(act)
    End Sub

    Public Function Run(Of T)(fn As Func(Of T)) As T
        Return CType(uiForm.Invoke(fn), T)
    End Function

    ''' <summary>Lets the UI thread work (socket replies arrive through it) for ms milliseconds.</summary>
    Public Sub Pump(ms As Integer)
        Thread.Sleep(ms)
        Run(Sub() Application.DoEvents())
    End Sub

    ''' <summary>Waits up to ms for a condition read on the UI thread.</summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional ms As Integer = 5000) As Boolean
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
