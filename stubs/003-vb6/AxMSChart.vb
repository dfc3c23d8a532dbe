' Stand-in for the MSChart ActiveX control (AxMSChart20Lib.AxMSChart): no COM on Mono, and
' Mono's DataVisualization charts throw NotImplementedException. It keeps the grid of rows and
' columns that the program fills through Row, RowLabel, Column and Data, and draws each column
' as a line, one colour a column, once Repaint is set back to True.
Imports System.ComponentModel

Namespace AxMSChart20Lib

    Public Class AxMSChart
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly Cells As New Dictionary(Of Integer, Dictionary(Of Integer, Double))
        Private ReadOnly Labels As New Dictionary(Of Integer, String)
        Private ReadOnly Colours() As Pen = {Pens.Blue, Pens.Red, Pens.Green, Pens.Black}

        Public Property Row As Short
        Public Property Column As Short
        Public Property DataSource As Object
        ''' <summary>
        ''' OcxState is only kept here; AxHost applies the saved control state when it is set.
        ''' </summary>
        Public Property OcxState As AxHost.State

        ''' <summary>
        ''' Setting False does nothing here, and writing Data or RowLabel never redraws by itself:
        ''' only setting True invalidates. MSChart instead redraws after each change while Repaint
        ''' is True, and lets the property be read.
        ''' </summary>
        Public WriteOnly Property Repaint As Boolean
            Set(ByVal value As Boolean)
                If value Then Invalidate()
            End Set
        End Property

        Public WriteOnly Property RowLabel As String
            Set(ByVal value As String)
                Labels(Row) = value & ""
            End Set
        End Property

        Public WriteOnly Property Data As String
            Set(ByVal value As String)
                If Not Cells.ContainsKey(Column) Then Cells(Column) = New Dictionary(Of Integer, Double)
                Cells(Column)(Row) = Val(value)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim Values = Cells.Values.SelectMany(Function(c) c.Values).ToList()
            If Values.Count = 0 OrElse Labels.Count = 0 Then Return
            Dim Lo = Values.Min(), Hi = Values.Max(), Rows = Labels.Keys.Max()
            If Hi = Lo Then Hi = Lo + 1
            Dim Plot As New Rectangle(60, 8, Width - 70, Height - 30)
            e.Graphics.DrawRectangle(Pens.Gray, Plot)
            e.Graphics.DrawString(CStr(Hi), Font, Brushes.Black, 2, Plot.Top)
            e.Graphics.DrawString(CStr(Lo), Font, Brushes.Black, 2, Plot.Bottom - 12)
            e.Graphics.DrawString(RowLabelOf(1), Font, Brushes.Black, Plot.Left, Plot.Bottom + 2)
            e.Graphics.DrawString(RowLabelOf(Rows), Font, Brushes.Black, Plot.Right - 40, Plot.Bottom + 2)
            For Each Col In Cells.Keys
                Dim Points = Cells(Col).OrderBy(Function(kv) kv.Key).Select(Function(kv) New PointF(
                    Plot.Left + CSng(Plot.Width * (kv.Key - 1) / Math.Max(Rows - 1, 1)),
                    Plot.Bottom - CSng(Plot.Height * (kv.Value - Lo) / (Hi - Lo)))).ToArray()
                If Points.Length > 1 Then e.Graphics.DrawLines(Colours((Col - 1) And 3), Points)
            Next
        End Sub

        Private Function RowLabelOf(ByVal r As Integer) As String
            Return If(Labels.ContainsKey(r), Labels(r), "")
        End Function
    End Class

End Namespace
