' Stand-in for DevExpress.XtraCharts: a chart control whose first series' points are drawn as bars (across the
' control when the diagram is rotated), with the diagram, axis, label, fill, title and 3D view settings that the designers set.
Namespace DevExpress.XtraCharts
    Public Enum ViewType
        Bar
        StackedBar
        StackedBar3D
    End Enum

    Public Enum Bar3DModel
        Box
        Cylinder
        Cone
        Pyramid
    End Enum

    Public Enum PaneLayoutDirection
        Vertical
        Horizontal
    End Enum

    Public Enum FillMode
        [Empty]
        Solid
        Gradient
        Hatch
    End Enum

    Public Enum RectangleGradientMode
        TopToBottom
        BottomToTop
        LeftToRight
        RightToLeft
        TopLeftToBottomRight
        BottomRightToTopLeft
    End Enum

    Public Enum ScaleBreakStyle
        Straight
        Ragged
        Waved
    End Enum

    Public Enum PaletteScaleMode
        Repeat
        Extrapolate
        Blend
    End Enum

    Public Class FillOptionsBase
    End Class

    Public Class RectangleGradientFillOptions
        Inherits FillOptionsBase
        Public Property Color2 As Color
        Public Property GradientMode As RectangleGradientMode
    End Class

    Public Class FillStyle
        Public Property FillMode As FillMode
        Public Property Options As FillOptionsBase
    End Class

    Public Class Shadow
        Public Property Color As Color
        Public Property Size As Integer
        Public Property Visible As Boolean
    End Class

    Public Class BorderSettings
        Public Property Color As Color
        Public Property Visibility As Global.DevExpress.Utils.DefaultBoolean
    End Class

    Public Class ChartElement
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class AxisLabel
        Public Property DXFont As Global.DevExpress.Drawing.DXFont
        Public Property Font As Font
        Public Property TextColor As Color
    End Class

    Public Class ScaleBreakOptions
        Public Property Style As ScaleBreakStyle
    End Class

    Public Class AxisRange
        Public Property Auto As Boolean = True
        Public Property MinValueSerializable As String
        Public Property MaxValueSerializable As String
    End Class

    Public Class ScaleOptions
        Public Property AutoGrid As Boolean = True
        Public Property GridSpacing As Double = 1
    End Class

    Public Class Tickmarks
        Public Property MinorVisible As Boolean = True
    End Class

    Public Class Axis
        Public ReadOnly Property QualitativeScaleOptions As New ScaleOptions
        Public ReadOnly Property Title As New AxisLabel
        Public ReadOnly Property Tickmarks As New Tickmarks
        Public Property MinorCount As Integer = 2
        Public Property Thickness As Integer = 1
        Public ReadOnly Property Label As New AxisLabel
        Public Property Reverse As Boolean
        Public ReadOnly Property ScaleBreakOptions As New ScaleBreakOptions
        Public Property VisibleInPanesSerializable As String
        Public ReadOnly Property VisualRange As New AxisRange
        Public ReadOnly Property WholeRange As New AxisRange
        Public ReadOnly Property DateTimeScaleOptions As New ScaleOptions
        Public ReadOnly Property NumericScaleOptions As New ScaleOptions
        Public Property Visibility As Global.DevExpress.Utils.DefaultBoolean
    End Class

    Public Class XYDiagramPane
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public ReadOnly Property FillStyle As New FillStyle
        Public ReadOnly Property Shadow As New Shadow
    End Class

    Public Class Diagram
        Inherits ChartElement
    End Class

    Public Class PaneLayout
        Public Property Direction As PaneLayoutDirection
    End Class

    Public Class XYDiagram2D
        Inherits Diagram
        Public ReadOnly Property PaneLayout As New PaneLayout
    End Class

    Public Class XYDiagram
        Inherits XYDiagram2D
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property DefaultPane As New XYDiagramPane
        Public Property Rotated As Boolean
        Public Property PaneLayoutDirection As PaneLayoutDirection
            Get
                Return PaneLayout.Direction
            End Get
            Set(value As PaneLayoutDirection)
                PaneLayout.Direction = value
            End Set
        End Property
    End Class

    Public Class XYDiagram3D
        Inherits Diagram
        Public Property RotationMatrixSerializable As String
        Public Property RuntimeRotation As Boolean
        Public Property RuntimeScrolling As Boolean
        Public Property RuntimeZooming As Boolean
    End Class

    Public Class SeriesLabelBase
        Inherits ChartElement
        Public ReadOnly Property Border As New BorderSettings
        Public Property DXFont As Global.DevExpress.Drawing.DXFont
        Public Property Font As Font
        Public ReadOnly Property FillStyle As New FillStyle
        Public Property LineVisibility As Global.DevExpress.Utils.DefaultBoolean
        Public Property ShowForZeroValues As Boolean
    End Class

    Public Class SideBySideBarSeriesLabel
        Inherits SeriesLabelBase
    End Class

    Public Class SeriesViewBase
        Inherits ChartElement
    End Class

    Public Class SideBySideBarSeriesView
        Inherits SeriesViewBase
        Public Property BarWidth As Double = 0.6
        Public ReadOnly Property Border As New BorderSettings
        Public ReadOnly Property FillStyle As New FillStyle
        Public ReadOnly Property Shadow As New Shadow
        Public Property Transparency As Byte
    End Class

    Public Class StackedBar3DSeriesView
        Inherits SeriesViewBase
        Public Property BarDepthAuto As Boolean = True
        Public Property BarDepth As Double
        Public Property BarWidth As Double = 0.6
        Public Property Transparency As Byte
        Public Property Model As Bar3DModel
        Public Property ShowFacet As Boolean = True
    End Class

    ''' <summary>A point of a series: its argument (the bar's caption) and its values (the first is the bar's length).</summary>
    Public Class SeriesPoint
        Public Sub New(argument As Object, values As Object())
            Me.New(argument, values.Select(Function(v) Convert.ToDouble(v)).ToArray())
        End Sub
        Public Sub New(argument As Object, values As Double())
            Me.Argument = Convert.ToString(argument)
            Me.Values = values
        End Sub
        Public Property Argument As String
        Public Property Values As Double()
    End Class

    Public Class Series
        Inherits ChartElement
        Public Property Label As SeriesLabelBase
        Public Property Name As String
        Public ReadOnly Property Points As New SeriesPointCollection
        Public Property SeriesID As Integer
        Public Property View As SeriesViewBase
        Public Property SeriesColorizer As Object
        Public Sub New()
        End Sub
        Public Sub New(name As String, viewType As ViewType)
            Me.Name = name
            If viewType = ViewType.StackedBar3D Then View = New StackedBar3DSeriesView()
        End Sub
    End Class

    Public Class SeriesPointCollection
        Inherits List(Of SeriesPoint)
    End Class

    Public Class SeriesTemplate
        Public Property Label As SeriesLabelBase
        Public Property View As SeriesViewBase
    End Class

    Public Class PaletteEntry
        Public Sub New(color As Color, color2 As Color)
            Me.Color = color : Me.Color2 = color2
        End Sub
        Public ReadOnly Property Color As Color
        Public ReadOnly Property Color2 As Color
    End Class

    Public Class Palette
        Public Sub New(name As String, scaleMode As PaletteScaleMode, entries As PaletteEntry())
            Me.Name = name : Me.ScaleMode = scaleMode : Me.Entries = entries
        End Sub
        Public ReadOnly Property Name As String
        Public ReadOnly Property ScaleMode As PaletteScaleMode
        Public ReadOnly Property Entries As PaletteEntry()
    End Class

    Public Class ChartTitleText
        Public Property Text As String
        Public Property DXFont As Global.DevExpress.Drawing.DXFont
    End Class

    Public Class ChartTitle
        Public Property Text As String = ""
    End Class

    Public Class CrosshairOptions
        Public Property ShowValueLabels As Boolean
    End Class

    Public Class Legend
        Public Property LegendID As Integer
        Public Property Name As String
        Public Property Visible As Boolean = True
        Public Property Visibility As Global.DevExpress.Utils.DefaultBoolean
    End Class

    ''' <summary>Draws the first series' points as bars scaled to the largest value, each with its caption and value;
    ''' with no value above zero it shows EmptyChartText.</summary>
    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize
        Public Property AppearanceNameSerializable As String
        Public Property Diagram As Diagram
        Public ReadOnly Property EmptyChartText As New ChartTitleText
        Public ReadOnly Property FillStyle As New FillStyle
        Public ReadOnly Property Legend As New Legend
        Public Property PaletteBaseColorNumber As Integer
        Public Property PaletteName As String
        Public ReadOnly Property PaletteRepository As New Dictionary(Of String, Palette)
        Public ReadOnly Property Series As New List(Of Series)
        Public ReadOnly Property SeriesTemplate As New SeriesTemplate
        Public ReadOnly Property Titles As New List(Of ChartTitle)
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions
        Public Property ToolTipEnabled As Global.DevExpress.Utils.DefaultBoolean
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
            Dim points = If(Series.Count > 0, Series(0).Points, New SeriesPointCollection)
            Dim max = points.Select(Function(p) If(p.Values.Length > 0, p.Values(0), 0)).DefaultIfEmpty(0).Max()
            If max <= 0 Then
                TextRenderer.DrawText(e.Graphics, If(EmptyChartText.Text, ""), Font, ClientRectangle, ForeColor)
                Return
            End If
            Dim rotated = TypeOf Diagram Is XYDiagram AndAlso DirectCast(Diagram, XYDiagram).Rotated
            Dim band = If(rotated, Height, Width) / points.Count
            For i = 0 To points.Count - 1
                Dim length = CSng(points(i).Values(0) / max * (If(rotated, Width, Height) - 20))
                Dim bar = If(rotated, New RectangleF(0, i * band + 2, length, band - 4),
                             New RectangleF(i * band + 2, Height - length, band - 4, length))
                e.Graphics.FillRectangle(Brushes.Silver, bar)
                e.Graphics.DrawString(points(i).Argument & " " & points(i).Values(0), Font, Brushes.Black, bar.Location)
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
