' Edits one of the digital outputs O1 to O3 on a working copy and commits it only when Set is
' pressed. Choosing an output in cboOutput loads that output's global record into LocalIO and
' shows it. From then on, the type, active and comment controls write back into LocalIO. Each
' control turns black when it matches the stored value, blue when changed and red when invalid.
' The type check and the label check each own one bit of iValid, and Set does nothing unless both
' bits are set. On Set, the optional label is sent as a command first, then the global record is
' replaced and an OS command is sent.
Option Infer Off
Public Class frmConfigOutput
    ''' <summary>
    ''' Working copy of the selected output; the globals change only in btnSet_Click, so Cancel
    ''' leaves them as they were.
    ''' </summary>
    Dim LocalIO As IO_PORT
    ''' <summary>
    ''' Bit 0 holds whether the output type is free and bit 1 whether the label is acceptable; 3
    ''' means both hold and Set may proceed.
    ''' </summary>
    Dim iValid As Integer = 3
    ''' <summary>
    ''' Output number 1 to 3, parsed from the chosen cboOutput item.
    ''' </summary>
    Dim iLine As Integer
    ''' <summary>
    ''' Label to send before the output command; it is filled only while the typed label passes its
    ''' checks.
    ''' </summary>
    Dim PgmUV As USER_VAR

    Private Sub frmConfigOutput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LocalIO.IO_Type = 0
        LocalIO.IO_Active = 0
        LocalIO.IO_Comment = ""
        With cboOutput.Items
            .Clear()
            If Doc_Win(iActiveDoc).LMD_Device = 0 Or Doc_Win(iActiveDoc).LMD_Device = 3 Then
                .Add("O3")
            Else
                .Add("O1")
                .Add("O2")
                .Add("O3")
            End If
        End With
        ' Selecting the first item raises cboOutput_SelectedIndexChanged, which loads that output
        ' into the controls.
        cboOutput.SelectedIndex = 0
        If bPgmming(iActiveDoc) Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
    End Sub

    Private Sub FillType(ByVal iLine As Integer)

        With cboType.Items
            .Clear()
            .Add("Gen. Purpose")
            .Add("Moving Flag")
            .Add("Error Flag")
            .Add("Velocity Change")
            .Add("Locked Rotor")
            .Add("Moving to Pos.")
            .Add("HMT Active")
            .Add("Makeup Active")
            Select Case iLine
                Case 1
                    .Add("ENCA Out")
                Case 2
                    .Add("ENCB Out")
                Case 3
                    .Add("Trip Out")
            End Select
            .Add("Attention Out")
        End With
    End Sub

    Private Sub cboType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        Dim iType As Integer = cboType.SelectedIndex


        Select Case iType
            Case 0 To 2
                LocalIO.IO_Type = iType + 16
            Case 3 To 4
                LocalIO.IO_Type = iType + 17
            Case 5 To 7
                LocalIO.IO_Type = iType + 18
            Case 8
                Select Case iLine
                    Case 1
                        LocalIO.IO_Type = iType + 18
                    Case 2
                        LocalIO.IO_Type = iType + 19
                    Case 3
                        LocalIO.IO_Type = iType + 20
                End Select
            Case 9
                LocalIO.IO_Type = iType + 20
        End Select

        ' A conflict clears bit 0 of iValid. Otherwise bit 0 is set, and the colour shows whether
        ' the type differs from the stored one (blue) or not (black).
        If bFoundType(LocalIO.IO_Type, iLine) Then
            cboType.ForeColor = Color.Red
            iValid = iValid And 2
        Else
            iValid = iValid Or 1
            Select Case iLine
                Case 1
                    If LocalIO.IO_Type = GlobalO1.IO_Type Then
                        cboType.ForeColor = Color.Black
                    Else
                        cboType.ForeColor = Color.Blue
                    End If
                Case 2
                    If LocalIO.IO_Type = GlobalO2.IO_Type Then
                        cboType.ForeColor = Color.Black
                    Else
                        cboType.ForeColor = Color.Blue
                    End If
                Case 3
                    If LocalIO.IO_Type = GlobalO3.IO_Type Then
                        cboType.ForeColor = Color.Black
                    Else
                        cboType.ForeColor = Color.Blue
                    End If
            End Select
        End If

    End Sub

    Private Sub cboOutput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOutput.SelectedIndexChanged
        ' The line comes from the item's name, as devices 0 and 3 list only O3.
        iLine = CInt(Mid(cboOutput.Text, 2))
        cboOutput.ForeColor = Color.Black
        ' The list is refilled for the new line before LocalIO is loaded, because index 8 names a
        ' different type on each line.
        FillType(iLine)
        Select Case iLine
            Case 1
                LocalIO = GlobalO1
            Case 2
                LocalIO = GlobalO2
            Case 3
                LocalIO = GlobalO3
        End Select

        Select Case LocalIO.IO_Type
            Case 16 To 18
                cboType.SelectedIndex = LocalIO.IO_Type - 16
            Case 20 To 21
                cboType.SelectedIndex = LocalIO.IO_Type - 17
            Case 23 To 26
                cboType.SelectedIndex = LocalIO.IO_Type - 18
            Case 27
                cboType.SelectedIndex = LocalIO.IO_Type - 19
            Case 28 To 29
                cboType.SelectedIndex = LocalIO.IO_Type - 20
        End Select
        ' Setting this index raises cboActive_SelectedIndexChanged, which copies it back into
        ' LocalIO and colours the control.
        cboActive.SelectedIndex = LocalIO.IO_Active
        txtComment.Text = LocalIO.IO_Comment
        cboType.Refresh()
        cboActive.Refresh()
    End Sub

    ''' <summary>
    ''' Returns True when a type other than general purpose is already held by one of the other two
    ''' outputs. Types 0 and 16 may repeat, and lines of 4 or more are never checked, so both of
    ''' those cases return False.
    ''' </summary>
    Friend Function bFoundType(ByVal iType As Integer, ByVal iLine As Integer) As Boolean
        Dim bFound As Boolean = False
        If iLine < 4 Then   'Check all Digital Outputs for conflicts
            'Only allow General Purpose Digital Outputs to be set twice...
            If iType <> 0 And iType <> 16 Then
                Select Case iLine
                    Case 1
                        'Digital type set is not a General Purpose and
                        'we are setting an IO in O1(iLine-1) and the type set is in O2 or O3...
                        If iType = GlobalO2.IO_Type Or iType = GlobalO3.IO_Type Then
                            bFound = True
                        End If
                    Case 2
                        'Digital type set is not a General Purpose and
                        'we are setting an IO in O2 (iLine-1) and the type set is in O1(iLine-2) or O3(iLine)...
                        If iType = GlobalO1.IO_Type Or iType = GlobalO3.IO_Type Then
                            bFound = True
                        End If
                    Case 3
                        'Digital type set is not a General Purpose and
                        'we are setting an IO in O3 (iLine-1) and the type set is in O1(iLine-3) or O2(iLine-2)...
                        If iType = GlobalO1.IO_Type Or iType = GlobalO2.IO_Type Then
                            bFound = True
                        End If
                End Select
            End If
        End If
        Return bFound
    End Function

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        ' Both iValid bits must be set.
        If iValid = 3 Then
            If txtLabel.Text.Length > 0 Then
                ' The label command goes out before the output command, using the name and comment
                ' captured in PgmUV.
                MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            End If
            Select Case iLine
                Case 1
                    GlobalO1 = LocalIO
                Case 2
                    GlobalO2 = LocalIO
                Case 3
                    GlobalO3 = LocalIO
            End Select
            MakeLoad_Cmd("OS = " & Format(iLine, "") & ", " & LocalIO.IO_Type.ToString & ", " & _
                LocalIO.IO_Active.ToString, LocalIO.IO_Comment, True, False)
            cboType.ForeColor = Color.Black
            cboActive.ForeColor = Color.Black
            Me.Dispose()
        Else
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If
    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        ' Keeps LocalIO's comment in step with the box as it is edited.
        LocalIO.IO_Comment = txtComment.Text
    End Sub

    Private Sub cboActive_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActive.SelectedIndexChanged
        ' The active index is stored as it is, then compared with the stored value for the current
        ' line to pick the colour.
        LocalIO.IO_Active = cboActive.SelectedIndex
        Select Case iLine
            Case 1
                If LocalIO.IO_Active = GlobalO1.IO_Active Then
                    cboActive.ForeColor = Color.Black
                Else
                    cboActive.ForeColor = Color.Blue
                End If
            Case 2
                If LocalIO.IO_Active = GlobalO2.IO_Active Then
                    cboActive.ForeColor = Color.Black
                Else
                    cboActive.ForeColor = Color.Blue
                End If
            Case 3
                If LocalIO.IO_Active = GlobalO3.IO_Active Then
                    cboActive.ForeColor = Color.Black
                Else
                    cboActive.ForeColor = Color.Blue
                End If
        End Select
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' When this changes the text, txtLabel_TextChanged runs again, so the label is rechecked
        ' and stored in upper case.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        ' An empty label is allowed and sets bit 1; btnSet_Click then sends no label command.
        If txtLabel.Text.Length > 0 Then
            ' The label is rejected when bTestLabel fails or when wFindLabel finds it in a table
            ' above 0. Rejection clears bit 1 of iValid.
            If Not bTestLabel(txtLabel.Text.ToUpper) Or _
                    wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0 Then
                iValid = iValid And 1
                txtLabel.ForeColor = Color.Red
            Else
                iValid = iValid Or 2
                txtLabel.ForeColor = Color.Blue
                PgmUV.UV_Name = txtLabel.Text
                PgmUV.UV_Comment = txtPgmComment.Text
                PgmUV.UV_Value = 0
            End If
        Else
            iValid = iValid Or 2
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' Keeps the pending label's comment current, so a comment typed after the label is still
        ' sent with it.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without touching the global outputs, discarding LocalIO and PgmUV.
        Me.Dispose()
    End Sub

End Class
