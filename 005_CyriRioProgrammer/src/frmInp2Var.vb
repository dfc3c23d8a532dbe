''' <summary>
''' Builds program commands from a dialog: the user picks a user variable (sorted list) or a device
''' variable/flag (unsorted list) into cboSet, and Set emits an optional "Lb" label command followed
''' by an "IV" command through MakeLoad_Cmd. The label and program-comment boxes are enabled only
''' when the active document is in programming mode.
''' </summary>
Public Class frmInp2Var

    'Program Variables
    Dim iValid As Integer
    Dim iChanged As Integer
    Dim PgmUV As USER_VAR


    'Get form ready for data input
    Private Sub frmInp2Var_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If bPgmming(iActiveDoc) = True Then
            txtLabel.Enabled = True
            txtPgmComment.Enabled = True
        Else
            txtLabel.Enabled = False
            txtPgmComment.Enabled = False
        End If
        ' btnSet_Click only emits commands when iValid is 3, so setting it here lets Set go ahead.
        iValid = 3
    End Sub


    Private Sub rbtnUserVar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnUserVar.CheckedChanged
        'User Variable

        cboSet.Sorted = True
        FillUserVars(cboSet)
        ' An empty user-variable list leaves cboSet with no selection.
        If cboSet.Items.Count > 0 Then
            cboSet.SelectedIndex = 0
        End If

    End Sub

    Private Sub rbtnVar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnVar.CheckedChanged
        'Variable/Flag
        cboSet.Sorted = False
        FillWVars(cboSet, Doc_Win(iActiveDoc).Device)
        cboSet.SelectedIndex = 0
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        'Just Exit - No changes
        Me.Dispose()

    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        Dim sCmd As String

        If iValid = 3 Then
            ' The label command is sent before the IV command so that it comes first in the
            ' program.
            If Not txtLabel.Text.Length <= 0 Then
                MakeLoad_Cmd("Lb " & txtLabel.Text, txtPgmComment.Text, True, False)
            End If
            ' With no variable chosen, no IV command is sent, but the form still closes.
            If Not cboSet.Text = "" Then
                sCmd = "IV " & cboSet.Text
                MakeLoad_Cmd(sCmd, txtComment.Text, True, False)
            End If
            'Exit Form
            Me.Dispose()
        Else
            ' Shown whenever iValid is not 3; the form stays open.
            MDMsgBox("One or more Values are Invalid!", MsgBoxStyle.Exclamation, "Global IO Settings")
        End If

    End Sub

End Class
