' Stand-in for the remaining DevExpress views the screens use: report styles, formatting rules and WinForms controls
' inside reports, card views, the navigation bar (groups of link items), the PDF viewer (holds the document and shows
' its page count) and small helpers (splitter, zoom track bar, tree check event).
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraPrinting

Namespace DevExpress.Utils
    Public Structure PointFloat
        Public Sub New(x As Single, y As Single)
            Me.X = x : Me.Y = y
        End Sub
        Public Property X As Single
        Public Property Y As Single
        Public Shared Widening Operator CType(p As PointFloat) As PointF
            Return New PointF(p.X, p.Y)
        End Operator
        Public Shared Widening Operator CType(p As PointF) As PointFloat
            Return New PointFloat(p.X, p.Y)
        End Operator
    End Structure
End Namespace

Namespace DevExpress.XtraReports.UI
    ''' <summary>A named style of report controls.</summary>
    Public Class XRControlStyle
        Public Property Name As String = ""
        Public Property Font As Drawing.DXFont
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property Borders As BorderSide
        Public Property BorderWidth As Single
        Public Property Padding As PaddingInfo
        Public Property TextAlignment As TextAlignment
    End Class

    Public Class XRControlStyleSheet
        Inherits Global.DevExpress.Utils.ItemList(Of XRControlStyle)
        Default Public Overloads ReadOnly Property Item(name As String) As XRControlStyle
            Get
                Return Me.FirstOrDefault(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class FormattingRuleFormatting
        Public Property Visible As DefaultBoolean = DefaultBoolean.Default
        Public Property TextAlignment As TextAlignment
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Drawing.DXFont
    End Class

    ''' <summary>A condition on the printed row and the formatting it applies.</summary>
    Public Class FormattingRule
        Public Property Name As String = ""
        Public Property Condition As String = ""
        Public Property DataSource As Object
        Public Property DataMember As String
        Public ReadOnly Property Formatting As New FormattingRuleFormatting
    End Class

    ''' <summary>A WinForms control printed in a report: its text is printed, a grid its column captions and rows.</summary>
    Public Class WinControlContainer
        Inherits XRControl
        Public Property WinControl As System.Windows.Forms.Control
        Protected Overrides Function PrintedText() As String
            Return WinControl?.Text
        End Function

        Friend Overrides Sub PrintInto(cells As List(Of Tuple(Of PointF, String)), row As Object, offset As PointF)
            Dim view = TryCast(TryCast(WinControl, Global.DevExpress.XtraGrid.GridControl)?.MainView, Global.DevExpress.XtraGrid.Views.Grid.GridView)
            Dim vertical = TryCast(WinControl, Global.DevExpress.XtraVerticalGrid.VGridControl)
            If vertical IsNot Nothing Then
                If Not Prepare(row) Then Return
                ' A vertical grid prints a line for each row: its caption, then its value in each record.
                Dim from As New PointF(offset.X + LocationF.X, offset.Y + LocationF.Y)
                Dim lines = vertical.AllRows().Where(Function(x) x.Visible).ToList()
                For r = 0 To lines.Count - 1
                    cells.Add(Tuple.Create(New PointF(from.X, from.Y + 12 * r), lines(r).Properties.Caption))
                    For k = 0 To vertical.RecordCount - 1
                        cells.Add(Tuple.Create(New PointF(from.X + k + 1, from.Y + 12 * r), Convert.ToString(vertical.GetCellValue(lines(r), k))))
                    Next
                Next
                RaiseAfterPrint()
                Return
            End If
            If view Is Nothing Then
                MyBase.PrintInto(cells, row, offset)
                Return
            End If
            If Not Prepare(row) Then Return
            Dim at As New PointF(offset.X + LocationF.X, offset.Y + LocationF.Y)
            Dim cols = view.VisibleColumns
            For c = 0 To cols.Count - 1
                cells.Add(Tuple.Create(New PointF(at.X + c, at.Y), If(String.IsNullOrEmpty(cols(c).Caption), cols(c).FieldName, cols(c).Caption)))
                For r = 0 To view.DataRowCount - 1
                    cells.Add(Tuple.Create(New PointF(at.X + c, at.Y + 12 * (r + 1)), view.GetRowCellDisplayText(r, cols(c))))
                Next
            Next
            RaiseAfterPrint()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Card
    ''' <summary>Records as cards; shown here as rows of the grid.</summary>
    Public Class CardView
        Inherits Base.ColumnView
        Public Property CardCaptionFormat As String
        Public Property CardWidth As Integer = 200
        Public Property FocusedCardTopFieldIndex As Integer
        Public Property VertScrollVisibility As Integer
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class CustomColumnDataEventArgs
        Inherits EventArgs
        Public Sub New(column As Columns.GridColumn, listSourceRowIndex As Integer, row As Object, isGetData As Boolean)
            Me.Column = column : Me.ListSourceRowIndex = listSourceRowIndex : Me.Row = row : Me.IsGetData = isGetData
        End Sub
        Public ReadOnly Property Column As Columns.GridColumn
        Public ReadOnly Property ListSourceRowIndex As Integer
        Public ReadOnly Property Row As Object
        Public ReadOnly Property IsGetData As Boolean
        Public ReadOnly Property IsSetData As Boolean
            Get
                Return Not IsGetData
            End Get
        End Property
        Public Property Value As Object
    End Class

    Public Delegate Sub CustomColumnDataEventHandler(sender As Object, e As CustomColumnDataEventArgs)

    Public Class RowFilterEventArgs
        Inherits EventArgs
        Public Sub New(listSourceRow As Integer)
            Me.ListSourceRow = listSourceRow
        End Sub
        Public ReadOnly Property ListSourceRow As Integer
        Public Property Visible As Boolean = True
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub RowFilterEventHandler(sender As Object, e As RowFilterEventArgs)
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Class ColumnFilterInfo
        Public Sub New()
        End Sub
        Public Sub New(filterString As String)
            Me.FilterString = filterString
        End Sub
        Public Sub New(filterString As String, displayText As String)
            Me.FilterString = filterString : Me.DisplayText = displayText
        End Sub
        Public Property FilterString As String = ""
        Public Property DisplayText As String = ""
    End Class
