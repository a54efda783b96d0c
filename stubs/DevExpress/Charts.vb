' Stand-in for DevExpress.XtraCharts: a chart control that holds its series and their points (argument and values)
' and paints each series' points as horizontal bars, with the diagram, axis and legend settings the designers set.

Namespace DevExpress.XtraCharts
    Public Enum PaneLayoutDirection
        Vertical
        Horizontal
    End Enum

    ''' <summary>One point of a series: its argument and its values (the first is the bar's length).</summary>
    Public Class SeriesPoint
        Public Sub New(argument As Object, values As Object())
            Me.Argument = argument
            Me.Values = values.Select(Function(v) CDbl(v)).ToArray()
        End Sub
        Public Property Argument As Object
        Public Property Values As Double()
    End Class

    Public Class SeriesPointCollection
        Inherits List(Of SeriesPoint)
    End Class

    ''' <summary>The chart's parts that the designers initialize in a batch.</summary>
    Public MustInherit Class ChartElement
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SideBySideBarSeriesLabel
        Inherits ChartElement
        Public Property DXFont As DevExpress.Drawing.DXFont
    End Class

    Public Class Series
        Inherits ChartElement
        Public Property Name As String
        Public Property SeriesID As Integer
        Public Property Label As Object
        Public ReadOnly Property Points As New SeriesPointCollection
    End Class

    Public Class ScaleOptions
        Public Property AutoGrid As Boolean = True
        Public Property GridSpacing As Double = 1
    End Class

    Public Class AxisLabel
        Public Property DXFont As DevExpress.Drawing.DXFont
    End Class

    Public Class AxisRange
        Public Property Auto As Boolean = True
        Public Property MaxValueSerializable As String
        Public Property MinValueSerializable As String
    End Class

    Public Class Tickmarks
        Public Property MinorVisible As Boolean = True
    End Class

    Public Class Axis
        Public ReadOnly Property DateTimeScaleOptions As New ScaleOptions
        Public ReadOnly Property NumericScaleOptions As New ScaleOptions
        Public ReadOnly Property QualitativeScaleOptions As New ScaleOptions
        Public ReadOnly Property Label As New AxisLabel
        Public ReadOnly Property Title As New AxisLabel
        Public ReadOnly Property Tickmarks As New Tickmarks
        Public ReadOnly Property VisualRange As New AxisRange
        Public ReadOnly Property WholeRange As New AxisRange
        Public Property MinorCount As Integer
        Public Property Reverse As Boolean
        Public Property Thickness As Integer = 1
        Public Property Visibility As DevExpress.Utils.DefaultBoolean
        Public Property VisibleInPanesSerializable As String
    End Class

    Public Class PaneLayout
        Public Property Direction As PaneLayoutDirection
    End Class

    Public Class Diagram
        Inherits ChartElement
    End Class

    Public Class XYDiagram2D
        Inherits Diagram
        Public ReadOnly Property PaneLayout As New PaneLayout
    End Class

    Public Class XYDiagram
        Inherits XYDiagram2D
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public Property Rotated As Boolean
    End Class

    Public Class Legend
        Public Property LegendID As Integer
        Public Property Name As String
        Public Property Visibility As DevExpress.Utils.DefaultBoolean
    End Class

    Public Class SeriesCollection
        Inherits List(Of Series)
    End Class

    ''' <summary>Shows its series' points as bars, one row a point, scaled to the largest value.</summary>
    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Public Property Diagram As Diagram
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property Series As New SeriesCollection

        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(value As Series())
                Series.Clear()
                Series.AddRange(value)
            End Set
        End Property

        Public Sub RefreshData()
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim pts = Series.SelectMany(Function(s) s.Points).ToList()
            If pts.Count = 0 Then Return
            Dim max = Math.Max(1.0, pts.Max(Function(p) If(p.Values.Length > 0, p.Values(0), 0)))
            Dim h = ClientSize.Height \ pts.Count
            For i = 0 To pts.Count - 1
                Dim v = If(pts(i).Values.Length > 0, pts(i).Values(0), 0)
                Dim w = CInt((ClientSize.Width - 100) * v / max)
                e.Graphics.FillRectangle(Brushes.SteelBlue, 100, i * h + 2, Math.Max(0, w), Math.Max(1, h - 4))
                e.Graphics.DrawString(pts(i).Argument & " " & v, Font, Brushes.Black, 2, i * h + 2)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
