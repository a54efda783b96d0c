' Stand-in for DevExpress.XtraGrid: a GridControl shows its DataSource through its MainView, a GridView drawn by a
' WinForms DataGridView. Row handles are the row positions in the shown (sorted, filtered) list; the view gives the
' focused row, selected rows, cell values (read and write) and its columns, and raises the focus and cell events.
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.LookAndFeel
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.Data
    Public Enum ColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
        Custom
        None
    End Enum

    Public Enum UnboundColumnType
        Bound
        [Integer]
        [Decimal]
        DateTime
        [String]
        [Boolean]
        [Object]
    End Enum
End Namespace

Namespace DevExpress.XtraGrid
    Public Class GridLevelTree
        Public ReadOnly Property Nodes As New Global.DevExpress.Utils.ItemList(Of GridLevelNode)
    End Class

    ''' <summary>A detail level: the relation and the view that shows it.</summary>
    Public Class GridLevelNode
        Public Property RelationName As String
        Public Property LevelTemplate As Views.Base.BaseView
        Public ReadOnly Property Nodes As New Global.DevExpress.Utils.ItemList(Of GridLevelNode)
    End Class

    Public Class ViewRepositoryCollection
        Inherits Global.DevExpress.Utils.ItemList(Of BaseView)
        Friend Owner As GridControl
        Protected Overrides Sub InsertItem(index As Integer, v As BaseView)
            MyBase.InsertItem(index, v)
            If v.GridControl Is Nothing Then v.GridControl = Owner
        End Sub
    End Class

    ''' <summary>Shows its DataSource through its main view.</summary>
    Public Class GridControl
        Inherits Control
        Implements ISupportInitialize
        Private _dataSource As Object
        Private _dataMember As String = ""
        Private _mainView As BaseView
        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection With {.Owner = Me}
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public ReadOnly Property LookAndFeel As New UserLookAndFeel
        Public ReadOnly Property LevelTree As New GridLevelTree
        Public ReadOnly Property EmbeddedNavigator As New XtraEditors.DataNavigator
        Public Property UseEmbeddedNavigator As Boolean
        Public Property ToolTipController As ToolTipController
        Public Property MenuManager As Object
        Public Event DataSourceChanged As EventHandler
        Public Const AutoFilterRowHandle As Integer = GridControlRows.AutoFilterRow
        Public Const InvalidRowHandle As Integer = GridControlRows.InvalidRowHandle
        Public Const NewItemRowHandle As Integer = GridControlRows.NewItemRow

        Protected Overrides ReadOnly Property DefaultSize As Size
            Get
                Return New Size(400, 200)
            End Get
        End Property

        Public Property MainView As BaseView
            Get
                Return _mainView
            End Get
            Set(value As BaseView)
                If _mainView IsNot Nothing Then _mainView.Detach()
                _mainView = value
                If value IsNot Nothing Then
                    If Not ViewCollection.Contains(value) Then ViewCollection.Add(value)
                    value.GridControl = Me
                    value.Attach(Me)
                End If
            End Set
        End Property

        Public ReadOnly Property DefaultView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        Public ReadOnly Property FocusedView As BaseView
            Get
                Return _mainView
            End Get
        End Property

        Public ReadOnly Property Views As ViewRepositoryCollection
            Get
                Return ViewCollection
            End Get
        End Property

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                If _mainView Is Nothing Then MainView = New GridView()
                _mainView.OnDataSourceChanged()
                RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                _dataMember = If(value, "")
                _mainView?.OnDataSourceChanged()
            End Set
        End Property

        Public Sub RefreshDataSource()
            _mainView?.RefreshData()
        End Sub

        Public Sub ForceInitialize()
            If _mainView Is Nothing Then MainView = New GridView()
        End Sub

        Public Sub BeginUpdate()
            SuspendLayout()
        End Sub

        Public Sub EndUpdate()
            ResumeLayout()
            _mainView?.RefreshData()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If _mainView Is Nothing AndAlso ViewCollection.Count > 0 Then MainView = ViewCollection(0)
        End Sub

        Public Sub ExportToXls(path As String)
            _mainView?.ExportToXls(path)
        End Sub
        Public Sub ExportToXlsx(path As String)
            _mainView?.ExportToXlsx(path)
        End Sub
        Public Sub ExportToCsv(path As String)
            _mainView?.ExportToCsv(path)
        End Sub
        Public Sub ExportToText(path As String)
            _mainView?.ExportToText(path)
        End Sub
        Public Sub ExportToHtml(path As String)
            _mainView?.ExportToHtml(path)
        End Sub
        Public Sub ExportToPdf(path As String)
            _mainView?.ExportToPdf(path)
        End Sub

        Public Sub ShowPrintPreview()
            _mainView?.ShowPrintPreview()
        End Sub

        Public Sub Print()
            _mainView?.ShowPrintPreview()
        End Sub

        ' Raised for each key pressed in the grid's view (its DataGridView).
        Public Event ProcessGridKey As KeyEventHandler

        ' A click or double click in the view is the grid control's too, as in the library, whose view is drawn by the
        ' control itself (the masters show the clicked row's record on the control's Click, the e-mail report opens a mail
        ' on its DoubleClick).
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            AddHandler e.Control.KeyDown, Sub(s, k) RaiseEvent ProcessGridKey(Me, k)
            AddHandler e.Control.Click, Sub(s, a) OnClick(a)
            AddHandler e.Control.DoubleClick, Sub(s, a) OnDoubleClick(a)
        End Sub

        ''' <summary>Raised once the grid's window is created, as the grid finishes loading.</summary>
        Public Event Load As EventHandler

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            RaiseEvent Load(Me, EventArgs.Empty)
        End Sub

    End Class

    ''' <summary>A panel that holds one grid, filling it.</summary>
    Public Class GridSplitContainer
        Inherits Panel
        Implements ISupportInitialize
        Private _grid As GridControl
        Public Property Grid As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                If _grid IsNot Nothing Then Controls.Remove(_grid)
                _grid = value
                If _grid IsNot Nothing Then
                    _grid.Dock = DockStyle.Fill
                    Controls.Add(_grid)
                End If
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>What a column sorts by: its values or the text it shows.</summary>
    Public Enum ColumnSortMode
        [Default] = 0
        Value = 1
        DisplayText = 2
        Custom = 3
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Columns
    Public Enum FixedStyle
        None
        Left
        Right
    End Enum

    ''' <summary>A column's options; its cells follow AllowEdit and ReadOnly whenever they are set.</summary>
    Public Class OptionsColumn
        Private _allowEdit As Boolean = True
        Private _readOnly As Boolean
        Friend Column As GridColumn
        Public Property AllowEdit As Boolean
            Get
                Return _allowEdit
            End Get
            Set(value As Boolean)
                _allowEdit = value
                Column?.View?.ApplyEditOptions()
            End Set
        End Property
        Public Property AllowFocus As Boolean = True
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                Column?.View?.ApplyEditOptions()
            End Set
        End Property
        Public Property AllowSort As DefaultBoolean
        Public Property AllowMove As Boolean = True
        Public Property AllowSize As Boolean = True
        Public Property AllowGroup As DefaultBoolean
        Public Property ShowInCustomizationForm As Boolean = True
        Public Property AllowShowHide As Boolean = True
        Public Property FixedWidth As Boolean
        Public Property ShowCaption As Boolean = True
        Public Property AllowIncrementalSearch As Boolean = True
        Public Property Printable As DefaultBoolean
        Public Property TabStop As Boolean = True
        Public Property AllowMerge As DefaultBoolean
    End Class

    Public Enum FilterPopupMode
        [Default]
        List
        CheckedList
        DateSmart
        DateAlt
        [Date]
        Excel
    End Enum

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
        Public Property FilterPopupMode As FilterPopupMode
    End Class

    Public Class GridColumnSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(summaryType As SummaryItemType, fieldName As String, displayFormat As String)
            Me.SummaryType = summaryType : Me.FieldName = fieldName : Me.DisplayFormat = displayFormat
        End Sub
        Public Property SummaryType As SummaryItemType = SummaryItemType.None
        Public Property FieldName As String
        Public Property DisplayFormat As String
        Public Property Tag As Object
        Public Sub SetSummary(summaryType As SummaryItemType, displayFormat As String)
            Me.SummaryType = summaryType : Me.DisplayFormat = displayFormat
        End Sub
    End Class

    Public Class GridColumnSummaryItemCollection
        Inherits Global.DevExpress.Utils.ItemList(Of GridColumnSummaryItem)
        Public Overloads Function Add(summaryType As SummaryItemType, fieldName As String, displayFormat As String) As GridColumnSummaryItem
            Dim s As New GridColumnSummaryItem(summaryType, fieldName, displayFormat)
            Add(s)
            Return s
        End Function
    End Class

    ''' <summary>A column of a grid view: which field it shows, how, and whether it is visible.</summary>
    Public Class GridColumn
        Inherits Component
        Private _visible As Boolean
        Private _visibleIndex As Integer = -1
        Private _caption As String = ""
        Private _width As Integer = 75
        Private _sortOrder As ColumnSortOrder
        Private _fieldName As String = ""
        Friend View As ColumnView
        Public ReadOnly Property AppearanceCell As New AppearanceObject
        Public ReadOnly Property AppearanceHeader As New AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property Summary As New GridColumnSummaryItemCollection
        Public ReadOnly Property SummaryItem As New GridColumnSummaryItem
        Public Property Name As String = ""
        Private _columnEdit As RepositoryItem
        ''' <summary>The column's in-cell editor; a new one redraws the view's columns (a check editor shows check cells).</summary>
        Public Property ColumnEdit As RepositoryItem
            Get
                Return _columnEdit
            End Get
            Set(value As RepositoryItem)
                If value Is _columnEdit Then Return
                _columnEdit = value
                View?.ColumnsChanged()
            End Set
        End Property
        Public Property Tag As Object
        Public Property ToolTip As String
        Public Property UnboundType As UnboundColumnType
        Public Property UnboundExpression As String
        Public Property Fixed As FixedStyle
        Public Property MinWidth As Integer
        Public Property GroupIndex As Integer = -1
        Public Property SortMode As Integer
        Public Property ImageOptions As Object
        Public Property CustomizationCaption As String
        Public Property ShowButtonMode As Integer
        Public ReadOnly Property OptionsEditForm As New Views.Grid.OptionsEditForm

        Public Sub New()
            OptionsColumn.Column = Me
        End Sub

        Public Property FieldName As String
            Get
                Return _fieldName
            End Get
            Set(value As String)
                _fieldName = If(value, "")
                View?.ColumnsChanged()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                View?.ColumnsChanged()
            End Set
        End Property

        Public ReadOnly Property GetCaption As String
            Get
                Return If(_caption <> "", _caption, _fieldName)
            End Get
        End Property

        Public Function GetTextCaption() As String
            Return GetCaption
        End Function

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                If _visible = value Then Return
                _visible = value
                If value AndAlso _visibleIndex < 0 Then _visibleIndex = If(View Is Nothing, 0, View.Columns.Where(Function(c) c.Visible AndAlso c IsNot Me).Count())
                If Not value Then _visibleIndex = -1
                View?.ColumnsChanged()
            End Set
        End Property

        Public Property VisibleIndex As Integer
            Get
                Return _visibleIndex
            End Get
            Set(value As Integer)
                _visibleIndex = value
                _visible = value >= 0
                View?.ColumnsChanged()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return _width
            End Get
            Set(value As Integer)
                _width = value
                View?.ColumnsChanged()
            End Set
        End Property

        Public Property SortOrder As ColumnSortOrder
            Get
                Return _sortOrder
            End Get
            Set(value As ColumnSortOrder)
                _sortOrder = value
                View?.ApplySort()
            End Set
        End Property


        Public ReadOnly Property AbsoluteIndex As Integer
            Get
                Return If(View Is Nothing, -1, View.Columns.IndexOf(Me))
            End Get
        End Property

        ''' <summary>Widens the column to its content.</summary>
        Public Sub BestFit()
            View?.BestFitColumn(Me)
        End Sub

        ''' <summary>Groups the view's rows by this column.</summary>
        Public Sub Group()
            If GroupIndex < 0 Then GroupIndex = 0
        End Sub

        Public Overrides Function ToString() As String
            Return GetCaption
        End Function

        Private _filterInfo As New ColumnFilterInfo
        ''' <summary>The column's filter: setting it filters its view by every column's filter together.</summary>
        Public Property FilterInfo As ColumnFilterInfo
            Get
                Return _filterInfo
            End Get
            Set(value As ColumnFilterInfo)
                _filterInfo = If(value, New ColumnFilterInfo)
                If View IsNot Nothing Then
                    View.ActiveFilterString = String.Join(" AND ", View.Columns.Cast(Of GridColumn)().
                        Where(Function(c) c.FilterInfo.FilterString <> "").Select(Function(c) "(" & c.FilterInfo.FilterString & ")"))
                End If
            End Set
        End Property
        ''' <summary>The format of the column's value in its group rows.</summary>
        Public ReadOnly Property GroupFormat As New FormatInfo
    End Class

    Public Class GridColumnCollection
        Inherits Global.DevExpress.Utils.ItemList(Of GridColumn)
        Friend View As ColumnView


        Public Function AddField(fieldName As String) As GridColumn
            Dim c As New GridColumn With {.FieldName = fieldName, .Name = "col" & fieldName}
            Add(c)
            Return c
        End Function

        Public Overloads Function Add() As GridColumn
            Dim c As New GridColumn
            Add(c)
            Return c
        End Function

        Public Function AddVisible(fieldName As String) As GridColumn
            Dim c = AddField(fieldName)
            c.Visible = True
            Return c
        End Function

        Public Function AddVisible(fieldName As String, caption As String) As GridColumn
            Dim c = AddVisible(fieldName)
            c.Caption = caption
            Return c
        End Function

        ''' <summary>The column of a field (or, failing that, of that name); Nothing when there is none.</summary>
        Default Public Overloads ReadOnly Property Item(fieldName As String) As GridColumn
            Get
                Return ColumnByFieldName(fieldName)
            End Get
        End Property

        Public Function ColumnByFieldName(fieldName As String) As GridColumn
            Return If(Me.FirstOrDefault(Function(c) String.Equals(c.FieldName, fieldName, StringComparison.OrdinalIgnoreCase)), ColumnByName(fieldName))
        End Function

        Public Function ColumnByName(name As String) As GridColumn
            Return Me.FirstOrDefault(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Protected Overrides Sub InsertItem(index As Integer, c As GridColumn)
            MyBase.InsertItem(index, c)
            c.View = View
            View?.ColumnsChanged()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Items(index).View = Nothing
            MyBase.RemoveItem(index)
            View?.ColumnsChanged()
        End Sub

        Protected Overrides Sub ClearItems()
            For Each c In Items
                c.View = Nothing
            Next
            MyBase.ClearItems()
            View?.ColumnsChanged()
        End Sub
    End Class

    Public Class GridColumnSortInfo
        Public Sub New(column As GridColumn, order As ColumnSortOrder)
            Me.Column = column : SortOrder = order
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property SortOrder As ColumnSortOrder
    End Class

    Public Class GridColumnSortInfoCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridColumnSortInfo)
        Friend View As ColumnView
        Public Sub AddRange(infos As GridColumnSortInfo())
            For Each i In infos
                i.Column.SortOrder = i.SortOrder
                Add(i)
            Next
        End Sub
        Public Sub ClearAndAddRange(infos As GridColumnSortInfo())
            Clear()
            AddRange(infos)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid
    Public Enum FormatConditionEnum
        None
        Equal
        NotEqual
        Between
        NotBetween
        Less
        Greater
        GreaterOrEqual
        LessOrEqual
        Expression
    End Enum

    ''' <summary>A format rule of a grid view: the appearance its rows or cells take when the condition holds.</summary>
    Public Class StyleFormatCondition
        Public Property Condition As FormatConditionEnum
        Public Property Expression As String = ""
        Public Property Column As Columns.GridColumn
        Public Property ApplyToRow As Boolean
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public ReadOnly Property Appearance As New Global.DevExpress.Utils.AppearanceObject
        ''' <summary>The view's conditions this one was added to.</summary>
        Public Property Collection As StyleFormatConditionCollection
    End Class

    ''' <summary>A view's format conditions; a condition added to it knows its collection.</summary>
    Public Class StyleFormatConditionCollection
        Inherits List(Of Object)
        Public Shadows Sub Add(item As Object)
            MyBase.Add(item)
            Dim c = TryCast(item, StyleFormatCondition)
            If c IsNot Nothing Then c.Collection = Me
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Design
    ''' <summary>Edits an expression as text; OK gives the edited text in Expression.</summary>
    Public Class ExpressionEditorForm
        Inherits Form
        Private ReadOnly _text As New TextBox With {.Multiline = True, .Dock = DockStyle.Fill}
        Public Sub New(expression As String)
            _text.Text = expression
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            Controls.Add(_text)
            Controls.Add(ok)
            AcceptButton = ok
        End Sub
        Public ReadOnly Property Expression As String
            Get
                Return _text.Text
            End Get
        End Property
    End Class

    Public Class ConditionExpressionEditorForm
        Inherits ExpressionEditorForm
        Public Sub New(condition As Global.DevExpress.XtraGrid.StyleFormatCondition, serviceProvider As Object)
            MyBase.New(condition.Expression)
        End Sub
    End Class
