Imports System.IO

''' <summary>
''' Starts the program as it starts itself (My.MyApplication names frmCyriRioProgrammer, its
''' default instance) on the UI thread of tests/Common/UiThread.vb, with its preferences in a fresh
''' folder. The program's message boxes (frmMDMsgBox) are answered with their first button as
''' they appear and their texts kept in Msgs; a dialog that a step opens is handed to the action
''' given to Dialog.
''' </summary>
Public Module Ui
    Public Frm As frmCyriRioProgrammer
    Public ReadOnly Work As String = Path.Combine(Path.GetTempPath(), "crp-tests-" & Guid.NewGuid().ToString("N"))
    Private onDialog As Action(Of Form)

    Public Sub Start()
        If uiThread IsNot Nothing Then Return
        Directory.CreateDirectory(Work)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Work)
        Frm = CType(StartUi(Function() CreateMainForm(New Global.CyriRioProgrammer.My.MyApplication())), frmCyriRioProgrammer)
        Threading.Thread.Sleep(300)
    End Sub

    Private Sub Answer(f As Form)
        If TypeOf f Is frmMDMsgBox AndAlso f.Visible Then
            Dim box As frmMDMsgBox = CType(f, frmMDMsgBox)
            KeepMsg(box.Text & ": " & box.lblMessage.Text)
            box.AcceptButton.PerformClick()
        ElseIf f.Modal AndAlso onDialog IsNot Nothing Then
            Dim act As Action(Of Form) = onDialog
            onDialog = Nothing
            ' Posted, so that a message box the step opens is answered by the next tick. A
            ' step that fails, or leaves its dialog open, has the dialog closed (a failure is
            ' kept in Msgs), so the test fails on its checks instead of waiting.
            f.BeginInvoke(New Action(Sub() Finish(f, act)))
        End If
    End Sub

    Private Sub Finish(f As Form, act As Action(Of Form))
        Try
            act(f)
        Catch ex As Exception
            KeepMsg("Exception: " & ex.Message)
        End Try
        If Not inputPending AndAlso Not f.IsDisposed AndAlso f.Visible Then f.Close()
    End Sub

    ''' <summary>
    ''' Runs a step that opens a modal dialog, and hands the dialog to fill (which sets its fields
    ''' and closes it) once it is up.
    ''' </summary>
    Public Sub Dialog(open As Action, fill As Action(Of Form))
        onDialog = fill
        Run(open)
        onDialog = Nothing
    End Sub

    Private inputPending As Boolean
    ''' <summary>On DialogByUser's input thread, the dialog that its input is for.</summary>
    <ThreadStatic> Private userDialog As Form

    ''' <summary>
    ''' Runs a step that opens a modal dialog, and hands the dialog to input (XInput, with waits
    ''' between) on another thread, while the dialog's own modal loop takes that input as it takes a
    ''' user's (a loop of Application.DoEvents would pass by that loop's routing of keys to an open
    ''' menu); then to check, on the UI thread, before it is closed.
    ''' </summary>
    Public Sub DialogByUser(open As Action, input As Action(Of Form), check As Action(Of Form))
        Dialog(open, Sub(f)
                         inputPending = True
                         Dim inputs As New Threading.Thread(Sub()
                                                                userDialog = f
                                                                Try
                                                                    input(f)
                                                                Catch ex As Exception
                                                                    KeepMsg("Exception: " & ex.Message)
                                                                End Try
                                                                inputPending = False
                                                                If f.Visible Then f.BeginInvoke(New Action(Sub() Finish(f, check)))
                                                            End Sub)
                         inputs.Start()
                     End Sub)
    End Sub

    ''' <summary>Clicks a control of the dialog as the user does.</summary>
    Public Sub Click(f As Form, name As String)
        CType(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

    ''' <summary>The editor's non-empty lines, without comments and indent.</summary>
    Public Function Lines(ed As userctlEditor) As String()
        Return Run(Function() ed.rtbEditor.Lines.Select(Function(l) l.Split("'"c)(0).Trim).Where(Function(l) l <> "").ToArray)
    End Function

    ' XTest: the tests press keys and buttons through the X server, as a user's input reaches the program.
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (name As IntPtr) As IntPtr
    Private Declare Function XFlush Lib "libX11.so.6" (dpy As IntPtr) As Integer
    Private Declare Function XKeysymToKeycode Lib "libX11.so.6" (dpy As IntPtr, keysym As IntPtr) As Byte
    Private Declare Function XTestFakeKeyEvent Lib "libXtst.so.6" (dpy As IntPtr, keycode As UInteger, press As Boolean, delay As IntPtr) As Integer
    Private Declare Function XTestFakeButtonEvent Lib "libXtst.so.6" (dpy As IntPtr, button As UInteger, press As Boolean, delay As IntPtr) As Integer
    Private Declare Function XTestFakeMotionEvent Lib "libXtst.so.6" (dpy As IntPtr, screen As Integer, x As Integer, y As Integer, delay As IntPtr) As Integer
    Private Declare Function XDefaultRootWindow Lib "libX11.so.6" (dpy As IntPtr) As IntPtr
    Private Declare Function XTranslateCoordinates Lib "libX11.so.6" (dpy As IntPtr, src As IntPtr, dest As IntPtr, x As Integer, y As Integer, ByRef destX As Integer, ByRef destY As Integer, ByRef child As IntPtr) As Integer
    Private display As IntPtr
    Public Const XK_Home As Integer = &HFF50, XK_Left As Integer = &HFF51, XK_Right As Integer = &HFF53, XK_End As Integer = &HFF57, XK_Return As Integer = &HFF0D, XK_BackSpace As Integer = &HFF08, XK_Escape As Integer = &HFF1B

    ''' <summary>
    ''' Moves the pointer onto the point of the screen (with no window manager, keys go to the
    ''' window under it), then clicks the button (1 left, 3 right), or where button is 0 presses
    ''' and releases each key, with Shift held where shift is set.
    ''' </summary>
    Public Sub XInput(p As Point, button As UInteger, shift As Boolean, ParamArray keysyms() As Integer)
        ' Once a failed step has closed DialogByUser's dialog, the rest of its input would reach the
        ' main window and could open a dialog that no step answers.
        If userDialog IsNot Nothing AndAlso Not userDialog.Visible Then Return
        If display = IntPtr.Zero Then display = XOpenDisplay(IntPtr.Zero)
        XTestFakeMotionEvent(display, -1, p.X, p.Y, IntPtr.Zero)
        Dim press = Sub(k As Integer, down As Boolean) XTestFakeKeyEvent(display, XKeysymToKeycode(display, New IntPtr(k)), down, IntPtr.Zero)
        If shift Then press(&HFFE1, True)
        If button <> 0 Then
            XTestFakeButtonEvent(display, button, True, IntPtr.Zero)
            XTestFakeButtonEvent(display, button, False, IntPtr.Zero)
        End If
        For Each k As Integer In keysyms
            press(k, True)
            press(k, False)
        Next
        If shift Then press(&HFFE1, False)
        XFlush(display)
    End Sub

    ''' <summary>
    ''' The innermost window at the point of the screen as the X server has it: a window that the
    ''' program shows is there only once the server has mapped it, and a click before then reaches
    ''' the window below, as a user's would that came before the window was seen.
    ''' </summary>
    Public Function WindowAt(p As Point) As IntPtr
        If display = IntPtr.Zero Then display = XOpenDisplay(IntPtr.Zero)
        Dim root = XDefaultRootWindow(display), w = root, child As IntPtr
        Do
            XTranslateCoordinates(display, root, w, p.X, p.Y, 0, 0, child)
            If child = IntPtr.Zero Then Return w
            w = child
        Loop
    End Function

    ''' <summary>
    ''' Within DialogByUser's input, waits up to 10 s for a condition and tells whether it came. The
    ''' input reads what it waits for itself, on its own thread.
    ''' </summary>
    Public Function Until(cond As Func(Of Boolean)) As Boolean
        Dim sw = Stopwatch.StartNew
        Do Until cond() OrElse sw.ElapsedMilliseconds > 10000
            Threading.Thread.Sleep(50)
        Loop
        Return cond()
    End Function

    ''' <summary>
    ''' Within DialogByUser's input, right-clicks the box c of the open dialog as a user does and
    ''' tells whether menu opened. Escape then closes it: a menu closed by a click outside it leaves
    ''' Mono's next right-click without a menu. Mono's own menu, where it opened instead, is closed by
    ''' a left click on the dialog's corner, as Escape would also press the dialog's CancelButton.
    ''' </summary>
    Public Function RightClickOpens(c As Control, menu As ContextMenuStrip) As Boolean
        Dim p As Point = Run(Function() c.PointToScreen(New Point(5, 5)))
        Dim q As Point = Run(Function() c.FindForm.PointToScreen(New Point(1, 1)))
        XInput(p, 3, False)
        Dim opened As Boolean = Until(Function() menu.Visible)
        If opened Then XInput(p, 0, False, XK_Escape) Else XInput(q, 1, False)
        Return opened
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
