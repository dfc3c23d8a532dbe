' Manages the editor's document tabs and a small interpreter for the loaded program. Opening,
' saving and Save As all end in PutDocInCurDocTab, which resets the active tab's per-document
' state and reloads the file through LoadProgram. Printing renders the selected document tab page
' by page, carrying the next start character in iFirstCharOnPage from BeginPrint through each
' PrintPage. Evaluation works like this: rsltGetValue repeatedly calls rsltFdNxtNumVarSym to reach
' the next operand or operator, and folds each operand into a running total through lProcessSym.
' Line stepping, label selection and the GOSUB stack all work on the same CTLe(iActiveDoc) and
' Doc_Win(iActiveDoc) entries, so iActiveDoc must point at the intended document before any of
' them is called.
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Runtime.InteropServices
Partial Public Class frmCyriRioProgrammer
    Inherits System.Windows.Forms.Form

#Region "file handling and tab handling"
    ''' <summary>
    ''' Serves both the menu item and the toolbar button. Cancel returns before anything changes. A
    ''' file is loaded only if the chosen name exists on disk, and it replaces the active tab's
    ''' content rather than opening a new tab.
    ''' </summary>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click, tsbtnOpen.Click
        Dim drResult As System.Windows.Forms.DialogResult
        SetupDialog(ofdEditor, 2, 5)
        With ofdEditor
            .InitialDirectory = strStart_Dir
            .RestoreDirectory = False
        End With
        drResult = ofdEditor.ShowDialog
        If drResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        Else
            ' Lets the form repaint after the dialog closes, before the possibly slow load starts.
            Application.DoEvents()
        End If
        If ofdEditor.FileName.Length > 0 Then
            If My.Computer.FileSystem.FileExists(ofdEditor.FileName) Then
                PutDocInCurDocTab(ofdEditor.FileName)
                CTLe(iActiveDoc).rtbEditor.SelectionStart = 0
                CTLe(iActiveDoc).rtbEditor.SelectionLength = 0
                ' BP is cut back to a single element so that no entries from the previous document
                ' carry over to the new one.
                ReDim CTLe(iActiveDoc).BP(0)
                AddFile(iActiveDoc)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads strFile into the active tab and resets all state tied to the previous program: watch
    ''' list, label combo, ProgUV table and the bPgmming and bGlobal flags. The save and Save As
    ''' handlers also call it after writing, so a saved file is read back from disk.
    ''' </summary>
    Private Sub PutDocInCurDocTab(ByVal strFile As String)
        Dim fi As FileInfo
        With CTLe(iActiveDoc).rtbEditor
            ' This must run before Name is overwritten, because QuerySaveEdit is given the old
            ' name and would otherwise offer to save under the new file's name.
            If Doc_Win(iActiveDoc).Changed Then
                QuerySaveEdit(iActiveDoc, Doc_Win(iActiveDoc).Name)
            End If
            Doc_Win(iActiveDoc).Name = strFile
            fi = My.Computer.FileSystem.GetFileInfo(Doc_Win(iActiveDoc).Name)
            TBP(Doc_Win(iActiveDoc).Tab).Text = fi.Name
            TBP(Doc_Win(iActiveDoc).Tab).ToolTipText = Doc_Win(iActiveDoc).Name
            ' TBP tab numbers start at 1, while SelectedIndex starts at 0; tab 3, for example,
            ' selects index 2.
            tbEditor_Terminal.SelectedIndex = Doc_Win(iActiveDoc).Tab - 1
            With Doc_Win(iActiveDoc)
                .WatchCt = 0
                ReDim .WatchList(0)
            End With
            ' The editor is emptied first so that LoadProgram does not add to the old text.
            .Text = ""
            ' The combo is reset to its single placeholder entry. Index 0 is later treated as "no
            ' label selected" by SelectProgram and the combo's change handler.
            tscboSelectProgram.Items.Clear()
            tscboSelectProgram.Items.Add("no labels")
            tscboSelectProgram.SelectedIndex = 0
            Application.DoEvents()
            ReDim CTLe(iActiveDoc).ProgUV(0)
            CTLe(iActiveDoc).iProgUV_Ct = 0
            bPgmming(iActiveDoc) = False
            bGlobal(iActiveDoc) = False

            LoadProgram(iActiveDoc, strFile)
            .SelectionStart = .Text.Length
            ' Cleared after loading so that freshly read text does not count as an unsaved edit.
            .Modified = False
        End With
    End Sub
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        frmAbout.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' A name with an extension is saved in place, after a backup if the file already exists. A
    ''' name without one, for example "Prog1", goes through the drGet_File dialog and is saved only
    ''' if it returns Yes. Both paths write plain text, not RTF.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click, tsbtnSave.Click
        Dim fi As FileInfo
        Dim strExt As String
        fi = My.Computer.FileSystem.GetFileInfo(Doc_Win(iActiveDoc).Name)
        strExt = fi.Extension
        If strExt.Length > 0 Then
            If fi.Exists Then
                Backup_File(Doc_Win(iActiveDoc).Name)
            End If
            CTLe(iActiveDoc).rtbEditor.SaveFile(Doc_Win(iActiveDoc).Name, System.Windows.Forms.RichTextBoxStreamType.PlainText)
            CTLe(iActiveDoc).rtbEditor.Modified = False
            PutDocInCurDocTab(Doc_Win(iActiveDoc).Name)
        Else
            If drGet_File(1, 5, Doc_Win(iActiveDoc).Name) = Windows.Forms.DialogResult.Yes Then
                CTLe(iActiveDoc).rtbEditor.SaveFile(Doc_Win(iActiveDoc).Name, System.Windows.Forms.RichTextBoxStreamType.PlainText)
                CTLe(iActiveDoc).rtbEditor.Modified = False
                PutDocInCurDocTab(Doc_Win(iActiveDoc).Name)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Always asks for a name. On Yes it writes plain text and reloads the tab through
    ''' PutDocInCurDocTab.
    ''' </summary>
    Private Sub mnuSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSaveAs.Click
        Dim drResult As System.Windows.Forms.DialogResult
        Dim fi As FileInfo
        drResult = drGet_File(1, 5, Doc_Win(iActiveDoc).Name)
        If drResult = Windows.Forms.DialogResult.Yes Then
            fi = My.Computer.FileSystem.GetFileInfo(Doc_Win(iActiveDoc).Name)
            CTLe(iActiveDoc).rtbEditor.SaveFile(Doc_Win(iActiveDoc).Name, System.Windows.Forms.RichTextBoxStreamType.PlainText)
            CTLe(iActiveDoc).rtbEditor.Modified = False
            TBP(Doc_Win(iActiveDoc).Tab).Text = fi.Name
            PutDocInCurDocTab(Doc_Win(iActiveDoc).Name)
        End If
    End Sub

    ''' <summary>
    ''' Page ranges and the current page are never offered. Selection printing is allowed only when
    ''' the selected tab is not a document tab. Print() raises BeginPrint, then PrintPage once per
    ''' page, then EndPrint.
    ''' </summary>
    Private Sub mnuPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrint.Click, tsbtnPrint.Click
        'open print dialog
        Dim drResult As System.Windows.Forms.DialogResult
        With PrintDialog1
            ' TabType is indexed from 1, so the zero-based SelectedIndex is shifted up by one.
            If TabType(tbEditor_Terminal.SelectedIndex + 1).Type = TabID.eDocument Then
                .AllowSelection = False
                .AllowCurrentPage = False
                .AllowSomePages = False
            Else
                .AllowSelection = True
                .AllowCurrentPage = False
                .AllowSomePages = False
            End If
            drResult = .ShowDialog
            If drResult = Windows.Forms.DialogResult.OK Then
                PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
                PrintDocument1.Print()
            End If
        End With
    End Sub

    Private Sub PrintDocument1_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        ' Resetting here makes each print job start at the first character, not where the last job
        ' stopped.
        iFirstCharOnPage = 0
    End Sub

    'Print Document Text
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        ' For a document tab, FormatRange lays out text from iFirstCharOnPage to the end, and its
        ' return value becomes the start of the next page. For example, with 5000 characters and a
        ' first page that ends at 1800, another page is requested. For other tab types nothing is
        ' drawn and no further page is requested.
        Dim rtb As RichTextBoxEx
        If TabType(tbEditor_Terminal.SelectedIndex + 1).Type = TabID.eDocument Then
            rtb = CTLe(TabType(tbEditor_Terminal.SelectedIndex + 1).TypePtr).rtbEditor
            iFirstCharOnPage = rtb.FormatRange(False, e, _
                iFirstCharOnPage, rtb.TextLength)
            If iFirstCharOnPage < rtb.TextLength Then _
                e.HasMorePages = True Else e.HasMorePages = False
            rtb = Nothing
        End If
    End Sub

    Private Sub PrintDocument1_EndPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.EndPrint
        ' Runs once per job, after the last PrintPage, on the editor of iActiveDoc.
        CTLe(iActiveDoc).rtbEditor.FormatRangeDone()
    End Sub

#End Region

#Region "Editor window events which fire in other areas of program"
    ''' <summary>
    ''' Returns the text of line iLine by selecting from the start of editor line iLine - 1 up to
    ''' iNextLineStart(iLine). For example, iLine 3 starts at GetFirstCharIndexFromLine(2). The
    ''' selection is collapsed afterwards, which leaves the caret at the start of that line; iLine 0
    ''' or below starts at character 0.
    ''' </summary>
    Private Function strGetHighlightedline(ByVal iLine As Integer) As String
        Dim strVal As String = ""
        With CTLe(iActiveDoc)
            If iLine > 0 Then
                .rtbEditor.SelectionStart = .rtbEditor.GetFirstCharIndexFromLine(iLine - 1)
            Else
                .rtbEditor.SelectionStart = 0
            End If
            .rtbEditor.SelectionLength = .iNextLineStart(iLine) - .rtbEditor.SelectionStart
            strVal = .rtbEditor.SelectedText
            .rtbEditor.SelectionLength = 0
        End With
        Return strVal
    End Function

    ''' <summary>
    ''' Advances execution by one line: it unhighlights the old line, highlights the new one and
    ''' scrolls only if that line is off screen. Past the last line it ends stepping and running,
    ''' resets the line to 0 and re-enables Run.
    ''' </summary>
    Private Sub HighlightNextLine()
        Dim iValue As Integer
        Dim TopLn As Integer
        Dim p As Point
        With CTLe(iActiveDoc)
            'unhighlight current line
            If .iHighlightedLine > 0 Then .Highlight_Line(.iHighlightedLine, False)
            .iPgmCurLine += 1
            'NOTE: currently starts at line zero
            If .iPgmCurLine <= UBound(CTLe(iActiveDoc).rtbEditor.Lines) Then
                'highlight current line
                .Highlight_Line(.iPgmCurLine, True)
                p.X = 0
                p.Y = 0
                ' Finds the first visible line from the character at the top-left corner, and the
                ' last visible line from a point just above the bottom edge.
                TopLn = .rtbEditor.GetLineFromCharIndex(.rtbEditor.GetCharIndexFromPosition(p))
                p.Y = .rtbEditor.Height - 15
                iValue = .rtbEditor.GetLineFromCharIndex(.rtbEditor.GetCharIndexFromPosition(p))
                ' Scrolls only when the current line is above the first visible line or below the
                ' last visible line, so stepping within the view does not make the view jump.
                If TopLn > (.iPgmCurLine - 1) Or .iPgmCurLine > iValue Then _
                    .rtbEditor.ScrollToCaret()
                .DisplayCurLineCol()
            Else
                If .iHighlightedLine > 0 Then .Highlight_Line(.iHighlightedLine, False)
                .bPgmStepping = False
                .bPgmRunning = False
                .iPgmCurLine = 0
                tsbtnRun.Enabled = True
            End If
        End With
    End Sub
