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
                                             KeepMsg("Exception: " & ex.Message)
                                         End Try
                                         If Not f.IsDisposed AndAlso f.Visible Then f.Close()
                                     End Sub))
        End If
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

    ''' <summary>Clicks a control of the dialog as the user does.</summary>
    Public Sub Click(f As Form, name As String)
        CType(f.Controls.Find(name, True)(0), Button).PerformClick()
    End Sub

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
