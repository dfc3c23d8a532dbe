''' <summary>
''' Lets the user choose a watch name from one of three lists, switched by radio buttons: the fixed
''' inputs, the user variables, or the variables of the active document's device. Each selection or
''' typed change copies the combo box text into the shared strNewWatch. The OK and Cancel buttons
''' set DialogResult so the caller can tell whether to use strNewWatch.
''' </summary>
Public Class frmAddWatch

    Private Sub frmAddWatch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboVariable.Items.Clear()
        cboVariable.Text = "select"
        ' Resetting here keeps a value from an earlier use of the dialog from carrying over.
        strNewWatch = ""
    End Sub

    Private Sub rbtnInput_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnInput.CheckedChanged
        ' Unsorted, so the inputs stay in the order added: In, then I1 to I6.
        cboVariable.Sorted = False
        With cboVariable.Items
            .Clear()
            .Add("In")
            .Add("I1")
            .Add("I2")
            .Add("I3")
            .Add("I4")
            .Add("I5")
            .Add("I6")
        End With
        cboVariable.SelectedIndex = 0
    End Sub

    Private Sub rbtnUserVar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnUserVar.CheckedChanged
        With cboVariable
            .Sorted = True
            FillUserVars(cboVariable)
            ' There may be no user variables, and setting SelectedIndex to 0 on an empty list
            ' would throw.
            If (.Items.Count > 0) Then
                .SelectedIndex = 0
            End If
        End With
    End Sub

    Private Sub rbtnVar_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbtnVar.CheckedChanged
        cboVariable.Sorted = False
        ' The list depends on the device of the active document window.
        FillVars(cboVariable, Doc_Win(iActiveDoc).Device)
        cboVariable.SelectedIndex = 0
    End Sub

    Private Sub btnAddWatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddWatch.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Dispose()
    End Sub

    Private Sub cboVariable_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVariable.SelectedIndexChanged
        strNewWatch = Me.cboVariable.Text
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Dispose()
    End Sub

    Private Sub cboVariable_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboVariable.TextChanged
        ' Typed text that is not in the list also becomes the watch name, not just picked items.
        strNewWatch = Me.cboVariable.Text
    End Sub
End Class
