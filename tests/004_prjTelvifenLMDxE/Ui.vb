Imports System.Reflection
Imports System.Threading

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as it starts itself (My.MyApplication creates frmMain, its default instance)
''' on one UI thread with a message loop, and hands the tests' steps to that thread. Message boxes
''' are closed as they appear and their texts kept in Msgs; a file dialog is answered with the path
''' in FilePick. frmMain is never closed: its FormClosed ends the process.
''' </summary>
Public Module Ui
    Public Main As frmMain
    Public ReadOnly Msgs As New List(Of String)
    Public FilePick As String
    Private uiThread As Thread
    Private watcher As System.Windows.Forms.Timer
    Private Const NP As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub Start()
        If uiThread IsNot Nothing Then Return
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  Dim app As New Global.prjTelvifenLMDxE.My.MyApplication()
                                  app.GetType.GetMethod("OnCreateMainForm", NP).Invoke(app, Nothing)
                                  Main = CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", NP).GetValue(app), frmMain)
                                  watcher = New System.Windows.Forms.Timer With {.Interval = 100}
                                  AddHandler watcher.Tick, AddressOf Answer
                                  watcher.Start()
                                  Main.Show()
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
        Pump(300)
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
            If frm.GetType.Name = "MessageBoxForm" Then
                SyncLock Msgs
                    Msgs.Add(frm.Text & ": " & CStr(frm.GetType.GetField("msgbox_text", NP).GetValue(frm)))
                End SyncLock
                frm.Close()
            ElseIf frm.GetType.Name = "DialogForm" AndAlso frm.Visible Then
                Dim dlg As Object = frm.GetType.GetField("owner", NP)?.GetValue(frm)
                If FilePick Is Nothing OrElse Not TypeOf dlg Is FileDialog Then frm.Close() : Continue For
                CType(GetType(FileDialog).GetField("fileNameComboBox", NP).GetValue(dlg), ComboBox).Text = FilePick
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