End Namespace

Namespace DevExpress.DXperience.Demos
    ''' <summary>A property grid with the demos' switches for its description, categories and buttons.</summary>
    Public Class XtraPropertyGrid
        Inherits Panel
        Public ReadOnly Property PropertyGrid As New PropertyGrid With {.Dock = DockStyle.Fill}
        Public Sub New()
            Controls.Add(PropertyGrid)
        End Sub
        Public Property ShowDescription As Boolean
            Get
                Return PropertyGrid.HelpVisible
            End Get
            Set(value As Boolean)
                PropertyGrid.HelpVisible = value
            End Set
        End Property
        Public Property ShowCategories As Boolean
            Get
                Return PropertyGrid.PropertySort <> PropertySort.Alphabetical
            End Get
            Set(value As Boolean)
                PropertyGrid.PropertySort = If(value, PropertySort.Categorized, PropertySort.Alphabetical)
            End Set
        End Property
        Public Property ShowButtons As Boolean
            Get
                Return PropertyGrid.ToolbarVisible
            End Get
            Set(value As Boolean)
                PropertyGrid.ToolbarVisible = value
            End Set
        End Property

    End Class
End Namespace

Namespace DevExpress.Data.Linq
    ''' <summary>A data source that a designer places on a form and the code leaves unbound: a plain component.</summary>
    Public Class LinqInstantFeedbackSource
        Inherits System.ComponentModel.Component
    End Class
End Namespace

Namespace DevExpress.XtraGrid
    ''' <summary>A summary of each group of a grid view, shown under one of its columns in the group footer.</summary>
    Public Class GridGroupSummaryItem
        Inherits GridSummaryItem
        Public Property ShowInGroupColumnFooter As Columns.GridColumn
        Public Sub New()
        End Sub
        Public Sub New(summaryType As Data.SummaryItemType, fieldName As String, showInGroupColumnFooter As Columns.GridColumn, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
            Me.ShowInGroupColumnFooter = showInGroupColumnFooter
        End Sub
    End Class

    ''' <summary>A summary item of a column or of a group, as the designers name its kinds.</summary>
    Public Class GridSummaryItem
        Inherits Columns.GridColumnSummaryItem
        Public Sub New()
        End Sub
        Public Sub New(summaryType As Data.SummaryItemType, fieldName As String, displayFormat As String)
            MyBase.New(summaryType, fieldName, displayFormat)
        End Sub
    End Class

    ''' <summary>A column's footer summary of the given kind.</summary>
    Public Class GridColumnSummaryItem
        Inherits GridSummaryItem
        Public Sub New(summaryType As Data.SummaryItemType)
            MyBase.New(summaryType, "", "")
        End Sub
    End Class
End Namespace
