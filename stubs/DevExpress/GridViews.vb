' Stand-in for DevExpress.XtraGrid.Views (Base, Grid): the views of a GridControl. Values are read from and written
' to the bound list itself, so they work before the grid is shown; a DataGridView shows them and reports focus.
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Namespace DevExpress.Data
    Public Delegate Sub SelectionChangedEventHandler(sender As Object, e As SelectionChangedEventArgs)

    Public Class SelectionChangedEventArgs
        Inherits EventArgs
        Public Sub New(action As CollectionChangeAction, controllerRow As Integer)
            Me.Action = action : Me.ControllerRow = controllerRow
        End Sub
        Public ReadOnly Property Action As CollectionChangeAction
        Public ReadOnly Property ControllerRow As Integer
    End Class

    ''' <summary>The grids' data controller settings; the stand-in's grids run on the UI thread only.</summary>
    Public NotInheritable Class CurrencyDataController
        Public Shared Property DisableThreadingProblemsDetection As Boolean
    End Class
End Namespace

Namespace DevExpress.XtraEditors.Controls
    Public Delegate Sub BaseContainerValidateEditorEventHandler(sender As Object, e As BaseContainerValidateEditorEventArgs)

    Public Class BaseContainerValidateEditorEventArgs
        Inherits EventArgs
        Public Sub New(value As Object)
            Me.Value = value
        End Sub
        Public Property Value As Object
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Delegate Sub InitNewRowEventHandler(sender As Object, e As InitNewRowEventArgs)

    Public Class InitNewRowEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class
End Namespace

Namespace DevExpress.XtraGrid
    Public NotInheritable Class GridControlRows
        Private Sub New()
        End Sub
        Public Const InvalidRowHandle As Integer = Integer.MinValue + 1
        Public Const NewItemRow As Integer = Integer.MinValue + 2
        Public Const AutoFilterRow As Integer = Integer.MinValue + 3
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum GridAnimationType
        [Default]
        NeverAnimate
        AnimateAllContent
        AnimateFocusedItem
    End Enum

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)
    Public Delegate Sub FocusedColumnChangedEventHandler(sender As Object, e As FocusedColumnChangedEventArgs)
    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)
    Public Delegate Sub ValidateRowEventHandler(sender As Object, e As ValidateRowEventArgs)
    Public Delegate Sub InvalidRowExceptionEventHandler(sender As Object, e As InvalidRowExceptionEventArgs)
    Public Delegate Sub CustomColumnDisplayTextEventHandler(sender As Object, e As CustomColumnDisplayTextEventArgs)
    Public Delegate Sub RowCellCustomDrawEventHandler(sender As Object, e As RowCellCustomDrawEventArgs)
    Public Delegate Sub RowObjectEventHandler(sender As Object, e As RowObjectEventArgs)

    Public Enum ScrollVisibility
        Never
        Always
        Auto
    End Enum

    Public Enum ShowFilterPanelMode
        [Default]
        ShowAlways
        Never
    End Enum

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(prevFocusedRowHandle As Integer, focusedRowHandle As Integer)
            Me.PrevFocusedRowHandle = prevFocusedRowHandle : Me.FocusedRowHandle = focusedRowHandle
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Class FocusedColumnChangedEventArgs
        Inherits EventArgs
        Public Sub New(prev As GridColumn, focused As GridColumn)
            PrevFocusedColumn = prev : FocusedColumn = focused
        End Sub
        Public ReadOnly Property PrevFocusedColumn As GridColumn
        Public ReadOnly Property FocusedColumn As GridColumn
    End Class

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object)
            Me.RowHandle = rowHandle : Me.Column = column : Me.Value = value
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
    End Class

    Public Class RowObjectEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, row As Object)
            Me.RowHandle = rowHandle : Me.Row = row
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Row As Object
    End Class


    Public Class ValidateRowEventArgs
        Inherits RowObjectEventArgs
        Public Sub New(rowHandle As Integer, row As Object)
            MyBase.New(rowHandle, row)
        End Sub
        Public Property Valid As Boolean = True
        Public Property ErrorText As String = ""
    End Class

    Public Class InvalidRowExceptionEventArgs
        Inherits EventArgs
        Public Sub New(errorText As String, row As Object)
            Me.ErrorText = errorText : Me.Row = row
        End Sub
        Public Property ErrorText As String
        Public ReadOnly Property Row As Object
        Public Property WindowCaption As String = "Error"
        Public Property ExceptionMode As ExceptionMode = ExceptionMode.DisplayError
    End Class

    Public Class CustomColumnDisplayTextEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn, value As Object, text As String, listSourceRowIndex As Integer)
            Me.Column = column : Me.Value = value : DisplayText = text : Me.ListSourceRowIndex = listSourceRowIndex
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property Value As Object
        Public Property DisplayText As String
        Public ReadOnly Property ListSourceRowIndex As Integer
    End Class



    ''' <summary>A cell about to be painted: its value, text and appearance.</summary>
    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, value As Object, text As String, cache As Graphics, bounds As Rectangle, appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Column = column : CellValue = value : DisplayText = text : Graphics = cache : Me.Bounds = bounds : Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
        Public Property DisplayText As String
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Appearance As AppearanceObject
        Public Property Handled As Boolean
    End Class

    ''' <summary>A view's behaviour; its cells follow Editable and ReadOnly whenever they are set.</summary>
    Public Class ColumnViewOptionsBehavior
        Private _editable As Boolean = True
        Private _readOnly As Boolean
        Friend View As ColumnView
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(value As Boolean)
                _editable = value
                View?.ApplyEditOptions()
            End Set
        End Property
        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value
                View?.ApplyEditOptions()
            End Set
        End Property
        Public Property AllowAddRows As DefaultBoolean
        Public Property AllowDeleteRows As DefaultBoolean
        Public Property FocusLeaveOnTab As Boolean
        Public Property AutoPopulateColumns As Boolean = True
        Public Property EditorShowMode As Integer
        Public Property EditingMode As GridEditingMode
        Public Property AllowIncrementalSearch As Boolean
        Public Property CopyToClipboardWithColumnHeaders As Boolean = True
        Public Property AllowFixedGroups As DefaultBoolean
    End Class

    ''' <summary>A view's selection options; a change of MultiSelect or MultiSelectMode starts the view's selection anew.</summary>
    Public Class GridOptionsSelection
        Private _multiSelect As Boolean, _multiSelectMode As GridMultiSelectMode
        Friend View As ColumnView
        Public Property MultiSelect As Boolean
            Get
                Return _multiSelect
            End Get
            Set(value As Boolean)
                If value = _multiSelect Then Return
                _multiSelect = value
                View?.SelectionModeChanged()
            End Set
        End Property
        Public Property MultiSelectMode As GridMultiSelectMode
            Get
                Return _multiSelectMode
            End Get
            Set(value As GridMultiSelectMode)
                If value = _multiSelectMode Then Return
                _multiSelectMode = value
                View?.SelectionModeChanged()
            End Set
        End Property
        Public Property EnableAppearanceFocusedCell As Boolean = True
        Public Property EnableAppearanceFocusedRow As Boolean = True
        Public Property EnableAppearanceHideSelection As Boolean = True
        Public Property InvertSelection As Boolean
        Public Property ShowCheckBoxSelectorInColumnHeader As DefaultBoolean
    End Class

    Public Class OptionsView
        Private _newItemRowPosition As NewItemRowPosition
        Friend View As ColumnView
        Public Property AnimationType As Base.GridAnimationType
        ''' <summary>Where the view shows its new-item row, which takes a new row (None: no such row).</summary>
        Public Property NewItemRowPosition As NewItemRowPosition
            Get
                Return _newItemRowPosition
            End Get
            Set(value As NewItemRowPosition)
                _newItemRowPosition = value
                View?.ApplyEditOptions()
            End Set
        End Property
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowFooter As Boolean
        Public Property ShowAutoFilterRow As Boolean
        Public Property ColumnAutoWidth As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ShowColumnHeaders As Boolean = True
        Public Property ShowHorizontalLines As DefaultBoolean
        Public Property RowAutoHeight As Boolean
        Public Property WaitAnimationOptions As XtraEditors.WaitAnimationOptions
        Public Property ShowGroupedColumns As Boolean
        Public Property ColumnHeaderAutoHeight As DefaultBoolean
        Public Property ShowFilterPanelMode As ShowFilterPanelMode
        Public Property AutoCalcPreviewLineCount As Boolean
        Public Property ShowPreviewRowLines As DefaultBoolean
        Public Property BestFitMode As GridBestFitMode
        Public Property BestFitMaxRowCount As Integer = -1
        Public Property ShowViewCaption As Boolean
        Public Property ShowPreview As Boolean
        Public Property ShowGroupExpandCollapseButtons As Boolean = True
        Public Property AllowCellMerge As Boolean
        Public Property ShowButtonMode As Integer
        Public Property AllowHtmlDrawGroups As Boolean
    End Class

    Public Class OptionsCustomization
        Public Property AllowFilter As Boolean = True
        Public Property AllowSort As Boolean = True
        Public Property AllowGroup As Boolean = True
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowQuickHideColumns As Boolean = True
        Public Property AllowRowSizing As Boolean
    End Class

    Public Class OptionsFind
        Public Property AlwaysVisible As Boolean
        Public Property AllowFindPanel As Boolean = True
        Public Property ShowCloseButton As Boolean = True
        Public Property FindDelay As Integer
    End Class

    Public Class OptionsMenu
        Public Property EnableColumnMenu As Boolean = True
        Public Property EnableFooterMenu As Boolean = True
        Public Property EnableGroupPanelMenu As Boolean = True
        Public Property ShowGroupSortSummaryItems As Boolean = True
        Public Property ShowDateTimeGroupIntervalItems As Boolean = True
        Public Property ShowAddNewSummaryItem As DefaultBoolean
        Public Property ShowConditionalFormattingItem As Boolean
        Public Property ShowGroupSummaryEditorItem As Boolean
    End Class

    Public Class OptionsPrint
        Public Property AutoWidth As Boolean = True
        Public Property PrintHeader As Boolean = True
        Public Property PrintDetails As Boolean
        Public Property UsePrintStyles As Boolean = True
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property PrintHorzLines As Boolean = True
        Public Property PrintVertLines As Boolean = True
    End Class

    Public Class OptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
        Public Property UseTabKey As Boolean = True
    End Class

    Public Class OptionsDetail
        Public Property AutoZoomDetail As Boolean
    End Class

    Public Class OptionsFilter
        Public Property AllowFilterEditor As Boolean = True
        Public Property ShowAllTableValuesInFilterPopup As Boolean
        Public Property ShowAllTableValuesInCheckedFilterPopup As Boolean = True
    End Class

    Public Class OptionsClipboard
        Public Property ClipboardMode As Integer
        Public Property CopyColumnHeaders As DefaultBoolean
    End Class

    Public Class OptionsLayoutGrid
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
        Public ReadOnly Property Columns As New OptionsColumnLayout
    End Class

    Public Class OptionsColumnLayout
        Public Property StoreAllOptions As Boolean
        Public Property StoreAppearance As Boolean
        Public Property RemoveOldColumns As Boolean = True
    End Class

    ''' <summary>The appearances of a grid's parts.</summary>
    Public Class GridViewAppearances
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property FocusedCell As New AppearanceObject
        Public ReadOnly Property SelectedRow As New AppearanceObject
        Public ReadOnly Property Row As New AppearanceObject
        Public ReadOnly Property EvenRow As New AppearanceObject
        Public ReadOnly Property OddRow As New AppearanceObject
        Public ReadOnly Property HeaderPanel As New AppearanceObject
        Public ReadOnly Property FooterPanel As New AppearanceObject
        Public ReadOnly Property GroupPanel As New AppearanceObject
        Public ReadOnly Property Empty As New AppearanceObject
        Public ReadOnly Property ViewCaption As New AppearanceObject
        Public ReadOnly Property Preview As New AppearanceObject
        Public ReadOnly Property FilterPanel As New AppearanceObject
        Public ReadOnly Property ColumnFilterButton As New AppearanceObject
        Public ReadOnly Property VertLine As New AppearanceObject
        Private ReadOnly _named As New Dictionary(Of String, AppearanceObject)(StringComparer.OrdinalIgnoreCase)
        ''' <summary>The appearance of the given name: one of the parts above, else one kept under that name.</summary>
        Public Function GetAppearance(name As String) As AppearanceObject
            Dim part = Me.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.IgnoreCase)
            If part IsNot Nothing AndAlso part.PropertyType Is GetType(AppearanceObject) Then Return CType(part.GetValue(Me), AppearanceObject)
            If Not _named.ContainsKey(name) Then _named(name) = New AppearanceObject()
            Return _named(name)
        End Function
    End Class

    ''' <summary>A view of a GridControl.</summary>
    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private _grid As GridControl
        Public Property Name As String = ""
        Public Property ViewCaption As String = ""
        Public Property Tag As Object
        Public Property BorderStyle As BorderStyles
        Public Property DetailHeight As Integer = 350
        Public Event Click As EventHandler
        Public Event DoubleClick As EventHandler
        Public Event KeyDown As KeyEventHandler
        Public Event KeyPress As KeyPressEventHandler
        Public Event KeyUp As KeyEventHandler
        Public Event MouseDown As MouseEventHandler
        Public Event MouseUp As MouseEventHandler
        Public Event MouseMove As MouseEventHandler
        Public Event GotFocus As EventHandler
        Public Event LostFocus As EventHandler
        Public Event DataSourceChanged As EventHandler
        Public Event Layout As EventHandler

        Public Property GridControl As GridControl
            Get
                Return _grid
            End Get
            Set(value As GridControl)
                _grid = value
            End Set
        End Property

        Public Overridable ReadOnly Property DataSource As Object
            Get
                Return Nothing
            End Get
        End Property

        Public Overridable ReadOnly Property RowCount As Integer
            Get
                Return 0
            End Get
        End Property

        Friend Overridable Sub Attach(grid As GridControl)
        End Sub

        Friend Overridable Sub Detach()
        End Sub

        Friend Overridable Sub OnDataSourceChanged()
            RaiseEvent DataSourceChanged(Me, EventArgs.Empty)
        End Sub

        Public Overridable Sub RefreshData()
        End Sub

        Protected Sub RaiseClick(e As EventArgs)
            RaiseEvent Click(Me, e)
        End Sub
        Protected Sub RaiseDoubleClick(e As EventArgs)
            RaiseEvent DoubleClick(Me, e)
        End Sub
        Protected Sub RaiseKeyDown(e As KeyEventArgs)
            RaiseEvent KeyDown(Me, e)
        End Sub
        Protected Sub RaiseKeyPress(e As KeyPressEventArgs)
            RaiseEvent KeyPress(Me, e)
        End Sub
        Protected Sub RaiseKeyUp(e As KeyEventArgs)
            RaiseEvent KeyUp(Me, e)
        End Sub
        Protected Sub RaiseMouseDown(e As MouseEventArgs)
            RaiseEvent MouseDown(Me, e)
        End Sub
        Protected Sub RaiseMouseUp(e As MouseEventArgs)
            RaiseEvent MouseUp(Me, e)
        End Sub
        Protected Sub RaiseMouseMove(e As MouseEventArgs)
            RaiseEvent MouseMove(Me, e)
        End Sub
        Protected Sub RaiseGotFocus(e As EventArgs)
            RaiseEvent GotFocus(Me, e)
        End Sub
        Protected Sub RaiseLostFocus(e As EventArgs)
            RaiseEvent LostFocus(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Public Overridable Sub BeginUpdate()
        End Sub

        Public Overridable Sub EndUpdate()
            RefreshData()
        End Sub

        Public Sub BeginDataUpdate()
            BeginUpdate()
        End Sub

        Public Sub EndDataUpdate()
            EndUpdate()
        End Sub

        Public Sub LayoutChanged()
            RaiseEvent Layout(Me, EventArgs.Empty)
            Invalidate()
        End Sub

        Public Overridable Sub Invalidate()
        End Sub

        Public Overridable Function IsFocusedView() As Boolean
            Return _grid IsNot Nothing AndAlso _grid.ContainsFocus
        End Function

        ''' <summary>The shown table: headers and cell texts.</summary>
        Public Overridable Function GetExportTable() As ExportTable
            Return New ExportTable
        End Function

        Public Sub ExportToXls(path As String)
            GetExportTable().WriteXls(path)
        End Sub
        Public Sub ExportToXlsx(path As String)
            GetExportTable().WriteXlsx(path)
        End Sub
        Public Sub ExportToCsv(path As String)
            GetExportTable().WriteCsv(path)
        End Sub
        Public Sub ExportToText(path As String)
            GetExportTable().WriteText(path)
        End Sub
        Public Sub ExportToHtml(path As String)
            GetExportTable().WriteHtml(path)
        End Sub
        Public Sub ExportToMht(path As String)
            GetExportTable().WriteHtml(path)
        End Sub
        Public Sub ExportToRtf(path As String)
            GetExportTable().WriteRtf(path)
        End Sub
        Public Sub ExportToPdf(path As String)
            GetExportTable().WritePdf(path)
        End Sub

        Public Sub ShowPrintPreview()
            GetExportTable().ShowPreview(ViewCaption)
        End Sub

        Public Sub Print()
            ShowPrintPreview()
        End Sub
        Public Event MouseLeave As EventHandler
        Protected Sub RaiseMouseLeave(e As EventArgs)
            RaiseEvent MouseLeave(Me, e)
        End Sub
        ''' <summary>Fits the columns to their contents: a grid view fits its own columns.</summary>
        Public Sub BestFitColumns()
            Dim loGridView = TryCast(Me, DevExpress.XtraGrid.Views.Grid.GridView)
            If loGridView IsNot Nothing Then loGridView.BestFitColumns()
        End Sub

        ''' <summary>Takes over another view's layout: a grid view takes a grid view's columns.</summary>
        Public Sub Assign(source As BaseView, copyEvents As Boolean)
            Dim loGridView = TryCast(Me, DevExpress.XtraGrid.Views.Grid.GridView)
            Dim loSource = TryCast(source, DevExpress.XtraGrid.Views.Grid.GridView)
            If loGridView IsNot Nothing AndAlso loSource IsNot Nothing Then loGridView.Assign(loSource, copyEvents)
        End Sub
    End Class
End Namespace
