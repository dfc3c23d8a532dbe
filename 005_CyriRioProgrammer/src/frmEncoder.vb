''' <summary>
''' A dialog that loads five settings of the active document through strReadSet_Var ("ee", "db",
''' "sf", "sm", "pm"), shows them in controls and turns the user's edits into commands for
''' MakeLoad_Cmd. The load handler must run first, because it fills the baseline fields that every
''' change handler compares against. Each handler records a difference from the baseline as a bit in
''' iChanges. The Set button then reads iChanges and iValid, queues an optional label command
''' followed by one assignment command per setting, and disposes the form.
''' </summary>
Public Class frmEncoder


    Private bEnableEnc As Boolean
    Private iEncDB As Integer
    Private iStallFactor As Integer
    Private bStallMode As Boolean
    Private bEnablePM As Boolean

    ''' <summary>
    ''' Each change handler sets its own bit when its control differs from the loaded value, and
    ''' clears only that bit with a mask of the other bits: &amp;H7D is 111 1101, so it clears
    ''' &amp;H2 alone.
    ''' </summary>
    Private iChanges As Integer = 0
    ' &H1  - Enable Encoder
    ' &H2  - Encoder Deadband
    ' &H4  - Stall Factor
    ' &H8  - Stall Mode
    ' &H10 - Enable Position Maintenance
    ' &H20 - Label

    Private iValid As Integer = &H3
    ' &H1 - Label is valid and not a duplicate

    Private PgmUV As USER_VAR

    Private Sub frmEncoder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        With CTLe(iActiveDoc)

            ' Each result is converted implicitly to the type of its field, and these fields are
            ' the baseline for change detection.
            bEnableEnc = .strReadSet_Var(True, "ee", "", True, "", "")
            iEncDB = .strReadSet_Var(True, "db", "", True, "", "")
            iStallFactor = .strReadSet_Var(True, "sf", "", True, "", "")
            bStallMode = .strReadSet_Var(True, "sm", "", True, "", "")
            bEnablePM = .strReadSet_Var(True, "pm", "", True, "", "")

            ' Setting these controls raises their change handlers, but the values equal the
            ' baseline, so no change bits are set.
            ckbEncEnable.Checked = bEnableEnc
            nudEncDeadBand.Value = iEncDB
            nudStallFactor.Value = iStallFactor
            ' Only the No button is set here, so when stall mode is true the selection stays as
            ' the form was created.
            If Not bStallMode Then rbtnNo.Checked = True
            ckbPM.Checked = bEnablePM

            ' Label and program comment can only be edited when bPgmming is true for the active
            ' document.
            If bPgmming(iActiveDoc) Then
                txtLabel.Enabled = True
                txtPgmComment.Enabled = True
            Else
                txtLabel.Enabled = False
                txtPgmComment.Enabled = False
            End If

        End With

        Show()
        ckbEncEnable.Focus()

    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub
    ''' <summary>
    ''' Uppercasing the text raises TextChanged, so the label is checked again.
    ''' </summary>
    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub
    Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged

        If txtLabel.Text.Length > 0 Then

            ' Or does not short-circuit, so wFindLabel runs even when bTestLabel fails, and a
            ' Table above 0 makes the label invalid.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or _
            wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                ' This clears validity bit &H1 and keeps &H2, leaving iValid at 2, so btnSet sends
                ' nothing while it is 2.
                iValid = iValid And &H2
                txtLabel.ForeColor = Drawing.Color.Red
                ' &H5F clears the label bit &H20, so no label command is sent.
                iChanges = iChanges And &H5F
            Else
                ' The name is stored as typed, not uppercased.
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = ""
                PgmUV.UV_Value = 0
                iValid = iValid Or &H1
                txtLabel.ForeColor = Drawing.Color.Blue
                iChanges = iChanges Or &H20
            End If
        Else
            ' An empty label counts as valid but sends no label command.
            iValid = iValid Or &H1
            iChanges = iChanges And &H5F
        End If

    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub


    ''' <summary>
    ''' This handler and the four below share one pattern: a blue caption marks a changed value and
    ''' black marks the loaded value.
    ''' </summary>
    Private Sub ckbEncEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbEncEnable.CheckedChanged
        With ckbEncEnable
            If .Checked <> bEnableEnc Then
                iChanges = iChanges Or &H1
                .ForeColor = Drawing.Color.Blue
            Else
                iChanges = iChanges And &H7E
                .ForeColor = Drawing.Color.Black
            End If
        End With
    End Sub
    Private Sub nudEncDeadBand_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudEncDeadBand.ValueChanged
        With nudEncDeadBand
            If .Value <> iEncDB Then
                iChanges = iChanges Or &H2
                .ForeColor = Drawing.Color.Blue
            Else
                iChanges = iChanges And &H7D
                .ForeColor = Drawing.Color.Black
            End If
        End With
    End Sub
    Private Sub nudStallFactor_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudStallFactor.ValueChanged
        With nudStallFactor
            If .Value <> iStallFactor Then
                iChanges = iChanges Or &H4
                .ForeColor = Drawing.Color.Blue
            Else
                iChanges = iChanges And &H7B
                .ForeColor = Drawing.Color.Black
            End If
        End With
    End Sub
    ''' <summary>
    ''' Only Yes is tracked, because selecting No unchecks Yes and raises this handler as well.
    ''' </summary>
    Private Sub rbtnYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnYes.CheckedChanged
        With rbtnYes
            If .Checked <> bStallMode Then
                iChanges = iChanges Or &H8
                .ForeColor = Drawing.Color.Blue
            Else
                iChanges = iChanges And &H77
                .ForeColor = Drawing.Color.Black
            End If
        End With
    End Sub
    Private Sub ckbPM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbPM.CheckedChanged
        With ckbPM
            If .Checked <> bEnablePM Then
                iChanges = iChanges Or &H10
                .ForeColor = Drawing.Color.Blue
            Else
                iChanges = iChanges And &H6F
                .ForeColor = Drawing.Color.Black
            End If
        End With
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        ' With changes-only unchecked, every setting command is sent whatever the bits say.
        Dim bSetAll As Boolean = Not ckbSetChangesOnly.Checked
        Dim sCmt As String = txtComment.Text
        Dim cto As Integer

        ' If the label is invalid, nothing is sent and the form stays open.
        If iValid = &H3 Then

            If (iChanges And &H20) Then MakeLoad_Cmd("Lb " & PgmUV.UV_Name, txtPgmComment.Text, True, False)

            ' And binds tighter than Or, so this reads (iChanges And &H1) Or bSetAll.
            If iChanges And &H1 Or bSetAll Then
                ' Boolean settings are sent as 1 or 0.
                cto = If(ckbEncEnable.Checked, 1, 0)
                MakeLoad_Cmd("Ee = " & cto.ToString, sCmt, True, False)
                ' Clearing sCmt attaches the user comment only to the first command sent; for
                ' example, if only Db and Pm are sent, Db carries it.
                sCmt = ""
            End If
            If iChanges And &H2 Or bSetAll Then
                MakeLoad_Cmd("Db = " & nudEncDeadBand.Value.ToString, sCmt, True, False)
                sCmt = ""
            End If
            If iChanges And &H4 Or bSetAll Then
                MakeLoad_Cmd("Sf = " & nudStallFactor.Value.ToString, sCmt, True, False)
                sCmt = ""
            End If
            If iChanges And &H8 Or bSetAll Then
                cto = If(rbtnYes.Checked, 1, 0)
                MakeLoad_Cmd("Sm = " & cto.ToString, sCmt, True, False)
                sCmt = ""
            End If
            If iChanges And &H10 Or bSetAll Then
                cto = If(ckbPM.Checked, 1, 0)
                MakeLoad_Cmd("Pm = " & cto.ToString, sCmt, True, False)
                sCmt = ""
            End If
            Dispose()

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Cancel closes the form without sending any command.
        Dispose()
    End Sub

End Class
