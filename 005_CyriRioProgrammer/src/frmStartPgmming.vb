''' <summary>
''' Start Programming: "PG address" opens a program at that address; MakeLoad_Cmd then marks the
''' document as programming (the button reads End Programming until "PG" closes it).
''' </summary>
Public Class frmStartPgmming
    Inherits frmInstruction
    Friend WithEvents txtAddress As TextBox = AddField("Start Address", New TextBox With {.Width = 100, .Text = "100"})

    Public Sub New()
        Text = "Start Programming"
    End Sub

    Protected Overrides Function Instructions() As String()
        If Not IsNumeric(txtAddress.Text) Then Return Nothing
        Return {"PG " & CLng(txtAddress.Text).ToString}
    End Function
End Class
