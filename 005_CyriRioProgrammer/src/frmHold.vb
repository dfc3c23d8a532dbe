''' <summary>
''' Hold: "H" waits for the move to end; with a time, "H msec" waits that long.
''' </summary>
Public Class frmHold
    Inherits frmInstruction
    Friend WithEvents txtTime As TextBox = AddField("Time (msec, blank: end of move)", New TextBox With {.Width = 100})

    Public Sub New()
        Text = "Hold"
    End Sub

    Protected Overrides Function Instructions() As String()
        If txtTime.Text.Trim = "" Then Return {"H"}
        If Not IsNumeric(txtTime.Text) Then Return Nothing
        Return {"H " & CLng(txtTime.Text).ToString}
    End Function
End Class
