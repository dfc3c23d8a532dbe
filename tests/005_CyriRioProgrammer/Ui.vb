Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program as it starts itself (My.MyApplication names frmCyriRioProgrammer, its
''' default instance) on one UI thread with a message loop, with its preferences in a fresh folder,
''' and hands the tests' steps to that thread. The program's message boxes (frmMDMsgBox) are
''' answered with their first button as they appear and their texts kept in Msgs; a dialog that a
''' step opens is handed to the action given to Dialog.
''' </summary>
Public Module Ui
    Public Frm As frmCyriRioProgrammer
    Public ReadOnly Msgs As New List(Of String)
    Public ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "crp-tests-" & Guid.NewGuid().ToString("N"))
    Private uiThread As Thread
    Private onDialog As Action(Of Form)
    Private Const NP As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub Start()
        If uiThread IsNot Nothing Then Return
        Directory.CreateDirectory(Work)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Work)
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  Dim app As New Global.CyriRioProgrammer.My.MyApplication()
                                  app.GetType.GetMethod("OnCreateMainForm", NP).Invoke(app, Nothing)
                                  Frm = CType(GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", NP).GetValue(app), frmCyriRioProgrammer)
                                  Dim watcher As New System.Windows.Forms.Timer With {.Interval = 100}
                                  AddHandler watcher.Tick, AddressOf Answer
                                  watcher.Start()
                                  Frm.Show()
                                  ready.Set()
                                  Application.Run()
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
        Thread.Sleep(300)
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If TypeOf f Is frmMDMsgBox AndAlso f.Visible Then
                Dim box As frmMDMsgBox = CType(f, frmMDMsgBox)
                SyncLock Msgs
                    Msgs.Add(box.Text & ": " & box.lblMessage.Text)
                End SyncLock
                CType(box.AcceptButton, Button).PerformClick()
            ElseIf f.Modal AndAlso onDialog IsNot Nothing Then
                Dim act As Action(Of Form) = onDialog
                onDialog = Nothing
                ' Posted, so that a message box the step opens is answered by the next tick. A
                ' step that fails, or leaves its dialog open, has the dialog closed (a failure is
                ' kept in Msgs), so the test fails on its checks instead of waiting.
                f.BeginInvoke(New Action(Sub()
                                             Try
                                                 act(f)
                                             Catch ex As Exception
                                                 SyncLock Msgs
                                                     Msgs.Add("Exception: " & ex.Message)
                                                 End SyncLock
                                             End Try
                                             If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                         End Sub))
            End If
        Next
    End Sub

    ''' <summary>Runs a step on the UI thread and waits for it.</summary>
    Public Sub Run(act As Action)
        Frm.Invoke(act)
    End Sub

    Public Function Run(Of T)(fn As Func(Of T)) As T
        Return CType(Frm.Invoke(fn), T)
    End Function

    ''' <summary>
    ''' Runs a step that opens a modal dialog, and hands the dialog to fill (which sets its fields
    ''' and closes it) once it is up.
    ''' </summary>
    Public Sub Dialog(open As Action, fill As Action(Of Form))
        onDialog = fill
        Run(open)
        onDialog = Nothing
    End Sub

    ''' <summary>Clicks a control of the dialog as the user does.</summary>
    Public Sub Click(f As Form, name As String)
        CType(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    Public Function TakeMsgs() As String
        SyncLock Msgs
            TakeMsgs = String.Join(" | ", Msgs)
            Msgs.Clear()
        End SyncLock
    End Function

    ''' <summary>The editor's non-empty lines, without comments and indent.</summary>
    Public Function Lines(ed As userctlEditor) As String()
        Return Run(Function() ed.rtbEditor.Lines.Select(Function(l) l.Split("'"c)(0).Trim).Where(Function(l) l <> "").ToArray)
    End Function

    ''' <summary>A new, empty program tab, made active, as File › New Program does.</summary>
    Public Function NewProgram() As userctlEditor
        Dialog(Sub() Frm.mnuNewEditTab.PerformClick(),
               Sub(f)
                   CType(f, frmNewDocument).ckbNewTab.Checked = True
                   Click(f, "btnOK")
               End Sub)
        Return Run(Function() CTLe(iActiveDoc))
    End Function
End Module