End Namespace

Namespace DevExpress.XtraNavBar
    Public Enum NavBarViewKind
        [Default]
        ExplorerBar
        SideBar
        NavigationPane
    End Enum

    ''' <summary>The appearances of a navigation bar's parts.</summary>
    Public Class NavBarAppearances
        Inherits AppearanceObject
        Public ReadOnly Property Button As New AppearanceObject
        Public ReadOnly Property GroupBackground As New AppearanceObject
        Public ReadOnly Property GroupHeader As New AppearanceObject
        Public ReadOnly Property GroupHeaderActive As New AppearanceObject
        Public ReadOnly Property GroupHeaderHotTracked As New AppearanceObject
        Public ReadOnly Property GroupHeaderPressed As New AppearanceObject
    End Class

    Public Class NavBarLinkEventArgs
        Inherits EventArgs
        Public Sub New(link As NavBarItemLink)
            Me.Link = link
        End Sub
        Public ReadOnly Property Link As NavBarItemLink
    End Class

    Public Delegate Sub NavBarLinkEventHandler(sender As Object, e As NavBarLinkEventArgs)

    Public Class NavBarItemLink
        Public Sub New(item As NavBarItem)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As NavBarItem
        Public ReadOnly Property Caption As String
            Get
                Return Item.Caption
            End Get
        End Property
    End Class

    ''' <summary>A link of a navigation group; a click raises LinkClicked.</summary>
    Public Class NavBarItem
        Inherits Component
        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property Tag As Object
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property SmallImage As Image
        Public Property LargeImage As Image
        Public Property SmallImageIndex As Integer = -1
        Public Property Hint As String
        Public Property CanDrag As Boolean = True
        Public Property SuperTip As SuperToolTip
        Public ReadOnly Property ImageOptions As New ItemImageOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public ReadOnly Property AppearanceHotTracked As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public Event LinkClicked As NavBarLinkEventHandler
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Friend Sub RaiseLinkClicked(e As NavBarLinkEventArgs)
            RaiseEvent LinkClicked(Me, e)
        End Sub
    End Class

    Public Class NavBarSeparatorItem
        Inherits NavBarItem
    End Class

    Public Class NavBarItemLinkCollection
        Inherits Global.DevExpress.Utils.ItemList(Of NavBarItemLink)
        Public Overloads Function Add(item As NavBarItem) As NavBarItemLink
            Dim l As New NavBarItemLink(item)
            Add(l)
            Return l
        End Function
    End Class

    Public Enum NavBarGroupStyle
        [Default]
        SmallIconsText
        LargeIconsText
        SmallIconsList
        LargeIconsList
        ControlContainer
    End Enum

    Public Class NavBarGroupControlContainer
        Inherits Panel
    End Class

    ''' <summary>A group of links under a caption.</summary>
    Public Class NavBarGroup
        Inherits Component
        Public ReadOnly Property ItemLinks As New NavBarItemLinkCollection
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Caption As String = ""
        Public Property Name As String = ""
        Public Property Expanded As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Tag As Object
        Public Property GroupStyle As NavBarGroupStyle
        Public ReadOnly Property ImageOptions As New ItemImageOptions
        Public ReadOnly Property AppearanceBackground As New AppearanceObject
        Public ReadOnly Property AppearanceHotTracked As New AppearanceObject
        Public ReadOnly Property AppearancePressed As New AppearanceObject
        Public Property ControlContainer As NavBarGroupControlContainer
        Public Property GroupClientHeight As Integer
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Me.Caption = caption
        End Sub
        Public Function AddItem() As NavBarItemLink
            Return ItemLinks.Add(New NavBarItem)
        End Function
    End Class

    Public Class NavBarGroupCollection
        Inherits Global.DevExpress.Utils.ItemList(Of NavBarGroup)
        Friend Owner As NavBarControl
        Public Overloads Function Add() As NavBarGroup
            Dim g As New NavBarGroup
            Add(g)
            Return g
        End Function
        Protected Overrides Sub InsertItem(index As Integer, g As NavBarGroup)
            MyBase.InsertItem(index, g)
            Owner?.ShowGroups()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner?.ShowGroups()
        End Sub
    End Class

    Public Class NavBarItemCollection
        Inherits Global.DevExpress.Utils.ItemList(Of NavBarItem)
        Public Overloads Function Add(caption As String) As NavBarItem
            Dim i As New NavBarItem(caption)
            Add(i)
            Return i
        End Function
    End Class

    Public Class NavBarHitInfo
        Public Property Group As NavBarGroup
        Public Property InGroupCaption As Boolean
        Public Property InGroupButton As Boolean
    End Class

    Public Class NavPaneOptions
        Public Property ExpandedWidth As Integer
        Public Property ShowGroupImageInHeader As Boolean
        Public Property ShowOverflowButton As Boolean = True
        Public Property ShowOverflowPanel As Boolean = True
    End Class

    ''' <summary>Groups of link items, each group a caption with its links below it.</summary>
    Public Class NavBarControl
        Inherits FlowLayoutPanel
        Implements ISupportInitialize
        Public ReadOnly Property Groups As New NavBarGroupCollection With {.Owner = Me}
        Public ReadOnly Property Items As New NavBarItemCollection
        Public ReadOnly Property Appearance As New NavBarAppearances
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public Property ActiveGroup As NavBarGroup
        Public Property View As Object
        Public Property PaintStyleKind As Integer
        Public Property SmallImages As Object
        Public Property LargeImages As Object
        Public ReadOnly Property OptionsNavPane As New NavPaneOptions
        Public Event LinkClicked As NavBarLinkEventHandler
        Public Property StoreDefaultPaintStyleName As Boolean
        ''' <summary>What lies at a point of the bar: a group's caption, or nothing.</summary>
        Public Function CalcHitInfo(pt As Point) As NavBarHitInfo
            Dim g = TryCast(GetChildAtPoint(pt)?.Tag, NavBarGroup)
            Return New NavBarHitInfo With {.Group = g, .InGroupCaption = g IsNot Nothing}
        End Function

        Public Sub New()
            FlowDirection = FlowDirection.TopDown
            WrapContents = False
            AutoScroll = True
        End Sub

        Friend Sub ShowGroups()
            Controls.Clear()
            For Each g In Groups.Where(Function(x) x.Visible)
                Controls.Add(New Label With {.Text = g.Caption, .Font = New Font(Font, FontStyle.Bold), .AutoSize = True, .Tag = g})
                If g.ControlContainer IsNot Nothing Then Controls.Add(g.ControlContainer)
                For Each l In g.ItemLinks.Where(Function(x) x.Item.Visible)
                    Dim link = l
                    Dim ll As New LinkLabel With {.Text = l.Caption, .AutoSize = True, .Enabled = l.Item.Enabled}
                    AddHandler ll.LinkClicked, Sub()
                                                   Dim e As New NavBarLinkEventArgs(link)
                                                   link.Item.RaiseLinkClicked(e)
                                                   RaiseEvent LinkClicked(Me, e)
                                               End Sub
                    Controls.Add(ll)
                Next
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowGroups()
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraPdfViewer
    ''' <summary>Holds a PDF document; shows its name and page count (pages are not drawn).</summary>
    Public Class PdfViewer
        Inherits System.Windows.Forms.Control
        Private ReadOnly _label As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
        Public Property DocumentBytes As Byte()
        Public Property DocumentFilePath As String
        Public Property ZoomFactor As Single = 100
        Public Property NavigationPaneInitialVisibility As Integer
        Public Sub New()
            Controls.Add(_label)
        End Sub

        Public ReadOnly Property PageCount As Integer
            Get
                If DocumentBytes Is Nothing Then Return 0
                Dim text = System.Text.Encoding.GetEncoding(28591).GetString(DocumentBytes)
                Return System.Text.RegularExpressions.Regex.Matches(text, "/Type\s*/Page(?!s)").Count
            End Get
        End Property

        Public Sub LoadDocument(path As String)
            DocumentFilePath = path
            Load(IO.File.ReadAllBytes(path))
        End Sub

        Public Sub LoadDocument(stream As IO.Stream)
            Using ms As New IO.MemoryStream
                stream.CopyTo(ms)
                Load(ms.ToArray())
            End Using
        End Sub

        Private Sub Load(bytes As Byte())
            DocumentBytes = bytes
            _label.Text = If(DocumentFilePath, "PDF") & " - " & PageCount & " page(s)"
        End Sub

        Public Sub CloseDocument()
            DocumentBytes = Nothing : DocumentFilePath = Nothing : _label.Text = ""
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraTreeList
    Public Class CheckNodeEventArgs
        Inherits NodeEventArgs
        Public Sub New(node As Nodes.TreeListNode, prevState As CheckState, state As CheckState)
            MyBase.New(node)
            Me.PrevState = prevState : Me.State = state
        End Sub
        Public ReadOnly Property PrevState As CheckState
        Public Property State As CheckState
        Public Property CanCheck As Boolean = True
    End Class

    Public Delegate Sub CheckNodeEventHandler(sender As Object, e As CheckNodeEventArgs)
End Namespace

Namespace DevExpress.XtraEditors
    Public Class SplitterControl
        Inherits Splitter
    End Class

    ''' <summary>A zoom slider on a TrackBar.</summary>
    Public Class ZoomTrackBarControl
        Inherits TrackBar
        Public ReadOnly Property Properties As New ZoomTrackBarProperties
        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(value As Object)
                Me.Value = Convert.ToInt32(value)
            End Set
        End Property
    End Class

    Public Class ZoomTrackBarProperties
        Public Property Minimum As Integer
        Public Property Maximum As Integer = 100
        Public Property Middle As Integer = 50
        Public Property SmallChange As Integer = 1
        Public Property LargeChange As Integer = 10
        Public Property Alignment As DevExpress.Utils.VertAlignment
        Public Property ScrollThumbStyle As DevExpress.XtraEditors.Repository.ScrollThumbStyle
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Repository
    Public Enum ScrollThumbStyle
        Rectangle
        ArrowDownRight
    End Enum
End Namespace
