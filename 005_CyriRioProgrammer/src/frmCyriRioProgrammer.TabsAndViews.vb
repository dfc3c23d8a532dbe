' Builds and switches the form's document and terminal tabs, and keeps the per-document
' programming state and editor views in step with the selected tab. Setup_Preferences clears the
' tab arrays, copies the style in Edit_Win(2) into both views, then adds one editor tab per
' document (loading its file) and one terminal tab per comm window. TabType is the shared 1-based
' map from tab number to kind and pointer: document tabs point into Doc_Win, CTLe, bPgmming and
' bGlobal, and terminal tabs point into ANSI_Win and CTLt. Clicking a tab sets iActiveDoc or
' iActiveCom from that map, and most other methods here then act on whichever document is active.
Imports CyriRioProgrammer.StartUpModule
Imports System.IO
Imports AxMSWinsockLib.AxWinsock
Imports System.ComponentModel

Partial Public Class frmCyriRioProgrammer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 1-based tab number (SelectedIndex + 1) used to index TabType; stays 0 until a tab has been
    ''' chosen.
    ''' </summary>
    Friend iSelectedTab As Integer = 0
    Private strDocFolder As String = ""

    ''' <summary>
    ''' The designer controls are created first; GetCommandLineSettings runs after them.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        GetCommandLineSettings()


    End Sub

    ''' <summary>
    ''' Appends three sections for the active document to the console at the caret: global
    ''' variables, local variables and program labels, one "name, value, comment" line each. A
    ''' variable X with value 5 and comment c prints "X, 5, c". The loops start at 1, so slot 0 is
    ''' never printed, and a count of 0 prints only the heading.
    ''' </summary>
    Private Sub btnReadInfo_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnReadInfo.Click

        With txtPrintConsole

            .SelectedText = vbCrLf
            .SelectedText = vbCrLf
            .SelectedText = "Global User Variables" & vbCrLf
            For i = 1 To CTLe(iActiveDoc).iGlobalUV_Ct
                .SelectedText = CTLe(iActiveDoc).GlobalUV(i).UV_Name & _
                ", " & CTLe(iActiveDoc).GlobalUV(i).UV_Value.ToString & _
                ", " & CTLe(iActiveDoc).GlobalUV(i).UV_Comment & vbCrLf
            Next
            .SelectedText = vbCrLf
            .SelectedText = vbCrLf
            .SelectedText = "Local User Variables" & vbCrLf
            For i = 1 To CTLe(iActiveDoc).iLocalUV_Ct
                .SelectedText = CTLe(iActiveDoc).LocalUV(i).UV_Name & _
                ", " & CTLe(iActiveDoc).LocalUV(i).UV_Value.ToString & _
                ", " & CTLe(iActiveDoc).LocalUV(i).UV_Comment & vbCrLf
            Next
            .SelectedText = vbCrLf
            .SelectedText = vbCrLf
            .SelectedText = "Program Labels" & vbCrLf
            For i = 1 To CTLe(iActiveDoc).iProgUV_Ct
                .SelectedText = CTLe(iActiveDoc).ProgUV(i).UV_Name & _
                 ", " & CTLe(iActiveDoc).ProgUV(i).UV_Value.ToString & _
                 ", " & CTLe(iActiveDoc).ProgUV(i).UV_Comment & vbCrLf
            Next
            .SelectedText = vbCrLf
            .SelectedText = vbCrLf
            .ScrollToCaret()
            .Focus()
        End With

    End Sub

    ''' <summary>
    ''' Copies the editor settings and every listed colour, bold and italic field from Edit_Win(2)
    ''' into VIEW; fields not listed keep their old values. ByRef lets the change reach the caller's
    ''' variable even when EDITOR_WINDOW is a value type.
    ''' </summary>
    Private Sub Set_View(ByRef VIEW As EDITOR_WINDOW)

        VIEW.CmtStrt = Edit_Win(2).CmtStrt

        VIEW.TabSize = Edit_Win(2).TabSize

        VIEW.TabEn = Edit_Win(2).TabEn

        VIEW.AIndnt = Edit_Win(2).AIndnt
        VIEW.Font.Font = Edit_Win(2).Font.Font
        VIEW.Font.Size = Edit_Win(2).Font.Size
        VIEW.Italic = Edit_Win(2).Italic
        VIEW.Bold = Edit_Win(2).Bold
        VIEW.ForeColor = Edit_Win(2).ForeColor
        VIEW.BackColor = Edit_Win(2).BackColor

        VIEW.SelFGnd = Edit_Win(2).SelFGnd

        VIEW.SelBGnd = Edit_Win(2).SelBGnd

        VIEW.SelItalic = Edit_Win(2).SelItalic

        VIEW.SelBold = Edit_Win(2).SelBold
        VIEW.VarFGnd = Edit_Win(2).VarFGnd
        VIEW.VarBGnd = Edit_Win(2).VarBGnd
        VIEW.VarItalic = Edit_Win(2).VarItalic
        VIEW.VarBold = Edit_Win(2).VarBold
        VIEW.CmtFGnd = Edit_Win(2).CmtFGnd
        VIEW.CmtBGnd = Edit_Win(2).CmtBGnd
        VIEW.CmtItalic = Edit_Win(2).CmtItalic
        VIEW.CmtBold = Edit_Win(2).CmtBold
        VIEW.KWdFGnd = Edit_Win(2).KWdFGnd
        VIEW.KWdBGnd = Edit_Win(2).KWdBGnd
        VIEW.KWdItalic = Edit_Win(2).KWdItalic
        VIEW.KWdBold = Edit_Win(2).KWdBold
        VIEW.NumFGnd = Edit_Win(2).NumFGnd
        VIEW.NumBGnd = Edit_Win(2).NumBGnd
        VIEW.NumItalic = Edit_Win(2).NumItalic
        VIEW.NumBold = Edit_Win(2).NumBold
        VIEW.TxtFGnd = Edit_Win(2).TxtFGnd
        VIEW.TxtBGnd = Edit_Win(2).TxtBGnd
        VIEW.TxtItalic = Edit_Win(2).TxtItalic
        VIEW.TxtBold = Edit_Win(2).TxtBold
        VIEW.SymFGnd = Edit_Win(2).SymFGnd
        VIEW.SymBGnd = Edit_Win(2).SymBGnd
        VIEW.SymItalic = Edit_Win(2).SymItalic

        VIEW.SymBold = Edit_Win(2).SymBold
        VIEW.BrkFGnd = Edit_Win(2).BrkFGnd
        VIEW.BrkBGnd = Edit_Win(2).BrkBGnd
        VIEW.ExPtFGnd = Edit_Win(2).ExPtFGnd
        VIEW.ExPtBGnd = Edit_Win(2).ExPtBGnd

    End Sub

    ''' <summary>
    ''' Gives both views the same look as Edit_Win(2).
    ''' </summary>
    Private Sub Set_Views()

        Set_View(ILOWCOSTView)

        Set_View(TXTView)

    End Sub
    ''' <summary>
    ''' Startup path that rebuilds every tab from Doc_Win (iDoc_Ct entries) and ANSI_Win (iComm_Ct
    ''' entries).
    ''' </summary>
    Private Sub Setup_Preferences()

        Dim bError As Boolean
        Dim i As Integer

        ' Shrinking to upper bound 0 leaves only the unused slot 0, so the tabs and controls added
        ' below fill indices from 1.
        ReDim Preserve TBP(0)
        ReDim Preserve CTLe(0)
        ReDim Preserve CTLt(0)

        Set_Views()
        ' A True result is an error; the message box only informs, and loading goes on without
        ' colour coding.
        bError = bSet_EditorSettings(1)

        If bError Then
            MDMsgBox("Missing (1 or more) Reserved Word Files." & vbCrLf _
            & "There will be no color coding", _
                    MsgBoxStyle.Information, "Reserved Word Files")

        End If

        ' For each document: iDoc_Num is set and the tab built before the file loads, because
        ' AddNewDocTab creates CTLe(i) and makes i the active document that LoadProgram works on.
        ' Each document starts in global, not-programming mode.
        For i = 1 To iDoc_Ct
            iDoc_Num = i
            AddNewDocTab(i, Doc_Win(i).Name, False)
            ReDim Preserve bPgmming(i)
            ReDim Preserve bGlobal(i)
            bPgmming(i) = False
            bGlobal(i) = True
            LoadProgram(i, Doc_Win(i).Name)
        Next

        ' Terminal tabs come after all document tabs, so their tab numbers follow the documents'.
        For i = 1 To iComm_Ct
            AddNewTermTab(i, ANSI_Win(i).Window.Name)
        Next i

    End Sub

    ''' <summary>
    ''' The button caption is the toggle state, so the two captions must match exactly. "Start
    ''' Programming" opens the start dialog; the other caption sends "pg" with "End of Program" and
    ''' puts the active document back into global mode.
    ''' </summary>
    Private Sub btnStartPgmming_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnStartPgmming.Click

        Dim strMsg As String

        With btnStartPgmming
            If (.Text = "Start Programming") Then

                frmStartPgmming.ShowDialog(Me)

            Else
                strMsg = "pg"
                MakeLoad_Cmd(strMsg, "End of Program", True, False)
                .Text = "Start Programming"
                gbGlobal.Text = "Global"

                bPgmming(iActiveDoc) = False
                bGlobal(iActiveDoc) = True

            End If
        End With


        ' Focus goes back to the editor in both branches.
        ReturnFocusToEditor()


    End Sub

    ''' <summary>
    ''' Sends the single command "e" through MakeLoad_Cmd.
    ''' </summary>
    Private Sub btnEnd_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnEnd.Click

        MakeLoad_Cmd("e", "", True, False)

        ReturnFocusToEditor()


    End Sub


    Private Sub tbEditor_Terminal_Click(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                                Handles tbEditor_Terminal.Click

        ' SelectedIndex is 0-based while TabType is 1-based: the third tab gives SelectedIndex 2,
        ' iSelectedTab 3 and TabType(3).
        iSelectedTab = tbEditor_Terminal.SelectedIndex + 1

        Configure_Main_Menu(TabType(iSelectedTab).Type)


        ' On a document tab, printing and breakpoints are enabled, the active document comes from
        ' TypePtr, and the caption is rebuilt from bPgmming, so each document keeps its own
        ' programming state.
        If (TabType(iSelectedTab).Type = TabID.eDocument) Then

            mnuPrint.Enabled = True
            tsbtnPrint.Enabled = True
            mnuFindComm.Enabled = False
            iActiveDoc = TabType(iSelectedTab).TypePtr

            If (bPgmming(iActiveDoc)) Then
                btnStartPgmming.Text = "End Programming"
                gbGlobal.Text = "Local"

            Else
                btnStartPgmming.Text = "Start Programming"
                gbGlobal.Text = "Global"
            End If

            tsbtnBP.Enabled = True

            Fill_Program_Labels()
            FillWatchWindow()
            SelectButtons()
            ReturnFocusToEditor()

        Else

            ' On a terminal tab, document-only commands are disabled and iActiveCom follows the
            ' tab; iActiveDoc is left as it was.
            mnuPrint.Enabled = False
            tsbtnPrint.Enabled = False
            tsbtnBP.Enabled = False
            mnuFindComm.Enabled = True
            iActiveCom = TabType(iSelectedTab).TypePtr

            ' ipdate Program Label list

            tscboSelectProgram.Items.Clear()
            tscboSelectProgram.Items.Add("no labels")
            ' bLoadingPgmLbl is True only while the "no labels" placeholder is being selected.
            bLoadingPgmLbl = True
            tscboSelectProgram.SelectedIndex = 0
            bLoadingPgmLbl = False

            ReturnFocusToTerminal()
        End If
        ' Runs for both tab kinds, with the simulator button's checked state.
        Init_Result_Window(tsbtnSimulator.Checked)

    End Sub

    ''' <summary>
    ''' Shows or hides the device-specific buttons from the active document's Device and LMD_Device.
    ''' The trip button is hidden first and shown again only for device 1.
    ''' </summary>
    Friend Sub SelectButtons()

        btnTripOnMainPwrLoss.Visible = False

        Select Case Doc_Win(iActiveDoc).Device
            Case 1  'I-Series 
                btnAttenOut.Visible = True
                btnTripOnMainPwrLoss.Visible = True

                ' LMD_Device values outside 0 to 11 match neither case and leave these three
                ' buttons as they were.
                Select Case Doc_Win(iActiveDoc).LMD_Device

                    Case 0 To 2, 6 To 8
                        btnEncoder.Visible = True
                        btnHMT.Visible = True
                        btnHybridTrip.Visible = True

                    Case 3 To 5, 9 To 11
                        btnEncoder.Visible = False
                        btnHMT.Visible = False
                        btnHybridTrip.Visible = False

                End Select

            ' Device 3 shows only the encoder button of these four.
            Case 3
                btnEncoder.Visible = True
                btnHMT.Visible = False
                btnHybridTrip.Visible = False
                btnAttenOut.Visible = False

            ' Device 2 shows all four; any Device other than 1, 2 or 3 leaves them unchanged.
            Case 2

                btnEncoder.Visible = True
                btnHMT.Visible = True
                btnHybridTrip.Visible = True
                btnAttenOut.Visible = True

        End Select


    End Sub

    ''' <summary>
    ''' Gives every open document the new view and rebuilds its text under it. iActiveDoc is
    ''' switched to each document in turn while its lines are replayed, then it and the selected tab
    ''' are restored.
    ''' </summary>
    Friend Sub ApplyNewDocSettings(ByVal View As EDITOR_WINDOW)


        Dim iToiActiveDoc As Integer = iActiveDoc
        Dim iToTab As Integer = tbEditor_Terminal.SelectedIndex

        For i = 1 To iTabCt
            If (TabType(i).Type = TabID.eDocument) Then
                iActiveDoc = TabType(i).TypePtr
                With CTLe(TabType(i).TypePtr)
                    .DOCView = View
                    ' These come from the new View, so they are the values put back after the
                    ' reload.
                    Dim AIND As Boolean = .DOCView.AIndnt
                    Dim TABEN As Boolean = .DOCView.TabEn
                    .DOCView.AIndnt = False
                    .DOCView.TabEn = False
                    .rtbEditor.Font = New Font(.DOCView.Font.Font, .DOCView.Font.Size, FontStyle.Regular)
                    ' The lines are captured before the editor is cleared; each one is then passed
                    ' back through MakeLoad_Cmd.
                    Dim SIMICLines() As String = .rtbEditor.Lines
                    .rtbEditor.Text = ""
                    For j = 0 To SIMICLines.GetUpperBound(0)

                        MakeLoad_Cmd(SIMICLines(j), "", True, False)

                    Next
                    ' Reset so that reloading does not count as a user edit.
                    .rtbEditor.Modified = False
                    .DOCView.AIndnt = AIND
                    .DOCView.TabEn = TABEN

                End With
            End If

        Next
        iActiveDoc = iToiActiveDoc
        tbEditor_Terminal.SelectedIndex = iToTab


    End Sub

    ''' <summary>
    ''' Adds an editor tab for document iCt. When bNew is True, the Doc_Win entry is created here;
    ''' otherwise it must already exist. The new tab becomes the selected tab and the active
    ''' document.
    ''' </summary>
    Private Sub AddNewDocTab(ByVal iCt As Integer, ByVal strFile As String, ByVal bNew As Boolean)

        Dim FILE As FileInfo

        With tbEditor_Terminal

            ' iTabCt is the shared count of tabs of both kinds; TBP and TabType grow with it, so
            ' slot iTabCt always belongs to the newest page.
            iTabCt += 1
            ReDim Preserve TBP(iTabCt)
            TBP(iTabCt) = New TabPage
            .TabPages.Add(TBP(iTabCt))

            If bNew Then
                ' A new document takes its device from the active comm window.
                ReDim Preserve Doc_Win(iCt)

                Doc_Win(iCt).Name = strFile
                Doc_Win(iCt).Device = ANSI_Win(iActiveCom).Device
                Doc_Win(iCt).NewDoc = True

            End If
            ' The document records its 1-based tab number, and TabType maps that number back to
            ' iCt.
            Doc_Win(iCt).Tab = iTabCt

            ReDim Preserve TabType(iTabCt)
            TabType(iTabCt).Type = TabID.eDocument
            TabType(iTabCt).TypePtr = iCt

            ' The tab shows only the file name, and the tooltip shows the full path.
            FILE = My.Computer.FileSystem.GetFileInfo(Doc_Win(iCt).Name)
            TBP(iTabCt).Text = FILE.Name
            TBP(iTabCt).ToolTipText = Doc_Win(iCt).Name

            ' The editor control is sized to fill the tab page.
            ReDim Preserve CTLe(iCt)
            CTLe(iCt) = New userctlEditor
            CTLe(iCt).Left = 1
            CTLe(iCt).Top = 3
            CTLe(iCt).Height = TBP(iTabCt).Height
            CTLe(iCt).Width = TBP(iTabCt).Width - 1
            CTLe(iCt).iIndentLevel = 0

            With TBP(iTabCt).Controls
                .Add(CTLe(iCt))
            End With

            iSelectedTab = Doc_Win(iCt).Tab
            ' Tab numbers are 1-based, so SelectedIndex is Tab - 1.
            tbEditor_Terminal.SelectedIndex = Doc_Win(iCt).Tab - 1
            mnuFindComm.Enabled = False
            Configure_Main_Menu(TabID.eDocument)
            iActiveDoc = TabType(iSelectedTab).TypePtr

            ' The caption is updated from bPgmming only when bLoaded is True.
            If bLoaded Then
                If (bPgmming(iActiveDoc)) Then
                    btnStartPgmming.Text = "End Programming"
                    gbGlobal.Text = "Local"

                Else
                    btnStartPgmming.Text = "Start Programming"
                    gbGlobal.Text = "Global"
                End If
            End If

            ' Only new documents are added to the end of the history list.
            If bNew Then
                iFile_History_Ct += 1
                ReDim Preserve strFile_History(iFile_History_Ct)
                strFile_History(iFile_History_Ct) = Doc_Win(iCt).Name
            End If 'bNew

            Fill_FileHistory()
            ReturnFocusToEditor()
            Me.Refresh()

        End With

    End Sub

    ''' <summary>
    ''' Puts document iDCt's name first in the recent-file list, while iCyriRioPgmmr_Rem_FileHistory
    ''' is not 0. With history a, b, c, a free slot and new file d, the array grows to 4 and becomes
    ''' d, a, b, c. When it is already at iCyriRioPgmmr_Max_FileHistory entries, its size stays the
    ''' same and the last entry drops off.
    ''' </summary>
    Private Sub AddFile(ByVal iDCt As Integer)
        Dim strFiles() As String
        Dim iFil As Integer
        Dim bNewFile As Boolean

        ' The history is kept only while iCyriRioPgmmr_Rem_FileHistory is not 0.
        If iCyriRioPgmmr_Rem_FileHistory <> 0 Then

            bNewFile = True

            If Not IsNothing(strFile_History) Then

                For iFil = 1 To UBound(strFile_History)

                    If Doc_Win(iActiveDoc).Name = strFile_History(iFil) Then
                        bNewFile = False
                        Exit For
                    End If
                Next

            End If

            If bNewFile Then
                ' The history grows only up to iCyriRioPgmmr_Max_FileHistory; once full, the array
                ' keeps its size.
                If iFile_History_Ct < iCyriRioPgmmr_Max_FileHistory Then
                    iFile_History_Ct += 1
                    ReDim Preserve strFile_History(iFile_History_Ct)
                End If
            End If


            ' Same upper bound as the history array; slot 0 stays unused and slot 1 takes the new
            ' name.
            ReDim strFiles(UBound(strFile_History))
            strFiles(1) = Doc_Win(iDCt).Name

            Dim j As Integer = 2

            ' The loop stops one short of the upper bound, leaving room for the new name in slot
            ' 1.
            For i = 1 To UBound(strFile_History) - 1
                If i <= iCyriRioPgmmr_Max_FileHistory Then
                    If Doc_Win(iDCt).Name <> strFile_History(i) Then
                        strFiles(j) = strFile_History(i)
                        j += 1
                    End If
                End If
            Next i
            strFile_History = strFiles
            Fill_FileHistory()

        End If

    End Sub

    ''' <summary>
    ''' Handles both the New menu item and the New toolbar button. bNewTab and strNewFileName are
    ''' cleared before the dialog and read once it returns OK.
    ''' </summary>
    Private Sub mnuNewEditTab_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles mnuNewEditTab.Click, _
        tsbtnNew.Click

        bNewTab = False
        strNewFileName = ""
        Dim Result As DialogResult
        Result = frmNewDocument.ShowDialog(Me)
        Me.Enabled = True

        ' False while the document is being set up, so AddNewDocTab skips its caption update; it
        ' is set True again only on the OK path.
        bLoaded = False

        If (Result = DialogResult.OK) Then
            If bNewTab Then 'Add New document

                ' bGlobal and bPgmming grow to the new count before the tab is built, so the new
                ' document's index is valid.
                iDoc_Ct += 1
                iDoc_Num = iDoc_Ct
                ReDim Preserve bGlobal(iDoc_Ct)
                ReDim Preserve bPgmming(iDoc_Ct)
                AddNewDocTab(iDoc_Ct, strNewFileName, True)
                ' LoadProgram uses iActiveDoc, which AddNewDocTab has just set to the new
                ' document.
                LoadProgram(Doc_Win(iDoc_Ct).Tab, Doc_Win(iDoc_Ct).Name)

            Else 'Load existing Program into document in current tab

                ' Reusing the current tab: the three variable lists are cut back to one empty slot
                ' with a count of 0 before the new file is put in.
                With CTLe(iActiveDoc)
                    .GlobalUV = New USER_VAR(0) {}
                    .iGlobalUV_Ct = 0
                    .LocalUV = New USER_VAR(0) {}
                    .iLocalUV_Ct = 0
                    .ProgUV = New USER_VAR(0) {}
                    .iProgUV_Ct = 0
                    .rtbEditor.Modified = False
                End With ' CTLe(iActiveDoc)
                PutDocInCurDocTab(strNewFileName)

            End If  'bNewTab

            ' Both paths end with the lists, watch window and buttons refreshed, and the document
            ' in global, not-programming mode.
            Fill_Program_Labels()
            FillWatchWindow()
            SelectButtons()

            bGlobal(iActiveDoc) = True
            bPgmming(iActiveDoc) = False
            btnStartPgmming.Text = "Start Programming"


            bLoaded = True

        End If

    End Sub

    ''' <summary>
    ''' Reads strFile line by line into the active document's editor. An empty name or a missing
    ''' file does nothing, and iDocNum is not used.
    ''' </summary>
    Private Sub LoadProgram(ByVal iDocNum As Integer, _
                            ByVal strFile As String)

        '**************************************

        If strFile.Length > 0 Then

            If (My.Computer.FileSystem.FileExists(strFile)) Then
                Dim acc, aTEN As Boolean
                Dim IDev As Integer
                Dim FileNum As Integer
                Dim strText As String
                Dim sFile As FileInfo

                ' The extension is taken from the active document's name, not from strFile.
                sFile = My.Computer.FileSystem.GetFileInfo(Doc_Win(iActiveDoc).Name)
                Select Case sFile.Extension

                    Case ".mxt"
                        IDev = 3
                    Case ".axt"
                        IDev = 2
                    Case ".ixt"
                        IDev = 1
                    Case Else
                        IDev = ANSI_Win(iActiveCom).Device
                End Select

                ' Whatever the extension gave, IDev is set to 1 here, so every loaded document
                ' gets device 1 and SelectButtons takes the device-1 branch.
                IDev = 1

                Doc_Win(iActiveDoc).Device = IDev

                ' Called after Device is set, so the editor sees the new device.
                CTLe(iActiveDoc).SetDeviceSettings()

                With CTLe(iActiveDoc)
                    .iIndentLevel = 0
                    ' Auto-indent and tab expansion are switched off while the file is loaded and
                    ' put back after it.
                    acc = .DOCView.AIndnt
                    aTEN = .DOCView.TabEn
                    .DOCView.AIndnt = False
                    .DOCView.TabEn = False
                    bPgmming(iActiveDoc) = False
                    bGlobal(iActiveDoc) = True

                    ' Classic VB file I/O: FreeFile gives an unused file number, and LineInput
                    ' returns each line without its line ending.
                    FileNum = FreeFile()
                    FileOpen(FileNum, strFile, OpenMode.Input)

                    Do While Not EOF(FileNum)

                        strText = LineInput(FileNum)

                        ' After each line, the indent level is reset and undo history is cleared
                        ' until CanUndo is False, so the load cannot be undone.
                        MakeLoad_Cmd(strText, "", True, False)
                        Dim rtb As RichTextBoxEx = CTLe(iActiveDoc).rtbEditor
                        CTLe(iActiveDoc).iIndentLevel = 0
                        Do While rtb.CanUndo
                            rtb.ClearUndo()
                        Loop
                    Loop
                    ' FileClose takes an array of file numbers.
                    Dim FILES() As Integer = {FileNum}
                    FileClose(FILES)
                    ' A freshly loaded file is marked unmodified.
                    .rtbEditor.Modified = False
                    .DOCView.AIndnt = acc
                    .DOCView.TabEn = aTEN

                End With ' CTLe(iActiveDoc)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds a terminal tab for comm window iCt and records its tab number in ANSI_Win and TabType,
    ''' the same way document tabs are recorded.
    ''' </summary>
    Private Sub AddNewTermTab(ByVal iCt As Integer, ByVal strName As String)

        With tbEditor_Terminal

            iTabCt += 1
            ReDim Preserve TBP(iTabCt)
            TBP(iTabCt) = New TabPage
            .TabPages.Add(TBP(iTabCt))

            ANSI_Win(iCt).Tab = iTabCt

            ReDim Preserve TabType(iTabCt)
            TabType(iTabCt).Type = TabID.eCommunication
            TabType(iTabCt).TypePtr = iCt

            TBP(iTabCt).Text = ANSI_Win(iCt).Window.Name

            tbEditor_Terminal.SelectedIndex = ANSI_Win(iCt).Tab - 1
            Configure_Main_Menu(TabID.eCommunication)
            ReDim Preserve CTLt(iCt)
            ' iActiveCom is set to iCt while the terminal control is created and added. Afterwards
            ' the earlier value is restored, or 1 is used if none was set yet (0).
            Dim iActiveDevice As Integer = iActiveCom
            iActiveCom = iCt
            CTLt(iCt) = New userctlTerminal
            CTLt(iCt).Left = 1
            CTLt(iCt).Top = 3
            CTLt(iCt).Height = TBP(iTabCt).Height
            ' The terminal control is sized to fill its tab page, two pixels narrower than the
            ' page.
            CTLt(iCt).Width = TBP(iTabCt).Width - 2
            CTLt(iCt).Height = TBP(iTabCt).Height
            With TBP(iTabCt).Controls
                iActiveCom = iCt
                .Add(CTLt(iCt))

            End With
            If iActiveDevice = 0 Then
                iActiveCom = 1
            Else
                iActiveCom = iActiveDevice
            End If


        End With


    End Sub


End Class
