''' <summary>
''' Set Variable: "name = value" for a writeable device variable or a user variable.
''' </summary>
Public Class frmSetVar
    Inherits frmInstruction
    Friend WithEvents cboVariable As ComboBox = AddField("Variable", New ComboBox With {.Width = 150})
    Friend WithEvents txtValue As TextBox = AddField("Value", New TextBox With {.Width = 150})

    Public Sub New()
        Text = "Set Variable"
    End Sub

    Private Sub frmSetVar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FillUserVars(cboVariable)
        ' The user variables are saved before FillWVars runs and added again after it, so the list
        ' ends with them, whatever FillWVars does to the items.
        Dim UserVars(cboVariable.Items.Count - 1) As Object
        cboVariable.Items.CopyTo(UserVars, 0)
        FillWVars(cboVariable, Doc_Win(iActiveDoc).Device)
        cboVariable.Items.AddRange(UserVars)
    End Sub

    Protected Overrides Function Instructions() As String()
        ' A blank name or value returns Nothing, so Set reports an invalid value; otherwise both
        ' are trimmed, and " X1 " with "5" gives "X1 = 5".
        If cboVariable.Text.Trim = "" Or txtValue.Text.Trim = "" Then Return Nothing
        Return {cboVariable.Text.Trim & " = " & txtValue.Text.Trim}
    End Function
End Class
