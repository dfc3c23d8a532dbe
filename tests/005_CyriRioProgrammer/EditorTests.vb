Imports Xunit

''' <summary>
''' The program's start and its editor: the main window with the default tabs, and lines entered
''' through MakeLoad_Cmd, each field in the colour of its kind.
''' </summary>
Public Class EditorTests
    Inherits ProgramTests

    ''' <summary>The colour of the text at [start, start + len) of the editor.</summary>
    Private Function ColourAt(ed As userctlEditor, start As Integer, len As Integer) As Color
        ed.rtbEditor.Select(start, len)
        Return ed.rtbEditor.SelectionColor
    End Function

    <Fact>
    Public Sub StartShowsOneProgramAndOneTerminalTab()
        Dim tabs As String = Run(Function() String.Join(",", Frm.tbEditor_Terminal.TabPages.Cast(Of TabPage).Select(Function(t) t.Text)))
        Assert.StartsWith("Program1,Terminal1", tabs)
        Assert.True(Run(Function() Frm.Visible And Frm.Opacity = 1 And Frm.Enabled))
    End Sub

    <Fact>
    Public Sub MakeLoadCmdColoursEachFieldInItsOwnColour()
        Dim ed As userctlEditor = NewProgram()
        Run(Sub()
                MakeLoad_Cmd("Ma 1000", "go there", True, False)
                MakeLoad_Cmd("Mr 5", "", True, False)
            End Sub)
        Dim text As String = Run(Function() ed.rtbEditor.Text)
        Assert.StartsWith("Ma 1000", text)
        Dim vw = ed.DOCView
        Assert.Equal(vw.KWdFGnd.ToArgb, Run(Function() ColourAt(ed, 0, 2).ToArgb))
        Assert.Equal(vw.NumFGnd.ToArgb, Run(Function() ColourAt(ed, 3, 4).ToArgb))
        Assert.Equal(vw.CmtFGnd.ToArgb, Run(Function() ColourAt(ed, text.IndexOf("'"), 5).ToArgb))
        ' A one-character field keeps its own colour once the line is ended.
        Assert.Equal(vw.NumFGnd.ToArgb, Run(Function() ColourAt(ed, text.IndexOf("Mr 5") + 3, 1).ToArgb))
    End Sub

    <Fact>
    Public Sub ToggleBreakpointPaintsTheLineBackground()
        Dim ed As userctlEditor = ProgramOf("Ma 1000", "Mr 5", "E")
        Run(Sub()
                ed.rtbEditor.SelectionStart = ed.rtbEditor.GetFirstCharIndexFromLine(1)
                ed.toggleBP.PerformClick()
            End Sub)
        Dim brk As Integer = ed.DOCView.BrkBGnd.ToArgb
        Assert.InRange(Run(Function() PixelsOnLine(ed, 1).Count(Function(c) c = brk)), 10, Integer.MaxValue)
        Assert.DoesNotContain(brk, Run(Function() PixelsOnLine(ed, 0)))
        Assert.DoesNotContain(brk, Run(Function() PixelsOnLine(ed, 2)))
    End Sub

    ''' <summary>On the last line too, and an unsaved program keeps its change marker.</summary>
    <Fact>
    Public Sub ToggleBreakpointOnTheLastLineKeepsTheChangeMarker()
        Dim ed As userctlEditor = ProgramOf("Ma 1000", "Mr 5")
        Run(Sub()
                ed.rtbEditor.Modified = True
                ed.rtbEditor.SelectionStart = ed.rtbEditor.TextLength
                ed.toggleBP.PerformClick()
            End Sub)
        Assert.Equal("True|True", Run(Function() ed.rtbEditor.Modified & "|" & Doc_Win(iActiveDoc).Changed))
    End Sub

    ''' <summary>The colours of one pixel row through a line of the editor, as it paints itself.</summary>
    Private Function PixelsOnLine(ed As userctlEditor, iLine As Integer) As Integer()
        Dim rtb As RichTextBoxEx = ed.rtbEditor
        Using bmp As New Bitmap(rtb.Width, rtb.Height)
            rtb.DrawToBitmap(bmp, New Rectangle(Point.Empty, rtb.Size))
            Dim y As Integer = rtb.GetPositionFromCharIndex(rtb.GetFirstCharIndexFromLine(iLine)).Y + 2
            Return Enumerable.Range(0, rtb.Width).Select(Function(x) bmp.GetPixel(x, y).ToArgb).ToArray
        End Using
    End Function

    ''' <summary>
    ''' Edit › Undo after a Cut gives the cut number back in its colour, Redo cuts it again; the
    ''' next Undos take the entered line back out, and the editor still draws itself and takes a line.
    ''' </summary>
    <Fact>
    Public Sub UndoAfterCutGivesTheTextBack()
        Dim ed As userctlEditor = ProgramOf("Ry = 13")
        Run(Sub()
                ed.rtbEditor.Select(5, 2)
                Frm.cut.PerformClick()
            End Sub)
        Run(Sub() Frm.undo.PerformClick())
        Assert.Equal({"Ry = 13"}, Lines(ed))
        Assert.Equal(ed.DOCView.NumFGnd.ToArgb, Run(Function() ColourAt(ed, 5, 2).ToArgb))
        Run(Sub() Frm.redo.PerformClick())
        Assert.Equal({"Ry ="}, Lines(ed))
        Run(Sub() Frm.undo.PerformClick())
        Run(Sub() Frm.undo.PerformClick())
        Run(Function() PixelsOnLine(ed, 0))
        Run(Sub() MakeLoad_Cmd("Mr 5", "", True, False))
        Assert.Equal({"Mr 5"}, Lines(ed))
    End Sub

    <Fact>
    Public Sub EnterReentersTheTypedLineColoured()
        Dim ed As userctlEditor = NewProgram()
        Run(Sub()
                ed.rtbEditor.Focus()
                ed.rtbEditor.SelectedText = "mr 50"
                GetType(Control).GetMethod("OnKeyDown", NP).Invoke(ed.rtbEditor, {New KeyEventArgs(Keys.Enter)})
            End Sub)
        Assert.Equal({"Mr 50", ""}, Run(Function() ed.rtbEditor.Lines))
        Assert.Equal(ed.DOCView.KWdFGnd.ToArgb, Run(Function() ColourAt(ed, 0, 2).ToArgb))
    End Sub
    <Fact>
    Public Sub LinesInsideAProgramAreIndented()
        Dim ed As userctlEditor = NewProgram()
        For Each l As String In {"pg 100", "ma 5", "pg"}
            Run(Sub()
                    ed.rtbEditor.SelectedText = l
                    GetType(Control).GetMethod("OnKeyDown", NP).Invoke(ed.rtbEditor, {New KeyEventArgs(Keys.Enter)})
                End Sub)
        Next
        Dim tab As Integer = ed.DOCView.TabSize
        Assert.True(ed.DOCView.AIndnt)
        Assert.Equal({"PG 100", Space(tab) & "Ma 5", "PG", ""}, Run(Function() ed.rtbEditor.Lines.Select(Function(x) x.TrimEnd).ToArray))
    End Sub

    <Fact>
    Public Sub ShiftArrowsSelectFromTheCaretAsTyped()
        Dim ed As userctlEditor = ProgramOf("PR Nq")
        ' A click into the line puts the caret there, as a user does.
        Dim p As Point = Run(Function() ed.rtbEditor.PointToScreen(ed.rtbEditor.GetPositionFromCharIndex(2) + New Size(1, 5)))
        XInput(p, 1, False)
        XInput(p, 0, False, XK_Home)
        XInput(p, 0, True, XK_Right, XK_Right, XK_Right, XK_Right)
        Assert.True(WaitFor(Function() ed.rtbEditor.SelectedText = "Pr N", 3000), Run(Function() ed.rtbEditor.SelectedText))
        XInput(p, 0, False, XK_End)
        XInput(p, 0, True, XK_Left, XK_Left, XK_Left)
        Assert.True(WaitFor(Function() ed.rtbEditor.SelectedText = " Nq", 3000), Run(Function() ed.rtbEditor.SelectedText))
    End Sub
End Class
