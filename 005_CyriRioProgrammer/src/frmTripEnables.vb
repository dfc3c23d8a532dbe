''' <summary>
''' Lets the user edit the seven trip-enable bits of the active document, then sends them back as
''' load commands. Load reads the current "te" value into iTripEn and ticks the matching boxes. Each
''' checkbox handler then keeps three pieces of state in step: its bit in iTripEn, its change bit in
''' iChanged, and its colour. An optional label, checked when typed, is kept in PgmUV. btnSet only
''' sends the label and the "Te = n" line when both iValid bits are set, so a label clash or a
''' Position/Relative conflict blocks the commit.
''' </summary>
Public Class frmTripEnables
    ''' <summary>
    ''' Bit 1 means the label is acceptable and bit 2 means Position and Relative Position are not
    ''' both ticked; 3 is the only state btnSet accepts.
    ''' </summary>
    Dim iValid As Integer
    ''' <summary>
    ''' Per-control change flags: 1 label, 2 Input, 4 Position, 8 Capture, 16 Time, 32 Relative, 64
    ''' HMT, 128 Main Power; each box's flag is twice its trip bit.
    ''' </summary>
    Dim iChanged As Integer
    Dim PgmUV As USER_VAR
    Dim TripUV As USER_VAR
    ''' <summary>
    ''' Original state of each trip bit as loaded, so a handler can tell a real change (blue) from a
    ''' return to the starting value (black).
    ''' </summary>
    Dim bInput As Boolean = False
    Dim bPos As Boolean = False
    Dim bCapt As Boolean = False
    Dim bTime As Boolean = False
    Dim bRel As Boolean = False
    Dim bHMT As Boolean = False
    Dim bMnPwr As Boolean = False
    ''' <summary>
    ''' Working trip-enable mask: bit 0 Input, 1 Position, 2 Capture, 3 Time, 4 Relative, 5 HMT, 6
    ''' Main Power.
    ''' </summary>
    Dim iTripEn As Integer
    Private Sub frmTripEnables_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Val takes the leading number of the text read for "te", so text with no number yields 0
        ' and every box starts clear.
        iTripEn = Val(CTLe(iActiveDoc).strReadSet_Var(True, "te", "", False, "", ""))
        ' When HMT is hidden, its bit is still read into the box and kept in iTripEn, so it is
        ' written back unchanged.
        If iCyriRioPgmmr_ShowAS = 0 Then
            chkHMT.Visible = False
        Else
            chkHMT.Visible = True
        End If
        ' Example: te = 5 sets bits 0 and 2, ticking Input and Capture. Setting Checked here fires
        ' the CheckedChanged handlers before the matching b flag is set.
        For J As Integer = 0 To 6
            If iTripEn And (2 ^ J) Then
                Select Case J
                    Case 0
                        chkInput.Checked = True
                        bInput = True
                    Case 1
                        chkPos.Checked = True
                        bPos = True
                    Case 2
                        chkCapt.Checked = True
                        bCapt = True
                    Case 3
                        chkTime.Checked = True
                        bTime = True
                    Case 4
                        chkRelPos.Checked = True
                        bRel = True
                    Case 5
                        chkHMT.Checked = True
                        bHMT = True
                    Case 6
                        chkTripMainPwr.Checked = True
                        bMnPwr = True
                End Select
            End If
        Next

        ' A label and program comment may only be entered while the active document is being
        ' programmed.
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' Reset after the boxes are ticked, so change flags raised by the handlers during loading
        ' are discarded.
        iValid = 3
        iChanged = 0
    End Sub

    ''' <summary>
    ''' Selecting all text on focus makes typing replace the old label.
    ''' </summary>
    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With Me.txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Uppercasing raises TextChanged again, which stores the uppercase form in PgmUV.UV_Name.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtLabel.TextChanged

        ' A label is rejected if bTestLabel refuses it or wFindLabel reports a Table above zero.
        ' Either case clears valid bit 1 and change bit 1, and the text turns red.
        If txtLabel.Text.Length > 0 Then
            'label exists?
            If Not bTestLabel(txtLabel.Text.ToUpper) Or _
                wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                iValid = iValid And 254
                txtLabel.ForeColor = Color.Red
                iChanged = iChanged And 254
                Exit Sub
            Else
                ' The program comment is copied here as well as in its own handler, so PgmUV holds
                ' it whichever box was edited last.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
                iValid = iValid Or 1
                txtLabel.ForeColor = Color.Blue
                iChanged = iChanged Or 1
            End If
        Else
            ' An empty label is valid but not a change; btnSet then sends no label command.
            iValid = iValid Or 1
            iChanged = iChanged And 254
        End If

    End Sub
    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With Me.txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With Me.txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub


    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        'pgm comment change, check it out
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub Set_Error_Msg(ByVal strMsg As String)
        ' Any non-empty message shows in pink on the main form's status bar; an empty one clears
        ' it and restores white.
        If strMsg.Length > 0 Then

            frmCyriRioProgrammer.sblMessages.ForeColor = Color.LightPink
        Else
            frmCyriRioProgrammer.sblMessages.ForeColor = Color.White
        End If
        frmCyriRioProgrammer.sblMessages.Text = strMsg
    End Sub

    Private Sub chkInput_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkInput.CheckedChanged
        With chkInput
            If bInput <> .Checked Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or 2
                ' The trip bit always follows the box; only the colour and change flag depend on
                ' whether it differs from the loaded state.
                iTripEn = If(.Checked, iTripEn Or 1, iTripEn And Not 1)
            Else
                ' The trip bit follows the box, whether or not it changed.
                iTripEn = If(.Checked, iTripEn Or 1, iTripEn And Not 1)
                .ForeColor = Color.Black
                iChanged = iChanged And 253
            End If
        End With

    End Sub

    Private Sub chkPos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkPos.CheckedChanged
        With chkPos
            Set_Error_Msg("")
            ' Position and Relative Position exclude each other. Ticking this box while Relative
            ' is on clears valid bit 2 and change bit 4. It also masks off trip bit 2: 509 = 511 -
            ' 2.
            If chkRelPos.Checked And chkPos.Checked Then
                Set_Error_Msg("Trip Relative Enable is already set.")
                .ForeColor = Color.Red
                iValid = iValid And 253
                iChanged = iChanged And 251
                iTripEn = iTripEn And 509
            Else
                ' Valid bit 2 is restored whenever the pair no longer conflicts, including when
                ' the box is being cleared.
                iValid = iValid Or 2
                If bPos <> .Checked Then
                    .ForeColor = Color.Blue
                    iChanged = iChanged Or 4
                    iTripEn = If(.Checked, iTripEn Or 2, iTripEn And Not 2)
                Else
                    iTripEn = If(.Checked, iTripEn Or 2, iTripEn And Not 2)
                    .ForeColor = Color.Black
                    iChanged = iChanged And 251
                End If
            End If
        End With
    End Sub

    Private Sub chkCapt_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkCapt.CheckedChanged
        With chkCapt
            Set_Error_Msg("")
            If bCapt <> .Checked Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or 8
                iTripEn = If(.Checked, iTripEn Or 4, iTripEn And Not 4)
            Else
                iTripEn = If(.Checked, iTripEn Or 4, iTripEn And Not 4)
                .ForeColor = Color.Black
                iChanged = iChanged And 247
            End If
        End With
    End Sub

    Private Sub chkTime_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkTime.CheckedChanged
        With chkTime
            Set_Error_Msg("")
            If bTime <> .Checked Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or 16
                iTripEn = If(.Checked, iTripEn Or 8, iTripEn And Not 8)
            Else
                iTripEn = If(.Checked, iTripEn Or 8, iTripEn And Not 8)
                .ForeColor = Color.Black
                iChanged = iChanged And 239
            End If
        End With
    End Sub

    Private Sub chkRelPos_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkRelPos.CheckedChanged
        With chkRelPos
            Set_Error_Msg("")
            ' Mirror of the Position check: 495 = 511 - 16 clears only the Relative trip bit, and
            ' 223 clears change bit 32.
            If chkRelPos.Checked And chkPos.Checked Then
                Set_Error_Msg("Trip on Position Enable is already set.")
                .ForeColor = Color.Red
                iValid = iValid And 253
                iChanged = iChanged And 223
                iTripEn = iTripEn And 495
            Else
                iValid = iValid Or 2
                If bRel <> .Checked Then
                    .ForeColor = Color.Blue
                    iChanged = iChanged Or 32
                    iTripEn = If(.Checked, iTripEn Or 16, iTripEn And Not 16)
                Else
                    iTripEn = If(.Checked, iTripEn Or 16, iTripEn And Not 16)
                    .ForeColor = Color.Black
                    iChanged = iChanged And 223
                End If
            End If
        End With
    End Sub

    Private Sub chkHMT_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkHMT.CheckedChanged
        With chkHMT
            Set_Error_Msg("")
            If bHMT <> .Checked Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or 64
                iTripEn = If(.Checked, iTripEn Or 32, iTripEn And Not 32)
            Else
                iTripEn = If(.Checked, iTripEn Or 32, iTripEn And Not 32)
                .ForeColor = Color.Black
                iChanged = iChanged And 191
            End If
        End With
    End Sub

    ''' <summary>
    ''' Handled on Click rather than CheckedChanged, so ticking it in Load does not raise this
    ''' handler; only user clicks are tracked.
    ''' </summary>
    Private Sub chkTripMainPwr_Click(sender As Object, e As System.EventArgs) Handles chkTripMainPwr.Click
        With chkTripMainPwr
            If bMnPwr <> .Checked Then
                .ForeColor = Color.Blue
                iChanged = iChanged Or 128
                iTripEn = If(.Checked, iTripEn Or 64, iTripEn And Not 64)
            Else
                iTripEn = If(.Checked, iTripEn Or 64, iTripEn And Not 64)
                .ForeColor = Color.Black
                iChanged = iChanged And 127
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim strLine As String
        ' Both valid bits must be set. The label command goes first, then the trip mask; e.g.
        ' iTripEn = 5 sends "Te = 5" with txtComment as its comment.
        If iValid = 3 Then
            If txtLabel.Text.Length > 0 Then
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            strLine = "Te = " & iTripEn.ToString
            MakeLoad_Cmd(strLine, txtComment.Text, True, False)
            ' Disposing closes the form; a new instance is needed to edit again.
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If

    End Sub

    ''' <summary>
    ''' Closes without sending anything; iTripEn changes are discarded.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub


End Class
