' Stand-in for System.Windows.Forms.DataVisualization.Charting's Chart: Mono's own throws
' NotImplementedException from BeginInit and leaves the axes empty. It keeps the chart areas,
' legends and series that the designer sets up, and hands the drawing to ZedGraph: each series is
' a ZedGraph curve (points only for SeriesChartType.Point) in the series' colour and marker size,
' with the first chart area's axis colours and label font.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports ZedGraph

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    ''' <summary>
    ''' Only Point and Line exist here, with the same values as in the real enum, which has many
    ''' more chart types.
    ''' </summary>
    Public Enum SeriesChartType
        Point = 0
        Line = 3
    End Enum

    Public Class LabelStyle
        Public Property Font As Font = New Font("Microsoft Sans Serif", 8.0!)
    End Class

    Public Class Axis
        Public Property IsLabelAutoFit As Boolean = True
        Public Property LabelAutoFitMaxFontSize As Integer = 10
        Public Property LabelAutoFitMinFontSize As Integer = 6
        Public Property LabelStyle As New LabelStyle
        Public Property LineColor As Color = Color.Black
        Public Property MaximumAutoSize As Single = 75.0!
    End Class

    Public Class Cursor
        Public Property LineColor As Color = Color.Red
    End Class

    Public Class ChartArea
        Public Property Name As String = ""
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
        Public Property CursorX As New Cursor
        Public Property CursorY As New Cursor
        Public Property IsSameFontSizeForAllAxes As Boolean
    End Class

    Public Class Legend
        Public Property Enabled As Boolean = True
        Public Property Name As String = ""
    End Class

    Public Class SmartLabelStyle
        Public Property Enabled As Boolean = True
    End Class

    Public Class DataPointCollection
        Friend ReadOnly PointList As New PointPairList
        Friend Owner As Chart

        ''' <summary>
        ''' This is a Sub here, whereas the real AddXY returns the index of the added point.
        ''' </summary>
        Public Sub AddXY(ByVal xValue As Object, ByVal yValue As Object)
            PointList.Add(CDbl(xValue), CDbl(yValue))
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub

        Public Sub Clear()
            PointList.Clear()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String = ""
        Public Property ChartArea As String = ""
        ''' <summary>
        ''' Defaults to Line here, and Color defaults to blue; the real Series defaults to Column
        ''' and to an empty colour that the chart's palette fills in.
        ''' </summary>
        Public Property ChartType As SeriesChartType = SeriesChartType.Line
        Public Property Color As Color = Color.Blue
        ''' <summary>
        ''' Font, LabelAngle, SmartLabelStyle, Legend and ChartArea are only stored: OnPaint reads
        ''' none of them, whereas the real chart applies each.
        ''' </summary>
        Public Property Font As Font
        Public Property IsVisibleInLegend As Boolean = True
        Public Property Legend As String = ""
        Public Property MarkerSize As Integer = 5
        Public Property LabelAngle As Integer
        Public Property SmartLabelStyle As New SmartLabelStyle
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Friend Owner As Chart

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Series)
            item.Points.Owner = Owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection With {.Owner = Me}

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Width < 10 OrElse Height < 10 Then Return
            Dim pane As New GraphPane(New RectangleF(0, 0, Width, Height), "", "", "")
            pane.IsFontsScaled = False
            pane.Title.IsVisible = False
            pane.XAxis.Title.IsVisible = False
            pane.YAxis.Title.IsVisible = False
            pane.Legend.IsVisible = Legends.Any(Function(l) l.Enabled)
            If ChartAreas.Count > 0 Then
                SetAxis(pane.XAxis, ChartAreas(0).AxisX)
                SetAxis(pane.YAxis, ChartAreas(0).AxisY)
            End If
            For Each s As Series In Series
                Dim curve As LineItem = pane.AddCurve(s.Name, s.Points.PointList, s.Color, SymbolType.Circle)
                curve.Line.IsVisible = (s.ChartType <> SeriesChartType.Point)
                curve.Symbol.Size = s.MarkerSize
                curve.Symbol.Fill = New Fill(s.Color)
                curve.Label.IsVisible = s.IsVisibleInLegend
            Next
            pane.AxisChange(e.Graphics)
            pane.Draw(e.Graphics)
        End Sub

        Private Shared Sub SetAxis(ByVal zAxis As ZedGraph.Axis, ByVal chartAxis As Axis)
            zAxis.Color = chartAxis.LineColor
            zAxis.Scale.FontSpec.Size = chartAxis.LabelStyle.Font.SizeInPoints
            zAxis.Scale.FontSpec.Family = chartAxis.LabelStyle.Font.FontFamily.Name
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

    End Class

End Namespace
