''' <summary>
''' The editor's RichTextBox, with bold and italic setters for the selection and page-by-page
''' printing. A format set on the selection is also kept for the text inserted next through
''' SelectedText, as MakeLoad_Cmd expects when it sets a field's colours and then inserts it:
''' Mono's RichTextBox ignores a format set on an empty selection.
''' </summary>
Public Class RichTextBoxEx
    Inherits RichTextBox

    Private clrNextFore As Color?
    Private clrNextBack As Color?
    Private bNextBold As Boolean?
    Private bNextItalic As Boolean?
    ' Mono's RichTextBox may put text inserted after a one-character run into an earlier run
    ' (Mr 5 then a line break colours the 5 as Mr), so the runs inserted since the last line
    ' break are kept with their formats and given them again after each insertion.
    Private Structure Run
        Dim Start, Length As Integer
        Dim Fore, Back As Color?
        Dim Font As Font
    End Structure
    Private ReadOnly lstRuns As New List(Of Run)
    Private Const BF As Reflection.BindingFlags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
    ' Mono's text document (Nothing on .NET Framework), whose members printing and Undo use.
    Private Shared ReadOnly fiDocument As Reflection.FieldInfo = GetType(TextBoxBase).GetField("document", BF)
    Private iRunsEnd, iRunsAfter As Integer

    Public Shadows Property SelectionColor As Color
        Get
            Return MyBase.SelectionColor
        End Get
        Set(ByVal value As Color)
            clrNextFore = value
            If SelectionLength > 0 Then FormatSelection(value, Nothing, False)
        End Set
    End Property

    Public Shadows Property SelectionBackColor As Color
        Get
            Return MyBase.SelectionBackColor
        End Get
        Set(ByVal value As Color)
            clrNextBack = value
            If SelectionLength > 0 Then FormatSelection(Nothing, value, False)
        End Set
    End Property

    ''' <summary>
    ''' Formats the selected text at once. Mono gives a format that reaches over a closing line
    ''' break to the next line's first character as well, so that break is left out.
    ''' </summary>
    Private Sub FormatSelection(ByVal clrFore As Color?, ByVal clrBack As Color?, ByVal bFont As Boolean)
        ' The length comes from the text, as Mono counts a selected line break twice.
        Dim iStart As Integer = SelectionStart, iLength As Integer = MyBase.SelectedText.Length
        If MyBase.SelectedText.EndsWith(vbLf) Then [Select](iStart, iLength - 1)
        If clrFore.HasValue Then MyBase.SelectionColor = clrFore.Value
        If clrBack.HasValue Then CommPort.SerComm.PaintBackColor(Me, clrBack.Value)
        If bFont Then ApplyFontStyle()
        [Select](iStart, iLength)
        lstRuns.Clear()
    End Sub

    Public Sub SetSelectionBold(ByVal bBold As Boolean)
        bNextBold = bBold
        If SelectionLength > 0 Then FormatSelection(Nothing, Nothing, True)
    End Sub

    Public Sub SetSelectionItalic(ByVal bItalic As Boolean)
        bNextItalic = bItalic
        If SelectionLength > 0 Then FormatSelection(Nothing, Nothing, True)
    End Sub

    ''' <summary>
    ''' Inserts the text in place of the selection and gives it the format set last.
    ''' </summary>
    Public Shadows Property SelectedText As String
        Get
            Return MyBase.SelectedText
        End Get
        Set(ByVal value As String)
            ' Windows' box starts a new line at a lone CR and Mono's does not, so a lone CR is given as a line break.
            value = System.Text.RegularExpressions.Regex.Replace(value, "\r(?!\n)", vbLf)
            Dim iStart As Integer = SelectionStart
            ' The runs of this line hold while the text has changed only through this setter.
            If SelectionLength > 0 Or iStart <> iRunsEnd Or TextLength <> iRunsEnd + iRunsAfter Then lstRuns.Clear()
            ' The box may store a line break shorter than given, so the length comes from the text.
            Dim iLength As Integer = TextLength - SelectionLength
            MyBase.SelectedText = value
            iLength = TextLength - iLength
            ' Mono may count a selected line break twice, so a deletion is told by the empty value.
            If iLength <= 0 Or value.Length = 0 Then Exit Property
            iRunsEnd = iStart + iLength
            iRunsAfter = TextLength - iRunsEnd
            ' A line break is left as it is: Mono would give its format to the next line's first character.
            If value.EndsWith(vbLf) Then iLength -= 1
            If iLength > 0 Then
                [Select](iStart, iLength)
                lstRuns.Add(New Run With {.Start = iStart, .Length = iLength, .Fore = clrNextFore, .Back = clrNextBack, .Font = ApplyFontStyle()})
            End If
            ApplyRuns(lstRuns)
            If value.Contains(vbLf) Then lstRuns.Clear()
            [Select](iRunsEnd, 0)
        End Set
    End Property

    Private Sub ApplyRuns(ByVal runs As List(Of Run))
        For Each r As Run In runs
            [Select](r.Start, r.Length)
            If r.Fore.HasValue Then MyBase.SelectionColor = r.Fore.Value
            If r.Back.HasValue Then CommPort.SerComm.PaintBackColor(Me, r.Back.Value)
            MyBase.SelectionFont = r.Font
        Next
    End Sub

    Private Function ApplyFontStyle() As Font
        Dim fntSel As Font = If(MyBase.SelectionFont, Font)
        Dim fsStyle As FontStyle = fntSel.Style
        If bNextBold.HasValue Then fsStyle = If(bNextBold.Value, fsStyle Or FontStyle.Bold, fsStyle And Not FontStyle.Bold)
        If bNextItalic.HasValue Then fsStyle = If(bNextItalic.Value, fsStyle Or FontStyle.Italic, fsStyle And Not FontStyle.Italic)
        ' Mono answers the style of the selection's first character, so the style is set every time.
        ApplyFontStyle = New Font(fntSel, fsStyle)
        MyBase.SelectionFont = ApplyFontStyle
    End Function

    ''' <summary>
    ''' Draws the text from charFrom on one page, line by line inside the page's margins, and
    ''' returns the index of the first character that did not fit (charTo once all is printed).
    ''' With measureOnly nothing is drawn.
    ''' </summary>
    Public Function FormatRange(ByVal measureOnly As Boolean, ByVal e As Printing.PrintPageEventArgs,
                                ByVal charFrom As Integer, ByVal charTo As Integer) As Integer
        Dim rcArea As Rectangle = e.MarginBounds
        Dim sngTop As Single = rcArea.Top
        ' Mono's printing takes a unit for a point, not for the hundredth of an inch that the
        ' bounds are given in, so the page is scaled; fiDocument is found only under Mono.
        If fiDocument IsNot Nothing Then e.Graphics.Transform = New Drawing2D.Matrix(0.72F, 0, 0, 0.72F, 0, 0)
        Dim iPos As Integer = charFrom
        Dim strText As String = Text
        Do While iPos < charTo
            Dim iEnd As Integer = strText.IndexOf(vbLf, iPos, charTo - iPos)
            If iEnd < 0 Then iEnd = charTo Else iEnd += 1
            Dim strLine As String = strText.Substring(iPos, iEnd - iPos).TrimEnd(ChrW(10), ChrW(13))
            Dim sngHeight As Single = Math.Max(e.Graphics.MeasureString(strLine, Font, rcArea.Width).Height, Font.GetHeight(e.Graphics))
            ' A line taller than a whole page is still printed, so every page moves on.
            If sngTop + sngHeight > rcArea.Bottom And iPos > charFrom Then Exit Do
            If Not measureOnly Then
                e.Graphics.DrawString(strLine, Font, Brushes.Black, rcArea.Left, sngTop)
            End If
            sngTop += sngHeight
            iPos = iEnd
        Loop
        Return iPos
    End Function

    ''' <summary>
    ''' FormatRange keeps no state between pages, so there is nothing to release.
    ''' </summary>
    Public Sub FormatRangeDone()
    End Sub

    ' Mono's UndoManager puts a cut run back short, and undoing an inserted string takes one
    ' character too many and goes on through every insertion before it, leaving a document that
    ' cannot be drawn. So under Mono Undo (and Redo, which Mono fills only from its own Undo) puts
    ' back the lines that differ from a copy of the text and its runs: the copy taken before the
    ' first change of each message (a key, a menu click) stands for that change.
    Private Structure Copy
        Dim Text As String
        Dim Runs As List(Of Run)
    End Structure
    Private ReadOnly stkUndo As New Stack(Of Copy), stkRedo As New Stack(Of Copy)
    ' The text as it stands between messages; its Runs are Nothing while a message changes it.
    Private cpyNow As Copy
    Private bUndoing As Boolean
    ' Mono's document members that TakeCopy reads, looked up once.
    Private Shared ReadOnly miGetLine As Reflection.MethodInfo = fiDocument?.FieldType.GetMethod("GetLine", BF)
    Private Shared ReadOnly piLines As Reflection.PropertyInfo = fiDocument?.FieldType.GetProperty("Lines", BF)
    Private Shared ReadOnly fiTags As Reflection.FieldInfo = miGetLine?.ReturnType.GetField("tags", BF)
    Private Shared ReadOnly piStart As Reflection.PropertyInfo = fiTags?.FieldType.GetProperty("Start", BF)
    Private Shared ReadOnly piLength As Reflection.PropertyInfo = fiTags?.FieldType.GetProperty("Length", BF)
    Private Shared ReadOnly piColor As Reflection.PropertyInfo = fiTags?.FieldType.GetProperty("Color", BF)
    Private Shared ReadOnly piBackColor As Reflection.PropertyInfo = fiTags?.FieldType.GetProperty("BackColor", BF)
    Private Shared ReadOnly piFont As Reflection.PropertyInfo = fiTags?.FieldType.GetProperty("Font", BF)
    Private Shared ReadOnly piNext As Reflection.PropertyInfo = fiTags?.FieldType.GetProperty("Next", BF)

    Protected Overrides Sub OnHandleCreated(ByVal e As EventArgs)
        MyBase.OnHandleCreated(e)
        If fiDocument IsNot Nothing Then TakeCopy()
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If cpyNow.Runs IsNot Nothing And Not bUndoing Then
            stkUndo.Push(cpyNow)
            stkRedo.Clear()
            cpyNow.Runs = Nothing
            BeginInvoke(New MethodInvoker(AddressOf TakeCopy))
        End If
        MyBase.OnTextChanged(e)
    End Sub

    ''' <summary>
    ''' Keeps the text and its runs as Mono's document holds them: a run to each tag of a line,
    ''' whose Start counts from 1.
    ''' </summary>
    Private Sub TakeCopy()
        Dim doc As Object = fiDocument.GetValue(Me)
        cpyNow = New Copy With {.Text = Text, .Runs = New List(Of Run)}
        For iLine As Integer = 1 To CInt(piLines.GetValue(doc))
            Dim iLineStart As Integer = GetFirstCharIndexFromLine(iLine - 1)
            Dim tag As Object = fiTags.GetValue(miGetLine.Invoke(doc, {iLine}))
            Do While tag IsNot Nothing
                Dim clrBack As Color = CType(piBackColor.GetValue(tag), Color)
                cpyNow.Runs.Add(New Run With {.Start = iLineStart + CInt(piStart.GetValue(tag)) - 1, .Length = CInt(piLength.GetValue(tag)),
                                              .Fore = CType(piColor.GetValue(tag), Color), .Back = If(clrBack.IsEmpty, New Color?, clrBack),
                                              .Font = CType(piFont.GetValue(tag), Font)})
                tag = piNext.GetValue(tag)
            Loop
        Next
    End Sub

    Public Shadows ReadOnly Property CanUndo As Boolean
        Get
            Return If(fiDocument Is Nothing, MyBase.CanUndo, stkUndo.Count > 0)
        End Get
    End Property

    Public Shadows ReadOnly Property CanRedo As Boolean
        Get
            Return If(fiDocument Is Nothing, MyBase.CanRedo, stkRedo.Count > 0)
        End Get
    End Property

    Public Shadows Sub Undo()
        If fiDocument Is Nothing Then MyBase.Undo() Else Restore(stkUndo, stkRedo)
    End Sub

    Public Shadows Sub Redo()
        If fiDocument Is Nothing Then MyBase.Redo() Else Restore(stkRedo, stkUndo)
    End Sub

    ''' <summary>Puts back the copy on top of stkFrom; the text as it stands goes onto stkTo.</summary>
    Private Sub Restore(ByVal stkFrom As Stack(Of Copy), ByVal stkTo As Stack(Of Copy))
        If stkFrom.Count > 0 Then
            If cpyNow.Runs Is Nothing Then TakeCopy()
            stkTo.Push(cpyNow)
            Dim cpy As Copy = stkFrom.Pop(), strNow As String = Text
            Dim iStart, iTail As Integer, iBoth As Integer = Math.Min(strNow.Length, cpy.Text.Length)
            Do While iStart < iBoth AndAlso strNow(iStart) = cpy.Text(iStart)
                iStart += 1
            Loop
            Do While iTail < iBoth - iStart AndAlso strNow(strNow.Length - 1 - iTail) = cpy.Text(cpy.Text.Length - 1 - iTail)
                iTail += 1
            Loop
            ' Whole lines, as a change may have coloured the rest of its line.
            If iStart > 0 Then iStart = cpy.Text.LastIndexOf(vbLf, iStart - 1) + 1
            Do While iTail > 0 AndAlso strNow(strNow.Length - iTail) <> vbLf
                iTail -= 1
            Loop
            bUndoing = True
            [Select](iStart, strNow.Length - iTail - iStart)
            MyBase.SelectedText = cpy.Text.Substring(iStart, cpy.Text.Length - iTail - iStart)
            bUndoing = False
            ApplyRuns(cpy.Runs.FindAll(Function(r) r.Start + r.Length > iStart And r.Start < cpy.Text.Length - iTail))
            lstRuns.Clear()
            cpyNow = cpy
            [Select](cpy.Text.Length - iTail, 0)
            ScrollToCaret()
        End If
    End Sub

    Public Shadows Sub ClearUndo()
        MyBase.ClearUndo()
        stkUndo.Clear()
        stkRedo.Clear()
    End Sub

    ''' <summary>
    ''' Finds str from start as RichTextBox.Find does, but a whole word is bounded by any
    ''' character that is not a letter or digit, as on Windows: Mono's Find takes only spaces as
    ''' its bounds, so it never finds Nq in "x=Nq+1".
    ''' </summary>
    Public Shadows Function Find(ByVal str As String, ByVal start As Integer, ByVal options As RichTextBoxFinds) As Integer
        Dim strText As String = Text
        Dim IsWordChar As Func(Of Integer, Boolean) = Function(i) i >= 0 AndAlso i < strText.Length AndAlso Char.IsLetterOrDigit(strText(i))
        Dim iPos As Integer = MyBase.Find(str, start, options And Not RichTextBoxFinds.WholeWord)
        Do While iPos >= 0 AndAlso (options And RichTextBoxFinds.WholeWord) <> 0 AndAlso (IsWordChar(iPos - 1) Or IsWordChar(iPos + str.Length))
            iPos = MyBase.Find(str, iPos + 1, options And Not RichTextBoxFinds.WholeWord)
        Loop
        Return iPos
    End Function

End Class