#End Region


#Region "Result Window mouse events"
    ''' <summary>
    ''' Adds a terminal tab whose ANSI_Win entry is initialised from entry 0 and named by count; the
    ''' third terminal, for example, is named "Terminal3".
    ''' </summary>
    Private Sub mnuNewTerminalTab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNewTerminalTab.Click
        iComm_Ct += 1
        ReDim Preserve ANSI_Win(iComm_Ct)
        ANSI_Win(iComm_Ct) = ANSI_Win(0)
        ANSI_Win(iComm_Ct).Window.Name = "Terminal" & Format(iComm_Ct)
        AddNewTermTab(iComm_Ct, ANSI_Win(iComm_Ct).Window.Name)
    End Sub
#End Region
#Region "Result Window "
    ''' <summary>
    ''' The position and velocity fields are shown for every selection, while the graph panel
    ''' appears only for an index above 0. Visibility changes only once bLoaded is set, but
    ''' Init_Result_Window runs on every change.
    ''' </summary>
    Private Sub cboGraphType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboGraphType.SelectedIndexChanged
        If bLoaded Then
            If cboGraphType.SelectedIndex > 0 Then
                lblPosition.Visible = True
                lblVelocity.Visible = True
                txtPosition.Visible = True
                txtVelocity.Visible = True
                pnlGraph.Visible = True
            Else
                lblPosition.Visible = True
                lblVelocity.Visible = True
                txtPosition.Visible = True
                txtVelocity.Visible = True
                pnlGraph.Visible = False
            End If
        End If
        Init_Result_Window(tsbtnSimulator.Checked)
    End Sub

#End Region
#Region "Toolstrip Events"
    Private Sub SelectProgram()
        With CTLe(iActiveDoc)
            If Not .iHighlightedLine = 0 Then .Highlight_Line(.iHighlightedLine, False)
            If tscboSelectProgram.SelectedIndex > 0 Then
                .iPgmCurLine = CInt(.ProgUV(tscboSelectProgram.SelectedIndex).UV_Value)
            Else
                .iPgmCurLine = 1
            End If
            .Highlight_Line(.iPgmCurLine, True)
            .rtbEditor.ScrollToCaret()
        End With
    End Sub
    Private Sub tscboSelectProgram_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tscboSelectProgram.SelectedIndexChanged
        ' bLoadingPgmLbl suppresses this handler while the combo is being filled, so loading
        ' labels does not move the highlight.
        If Not bLoadingPgmLbl Then
            If tscboSelectProgram.SelectedIndex > 0 Then
                SelectProgram()
                cboGraphType.Enabled = True
                lvWatchList.Enabled = True
            Else
                With CTLe(iActiveDoc)
                    If Not .iHighlightedLine = 0 Then .Highlight_Line(.iHighlightedLine, False)
                End With
            End If
        End If
    End Sub

#End Region
#Region "Program handling and execution structures"
    ''' <summary>
    ''' Scans from iPtr and skips every field that is not a number, label, symbol or DVF. It returns
    ''' the first match with NewPtr just past it. If no match appears before the end, Fault stays
    ''' True, Field holds the last field skipped, and NewPtr lies beyond strCmd.Length, which also
    ''' ends the caller's loop.
    ''' </summary>
    Private Function rsltFdNxtNumVarSym(ByVal strCmd As String, ByVal iPtr As Integer) As RESULT
        Dim bFirstChrIsPlusMinus As Boolean = False
        Dim FT As FIELD
        Dim rslt As RESULT
        rslt.Fault = True
        Do
            FT = ftFindNextField(strCmd, iPtr)
            If FT.Type = FIELD_TYPES.FT_NUMBER Or FT.Type = FIELD_TYPES.FT_LABEL Or FT.Type = FIELD_TYPES.FT_SYMBOL Then
                rslt.Field = FT
                rslt.Fault = False
                rslt.NewPtr = iPtr + FT.Len
                Exit Do
            ElseIf FT.Type = FIELD_TYPES.FT_DVF Then
                rslt.Field = FT
                rslt.Fault = False
                rslt.NewPtr = iPtr + FT.Len
                Exit Do
            Else
                rslt.Field = FT
                rslt.NewPtr = iPtr + FT.Len
                iPtr += FT.Len
            End If
        Loop Until iPtr > strCmd.Length
        Return rslt
    End Function

    ''' <summary>
    ''' Combines the running value with the next operand; an unknown or empty Sym leaves lValue
    ''' unchanged. "^" is XOR, not a power, and "!" clears bits, so 13 ! 4 gives 9. Comparisons give
    ''' -1 for true and 0 for false. "/" divides as Double and rounds back to Long to the nearest
    ''' even number, so 7/2 gives 4 and 5/2 gives 2. A zero divisor, or an overflowing product,
    ''' throws OverflowException.
    ''' </summary>
    Private Function lProcessSym(ByVal lValue As Long, ByVal lTmpVal As Long, ByVal Sym As String) As Long
        Select Case Sym
            Case "+"
                lValue += lTmpVal
            Case "-"
                lValue -= lTmpVal
            Case "*"
                lValue *= lTmpVal
            Case "/"
                lValue /= lTmpVal
            Case "&"
                lValue = lValue And lTmpVal
            Case "|"
                lValue = lValue Or lTmpVal
            Case "^"
                lValue = lValue Xor lTmpVal
            Case "!"
                lValue = lValue And Not lTmpVal
            Case "<>"
                lValue = CLng(lValue <> lTmpVal)
            Case "="
                lValue = CLng(lValue = lTmpVal)
            Case "<="
                lValue = CLng(lValue <= lTmpVal)
            Case "<"
                lValue = CLng(lValue < lTmpVal)
            Case ">"
                lValue = CLng(lValue > lTmpVal)
            Case ">="
                lValue = CLng(lValue >= lTmpVal)
        End Select
        Return lValue
    End Function

    ''' <summary>
    ''' Evaluates an expression strictly left to right, with no operator precedence. The total
    ''' starts at 0 with a pending "+". Each operator is stored and applied to the next operand,
    ''' after which the pending symbol becomes empty. For example, "= 3 + 4 * 2" gives 0+3=3, then
    ''' 7, then 14. Two operands with no operator between them, as in "3 4", give 3, because the
    ''' second meets an empty symbol.
    ''' </summary>
    Private Function rsltGetValue(ByVal strCmd As String, ByVal iPtr As Integer) As GETVAL
        Dim iFault As Integer = 0
        Dim lNumVar As Long
        Dim lValue As Long = 0
        Dim lTmpVal As Long = 0
        Dim Rslt As RESULT
        Dim strNumber As String
        Dim RV As GETVAL
        Dim iTemp As Integer
        Dim fld As FIELD
        Dim iTestValue As Integer = 0
        Dim strLabel As String = ""
        Dim strCurVal As String = ""
        Dim strSym As String = "+"
        Dim bRightSide As Boolean = False
        Dim strResult As String = ""
        Dim FL As FNDLBL
        Dim strV As String
        With CTLe(iActiveDoc)
            Rslt.NewPtr = strCmd.Length
            Do Until iPtr > strCmd.Length
                Rslt = rsltFdNxtNumVarSym(strCmd, iPtr)
                If Not Rslt.Fault Then
                    fld = Rslt.Field
                    Select Case fld.Type
                        Case FIELD_TYPES.FT_SYMBOL
                            ' The first "=" seen before any operand only marks the start of the
                            ' right side and keeps the pending "+". Once bRightSide is set, "="
                            ' becomes a comparison operator.
                            If fld.Field = "=" Then
                                If bRightSide Then
                                    strSym = fld.Field   'current sym
                                Else
                                    bRightSide = True
                                End If
                            Else
                                strSym = fld.Field   'current sym
                                bRightSide = True
                            End If
                        Case FIELD_TYPES.FT_LABEL
                            strLabel = fld.Field
                            bRightSide = True
                            If strLabel.Length > 0 Then
                                FL = wFindLabel(strLabel, True, DummyUV, Doc_Win(iActiveDoc).Device)
                                ' A label not found in any table (Table 0) is ignored, but it
                                ' still sets bRightSide.
                                If FL.Table > 0 Then
                                    Select Case FL.Table
                                        Case 1, 2  'Global Variable, Local Variable
                                            If FL.Table = 1 Then
                                                strCurVal = .GlobalUV(FL.TblLoc).UV_Value
                                                ' An empty stored value counts as 0. A non-numeric
                                                ' stored value makes CLng throw.
                                                If strCurVal = "" Then
                                                    lNumVar = 0
                                                Else
                                                    lNumVar = CLng(strCurVal)
                                                End If
                                            Else
                                                strCurVal = .LocalUV(FL.TblLoc).UV_Value
                                                If strCurVal = "" Then
                                                    lNumVar = 0
                                                Else
                                                    lNumVar = CLng(strCurVal)
                                                End If
                                            End If
                                            lValue = lProcessSym(lValue, lNumVar, strSym)
                                            strSym = ""
                                            lNumVar = 0
                                        Case 4  'Only DVars go to this table
                                            ' A DVF entry marked "i" records fault 123 and leaves
                                            ' the total unchanged. Scanning continues, so a later
                                            ' fault code overwrites this one.
                                            If CTLe(iActiveDoc).DVFs(FL.TblLoc).IVF = "i" Then
                                                iFault = 123
                                            Else
                                                lNumVar = CLng(Val(.DVFs(FL.TblLoc).VAL))
                                                lValue = lProcessSym(lValue, lNumVar, strSym)
                                                strSym = ""
                                                lNumVar = 0
                                            End If
                                        Case 3 'the Program Labels are the only Variables stored in ProgUV
                                            ' A program label replaces the whole total with its
                                            ' line value rather than combining with it, and the
                                            ' pending symbol stays in place.
                                            lValue = CLng(.ProgUV(FL.TblLoc).UV_Value)
                                        Case Else
                                            iFault = 1234
                                    End Select
                                End If
                            End If
                        Case FIELD_TYPES.FT_NUMBER
                            strNumber = fld.Field
                            bRightSide = True
                            If strNumber.Length > 0 Then
                                lNumVar = CLng(strNumber)
                                lValue = lProcessSym(lValue, lNumVar, strSym)
                                strSym = ""
                                lNumVar = 0
                            End If
                        Case FIELD_TYPES.FT_NONE, FIELD_TYPES.FT_KEYWORD, FIELD_TYPES.FT_DVF, FIELD_TYPES.FT_COMMENT
                            ' Ends evaluation at a DVF field. Rslt.NewPtr is already past that
                            ' field, so the caller resumes after it.
                            Exit Do
                    End Select
                End If
                iPtr = Rslt.NewPtr
            Loop
        End With
        rsltGetValue.Fault = iFault
        ' If the loop never ran because iPtr started past the end, this returns strCmd.Length set
        ' above.
        rsltGetValue.NewPtr = Rslt.NewPtr
        rsltGetValue.Value = lValue
        rsltGetValue.RightSide = bRightSide
    End Function


    ' GOSUB
    Friend Function iPushPopStack(ByVal bPush As Boolean, Optional ByVal bClear As Boolean = False, Optional ByVal bErrPush As Boolean = False) As Integer
        Dim iValue As Integer = 0
        Dim strMsg As String = ""
        With CTLe(iActiveDoc)
            If bClear Then
                .iStackPtr = 0
                ReDim .iStack(.iStackMax)
                ReDim .Hold(.iStackMax)
            Else
                If bPush Then
                    ' With iStackMax 8, pushes succeed while the pointer is 0 to 7. The ninth push
                    ' returns &HFFFF and stores nothing. bErrPush skips this check.
                    If .iStackPtr > .iStackMax - 1 And Not bErrPush Then
                        Set_USER_Error("STACK_FULL", "Tried to OverFlow Program STACK", "")
                        iValue = &HFFFF
                    Else
                        .iStack(.iStackPtr) = .iPgmCurLine
                        .iStackPtr += 1
                    End If
                Else
                    If .iStackPtr > 0 Then
                        .iStackPtr -= 1
                        iValue = .iStack(.iStackPtr)
                    Else
                        iValue = 0
                    End If
                End If
            End If
            ' The viewer is redrawn after every push, pop or clear while bStackViewer is set.
            If bStackViewer Then Refresh_StackViewer()
        End With
        Return iValue
    End Function


    ''' <summary>
    ''' Lists stack slots 0 through iStackPtr inclusive, so the next free slot is shown too and
    ''' marked with image 0. Each row has a blank first column, the stored line and the slot index,
    ''' plus the Hold text when bFactory is set. It relies on iStack having at least iStackPtr + 1
    ''' elements.
    ''' </summary>
    Friend Sub Refresh_StackViewer()
        With frmStackViewer.lvStackViewer
            .Items.Clear()
            Dim li As ListViewItem
            Dim I As Integer
            For I = 0 To CTLe(iActiveDoc).iStackPtr
                li = New ListViewItem("")
                li.SubItems.Add(CStr(CTLe(iActiveDoc).iStack(I)))
                li.SubItems.Add(I.ToString)
                If bFactory Then
                    li.SubItems.Add(CTLe(iActiveDoc).Hold(I))
                End If
                .Items.Add(li)
            Next
            .Items(CTLe(iActiveDoc).iStackPtr).ImageIndex = 0
            .Refresh()
        End With
    End Sub
#End Region

End Class
