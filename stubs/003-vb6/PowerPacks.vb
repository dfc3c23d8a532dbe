' Stand-in for Microsoft.VisualBasic.PowerPacks.RectangleShape (the VB PowerPacks, absent on Mono
' and on NuGet): a plain control that fills itself with FillColor and draws a black border.
Namespace Microsoft.VisualBasic.PowerPacks

    Public Class RectangleShape
        Inherits Control

        Private Fill As Color = Color.White

        Public Property FillColor As Color
            Get
                Return Fill
            End Get
            Set(ByVal value As Color)
                Fill = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using b As New SolidBrush(Fill)
                e.Graphics.FillRectangle(b, ClientRectangle)
            End Using
            e.Graphics.DrawRectangle(Pens.Black, 0, 0, Width - 1, Height - 1)
        End Sub
    End Class

End Namespace
