' Stand-in for DevExpress.XtraCharts: a chart control keeps its diagram, its series of points (argument and values),
' titles and legend as the screens set them; it is a plain control that draws no bars.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms
Imports DevExpress.Utils

Namespace DevExpress.XtraCharts
    Public Enum ViewType
        Bar
        StackedBar
        StackedBar3D
    End Enum

    Public Enum PaneLayoutDirection
        Vertical
        Horizontal
    End Enum

    Public Enum Bar3DModel
        Box
        Cylinder
        Cone
        Pyramid
    End Enum

    Public Class SeriesViewBase
    End Class

    Public Class StackedBar3DSeriesView
        Inherits SeriesViewBase
        Implements ISupportInitialize
        Public Property BarDepthAuto As Boolean = True
        Public Property BarDepth As Double
        Public Property BarWidth As Double = 0.6
        Public Property Transparency As Byte
        Public Property Model As Bar3DModel
        Public Property ShowFacet As Boolean = True
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SideBySideBarSeriesLabel
        Implements ISupportInitialize
        Public Property Font As Font
        Public Property LineVisibility As DefaultBoolean
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A point of a series: its argument and its values.</summary>
    Public Class SeriesPoint
        Public Property Argument As String
        Public Property Values As Double()
        Public Sub New(argument As Object, values As Double())
            Me.Argument = CStr(argument)
            Me.Values = values
        End Sub
        Public Sub New(argument As Object, values As Object())
            Me.New(argument, values.Select(Function(v) Convert.ToDouble(v)).ToArray())
        End Sub
    End Class

    Public Class Series
        Implements ISupportInitialize
        Public Property Name As String = ""
        Public Property View As SeriesViewBase
        Public Property Label As Object
        Public Property SeriesColorizer As Object
        Public ReadOnly Property Points As New List(Of SeriesPoint)
        Public Sub New()
        End Sub
        Public Sub New(name As String, viewType As ViewType)
            Me.Name = name
            If viewType = ViewType.StackedBar3D Then View = New StackedBar3DSeriesView()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ChartTitle
        Public Property Text As String = ""
    End Class

    Public Class Legend
        Public Property Name As String = ""
        Public Property Visible As Boolean = True
        Public Property Visibility As DefaultBoolean
    End Class

    Public Class CrosshairOptions
        Public Property ShowValueLabels As Boolean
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

    Public Class AxisText
        Public Property Font As Font
    End Class

    Public Class AxisTickmarks
        Public Property MinorVisible As Boolean = True
    End Class

    Public Class Axis
        Public ReadOnly Property DateTimeScaleOptions As New ScaleOptions
        Public ReadOnly Property NumericScaleOptions As New ScaleOptions
        Public ReadOnly Property QualitativeScaleOptions As New ScaleOptions
        Public ReadOnly Property Label As New AxisText
        Public ReadOnly Property Title As New AxisText
        Public ReadOnly Property Tickmarks As New AxisTickmarks
        Public ReadOnly Property VisualRange As New AxisRange
        Public ReadOnly Property WholeRange As New AxisRange
        Public Property MinorCount As Integer = 2
        Public Property Reverse As Boolean
        Public Property Thickness As Integer = 1
        Public Property Visibility As DefaultBoolean
        Public Property VisibleInPanesSerializable As String
    End Class

    Public Class PaneLayout
        Public Property Direction As PaneLayoutDirection
    End Class

    Public Class Diagram
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XYDiagram
        Inherits Diagram
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property PaneLayout As New PaneLayout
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

    ''' <summary>The chart: its diagram, series, titles and legend.</summary>
    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize
        Public ReadOnly Property Series As New List(Of Series)
        Public ReadOnly Property SeriesTemplate As New Series
        Public ReadOnly Property Titles As New List(Of ChartTitle)
        Public ReadOnly Property Legend As New Legend
        Public ReadOnly Property CrosshairOptions As New CrosshairOptions
        Public Property Diagram As Diagram
        Public Property ToolTipEnabled As DefaultBoolean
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
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
