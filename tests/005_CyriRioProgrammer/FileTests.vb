Imports System.IO
Imports Xunit

''' <summary>
''' The jobs around a program and the settings: printing page by page, the settings file written
''' on exit, the editor settings dialog, the error lists and the program label selector.
''' </summary>
Public Class FileTests
    Inherits ProgramTests

    ''' <summary>
    ''' File › Print sends the program page by page (FormatRange through PrintPage) to the
    ''' stand-in printer (stubs/005-printer), whose queue writes the PostScript to a file: every line
    ''' is printed once, in order.
    ''' </summary>
    <Fact>
    Public Sub FilePrintPagesTheProgramToThePrinter()
        Dim ed As userctlEditor = NewProgram()
        ' The program's tab is clicked, as a user does: only a click on an editor tab enables Print
        ' again after a terminal tab was clicked.
        Run(Sub()
                ed.rtbEditor.Text = String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "Mr " & i))
                GetType(Control).GetMethod("OnClick", NP).Invoke(Frm.tbEditor_Terminal, {EventArgs.Empty})
            End Sub)
        Dialog(Sub() Frm.mnuPrint.PerformClick(), Sub(f) f.AcceptButton.PerformClick())
        WaitFor(Function() File.Exists(Printed) AndAlso File.ReadAllText(Printed).Contains("%%EOF"), 20000)
        Assert.InRange(File.ReadAllLines(Printed).Count(Function(l) l.StartsWith("%%Page: ")), 2, 19)
        ' The pages hold the program: cairo shows each line as a TJ array of its pieces, e.g.
        ' [(M)19(r)36( )37(1)]TJ.
        Dim shown As String() = File.ReadAllLines(Printed).Where(Function(l) l.EndsWith("TJ") Or l.EndsWith("Tj")).
            Select(Function(l) String.Concat(System.Text.RegularExpressions.Regex.Matches(l, "\(([^)]*)\)").Cast(Of System.Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value))).ToArray
        Assert.Equal(Enumerable.Range(1, 150).Select(Function(i) "Mr " & i), shown)
    End Sub

    <Fact>
    Public Sub SettingsWrittenOnExitReadBackAsWritten()
        NewProgram()
        Run(Sub()
                strINI_FileName = Path.Combine(Work, "exit.ltm")
                Edit_Win(1).TabEn = True
                Edit_Win(1).AIndnt = False
                WriteSetupInfo()
            End Sub)
        strIniFileName = Path.Combine(Work, "exit.ltm")
        Assert.True(GetIniBol("Documents", "TabEn", 0))
        Assert.False(GetIniBol("Documents", "AIndent", -1))
        Assert.Equal(Run(Function() Edit_Win(1).BrkNFGnd.ToArgb), GetIniInt("Documents", "BrkNFGnd", 0))
        Assert.Equal("Terminal1", GetIniString("Comm_1", "Name", ""))
        ' The file history is remembered by default.
        Assert.Equal(Run(Function() strFile_History(1)), GetIniString("LastOpened", "FILE1", ""))
    End Sub

    <Fact>
    Public Sub PropertiesChangeTheTabSizeOfTheProgram()
        Dim ed As userctlEditor = NewProgram()
        Dim before As Integer = ed.DOCView.TabSize
        Dialog(Sub() Frm.tsbtnProperties.PerformClick(),
               Sub(f)
                   Dim d As frmEditSettings = CType(f, frmEditSettings)
                   d.nudTabSize.Value = before + 2
                   d.btnOK.PerformClick()
               End Sub)
        Assert.Equal(before + 2, Run(Function() ed.DOCView.TabSize))
        Assert.True(Run(Function() ed.DOCView.Changed))
    End Sub

    <Fact>
    Public Sub ErrorListsShowTheErrorCodesAndClose()
        NewProgram()
        Dim codes As String() = Run(Function()
                                        Frm.mnuErrorLists.PerformClick()
                                        Dim f As frmErrorLists = Application.OpenForms.OfType(Of frmErrorLists).First
                                        Dim c As String() = f.lvErrorList.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray
                                        f.btnDone.PerformClick()
                                        Return c
                                    End Function)
        Assert.Contains("31", codes)
        Assert.False(Run(Function() Application.OpenForms.OfType(Of frmErrorLists).Any))
    End Sub

    <Fact>
    Public Sub SelectingAProgramLabelBoldsItsLine()
        Dim ed As userctlEditor = ProgramOf("Pg 100", "Lb Ab", "Pg")
        Run(Sub() Frm.tscboSelectProgram.SelectedIndex = 1)
        Assert.True(Run(Function()
                            ed.rtbEditor.Select(ed.rtbEditor.GetFirstCharIndexFromLine(1) + 1, 2)
                            Return ed.rtbEditor.SelectionFont.Bold
                        End Function))
        Assert.False(Run(Function()
                             ed.rtbEditor.Select(1, 2)
                             Return ed.rtbEditor.SelectionFont.Bold
                         End Function))
    End Sub
End Class
