' Edits the function-key captions and contents of the active terminal window, five keys per group,
' on a private copy; nothing reaches ANSI_Win(iActiveCom) until Done is pressed. Load copies the
' window's groups into strGrpName and strFunc, and Fill_Fields shows one group. While bLoaded is
' True, the TextChanged handlers write each edit back into the copy, and btnDone copies it back to
' the window and refreshes the terminal's keys. The shared iFunc_Index holds the key slot, 1 to 5,
' whose box was last focused or changed, and the menu, checksum, tab and copy handlers act on that
' slot. A tree view filled from an INI file lets a stored group, key, caption or contents be
' copied into the fields, found by parsing the tree node names.
Imports System.IO

Public Class frmFuncKeys
    ''' <summary>
    ''' Set by any edit made while bLoaded is True; btnDone copies the edited data back only when it
    ''' is set.
    ''' </summary>
    Dim bFunc_Changed As Boolean
    ''' <summary>
    ''' Group now shown, counted from 1; New_Group wraps it between 1 and the window's FuncGrpCt.
    ''' </summary>
    Dim iGrp As Integer
    ''' <summary>
    ''' Group names indexed by group number from 1; element 0 is left unused.
    ''' </summary>
    Dim strGrpName() As String
    ''' <summary>
    ''' Row (group - 1) * 5 + key holds one key, with column 1 the caption and column 2 the
    ''' contents; for group 2, key F3 is row 8. Row 0 and column 0 are unused.
    ''' </summary>
    Dim strFunc(,) As String = {}
    ''' <summary>
    ''' While False, the TextChanged handlers ignore changes, so filling the boxes from code neither
    ''' marks the data changed nor rewrites the copy.
    ''' </summary>
    Dim bLoaded As Boolean
    Dim bMore_Less As Boolean
    Dim bFuncTreeLoaded As Boolean
    Dim nodFunc As TreeNode
    ''' <summary>
    ''' Name of the tree node selected when the tree was last right-clicked, such as W1G2F3D, parsed
    ''' by the copy handlers.
    ''' </summary>
    Dim strSelectedKey As String
    Dim iSelectedFKey As Integer
    ''' <summary>
    ''' Added to the terminal number to build each terminal's node name; Fill_Function_Key_Tree sets
    ''' it to 0 before building, so names run W1, W2 and so on.
    ''' </summary>
    Private iWinCT As Integer = 0
    ''' <summary>
    ''' Keys per group assumed for terminals whose INI section gives no FButtons value.
    ''' </summary>
    Dim iButtonCt As Integer
    ''' <summary>
    ''' Keys per group for each terminal, indexed from 1 by terminal number.
    ''' </summary>
    Dim iButtons() As Integer
    ''' <summary>
    ''' Grows by the terminal count on every tree fill and sets the upper bound of iButtons.
    ''' </summary>
    Dim iBtnGrpCt As Integer
    Dim iBtnGrp As Integer
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        ' Starts the file choice from the current INI name; the tree is rebuilt from the name left
        ' in strPref_FileName only when the dialog returns Yes.
        strPref_FileName = strINI_FileName

        If drGet_File(2, 3, strPref_FileName) = DialogResult.Yes Then
            Fill_Function_Key_Tree(strPref_FileName)
        End If


    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Discards the edited copy: nothing is written back to the terminal window.
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Copies every group name, caption and contents back to the active window, along with the
    ''' group now shown, but only if something was edited, so switching groups without an edit does
    ''' not store the new group. The terminal's keys are refreshed either way.
    ''' </summary>
    Private Sub btnDone_Click(sender As Object, e As EventArgs) Handles btnDone.Click
        Dim iLcv As Integer
        With ANSI_Win(iActiveCom)
            If Me.bFunc_Changed Then
                .FuncGrp = Me.iGrp
                For iLcv = 1 To .FuncGrpCt * 5

                    ' True for the first key of each group, iLcv = 1, 6, 11; integer division then
                    ' gives group 1, 2, 3, since 6 \ 5 + 1 = 2.
                    If (iLcv - 1) Mod 5 = 0 Then

                        .FuncGrpName(iLcv \ 5 + 1) = Me.strGrpName(iLcv \ 5 + 1)

                    End If
                    .FuncKey(iLcv).Caption = Me.strFunc(iLcv, 1)
                    .FuncKey(iLcv).Data = Me.strFunc(iLcv, 2)
                Next
            End If
        End With
        CTLt(iActiveCom).Fill_Func_Keys()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Right button steps back a group, left steps forward; any other button leaves bDir False and
    ''' also steps forward.
    ''' </summary>
    Private Sub btnGroup_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles btnGroup.MouseUp
        Dim bDir As Boolean

        If e.Button = MouseButtons.Right Then

            bDir = True

        ElseIf e.Button = MouseButtons.Left Then

            bDir = False

        End If
        New_Group(bDir)

        ' Caption focus also sets iFunc_Index to 1 through its GotFocus handler, as New_Group has
        ' set bLoaded True again by now.
        Me.txtF1Caption.Focus()
    End Sub
    Private Sub frmFuncKeys_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated
        ' Focuses the caption of key iSelectedFKey when it is 1 to 5; any other value leaves focus
        ' alone.
        Select Case iSelectedFKey
            Case 1
                Me.txtF1Caption.Focus()
            Case 2
                Me.txtF2Caption.Focus()
            Case 3
                Me.txtF3Caption.Focus()
            Case 4
                Me.txtF4Caption.Focus()
            Case 5
                Me.txtF5Caption.Focus()
        End Select
    End Sub
    Private Sub frmFuncKeys_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        'no need to save if canceled
        Me.Dispose()
    End Sub
    Private Sub frmFuncKeys_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Hide_TreeView()
        ' bLoaded stays False while the arrays are filled and the boxes set, so those assignments
        ' do not count as edits.
        Me.bLoaded = False
        iGrp = 0
        ' Sized by the window's group count; with 3 groups strFunc gets rows 0 to 15 and keys use
        ' rows 1 to 15.
        ReDim strGrpName(ANSI_Win(iActiveCom).FuncGrpCt)
        ReDim strFunc(ANSI_Win(iActiveCom).FuncGrpCt * 5, 2)

        ' Load_Func_Data and Fill_Fields must come after the arrays are sized and the group number
        ' is set, since both index by them.
        iGrp = ANSI_Win(iActiveCom).FuncGrp
        Me.Load_Func_Data()
        Me.Fill_Fields()
        Me.Show()
        Me.bFunc_Changed = False
        bMore_Less = True
        bFuncTreeLoaded = False
        Me.bLoaded = True

        ' Focuses the caption of the key that iFunc_Index held when the form opened.
        Select Case iFunc_Index
            Case 1
                Me.txtF1Caption.Focus()
            Case 2
                Me.txtF2Caption.Focus()
            Case 3
                Me.txtF3Caption.Focus()
            Case 4
                Me.txtF4Caption.Focus()
            Case 5
                Me.txtF5Caption.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Shows the five keys of group iGrp from strFunc: with iGrp = 3, j = 10 and the boxes show
    ''' rows 11 to 15. Callers set bLoaded False first, so the TextChanged handlers don't treat this
    ''' as an edit.
    ''' </summary>
    Sub Fill_Fields()
        Dim i As Integer
        Dim j As Integer
        j = (iGrp - 1) * 5
        For i = 1 To 5
            Select Case i
                Case 1
                    Me.txtF1Caption.Text = Me.strFunc(j + i, 1)
                    Me.txtF1Contents.Text = Me.strFunc(j + i, 2)
                Case 2
                    Me.txtF2Caption.Text = Me.strFunc(j + i, 1)
                    Me.txtF2Contents.Text = Me.strFunc(j + i, 2)
                Case 3
                    Me.txtF3Caption.Text = Me.strFunc(j + i, 1)
                    Me.txtF3Contents.Text = Me.strFunc(j + i, 2)
                Case 4
                    Me.txtF4Caption.Text = Me.strFunc(j + i, 1)
                    Me.txtF4Contents.Text = Me.strFunc(j + i, 2)
                Case 5
                    Me.txtF5Caption.Text = Me.strFunc(j + i, 1)
                    Me.txtF5Contents.Text = Me.strFunc(j + i, 2)
            End Select
        Next
        Me.txtGroupName.Text = Me.strGrpName(Me.iGrp)
        Me.btnGroup.Text = "Group " & Me.iGrp.ToString

    End Sub
    Private Sub Hide_TreeView()
        ' Collapsed layout; lblMore_Click switches between this 468-wide form and a 700-wide one
        ' with the tree.
        lblMore.Text = "MORE"
        tvwFunctionGroups.Visible = False
        btnBrowse.Visible = False
        Me.Width = 468
    End Sub
    ''' <summary>
    ''' Copies the window's keys into strFunc and its group names into strGrpName; both arrays must
    ''' already be sized for FuncGrpCt groups.
    ''' </summary>
    Private Sub Load_Func_Data()
        Dim iLcv As Integer

        With ANSI_Win(iActiveCom)
            For iLcv = 1 To .FuncGrpCt * 5
                If (iLcv - 1) Mod 5 = 0 Then
                    ' For the first key of each group, iLcv / 5 has a fraction of 0.2, which CInt
                    ' rounds down: iLcv = 6 gives CInt(1.2) + 1 = 2, the same group number btnDone
                    ' gets with integer division.
                    strGrpName(CInt(iLcv / 5) + 1) = .FuncGrpName(CInt(iLcv / 5) + 1)
                End If
                strFunc(iLcv, 1) = .FuncKey(iLcv).Caption
                strFunc(iLcv, 2) = .FuncKey(iLcv).Data
            Next
        End With
    End Sub
    ''' <summary>
    ''' Inserts a caret token, chosen by the menu item's name, into the contents box of key
    ''' iFunc_Index, replacing its selection or going in at the caret; an unlisted name inserts an
    ''' empty string.
    ''' </summary>
    Private Sub mnuContents_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles mnuContents.ItemClicked
        Dim strMenuItemName As String
        Dim strText As String
        strMenuItemName = e.ClickedItem.Name
        strText = ""
        Select Case strMenuItemName
            Case "ctlc"
                strText = "^C"
            Case "bell"
                strText = "^G"
            Case "tab"
                strText = "^I"
            Case "lf"
                strText = "^J"
            Case "cr"
                strText = "^M"
            Case "crlf"
                strText = "^M^J"
            Case "esc"
                strText = "^["
            Case "pause1000"
                strText = "^p"
            Case "pause50"
                strText = "^m"
            Case "pause"
                strText = "^d"
            Case "repeat"
                strText = "^r"
            Case "capton"
                strText = "^c"
            Case "capoff"
                strText = "^o"
            Case "funckey"
                strText = "^f"
            Case "tmron"
                strText = "^t1"
            Case "tmroff"
                strText = "^t0"
            Case "cksum"
                ' The checksum character covers the contents before the caret, so it takes in what
                ' precedes the insertion point.
                strText = strCompute_CheckSum()
            Case "var"
                strText = "^v"
        End Select

        ' Only slots 1 to 5 take the text; with any other iFunc_Index nothing is inserted.
        Select Case iFunc_Index
            Case 1
                Me.txtF1Contents.SelectedText = strText

            Case 2
                Me.txtF2Contents.SelectedText = strText

            Case 3
                Me.txtF3Contents.SelectedText = strText

            Case 4
                Me.txtF4Contents.SelectedText = strText
            Case 5
                Me.txtF5Contents.SelectedText = strText

        End Select


    End Sub
    ''' <summary>
    ''' Sums the UTF-8 bytes of the current key's contents before SelectionStart and returns one
    ''' character, code 128 to 255, that brings the seven low bits of the total to zero. For "AB"
    ''' the sum is 131, -131 And &amp;H7F is 125, and Chr(253) is returned; 131 + 125 = 256, a
    ''' multiple of 128.
    ''' </summary>
    Private Function strCompute_CheckSum() As String
        Dim strData As String = ""
        Dim iLcv As Integer
        Dim iSum As Integer
        Dim iEndIndex As Integer
        Dim bDataBuffer() As Byte = New Byte() {0}
        Dim UE As New System.Text.UTF8Encoding()
        ' With no slot from 1 to 5, the text stays empty, iEndIndex stays 0 and the result is
        ' Chr(128).
        Select Case iFunc_Index
            Case 1
                iEndIndex = txtF1Contents.SelectionStart
                strData = txtF1Contents.Text
            Case 2
                iEndIndex = txtF2Contents.SelectionStart
                strData = txtF2Contents.Text
            Case 3
                iEndIndex = txtF3Contents.SelectionStart
                strData = txtF3Contents.Text
            Case 4
                iEndIndex = txtF4Contents.SelectionStart
                strData = txtF4Contents.Text
            Case 5

                iEndIndex = txtF5Contents.SelectionStart
                strData = txtF5Contents.Text
        End Select
        iSum = 0
        bDataBuffer = UE.GetBytes(strData)
        ' SelectionStart counts characters but indexes bytes here; the two match when every
        ' character before the caret encodes as one byte.
        For iLcv = 0 To iEndIndex - 1
            iSum = iSum + bDataBuffer(iLcv)
        Next
        Return (Chr((-iSum And &H7F) + &H80))

    End Function
    ''' <summary>
    ''' Returns the text of child node strCKey &amp; strSuffix under key node strCKey in nodGroup.
    ''' It returns an empty string when either node is missing, since a TreeNodeCollection lookup by
    ''' key gives Nothing for an unknown key.
    ''' </summary>
    Private Function strKeyText(nodGroup As TreeNode, strCKey As String, strSuffix As String) As String
        Dim nodKey As TreeNode = nodGroup.Nodes(strCKey)
        If nodKey Is Nothing OrElse nodKey.Nodes(strCKey & strSuffix) Is Nothing Then Return ""
        Return nodKey.Nodes(strCKey & strSuffix).Text
    End Function
    ''' <summary>
    ''' Copies from the tree into the fields for the menu item that sent the event: a whole group,
    ''' or one key's caption and contents, or just its caption or contents, into slot iFunc_Index.
    ''' Each assignment made while bLoaded is True also reaches strFunc through the TextChanged
    ''' handlers and resets iFunc_Index to that box's slot.
    ''' </summary>
    Private Sub cpycnt_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles cpygrp.MouseUp, cpyfunckey.MouseUp, cpycptn.MouseUp, cpycnt.MouseUp

        Dim strItem As String = sender.name

        Dim strFKey As String = ""
        Dim strCKey As String = ""
        Dim strDKey As String = ""

        Dim strKey As String = ""
        'find data in tree
        With Me.tvwFunctionGroups
            ' Node names nest by prefix: W1 for a terminal, W1G2 for its group, W1G2F3 for a key,
            ' and W1G2F3C and W1G2F3D for its caption and contents. Each level's name is therefore
            ' the text before the next marker letter; W1G2F3D gives strKey W1, strFKey W1G2 and
            ' strCKey W1G2F3.
            If Len(Me.strSelectedKey) > 0 Then
                strKey = Me.strSelectedKey
                ' A terminal node has no G, so strFKey and strCKey stay empty and every copy
                ' reports no selection.
                If InStr(1, Me.strSelectedKey, "G") Then

                    strKey = Mid(Me.strSelectedKey, 1, InStr(1, Me.strSelectedKey, "G") - 1)
                    strFKey = Mid(Me.strSelectedKey, 1)
                    ' A group node such as W1G2 has no F, leaving strFKey as the whole name and
                    ' strCKey empty: a group copy works, while the key copies report no selection.
                    If InStr(1, Me.strSelectedKey, "F") Then
                        strFKey = Mid(Me.strSelectedKey, 1, InStr(1, Me.strSelectedKey, "F") - 1)

                        strCKey = Mid(Me.strSelectedKey, 1)
                        strDKey = strCKey & "C"
                        If InStr(1, Me.strSelectedKey, "C") Then
                            strCKey = Mid(Me.strSelectedKey, 1, InStr(1, Me.strSelectedKey, "C") - 1)
                            strDKey = Mid(Me.strSelectedKey, 1)
                        End If
                        strDKey = strCKey & "D"
                        If InStr(1, Me.strSelectedKey, "D") Then
                            strCKey = Mid(Me.strSelectedKey, 1, InStr(1, Me.strSelectedKey, "D") - 1)
                            strDKey = Mid(Me.strSelectedKey, 1)
                        End If

                    End If
                End If

                Select Case strItem
                    Case "cpygrp"
                        ' A nonzero length counts as True here. A key node missing from the group
                        ' gives empty text.
                        If iFunc_Index >= 0 And Len(strFKey) Then
                            Me.txtGroupName.Text = .Nodes(strKey).Nodes(strFKey).Text
                            strCKey = strFKey & "F1"
                            Me.txtF1Caption.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "C")
                            Me.txtF1Contents.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "D")
                            strCKey = strFKey & "F2"
                            Me.txtF2Caption.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "C")
                            Me.txtF2Contents.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "D")
                            strCKey = strFKey & "F3"
                            Me.txtF3Caption.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "C")
                            Me.txtF3Contents.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "D")
                            strCKey = strFKey & "F4"
                            Me.txtF4Caption.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "C")
                            Me.txtF4Contents.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "D")
                            strCKey = strFKey & "F5"
                            Me.txtF5Caption.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "C")
                            Me.txtF5Contents.Text = strKeyText(.Nodes(strKey).Nodes(strFKey), strCKey, "D")
                        Else
                            MDMsgBox("No Group Selected", MsgBoxStyle.Information, "Function Key Setup")
                        End If
                    Case "cpyfunckey"
                        ' Len(strCKey) is nonzero only when a key, caption or contents node was
                        ' selected; Fill_Function_Key_Tree adds the C and D children looked up
                        ' here together with each key node.
                        If iFunc_Index >= 1 And Len(strCKey) Then
                            Select Case iFunc_Index
                                Case 1
                                    Me.txtF1Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                                    Me.txtF1Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                                Case 2
                                    Me.txtF2Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                                    Me.txtF2Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                                Case 3
                                    Me.txtF3Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                                    Me.txtF3Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                                Case 4
                                    Me.txtF4Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                                    Me.txtF4Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                                Case 5
                                    Me.txtF5Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                                    Me.txtF5Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                            End Select

                        Else
                            MDMsgBox("No Function Key Selected", MsgBoxStyle.Information, "Function Key Setup")
                        End If
                    Case "cpycptn"
                        If iFunc_Index >= 1 And Len(strCKey) Then
                            Select Case iFunc_Index
                                Case 1
                                    Me.txtF1Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                                Case 2
                                    Me.txtF2Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                                Case 3
                                    Me.txtF3Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                                Case 4
                                    Me.txtF4Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                                Case 5
                                    Me.txtF5Caption.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "C").Text
                            End Select

                        Else
                            MDMsgBox("No Function Key Selected", MsgBoxStyle.Information, "Function Key Setup")
                        End If
                    Case "cpycnt"
                        If iFunc_Index >= 1 And Len(strCKey) Then
                            Select Case iFunc_Index
                                Case 1
                                    Me.txtF1Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                                Case 2
                                    Me.txtF2Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                                Case 3
                                    Me.txtF3Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                                Case 4
                                    Me.txtF4Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                                Case 5
                                    Me.txtF5Contents.Text = .Nodes(strKey).Nodes(strFKey).Nodes(strCKey).Nodes(strCKey & "D").Text
                            End Select
                        Else
                            MDMsgBox("No Function Key Selected", MsgBoxStyle.Information, "Function Key Setup")
                        End If
                End Select
            End If
        End With
    End Sub
    ''' <summary>
    ''' Control names follow txtF&lt;n&gt;Contents, so the fifth character is the key number, which
    ''' converts implicitly to iFunc_Index; the whole text is then selected. Unlike the caption
    ''' handler, this runs even while bLoaded is False.
    ''' </summary>
    Private Sub txtF1_5Contents_GotFocus(sender As Object, e As EventArgs) Handles txtF1Contents.GotFocus, txtF2Contents.GotFocus, txtF3Contents.GotFocus, txtF4Contents.GotFocus, txtF5Contents.GotFocus
        With sender
            iFunc_Index = Mid(.name, 5, 1)
            .SelectionStart = 0
            .SelectionLength = .Text.length

        End With
    End Sub
    Private Sub txtF1_5Contents_TextChanged(sender As Object, e As EventArgs) Handles txtF1Contents.TextChanged, txtF2Contents.TextChanged, txtF3Contents.TextChanged, txtF4Contents.TextChanged, txtF5Contents.TextChanged
        If Me.bLoaded Then
            With sender
                iFunc_Index = Mid(.name, 5, 1)
                Me.bFunc_Changed = True
                ' Row for this key in the group shown: group 2, key 3 writes row 8, column 2.
                Me.strFunc((Me.iGrp - 1) * 5 + iFunc_Index, 2) = .Text
            End With
        End If

    End Sub
    ''' <summary>
    ''' Tab from a contents box goes to the next key's caption, wrapping from 5 to 1; Shift+Tab goes
    ''' back to the same key's caption. Marking the key handled and suppressed keeps the Tab out of
    ''' the box.
    ''' </summary>
    Private Sub txtF1_5Contents_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtF1Contents.KeyDown, txtF2Contents.KeyDown, txtF3Contents.KeyDown, txtF4Contents.KeyDown, txtF5Contents.KeyDown

        If e.KeyCode = Keys.Tab Then
            If Not e.Shift Then
                If iFunc_Index = 5 Then
                    iFunc_Index = 1
                Else
                    iFunc_Index = iFunc_Index + 1
                End If
            End If
            Select Case iFunc_Index
                Case 1
                    Me.txtF1Caption.Focus()
                Case 2
                    Me.txtF2Caption.Focus()
                Case 3
                    Me.txtF3Caption.Focus()
                Case 4
                    Me.txtF4Caption.Focus()
                Case 5
                    Me.txtF5Caption.Focus()
            End Select
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Sets the slot and selects all text only after loading, so focus set during Load leaves
    ''' iFunc_Index as it was.
    ''' </summary>
    Private Sub txtF1_5Caption_GotFocus(sender As Object, e As EventArgs) Handles txtF1Caption.GotFocus, txtF2Caption.GotFocus, txtF3Caption.GotFocus, txtF4Caption.GotFocus, txtF5Caption.GotFocus
        If Me.bLoaded Then
            With sender
                iFunc_Index = Mid(.name, 5, 1)
                .SelectionStart = 0
                .SelectionLength = .Text.length
            End With
        End If
    End Sub

    Private Sub txtF1_5Caption_TextChanged(sender As Object, e As EventArgs) Handles txtF1Caption.TextChanged, txtF2Caption.TextChanged, txtF3Caption.TextChanged, txtF4Caption.TextChanged, txtF5Caption.TextChanged
        If Me.bLoaded Then
            With sender
                iFunc_Index = Mid(.name, 5, 1)
                Me.bFunc_Changed = True
                ' Same row rule as for the contents, in column 1.
                Me.strFunc((Me.iGrp - 1) * 5 + iFunc_Index, 1) = .Text

            End With
        End If
    End Sub

    ''' <summary>
    ''' Tab from a caption goes to the same key's contents; Shift+Tab goes to the previous key's
    ''' contents, wrapping from 1 to 5. Together with the contents handler this makes a ring of ten
    ''' boxes.
    ''' </summary>
    Private Sub txtF1_5Caption_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtF1Caption.KeyDown, txtF2Caption.KeyDown, txtF3Caption.KeyDown, txtF4Caption.KeyDown, txtF5Caption.KeyDown
        If e.KeyCode = Keys.Tab Then
            If e.Shift Then
                If iFunc_Index = 1 Then
                    iFunc_Index = 5
                Else
                    iFunc_Index = iFunc_Index - 1
                End If
            End If
            Select Case iFunc_Index
                Case 1
                    Me.txtF1Contents.Focus()
                Case 2
                    Me.txtF2Contents.Focus()
                Case 3
                    Me.txtF3Contents.Focus()
                Case 4
                    Me.txtF4Contents.Focus()
                Case 5
                    Me.txtF5Contents.Focus()
            End Select
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Each expansion widens the form and rebuilds the tree from strINI_FileName, replacing any
    ''' file picked with Browse; collapsing only hides it.
    ''' </summary>
    Private Sub lblMore_Click(sender As Object, e As EventArgs) Handles lblMore.Click
        If lblMore.Text = "MORE" Then
            lblMore.Text = "LESS"
            tvwFunctionGroups.Visible = True
            btnBrowse.Visible = True
            Me.Width = 700
            Fill_Function_Key_Tree(strINI_FileName)
        Else
            lblMore.Text = "MORE"
            tvwFunctionGroups.Visible = False
            btnBrowse.Visible = False
            Me.Width = 468
        End If
    End Sub
    ''' <summary>
    ''' Writes the visible boxes into the copy for group iGrp before New_Group changes it, so the
    ''' group's text is kept even while bLoaded is False.
    ''' </summary>
    Private Sub Save_Func_Data()
        Dim iLcv As Integer

        Me.strGrpName(Me.iGrp) = Me.txtGroupName.Text

        For iLcv = 1 To 5
            Select Case iLcv
                Case 1
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 1) = Me.txtF1Caption.Text
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 2) = Me.txtF1Contents.Text
                Case 2
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 1) = Me.txtF2Caption.Text
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 2) = Me.txtF2Contents.Text
                Case 3
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 1) = Me.txtF3Caption.Text
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 2) = Me.txtF3Contents.Text
                Case 4
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 1) = Me.txtF4Caption.Text
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 2) = Me.txtF4Contents.Text
                Case 5
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 1) = Me.txtF5Caption.Text
                    Me.strFunc((Me.iGrp - 1) * 5 + iLcv, 2) = Me.txtF5Contents.Text
            End Select
        Next

    End Sub
    ''' <summary>
    ''' Changes group with wraparound: iBack True goes from 1 to FuncGrpCt and otherwise down by
    ''' one, and False goes from FuncGrpCt to 1 and otherwise up by one. bLoaded is False while the
    ''' old group is saved and the new one shown, so showing it is not counted as an edit.
    ''' </summary>
    Private Sub New_Group(ByVal iBack As Boolean)


        Me.bLoaded = False
        Call Me.Save_Func_Data()

        With ANSI_Win(iActiveCom)
            If iBack Then
                If iGrp = 1 Then

                    iGrp = .FuncGrpCt

                Else

                    iGrp = iGrp - 1

                End If
            Else
                If iGrp < .FuncGrpCt Then
                    iGrp = iGrp + 1
                Else
                    iGrp = 1
                End If
            End If
        End With
        Me.Fill_Fields()
        Me.bLoaded = True
    End Sub

    ''' <summary>
    ''' Tab leads to key 1's caption and Shift+Tab to key 5's contents, joining the group name to
    ''' the ring of key boxes.
    ''' </summary>
    Private Sub txtGroupName_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtGroupName.KeyDown
        If e.KeyCode = Keys.Tab Then
            If e.Shift Then
                Me.txtF5Contents.Focus()
            Else
                txtF1Caption.Focus()
            End If
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Group names are tracked live like the keys, and the change flag makes Done copy them back.
    ''' </summary>
    Private Sub txtGroupName_TextChanged(sender As Object, e As EventArgs) Handles txtGroupName.TextChanged
        If Me.bLoaded Then
            Me.bFunc_Changed = True
            Me.strGrpName(Me.iGrp) = Me.txtGroupName.Text
        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the tree from an INI file: one node per terminal section Comm_1 to Comm_n, a group
    ''' node under it per group, a key node per stored key, and caption and contents nodes under
    ''' each key. The node names follow the W/G/F/C/D scheme that cpycnt_MouseUp parses, and a file
    ''' that does not exist leaves the tree as it was.
    ''' </summary>
    Private Sub Fill_Function_Key_Tree(ByVal strPrefFile As String)

        Dim iTermCt As Integer
        Dim iGroupCt As Integer
        Dim iKeyOfst As Integer
        Dim iEncValue As Integer
        Dim iLcv As Integer
        Dim iSeperator As Integer
        Dim iFirstWin As Integer
        Dim iGroup As Integer
        Dim iFirstKey As Integer
        Dim iKeyLcv As Integer


        Dim strTermName As String = ""
        Dim strVersion(5) As String
        Dim strKey As String
        Dim strGroupKey As String = ""
        Dim strData As String
        Dim strGrpName As String
        Dim strDataKey As String
        Dim strTermKey As String
        ' Assigned before the reads below, none of which is given a file name.
        strIniFileName = strPrefFile
        If File.Exists(strIniFileName) Then
            strSecName = "CYRIRIO PROGRAMMER VERSION"
            strVersion(0) = GetIniString(strSecName, "Ver", "")
            strSecName = "uLynx TERMINAL VERSION"
            strVersion(1) = GetIniString(strSecName, "Ver", "")
            strSecName = "SEM Terminal VERSION"
            strVersion(2) = GetIniString(strSecName, "Ver", "")

            ' A programmer version entry selects the 5-key layout with keys numbered from 1.
            ' Without it, 10 keys per group are assumed and keys are numbered from 0, with
            ' iKeyOfst adding 1 to form the INI entry names.
            If strVersion(0).Length > 0 Then
                iButtonCt = 5
                iFirstKey = 1
                iKeyOfst = 0
            Else
                iButtonCt = 10
                iFirstKey = 0
                iKeyOfst = 1
            End If


            strSecName = "Setup"

            iTermCt = GetIniInt(strSecName, "CommCt", 1)
            Me.iBtnGrpCt = Me.iBtnGrpCt + iTermCt
            ReDim Preserve iButtons(Me.iBtnGrpCt)

            ' A CommCt of 0 leaves the tree uncleared.
            If iTermCt Then


                With Me.tvwFunctionGroups
                    .Nodes.Clear()
                    Me.iWinCT = 0
                    For iLcv = 1 To iTermCt
                        strSecName = "Comm_" & iLcv.ToString

                        iGroupCt = GetIniInt(strSecName, "FGroupCT", "1")
                        iEncValue = GetIniInt(strSecName, "FKeyEn", -1)
                        iButtons(iLcv) = GetIniInt(strSecName, "FButtons", Me.iButtonCt)
                        ' FKeyEn of 0 skips the terminal, while a missing entry gives -1 and the
                        ' terminal is included. Node names still use iLcv, so a skipped terminal
                        ' leaves a gap such as W1, W3.
                        If iEncValue Then

                            iGroup = 0
                            strTermKey = "W" & (iLcv + Me.iWinCT).ToString

                            strTermName = GetIniString(strSecName, ("Name"), ("Terminal" & iLcv.ToString))
                            .Nodes.Add(strTermKey, strTermName)

                            ' With 5 keys and 2 groups, iKeyLcv runs 1 to 10 and reads F1 to F10;
                            ' with 10 keys and 2 groups it runs 0 to 19 and reads F1 to F20.
                            For iKeyLcv = iFirstKey To iGroupCt * Me.iButtons(iLcv) - iKeyOfst

                                ' Marks the first key of a group. In the 5-key layout, iKeyLcv 1
                                ' and 6 give groups 0 and 1, named G1 and G2 and read from
                                ' FGrpName1 and FGrpName2; in the 10-key layout, 0 and 10 read
                                ' FGrpName0 and FGrpName1.
                                If (iKeyLcv - iFirstKey) Mod iButtons(iLcv) = 0 Then

                                    iGroup = iKeyLcv \ Me.iButtons(iLcv)

                                    strGroupKey = strTermKey & "G" & (iGroup + 1).ToString

                                    strGrpName = GetIniString(strSecName, "FGrpName" & (iGroup + iFirstKey).ToString, "")

                                    .Nodes.Item(strTermKey).Nodes.Add(strGroupKey, strGrpName)
                                End If
                                ' Key position within its group, counted from 1, so iKeyLcv = 7
                                ' with 5 keys gives F2 of G2.
                                iFirstWin = (iKeyLcv - iFirstKey) Mod (Me.iButtons(iLcv)) + 1

                                strKey = strGroupKey & "F" & iFirstWin.ToString

                                strDataKey = "F" & (iKeyLcv + iKeyOfst).ToString
                                strData = GetIniString(strSecName, strDataKey, "")
                                If strData <> "" Then
                                    ' The entry holds the caption and contents split by a tab or
                                    ' Chr(149), and adding both positions gives the position of
                                    ' whichever is present. "Open" & Chr(9) & "run" gives 5,
                                    ' caption "Open" and contents "run".
                                    iSeperator = InStr(1, strData, Chr(9))
                                    iSeperator = iSeperator + InStr(1, strData, Chr(149))
                                    .Nodes.Item(strTermKey).Nodes.Item(strGroupKey).Nodes.Add(strKey, ("F" & iFirstWin.ToString & ": " & Mid(strData, 1, iSeperator - 1)))

                                    If Len(strData) Then
                                        .Nodes.Item(strTermKey).Nodes.Item(strGroupKey).Nodes.Item(strKey).Nodes.Add(strKey & "C", (Mid(strData, 1, iSeperator - 1)))
                                        .Nodes.Item(strTermKey).Nodes.Item(strGroupKey).Nodes.Item(strKey).Nodes.Add(strKey & "D", (Mid(strData, iSeperator + 1)))
                                    Else
                                        .Nodes.Item(strTermKey).Nodes.Item(strGroupKey).Nodes.Item(strKey).Nodes.Add(strKey & "C", (""))
                                        .Nodes.Item(strTermKey).Nodes.Item(strGroupKey).Nodes.Item(strKey).Nodes.Add(strKey & "D", (""))


                                    End If

                                Else
                                    ' The first empty entry ends this terminal's keys, so no later
                                    ' key or group of it is added; iKeyLcv - 1 is stored in the
                                    ' last slot of iButtons.
                                    iButtons(Me.iBtnGrpCt) = iKeyLcv - 1
                                    Exit For
                                End If

                            Next


                        End If

                    Next
                    Me.iWinCT = Me.iWinCT + iTermCt
                End With
            End If
        End If
    End Sub
    ''' <summary>
    ''' Only a right click records the selected node's name, so the copy menu acts on the node that
    ''' is selected when the menu is opened.
    ''' </summary>
    Private Sub tvwFunctionGroups_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles tvwFunctionGroups.MouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            If Not IsNothing(Me.tvwFunctionGroups.SelectedNode) Then
                Me.strSelectedKey = Me.tvwFunctionGroups.SelectedNode.Name
            End If

        End If

    End Sub

    ''' <summary>
    ''' Each box that had text raises its TextChanged, so clearing empties the copy of the group
    ''' shown, marks it changed and leaves iFunc_Index at the last key whose text changed.
    ''' </summary>
    Private Sub clrGrp_Click(sender As System.Object, e As System.EventArgs) Handles clrGrp.Click
        txtGroupName.Text = ""
        txtF1Caption.Text = ""
        txtF1Contents.Text = ""
        txtF2Caption.Text = ""
        txtF2Contents.Text = ""

        txtF3Caption.Text = ""
        txtF3Contents.Text = ""
        txtF4Caption.Text = ""
        txtF4Contents.Text = ""

        txtF5Caption.Text = ""
        txtF5Contents.Text = ""

    End Sub

    ''' <summary>
    ''' sender.name is late bound; the clear button's name picks the key, and the cleared text
    ''' reaches strFunc through TextChanged.
    ''' </summary>
    Private Sub clrF1_Click(sender As System.Object, e As System.EventArgs) Handles clrF1.Click, clrF2.Click, clrF3.Click, clrF4.Click, clrF5.Click
        Dim strSender As String = sender.name
        Select Case strSender
            Case "clrF1"
                txtF1Caption.Text = ""
                txtF1Contents.Text = ""
            Case "clrF2"
                txtF2Caption.Text = ""
                txtF2Contents.Text = ""
            Case "clrF3"
                txtF3Caption.Text = ""
                txtF3Contents.Text = ""
            Case "clrF4"
                txtF4Caption.Text = ""
                txtF4Contents.Text = ""
            Case "clrF5"
                txtF5Caption.Text = ""
                txtF5Contents.Text = ""
        End Select

    End Sub

End Class
