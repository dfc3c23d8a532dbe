''' <summary>
''' Set Outputs: "On = 1" or "On = 0" for each output O1-O3, as checked.
''' </summary>
Public Class frmSetOutputs
    Inherits frmInstruction
    ''' <summary>
    ''' The field is built after the base constructor, so the output list sits below the Label and
    ''' Comment fields.
    ''' </summary>
    Friend WithEvents cklbOutputs As CheckedListBox = AddField("Outputs (checked = 1)", New CheckedListBox With {.Height = 52, .CheckOnClick = True})

    Public Sub New()
        Text = "Set Outputs"
        cklbOutputs.Items.AddRange(New Object() {"O1", "O2", "O3"})
    End Sub

    Protected Overrides Function Instructions() As String()
        Dim strLines(cklbOutputs.Items.Count - 1) As String
        ' Every output gets a line, unchecked ones included: with only O2 checked, Set inserts "O1
        ' = 0", "O2 = 1" and "O3 = 0".
        For i As Integer = 0 To strLines.Length - 1
            strLines(i) = cklbOutputs.Items(i).ToString & " = " & If(cklbOutputs.GetItemChecked(i), "1", "0")
        Next
        Return strLines
    End Function
End Class
