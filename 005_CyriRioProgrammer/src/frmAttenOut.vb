''' <summary>
''' A dialog that edits the attention-output value as a number and as a checklist of flags. It can
''' also take an optional program label, and then emits "Lb" and "Ao =" commands through
''' MakeLoad_Cmd. Load seeds the number from iGlblAO and checks each list item whose bit is set in
''' it. Checking an item adds or subtracts that bit's weight in the text. Pressing Enter in the text
''' pushes the number back into the checks. bFill keeps the two views from feeding back into each
''' other, and iValid collects the validity bits that Set requires.
''' </summary>
Public Class frmAttenOut

    ''' <summary>
    ''' Validity bits: 2 for the label, 4 for the value. 1 is set at load and never cleared here, so
    ''' Set proceeds only when both checked bits are present (value 7).
    ''' </summary>
    Dim iValid As Integer
    Dim iAttenOut As Integer = 0
    Dim PgmUV As USER_VAR
    ''' <summary>
    ''' True while code itself sets check states, so ItemCheck leaves the text alone.
    ''' </summary>
    Dim bFill As Boolean = False

    Private Sub frmAttenOut_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Aux flags are shown only when iCyriRioPgmmr_ShowAS is nonzero, and the IM483/IM805
        ' device types below always hide them.
        Dim bHideAux As Boolean = (iCyriRioPgmmr_ShowAS = 0)
        Dim bFirmwareError As Boolean = False

        ' Starts fully valid because an empty label is allowed and the loaded value is numeric.
        iValid = 7

        iAttenOut = iGlblAO
        txtAttenOut.Text = iAttenOut.ToString

        Select Case Doc_Win(iActiveDoc).LMD_Device
            Case DEVICE_TYPES.IM483, DEVICE_TYPES.IM483I, DEVICE_TYPES.IM483AS, DEVICE_TYPES.IM805, DEVICE_TYPES.IM805I, DEVICE_TYPES.IM805AS
                bHideAux = True
                bFirmwareError = True
        End Select


        ' Adding an item with a checked state raises ItemCheck, and bFill stops that from changing
        ' txtAttenOut.
        bFill = True

        With cklbAttenOut.Items
            .Clear()
            ' Item index equals bit number. i = 15 matches no case, so items exist for bits 0 to
            ' 14. With value 5, items 0 and 2 start checked, unless 2 is hidden.
            For i = 0 To 15
                Select Case i
                    Case 0
                        .Add("Error Flag", bGetState(i))
                    Case 1, 2, 3, 4, 10
                        If bHideAux Then
                            ' Hidden entries keep the index-to-bit alignment but are always
                            ' unchecked, whatever the bit holds.
                            .Add("not available", bGetState(i, True))
                        Else
                            Select Case i
                                Case 1
                                    .Add("Locked Rotor", bGetState(i))
                                Case 2
                                    .Add("Lead Limit Reached", bGetState(i))
                                Case 3
                                    .Add("Lag Limit Reached", bGetState(i))
                                Case 4
                                    .Add("No Stall Active", bGetState(i))
                                Case 10
                                    .Add("MU Active", bGetState(i))
                            End Select
                        End If

                    Case 5
                        .Add("Calibration Error", bGetState(i))
                    Case 6
                        .Add("Over Temp. Warining", bGetState(i))
                    Case 7
                        .Add("Hardware Error", bGetState(i))

                    Case 8
                        .Add("At Zero", bGetState(i))
                    Case 9
                        .Add("Current Reduction Active", bGetState(i))

                    Case 11
                        .Add("Drive Enable False", bGetState(i))
                    Case 12
                        .Add("Warning Temp.", bGetState(i))
                    Case 13
                        .Add("No Aux. Power", bGetState(i))
                    Case 14
                        .Add("Moving Flag", bGetState(i))
                End Select
            Next i
        End With

        bFill = False

        ' The label and its comment can be edited only while the active document is being
        ' programmed.
        If bPgmming(iActiveDoc) = True Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If


    End Sub

    Private Sub txtLabel_GotFocus(sender As Object, e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(sender As Object, e As System.EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(sender As Object, e As System.EventArgs) Handles txtLabel.TextChanged

        If txtLabel.Text.Length > 0 Then
            ' A label is rejected if bTestLabel fails or wFindLabel already finds it in a table.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                ' And 253 clears only the label bit (2).
                iValid = iValid And 253                     'reset valid bit
                txtLabel.ForeColor = Color.Red
            Else
                iValid = iValid Or 2
                txtLabel.ForeColor = Color.Blue

                ' PgmUV is filled only from a label that passed the checks.
                With PgmUV
                    .UV_Name = txtLabel.Text
                    .UV_Comment = txtPgmComment.Text
                    .UV_Value = 0
                End With
            End If
        Else
            iValid = iValid Or 2                            'optional
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(sender As Object, e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(sender As Object, e As System.EventArgs) Handles txtPgmComment.TextChanged
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    ''' <summary>
    ''' Worked example: text "12", iPtr 2 gives 12 And 4 = 4, so the result is True. bSetFalse
    ''' forces False.
    ''' </summary>
    Private Function bGetState(iPtr As Integer, Optional bSetFalse As Boolean = False) As Boolean
        Dim bSetBit As Integer = CInt(txtAttenOut.Text) And (2 ^ iPtr)
        If bSetBit = 0 Or bSetFalse = True Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub FillAttenChks()
        Dim iPtr As Integer
        Dim bSetBit As Integer

        With cklbAttenOut
            ' Runs past the item count but the guard below skips missing indexes. "not available"
            ' items are always unchecked.
            For iPtr = 0 To 32
                If iPtr < .Items.Count Then
                    If .Items(iPtr) = "not available" Then
                        .SetItemChecked(iPtr, False)
                    Else
                        bSetBit = CInt(txtAttenOut.Text) And (2 ^ iPtr)
                        If bSetBit = 0 Then
                            .SetItemChecked(iPtr, False)
                        Else
                            .SetItemChecked(iPtr, True)
                        End If
                    End If
                End If

            Next iPtr
        End With

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub

    Private Sub txtAttenOut_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAttenOut.KeyPress
        ' Only Enter with numeric text resyncs the checks; typing alone changes nothing in the
        ' list.
        If e.KeyChar = Chr(13) AndAlso IsNumeric(txtAttenOut.Text) Then
            bFill = True
            FillAttenChks()
            bFill = False
        End If

    End Sub

    Private Sub txtAttenOut_TextChanged(sender As Object, e As System.EventArgs) Handles txtAttenOut.TextChanged
        If IsNumeric(txtAttenOut.Text) Then
            ' Blue marks a value different from the one loaded; black means unchanged.
            If CInt(txtAttenOut.Text) <> iAttenOut Then
                txtAttenOut.ForeColor = Color.Blue
            Else
                txtAttenOut.ForeColor = Color.Black
            End If

            iValid = iValid Or 4
        Else
            txtAttenOut.ForeColor = Color.Red
            ' And 251 clears only the value bit (4), blocking Set.
            iValid = iValid And 251
        End If
    End Sub

    Private Sub cklbAttenOut_ItemCheck(sender As System.Object, e As System.Windows.Forms.ItemCheckEventArgs) Handles cklbAttenOut.ItemCheck
        If bFill = False AndAlso IsNumeric(txtAttenOut.Text) Then
            If e.NewValue = CheckState.Unchecked Then
                ' ItemCheck fires before the state changes, and NewValue is the state being
                ' applied. From text 5, checking index 1 gives 7. Setting Text reruns the
                ' TextChanged validation.
                txtAttenOut.Text = (CInt(txtAttenOut.Text) - 2 ^ (e.Index)).ToString
            Else
                txtAttenOut.Text = (CInt(txtAttenOut.Text) + 2 ^ (e.Index)).ToString
            End If
        End If

    End Sub

    Private Sub btnSet_Click(sender As System.Object, e As System.EventArgs) Handles btnSet.Click
        ' Both the label and the value must be valid.
        If iValid = 7 Then
            If txtLabel.Text.Length > 0 Then
                ' The label command is emitted before the Ao command so the label precedes it.
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If

            ' Keeps the value so the next opening of this dialog starts from it.
            iGlblAO = CInt((txtAttenOut.Text))
            MakeLoad_Cmd("Ao = " & txtAttenOut.Text, txtComment.Text, True, False)
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If
    End Sub
End Class
