' Stand-in for the DevExpress.XtraEditors look-ups that show a grid (GridLookUpEdit, SearchLookUpEdit), the hyperlink
' and memo-popup editors, and DevExpress.XtraVerticalGrid (a property grid of rows over one record, drawn by a
' two-column DataGridView: captions and the record's values).
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid

Namespace DevExpress.XtraEditors.Controls
    Public Class OpenLinkEventArgs
        Inherits EventArgs
        Public Sub New(editValue As Object)
            Me.EditValue = editValue
        End Sub
        Public Property EditValue As Object
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub OpenLinkEventHandler(sender As Object, e As OpenLinkEventArgs)

    Public Class ItemCheckEventArgs
        Inherits EventArgs
        Public Sub New(index As Integer, state As CheckState)
            Me.Index = index : Me.State = state
        End Sub
        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState
    End Class

    Public Delegate Sub ItemCheckEventHandler(sender As Object, e As ItemCheckEventArgs)
End Namespace

Namespace DevExpress.XtraEditors.Repository
    ''' <summary>Settings of a look-up whose popup is a grid view of the data source.</summary>
    Public Class RepositoryItemGridLookUpEditBase
        Inherits RepositoryItemLookUpEditBase
        Private _view As GridView
        Public Property PopupFilterMode As Integer
        Public Property PopupResizeMode As ResizeMode

        Public Property PopupView As GridView
            Get
                Return View
            End Get
            Set(value As GridView)
                View = value
            End Set
        End Property

        Friend Overrides Function PopupColumns() As List(Of Tuple(Of String, String))
            Dim cols = View.Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).Select(Function(c) Tuple.Create(c.FieldName, c.GetCaption)).ToList()
            Return If(cols.Count > 0, cols, MyBase.PopupColumns())
        End Function

        ''' <summary>The grid view the popup shows (its columns say which fields).</summary>
        Public Property View As GridView
            Get
                If _view Is Nothing Then _view = New GridView()
                Return _view
            End Get
            Set(value As GridView)
                _view = value
            End Set
        End Property

        Public Overrides Function CreateEditor() As BaseEdit
            Return New GridLookUpEdit()
        End Function
        ''' <summary>Editors that the popup view's columns use.</summary>
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
    End Class

    Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemGridLookUpEditBase
    End Class

    Public Class RepositoryItemSearchLookUpEdit
        Inherits RepositoryItemGridLookUpEditBase
        Public Overrides Function CreateEditor() As BaseEdit
            Return New SearchLookUpEdit()
        End Function
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItemTextEdit
        Public Property Caption As String
        Public Property LinkColor As Color = Color.Blue
        Public Property Image As Image
        Public Property ImageAlignment As HorzAlignment
        Public Property SingleClick As Boolean = True
        Public Event OpenLink As OpenLinkEventHandler
        Friend Function RaiseOpenLink(sender As Object, e As OpenLinkEventArgs) As Boolean
            RaiseEvent OpenLink(sender, e)
            Return e.Handled
        End Function
        Public Property BrowserWindowStyle As ProcessWindowStyle
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemPopupBase
        Public Property ShowIcon As Boolean = True
        Public Property ScrollBars As ScrollBars = ScrollBars.Vertical
        Public Property WordWrap As Boolean = True
        Public Overrides Function CreateEditor() As BaseEdit
            Return New MemoExEdit()
        End Function
        Public Property AcceptsReturn As Boolean = True
        ''' <summary>The pictures its HTML text may name (none are drawn here).</summary>
        Public Property HtmlImages As Object
    End Class
End Namespace

