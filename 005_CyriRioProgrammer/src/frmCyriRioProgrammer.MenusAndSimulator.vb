Option Explicit On
Imports System
Imports System.Drawing
Imports CommPort
Imports RTBExVB
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class frmCyriRioProgrammer
    Inherits System.Windows.Forms.Form

    Private Sub Close_Tab(ByVal iTab As Integer)                                ' Close tab (MUST NOT BE PARENT [Document] TAB) - does NOT actually close the file
        Dim bChangeTerminal As Boolean = False                                  ' Change Active Tab?
        Dim iTabType As Integer
        Dim i As Integer
        For i = 1 To iTabCt
            If i = iTab Then                                                                         ' Tab to be removed found
                bChangeTerminal = True
                If TabType(iTab).Type = TabID.eDocument Then                                                       ' processing Editor
                    iTabType = 1
                    If Doc_Win(TabType(iTab).TypePtr).Changed Then
                        QuerySaveEdit(TabType(iTab).TypePtr, Doc_Win(TabType(iTab).TypePtr).Name)    ' Check to single save
                    End If
                    ' Remove Editor
                    For X As Integer = TabType(iTab).TypePtr To (CTLe.Length - 1)
                        ' The last slot has no successor, so it is left as a duplicate until the
                        ' ReDim below trims it.
                        If X + 1 <= CTLe.Length - 1 Then
                            CTLe(X) = CTLe(X + 1)
                            ' Each editor after the removed one moves down a slot, so its stored
                            ' document number drops by one to match.
                            CTLe(X).iDocNum -= 1
                        End If
                    Next X
                    For X As Integer = TabType(iTab).TypePtr To (Doc_Win.Length - 1)
                        If X + 1 <= Doc_Win.Length - 1 Then
                            Doc_Win(X) = Doc_Win(X + 1)
                            Doc_Win(X).Tab -= 1
                        End If
                    Next X
                    ' The counters never go below zero, and each array is resized to count + 1
                    ' because slot 0 is kept.
                    If iDoc_Ct > 0 Then iDoc_Ct -= 1
                    ReDim Preserve Doc_Win(iDoc_Ct)
                    ReDim Preserve CTLe(iDoc_Ct)
                    If iActiveDoc > 0 Then iActiveDoc -= 1
                Else                                                                                ' processing Terminal
                    iTabType = 2
                    ' Disconnects the active terminal before the terminal arrays are shifted down.
                    CTLt(iActiveCom).Connect_Comm(False)
                    For X As Integer = TabType(iTab).TypePtr To (CTLt.Length - 1)
                        If X + 1 <= CTLt.Length - 1 Then
                            ' The index is decremented before the move, so the shifted terminal
                            ' carries its new position.
                            CTLt(X + 1).iComCt -= 1
                            CTLt(X) = CTLt(X + 1)
                        End If
                    Next X
                    For X As Integer = TabType(iTab).TypePtr To (ANSI_Win.Length - 1)
                        If X + 1 <= ANSI_Win.Length - 1 Then
                            ANSI_Win(X) = ANSI_Win(X + 1)
                            ANSI_Win(X).Tab -= 1
                        End If
                    Next X
                    If iComm_Ct > 0 Then iComm_Ct -= 1
                    ReDim Preserve ANSI_Win(iComm_Ct)
                    ReDim Preserve CTLt(iComm_Ct)
                    If iActiveCom > 0 Then iActiveCom -= 1
                End If
            End If
            ' Once the closed tab is found, every later TabType entry moves down one place. Only
            ' entries of the same kind as the closed tab get their TypePtr lowered, because only
            ' that kind's array was shifted.
            If bChangeTerminal Then                                                              ' shift Tabs down if changing
                ' The final TabType entry has no successor and is dropped by the ReDim that
                ' follows.
                If i < (TabType.Length - 1) Then
                    TabType(i) = TabType(i + 1)
                    If iTabType = TabType(i).Type Then TabType(i).TypePtr -= 1
                End If
            End If
        Next i
        If bChangeTerminal Then                                                                  ' remove Tab if changing
            If iTabCt > 0 Then iTabCt -= 1
            ReDim Preserve TabType(iTabCt)
            ' TabType is 1-based but TabPages is 0-based, so tab 3 is TabPages index 2.
            tbEditor_Terminal.TabPages.RemoveAt(iTab - 1)
        End If
        iSelectedTab = tbEditor_Terminal.SelectedIndex + 1
        Configure_Main_Menu(TabType(iSelectedTab).Type)
    End Sub

    Private Sub Load_Settings()                                                 ' Open Setup File (Load default values if no file found)
        ' Load User Settings
        GetSetupInfo()

        ' Turn Drive Signal Off
        ReDim bPgmming(0)
        ReDim bGlobal(0)
        bPgmming(0) = False
        bGlobal(0) = True

        Set_Views()

        bFileLoading = False
        InitSettings()

        ' A saved position of -1 means none was stored, and the form keeps its default placement.
        If lCyriRioPgmmr_Left <> -1 And lCyriRioPgmmr_Top <> -1 Then
            Me.Left = lCyriRioPgmmr_Left
            Me.Top = lCyriRioPgmmr_Top
        End If
        Setup_Preferences()

        ' Select Doc tabs view and highlight first doc (current)
        tbEditor_Terminal.SelectedIndex = 0
        ' The first tab decides the starting state. Breakpoints are enabled only when it is an
        ' editor.
        If TabType(1).Type = TabID.eDocument Then
            iActiveDoc = TabType(1).TypePtr
            tsbtnBP.Enabled = True
        Else
            iActiveCom = TabType(1).TypePtr
            tsbtnBP.Enabled = False
        End If
        Configure_Main_Menu(TabType(1).Type)

        ' Fill Program Labels
        Fill_Program_Labels()

        ' Update Input Buttons
        SelectButtons()

        strResponse = ""

        iFindCt = 0                                                             ' although set in findform at startup
        iReplaceCt = 0

        cboGraphType.SelectedIndex = 0
    End Sub

    Private Sub cut_Click(ByVal sender As Object, _
                          ByVal e As System.EventArgs) Handles cut.Click, tsbtnCut.Click

        With CTLe(iActiveDoc).rtbEditor
            ' Cut acts only when text is selected.
            If .SelectionLength > 0 Then .Cut()
        End With
    End Sub

    Private Sub copy_Click(ByVal sender As Object, _
                           ByVal e As System.EventArgs) Handles copy.Click, tsbtnCopy.Click

        If TabType(iSelectedTab).Type = TabID.eDocument Then                                                  ' in editor
            With CTLe(iActiveDoc).rtbEditor
                If .SelectionLength > 0 Then .Copy()
            End With
        Else                                                                                    ' in Terminal
            With CTLt(iActiveCom).vellenoComm
                ' The terminal selection is copied only when it is not empty.
                If .SelLength > 0 Then
                    Clipboard.Clear()
                    Clipboard.SetText(strParseCopy(.SelText), TextDataFormat.Text)
                End If
            End With
        End If
    End Sub

    Private Function strParseCopy(ByVal strTerm As String) As String            ' Copy highlighted input to clipboard
        Dim strReturn As String = ""

        ' Empty input returns an empty string.
        If strTerm.Length = 0 Then Return strReturn

        For x As Integer = 1 To strTerm.Length
            ' A CR goes in front of every LF, so "A" LF "B" becomes "A" CR LF "B". Text that
            ' already has CR LF comes out as CR CR LF.
            If Mid(strTerm, x, 1) = vbLf Then
                strReturn = strReturn & vbCr
            End If
            strReturn = strReturn & Mid(strTerm, x, 1)
        Next x

        Return strReturn
    End Function

    Private Sub paste_Click(ByVal sender As Object, _
                            ByVal e As System.EventArgs) Handles paste.Click, tsbtnPaste.Click

        If TabType(iSelectedTab).Type = TabID.eDocument Then                                                  ' in editor
            With CTLe(iActiveDoc)
                .PasteClipboard()
            End With
        Else                                                                                    ' in Terminal
            ' The clipboard's text goes to the device.
            If Clipboard.ContainsText Then CTLt(iActiveCom).Send_To_Comm(Clipboard.GetText, True)
        End If
    End Sub

    Private Sub mnuUpgrade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpgrade.Click
        Dim dr As DialogResult
        dr = drGet_File(2, 4, strUpgd_File)
        ' Yes means an accepted file, No means the wrong file type, and anything else means the
        ' user cancelled.
        If dr = Windows.Forms.DialogResult.Yes Then
            If strUpgd_File.Length > 0 Then
                dr = frmUnlock.ShowDialog(Me)
                ' The upgrade dialog opens only after the unlock dialog returns OK. A No result
                ' from the upgrade dialog reports a failure.
                If dr = Windows.Forms.DialogResult.OK Then
                    dr = frmUpgrade.ShowDialog(Me)
                    ' Under Mono a dialog that disposes itself leaves its owner disabled.
                    Me.Enabled = True
                    If dr = Windows.Forms.DialogResult.No Then
                        MDMsgBox("Update Firmware Failed." & vbCr _
                          & "Make sure Drive is properly" & vbCr _
                          & "CONNECTED and in UPGRADE Mode and try again.", MsgBoxStyle.Exclamation, "Upgrading")
                    End If
                End If
            End If
        ElseIf dr = Windows.Forms.DialogResult.No Then                                                                        ' Wrong Type file Selected
            MDMsgBox("Illegal File Selected!" & vbCr & "Select ""LMDxM-----.SEM"" and try again.", MsgBoxStyle.Exclamation, "Upgrading")
        Else
            ' Nothing Selected
        End If
    End Sub

    Private Sub tsbtnClearTerminal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnClearTerminal.Click
        CTLt(iActiveCom).vellenoComm.ctlText = ""                                   ' clear terminal
    End Sub

    Private Sub tsbtnProperties_Click(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles tsbtnProperties.Click
        ' SelectedIndex is 0-based while TabType is 1-based, hence the + 1.
        If TabType(tbEditor_Terminal.SelectedIndex + 1).Type = TabID.eDocument Then
            CTLe(iActiveDoc).Get_Set_Editor_Settings()
        Else
            CTLt(iActiveCom).Get_Set_Terminal_Settings(sender)
        End If
    End Sub

    Private Sub tsbtnErrorLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnErrorLog.Click
        With CTLe(iActiveDoc)
            For i As Integer = 1 To .iErCt
                txtPrintConsole.SelectedText = Format(.ErLog(i).ErrLine, "00000") & ": " & _
                                                "[" & .ErLog(i).Er.ToString & "] - " & .ErLog(i).ErrMsg & vbCrLf
            Next i
        End With
    End Sub

    Private Sub tsbtnStackViewer_Click(sender As System.Object, e As System.EventArgs) Handles tsbtnStackViewer.Click
        frmStackViewer.Show()
    End Sub

    Private Sub txtPosition_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPosition.TextChanged
        ' bLoaded keeps the handler from acting while the form is still being set up.
        If bLoaded Then
            With txtPosition
                If IsNumeric(.Text) Then
                    .ForeColor = Color.Black
                    lCurPos = Val(.Text)
                    CTLe(iActiveDoc).strReadSet_Var(False, "P", .Text, True)
                Else
                    ' Non-numeric text is shown in red, and the last valid position and simulator
                    ' variable stay unchanged.
                    .ForeColor = Color.Red
                End If
            End With
        End If
    End Sub

    Private Sub tsmnuCopy_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles tsmnuPosCopy.Click
        Clipboard.Clear()
        Clipboard.SetText(txtPosition.Text)
    End Sub

    Private Sub tsmnuPaste_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles tsmnuPosPaste.Click
        If Clipboard.ContainsText() Then
            ' Non-numeric clipboard text is ignored.
            If IsNumeric(Clipboard.GetText) Then
                txtPosition.Text = Clipboard.GetText
                lCurPos = Val(txtPosition.Text)
                CTLe(iActiveDoc).strReadSet_Var(False, "P", txtPosition.Text, True)
            End If
        End If
    End Sub

    Private Sub tsmnuSetZero_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles tsmnuPosSetZero.Click
        txtPosition.Text = "0"
        lCurPos = 0
        CTLe(iActiveDoc).strReadSet_Var(False, "P", txtPosition.Text, True)
    End Sub

    Private Sub tsmnuVelCopy_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles tsmnuVelCopy.Click
        Clipboard.Clear()
        Clipboard.SetText(txtVelocity.Text)
    End Sub

    Private Sub tsmnuVelPaste_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles tsmnuVelPaste.Click
        If Clipboard.ContainsText() Then
            If IsNumeric(Clipboard.GetText) Then
                txtVelocity.Text = Clipboard.GetText
                lCurVel = Val(txtVelocity.Text)
                CTLe(iActiveDoc).strReadSet_Var(False, "V", txtVelocity.Text, True)
                ' The "mv" flag follows velocity: "0" when the velocity is zero and "1" otherwise.
                If lCurVel = 0 Then
                    CTLe(iActiveDoc).strReadSet_Var(False, "mv", "0", True)
                Else
                    CTLe(iActiveDoc).strReadSet_Var(False, "mv", "1", True)
                End If
            End If
        End If
    End Sub

    Private Sub tsmnuVelSetZero_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) Handles tsmnuVelSetZero.Click
        txtVelocity.Text = "0"
        lCurVel = 0
        CTLe(iActiveDoc).strReadSet_Var(False, "V", txtVelocity.Text, True)
        ' Zeroing velocity also clears the "mv" flag so the two stay consistent.
        CTLe(iActiveDoc).strReadSet_Var(False, "mv", "0", True)
    End Sub

    Private Sub txtPrintConsole_KeyPress(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.KeyPressEventArgs) _
                            Handles txtPrintConsole.KeyPress

        ' Keys are used only while a program input is waiting. Only digit keys are collected.
        If bInputPending Then
            If e.KeyChar = ControlChars.Cr Then
                bInputPending = False
                ' The "if" flag is cleared before the typed value is written to the waiting
                ' variable.
                CTLe(iActiveDoc).strReadSet_Var(False, "if", "0", True)
                CTLe(iActiveDoc).strReadSet_Var(False, strInputVar, CInt(Val(strInputResponse)).ToString, True)
            Else
                If IsNumeric(e.KeyChar) Then
                    strInputResponse &= e.KeyChar
                End If
            End If
        End If
    End Sub

    Private Sub lblAnalog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAnalog.Click
        Dim iActive As Integer
        Dim Port As Integer
        Dim iCount As Integer
        Dim InData As Single

        Port = INPS(iLine).Type
        ' Type 0 is handled the same as port 9.
        If Port = 0 Then Port = 9
        iActive = INPS(iLine).Active

        ' The label text decides which way to convert: units to counts, or counts back to units.
        If lblAnalog.Text = "Analog" Or lblAnalog.Text = "Volts In" Or lblAnalog.Text = "mA In" Then          ' Set to digital, need to convert to digital values
            InData = CSng(nudAnalogIn.Value)
            If Port = 9 Then                                                    ' Analog-9 Input?
                ' 4095 counts span the full scale. For example, 2.5 with a maximum of 5 gives 2.5
                ' / 5 * 4095 = 2047.5, rounded to 2048.
                iCount = Math.Round(InData / CSng(nudAnalogIn.Maximum) * 4095)
            Else
                ' The mA span is Maximum minus Minimum. 4 to 20 mA maps onto counts 205 to 4095
                ' (205 for the 4 mA offset): 12 mA gives (12 - 4) / 16 * 3890 + 205 = 2150.
                If nudAnalogIn.Minimum = 4 Then                                 ' if mA
                    iCount = Math.Round((InData - 4) / CSng((nudAnalogIn.Maximum - nudAnalogIn.Minimum)) * (4095 - 205)) + 205
                    nudAnalogIn.Minimum = 205
                Else                                                            ' Volts
                    iCount = Math.Round(InData / CSng((nudAnalogIn.Maximum - nudAnalogIn.Minimum)) * 4095)
                    nudAnalogIn.Minimum = 0
                End If
            End If

            lblAnalog.Text = "Counts"
            ' The Minimum is changed before the Maximum, and the Value is set only once both
            ' limits hold the counts range.
            nudAnalogIn.Maximum = 4095
            nudAnalogIn.Value = iCount
            nudAnalogIn.Increment = 1
            nudAnalogIn.DecimalPlaces = 0
        Else                                                                    ' Convert Count to display
            iCount = System.Convert.ToInt32(nudAnalogIn.Value)
            If Port = 9 Then
                lblAnalog.Text = "Volts In"
                If iActive = 0 Then
                    ' This divides by the counts Maximum (4095) before it is replaced. For
                    ' example, 2048 / 4095 * 5 is about 2.501 V. Active 0 uses a 0 to 5 V scale,
                    ' and any other value uses 0 to 10 V.
                    InData = (iCount / System.Convert.ToSingle(nudAnalogIn.Maximum) * 5.0)
                    nudAnalogIn.Maximum = 5
                Else
                    InData = (iCount / System.Convert.ToSingle(nudAnalogIn.Maximum) * 10.0)
                    nudAnalogIn.Maximum = 10
                End If
                nudAnalogIn.Minimum = 0
            Else                                                                ' mA
                lblAnalog.Text = "mA In"
                If iActive = 0 Then
                    InData = (iCount / System.Convert.ToSingle(nudAnalogIn.Maximum) * 20.0)
                    nudAnalogIn.Maximum = 20
                    nudAnalogIn.Minimum = 0
                Else
                    ' The 205-count offset is removed before scaling onto 4 to 20 mA, and the floor
                    ' becomes 4 mA.
                    InData = ((iCount - 205) / (System.Convert.ToSingle(nudAnalogIn.Maximum) - 205) * 16.0 + 4.0)
                    nudAnalogIn.Maximum = 20
                    nudAnalogIn.Minimum = 4
                End If
            End If

            ' Units are shown to three decimals with a 0.001 step. Counts use whole steps.
            nudAnalogIn.Value = Math.Round(CDbl(InData), 3)
            nudAnalogIn.Increment = 0.001D
            nudAnalogIn.DecimalPlaces = 3
        End If
    End Sub

    Private Sub mnuUseCurrent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUseCurrent.Click
        iComm_Ct += 1
        ReDim Preserve ANSI_Win(iComm_Ct)
        ' The new terminal slot takes its settings from the active terminal.
        ANSI_Win(iComm_Ct) = ANSI_Win(iActiveCom)
        ' The count is appended to the name, so "Terminal1" becomes "Terminal1(3)" when there are
        ' three terminals.
        ANSI_Win(iComm_Ct).Window.Name = ANSI_Win(iActiveCom).Window.Name & "(" & iComm_Ct.ToString & ")"
        ' The new tab starts disconnected.
        ANSI_Win(iComm_Ct).Connected = False
        AddNewTermTab(iComm_Ct, ANSI_Win(iComm_Ct).Window.Name)
    End Sub

    Private Sub mnuUseDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUseDefaults.Click
        iComm_Ct += 1
        ReDim Preserve ANSI_Win(iComm_Ct)
        ' Slot 0 holds the default terminal settings.
        ANSI_Win(iComm_Ct) = ANSI_Win(0)
        ANSI_Win(iComm_Ct).Window.Name = "Terminal" & iComm_Ct.ToString
        AddNewTermTab(iComm_Ct, ANSI_Win(iComm_Ct).Window.Name)
    End Sub

    Private Sub mnuErrorLists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuErrorLists.Click
        frmErrorLists.Show()
    End Sub

    Private Sub mnuFindComm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFindComm.Click
        frmFindCommSetting.ShowDialog(Me)
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Upload and Download run frmUpDnLoad between the device and the active program when a program
    ''' tab is selected, otherwise with a file chosen here.
    ''' </summary>
    Private Sub mnuUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUpload.Click, mnuDownload.Click
        bUpLd = (sender Is mnuUpload)
        strFrom = ""
        strTo = ""
        If TabType(iSelectedTab).Type = TabID.eDocument Then
            If bUpLd Then strTo = Doc_Win(iActiveDoc).Name Else strFrom = Doc_Win(iActiveDoc).Name
        ElseIf drGet_File(If(bUpLd, SAVE_FILE, OPEN_FILE), UPDNFILE, strSrcDestFile) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        frmUpDnLoad.ShowDialog(Me)
        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Capture writes what the terminals receive to a file chosen here, until Stop Capture; Pause
    ''' Capture holds and resumes it.
    ''' </summary>
    Private Sub mnuCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCapture.Click
        If drGet_File(SAVE_FILE, CAPTUREFILE, strCAPT_FileName) = Windows.Forms.DialogResult.Yes Then
            If iCapt_FileNum > 0 Then FileClose(iCapt_FileNum)
            iCapt_FileNum = FreeFile()
            FileOpen(iCapt_FileNum, strCAPT_FileName, OpenMode.Output)
            bCapture_OK = True
            mnuPauseCapture.Checked = False
            mnuPauseCapture.Visible = True
            mnuStopCapture.Visible = True
        End If
    End Sub

    Private Sub mnuPauseCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPauseCapture.Click
        bCapture_OK = Not bCapture_OK
        mnuPauseCapture.Checked = Not bCapture_OK
    End Sub

    Private Sub mnuStopCapture_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStopCapture.Click
        bCapture_OK = False
        FileClose(iCapt_FileNum)
        iCapt_FileNum = 0
        mnuPauseCapture.Visible = False
        mnuStopCapture.Visible = False
    End Sub

    Private Sub mnuFile_DropDownItemClicked(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) _
                                Handles mnuFile.DropDownItemClicked

        ' File history items are named by their index. Items with non-numeric names are ignored
        ' here.
        If IsNumeric(e.ClickedItem.Name) Then
            PutDocInCurDocTab(strFile_History(Val(e.ClickedItem.Name)))
        End If
    End Sub


    ''' <summary>
    ''' Enables the menu and toolbar items that act on the kind of tab selected (TabID): the editing
    ''' items for a program, the terminal items for a terminal.
    ''' </summary>
    Friend Sub Configure_Main_Menu(ByVal iTabType As Integer)
        Dim bDoc As Boolean = (iTabType = TabID.eDocument)
        For Each tsi As ToolStripItem In New ToolStripItem() {undo, redo, delete, find, findnext, replace, tsmEditor}
            tsi.Enabled = bDoc
        Next
        tsmTerminal.Enabled = Not bDoc
        tsbtnClearTerminal.Enabled = Not bDoc
        mnuCapture.Enabled = Not bDoc
    End Sub

    ''' <summary>
    ''' Fills the program selector with "no labels" and then the active program's labels, so that
    ''' item i is ProgUV(i).
    ''' </summary>
    Friend Sub Fill_Program_Labels()
        bLoadingPgmLbl = True
        With tscboSelectProgram
            .Items.Clear()
            .Items.Add("no labels")
            For i As Integer = 1 To CTLe(iActiveDoc).iProgUV_Ct
                .Items.Add(CTLe(iActiveDoc).ProgUV(i).UV_Name)
            Next
            .SelectedIndex = 0
            .Enabled = (.Items.Count > 1)
        End With
        bLoadingPgmLbl = False
    End Sub

    ''' <summary>
    ''' Shows the active program's watch list (1-based) with the values last stored.
    ''' </summary>
    Friend Sub FillWatchWindow()
        lvWatchList.Items.Clear()
        With Doc_Win(iActiveDoc)
            For i As Integer = 1 To .WatchCt
                lvWatchList.Items.Add(.WatchList(i).Name).SubItems.Add(.WatchList(i).Value)
            Next
        End With
    End Sub

    ''' <summary>
    ''' The program results (graph, print console, watch list, I/O) show while simulating a
    ''' program tab.
    ''' </summary>
    Friend Sub Init_Result_Window(ByVal bSimulate As Boolean)
        pnlPgmDisplay.Visible = bSimulate And (TabType(iSelectedTab).Type = TabID.eDocument)
    End Sub

    ''' <summary>
    ''' Lists the file history in the File menu after tssPrevFiles. The items are named by their
    ''' index in strFile_History, which mnuFile_DropDownItemClicked opens.
    ''' </summary>
    Friend Sub Fill_FileHistory()
        Dim iFirst As Integer = mnuFile.DropDownItems.IndexOf(tssPrevFiles) + 1
        Do While mnuFile.DropDownItems.Count > iFirst
            mnuFile.DropDownItems.RemoveAt(iFirst)
        Loop
        For i As Integer = 1 To iFile_History_Ct
            If strFile_History(i) <> "" Then
                mnuFile.DropDownItems.Add(New ToolStripMenuItem(i.ToString & " " & strFile_History(i)) With {.Name = i.ToString})
            End If
        Next
        tssPrevFiles.Visible = (mnuFile.DropDownItems.Count > iFirst)
    End Sub

    ''' <summary>
    ''' The Edit menu items that the editor's own menu holds too act on the active program through
    ''' the editor's routine, which tells them apart by Name.
    ''' </summary>
    Private Sub mnuEditItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles undo.Click, redo.Click, delete.Click, selall.Click, find.Click, findnext.Click, replace.Click
        CTLe(iActiveDoc).mnuEdit_ItemClicked(sender, New ToolStripItemClickedEventArgs(CType(sender, ToolStripItem)))
    End Sub

    Private Sub tsmEditor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmEditor.Click
        CTLe(iActiveDoc).Get_Set_Editor_Settings()
    End Sub

    Private Sub tsmTerminal_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmTerminal.Click
        CTLt(iActiveCom).Get_Set_Terminal_Settings(sender)
    End Sub

    Private Sub saveprefs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveprefs.Click
        WriteSetupInfo()
    End Sub

    Private Sub saveprefsas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveprefsas.Click
        CTLe(iActiveDoc).savesettingsas_Click(sender, e)
    End Sub

    Private Sub mnuLoadPrefs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLoadPrefs.Click
        If drGet_File(2, 3, strINI_FileName) = DialogResult.Yes Then
            strINI_FileName = strPref_FileName
            GetSetupInfo()
        End If
    End Sub

    Private Sub closetab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles closetab.Click
        Close_Tab(tbEditor_Terminal.SelectedIndex + 1)
        tbEditor_Terminal_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Add Watch (watch list menu and toolbar) asks for the name with frmAddWatch.
    ''' </summary>
    Private Sub addwatch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles addwatch.Click, tsbtnAddWatch.Click
        If frmAddWatch.ShowDialog(Me) = DialogResult.OK Then CTLe(iActiveDoc).AddToWatchList(strNewWatch.Trim)
        Me.Enabled = True
    End Sub

    Private Sub delwatch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles delwatch.Click
        If lvWatchList.SelectedIndices.Count > 0 Then
            With Doc_Win(iActiveDoc)
                For i As Integer = lvWatchList.SelectedIndices(0) + 1 To .WatchCt - 1
                    .WatchList(i) = .WatchList(i + 1)
                Next
                .WatchCt -= 1
                ReDim Preserve .WatchList(.WatchCt)
            End With
            FillWatchWindow()
        End If
    End Sub

    Private Sub pccopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pccopy.Click
        txtPrintConsole.Copy()
    End Sub

    Private Sub pcselall_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcselall.Click
        txtPrintConsole.SelectAll()
    End Sub

    Private Sub pcclear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcclear.Click
        txtPrintConsole.Clear()
    End Sub

    Private Sub tsbtnBP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnBP.Click
        CTLe(iActiveDoc).ToggleBrkPt()
    End Sub

    ''' <summary>
    ''' A watch renamed in the list watches the variable of the new name, if there is one.
    ''' </summary>
    Private Sub lvWatchList_AfterLabelEdit(ByVal sender As Object, ByVal e As LabelEditEventArgs) Handles lvWatchList.AfterLabelEdit
        If IsNothing(e.Label) Then Exit Sub
        wWatchEdit = Doc_Win(iActiveDoc).WatchList(e.Item + 1)
        wWatchEdit.Name = e.Label.Trim
        wWatchEdit.Value = CTLe(iActiveDoc).strReadSet_Var(True, wWatchEdit.Name, "", False)
        e.CancelEdit = True
        If wWatchEdit.Value <> "Error" Then
            Doc_Win(iActiveDoc).WatchList(e.Item + 1) = wWatchEdit
            FillWatchWindow()
        End If
    End Sub

#Region "Simulator"
    ''' <summary>
    ''' SIM shows the program results and lets the active program run or step; turning it off
    ''' stops the program. While it is on, MotionTmr samples the position and velocity.
    ''' </summary>
    Private Sub tsbtnSimulator_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnSimulator.Click
        tsbtnStop_Click(sender, e)
        MotTmrCtr = 0
        fCurTime = 0
        Chart1.Series(0).Points.Clear()
        MotionTmr.Enabled = tsbtnSimulator.Checked
        Init_Result_Window(tsbtnSimulator.Checked)
    End Sub

    ''' <summary>
    ''' A stopped program starts at the selected program label (or the first line), which is
    ''' highlighted as the next line to carry out, with an empty return stack.
    ''' </summary>
    Private Sub StartProgram()
        With CTLe(iActiveDoc)
            If .bPgmStopped Then
                .bPgmStopped = False
                iPushPopStack(False, True)
                bMSecDone = True
                SelectProgram()
            End If
        End With
        tsbtnStop.Enabled = True
    End Sub

    Private Sub tsbtnRun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnRun.Click
        StartProgram()
        With CTLe(iActiveDoc)
            .bPgmRunning = True
            .bPgmPaused = False
        End With
        tsbtnRun.Enabled = False
        tsbtnStepInto.Enabled = False
        tsbtnPause.Enabled = True
        RunPgmTmr.Start()
    End Sub

    ''' <summary>
    ''' Pause (or a breakpoint) holds the program on its highlighted line; Run or Step goes on
    ''' from there.
    ''' </summary>
    Private Sub tsbtnPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnPause.Click
        RunPgmTmr.Stop()
        With CTLe(iActiveDoc)
            .bPgmRunning = False
            .bPgmStepping = True
            .bPgmPaused = True
        End With
        tsbtnRun.Enabled = True
        tsbtnStepInto.Enabled = True
        tsbtnPause.Enabled = False
    End Sub

    Private Sub tsbtnStop_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnStop.Click
        RunPgmTmr.Stop()
        MSecTmr.Stop()
        bInputPending = False
        With CTLe(iActiveDoc)
            If .iHighlightedLine > 0 Then .Highlight_Line(.iHighlightedLine, False)
            .bPgmRunning = False
            .bPgmStepping = False
            .bPgmPaused = False
            .bPgmStopped = True
            .iPgmCurLine = 0
        End With
        tsbtnRun.Enabled = tsbtnSimulator.Checked
        tsbtnStepInto.Enabled = tsbtnSimulator.Checked
        tsbtnPause.Enabled = False
        tsbtnStop.Enabled = False
    End Sub

    ''' <summary>
    ''' The first step highlights the starting line; each further step carries it out.
    ''' </summary>
    Private Sub tsbtnStepInto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbtnStepInto.Click
        If CTLe(iActiveDoc).bPgmStopped Then
            StartProgram()
        Else
            RunLine()
        End If
        CTLe(iActiveDoc).bPgmStepping = Not CTLe(iActiveDoc).bPgmStopped
    End Sub

    ''' <summary>
    ''' Carries out one line at each tick, and pauses when the next line holds an active
    ''' breakpoint.
    ''' </summary>
    Private Sub RunPgmTmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles RunPgmTmr.Tick
        RunLine()
        With CTLe(iActiveDoc)
            If .bPgmStopped Or IsNothing(.BP) Then Exit Sub
            If .iPgmCurLine <= UBound(.BP) + 1 AndAlso .BP(.iPgmCurLine - 1).State = BPSTATE.BP_ACTIVE Then tsbtnPause_Click(sender, e)
        End With
    End Sub

    ''' <summary>
    ''' Carries out the highlighted line as far as the evaluator (rsltGetValue) and the return
    ''' stack go: BR and CL go to a program label when their condition after the comma holds (CL
    ''' pushes the line), RT returns, E ends, IV waits for a number typed into the print console,
    ''' H n waits n msec, and "[VA] name = expression" sets a variable. Any other line (motion,
    ''' I/O set-up, print, trips) is passed over. The next line is then highlighted. Nothing runs
    ''' while an input or a hold is pending.
    ''' </summary>
    Private Sub RunLine()
        Dim strLine As String
        Dim strName As String
        Dim iPtr As Integer = 1
        Dim iComma As Integer
        Dim FT As FIELD
        Dim GV As GETVAL
        If bInputPending Or Not bMSecDone Then Exit Sub
        With CTLe(iActiveDoc)
            strLine = strGetHighlightedline(.iPgmCurLine)
            Do
                FT = ftFindNextField(strLine, iPtr)
                iPtr += FT.Len
            Loop While FT.Type = FieldType.WSPC Or (FT.Field.ToLower = "va" And FT.Type = FieldType.VAR)
            strName = FT.Field
            Select Case strName.ToLower
                Case "br", "cl"
                    iComma = InStr(iPtr, strLine, ",")
                    If iComma = 0 OrElse rsltGetValue(strLine, iComma + 1).Value <> 0 Then
                        If iComma > 0 Then strLine = Mid(strLine, 1, iComma - 1)
                        GV = rsltGetValue(strLine, iPtr)
                        If GV.Value > 0 Then
                            If strName.ToLower = "cl" Then iPushPopStack(True)
                            .iPgmCurLine = CInt(GV.Value) - 1
                        End If
                    End If
                Case "rt"
                    .iPgmCurLine = iPushPopStack(False)
                Case "e"
                    tsbtnStop_Click(Nothing, Nothing)
                    Exit Sub
                Case "iv"
                    strInputVar = ftFindNextField(strLine, iPtr + 1).Field
                    strInputResponse = ""
                    .strReadSet_Var(False, "if", "1", True)
                    bInputPending = True
                    txtPrintConsole.Focus()
                Case "h"
                    GV = rsltGetValue(strLine, iPtr)
                    If GV.Value > 0 Then
                        bMSecDone = False
                        MSecTmr.Interval = CInt(GV.Value)
                        MSecTmr.Start()
                    End If
                Case Else
                    If FT.Type = FieldType.VAR And .mcRead_MCodeVar(strName).IVF <> "i" Then
                        GV = rsltGetValue(strLine, iPtr)
                        If GV.RightSide Then .strReadSet_Var(False, strName, GV.Value.ToString, True)
                    End If
            End Select
        End With
        HighlightNextLine()
        If CTLe(iActiveDoc).iPgmCurLine = 0 Then tsbtnStop_Click(Nothing, Nothing)
        Refresh_Sim_Values()
    End Sub

    ''' <summary>
    ''' Shows what the program set: the watch values, the position, the velocity and the outputs.
    ''' </summary>
    Private Sub Refresh_Sim_Values()
        With Doc_Win(iActiveDoc)
            For i As Integer = 1 To .WatchCt
                .WatchList(i).Value = CTLe(iActiveDoc).strReadSet_Var(True, .WatchList(i).Name, "", False)
            Next
        End With
        FillWatchWindow()
        txtPosition.Text = CTLe(iActiveDoc).strReadSet_Var(True, "P", "", False)
        txtVelocity.Text = CTLe(iActiveDoc).strReadSet_Var(True, "V", "", False)
        For Each ckb As CheckBox In New CheckBox() {ckbO1, ckbO2, ckbO3}
            ckb.Checked = (CTLe(iActiveDoc).strReadSet_Var(True, ckb.Text, "", False) <> "0")
        Next
    End Sub

    ''' <summary>
    ''' Ends a hold (H n).
    ''' </summary>
    Private Sub MSecTmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MSecTmr.Tick
        MSecTmr.Stop()
        bMSecDone = True
    End Sub

    ''' <summary>
    ''' Keeps one sample of time, position and velocity a tick, as many as the axes hold, and plots
    ''' the pair that the graph type names.
    ''' </summary>
    Private Sub MotionTmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MotionTmr.Tick
        If MotTmrCtr > UBound(fTAxis) Then Exit Sub
        fCurTime += MotionTmr.Interval / 1000.0!
        fTAxis(MotTmrCtr) = fCurTime
        lPAxis(MotTmrCtr) = CLng(lCurPos)
        lVAxis(MotTmrCtr) = CLng(lCurVel)
        Select Case cboGraphType.SelectedIndex
            Case 1
                Chart1.Series(0).Points.AddXY(lPAxis(MotTmrCtr), lVAxis(MotTmrCtr))
            Case 2
                Chart1.Series(0).Points.AddXY(fTAxis(MotTmrCtr), lVAxis(MotTmrCtr))
            Case 3
                Chart1.Series(0).Points.AddXY(fTAxis(MotTmrCtr), lPAxis(MotTmrCtr))
        End Select
        MotTmrCtr += 1
    End Sub

    ''' <summary>
    ''' The velocity box sets V and the moving flag mv, as its paste item does.
    ''' </summary>
    Private Sub txtVelocity_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVelocity.TextChanged
        If bLoaded Then
            With txtVelocity
                If IsNumeric(.Text) Then
                    .ForeColor = Color.Black
                    lCurVel = Val(.Text)
                    CTLe(iActiveDoc).strReadSet_Var(False, "V", .Text, True)
                    CTLe(iActiveDoc).strReadSet_Var(False, "mv", If(lCurVel = 0, "0", "1"), True)
                Else
                    .ForeColor = Color.Red
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' The I/O panel's inputs set the simulated input of their caption's name (1 on, 0 off), and
    ''' the analog box its input.
    ''' </summary>
    Private Sub ckbInput_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbI1.CheckedChanged, ckbI2.CheckedChanged, ckbI3.CheckedChanged, ckbI4.CheckedChanged, _
            ckbIO1.CheckedChanged, ckbIO2.CheckedChanged, ckbIO3.CheckedChanged, ckbIO4.CheckedChanged, ckbIO9.CheckedChanged, ckbIO10.CheckedChanged, ckbIO11.CheckedChanged, ckbIO12.CheckedChanged
        If bLoaded Then CTLe(iActiveDoc).strReadSet_Var(False, CType(sender, CheckBox).Text, If(CType(sender, CheckBox).Checked, "1", "0"), False)
    End Sub

    Private Sub nudAnalogIn_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudAnalogIn.ValueChanged, nudIO5.ValueChanged
        If bLoaded Then CTLe(iActiveDoc).strReadSet_Var(False, If(sender Is nudAnalogIn, "I5", "IO5"), CType(sender, NumericUpDown).Value.ToString, False)
    End Sub
#End Region

End Class
