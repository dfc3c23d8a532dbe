''' <summary>
''' The layout that the plain instruction dialogs share (frmHold, frmSetVar, frmSetOutputs, frmHMT,
''' frmGlobalIOSettings, frmStartPgmming and the trip dialogs), in the manner of frmSetPosition and
''' frmInpTrip: a program label and its comment (open only while programming), the dialog's own
''' fields, a comment, Set and Cancel. Set inserts "Lb LABEL" when a label is given, then each line
''' that Instructions returns, through MakeLoad_Cmd. While a value is invalid, Set says so and the
''' dialog stays open.
''' </summary>
Public Class frmInstruction
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtLabel As New TextBox With {.Width = 60}
    Friend WithEvents txtPgmComment As New TextBox With {.Width = 150, .ForeColor = Color.FromArgb(0, 192, 0)}
    Friend WithEvents txtComment As New TextBox With {.Width = 200, .ForeColor = Color.FromArgb(0, 192, 0)}
    Friend WithEvents btnSet As New Button With {.Text = "Set", .Name = "btnSet"}
    Friend WithEvents btnCancel As New Button With {.Text = "Cancel", .Name = "btnCancel"}
    Private ReadOnly tlpFields As New TableLayoutPanel With {.ColumnCount = 2, .AutoSize = True, .Location = New Point(6, 6)}

    Public Sub New()
        FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        StartPosition = FormStartPosition.CenterParent
        ControlBox = False
        AutoSize = True
        AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        CancelButton = btnCancel
        Controls.Add(tlpFields)
        AddField("Label", txtLabel)
        AddField("Comment", txtPgmComment)
    End Sub

    ''' <summary>
    ''' Adds a captioned field below the ones before it.
    ''' </summary>
    Protected Function AddField(Of T As Control)(ByVal strCaption As String, ByVal ctl As T) As T
        tlpFields.Controls.Add(New Label With {.Text = strCaption, .AutoSize = True, .Anchor = AnchorStyles.Left})
        tlpFields.Controls.Add(ctl)
        Return ctl
    End Function

    ''' <summary>
    ''' A destination label field, offering the program's labels as cboDestinationLbl does.
    ''' </summary>
    Protected Function AddDestination() As ComboBox
        Dim cbo As ComboBox = AddField("Destination", New ComboBox With {.Width = 150})
        FillLabel(cbo)
        Return cbo
    End Function

    ''' <summary>
    ''' The destination in upper case when it is a label that may be jumped to (a program label, or
    ''' a new name defined later), else "".
    ''' </summary>
    Protected Function strDestination(ByVal cbo As ComboBox) As String
        Dim strDest As String = cbo.Text.Trim.ToUpper
        If strDest = "" OrElse Not bTestLabel(strDest) Then Return ""
        Select Case wFindLabel(strDest, True, DummyUV, ANSI_Win(iActiveCom).Device).Table
            Case TBLTYPE.NOT_FND, TBLTYPE.PGM_LBL
                Return strDest
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' The instruction lines to insert, or Nothing while a value is invalid.
    ''' </summary>
    Protected Overridable Function Instructions() As String()
        Return New String() {}
    End Function

    Private Sub frmInstruction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddField("Comment", txtComment)
        tlpFields.Controls.Add(btnSet)
        tlpFields.Controls.Add(btnCancel)
        txtLabel.Enabled = bPgmming(iActiveDoc)
        txtPgmComment.Enabled = bPgmming(iActiveDoc)
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim strLabel As String = txtLabel.Text.Trim.ToUpper
        Dim strLines() As String = Nothing
        If strLabel = "" OrElse (bTestLabel(strLabel) AndAlso wFindLabel(strLabel, True, DummyUV, ANSI_Win(iActiveCom).Device).Table = 0) Then
            strLines = Instructions()
        End If
        If IsNothing(strLines) Then
            MDMsgBox("One or more Values are Invalid!", vbExclamation, Me.Text)
            Exit Sub
        End If
        If strLabel <> "" Then MakeLoad_Cmd("Lb " & strLabel, txtPgmComment.Text, True, False)
        For i As Integer = 0 To strLines.Length - 1
            MakeLoad_Cmd(strLines(i), If(i = 0, txtComment.Text, ""), True, False)
        Next
        Me.Dispose()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Dispose()
    End Sub
End Class
