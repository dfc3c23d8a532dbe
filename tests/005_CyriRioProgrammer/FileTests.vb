Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports Xunit

''' <summary>
''' The jobs around a program and the settings: printing page by page, the settings file written
''' on exit, the editor settings dialog, the error lists and the program label selector.
''' </summary>
Public Class FileTests
    Private Const NP As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic

    Public Sub New()
        Start()
        TakeMsgs()
    End Sub

    <Fact>
    Public Sub PrintPagesTheProgramThroughFormatRange()
        Dim ed As userctlEditor = NewProgram()
        Dim pages As Integer = Run(Function()
                                       ed.rtbEditor.Text = String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "Mr " & i))
                                       Dim doc As PrintDocument = Frm.PrintDocument1
                                       Dim n As Integer = 0
                                       GetType(PrintDocument).GetMethod("OnBeginPrint", NP).Invoke(doc, {New PrintEventArgs})
                                       Using bmp As New Bitmap(850, 1100), g As Graphics = Graphics.FromImage(bmp)
                                           Dim args As PrintPageEventArgs
                                           Do
                                               args = New PrintPageEventArgs(g, New Rectangle(100, 100, 650, 900), New Rectangle(0, 0, 850, 1100), Nothing)
                                               GetType(PrintDocument).GetMethod("OnPrintPage", NP).Invoke(doc, {args})
                                               n += 1
                                           Loop While args.HasMorePages And n < 20
                                       End Using
                                       Return n
                                   End Function)
        Assert.InRange(pages, 2, 19)
    End Sub

    <Fact>
    Public Sub SettingsWrittenOnExitReadBackAsWritten()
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
        Dim ed As userctlEditor = NewProgram()
        Run(Sub()
                MakeLoad_Cmd("Pg 100", "", True, False)
                MakeLoad_Cmd("Lb Ab", "", True, False)
                MakeLoad_Cmd("Pg", "", True, False)
                Frm.tscboSelectProgram.SelectedIndex = 1
            End Sub)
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
