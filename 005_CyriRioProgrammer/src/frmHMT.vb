''' <summary>
''' HMT: "AS = mode" sets the hybrid motion mode.
''' </summary>
Public Class frmHMT
    Inherits frmInstruction
    ''' <summary>
    ''' The field is built after the base constructor, so this list sits below the Label and Comment
    ''' fields.
    ''' </summary>
    Friend WithEvents cboMode As ComboBox = AddField("Hybrid Mode (AS)", New ComboBox With {.Width = 60, .DropDownStyle = ComboBoxStyle.DropDownList})

    Public Sub New()
        Text = "HMT"
        cboMode.Items.AddRange(New Object() {"0", "1", "2", "3"})
        ' Starting at index 0 in a drop-down list means Text is never blank, so Set always inserts
        ' a line, "AS = 0" by default.
        cboMode.SelectedIndex = 0
    End Sub

    Protected Overrides Function Instructions() As String()
        Return {"AS = " & cboMode.Text}
    End Function
End Class