Namespace DevExpress.XtraEditors
    ''' <summary>How a lookup's popup filters its rows by the typed text.</summary>
    Public Enum PopupFilterMode
        [Default]
        StartsWith
        Contains
    End Enum

    ''' <summary>A look-up whose popup is a grid of the data source, with the columns of Properties.View.</summary>
    Public Class GridLookUpEditBase
        Inherits LookUpEditBase

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemGridLookUpEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemGridLookUpEditBase
            Get
                Return DirectCast(Item, RepositoryItemGridLookUpEditBase)
            End Get
        End Property
    End Class

    Public Class GridLookUpEdit
        Inherits GridLookUpEditBase
    End Class

    ''' <summary>A grid look-up; typing filters the popup rows.</summary>
    Public Class SearchLookUpEdit
        Inherits GridLookUpEditBase
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemSearchLookUpEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemSearchLookUpEdit
            Get
                Return DirectCast(Item, RepositoryItemSearchLookUpEdit)
            End Get
        End Property
    End Class

    ''' <summary>A text editor shown as a link; a click raises OpenLink and, unless handled, opens the link.</summary>
    Public Class HyperLinkEdit
        Inherits TextEdit
        Public Event OpenLink As OpenLinkEventHandler

        Public Sub New()
            MaskBox.ReadOnly = True
            MaskBox.Cursor = Cursors.Hand
            MaskBox.ForeColor = Color.Blue
            AddHandler MaskBox.Click, Sub() ShowLink()
        End Sub

        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemHyperLinkEdit
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemHyperLinkEdit
            Get
                Return DirectCast(Item, RepositoryItemHyperLinkEdit)
            End Get
        End Property

        Protected Overrides Function DisplayText(value As Object) As String
            Return If(String.IsNullOrEmpty(Properties.Caption), MyBase.DisplayText(value), Properties.Caption)
        End Function

        Public Sub ShowBrowser(link As Object)
            If link IsNot Nothing Then Process.Start(Convert.ToString(link))
        End Sub

        ''' <summary>Raises OpenLink; an unhandled link is started as a process, and a caption that names none ("Refresh") opens nothing.</summary>
        Public Sub ShowLink()
            Dim e As New OpenLinkEventArgs(EditValue)
            RaiseEvent OpenLink(Me, e)
            If Properties.RaiseOpenLink(Me, e) OrElse e.Handled Then Return
            Dim target = Convert.ToString(e.EditValue)
            Try
                If target <> "" Then Process.Start(target)
            Catch ex As System.ComponentModel.Win32Exception
            End Try
        End Sub

        ''' <summary>Opens the editor's own link, as a click on it does.</summary>
        Public Sub ShowBrowser()
            ShowLink()
        End Sub
    End Class

    ''' <summary>A one-line editor whose popup is a multi-line text box.</summary>
    Public Class MemoExEdit
        Inherits PopupBaseEdit
        Protected Overrides Function CreateProperties() As RepositoryItem
            Return New RepositoryItemMemoExEdit
        End Function
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoExEdit
            Get
                Return DirectCast(Item, RepositoryItemMemoExEdit)
            End Get
        End Property
        Protected Overrides ReadOnly Property TakesTextWhileTyping As Boolean
            Get
                Return True
            End Get
        End Property
        Protected Overrides Function CreatePopupControl() As Control
            Dim box As New TextBox With {.Multiline = True, .ScrollBars = Properties.ScrollBars, .WordWrap = Properties.WordWrap, .Size = New Size(Math.Max(Width, 250), 120), .Text = Convert.ToString(EditValue), .ReadOnly = Properties.ReadOnly}
            AddHandler box.Leave, Sub() ClosePopup(box.Text, True)
            Return box
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Class RowAllowEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, allow As Boolean)
            Me.RowHandle = rowHandle : Me.Allow = allow
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public Property Allow As Boolean
    End Class

    Public Delegate Sub RowAllowEventHandler(sender As Object, e As RowAllowEventArgs)
End Namespace

Namespace DevExpress.XtraVerticalGrid.Rows
    Public Class RowProperties
        Friend Owner As BaseRow
        Private _caption As String = ""
        Public Property FieldName As String = ""
        Public Property RowEdit As RepositoryItem
        Public Property ImageIndex As Integer = -1
        Public Property [ReadOnly] As Boolean
        Public ReadOnly Property Format As New FormatInfo
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
            End Set
        End Property
        Public Property Value As Object
            Get
                Return Owner?.Grid?.GetValue(FieldName)
            End Get
            Set(value As Object)
                Owner?.Grid?.SetValue(FieldName, value)
            End Set
        End Property
    End Class

    ''' <summary>A row of a vertical grid: a caption and the record's value of a field.</summary>
    Public Class BaseRow
        Inherits Component
        Friend Grid As VGridControl
        Public ReadOnly Property Properties As New RowProperties With {.Owner = Me}
        Public ReadOnly Property ChildRows As New VGridRows With {.OwnerRow = Me}
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Name As String = ""
        Public Property Height As Integer = -1
        Public Property Visible As Boolean = True
        Public Property Expanded As Boolean = True
        Public Property CanGrow As Boolean
        Public Property Fixed As FixedStyle
        Public Property InternalFixed As FixedStyle
        Public Property Tag As Object

        ''' <summary>The kind of row: 0 a category row, 1 an editor row.</summary>
        Public Overridable ReadOnly Property XtraRowTypeID As Integer
            Get
                Return If(TypeOf Me Is CategoryRow, 0, 1)
            End Get
        End Property
    End Class

    Public Enum FixedStyle
        None
        Top
        Bottom
    End Enum

    Public Class EditorRow
        Inherits BaseRow
        Public Sub New()
        End Sub
        Public Sub New(fieldName As String)
            Properties.FieldName = fieldName
            Properties.Caption = fieldName
        End Sub
    End Class

    Public Class CategoryRow
        Inherits BaseRow
        Public Sub New()
        End Sub
        Public Sub New(caption As String)
            Properties.Caption = caption
        End Sub
    End Class

    Public Class VGridRows
        Inherits Global.DevExpress.Utils.ItemList(Of BaseRow)
        Friend OwnerRow As BaseRow
        Friend OwnerGrid As VGridControl
        Protected Overrides Sub InsertItem(index As Integer, row As BaseRow)
            MyBase.InsertItem(index, row)
            Dim g = If(OwnerGrid, OwnerRow?.Grid)
            If g IsNot Nothing Then g.Adopt(row)
            g?.ShowRows()
        End Sub
        Default Public Overloads ReadOnly Property Item(name As String) As BaseRow
            Get
                Return Me.FirstOrDefault(Function(r) r.Name = name)
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraVerticalGrid.Events
    Public Class IndexChangedEventArgs
        Inherits EventArgs
        Public Sub New(newIndex As Integer, oldIndex As Integer)
            Me.NewIndex = newIndex : Me.OldIndex = oldIndex
        End Sub
        Public ReadOnly Property NewIndex As Integer
        Public ReadOnly Property OldIndex As Integer
    End Class

    Public Delegate Sub IndexChangedEventHandler(sender As Object, e As IndexChangedEventArgs)

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(row As Rows.BaseRow, oldRow As Rows.BaseRow)
            Me.Row = row : Me.OldRow = oldRow
        End Sub
        Public ReadOnly Property Row As Rows.BaseRow
        Public ReadOnly Property OldRow As Rows.BaseRow
    End Class

    Public Delegate Sub FocusedRowChangedEventHandler(sender As Object, e As FocusedRowChangedEventArgs)

    Public Class CustomDrawRowValueCellEventArgs
        Inherits EventArgs
        Public Sub New(row As Rows.BaseRow, value As Object, text As String)
            Me.Row = row : CellValue = value : CellText = text
        End Sub
        Public ReadOnly Property Row As Rows.BaseRow
        Public ReadOnly Property CellValue As Object
        Public Property CellText As String
        Public Property RecordIndex As Integer
        Public Property Bounds As Rectangle
        Public Property Graphics As Graphics
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub CustomDrawRowValueCellEventHandler(sender As Object, e As CustomDrawRowValueCellEventArgs)

    Public Class CellValueChangedEventArgs
        Inherits EventArgs
        Public Sub New(row As Rows.BaseRow, value As Object)
            Me.Row = row : Me.Value = value
        End Sub
        Public ReadOnly Property Row As Rows.BaseRow
        Public ReadOnly Property Value As Object
    End Class

    Public Delegate Sub CellValueChangedEventHandler(sender As Object, e As CellValueChangedEventArgs)
End Namespace

Namespace DevExpress.XtraVerticalGrid
    Public Class VGridAppearances
        Public ReadOnly Property RowHeaderPanel As New AppearanceObject
        Public ReadOnly Property FocusedRow As New AppearanceObject
        Public ReadOnly Property Category As New AppearanceObject
        Public ReadOnly Property RecordValue As New AppearanceObject
    End Class

    ''' <summary>One record of the data source shown as rows (caption, value); RecordIndex chooses the record.</summary>
    Public Class VGridControl
        Inherits Control
        Implements ISupportInitialize
        Private ReadOnly _view As New DataGridView With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .RowHeadersVisible = False, .ColumnCount = 2, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        Private _dataSource As Object
        Private _record As Integer
        Private _showing As Boolean
        Public ReadOnly Property Rows As Rows.VGridRows
        Public ReadOnly Property Appearance As New VGridAppearances
        Public Property RowHeaderWidth As Integer = 100
        Public ReadOnly Property RepositoryItems As New RepositoryItemCollection
        Public Property RecordWidth As Integer = 100
        Public Property DataMember As String = ""
        Public Property LayoutStyle As Integer
        Public Event RecordChanged As Events.IndexChangedEventHandler
        Public Event CustomDrawRowValueCell As Events.CustomDrawRowValueCellEventHandler
        Public Event CellValueChanged As Events.CellValueChangedEventHandler
        Public Event FocusedRowChanged As Events.FocusedRowChangedEventHandler

        Public Sub New()
            Rows = New Rows.VGridRows With {.OwnerGrid = Me}
            _view.Columns(0).ReadOnly = True
            Controls.Add(_view)
            AddHandler _view.CellEndEdit, AddressOf ViewCellEndEdit
            AddHandler _view.CellBeginEdit, Sub(s, e) RaiseEvent ShowingEditor(Me, e)
            AddHandler _view.Scroll, Sub(s, e) If e.ScrollOrientation = ScrollOrientation.VerticalScroll Then RaiseEvent TopVisibleRowIndexChanged(Me, New Events.IndexChangedEventArgs(e.NewValue, e.OldValue))
        End Sub

        Friend Sub Adopt(row As Rows.BaseRow)
            row.Grid = Me
            For Each c In row.ChildRows
                Adopt(c)
            Next
        End Sub

        Friend Function AllRows() As List(Of Rows.BaseRow)
            Dim list As New List(Of Rows.BaseRow)
            Dim walk As Action(Of Rows.VGridRows) = Nothing
            walk = Sub(rs)
                       For Each r In rs
                           list.Add(r)
                           walk(r.ChildRows)
                       Next
                   End Sub
            walk(Rows)
            Return list
        End Function

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value
                _record = 0
                ' As DevExpress's grid does, a grid without rows shows a row for each field of the data it is given.
                Dim list = If(Rows.Count = 0, ListSource.GetList(value, DataMember), Nothing)
                If list IsNot Nothing Then
                    For Each field As System.ComponentModel.PropertyDescriptor In ListBindingHelper.GetListItemProperties(list)
                        Rows.Add(New Rows.EditorRow(field.Name))
                    Next
                End If
                ShowRows()
            End Set
        End Property

        Public Property RecordIndex As Integer
            Get
                Return _record
            End Get
            Set(value As Integer)
                Dim old = _record
                _record = value
                ShowRows()
                RaiseEvent RecordChanged(Me, New Events.IndexChangedEventArgs(value, old))
                RaiseEvent FocusedRecordChanged(Me, New Events.IndexChangedEventArgs(value, old))
            End Set
        End Property

        Public ReadOnly Property RecordCount As Integer
            Get
                Return If(ListSource.GetList(_dataSource, DataMember)?.Count, 0)
            End Get
        End Property

        Private Function CurrentRecord() As Object
            Dim rows = ListSource.GetList(_dataSource, DataMember)
            If rows Is Nothing OrElse _record < 0 OrElse _record >= rows.Count Then Return Nothing
            Return rows(_record)
        End Function

        Friend Function GetValue(field As String) As Object
            Return ListSource.GetValue(CurrentRecord(), field)
        End Function

        Friend Sub SetValue(field As String, value As Object)
            Dim r = CurrentRecord()
            If r Is Nothing Then Return
            ListSource.SetValue(r, field, value)
            ShowRows()
        End Sub

        Public Function GetCellValue(row As Rows.BaseRow, recordIndex As Integer) As Object
            Dim rows = ListSource.GetList(_dataSource, DataMember)
            If rows Is Nothing OrElse recordIndex < 0 OrElse recordIndex >= rows.Count Then Return Nothing
            Return ListSource.GetValue(rows(recordIndex), row.Properties.FieldName)
        End Function

        Public Sub SetCellValue(row As Rows.BaseRow, recordIndex As Integer, value As Object)
            Dim rows = ListSource.GetList(_dataSource, DataMember)
            If rows Is Nothing OrElse recordIndex < 0 OrElse recordIndex >= rows.Count Then Return
            ListSource.SetValue(rows(recordIndex), row.Properties.FieldName, value)
            ShowRows()
        End Sub

        ''' <summary>Shows every visible row: its caption and the current record's value. A handler of CustomDrawRowValueCell
        ''' gets the cell's bounds in the grid and a surface to draw on; the grid shows the cell's text.</summary>
        Friend Sub ShowRows()
            If _showing Then Return
            _showing = True
            _view.Rows.Clear()
            Using surface As New Bitmap(Math.Max(1, Width), Math.Max(1, _view.RowTemplate.Height)), g = Graphics.FromImage(surface)
                For Each r In AllRows().Where(Function(x) x.Visible)
                    Dim isCategory = TypeOf r Is Rows.CategoryRow
                    Dim v = If(isCategory, Nothing, GetValue(r.Properties.FieldName))
                    Dim text = If(isCategory, "", If(r.Properties.RowEdit IsNot Nothing, r.Properties.RowEdit.GetDisplayText(v), r.Properties.Format.GetDisplayText(v)))
                    Dim e As New Events.CustomDrawRowValueCellEventArgs(r, v, text) With {.Graphics = g, .Bounds = New Rectangle(0, 0, surface.Width, surface.Height)}
                    If Not isCategory Then RaiseEvent CustomDrawRowValueCell(Me, e)
                    Dim i = _view.Rows.Add(r.Properties.Caption, e.CellText)
                    _view.Rows(i).Tag = r
                    _view.Rows(i).ReadOnly = isCategory OrElse r.Properties.ReadOnly
                Next
            End Using
            _showing = False
        End Sub

        Private Sub ViewCellEndEdit(sender As Object, e As DataGridViewCellEventArgs)
            Dim r = TryCast(_view.Rows(e.RowIndex).Tag, Rows.BaseRow)
            If r Is Nothing OrElse e.ColumnIndex <> 1 Then Return
            Dim v = _view.Rows(e.RowIndex).Cells(1).Value
            SetValue(r.Properties.FieldName, v)
            RaiseEvent CellValueChanged(Me, New Events.CellValueChangedEventArgs(r, v))
        End Sub

        Public Property FocusedRow As Rows.BaseRow
            Get
                Return TryCast(_view.CurrentRow?.Tag, Rows.BaseRow)
            End Get
            Set(value As Rows.BaseRow)
                For Each gr As DataGridViewRow In _view.Rows
                    If gr.Tag Is value Then _view.CurrentCell = gr.Cells(1)
                Next
            End Set
        End Property

        Public Function GetRowByFieldName(fieldName As String) As Rows.BaseRow
            Return AllRows().FirstOrDefault(Function(r) String.Equals(r.Properties.FieldName, fieldName, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ShowRows()
        End Sub

        Public Sub RefreshDataSource()
            ShowRows()
        End Sub

        Public Sub BestFit()
            _view.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
        End Sub

        Public Event FocusedRecordChanged As Events.IndexChangedEventHandler
        Public Event ShowingEditor As System.ComponentModel.CancelEventHandler
        Public Event TopVisibleRowIndexChanged As Events.IndexChangedEventHandler
        Public Property ImageList As Object

        ''' <summary>The first row shown at the top of the grid.</summary>
        Public Property TopVisibleRowIndex As Integer
            Get
                Return Math.Max(0, _view.FirstDisplayedScrollingRowIndex)
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < _view.Rows.Count Then _view.FirstDisplayedScrollingRowIndex = value
            End Set
        End Property

        ''' <summary>The record shown (the grid shows one record at a time).</summary>
        Public Property LeftVisibleRecord As Integer
            Get
                Return RecordIndex
            End Get
            Set(value As Integer)
                RecordIndex = value
            End Set
        End Property

        Public ReadOnly Property OptionsMenu As New VGridOptionsMenu
    End Class

    ''' <summary>Whether the grid's context menu may show (this grid shows none of its own).</summary>
    Public Class VGridOptionsMenu
        Public Property EnableContextMenu As Boolean = True
    End Class
End Namespace
