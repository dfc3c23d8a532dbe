Imports Xunit

''' <summary>
''' The instruction dialogs whose own checks the jobs rest on: the microstep list, the destination
''' check of Call If, and the print text a dialog starts with.
''' </summary>
Public Class DialogTests
    Inherits ProgramTests

    <Fact>
    Public Sub SlewAtFullStepSetsOneMicrostep()
        Dim ed As userctlEditor = NewProgram()
        SetDialog(Frm.btnSlew, Sub(d As frmSlewAt)
                                   d.ckbUseCurrentSettings.Checked = False
                                   d.ckbSetChangesOnly.Checked = False
                                   d.cboMicrostepPerRev.SelectedIndex = 0
                                   d.txtSlewVel.Text = "5000"
                               End Sub)
        Dim l() As String = Lines(ed)
        Assert.Contains("Ms = 1", l)
        Assert.Equal("Sl 5000", l.Last)
    End Sub

    <Fact>
    Public Sub CallIfRefusesAReservedWordAsDestination()
        Dim ed As userctlEditor = NewProgram()
        ' Set refuses the destination and leaves the dialog open, which the step then closes.
        SetDialog(Frm.btnCallIf, Sub(d As frmCallSubIf) d.cboDestinationLbl.Text = "vm")
        Assert.Empty(Lines(ed))
        Assert.Contains("One or more Values are Invalid!", TakeMsgs())
    End Sub

    <Fact>
    Public Sub PrintStartsWithAnEmptyText()
        ProgramOf("VA Qq = 1")
        Dim text As String = Nothing
        Dialog(Sub() Frm.btnPrint.PerformClick(),
               Sub(f)
                   text = CType(f, frmPrint).txtPrint.Text
                   Click(f, "btnCancel")
               End Sub)
        Assert.Equal("", text)
    End Sub
    <Fact>
    Public Sub UserVariablesRefuseReservedWordsAndDeclareNewOnes()
        Dim ed As userctlEditor = NewProgram()
        SetDialog(Frm.btnUserVariables, Sub(d As frmGlobalUserVars)
                                            d.txtName.Text = "PG"
                                            Click(d, "btnNew")
                                            d.txtName.Text = "QZ"
                                            d.txtValue.Text = "3"
                                            Click(d, "btnNew")
                                        End Sub)
        Assert.Contains("RESERVED WORD", TakeMsgs())
        Assert.Equal({"VA Qz = 3"}, Lines(ed))
        Assert.Equal(TBLTYPE.GBL_LBL, Run(Function() wFindLabel("QZ", True, DummyUV, 1).Table))
    End Sub
    ''' <summary>An overwritten user variable reaches the program's variables on Set, not on Cancel.</summary>
    <Fact>
    Public Sub UserVariableOverwriteTakesEffectOnSetOnly()
        Dim ed As userctlEditor = ProgramOf("VA Qq = 1")
        For Each strButton As String In {"btnCancel", "btnSet"}
            Dialog(Sub() Frm.btnUserVariables.PerformClick(),
                   Sub(f)
                       Dim d As frmGlobalUserVars = CType(f, frmGlobalUserVars)
                       d.txtName.Text = "QQ"
                       d.txtValue.Text = "5"
                       Click(d, "btnNew")
                       Click(d, strButton)
                   End Sub)
            Assert.Equal(If(strButton = "btnSet", "5", "1"), Run(Function() ed.GlobalUV(1).UV_Value))
        Next
    End Sub

    ''' <summary>Call Sub and Input Trip refuse an empty destination; Call Sub takes the label that it shows.</summary>
    <Fact>
    Public Sub CallSubAndInputTripNeedADestination()
        Dim ed As userctlEditor = NewProgram()
        SetDialog(Of Form)(Frm.btnCallSub)
        Assert.Empty(Lines(ed))
        Assert.Contains("One or more Values are Invalid!", TakeMsgs())
        SetDialog(Of Form)(Frm.btnInputTrip)
        Assert.Empty(Lines(ed))
        Assert.Contains("One or more Values are Invalid!", TakeMsgs())
        Run(Sub() MakeLoad_Cmd("Lb AA", "", True, False))
        SetDialog(Of Form)(Frm.btnCallSub)
        Assert.Equal({"Lb Aa", "CL Aa"}, Lines(ed))
    End Sub

    <Fact>
    Public Sub UnlockRefusesEveryCode()
        Dim result As DialogResult = DialogResult.None
        Dim status As String = Nothing
        Dialog(Sub() result = New frmUnlock().ShowDialog(Frm),
               Sub(f)
                   Dim d As frmUnlock = CType(f, frmUnlock)
                   For Each code As String In {"2956102", "0000", ""}
                       d.txtCode.Text = code
                       d.btnUnlock.PerformClick()
                   Next
                   status = d.lblStatus.Text
                   d.btnCancel.PerformClick()
               End Sub)
        Assert.Equal(DialogResult.Cancel, result)
        Assert.Equal("Invalid Unlock Code!", status)
    End Sub

    <Fact>
    Public Sub RightClickOnABoxOpensItsOwnMenu()
        NewProgram()
        Dim opened As New List(Of Boolean)
        DialogByUser(Sub() Frm.btnMovToPos.PerformClick(),
                     Sub(f) opened.Add(RightClickOpens(CType(f, frmMoveTo).txtPos_Dist, CType(f, frmMoveTo).mnuChoices)),
                     Sub(f) Return)
        Dim term As userctlTerminal = Run(Function() CTLt(1))
        DialogByUser(Sub() GetType(userctlTerminal).GetMethod("btnF_MouseUp", NP).Invoke(term, {term.btnF1, New MouseEventArgs(MouseButtons.Right, 1, 0, 0, 0)}),
                     Sub(f) opened.Add(RightClickOpens(CType(f, frmFuncKeys).txtF1Contents, CType(f, frmFuncKeys).mnuContents)),
                     Sub(f) Return)
        Assert.Equal({True, True}, opened)
    End Sub

    <Fact>
    Public Sub AVariablePickedOrTypedInTheMenuListFillsTheBoxOnEnter()
        NewProgram()
        Dim picked As String = Nothing, first As String = Nothing, box As String = Nothing
        DialogByUser(Sub() Frm.btnMovToPos.PerformClick(),
                     Sub(f)
                         Dim dlg = CType(f, frmMoveTo), variable = dlg.VariableToolStripMenuItem, list = dlg.tscboVariable.ComboBox
                         Dim p As Point = Run(Function() dlg.txtPos_Dist.PointToScreen(New Point(5, 5)))
                         picked = list.Items(2).ToString
                         ' Right-click the box, point at Variable, then (1) click the list's arrow and its
                         ' third item, then Enter; (2) click into the list's text, select it, type qa, then Enter.
                         For Each typed As Boolean In {False, True}
                             XInput(p, 3, False)
                             Until(Function() dlg.mnuChoices.Visible)
                             Dim m = dlg.mnuChoices.Bounds, v = variable.Bounds, h As New Point(m.X + v.X + 10, m.Y + v.Y + v.Height \ 2)
                             Until(Function() WindowAt(h) = dlg.mnuChoices.Handle)
                             XInput(h, 0, False)
                             Until(Function() variable.DropDown.Visible)
                             If typed Then
                                 Dim r = ShownList(variable.DropDown, list), t As New Point(r.X + 10, r.Y + r.Height \ 2)
                                 XInput(t, 1, False)
                                 Until(Function() Not list.Focused)
                                 XInput(t, 0, False, XK_Home)
                                 XInput(t, 0, True, XK_End)
                                 XInput(t, 0, False, AscW("q"c), AscW("a"c))
                                 Until(Function() list.Text = "qa")
                                 XInput(t, 0, False, XK_Return)
                             Else
                                 PickTheThirdAndEnter(variable.DropDown, list)
                             End If
                             If Not Until(Function() Not dlg.mnuChoices.Visible) Then XInput(p, 0, False, XK_Escape)
                             ' Enter's press closes the menus; its release, which fills the box, comes after.
                             Until(Function() dlg.txtPos_Dist.Text = If(typed, "qa", picked))
                             If Not typed Then first = Run(Function() dlg.txtPos_Dist.Text)
                         Next
                     End Sub,
                     Sub(f) box = CType(f, frmMoveTo).txtPos_Dist.Text)
        Assert.Equal({picked, "qa"}, {first, box})
    End Sub

    <Fact>
    Public Sub AnIsChoicePickedOrTypedInItsMenuFillsTheBoxOnEnter()
        NewProgram()
        Dim picked As String = Nothing, box As String = Nothing
        DialogByUser(Sub() Frm.btnCallIf.PerformClick(),
                     Sub(f)
                         Dim dlg = CType(f, frmCallSubIf), list = dlg.tscboIsChoices.ComboBox
                         Dim p As Point = Run(Function() dlg.txtIsChoice.PointToScreen(New Point(5, 5)))
                         picked = list.Items(2).ToString
                         ' Click the Is box, right-click it, click the list's arrow and its third item, then Enter.
                         XInput(p, 1, False)
                         Until(Function() dlg.txtIsChoice.Focused)
                         XInput(p, 3, False)
                         Until(Function() dlg.mnuIsChoices.Visible)
                         PickTheThirdAndEnter(dlg.mnuIsChoices, list)
                         Until(Function() Not dlg.mnuIsChoices.Visible)
                         ' Then right-click it again, click into the list's text, type = in place of it, then Enter.
                         XInput(p, 3, False)
                         Until(Function() dlg.mnuIsChoices.Visible)
                         Dim r = ShownList(dlg.mnuIsChoices, list)
                         XInput(New Point(r.X + 10, r.Y + r.Height \ 2), 1, False, XK_End, XK_BackSpace, AscW("="c))
                         XInput(p, 0, False, XK_Return)
                         If Not Until(Function() Not dlg.mnuIsChoices.Visible) Then XInput(p, 0, False, XK_Escape)
                         Until(Function() dlg.txtIsChoice.Text = picked & " = ")
                     End Sub,
                     Sub(f) box = CType(f, frmCallSubIf).txtIsChoice.Text)
        Assert.Equal(picked & " = ", box)
    End Sub

    ''' <summary>
    ''' Within a user's input: clicks the arrow of a list that stands in the menu, then, once the
    ''' dropped list is on the screen, its third item, then presses Enter.
    ''' </summary>
    Private Shared Sub PickTheThirdAndEnter(menu As ToolStripDropDown, list As ComboBox)
        Dim r = ShownList(menu, list)
        Dim item As New Point(r.X + 10, r.Bottom + list.ItemHeight * 5 \ 2), under = WindowAt(item)
        XInput(New Point(r.Right - 8, r.Y + r.Height \ 2), 1, False)
        Until(Function() list.DroppedDown AndAlso WindowAt(item) <> under)
        XInput(item, 1, False)
        Until(Function() Not list.DroppedDown)
        XInput(item, 0, False, XK_Return)
    End Sub

    ''' <summary>
    ''' Within a user's input: where a list that stands in the menu is on the screen, once it is
    ''' there (its window at its arrow), as a user sees it before a click.
    ''' </summary>
    Private Shared Function ShownList(menu As ToolStripDropDown, list As ComboBox) As Rectangle
        Dim m = menu.Bounds, c = list.Bounds, r As New Rectangle(m.X + c.X, m.Y + c.Y, c.Width, c.Height)
        Until(Function() WindowAt(New Point(r.Right - 8, r.Y + r.Height \ 2)) = list.Handle)
        Return r
    End Function
End Class
