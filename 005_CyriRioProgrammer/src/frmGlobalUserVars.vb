' Edits a document's global user variables (a name, a numeric value and a comment each) in a list
' view, working on a copy of the document's array until Set is pressed. Load clones the document's
' array into LclUV, which keeps index 0 unused and slots 1 to iLabelCT filled, and mirrors each
' slot as list row i-1. The New/Edit/Save button either adds a name, overwrites a matching entry,
' or refuses a reserved word, and marks the touched slot in iChanges. Set writes the copy back and
' emits one VA command per entry, or per changed entry only.
Imports System.Windows.Forms
Imports CyriRioProgrammer.StartUpModule
Public Class frmGlobalUserVars

    ''' <summary>
    ''' Slot 0 is never filled; valid entries run from 1 to iLabelCT.
    ''' </summary>
    Private LclUV() As USER_VAR
    Private iLabelCT As Integer = 0
    ''' <summary>
    ''' Same indexing as LclUV; a nonzero slot means that entry was added or overwritten since load.
    ''' </summary>
    Private iChanges() As Integer

    Private Sub btnNew_Click(sender As System.Object, e As System.EventArgs) Handles btnNew.Click
        Dim tblfnd As FNDLBL
        Dim msg As MsgBoxResult
        ' Selecting a row turns the button into Edit, so this click only fills the text boxes from
        ' the focused row and switches to Save; the next click takes the Else branch and commits.
        If btnNew.Text = "Edit" Then
            Dim itmEdit As ListViewItem
            itmEdit = lvGlobalUV.FocusedItem
            txtName.Text = itmEdit.SubItems(0).Text
            txtValue.Text = itmEdit.SubItems(1).Text
            txtComment.Text = itmEdit.SubItems(2).Text
            itmEdit = Nothing
            btnNew.Text = "Save"
        Else

            ' An empty value is accepted and stored as 0 below; only non-empty, non-numeric text
            ' is refused.
            If txtValue.Text.Length > 0 AndAlso Not IsNumeric(txtValue.Text) Then
                msg = MDMsgBox("Value must be numeric.", vbExclamation, "Global Label")
                txtValue.Focus()
                Exit Sub
            End If
            tblfnd = wFindLabel(txtName.Text, True, LclUV, ANSI_Win(iActiveCom).Device)

            ' TblLoc 0 means the name was found in no table, so it is appended as a new entry.
            If tblfnd.TblLoc = 0 Then
                '----NOT IN LABEL TABLE-- ADD IT
                Dim itm As New ListViewItem(txtName.Text)
                itm.SubItems.Add(txtValue.Text)
                itm.SubItems.Add(txtComment.Text)
                lvGlobalUV.Items.Add(itm)
                iLabelCT += 1
                ' Growing both arrays by one keeps them 1-based and in step, e.g. count 4 becomes
                ' 5 and the new entry lands in slot 5 and list row 4.
                ReDim Preserve LclUV(iLabelCT)
                LclUV(iLabelCT).UV_Name = txtName.Text
                If txtValue.Text.Length > 0 Then
                    LclUV(iLabelCT).UV_Value = CLng(txtValue.Text)
                Else
                    LclUV(iLabelCT).UV_Value = 0
                End If
                LclUV(iLabelCT).UV_Comment = txtComment.Text
                ReDim Preserve iChanges(iLabelCT)
                ' Stores the slot's own index, which is nonzero because iLabelCT is at least 1
                ' here.
                iChanges(iLabelCT) = iLabelCT
            Else
                ' A user or program label may be overwritten; a match in the reserved words
                ' (RSRVD_WD) may not.
                If tblfnd.Table < TBLTYPE.RSRVD_WD Then
                    '-----HAS A TASK LABEL
                    msg = MDMsgBox("Label already exists. Overwrite?", vbYesNo + vbQuestion, "Global Label")
                    If msg = vbYes Then
                        ' Looked up again with False to get this entry's slot in LclUV for
                        ' writing.
                        tblfnd.TblLoc = wFindLabel(txtName.Text, False, LclUV, ANSI_Win(iActiveCom).Device).TblLoc
                        ' List rows are 0-based while LclUV is 1-based, so slot 3 is row 2.
                        Dim item = lvGlobalUV.Items(tblfnd.TblLoc - 1)
                        item.SubItems(0).Text = txtName.Text
                        LclUV(tblfnd.TblLoc).UV_Name = txtName.Text
                        item.SubItems(1).Text = txtValue.Text
                        LclUV(tblfnd.TblLoc).UV_Value = If(txtValue.Text.Length > 0, CLng(txtValue.Text), 0)
                        item.SubItems(2).Text = txtComment.Text
                        LclUV(tblfnd.TblLoc).UV_Comment = txtComment.Text
                        item = Nothing
                        ' Marks the overwritten slot as changed so Set still sends it when only
                        ' changes are chosen.
                        iChanges(tblfnd.TblLoc) = tblfnd.TblLoc
                    End If
                Else    '--IS A RESERVED WORD
                    msg = MDMsgBox("Label exists as a RESERVED WORD. Choose another name!", vbExclamation, "Global Label")
                    txtName.Focus()
                End If

            End If
        End If
        txtName.Focus()
    End Sub

    Private Sub frmGlobalUserVars_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        txtName.Text = ""
        txtValue.Text = "0"
        txtComment.Text = ""
        If Not IsNothing(CTLe(iActiveDoc).GlobalUV) Then
            ' Copies the document's array, so edits to existing entries do not write straight
            ' into it.
            LclUV = CType(CTLe(iActiveDoc).GlobalUV.Clone(), USER_VAR())
            ' With slot 0 unused, the upper bound equals the number of entries.
            iLabelCT = UBound(CTLe(iActiveDoc).GlobalUV)
            ReDim Preserve iChanges(iLabelCT)
            With lvGlobalUV
                .Clear()
                .Columns.Add("Name")
                .Columns.Add("Value")
                .Columns.Add("Comment")
                ' The comment column takes the list width left after the name and value columns.
                .Columns(2).Width = lvGlobalUV.Width - (.Columns(0).Width + .Columns(1).Width) - 4
                For i As Integer = 1 To iLabelCT
                    Dim itm As New ListViewItem(LclUV(i).UV_Name)
                    itm.SubItems.Add(LclUV(i).UV_Value.ToString)
                    itm.SubItems.Add(LclUV(i).UV_Comment)
                    .Items.Add(itm)
                    ' Loaded entries start unmarked; only adds and overwrites mark them.
                    iChanges(i) = 0
                Next
            End With
        End If
    End Sub


    Private Sub lvGlobalUV_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvGlobalUV.SelectedIndexChanged
        btnNew.Text = "Edit"
    End Sub

    Private Sub txtName_GotFocus(sender As Object, e As System.EventArgs) Handles txtName.GotFocus
        With txtName
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    ''' <summary>
    ''' Names are turned to uppercase when the box loses focus, matching the uppercase form the
    ''' checks below use.
    ''' </summary>
    Private Sub txtName_LostFocus(sender As Object, e As System.EventArgs) Handles txtName.LostFocus
        txtName.Text = txtName.Text.ToUpper
    End Sub

    Private Sub txtValue_GotFocus(sender As Object, e As System.EventArgs) Handles txtValue.GotFocus
        With txtValue
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtName.TextChanged
        With txtName
            ' Red warns that the name already exists in a table or that bTestLabel rejects it.
            If wFindLabel(.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 OrElse Not bTestLabel(.Text.ToUpper) Then
                .ForeColor = Color.Red
            Else
                .ForeColor = Color.Black
            End If
        End With
    End Sub

    Private Sub txtValue_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtValue.TextChanged
        With txtValue
            If IsNumeric(.Text) Then
                .ForeColor = Color.Black
            Else
                .ForeColor = Color.Red
            End If
        End With

    End Sub

    Private Sub txtComment_GotFocus(sender As Object, e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
        ' Overwrites of existing entries reach the document only here; new names are added by
        ' MakeLoad_Cmd from the VA lines below.
        If Not IsNothing(LclUV) AndAlso Not IsNothing(CTLe(iActiveDoc).GlobalUV) Then
            ' Math.Min stops at the document array's upper bound, so entries appended on this form
            ' are not written here.
            For ii As Integer = 1 To Math.Min(UBound(CTLe(iActiveDoc).GlobalUV), iLabelCT)
                CTLe(iActiveDoc).GlobalUV(ii) = LclUV(ii)
            Next
        End If
        If Not IsNothing(LclUV) Then
            For ii As Integer = 1 To iLabelCT
                ' With the box checked, only marked slots are sent; unchecked, every entry is
                ' sent.
                If (ckbSetChangesOnly.Checked And iChanges(ii) <> 0) Or Not ckbSetChangesOnly.Checked Then
                    ' Builds text such as "VA COUNT = 5" for entry COUNT with value 5.
                    Dim sCmd As String = "VA " + LclUV(ii).UV_Name
                    If LclUV(ii).UV_Value.ToString.Length > 0 Then sCmd += " = " + LclUV(ii).UV_Value.ToString
                    MakeLoad_Cmd(sCmd, LclUV(ii).UV_Comment, True, False)
                End If
                ' Clears each mark once the entry has been handled, whether it was sent or not.
                iChanges(ii) = 0
            Next
        End If
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Closing without Set discards all edits, since only the cloned array was changed.
        Me.Dispose()
    End Sub
End Class
