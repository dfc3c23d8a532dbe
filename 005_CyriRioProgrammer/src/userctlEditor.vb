''' <summary>
''' Editor panel for one document, holding its breakpoints, variable tables, run flags and indent
''' tracking.
''' </summary>
Public Class userctlEditor
    Private bInsMode As Boolean = True
    Private iLine, iCol As Integer
    Private PT As Point
    Friend iDocNum As Integer                                   'Document Index
    Friend BP() As BREAKPOINT                                   'Breakpoint Status Flag
    Friend CP As Point                                          'New Cursor Line & Column
    Friend GlobalUV() As USER_VAR                               'All User Defined Variables
    Friend iGlobalUV_Ct As Integer                              'Global UV Count
    Friend LocalUV() As USER_VAR                                'Current Program User Defined Variables
    Friend iLocalUV_Ct As Integer                               'Local UV Count
    Friend ProgUV() As USER_VAR                                 'All Program User Defined Variables
    Friend iProgUV_Ct As Integer                                'Program UV Count
    Friend DOCView As EDITOR_WINDOW                             'Editor Display Parameters
    Friend DVFs() As MCode_VAR                                  'Device Valid Functions
    Friend ECs() As ErrCode                                     'Error Code Messages
    Friend TYPs() As String                                     'Command Types
    Friend Hold() As String                                     'Incoming characters
    Friend iStack() As Integer                                  'Return Stack
    Friend iStackPtr As Integer                                 'IStack Pointer
    Friend iStackMax As Integer = 16                            'Stack Limit
    Friend iHighlightedLine As Integer = 0                      'Currently Highlighted Line
    Friend bPgmRunning As Boolean = False
    Friend bPgmStepping As Boolean = False
    Friend bPgmPaused As Boolean = False
    Friend bPgmStopped As Boolean = True
    Friend bPgmHeld As Boolean = False
    Friend iPgmCurLine As Integer                               'Executing Program Current Line
    Friend iPgmBrLine As Integer                                'Executing Program Break Line
    Friend iPgmEndLine As Integer                               'Executing Program Last Line
    Friend iIndentLevel As Integer                              'Last Line Indent Level
    Friend bIndent As Boolean                                   'Last Command Indent Flag
    Friend ErLog() As ERROR_LOG                                 'Error Log
    Friend iErCt As Integer
    Friend strLBL As String = ""

    Friend Sub userctlEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set Document ID Number
        iDocNum = iDoc_Num
        ' iActiveDoc must be set before SetDeviceSettings, which reads Doc_Win(iActiveDoc) and
        ' fills DOCView. The font line below needs DOCView.
        iActiveDoc = iDocNum

        SetDeviceSettings()

        ' Configure Editor Based Upon Document Settings
        rtbEditor.Font = New Font(DOCView.Font.Font, DOCView.Font.Size, FontStyle.Regular)
        rtbEditor.SelectionStart = 0
        rtbEditor.SelectionLength = 0
        rtbEditor.Left = 0
        rtbEditor.Top = 0
        rtbEditor.Height = sbrEditor.Top - 2        'Allow Room for the Status Bar at Bottom
        rtbEditor.Width = Me.Width - 3

        DisplayCurLineCol()
    End Sub

    ''' <summary>
    ''' The editor fills the status strip's width and all the space above it.
    ''' </summary>
    Private Sub userctlEditor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        rtbEditor.Left = 0
        rtbEditor.Top = 0
        rtbEditor.Width = sbrEditor.Width
        rtbEditor.Height = sbrEditor.Top
    End Sub

    ''' <summary>
    ''' Adds " *" to the tab title while the text is modified and removes it otherwise. This is
    ''' skipped until bLoaded is set and while a program runs.
    ''' </summary>
    Private Sub rtbEditor_ModifiedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbEditor.ModifiedChanged

        'Only Run if Example Loaded
        If bLoaded And Not bPgmRunning Then
            Dim TB As TabPage = TBP(Doc_Win(iActiveDoc).Tab)
            Dim i As Integer

            If rtbEditor.Modified Then
                'Add Change Symbol To Document Title
                If Mid(TB.Text, Len(TB.Text) - 1, 2) <> " *" Then
                    TB.Text = TB.Text & " *"
                End If
                Doc_Win(iActiveDoc).Changed = True
            Else
                ' i is the title length before " *". For "Prog1 *" the star is at 7, so i = 5 and
                ' the title becomes "Prog1". With no star i = -2 and the title is left alone.
                i = InStr(1, TB.Text, "*") - 2
                'Remove Change Symbol from Document Title
                If i > 1 Then
                    TB.Text = Mid(TB.Text, 1, i)
                End If
                Doc_Win(iActiveDoc).Changed = False
            End If

            TB = Nothing
        End If
    End Sub

    ''' <summary>
    ''' While a program runs or steps, every key is swallowed. Otherwise any execution highlight is
    ''' cleared first. Highlight_Line moves the selection, so the caret position is saved and
    ''' restored around it; without a highlight the selection stays as it is, with its length.
    ''' </summary>
    Private Sub rtbEditor_KeyDown(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyEventArgs) _
                                  Handles rtbEditor.KeyDown
        Dim bShift As Boolean = e.Shift
        Dim bAlt As Boolean = e.Alt
        Dim bCtrl As Boolean = e.Control
        Dim iKeyCode As Integer = e.KeyCode
        Dim strText As String
        Dim iHold As Integer

        If Not bPgmRunning And Not bPgmStepping Then
            With rtbEditor
                iHold = .SelectionStart
                If iHighlightedLine <> 0 Then
                    Highlight_Line(iHighlightedLine, False)
                    .SelectionStart = iHold
                End If

                Select Case iKeyCode
                    ' 20 and 144 are the values of Keys.CapsLock and Keys.NumLock.
                    Case 20         'Caps Lock
                        If My.Computer.Keyboard.CapsLock Then
                            tsslCapsLock.Text = "CAP"
                        Else
                            tsslCapsLock.Text = ""
                        End If
                    Case 144        'Num Lock
                        If My.Computer.Keyboard.NumLock Then
                            tsslNumLock.Text = "NUM"
                        Else
                            tsslNumLock.Text = ""
                        End If
                    Case Keys.Tab
                        e.Handled = True
                    Case Keys.Enter                                                     'Entering a Line Calls Size Analysis
                        .HideSelection = True                                           'No Need to Display Selection
                        iHold = .SelectionStart                                         'Save Current Length for Later
                        ' Only the text from the line start to the caret is taken, and text after
                        ' the caret stays in place. Handled stops the control adding its own line
                        ' break.
                        .SelectionStart = .GetFirstCharIndexOfCurrentLine()
                        .SelectionLength = iHold - .SelectionStart
                        strText = .SelectedText                                         'Get the Line Just Entered
                        .SelectedText = ""
                        .SelectionLength = 0

                        'Perform Line Size Analysis
                        MakeLoad_Cmd(strText, "", True, False)

                        .HideSelection = False

                        DisplayCurLineCol()

                        ' The flag is cleared before the box so the warning shows once per
                        ' request. bSU_Warning records that it was shown.
                        If bShow_SU_Warning Then
                            bShow_SU_Warning = False
                            MDMsgBox("WARNING! Be aware that Programs" & vbCrLf & _
                                     "labeled ""SU"" will execute on Power Up.", _
                                      MsgBoxStyle.Critical, "WARNING!")
                            bSU_Warning = True
                        End If

                        e.Handled = True
                        e.SuppressKeyPress = True
                    Case Keys.Delete
                        If bShift Then
                            .Cut()                          'Add to Clipboard
                            e.Handled = True
                        Else
                            If .SelectionLength = 0 Then
                                .SelectionLength = 1
                            End If
                            .SelectedText = ""
                        End If
                    Case Keys.Back
                        ' Alt+Backspace undoes. Once no undo is left the text is marked
                        ' unmodified, which removes " *" from the tab title.
                        If bAlt Then
                            If .CanUndo Then
                                .Undo()
                                If Not .CanUndo Then
                                    .Modified = False
                                End If
                            End If
                            .SelectionLength = 0
                            e.Handled = True
                        Else
                            ' iCol and iIndentLevel come from the last DisplayCurLineCol call.
                            ' With the caret exactly at the end of the leading spaces, one TabSize
                            ' of spaces is removed at once. For TabSize 4 and iCol 8, columns 5 to
                            ' 8 go and the indent level drops from 8 to 4. When fewer than TabSize
                            ' columns remain, the level is lowered and the key deletes as usual,
                            ' except at column 0.
                            If DOCView.AIndnt Or DOCView.TabEn Then         'Check on Tracking Indents
                                If iCol = iIndentLevel Then                 '.....and Just Backspaced Over a New Line
                                    iIndentLevel -= DOCView.TabSize         'Move to New Indentation Level
                                    If iIndentLevel < 0 Then
                                        iIndentLevel = 0
                                    End If
                                    If iCol >= DOCView.TabSize Then         'Delete the Tab Spaces
                                        .HideSelection = True
                                        .SelectionStart -= DOCView.TabSize
                                        .SelectionLength = DOCView.TabSize
                                        .SelectedText = ""
                                        .HideSelection = False
                                    End If
                                    e.Handled = (iCol = 0 Or iCol >= DOCView.TabSize) 'Don't Delete the Crlf
                                End If
                            End If
                        End If
                    Case Keys.Insert
                        ' Plain Insert toggles the INS/OVR label, Shift+Insert pastes through
                        ' PasteClipboard and Ctrl+Insert copies.
                        If Not bShift And Not bCtrl Then
                            If bInsMode Then
                                bInsMode = False
                                tsslInsOvr.Text = "OVR"
                            Else
                                bInsMode = True
                                tsslInsOvr.Text = "INS"
                            End If
                        ElseIf bShift Then
                            PasteClipboard()
                            e.Handled = True
                        ElseIf bCtrl Then
                            .Copy()
                            .SelectionLength = 0
                            e.Handled = True
                        End If
                End Select
            End With
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub rtbEditor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtbEditor.KeyPress
        If bPgmRunning Or bPgmStepping Then
            e.Handled = True
        Else
            With rtbEditor
                Select Case e.KeyChar
                    Case vbTab
                        If DOCView.TabEn Then
                            ' The indent level only grows when the caret sits at the current
                            ' indent, so a tab typed mid-line does not change it.
                            If iCol = iIndentLevel Then
                                iIndentLevel += DOCView.TabSize
                            End If
                        End If
                        .SelectedText = Space(DOCView.TabSize)
                        e.Handled = True
                End Select
            End With
        End If
    End Sub

    ''' <summary>
    ''' Enter may have added or moved a label line, so the label list is rebuilt.
    ''' </summary>
    Private Sub rtbEditor_KeyUp(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.KeyEventArgs) _
                                Handles rtbEditor.KeyUp

        DisplayCurLineCol()
        With rtbEditor
            Select Case e.KeyCode
                Case Keys.Enter
                    Call UpdateProgUV()
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds the program label list from scratch on each call. A line counts when its
    ''' lower-cased text starts with strLBL after the indent, so strLBL must be lower case. Entries
    ''' run from 1 to iProgUV_Ct and index 0 is unused. When no label is found the array keeps its old entries,
    ''' so readers must go by the count.
    ''' </summary>
    Friend Sub UpdateProgUV()
        Dim i, j, k As Integer                                                      'Working variables
        Dim sStr As String = ""                                                     'Parsed String

        iProgUV_Ct = 0                                                              'Reset Label (Value) Counter

        With rtbEditor

            For k = 0 To .Lines.Count - 1

                j = InStr(.Lines(k).ToLower, strLBL)                                'Search for Labels
                If j > 1 AndAlso .Lines(k).Substring(0, j - 1).Trim <> "" Then j = 0      ' "lb" further on (a comment) is no label

                If j > 0 Then
                    iProgUV_Ct += 1                                                 'Inc Label (Value) Counter
                    ReDim Preserve ProgUV(iProgUV_Ct)
                    ' The value is the 1-based line number as text.
                    ProgUV(iProgUV_Ct).UV_Value = (k + 1).ToString                  'Store Current Line

                    i = InStr(.Lines(k), "'")                                       'Search for a Comment
                    If i > j Then
                        'Parse out the Label and Add to Name String
                        sStr = Trim(Mid(.Lines(k), j + strLBL.Length, Math.Max(0, (i - j) - strLBL.Length)))
                    Else
                        sStr = Trim(Mid(.Lines(k), j + strLBL.Length))
                    End If

                    ProgUV(iProgUV_Ct).UV_Name = sStr                               'Put the Parsed String in the Name Array
                    ProgUV(iProgUV_Ct).UV_Comment = ""                              'Initialize Comment String
                    If i > 0 Then                                                   'Comment Found
                        'Copy Comment to UV Comment
                        ProgUV(iProgUV_Ct).UV_Comment = Mid(.Lines(k), i)
                    End If
                End If
            Next
        End With
        frmCyriRioProgrammer.Fill_Program_Labels()                                   'Display the Program Labels
    End Sub

    ''' <summary>
    ''' Items are told apart by their Name.
    ''' </summary>
    Friend Sub mnuEdit_ItemClicked(ByVal sender As Object, _
                                    ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
                                    Handles mnuEditor.ItemClicked
        Dim strItem As String = e.ClickedItem.Name

        With rtbEditor
            Select Case strItem
                Case "undo"
                    If .CanUndo Then
                        .Undo()
                    End If
                Case "redo"
                    If .CanRedo Then
                        .Redo()
                    End If
                Case "cut"
                    .Cut()
                    .SelectionLength = 0
                Case "copy"
                    .Copy()
                    .SelectionLength = 0
                Case "paste"
                    PasteClipboard()
                Case "delete"
                    If .SelectionLength = 0 Then
                        .SelectionLength = 1
                    End If
                    .SelectedText = ""
                    .SelectionLength = 0
                    ' Deleted text may have held labels or moved lines, so labels are rebuilt and
                    ' breakpoint colouring is cleared.
                    UpdateProgUV()
                    Clear_BrkPts()
                    If .Text.Length = 0 Then
                        iIndentLevel = 0
                    End If
                Case "selall"
                    .SelectionStart = 0
                    .SelectionLength = .TextLength
                Case "find", "replace"
                    If .SelectionLength > 0 Then
                        strNewFind = .SelectedText
                    Else
                        strNewFind = .SelectedText
                    End If
                    If strItem = "find" Then
                        bReplace = False
                        bFindNxt = False
                    Else
                        bReplace = True
                        bFindNxt = False
                    End If
                    frmFind.Visible = False
                    frmFind.Show(Me)
                Case "findnext"
                    bReplace = False
                    bFindNxt = True
                    frmFind.Show(Me)
                ' toggleBP_Click performs the toggle for this item.
                Case "toggleBP"
                    Exit Select
                Case "clearBPs"
                    Clear_BrkPts()
                    Exit Select
            End Select
        End With
    End Sub

    ''' <summary>
    ''' iLine is 0-based and is shown 1-based. iIndentLevel becomes the count of leading spaces on
    ''' the caret line, which KeyPress and Backspace compare with iCol.
    ''' </summary>
    Friend Sub DisplayCurLineCol()

        With rtbEditor
            iLine = .GetLineFromCharIndex(.SelectionStart)
            iCol = .SelectionStart - .GetFirstCharIndexOfCurrentLine()

            If .Lines.Length > 0 Then
                iIndentLevel = .Lines(iLine).Length - LTrim(.Lines(iLine)).Length
            End If

            tsslLineNum.Text = iLine + 1
            tsslColNum.Text = iCol + 1

            ' The span includes the one-character line break, so a line of 64 characters spans 65
            ' and turns the line number red.
            If iNextLineStart(iLine + 1) - .GetFirstCharIndexFromLine(iLine) > 64 Then
                tsslLineNum.ForeColor = Color.Red
            Else
                tsslLineNum.ForeColor = Color.Black
            End If
            ' iCol 63 shows as column 64, the first column drawn in red, matching the 64-character
            ' line limit.
            If (iCol > 62) Then
                tsslColNum.ForeColor = Color.Red
            Else
                tsslColNum.ForeColor = Color.Black
            End If

        End With
    End Sub

    ''' <summary>
    ''' strLBL is lower case because UpdateProgUV compares it with lower-cased lines. Only device 1
    ''' loads tables, and for other devices DOCView, DVFs, ECs and TYPs keep their current values.
    ''' </summary>
    Friend Sub SetDeviceSettings()                                  'Assign Strings That Work for Each Device
        strLBL = "lb"
        Select Case Doc_Win(iActiveDoc).Device
            Case 1
                DOCView = ILOWCOSTView
                DVFs = IRWVars
                ECs = IECs
                TYPs = ITYPs
        End Select

        ShowDevice()

    End Sub

    Private Sub toggleBP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles toggleBP.Click
        ToggleBrkPt()
    End Sub

    ''' <summary>
    ''' BP is indexed by 0-based line and grown to reach the caret line, and a new entry starts
    ''' active. Each call moves a line from active to inactive to undefined and back to active.
    ''' </summary>
    Friend Sub ToggleBrkPt()
        With rtbEditor
            Dim bWasModified As Boolean = .Modified
            'Get Current Line
            iLine = .GetLineFromCharIndex(.SelectionStart)

            'If BP List is Empty
            If Not IsNothing(BP) Then       'Filled
                'If Current Line Exceeds List Size
                If UBound(BP) < iLine Then
                    ReDim Preserve BP(iLine)
                    BP(iLine).State = BPSTATE.BP_ACTIVE
                Else
                    Select Case BP(iLine).State             'Toggle State
                        Case BPSTATE.BP_ACTIVE
                            BP(iLine).State = BPSTATE.BP_INACTIVE
                            Exit Select
                        Case BPSTATE.BP_INACTIVE
                            BP(iLine).State = BPSTATE.BP_NOTDEFD
                            Exit Select
                        Case BPSTATE.BP_NOTDEFD
                            BP(iLine).State = BPSTATE.BP_ACTIVE
                            Exit Select
                    End Select
                End If
            Else                            'Empty
                ReDim BP(iLine)
                BP(iLine).State = BPSTATE.BP_ACTIVE
            End If

            'Position Start
            .SelectionStart = .GetFirstCharIndexFromLine(iLine)
            'Set Length to be Full Line
            .SelectionLength = iNextLineStart(iLine + 1) - .SelectionStart
            'Set Selection Color
            Select Case BP(iLine).State
                Case BPSTATE.BP_ACTIVE
                    .SelectionColor = DOCView.BrkFGnd
                    .SelectionBackColor = DOCView.BrkBGnd
                Case BPSTATE.BP_INACTIVE
                    .SelectionColor = DOCView.BrkFGnd
                    .SelectionBackColor = DOCView.SelBGnd
                Case BPSTATE.BP_NOTDEFD
                    ' The undefined state runs the line through MakeLoad_Cmd instead of setting
                    ' colours.
                    MakeLoad_Cmd(.SelectedText, "", False, False)
                    .SelectionStart = .GetFirstCharIndexFromLine(iLine)
            End Select

            .SelectionLength = 0                   'Clear Selection
            ' Colouring is not an edit, so the change marker keeps its earlier state.
            .Modified = bWasModified
        End With
    End Sub

    ''' <summary>
    ''' Unlike ToggleBrkPt, this treats BP(i).Line as a 1-based line number and skips entries where
    ''' it is 0.
    ''' </summary>
    Private Sub Clear_BrkPts()
        Dim i As Integer

        With rtbEditor
            If Not IsNothing(BP) Then
                For i = 0 To UBound(BP)
                    If Not IsNothing(BP(i)) Then
                        If BP(i).Line <> 0 Then
                            .SelectionStart = .GetFirstCharIndexFromLine(BP(i).Line - 1)
                            .SelectionLength = .GetFirstCharIndexFromLine(BP(i).Line) - .SelectionStart
                            .SelectionBackColor = DOCView.BackColor
                            MakeLoad_Cmd(.SelectedText, "", False, False)
                        End If
                    End If
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' An existing selection keeps its start, and the caret only follows the click when nothing is
    ''' selected.
    ''' </summary>
    Private Sub rtbEditor_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles rtbEditor.MouseDown
        With rtbEditor
            If .SelectionLength = 0 Then                                        'Selection Must be Cleared Before Any New Starting Point
                .SelectionStart = .GetCharIndexFromPosition(e.Location)
            End If
        End With

        DisplayCurLineCol()
    End Sub

    ''' <summary>
    ''' iLine is 1-based here, and 0 means no highlighted line and does nothing. iHighlightedLine
    ''' records the bold line so KeyDown can clear it before the next edit.
    ''' </summary>
    Friend Sub Highlight_Line(ByVal iLine As Integer, ByVal bHighLight As Boolean)
        'Mark as Current Execution Line
        If iLine > 0 Then
            With rtbEditor
                Dim bWasModified As Boolean = .Modified
                .SelectionStart = .GetFirstCharIndexFromLine(iLine - 1)
                .SelectionLength = iNextLineStart(iLine) - .SelectionStart

                If bHighLight Then
                    .SetSelectionBold(True)
                    iHighlightedLine = iLine
                Else
                    .SetSelectionBold(False)
                    iHighlightedLine = 0
                End If

                .SelectionLength = 0
                .Refresh()
                ' Bolding is formatting only, so the change marker keeps its earlier state.
                .Modified = bWasModified
            End With
        End If
    End Sub

    Friend Function iNextLineStart(ByVal iLn As Integer) As Integer
        iNextLineStart = rtbEditor.GetFirstCharIndexFromLine(iLn)
        If iNextLineStart < 0 Then
            iNextLineStart = rtbEditor.TextLength
        End If
    End Function

    ''' <summary>
    ''' Each piece of clipboard text that ends in a line break goes through MakeLoad_Cmd. A piece
    ''' ending in CR keeps the CR; one ending in LF ends its line, unless the LF only completes a
    ''' CR LF (text copied under Mono holds LF alone). Text after the last break is inserted at the
    ''' caret as it is. Rich text is pasted only when no plain text is offered.
    ''' </summary>
    Friend Sub PasteClipboard()
        Dim iRCr, iCr As Integer, strText As String
        Dim bAfterCr As Boolean = False

        If Not (Clipboard.GetText.Length = 0) Then
            If Clipboard.ContainsText(TextDataFormat.Text) Then
                strText = Clipboard.GetText()
                iRCr = InStr(strText, vbCr)
                iCr = InStr(strText, vbLf)
                Do While (iRCr Or iCr)
                    If (iRCr > 0) And ((iRCr < iCr) Or (iCr = 0)) Then
                        MakeLoad_Cmd(Mid(strText, 1, iRCr), "", False, False)
                        strText = Mid(strText, iRCr + 1)
                        bAfterCr = True
                    ElseIf iCr Then
                        MakeLoad_Cmd(Mid(strText, 1, iCr - 1), "", Not (bAfterCr And iCr = 1), False)
                        strText = Mid(strText, iCr + 1)
                        bAfterCr = False
                    End If
                    iRCr = InStr(strText, vbCr)
                    iCr = InStr(strText, vbLf)
                Loop
                rtbEditor.SelectedText = Mid(strText, 1)
            ElseIf Clipboard.ContainsText(TextDataFormat.Rtf) Then
                rtbEditor.Paste()
            End If
        End If
    End Sub

    Private Sub settings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles settings.Click
        Get_Set_Editor_Settings()
    End Sub

    ''' <summary>
    ''' Device values are saved before the dialog so that a device change alone also refreshes the
    ''' view.
    ''' </summary>
    Friend Sub Get_Set_Editor_Settings()
        Dim bOldAIndnt As Boolean, bOldTabEn As Boolean                             'Auto-Indent and Tabs Enable
        Dim iOld_Device As Integer = Doc_Win(iDocNum).Device                        'Save Old Device
        Dim iOld_LMD_Device As Integer = Doc_Win(iDocNum).LMD_Device               'Save Old Device
        Dim iNdx As Integer                                                         'Working Variable
        Dim strProgLines() As String
        'Get User Settings
        frmEditSettings.ShowDialog(Me)

        If DOCView.Changed Or (iOld_Device <> Doc_Win(iDocNum).Device) Or (iOld_LMD_Device <> Doc_Win(iDocNum).LMD_Device) Then
            'Display Device Based Upon Setting
            strLBL = "lb"
            Select Case Doc_Win(iActiveDoc).Device
                Case 1
                    ILOWCOSTView = DOCView
            End Select
            ShowDevice()

            'Set Modification
            If DOCView.Changed Then
                ' iApplyTo 1 passes the settings to ApplyNewDocSettings. Otherwise only this
                ' editor is reloaded with the new font.
                If iApplyTo = 1 Then
                    Edit_Win(2) = DOCView
                    frmCyriRioProgrammer.ApplyNewDocSettings(DOCView)
                Else
                    'Save Current Settings
                    bOldAIndnt = DOCView.AIndnt
                    bOldTabEn = DOCView.TabEn
                    'This MUST be done Otherwise the Program Must be Re-Indented
                    DOCView.AIndnt = False
                    DOCView.TabEn = False
                    With rtbEditor
                        .Font = New Font(DOCView.Font.Font, DOCView.Font.Size, FontStyle.Regular)
                        'Reload the Program Lines
                        strProgLines = .Lines
                        ' Lines are fed back one by one through MakeLoad_Cmd so formatting follows
                        ' the new settings. Modified is restored afterwards because the text itself
                        ' is unchanged.
                        Dim bOldModified As Boolean = .Modified
                        .Text = ""
                        For iNdx = 0 To strProgLines.GetUpperBound(0)
                            MakeLoad_Cmd(strProgLines(iNdx), "", True, False)
                        Next
                        .Modified = bOldModified
                        'Restore Settings
                        DOCView.AIndnt = bOldAIndnt
                        DOCView.TabEn = bOldTabEn
                    End With
                End If
            End If
            frmCyriRioProgrammer.SelectButtons()
        End If

    End Sub

    ''' <summary>
    ''' Devices 3 and 2 show fixed names. Device 1 shows the model picked by LMD_Device 0 to 5, and
    ''' a value outside that range leaves the label blank. Other device values leave the text
    ''' unchanged.
    ''' </summary>
    Friend Sub ShowDevice()
        Dim strMotor As String = ""

        Select Case Doc_Win(iActiveDoc).Device
            Case 3
                tsslDevice.Text = "MDI"
            Case 2
                tsslDevice.Text = "ASI"
            Case 1
                Select Case Doc_Win(iDocNum).LMD_Device
                    Case 0
                        strMotor = "LMDCM42"
                    Case 1
                        strMotor = "LMDCM57"
                    Case 2
                        strMotor = "LMDCM85"
                    Case 3
                        strMotor = "LMDOM42"
                    Case 4
                        strMotor = "LMDOM57"
                    Case 5
                        strMotor = "LMDOM85"
                End Select
                tsslDevice.Text = strMotor
        End Select
        sbrEditor.Refresh()
    End Sub

    ''' <summary>
    ''' Looks a name up in device variables, then global, then local user variables, and the first
    ''' match wins. strVar is rewritten to the stored spelling, so callers can compare names exactly
    ''' afterwards. A read returns the value list and a write returns an empty string. All three
    ''' tables are scanned from index 1.
    ''' </summary>
    Friend Function strReadSet_Var(ByVal bRead As Boolean, _
                            ByRef strVar As String, _
                            ByVal strVal As String, _
                            ByVal bSetErr As Boolean, _
                            Optional ByVal strVal2 As String = "", _
                            Optional ByVal strval3 As String = "") As String
        Dim ListItem As String = ""

        'Check for Device Variables Match to Current Device
        For Ndx As Integer = 1 To UBound(DVFs)
            If DVFs(Ndx).CODE.ToLower = strVar.Trim.ToLower Then
                strVar = DVFs(Ndx).CODE
                If bRead Then
                    ListItem = DVFs(Ndx).VAL
                    ' VAL3 is only added when VAL2 is non-empty, giving for example "5, 7, 9" or
                    ' just "5".
                    If DVFs(Ndx).VAL2.Length > 0 Then
                        ListItem &= ", " & DVFs(Ndx).VAL2
                        If DVFs(Ndx).VAL3.Length > 0 Then
                            ListItem &= ", " & DVFs(Ndx).VAL3
                        End If
                    End If
                Else
                    DVFs(Ndx).VAL = strVal
                    DVFs(Ndx).VAL2 = strVal2
                    DVFs(Ndx).VAL3 = strval3
                End If
                Return ListItem
            End If
        Next

        'Check for Match with Global User Defined Variables
        If iGlobalUV_Ct > 0 Then
            For Ndx As Integer = 1 To iGlobalUV_Ct
                If GlobalUV(Ndx).UV_Name.ToLower = strVar.Trim.ToLower Then
                    strVar = GlobalUV(Ndx).UV_Name
                    If bRead Then
                        ListItem = GlobalUV(Ndx).UV_Value.ToString
                    Else
                        ' CLng rounds to the nearest whole number, with halves going to even:
                        ' "12.5" stores "12" and "13.5" stores "14". Text that is not numeric
                        ' throws here.
                        GlobalUV(Ndx).UV_Value = CStr(CLng(strVal))
                    End If
                    Return ListItem
                End If
            Next
        End If

        'Check for Match with Local Program User Defined Variables
        If iLocalUV_Ct > 0 Then
            For Ndx As Integer = 1 To iLocalUV_Ct
                If LocalUV(Ndx).UV_Name.ToLower = strVar.Trim.ToLower Then
                    strVar = LocalUV(Ndx).UV_Name
                    If bRead Then
                        ListItem = LocalUV(Ndx).UV_Value.ToString
                    Else
                        LocalUV(Ndx).UV_Value = CStr(CLng(strVal))
                    End If
                    Return ListItem
                End If
            Next
        End If

        ' With bSetErr the BAD_VAR entry is looked up, which also updates the ER and EF device
        ' values, and an empty string is returned. Otherwise the caller gets "Error".
        If bSetErr Then
            Dim strErr As ErrCode = ecReadSet_Error("BAD_VAR", "")                  ' Not a Variable Name
        Else
            ListItem = "Error"
        End If

        Return ListItem
    End Function

    ''' <summary>
    ''' DVFs(0) is the result when no entry from 1 upward matches.
    ''' </summary>
    Friend Function mcRead_MCodeVar(ByVal strVar As String) As MCode_VAR
        mcRead_MCodeVar = DVFs(0)

        For Ndx As Integer = 1 To UBound(DVFs)
            If DVFs(Ndx).CODE.ToLower = strVar.Trim.ToLower Then
                mcRead_MCodeVar = DVFs(Ndx)
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns the first entry whose Name or Code matches, or empty fields when none does. A match
    ''' also writes the code into the device variable ER and sets EF to "0" only for code "0", else
    ''' to "1". With strEC left empty, an entry whose Code is empty also matches.
    ''' </summary>
    Friend Function ecReadSet_Error(ByVal strErr As String, _
                                    Optional ByVal strEC As String = "") As ErrCode
        ecReadSet_Error.Name = ""
        ecReadSet_Error.Description = ""
        ecReadSet_Error.Code = ""

        For Ndx As Integer = 1 To UBound(ECs)
            If (ECs(Ndx).Name = strErr) Or (ECs(Ndx).Code = strEC) Then
                ecReadSet_Error = ECs(Ndx)
                For i As Integer = 1 To UBound(DVFs)
                    If DVFs(i).CODE.ToLower = "er" Then
                        DVFs(i).VAL = ecReadSet_Error.Code
                    End If
                    If DVFs(i).CODE.ToLower = "ef" Then
                        If (ecReadSet_Error.Code = "0") Then
                            DVFs(i).VAL = "0"
                        Else
                            DVFs(i).VAL = "1"
                        End If
                    End If
                Next
                Exit For
            End If
        Next
    End Function

    ''' <summary>
    ''' Adds the selected name to this document's watch list, which is 1-based, once per name.
    ''' </summary>
    Private Sub addwatch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles addwatch.Click
        'Selection Event Code
        AddToWatchList(rtbEditor.SelectedText.Trim)
    End Sub

    ''' <summary>
    ''' Adds strName to this document's watch list (also for the main window's Add Watch).
    ''' </summary>
    Friend Sub AddToWatchList(ByVal strName As String)
        Dim bFound As Boolean = False
        Dim ndx As Integer
        Dim strValue As String
        With Doc_Win(iActiveDoc)
            If strName.Length > 0 Then
                strValue = strReadSet_Var(True, strName, "", False, "", "")
                If strValue = "Error" Then
                Else
                    If (.WatchCt > 0) Then
                        For ndx = 1 To .WatchCt
                            ' strName was rewritten by strReadSet_Var to the stored spelling, so
                            ' this exact comparison still catches a name selected in other case. A
                            ' name already watched ends the handler with no change.
                            If (strName = .WatchList(ndx).Name) Then
                                bFound = False
                                Exit Sub
                            End If
                        Next
                        bFound = True
                    Else
                        bFound = True
                    End If
                    If bFound Then
                        .WatchCt += 1
                        ReDim Preserve .WatchList(.WatchCt)
                        .WatchList(.WatchCt).Name = strName
                        .WatchList(.WatchCt).Value = strValue
                        .WatchList(.WatchCt).EditWin = iActiveDoc
                        frmCyriRioProgrammer.FillWatchWindow()
                    End If
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same marker logic as rtbEditor_ModifiedChanged, so change both together.
    ''' </summary>
    Private Sub rtbEditor_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbEditor.TextChanged
        'Only Run if Example Loaded
        If bLoaded And Not bPgmRunning Then
            Dim TB As TabPage = TBP(Doc_Win(iActiveDoc).Tab)
            Dim i As Integer

            If rtbEditor.Modified Then
                'Add Change Symbol To Document Title
                If Mid(TB.Text, Len(TB.Text) - 1, 2) <> " *" Then
                    TB.Text = TB.Text & " *"
                End If
                Doc_Win(iActiveDoc).Changed = True
            Else
                i = InStr(1, TB.Text, "*") - 2
                'Remove Change Symbol from Document Title
                If i > 1 Then
                    TB.Text = Mid(TB.Text, 1, i)
                End If
                Doc_Win(iActiveDoc).Changed = False
            End If

            TB = Nothing
        End If
    End Sub

    Private Sub selectall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles selectall.Click
        rtbEditor.SelectAll()
    End Sub

    Private Sub savesettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savesettings.Click
        WriteSetupInfo()
    End Sub

    Friend Sub savesettingsas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles savesettingsas.Click
        ' Nothing is written unless drGet_File returns Yes.
        If drGet_File(1, 3, strINI_FileName) = Windows.Forms.DialogResult.Yes Then
            strINI_FileName = strPref_FileName
            WriteSetupInfo()
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking the device indicator opens the same settings dialog as the menu.
    ''' </summary>
    Private Sub tssDevice_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsslDevice.DoubleClick
        Get_Set_Editor_Settings()
    End Sub

End Class
