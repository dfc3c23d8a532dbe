Imports System.Diagnostics
Imports System.Drawing
Imports System.IO
Imports System.IO.Ports
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The SerComm control as its example program joins it, against the far end of a socat pty pair.
''' The example opens "Com7", which Mono opens as the relative file ./Com7 in the working folder.
''' </summary>
Public Class SerCommTests
    Implements IDisposable

    Private ReadOnly work As String = Path.Combine(Path.GetTempPath(), "sercomm-tests-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly socat As Process
    Private ReadOnly far As SerialPort
    Private ReadOnly frm As SerCommExample.frmExample
    ' Mono's message boxes, which WriteDisp opens on an error: closed and kept, so that a test fails
    ' on its checks instead of waiting.
    Private ReadOnly boxes As New List(Of String)
    Private WithEvents tmrBoxes As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub New()
        Directory.CreateDirectory(work)
        Directory.SetCurrentDirectory(work)
        socat = Process.Start("socat", "pty,raw,echo=0,link=Com7 pty,raw,echo=0,link=far")
        Dim t As DateTime = Now.AddSeconds(5)
        While Not (File.Exists("Com7") AndAlso File.Exists("far")) And Now < t
            Threading.Thread.Sleep(50)
        End While
        Threading.Thread.Sleep(100)
        far = New SerialPort(Path.Combine(work, "far"), 9600) With {.ReadTimeout = 3000}
        far.Open()
        frm = New SerCommExample.frmExample(7, "9600,n,8,1")
        frm.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrBoxes.Dispose()
        frm.scTerm.PortOpen = False
        frm.Close()
        far.Close()
        socat.Kill()
        socat.WaitForExit()
    End Sub

    Private ReadOnly Property Screen As RichTextBox
        Get
            Return CType(frm.scTerm.Controls(0), RichTextBox)
        End Get
    End Property

    Private Sub tmrBoxes_Tick(sender As Object, e As EventArgs) Handles tmrBoxes.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            If f.GetType.Name = "MessageBoxForm" Then
                boxes.Add(CStr(f.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)))
                f.Close()
            End If
        Next
    End Sub

    Private Function WaitFor(cond As Func(Of Boolean)) As Boolean
        Dim t As DateTime = Now.AddSeconds(5)
        While Not cond() And Now < t
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return cond()
    End Function

    <Fact>
    Public Sub BytesFromTheFarEndRaiseOnCommAndReachTheScreen()
        far.Write("hello" & vbCr & vbLf & "world")
        Assert.True(frm.scTerm.PortOpen)
        Assert.True(WaitFor(Function() Screen.Text.Contains("world")), "screen: " & Screen.Text)
        Assert.Contains("hello", Screen.Text)
        ' With Comm. auto-processing (AutoProcess 2) the control shows what comes in itself.
        frm.scTerm.AutoProcess = 2
        far.Write("again")
        Assert.True(WaitFor(Function() Screen.Text.Contains("again")), "screen: " & Screen.Text)
        ' Input gives the bytes waiting, and none, at once, when none wait.
        frm.scTerm.PortOpen = False
        Dim sc As New CommPort.SerComm With {.CommPort = 7, .RTimeOut = 1000}
        sc.PortOpen = True
        far.Write("ab")
        Assert.True(WaitFor(Function() sc.InBufferCount = 2))
        Assert.Equal(Encoding.ASCII.GetBytes("ab"), sc.Input)
        Assert.Empty(sc.Input)
        sc.PortOpen = False
    End Sub

    <Fact>
    Public Sub TypedKeysReachTheFarEnd()
        Dim onKeyPress As MethodInfo = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each ch As Char In "pr ver" & vbCr
            onKeyPress.Invoke(Screen, New Object() {New KeyPressEventArgs(ch)})
        Next
        Dim got As New StringBuilder
        While got.Length < 7
            got.Append(Chr(far.ReadByte()))
        End While
        Assert.Equal("pr ver" & vbCr, got.ToString())
        ' With keyboard auto-processing the control sends keys itself: Enter, as the window system
        ' gives it (its key-down, then its character), goes out once.
        frm.scTerm.AutoProcess = 1
        Dim processKey As MethodInfo = GetType(Control).GetMethod("ProcessKeyMessage", BindingFlags.NonPublic Or BindingFlags.Instance)
        For Each msg As Integer In {&H100, &H102}   ' WM_KEYDOWN, WM_CHAR
            processKey.Invoke(Screen, {Message.Create(Screen.Handle, msg, New IntPtr(13), IntPtr.Zero)})
        Next
        onKeyPress.Invoke(Screen, New Object() {New KeyPressEventArgs("b"c)})
        Assert.Equal(vbCr & "b", Chr(far.ReadByte()) & Chr(far.ReadByte()))
    End Sub

    <Fact>
    Public Sub AnsiColourSequencesApplyEveryParameterAndTakeALoneOne()
        Dim esc As String = Chr(27)
        frm.scTerm.WriteDisp(Encoding.ASCII.GetBytes(esc & "[1;31mRED"))
        frm.scTerm.WriteDisp(Encoding.ASCII.GetBytes(esc & "[0mN"))
        Dim rtf As RichTextBox = Screen
        rtf.Select(rtf.Text.IndexOf("R"), 1)
        Assert.Equal(Color.FromArgb(128, 0, 0).ToArgb(), rtf.SelectionColor.ToArgb())
        Assert.True(rtf.SelectionFont.Bold)
        Assert.EndsWith("N", rtf.Text)   ' a lone parameter (ESC[0m) once stopped here with an error box
        frm.scTerm.WriteDisp(Encoding.ASCII.GetBytes("[x"))
        Assert.EndsWith("N[x", rtf.Text)   ' a bracket after a sequence is plain text
    End Sub

    <Fact>
    Public Sub ScreenBreaksRowsMovesOnTheLastRowClearsColoursTabsAndBacksUp()
        Dim esc As String = Chr(27)
        Dim rtf As RichTextBox = Screen
        Dim show As Action(Of String) = Sub(s) frm.scTerm.WriteDisp(Encoding.ASCII.GetBytes(s))
        show("abc" & vbCr & "def")
        show(esc & "[3Cx")                                  ' right on the last row
        Assert.Equal({"abc", "def   x"}, rtf.Lines)
        show(esc & "[2;4H" & esc & "[K")                    ' clear to the end of the last row
        Assert.Equal({"abc", "def"}, rtf.Lines)
        show(esc & "[2J" & "ab" & vbTab & "c")              ' TabSize 2
        Assert.Equal("ab  c", rtf.Text)
        show(esc & "[1;1H" & vbBack & ">")                  ' home on a one-row screen, a backspace there takes nothing
        Assert.Equal(">ab  c", rtf.Text)
        show(esc & "[2Jline")
        show("pqr" & vbBack & "s")
        Assert.Equal("linepqs", rtf.Text)
        show(esc & "[1;32;44mGRN")
        show(esc & "[0mno")
        rtf.Select(rtf.Text.IndexOf("G"), 1)
        Assert.Equal(Color.FromArgb(0, 128, 0).ToArgb(), rtf.SelectionColor.ToArgb())
        Assert.True(rtf.SelectionFont.Bold)
        rtf.Select(rtf.TextLength - 1, 1)
        Assert.Equal(rtf.ForeColor.ToArgb(), rtf.SelectionColor.ToArgb())
        Assert.False(rtf.SelectionFont.Bold)
        Assert.Empty(boxes)
    End Sub

    <Fact>
    Public Sub TypingOnAPortThatDidNotOpenShowsTheError()
        Dim closed As New SerCommExample.frmExample(9, "9600,n,8,1")    ' there is no ./Com9
        closed.Show()
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(closed.scTerm.Controls(0), {New KeyPressEventArgs("a"c)})
        Assert.Contains("COMM_ERROR", closed.scTerm.ctlText)
        closed.Close()
    End Sub

    <Fact>
    Public Sub SettingsReachTheStopBits()
        ' Stop bits 0 (None) reaches the port, which refuses it; before, the stop bits were never read.
        frm.scTerm.PortOpen = False
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() frm.scTerm.Settings = "9600,n,8,0")
    End Sub

End Class
