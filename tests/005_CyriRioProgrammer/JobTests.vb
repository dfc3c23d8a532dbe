Imports System.IO
Imports Xunit

''' <summary>
''' The editor's jobs run from the main window as a user runs them: the instruction dialogs insert
''' their exact text at the caret, programs open and save, find/replace, and the rules they rest on
''' (labels, user variables, reserved words).
''' </summary>
Public Class JobTests
    Inherits ProgramTests

    <Fact>
    Public Sub SetPositionInsertsItsInstructionWithTheComment()
        Dim ed As userctlEditor = NewProgram()
        SetDialog(Frm.btnSetPosition, Sub(d As frmSetPosition)
                                          d.txtPosition.Text = "1000"
                                          d.txtComment.Text = "home"
                                      End Sub)
        Assert.Matches("^P = 1000 +' home$", Run(Function() ed.rtbEditor.Lines(0)))
        Assert.True(Run(Function() Frm.Enabled))
    End Sub

    <Fact>
    Public Sub ProgrammingFrameHoldsLabelsCountedFromLineOne()
        Dim ed As userctlEditor = NewProgram()
        SetDialog(Frm.btnStartPgmming, Sub(d As frmStartPgmming) d.txtAddress.Text = "200")
        Assert.Equal("End Programming", Run(Function() Frm.btnStartPgmming.Text))
        SetDialog(Frm.btnPosTrip, Sub(d As frmPosTrip)
                                      d.txtLabel.Text = "aa"
                                      d.txtValue.Text = "500"
                                      d.cboDestinationLbl.Text = "bb"
                                  End Sub)
        SetDialog(Of Form)(Frm.btnHold)
        Run(Sub() Frm.btnStartPgmming.PerformClick())
        Assert.Equal({"PG 200", "Lb Aa", "TP = 500, Bb", "H", "PG"}, Lines(ed))
        Assert.Equal("Start Programming", Run(Function() Frm.btnStartPgmming.Text))
        ' Back in Global, a variable goes to the global list.
        Run(Sub() MakeLoad_Cmd("VA Zz = 3", "", True, False))
        Assert.Contains("ZZ", Run(Function() ed.GlobalUV.Take(ed.iGlobalUV_Ct + 1).Skip(1).Select(Function(v) v.UV_Name.ToUpper).ToArray))
        Assert.Equal("Aa", Run(Function() ed.ProgUV(1).UV_Name))
        Assert.Equal("2", Run(Function() ed.ProgUV(1).UV_Value))
        Assert.Contains("Aa", Run(Function() Frm.tscboSelectProgram.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray))
    End Sub

    <Fact>
    Public Sub InputAndOutputLinesKeepTheirNumbersWithoutI1()
        Dim ed As userctlEditor = NewProgram()
        Run(Sub() Doc_Win(iActiveDoc).LMD_Device = 0)
        SetDialog(Of Form)(Frm.btnConfigOputputs)
        SetDialog(Frm.btnInputTrip, Sub(d As frmInpTrip) d.cboDestinationLbl.Text = "CC")
        Dim l() As String = Lines(ed)
        Assert.StartsWith("OS = 3,", l(0))
        Assert.Equal("Ti = 2, Cc", l(1))
    End Sub

    ''' <summary>Config Inputs sets a line once a taken type and a refused label are put right.</summary>
    <Fact>
    Public Sub ConfigInputSetsOnceATakenTypeAndABadLabelAreCorrected()
        Dim ed As userctlEditor = NewProgram()
        SetDialog(Frm.btnConfigInputs, Sub(d As frmConfigInput)
                                           d.cboInput.SelectedIndex = d.cboInput.Items.IndexOf("I2")
                                           d.cboType.SelectedIndex = 1     ' HOME
                                       End Sub)
        SetDialog(Frm.btnStartPgmming, Sub(d As frmStartPgmming) d.txtAddress.Text = "200")
        SetDialog(Frm.btnConfigInputs, Sub(d As frmConfigInput)
                                           d.cboInput.SelectedIndex = d.cboInput.Items.IndexOf("I3")
                                           d.cboType.SelectedIndex = 1     ' HOME, which I2 has
                                           d.cboType.SelectedIndex = 2     ' LIMIT Plus
                                           d.txtLabel.Text = "vm"          ' a reserved word
                                           d.txtLabel.Text = "qa"
                                       End Sub)
        Run(Sub() Frm.btnStartPgmming.PerformClick())
        Assert.Equal("", TakeMsgs())
        Assert.Equal({"IS = 2, 1, 1", "PG 200", "Lb Qa", "IS = 3, 2, 1", "PG"}, Lines(ed))
    End Sub

    <Fact>
    Public Sub TripEnablesFollowTheBoxes()
        Dim ed As userctlEditor = NewProgram()
        Run(Sub() ed.strReadSet_Var(False, "te", "3", False))
        SetDialog(Frm.btnTripEnables, Sub(d As frmTripEnables)
                                          d.chkInput.Checked = False
                                          d.chkTime.Checked = True
                                      End Sub)
        Assert.Equal({"Te = 10"}, Lines(ed))
    End Sub

    ''' <summary>Opens Replace at the program's start, fills what to find and its replacement, and presses the buttons named.</summary>
    Private Sub Replace(strFind As String, strReplace As String, ParamArray buttons() As String)
        Run(Sub()
                CTLe(iActiveDoc).rtbEditor.Select(0, 0)
                Frm.replace.PerformClick()
                Dim find As frmFind = Application.OpenForms.OfType(Of frmFind).First
                find.cboFind.Text = strFind
                find.cboReplace.Text = strReplace
                For Each strButton As String In buttons
                    Click(find, strButton)
                Next
                find.btnCancel.PerformClick()
            End Sub)
    End Sub

    <Fact>
    Public Sub ReplaceOneByOneAndReplaceAllReachEveryMatch()
        Dim ed As userctlEditor = ProgramOf("ma 10", "ma 20")
        Replace("Ma", "Mr", "btnReplaceAll")
        Threading.Thread.Sleep(300)
        Assert.Equal({"Mr 10", "Mr 20"}, Lines(ed))
        Assert.Equal("Replace All: Replaced 2 occurances of ""Mr"".", TakeMsgs())
        ' Replace, one match at a time, with a shorter text searches on from the end of it.
        ed = ProgramOf("ma 100000", "ma 100000")
        Replace("100000", "1", "btnReplace", "btnReplace", "btnReplace")
        Assert.Equal({"Ma 1", "Ma 1"}, Lines(ed))
        Assert.Equal("Find Results: At end of program, continue from begining?", TakeMsgs())
    End Sub

    ''' <summary>A whole word is bounded by any character that is not a letter or digit.</summary>
    <Fact>
    Public Sub FindWholeWordFindsANameNextToAnOperator()
        Dim ed As userctlEditor = ProgramOf("Va Nqa = 1", "x=Nq+1")
        Dim found As Integer = Run(Function()
                                       ed.rtbEditor.Select(0, 0)
                                       Frm.find.PerformClick()
                                       Dim find As frmFind = Application.OpenForms.OfType(Of frmFind).First
                                       find.cboFind.Text = "Nq"
                                       find.btnFind.PerformClick()
                                       find.btnCancel.PerformClick()
                                       Return ed.rtbEditor.SelectionStart
                                   End Function)
        Assert.Equal(Run(Function() ed.rtbEditor.Text.IndexOf("=Nq+") + 1), found)
    End Sub

    <Fact>
    Public Sub SaveWritesTheProgramAndKeepsABackup()
        Dim ed As userctlEditor = NewProgram()
        Dim file As String = Path.Combine(Work, "axis.ixt")
        IO.File.WriteAllText(file, "Lb AA" & vbLf & "ma 100" & vbLf)
        Run(Sub()
                GetType(frmCyriRioProgrammer).GetMethod("PutDocInCurDocTab", NP).Invoke(Frm, {file})
                ed.rtbEditor.Select(ed.rtbEditor.TextLength, 0)
                MakeLoad_Cmd("e", "", True, False)
                Frm.mnuSave.PerformClick()
            End Sub)
        Assert.Equal({"Lb Aa", "Ma 100", "E"}, IO.File.ReadAllLines(file).Select(Function(l) l.Trim).Where(Function(l) l <> "").ToArray)
        Assert.Equal("Lb AA" & vbLf & "ma 100" & vbLf, IO.File.ReadAllText(Path.ChangeExtension(file, "bak")))
        Assert.Equal({"Lb Aa", "Ma 100", "E"}, Lines(ed))
    End Sub

    <Fact>
    Public Sub DeclaredVariablesReachThePickersAndTheLookup()
        Dim ed As userctlEditor = NewProgram()
        Run(Sub() MakeLoad_Cmd("VA XY = 5", "speed", True, False))
        Assert.Equal(TBLTYPE.GBL_LBL, Run(Function() wFindLabel("XY", True, DummyUV, 1).Table))
        Assert.Equal(TBLTYPE.RSRVD_WD, Run(Function() wFindLabel("vm", True, DummyUV, 1).Table))
        Dim picked As String() = Run(Function()
                                         Dim cbo As New ComboBox
                                         FillUserVars(cbo)
                                         Dim names = cbo.Items.Cast(Of Object).Select(Function(o) o.ToString).ToList
                                         FillVars(cbo, 1)
                                         names.AddRange(cbo.Items.Cast(Of Object).Select(Function(o) o.ToString))
                                         Return names.ToArray
                                     End Function)
        Assert.Contains("Xy", picked)
        Assert.Contains("vr", picked)
    End Sub
    <Fact>
    Public Sub CopyAndPasteRepeatTheLinesColoured()
        Dim ed As userctlEditor = ProgramOf("ma 100", "mr 5")
        Run(Sub()
                ed.rtbEditor.Select(0, ed.rtbEditor.TextLength)
                Frm.copy.PerformClick()
                ed.rtbEditor.Select(ed.rtbEditor.TextLength, 0)
                Frm.paste.PerformClick()
            End Sub)
        Assert.Equal({"Ma 100", "Mr 5", "Ma 100", "Mr 5"}, Lines(ed))
    End Sub

    ''' <summary>Text whose lines end in CR alone is pasted too (the paste never ended).</summary>
    <Fact>
    Public Sub PasteOfLinesEndedByCrAlone()
        Dim ed As userctlEditor = ProgramOf("ma 100")
        Dim done As Boolean = False
        Frm.BeginInvoke(New Action(Sub()
                                       Clipboard.SetText("mr 5" & vbCr & "mr 6" & vbCr)
                                       ed.rtbEditor.Select(ed.rtbEditor.TextLength, 0)
                                       Frm.paste.PerformClick()
                                       done = True
                                   End Sub))
        Assert.True(Until(Function() done))
        Assert.Equal({"Ma 100", "Mr 5", "Mr 6"}, Lines(ed))
    End Sub
End Class

''' <summary>
''' The test classes that drive the program: it is started once, and each test begins with no
''' message kept.
''' </summary>
Public MustInherit Class ProgramTests
    ''' <summary>The file that the stand-in printer (stubs/005-printer) prints to.</summary>
    Protected Shared ReadOnly Printed As String = Path.Combine(Work, "printed.ps")

    Protected Sub New()
        ' The printer is set up before the program starts: Mono's PrintDocument keeps the
        ' default printer of that moment.
        If Frm Is Nothing Then
            Process.Start(New ProcessStartInfo("bash", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/005-printer/printer.sh") & """ """ & Printed & """") With {.UseShellExecute = False}).WaitForExit()
        End If
        Start()
        TakeMsgs()
    End Sub
End Class

''' <summary>Steps that the test classes share.</summary>
Friend Module Steps
    ''' <summary>A new program tab with the lines entered as the editor enters a line (MakeLoad_Cmd).</summary>
    Friend Function ProgramOf(ParamArray lines() As String) As userctlEditor
        Dim ed As userctlEditor = NewProgram()
        Run(Sub()
                For Each l As String In lines
                    MakeLoad_Cmd(l, "", True, False)
                Next
            End Sub)
        Return ed
    End Function

    ''' <summary>
    ''' Opens an instruction dialog with its button on the main window, has fill set its fields
    ''' as a user does, and clicks its Set.
    ''' </summary>
    Friend Sub SetDialog(Of T As Form)(btn As Button, Optional fill As Action(Of T) = Nothing)
        Dialog(Sub() btn.PerformClick(),
               Sub(f)
                   If fill IsNot Nothing Then fill(CType(f, T))
                   Click(f, "btnSet")
               End Sub)
    End Sub
End Module
