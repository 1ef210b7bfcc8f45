' Stand-in for System.Windows.Forms.DataVisualization.Charting, whose Mono build throws
' NotImplementedException. It holds only the members that the program calls, and draws through
' ZedGraph. On Windows the program references the real assembly instead.
Imports System.Drawing
Imports System.Linq
Imports ZedGraph

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        Solid
        Dot
    End Enum

    Public Enum SeriesChartType
        FastLine
    End Enum

    Public Class Grid
        Public Property LineDashStyle As ChartDashStyle
        Public Property LineColor As Color = Color.Black
    End Class

    Public Class LabelStyle
        ''' <summary>Distance between labels; 0 takes the axis interval.</summary>
        Public Property Interval As Double
    End Class

    Public Class Axis
        ''' <summary>Distance between grid lines; 0 chooses one.</summary>
        Public Property Interval As Double
        ''' <summary>NaN chooses the end from the data.</summary>
        Public Property Minimum As Double = Double.NaN
        Public Property Maximum As Double = Double.NaN
        Public Property LineWidth As Integer = 1
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid

        Friend Sub Apply(target As ZedGraph.Axis)
            target.Scale.MinAuto = Double.IsNaN(Minimum)
            If Not target.Scale.MinAuto Then target.Scale.Min = Minimum
            target.Scale.MaxAuto = Double.IsNaN(Maximum)
            If Not target.Scale.MaxAuto Then target.Scale.Max = Maximum
            target.Scale.MagAuto = False
            target.Scale.MinorStep = Interval
            target.Scale.MinorStepAuto = Interval <= 0
            target.Scale.MajorStep = If(LabelStyle.Interval > 0, LabelStyle.Interval, Interval)
            target.Scale.MajorStepAuto = Interval <= 0 AndAlso LabelStyle.Interval <= 0
            For Each line As MinorGrid In {target.MajorGrid, target.MinorGrid}
                line.IsVisible = True
                line.Color = MajorGrid.LineColor
                line.DashOn = If(MajorGrid.LineDashStyle = ChartDashStyle.Dot, 1, 0)
                line.DashOff = If(MajorGrid.LineDashStyle = ChartDashStyle.Dot, 2, 0)
            Next
        End Sub
    End Class

    Public Class ChartArea
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class DataPoint
        Public Property XValue As Double
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of DataPoint)

        Friend Chart As Chart

        ''' <summary>Replaces the points by the pairs of xValue and yValues, and redraws.</summary>
        Public Sub DataBindXY(xValue As IEnumerable, yValues As IEnumerable)
            Dim y As IEnumerator = yValues.GetEnumerator()
            Clear()
            For Each x In xValue
                y.MoveNext()
                Add(New DataPoint With {.XValue = CDbl(x), .YValues = {CDbl(y.Current)}})
            Next
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartType As SeriesChartType
        Public Property BorderWidth As Integer = 1
        ''' <summary>
        ''' A series left without a color draws black in this stub, while the real chart gives
        ''' Color.Empty and picks each series' color from its palette.
        ''' </summary>
        Public Property Color As Color = Color.Black
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class SeriesCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of Series)

        Private ReadOnly owner As Chart

        Friend Sub New(owner As Chart)
            Me.owner = owner
        End Sub

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                ' An unknown name throws InvalidOperationException here, from First, while the
                ' real collection throws ArgumentException.
                Return Me.First(Function(s) s.Name = name)
            End Get
        End Property

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series With {.Name = name}
            Add(s)
            Return s
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As Series)
            item.Points.Chart = owner
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class Chart
        Inherits ZedGraphControl

        Public ReadOnly Property ChartAreas As New List(Of ChartArea)
        Public ReadOnly Property Series As SeriesCollection

        Public Sub New()
            Series = New SeriesCollection(Me)
            GraphPane.IsFontsScaled = False
            GraphPane.Title.IsVisible = False
            GraphPane.XAxis.Title.IsVisible = False
            GraphPane.YAxis.Title.IsVisible = False
        End Sub

        ''' <summary>Builds the ZedGraph pane from the first chart area and the series, then draws it.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            GraphPane.CurveList.Clear()
            For Each s As Series In Series
                Dim line As LineItem = GraphPane.AddCurve(s.Name, s.Points.Select(Function(p) p.XValue).ToArray(),
                                                          s.Points.Select(Function(p) p.YValues(0)).ToArray(), s.Color, SymbolType.None)
                line.Line.Width = s.BorderWidth
            Next
            If ChartAreas.Count > 0 Then
                ChartAreas(0).AxisX.Apply(GraphPane.XAxis)
                ChartAreas(0).AxisY.Apply(GraphPane.YAxis)
                GraphPane.Chart.Border.Width = ChartAreas(0).AxisX.LineWidth
            End If
            AxisChange()
            ' An automatic top leaves a step of room above the data, as the real chart's margin does.
            If GraphPane.YAxis.Scale.MaxAuto Then GraphPane.YAxis.Scale.Max += GraphPane.YAxis.Scale.MajorStep
            MyBase.OnPaint(e)
        End Sub
    End Class

End Namespace
