Imports System.IO
Imports Xunit

''' <summary>
''' The main window's menu items and controls as a user works them: the Edit menu on the active
''' program, closing a tab, preferences, the watch list, the print console and the simulator.
''' </summary>
Public Class MenuTests
    Inherits ProgramTests

    ''' <summary>Types each line into the editor and presses Enter, as a user does.</summary>
    Private Sub Type(ed As userctlEditor, ParamArray lines() As String)
        ' Each line goes in at the caret, then Enter is raised as a key-down followed by a key-up
        ' through reflection on the protected handlers, inside one Run per line, so a line is
        ' fully entered before the next is placed.
        For Each l As String In lines
            Run(Sub()
                    ed.rtbEditor.SelectedText = l
                    For Each m As String In {"OnKeyDown", "OnKeyUp"}
                        GetType(Control).GetMethod(m, NP).Invoke(ed.rtbEditor, {New KeyEventArgs(Keys.Enter)})
                    Next
                End Sub)
        Next
    End Sub

    ''' <summary>
    ''' Gives the first open stack viewer; LINQ's First throws if none is open, so it is called only
    ''' after the stack viewer button was clicked.
    ''' </summary>
    Private Function Viewer() As frmStackViewer
        Return Application.OpenForms.OfType(Of frmStackViewer).First
    End Function

    ''' <summary>
    ''' The toolbar button toggles, so it is clicked only when its checked state differs from the
    ''' one wanted; calling it in the wanted state does nothing.
    ''' </summary>
    Private Sub Simulate(bOn As Boolean)
        Run(Sub() If Frm.tsbtnSimulator.Checked <> bOn Then Frm.tsbtnSimulator.PerformClick())
    End Sub

    <Fact>
    Public Sub EditMenuSelectsAndDeletesInTheActiveProgram()
        ' Select all then Delete must leave the editor empty, whatever the typed lines became.
        Dim ed As userctlEditor = NewProgram()
        Type(ed, "P = 5", "Ao = 2")
        Run(Sub()
                Frm.selall.PerformClick()
                Frm.delete.PerformClick()
            End Sub)
        Assert.Equal("", Run(Function() ed.rtbEditor.Text))
    End Sub

    <Fact>
    Public Sub CloseTabRemovesTheSelectedProgramTab()
        Dim ed As userctlEditor = NewProgram()
        ' The counts are taken before the close, so each assertion checks that exactly one tab and
        ' one document went and that no message was raised.
        Dim n As Integer = Run(Function() Frm.tbEditor_Terminal.TabCount)
        Dim docs As Integer = Run(Function() iDoc_Ct)
        Assert.Same(Frm.mnuTab, Run(Function() Frm.tbEditor_Terminal.ContextMenuStrip))
        Run(Sub() Frm.closetab.PerformClick())
        Assert.Equal(n - 1, Run(Function() Frm.tbEditor_Terminal.TabCount))
        Assert.Equal(docs - 1, Run(Function() iDoc_Ct))
        Assert.DoesNotContain(ed, Run(Function() CTLe))
        Assert.Equal("", TakeMsgs())
    End Sub

    <Fact>
    Public Sub SavePreferencesWritesTheSettingsFile()
        ' The file is deleted first, so the [Setup] section can only come from Save Preferences
        ' writing it again.
        Run(Sub() File.Delete(strINI_FileName))
        Run(Sub() Frm.saveprefs.PerformClick())
        Assert.Contains("[Setup]", File.ReadAllText(Run(Function() strINI_FileName)))
    End Sub

    <Fact>
    Public Sub WatchListAddsRenamesAndDeletesAWatch()
        NewProgram()
        ' The watch list is worked with the simulator on; it is switched off again at the end of
        ' the test.
        Simulate(True)
        Dialog(Sub() Frm.addwatch.PerformClick(),
               Sub(f)
                   CType(f, frmAddWatch).cboVariable.Text = "P"
                   Click(f, "btnAddWatch")
               End Sub)
        Assert.Equal("P", Run(Function() Frm.lvWatchList.Items(0).Text))
        Assert.Equal("0", Run(Function() Frm.lvWatchList.Items(0).SubItems(1).Text))
        ' Raising the label-edit event on row 0 renames the watch as a user's in-place edit does;
        ' the name comes back as Vm and its value column is refilled.
        Run(Sub() GetType(ListView).GetMethod("OnAfterLabelEdit", NP).Invoke(Frm.lvWatchList, {New LabelEditEventArgs(0, "vm")}))
        Assert.Equal({"Vm", "768000"}, Run(Function() Frm.lvWatchList.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray))
        Run(Sub()
                Frm.lvWatchList.Items(0).Selected = True
                ' The row must be selected, since Delete Watch acts on the selection; the
                ' document's watch count has to drop to zero with the list.
                Frm.delwatch.PerformClick()
            End Sub)
        Assert.Equal(0, Run(Function() Frm.lvWatchList.Items.Count))
        Assert.Equal(0, Run(Function() Doc_Win(iActiveDoc).WatchCt))
        Simulate(False)
    End Sub

    <Fact>
    Public Sub PrintConsoleSelectsCopiesAndClears()
        Run(Sub()
                ' The text is 20 characters long, so a select all gives a selection length of 20
                ' and the clipboard gets the whole line.
                Frm.txtPrintConsole.Text = "00001: [5] - BAD_VAR"
                Frm.pcselall.PerformClick()
                Frm.pccopy.PerformClick()
            End Sub)
        Assert.Equal(20, Run(Function() Frm.txtPrintConsole.SelectionLength))
        Assert.Equal("00001: [5] - BAD_VAR", Run(Function() Clipboard.GetText()))
        Run(Sub() Frm.pcclear.PerformClick())
        Assert.Equal("", Run(Function() Frm.txtPrintConsole.Text))
    End Sub

    ''' <summary>
    ''' Read info, a button that only a start in factory mode (-f) shows, writes the user
    ''' variables and program labels to the print console.
    ''' </summary>
    <Fact>
    Public Sub ReadInfoListsTheUserVariablesAndProgramLabels()
        ProgramOf("VA Qx = 5", "Pg 100", "Lb Ab", "Pg")
        Run(Sub() Frm.txtPrintConsole.Clear())
        Assert.False(Run(Function() Frm.btnReadInfo.Visible))
        Run(Sub()
                ' The button is shown only for the click and hidden again, so the state the first
                ' assertion checked holds for later tests.
                Frm.btnReadInfo.Visible = True
                Frm.btnReadInfo.PerformClick()
                Frm.btnReadInfo.Visible = False
            End Sub)
        ' Lines are trimmed and blanks dropped, so the indent inside the Pg frame and spacing do
        ' not count; no row follows Local User Variables.
        Assert.Equal({"Global User Variables", "Qx, 5,", "Local User Variables", "Program Labels", "Ab, 3,"},
                     Run(Function() Frm.txtPrintConsole.Lines.Select(Function(l) l.Trim).Where(Function(l) l <> "").ToArray))
    End Sub

    <Fact>
    Public Sub ACommentNamingLbIsNoProgramLabel()
        Dim ed As userctlEditor = NewProgram()
        ' The comment holds the letters lbs; only the real Lb line may reach the selector after
        ' its no labels entry.
        Type(ed, "Lb AA", "Ma 100 ' 5 lbs")
        Assert.Equal({"no labels", "Aa"}, Run(Function() Frm.tscboSelectProgram.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray))
    End Sub

    ''' <summary>
    ''' A call to itself overflows the program stack; the error log lists the error with its line.
    ''' </summary>
    <Fact>
    Public Sub ErrorLogListsAStackOverflowAtItsLine()
        Dim ed As userctlEditor = NewProgram()
        Type(ed, "Lb AA", "Cl AA")
        Simulate(True)
        Run(Sub() Frm.tsbtnRun.PerformClick())
        ' The wait's result is not checked; on a timeout the log assertion below is what fails.
        WaitFor(Function() ed.iErCt > 0, 20000)
        Run(Sub()
                Frm.tsbtnStop.PerformClick()
                Frm.txtPrintConsole.Clear()
                Frm.tsbtnErrorLog.PerformClick()
            End Sub)
        Assert.Equal("00002: [31] - Tried to OverFlow Program STACK", Run(Function() Frm.txtPrintConsole.Lines(0)))
        Simulate(False)
    End Sub

    ''' <summary>
    ''' Run goes through calls, returns and a conditional branch, stops before a breakpoint's line
    ''' and goes on to the end, with the values shown.
    ''' </summary>
    <Fact>
    Public Sub RunStopsAtABreakpointAndRunsToTheEnd()
        Dim ed As userctlEditor = NewProgram()
        ' With P starting at 0, each Cl BB adds one and Br AA loops while P < 3: P becomes 1, 2,
        ' then 3, and control falls through to O1 = 1.
        Type(ed, "P = 0", "Lb AA", "Cl BB", "Br AA, P < 3", "O1 = 1", "E", "Lb BB", "P = P + 1", "Rt")
        Run(Sub()
                ' Line index 4 counts from zero, so the breakpoint sits on O1 = 1, the fifth line,
                ' which is the highlighted 5 once paused.
                ed.rtbEditor.SelectionStart = ed.rtbEditor.GetFirstCharIndexFromLine(4)
                Frm.tsbtnBP.PerformClick()
            End Sub)
        Simulate(True)
        Assert.True(Run(Function() Frm.pnlPgmDisplay.Visible))
        Run(Sub() Frm.tsbtnRun.PerformClick())
        WaitFor(Function() ed.bPgmPaused, 20000)
        Assert.Equal(5, Run(Function() ed.iHighlightedLine))
        ' Paused before the breakpoint's line, P shows 3 and O1 is still off; the second Run
        ' executes it and the E that follows stops the program.
        Assert.Equal("3", Run(Function() Frm.txtPosition.Text))
        Assert.False(Run(Function() Frm.ckbO1.Checked))
        Run(Sub() Frm.tsbtnRun.PerformClick())
        WaitFor(Function() ed.bPgmStopped, 20000)
        Assert.True(Run(Function() Frm.ckbO1.Checked))
        Assert.Equal(0, Run(Function() ed.iHighlightedLine))
        Assert.False(Run(Function()
                             ed.rtbEditor.Select(0, 1)
                             Return ed.rtbEditor.SelectionFont.Bold
                         End Function))
        Simulate(False)
    End Sub

    ''' <summary>
    ''' Step goes line by line; a simulated input decides the branch, and the stack viewer shows
    ''' the call's line until the return.
    ''' </summary>
    <Fact>
    Public Sub StepFollowsTheInputAndTheStack()
        Dim ed As userctlEditor = NewProgram()
        Type(ed, "Br CC, I1 = 1", "E", "Lb CC", "Cl DD", "E", "Lb DD", "Rt")
        Simulate(True)
        Run(Sub()
                Frm.ckbI1.Checked = True
                Frm.tsbtnStackViewer.PerformClick()
            End Sub)
        Dim lines As New List(Of Integer)
        For i As Integer = 1 To 5
            Run(Sub() Frm.tsbtnStepInto.PerformClick())
            lines.Add(Run(Function() ed.iHighlightedLine))
        Next
        Assert.Equal({1, 3, 4, 6, 7}, lines)
        ' While Rt is highlighted the viewer's first row shows the calling line, 4.
        Assert.Equal("4", Run(Function() Viewer().lvStackViewer.Items(0).SubItems(1).Text))
        Run(Sub() Frm.tsbtnStepInto.PerformClick())
        Assert.Equal(5, Run(Function() ed.iHighlightedLine))
        Assert.Equal(1, Run(Function() Viewer().lvStackViewer.Items.Count))
        Run(Sub() Frm.tsbtnStepInto.PerformClick())
        Assert.True(Run(Function() ed.bPgmStopped))
        Run(Sub()
                Viewer().Close()
                ' I1 is cleared and the viewer closed so later tests start with no simulated input
                ' and no viewer open.
                Frm.ckbI1.Checked = False
            End Sub)
        Simulate(False)
    End Sub
End Class
