''' <summary>
''' Find-and-replace dialog that searches the rich text editor of the active document,
''' CTLe(iActiveDoc). iIndex holds where the next search starts and is shared by Find, Replace and
''' Replace All, so each search picks up where the last match ended. Pattern holds the search
''' options that the two check boxes toggle. Load fills both combo boxes from the history arrays and
''' shows the replace controls at once when bReplace is set; otherwise a Replace click while its
''' caption reads "Replace..." reveals them. Each match found is selected, and a later Replace
''' overwrites that selection.
''' </summary>
Public Class frmFind
    Dim iIndex As Integer
    Dim Pattern As RichTextBoxFinds
    ''' <summary>
    ''' Keeps the check box handlers from changing Pattern while Load is still setting up the form.
    ''' </summary>
    Dim bLoaded As Boolean = False
    Private Sub frmFind_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmCyriRioProgrammer.Left
        Me.Top = frmCyriRioProgrammer.Top

        Dim iPt As Integer

        With cboFind
            .Items.Clear()
            ' strNewFind goes first so that index 0 selects it; history entries follow from index
            ' 1 to iFindCt.
            .Items.Add(strNewFind)

            If iFindCt > 0 Then
                For iPt = 1 To iFindCt
                    .Items.Add(strFind(iPt))
                Next
            End If

            .SelectedIndex = 0
        End With

        With CTLe(iActiveDoc).rtbEditor
            ' The search starts just past the current selection, so a match that is already
            ' selected is not found again; with no selection it starts at the caret.
            iIndex = .SelectionStart + .SelectionLength
        End With

        ' Pattern starts as whole-word only; the check box handlers later add or clear single
        ' flags on it.
        Pattern = RichTextBoxFinds.WholeWord

        If iReplaceCt > 0 Then
            With cboReplace
                .Items.Clear()
                ' The empty first entry makes an empty replacement the default; without history
                ' the list is left as it is.
                .Items.Add("")
                For iPt = 1 To iReplaceCt
                    .Items.Add(strReplace(iPt))
                Next
                .SelectedIndex = 0
            End With
        End If

        If bReplace Then
            lblReplace.Visible = True
            cboReplace.Visible = True
            btnReplace.Text = "Replace"
            btnReplaceAll.Visible = True
        End If
        bLoaded = True
    End Sub

    Private Function bTest_NewString(ByVal strTestString As String, ByVal bFind As Boolean) As Boolean


        Return False

    End Function

    Private Sub btnReplace_Click(sender As System.Object, e As System.EventArgs) Handles btnReplace.Click
        If btnReplace.Text = "Replace..." Then
            btnReplace.Text = "Replace"
            btnReplaceAll.Visible = True
            lblReplace.Visible = True
            cboReplace.Visible = True
        Else
            With CTLe(iActiveDoc).rtbEditor
                Dim iReturn As Integer

                ' For example, if iIndex sits just past a 3-character match that is replaced with
                ' "ABCDE", it moves 2 further and stays just past the new text.
                If .SelectionLength > 0 Then
                    ' The selection, normally the last match found, is overwritten before
                    ' searching onward; the search start moves with the text after it.
                    iIndex += cboReplace.Text.Length - .SelectionLength
                    .SelectedText = cboReplace.Text
                End If

                iReturn = .Find(cboFind.Text, iIndex, Pattern)

                If iReturn >= 0 Then
                    ' Mono's Find does not select the match, as the next Replace needs.
                    .Select(iReturn, cboFind.Text.Length)
                    iIndex = iReturn + cboFind.Text.Length
                    CTLe(iActiveDoc).rtbEditor.Focus()

                Else
                    Dim iResponse As MsgBoxResult

                    iResponse = MDMsgBox("At end of program, continue from begining?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Find Results")

                    ' 6 is MsgBoxResult.Yes; on No iIndex is unchanged, so the next search starts
                    ' from the same place.
                    If iResponse = 6 Then
                        iIndex = 0
                    End If
                End If
            End With
        End If
    End Sub

    Private Sub btnFind_Click(sender As System.Object, e As System.EventArgs) Handles btnFind.Click
        Dim iReturn As Integer

        iReturn = CTLe(iActiveDoc).rtbEditor.Find(cboFind.Text, iIndex, Pattern)

        If iReturn >= 0 Then
            ' Mono's Find does not select the match.
            CTLe(iActiveDoc).rtbEditor.Select(iReturn, cboFind.Text.Length)
            iIndex = iReturn + cboFind.Text.Length
            CTLe(iActiveDoc).rtbEditor.Focus()
        Else
            Dim iResponse As MsgBoxResult

            iResponse = MDMsgBox("At end of program, continue from begining?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Replace Results")

            If iResponse = 6 Then
                iIndex = 0
            End If
        End If
    End Sub

    Private Sub ckbWholeWord_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbWholeWord.CheckedChanged
        If bLoaded Then
            If ckbWholeWord.Checked Then
                ' Or and And Not set or clear only this flag and leave MatchCase as it was.
                Pattern = Pattern Or RichTextBoxFinds.WholeWord
            Else
                Pattern = Pattern And Not RichTextBoxFinds.WholeWord
            End If
        End If
    End Sub

    Private Sub ckbMatchCase_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles ckbMatchCase.CheckedChanged
        If bLoaded Then
            If ckbMatchCase.Checked Then
                Pattern = Pattern Or RichTextBoxFinds.MatchCase
            Else
                Pattern = Pattern And Not RichTextBoxFinds.MatchCase
            End If
        End If
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()

    End Sub

    Private Sub btnReplaceAll_Click(sender As System.Object, e As System.EventArgs) Handles btnReplaceAll.Click
        Dim iReturn, iCount As Integer

        With CTLe(iActiveDoc).rtbEditor
            ' Each match found is selected, replaced on the next pass, and the search goes on
            ' after the replacement.
            Do
                If .SelectionLength > 0 Then
                    ' The search goes on past the inserted text, so replacement text that contains
                    ' the search text is not matched again; replacing "ab" at 10 with "xab" gives
                    ' iIndex 13.
                    iIndex = .SelectionStart + cboReplace.Text.Length
                    .SelectedText = cboReplace.Text
                    iCount = iCount + 1
                End If
                iReturn = .Find(cboFind.Text, iIndex, Pattern)
                ' Mono's Find does not select the match.
                If iReturn >= 0 Then .Select(iReturn, cboFind.Text.Length)
            Loop While iReturn >= 0
            ' iCount counts only the replacements made in this loop, including one for any
            ' selection that existed before it.
            MDMsgBox("Replaced " & Format(iCount, "") & " occurances of " & Chr(34) & cboReplace.Text & Chr(34) & ".", MsgBoxStyle.Information, "Replace All")
            CTLe(iActiveDoc).rtbEditor.Focus()
        End With
    End Sub

End Class
