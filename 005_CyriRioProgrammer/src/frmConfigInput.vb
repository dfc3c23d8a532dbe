''' <summary>
''' Edits one input line's setup and sends it to the device as commands. cboInput chooses the line
''' and copies its global IO_PORT into LocalIO. The type, active and comment controls then change
''' only that copy, showing a changed value in blue and a type already held by another line in red.
''' btnSet writes LocalIO back to the chosen global and sends the settings only when every check in
''' iValid has passed; Cancel leaves the globals untouched.
''' </summary>
Public Class frmConfigInput

    ''' <summary>
    ''' Working copy of the chosen line's settings; the globals change only in btnSet_Click.
    ''' </summary>
    Dim LocalIO As IO_PORT
    ''' <summary>
    ''' Bit mask of passed checks: 1 for the type, 2 for the label, 4 for the input; Set needs all
    ''' three, the value 7.
    ''' </summary>
    Dim iValid As Integer
    ''' <summary>
    ''' Line being edited: 1 to 4 for I1 to I4, or 6 for the encoder index.
    ''' </summary>
    Dim iLine As Integer       'I-Line number
    Dim PgmUV As USER_VAR     'Program Label USER_VAR

    Private Sub frmConfigInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Init LocalIO
        LocalIO.IO_Type = 0
        LocalIO.IO_Active = 0
        LocalIO.IO_Comment = ""
        'Init Inut
        With cboInput.Items
            .Clear()
            ' Devices 0 and 3 get no I1 entry, so a list position does not always equal a line
            ' number.
            If ((Doc_Win(iActiveDoc).LMD_Device <> 0) And (Doc_Win(iActiveDoc).LMD_Device <> 3)) Then .Add("I1")
            .Add("I2")
            .Add("I3")
            .Add("I4")
            .Add("Enc Idx")
        End With
        ' Setting the first item runs cboInput_SelectedIndexChanged, which loads that line and its
        ' type list.
        cboInput.SelectedIndex = 0      'Start with the first item
        ' Set after those handlers have run, so every check starts as passed whatever they
        ' cleared.
        iValid = 7
        ' The label and program comment can only be edited while the active document is
        ' programming.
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
            If iLine <= 4 Then
                .Add("Gen. Purpose")
                .Add("HOME")
                .Add("LIMIT Plus")
                .Add("LIMIT Minus")
                .Add("GO")
                .Add("STOP")
                .Add("PAUSE")
                .Add("JOG Plus")
                .Add("JOG Minus")
                .Add("RESET")
                Select Case iLine
                    Case 1
                        .Add("CAPTURE")
                    Case 2
                    Case 3
                        .Add("STEP")
                        .Add("ENCA")
                        .Add("STEP Up")
                    Case 4
                        .Add("DIR")
                        .Add("ENCB")
                        .Add("STEP Dn")
                End Select
            Else
                .Add("Encoder Index")
            End If
        End With
    End Sub

    Private Sub cboType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboType.SelectedIndexChanged
        Dim iType As Integer = cboType.SelectedIndex
        If iLine < 5 Then
            ' Positions 0 to 8 keep their value, 9 and 10 add 2, and 11 and 12 add 3. For example,
            ' STEP Up on I3 is at position 12 and becomes type 15.
            Select Case iType
                Case 0, 1, 2, 3, 4, 5, 6, 7, 8
                    LocalIO.IO_Type = iType
                Case 9, 10
                    LocalIO.IO_Type = iType + 2
                Case 11, 12
                    LocalIO.IO_Type = iType + 3
            End Select
        Else
            LocalIO.IO_Type = 0 'Assign 0 type on Encode Index
        End If
        ' The type is checked against the global types of the other I-lines, not against their
        ' unsaved edits.
        If bFoundType(LocalIO.IO_Type, iLine) Then
            cboType.ForeColor = Color.Red
            ' Clears only the type bit; Set stays refused until a clear type sets it again.
            iValid = iValid And 6
        Else
            iValid = iValid Or 1    'the Type is valid
            Select Case iLine
                Case 1  'I1
                    If LocalIO.IO_Type <> GlobalI1.IO_Type Then
                        cboType.ForeColor = Color.Blue
                    Else
                        cboType.ForeColor = Color.Black
                    End If
                Case 2  'I2
                    If LocalIO.IO_Type <> GlobalI2.IO_Type Then
                        cboType.ForeColor = Color.Blue
                    Else
                        cboType.ForeColor = Color.Black
                    End If
                Case 3  'I3
                    If LocalIO.IO_Type <> GlobalI3.IO_Type Then
                        cboType.ForeColor = Color.Blue
                    Else
                        cboType.ForeColor = Color.Black
                    End If
                Case 4  'I4
                    If LocalIO.IO_Type <> GlobalI4.IO_Type Then
                        cboType.ForeColor = Color.Blue
                    Else
                        cboType.ForeColor = Color.Black
                    End If
            End Select
        End If

    End Sub

    Private Sub cboInput_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboInput.SelectedIndexChanged
        ' The line comes from the item's name, as devices 0 and 3 list no I1; Enc Index is line 6.
        iLine = If(cboInput.Text = "Enc Idx", 6, CInt(Mid(cboInput.Text, 2)))
        iValid = iValid Or 4    'the Input is valid
        cboInput.ForeColor = Color.Black

        FillType(iLine) 'fill cboType depending upon line selection

        ' LocalIO is loaded before cboType is selected below, so the type handler checks and
        ' writes the new line's data.
        Select Case iLine   'the line to modify; get the present info for this line
            Case 1  'I1
                LocalIO = GlobalI1
            Case 2  'I2
                LocalIO = GlobalI2
            Case 3  'I3
                LocalIO = GlobalI3
            Case 4  'I4
                LocalIO = GlobalI4
            Case 6  'Encoder Index
                LocalIO = GlobalEI
        End Select

        ' Turns a stored type back into a list position. For example, type 15 minus 3 gives
        ' position 12. Setting it runs cboType_SelectedIndexChanged again, which checks for
        ' duplicates and sets the color.
        Select Case LocalIO.IO_Type
            Case 0, 1, 2, 3, 4, 5, 6, 7, 8
                cboType.SelectedIndex = LocalIO.IO_Type
            Case 11, 12, 13
                cboType.SelectedIndex = LocalIO.IO_Type - 2
            Case 14, 15
                cboType.SelectedIndex = LocalIO.IO_Type - 3
        End Select
        ' These assignments run their own handlers, which write the same values back into LocalIO.
        cboActive.SelectedIndex = LocalIO.IO_Active
        txtComment.Text = LocalIO.IO_Comment

        cboType.Refresh()
        cboActive.Refresh()
    End Sub

    ''' <summary>
    ''' Returns True when iType is already held by one of the other three I-lines. The encoder index
    ''' and types 0 and 16 never count as duplicates.
    ''' </summary>
    Friend Function bFoundType(ByVal iType As Integer, ByVal iLine As Integer) As Boolean
        Dim bFound As Boolean = False
        If iLine < 5 Then 'Encoder None does not sature
            ' For example, HOME (1) requested for I2 while GlobalI4.IO_Type is 1 gives True.
            If (iType <> 0) And (iType <> 16) Then  'Gen Pup, Encoder None, and Encoder_4X do not saturate
                Select Case iLine
                    Case 1  'I1
                        If (iType = GlobalI2.IO_Type) Or (iType = GlobalI3.IO_Type) _
                        Or (iType = GlobalI4.IO_Type) Then bFound = True
                    Case 2  'I2
                        If (iType = GlobalI1.IO_Type) Or (iType = GlobalI3.IO_Type) _
                        Or (iType = GlobalI4.IO_Type) Then bFound = True
                    Case 3  'I3
                        If (iType = GlobalI1.IO_Type) Or (iType = GlobalI2.IO_Type) _
                        Or (iType = GlobalI4.IO_Type) Then bFound = True
                    Case 4  'I4
                        If (iType = GlobalI1.IO_Type) Or (iType = GlobalI2.IO_Type) _
                        Or (iType = GlobalI3.IO_Type) Then bFound = True
                End Select
            End If
        End If
        Return bFound
    End Function

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        If iValid = 7 Then
            ' An empty label sends no label command. PgmUV was filled by txtLabel_TextChanged when
            ' the label last passed.
            If txtLabel.Text.Length > 0 Then Call MakeLoad_Cmd("Lb " & PgmUV.UV_Name, PgmUV.UV_Comment, True, False)
            Select Case iLine   'Which input line are we modifing
                Case 1
                    GlobalI1 = LocalIO
                Case 2
                    GlobalI2 = LocalIO
                Case 3
                    GlobalI3 = LocalIO
                Case 4
                    GlobalI4 = LocalIO
                ' Any other line, which here can only be 6.
                Case Else   'Encoder Index
                    GlobalEI = LocalIO
            End Select
            ' Sends the line, type and active state in that order, for example "IS = 3, 15, 1" for
            ' STEP Up on I3 with active index 1.
            Call MakeLoad_Cmd("IS = " & Format(iLine, "") & ", " & LocalIO.IO_Type.ToString & ", " & LocalIO.IO_Active.ToString, LocalIO.IO_Comment, True, False)
            cboType.ForeColor = Color.Black : cboActive.ForeColor = Color.Black
            ' Closes the form right after both commands have been queued.
            Dispose()
        Else
            ' The dialog does not say which check failed; the red control shows it.
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If

    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus
        With txtComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged
        ' Keeps the comment in LocalIO as it is typed, so Set sends the latest text.
        LocalIO.IO_Comment = txtComment.Text
    End Sub

    Private Sub cboActive_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboActive.SelectedIndexChanged
        ' The list position is stored directly as IO_Active.
        LocalIO.IO_Active = cboActive.SelectedIndex
        Select Case iLine
            Case 1
                If LocalIO.IO_Active <> GlobalI1.IO_Active Then
                    cboActive.ForeColor = Color.Blue
                Else
                    cboActive.ForeColor = Color.Black
                End If
            Case 2
                If LocalIO.IO_Active <> GlobalI2.IO_Active Then
                    cboActive.ForeColor = Color.Blue
                Else
                    cboActive.ForeColor = Color.Black
                End If
            Case 3
                If LocalIO.IO_Active <> GlobalI3.IO_Active Then
                    cboActive.ForeColor = Color.Blue
                Else
                    cboActive.ForeColor = Color.Black
                End If
            Case 4
                If LocalIO.IO_Active <> GlobalI4.IO_Active Then
                    cboActive.ForeColor = Color.Blue
                Else
                    cboActive.ForeColor = Color.Black
                End If
            Case 6 'Encoder Index
                If LocalIO.IO_Active <> GlobalEI.IO_Active Then
                    cboActive.ForeColor = Color.Blue
                Else
                    cboActive.ForeColor = Color.Black
                End If
        End Select
    End Sub

    Private Sub txtLabel_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.GotFocus
        With txtLabel
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtLabel_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.LostFocus
        ' Changing the text runs txtLabel_TextChanged again, so PgmUV.UV_Name ends up in upper
        ' case.
        txtLabel.Text = txtLabel.Text.ToUpper
    End Sub

    Private Sub txtLabel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLabel.TextChanged
        If txtLabel.Text.Length > 0 Then
            ' The label is refused if bTestLabel rejects it or wFindLabel finds it already defined
            ' (Table above 0).
            If (Not bTestLabel(txtLabel.Text.ToUpper)) Or (wFindLabel(txtLabel.Text.ToUpper, True, DummyUV, ANSI_Win(iActiveCom).Device).Table > 0) Then
                ' And 5 clears only the label bit and keeps the type and input bits.
                iValid = iValid And 5   'the Label is invalid
                txtLabel.ForeColor = Color.Red
            Else
                iValid = iValid Or 2    'the Label is valid
                txtLabel.ForeColor = Color.Blue
                ' The value starts at "0"; the comment is taken from the current text and later
                ' kept up to date by txtPgmComment_TextChanged.
                PgmUV.UV_Name = txtLabel.Text : PgmUV.UV_Comment = txtPgmComment.Text : PgmUV.UV_Value = CStr(0)
            End If
        Else
            ' An empty label passes the check, and Set then skips the label command.
            iValid = iValid Or 2        'the Label is valid  
        End If
    End Sub

    Private Sub txtPgmComment_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.GotFocus
        With txtPgmComment
            .SelectionStart = 0
            .SelectionLength = .Text.Length
        End With
    End Sub

    Private Sub txtPgmComment_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPgmComment.TextChanged
        ' Updates the comment sent with the label command.
        PgmUV.UV_Comment = txtPgmComment.Text
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes the form without writing LocalIO to any global or sending a command.
        Dispose()
    End Sub

End Class
