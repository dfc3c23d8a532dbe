' Stand-in for Microsoft.VisualBasic.Compatibility.VB6 (the VB6 upgrade library that Mono lacks):
' the TextBoxArray control array and the VB6 format and twips helpers that 003 calls.
Imports System.ComponentModel

Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Class TextBoxArray
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly Boxes As New SortedList(Of Short, TextBox)

        ''' <summary>
        ''' Only KeyPress is passed on from the boxes here. The library's TextBoxArray also raises
        ''' the other TextBox events, such as TextChanged, with the box as sender.
        ''' </summary>
        Public Event KeyPress As KeyPressEventHandler

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub SetIndex(ByVal Box As TextBox, ByVal Index As Short)
            Boxes(Index) = Box
            AddHandler Box.KeyPress, Sub(sender, e) RaiseEvent KeyPress(sender, e)
        End Sub

        Public Function GetIndex(ByVal Box As TextBox) As Short
            Return Boxes.Keys(Boxes.IndexOfValue(Box))
        End Function

        Default Public ReadOnly Property Item(ByVal Index As Short) As TextBox
            Get
                Return Boxes(Index)
            End Get
        End Property

        Public Function LBound() As Short
            Return Boxes.Keys(0)
        End Function

        Public Function UBound() As Short
            Return Boxes.Keys(Boxes.Count - 1)
        End Function
    End Class

    Public Module Support
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Strings.Format(Expression, Style)
        End Function

        Public Function TwipsToPixelsX(ByVal X As Double) As Double
            Return X * DpiX() / 1440
        End Function

        Public Function TwipsToPixelsY(ByVal Y As Double) As Double
            Return Y * DpiY() / 1440
        End Function

        Public Function PixelsToTwipsX(ByVal X As Double) As Double
            Return X * 1440 / DpiX()
        End Function

        Public Function PixelsToTwipsY(ByVal Y As Double) As Double
            Return Y * 1440 / DpiY()
        End Function

        Private Function DpiX() As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return g.DpiX
            End Using
        End Function

        Private Function DpiY() As Single
            Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
                Return g.DpiY
            End Using
        End Function
    End Module

End Namespace
