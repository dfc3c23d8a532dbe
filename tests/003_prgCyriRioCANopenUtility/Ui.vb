Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports prgCyriRioCANopenUtility

''' <summary>
''' Starts the program as it starts itself (Module1.Main runs the LIGHT panel) on one UI thread, with
''' CANupgrader.ini's folder under a fresh XDG_CONFIG_HOME, and hands the tests' steps to that
''' thread. Message boxes are closed as they appear and their texts kept in Msgs. The adapter is the
''' stand-in of stubs/003-pcan, loaded through the exe's dllmap.
''' </summary>
Friend Module Ui
    Public Light As frmCyriRioCANopenIntLIGHT
    Public Main As Form1
    Public ReadOnly Msgs As New List(Of String)
    Public ReadOnly ConfigHome As String = IO.Path.Combine(IO.Path.GetTempPath(), "can003-" & Guid.NewGuid().ToString("N"))
    Private uiThread As Thread
    Private watcher As System.Windows.Forms.Timer

    Public Sub Start()
        If uiThread IsNot Nothing Then Return
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", ConfigHome)
        Dim ready As New ManualResetEvent(False)
        uiThread = New Thread(Sub()
                                  watcher = New System.Windows.Forms.Timer With {.Interval = 100}
                                  AddHandler watcher.Tick, AddressOf Answer
                                  watcher.Start()
                                  Light = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.frmCyriRioCANopenIntLIGHT
                                  Main = Global.prgCyriRioCANopenUtility.My.MyProject.Forms.Form1
                                  AddHandler Light.Shown, Sub() ready.Set()
                                  Module1.Main()
                              End Sub)
        uiThread.SetApartmentState(ApartmentState.STA)
        uiThread.IsBackground = True
        uiThread.Start()
        ready.WaitOne()
    End Sub

    Private Sub Answer(sender As Object, e As EventArgs)
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToArray
            If frm.GetType.Name = "MessageBoxForm" Then
                SyncLock Msgs
                    Msgs.Add(CStr(frm.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(frm)))
                End SyncLock
                frm.Close()
            End If
        Next
    End Sub

    ''' <summary>Runs a step on the UI thread and waits for it.</summary>
    Public Sub Run(act As Action)
        Light.Invoke(act)
    End Sub

    Public Function Run(Of T)(fn As Func(Of T)) As T
        Return CType(Light.Invoke(fn), T)
    End Function

    ''' <summary>Starts a step on the UI thread without waiting (the background loop runs in it).</summary>
    Public Sub Post(act As Action)
        Light.BeginInvoke(act)
    End Sub

    ''' <summary>Types a key into a box, as the user's keyboard does.</summary>
    Public Sub Press(box As Control, key As Char)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(box, {New KeyPressEventArgs(key)})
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

    ''' <summary>Ends monitoring, closes the adapter as CAN_Close does and hides Form1.</summary>
    Public Sub Reset()
        Run(Sub() Main.CheckMonitorSdo.Checked = False)
        WaitFor(Function() Not glbBackgroundOn)
        Run(Sub()
                Main.CANclose()
                Main.Hide()
            End Sub)
        SyncLock Msgs
            Msgs.Clear()
        End SyncLock
    End Sub
End Module
