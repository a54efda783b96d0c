' Stand-in for DevExpress.XtraGrid.Views.Base.ColumnView and DevExpress.XtraGrid.Views.Grid.GridView (see Grid.vb).
Imports DevExpress.Utils
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPrinting

Namespace DevExpress.XtraGrid.Views.Base
    ''' <summary>A view with columns over the rows of the grid's data source.</summary>
    Public Class ColumnView
        Inherits BaseView
        Protected Friend Dgv As DataGridView
        Private _focused As Integer = GridControlRows.InvalidRowHandle
        Private _focusedColumn As GridColumn
        Private _syncing As Boolean
        Private _edited As DataGridViewCell, _editedValue As Object
        Private _newItemRow As Label, _addedRow As Object
        Private _filter As String = ""
        Private ReadOnly _selected As New List(Of Integer)
        Private ReadOnly _unbound As New Dictionary(Of Object, Dictionary(Of String, Object))
        Public ReadOnly Property Columns As New GridColumnCollection
        Public ReadOnly Property SortInfo As New GridColumnSortInfoCollection
        Public ReadOnly Property OptionsBehavior As New ColumnViewOptionsBehavior
        Public ReadOnly Property OptionsSelection As New GridOptionsSelection
        Public ReadOnly Property OptionsView As New OptionsView
        Public ReadOnly Property OptionsCustomization As New OptionsCustomization
        Public ReadOnly Property OptionsFind As New OptionsFind
        Public ReadOnly Property OptionsMenu As New OptionsMenu
        Public ReadOnly Property OptionsPrint As New OptionsPrint
        Public ReadOnly Property OptionsNavigation As New OptionsNavigation
        Public ReadOnly Property OptionsDetail As New OptionsDetail
        Public ReadOnly Property OptionsFilter As New OptionsFilter
        Public ReadOnly Property OptionsClipboard As New OptionsClipboard
        Public ReadOnly Property OptionsLayout As New OptionsLayoutGrid
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property AppearancePrint As New GridViewAppearances
        Public Event FocusedRowChanged As FocusedRowChangedEventHandler
        Public Event FocusedColumnChanged As FocusedColumnChangedEventHandler
        Public Event CellValueChanged As CellValueChangedEventHandler
        Public Event CellValueChanging As CellValueChangedEventHandler
        Public Event ValidateRow As ValidateRowEventHandler
        Public Event InvalidRowException As InvalidRowExceptionEventHandler
        Public Event ValidatingEditor As BaseContainerValidateEditorEventHandler
        Public Event CustomColumnDisplayText As CustomColumnDisplayTextEventHandler
        Public Event SelectionChanged As SelectionChangedEventHandler
        Public Event ShowingEditor As CancelEventHandler
        Public Event ShownEditor As EventHandler
        Public Event HiddenEditor As EventHandler
        Public Event RowCountChanged As EventHandler
        Public Event ColumnFilterChanged As EventHandler
        Public Event InitNewRow As InitNewRowEventHandler
        Public Event RowUpdated As RowObjectEventHandler

        Public Sub New()
            Columns.View = Me
            SortInfo.View = Me
            OptionsBehavior.View = Me
            OptionsView.View = Me
            OptionsSelection.View = Me
        End Sub

        ''' <summary>The rows as the grid shows them.</summary>
        Public Overrides ReadOnly Property DataSource As Object
            Get
                Return Rows()
            End Get
        End Property

        ''' <summary>The view's data controller: the rows of the view in the order it shows them.</summary>
        Public ReadOnly Property DataController As DevExpress.Data.BaseGridController
            Get
                Return New DevExpress.Data.BaseGridController(Rows())
            End Get
        End Property

        Protected Function Rows() As IList
            If GridControl Is Nothing Then Return Nothing
            Return ListSource.GetList(GridControl.DataSource, GridControl.DataMember)
        End Function

        Friend Function FieldType(field As String) As Type
            Return TryCast(Rows(), ITypedList)?.GetItemProperties(Nothing).Find(field, True)?.PropertyType
        End Function

        Friend Overrides Sub Attach(grid As GridControl)
            If Dgv IsNot Nothing Then Return
            Dgv = New ViewDataGrid With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False,
                .AllowUserToDeleteRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .BackgroundColor = SystemColors.Window,
                .KeyHandler = AddressOf RaiseKeyDown, .NewItemHandler = AddressOf AddNewItemRow, .ListHandler = AddressOf ShowCellList}
            grid.Controls.Add(Dgv)
            AddHandler Dgv.CurrentCellChanged, AddressOf DgvCurrentCellChanged
            AddHandler Dgv.CellFormatting, AddressOf DgvCellFormatting
            AddHandler Dgv.CellValueChanged, Sub(s, e)
                                                 If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
                                                 ' A check cell shows a tick; the field holds the editor's value.
                                                 Dim cell = Dgv(e.ColumnIndex, e.RowIndex)
                                                 ' Mono's grid posts its editor again as the focus moves (a handler that moves it
                                                 ' posts it from within the post); an editor posted with no change raises nothing.
                                                 If cell Is _edited Then
                                                     If Object.Equals(cell.Value, _editedValue) OrElse Convert.ToString(cell.Value) = Convert.ToString(_editedValue) Then Return
                                                     _editedValue = cell.Value
                                                 End If
                                                 If _addedRow IsNot Nothing AndAlso RowKey(GetRow(e.RowIndex)) Is _addedRow Then _addedRow = Nothing
                                                 ' A column with no field in the data (an unbound column) keeps the user's value as
                                                 ' the view's own, which GetRowCellValue reads.
                                                 Dim c = ColumnOf(e.ColumnIndex)
                                                 If c IsNot Nothing AndAlso FieldType(c.FieldName) Is Nothing AndAlso TypeOf GetRow(e.RowIndex) Is DataRowView Then
                                                     KeepUnbound(GetRow(e.RowIndex), c.FieldName, If(TypeOf cell Is GridCheckCell, DirectCast(cell, GridCheckCell).FieldValue(e.RowIndex), cell.Value))
                                                 End If
                                                 OnCellValueChanged(e.RowIndex, ColumnOf(e.ColumnIndex), If(TypeOf cell Is GridCheckCell, GetRowCellValue(e.RowIndex, ColumnOf(e.ColumnIndex)), cell.Value))
                                             End Sub
            AddHandler Dgv.CellBeginEdit, Sub(s, e)
                                              If Not CanEdit(ColumnOf(e.ColumnIndex)) Then e.Cancel = True : Return
                                              Dim c As New CancelEventArgs
                                              RaiseEvent ShowingEditor(Me, c)
                                              e.Cancel = c.Cancel
                                              If c.Cancel Then Return
                                              _edited = Dgv(e.ColumnIndex, e.RowIndex)
                                              _editedValue = _edited.Value
                                              RaiseEvent ShownEditor(Me, EventArgs.Empty)
                                          End Sub
            AddHandler Dgv.CellEndEdit, Sub(s, e)
                                            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then TakeLookUpRow(Dgv(e.ColumnIndex, e.RowIndex))
                                            RaiseEvent HiddenEditor(Me, EventArgs.Empty)
                                        End Sub
            ' The keys typed in a cell's editor are its column editor's KeyDown and KeyPress too (the scrip code's F2 list).
            AddHandler Dgv.EditingControlShowing, Sub(s, e)
                                                      RemoveHandler e.Control.KeyDown, AddressOf EditorKeyDown
                                                      RemoveHandler e.Control.KeyPress, AddressOf EditorKeyPress
                                                      AddHandler e.Control.KeyDown, AddressOf EditorKeyDown
                                                      AddHandler e.Control.KeyPress, AddressOf EditorKeyPress
                                                  End Sub
            AddHandler Dgv.CellValidating, AddressOf DgvCellValidating
            AddHandler Dgv.RowValidating, AddressOf DgvRowValidating
            ' In check box selection a row is selected by its check box (drawn in its indicator) or by code, not by the grid
            ' (the row it fills, focuses or a click on a cell selects); once the grid is done, it shows the view's selection again.
            AddHandler Dgv.SelectionChanged, Sub()
                                                 If _syncing Then Return
                                                 If CheckBoxSelect Then
                                                     If Dgv.IsHandleCreated Then Dgv.BeginInvoke(New MethodInvoker(AddressOf SyncSelection))
                                                     Return
                                                 End If
                                                 _selected.Clear()
                                                 For Each r As DataGridViewRow In Dgv.SelectedRows
                                                     _selected.Add(r.Index)
                                                 Next
                                                 RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(CollectionChangeAction.Refresh, GridControlRows.InvalidRowHandle))
                                             End Sub
            AddHandler Dgv.CellPainting, Sub(s, e)
                                             If e.ColumnIndex >= 0 OrElse e.RowIndex < 0 OrElse Not CheckBoxSelect Then Return
                                             e.Paint(e.ClipBounds, DataGridViewPaintParts.All)
                                             ControlPaint.DrawCheckBox(e.Graphics, e.CellBounds.Right - 17, e.CellBounds.Top + (e.CellBounds.Height - 13) \ 2, 13, 13, If(IsRowSelected(e.RowIndex), ButtonState.Checked, ButtonState.Normal))
                                             e.Handled = True
                                         End Sub
            AddHandler Dgv.DataBindingComplete, Sub()
                                                    If _focused >= 0 AndAlso _focused < Dgv.Rows.Count Then SyncFocusToGrid()
                                                End Sub
            AddHandler Dgv.Click, Sub(s, e) RaiseClick(e)
            AddHandler Dgv.DoubleClick, Sub(s, e) RaiseDoubleClick(e)
            AddHandler Dgv.MouseClick, Sub(s, e)
                                           Dim hit = Dgv.HitTest(e.X, e.Y)
                                           If e.Button <> MouseButtons.Left OrElse hit.Type <> DataGridViewHitTestType.RowHeader OrElse Not CheckBoxSelect Then Return
                                           ' The box's row takes the focus first (where the row left lets it go), as the library's tick does.
                                           FocusedRowHandle = hit.RowIndex
                                           If FocusedRowHandle <> hit.RowIndex Then Return
                                           If IsRowSelected(hit.RowIndex) Then UnselectRow(hit.RowIndex) Else SelectRow(hit.RowIndex)
                                       End Sub
            AddHandler Dgv.KeyDown, Sub(s, e) RaiseKeyDown(e)
            AddHandler Dgv.KeyPress, Sub(s, e) RaiseKeyPress(e)
            AddHandler Dgv.KeyUp, Sub(s, e) RaiseKeyUp(e)
            AddHandler Dgv.MouseDown, Sub(s, e) RaiseMouseDown(e)
            AddHandler Dgv.MouseUp, Sub(s, e) RaiseMouseUp(e)
            AddHandler Dgv.MouseMove, Sub(s, e) RaiseMouseMove(e)
            AddHandler Dgv.MouseLeave, Sub(s, e) RaiseMouseLeave(e)
            AddHandler Dgv.GotFocus, Sub(s, e) RaiseGotFocus(e)
            AddHandler Dgv.LostFocus, Sub(s, e) RaiseLostFocus(e)
            AddHandler Dgv.Leave, Sub() DropUntouchedRow()
            AddHandler Dgv.CellMouseClick, Sub(s, e)
                                               OnCellMouseClick(e)
                                               ' A click on an editable cell opens its editor (a check cell ticks itself).
                                               Dim cell = Dgv.CurrentCell
                                               If e.Button = MouseButtons.Left AndAlso cell IsNot Nothing AndAlso cell.RowIndex = e.RowIndex AndAlso cell.ColumnIndex = e.ColumnIndex AndAlso
                                                   Not cell.ReadOnly AndAlso Not Dgv.IsCurrentCellInEditMode AndAlso Not TypeOf cell Is DataGridViewCheckBoxCell Then Dgv.BeginEdit(True)
                                               ' A list editor's cell opens its list on a click at its right end (its drop button), or
                                               ' anywhere on it where the editor hides or locks its text.
                                               Dim popup = TryCast(ColumnOf(e.ColumnIndex)?.ColumnEdit, RepositoryItemPopupBase)
                                               If e.Button = MouseButtons.Left AndAlso popup IsNot Nothing AndAlso cell IsNot Nothing AndAlso cell.RowIndex = e.RowIndex AndAlso cell.ColumnIndex = e.ColumnIndex AndAlso
                                                   (popup.TextEditStyle <> TextEditStyles.Standard OrElse e.X >= cell.Size.Width - 18) Then ShowCellList()
                                           End Sub
            OnDataSourceChanged()
        End Sub

        Friend Overrides Sub Detach()
            If Dgv Is Nothing Then Return
            If _newItemRow IsNot Nothing Then _newItemRow.Parent?.Controls.Remove(_newItemRow) : _newItemRow = Nothing
            Dgv.Parent?.Controls.Remove(Dgv)
            Dgv.Dispose()
            Dgv = Nothing
        End Sub

        Protected Overridable Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
        End Sub

        Friend Overrides Sub OnDataSourceChanged()
            Dim rows = Me.Rows()
            If rows IsNot Nothing AndAlso Columns.Count = 0 AndAlso OptionsBehavior.AutoPopulateColumns Then PopulateColumns()
            ApplyFilter()
            If Dgv IsNot Nothing Then
                HideEditor() ' a cell's open editor closes, its value unposted, as the rows or columns it edits are replaced
                _syncing = True
                Dgv.DataSource = rows
                _syncing = False
                BuildGridColumns()
            End If
            Dim prev = _focused
            _addedRow = Nothing
            _focused = If(rows IsNot Nothing AndAlso rows.Count > 0, 0, GridControlRows.InvalidRowHandle)
            _selected.Clear()
            If _focused >= 0 AndAlso Not CheckBoxSelect Then _selected.Add(_focused)
            MyBase.OnDataSourceChanged()
            RaiseEvent RowCountChanged(Me, EventArgs.Empty)
            If prev <> _focused OrElse _focused >= 0 Then RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, _focused))
        End Sub

        ''' <summary>Makes a column for each field of the data source.</summary>
        Public Sub PopulateColumns()
            Dim t = TryCast(Rows(), ITypedList)
            If t Is Nothing Then Return
            Columns.Clear()
            Dim i = 0
            For Each p As PropertyDescriptor In t.GetItemProperties(Nothing)
                Dim c As New GridColumn With {.FieldName = p.Name, .Name = "col" & p.Name, .Caption = p.Name}
                Columns.Add(c)
                c.VisibleIndex = i
                i += 1
            Next
        End Sub

        Public Sub PopulateColumns(source As Object)
            PopulateColumns()
        End Sub

        Friend Sub ColumnsChanged()
            If Dgv IsNot Nothing AndAlso Not _syncing Then BuildGridColumns()
        End Sub

        ''' <summary>Shows the visible columns, in their order, in the data grid view.</summary>
        Private Sub BuildGridColumns()
            If Dgv Is Nothing Then Return
            HideEditor()
            _syncing = True
            Dgv.Columns.Clear()
            For Each c In Columns.Where(Function(x) x.Visible).OrderBy(Function(x) x.VisibleIndex)
                Dim col As DataGridViewColumn
                If TypeOf c.ColumnEdit Is RepositoryItemCheckEdit OrElse (c.ColumnEdit Is Nothing AndAlso FieldType(c.FieldName) Is GetType(Boolean)) Then
                    col = New DataGridViewCheckBoxColumn With {.CellTemplate = New GridCheckCell}
                ElseIf TypeOf c.ColumnEdit Is RepositoryItemPictureEdit OrElse TypeOf c.ColumnEdit Is RepositoryItemImageEdit Then
                    ' A picture editor's column draws its pictures, kept as an Image or as its bytes (PictureStoreMode.ByteArray).
                    col = New DataGridViewImageColumn With {.ImageLayout = DataGridViewImageCellLayout.Zoom}
                Else
                    col = New DataGridViewTextBoxColumn()
                End If
                col.DataPropertyName = c.FieldName
                col.HeaderText = c.GetCaption
                col.Name = If(c.Name <> "", c.Name, c.FieldName)
                col.Width = Math.Max(20, c.Width)
                col.Tag = c
                If c.SortOrder <> ColumnSortOrder.None Then col.SortMode = DataGridViewColumnSortMode.Automatic
                Dgv.Columns.Add(col)
            Next
            ApplyEditOptions()
            Dgv.MultiSelect = OptionsSelection.MultiSelect
            Dgv.ColumnHeadersVisible = OptionsView.ShowColumnHeaders
            Dgv.RowHeadersVisible = OptionsView.ShowIndicator
            Dgv.AutoSizeColumnsMode = If(OptionsView.ColumnAutoWidth, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            _syncing = False
        End Sub

        ''' <summary>Whether a user may change the column's cells now: the view is editable and the column and its editor allow it.</summary>
        Friend Function CanEdit(c As GridColumn) As Boolean
            Return c IsNot Nothing AndAlso OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly AndAlso c.OptionsColumn.AllowEdit AndAlso
                Not c.OptionsColumn.ReadOnly AndAlso Not (c.ColumnEdit IsNot Nothing AndAlso c.ColumnEdit.ReadOnly)
        End Function

        ''' <summary>Makes the shown columns read-only or editable as the view's and each column's options are now; called again whenever they change.</summary>
        Friend Sub ApplyEditOptions()
            If Dgv Is Nothing Then Return
            Dim editable = OptionsBehavior.Editable AndAlso Not OptionsBehavior.ReadOnly
            If Dgv.IsCurrentCellInEditMode AndAlso Not CanEdit(ColumnOf(Dgv.CurrentCell.ColumnIndex)) Then Dgv.EndEdit()
            Dgv.ReadOnly = Not editable
            For Each col As DataGridViewColumn In Dgv.Columns
                col.ReadOnly = Not CanEdit(TryCast(col.Tag, GridColumn))
            Next
            ShowNewItemRow(editable)
        End Sub

        ''' <summary>The new-item row that OptionsView.NewItemRowPosition asks for while the view takes new rows: a line
        ''' above or below its rows. A click on it, or Down on the last row, adds a row (InitNewRow) and focuses it (a click
        ''' its cell under the click); as the library adds the new-item row's row only once a cell of it is edited, the row
        ''' added goes again when it is left before a user posts a cell of it.</summary>
        Private Sub ShowNewItemRow(editable As Boolean)
            Dim shown = editable AndAlso OptionsView.NewItemRowPosition <> NewItemRowPosition.None AndAlso OptionsBehavior.AllowAddRows <> DefaultBoolean.False
            If _newItemRow Is Nothing Then
                If Not shown OrElse Dgv.Parent Is Nothing Then Return
                _newItemRow = New Label With {.Text = "Click here to add a new row", .Height = Dgv.RowTemplate.Height + 2, .BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle,
                    .BackColor = SystemColors.Window, .ForeColor = SystemColors.GrayText, .TextAlign = ContentAlignment.MiddleLeft}
                AddHandler _newItemRow.Click, Sub() AddNewItemRow()
                AddHandler _newItemRow.MouseClick, Sub(s, e) FocusColumnAt(e.X + _newItemRow.Left - Dgv.Left)
                Dgv.Parent.Controls.Add(_newItemRow)
            End If
            _newItemRow.Dock = If(OptionsView.NewItemRowPosition = NewItemRowPosition.Top, DockStyle.Top, DockStyle.Bottom)
            _newItemRow.Visible = shown
        End Sub

        ''' <summary>Adds the new-item row's row and puts the focus on it (on the one added before while no cell of it is posted).</summary>
        Private Function AddNewItemRow() As Boolean
            If _newItemRow Is Nothing OrElse Not _newItemRow.Visible OrElse Rows() Is Nothing OrElse Not PostEditor() Then Return False
            If _addedRow Is Nothing Then
                AddNewRow()
                _addedRow = RowKey(GetRow(RowCount - 1))
            End If
            FocusedRowHandle = RowCount - 1
            SyncFocusToGrid()
            Dgv.Focus()
            Return True
        End Function

        ''' <summary>Focuses the shown column at this x of the grid, as a click on the new-item row edits the cell under it.</summary>
        Private Sub FocusColumnAt(x As Integer)
            Dim hit = Dgv.Columns.Cast(Of DataGridViewColumn)().FirstOrDefault(Function(c)
                                                                                   Dim shown = Dgv.GetColumnDisplayRectangle(c.Index, False)
                                                                                   Return shown.Left <= x AndAlso x < shown.Right
                                                                               End Function)
            Dim column = If(hit Is Nothing, Nothing, ColumnOf(hit.Index))
            If column IsNot Nothing Then FocusedColumn = column
        End Sub

        Private Sub DropUntouchedRow()
            If _addedRow Is Nothing Then Return
            Dim added = _addedRow
            _addedRow = Nothing
            For h = RowCount - 1 To 0 Step -1
                If RowKey(GetRow(h)) Is added Then DeleteRow(h) : Exit For
            Next
        End Sub

        Private Function ColumnOf(index As Integer) As GridColumn
            If Dgv Is Nothing OrElse index < 0 OrElse index >= Dgv.Columns.Count Then Return Nothing
            Return TryCast(Dgv.Columns(index).Tag, GridColumn)
        End Function

        Private Sub DgvCellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
            Dim c = ColumnOf(e.ColumnIndex)
            If c Is Nothing OrElse e.RowIndex < 0 OrElse TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewCheckBoxColumn Then Return
            If Not IsBound(c) Then e.Value = GetRowCellValue(e.RowIndex, c)
            If TypeOf Dgv.Columns(e.ColumnIndex) Is DataGridViewImageColumn Then
                e.Value = If(TypeOf e.Value Is Byte(), _pictures.GetValue(CType(e.Value, Byte()), Function(b) Image.FromStream(New IO.MemoryStream(b))), If(TryCast(e.Value, Image), NoPicture))
            Else
                e.Value = CellText(e.RowIndex, c, e.Value)
            End If
            e.FormattingApplied = True
        End Sub

        ''' <summary>The pictures that a picture column's bytes gave, read once while those bytes are kept; a cell with
        ''' none shows a blank one (the grid view draws a cross for no image).</summary>
        Private ReadOnly _pictures As New Runtime.CompilerServices.ConditionalWeakTable(Of Byte(), Image)
        Private Shared ReadOnly NoPicture As New Bitmap(1, 1)

        ''' <summary>Text typed in a look-up column's cell that is none of its editor's values picks the first of its rows
        ''' whose shown text begins with it, and the cell keeps that row's value, as the library's in-place look-up does.</summary>
        Private Sub TakeLookUpRow(cell As DataGridViewCell)
            Dim lookup = TryCast(ColumnOf(cell.ColumnIndex)?.ColumnEdit, RepositoryItemLookUpEditBase)
            Dim typed = Convert.ToString(cell.Value)
            If lookup Is Nothing OrElse lookup.GetRows() Is Nothing OrElse typed = "" OrElse lookup.GetRowByKeyValue(cell.Value) IsNot Nothing Then Return
            For Each r In lookup.GetRows()
                If Convert.ToString(lookup.GetPropertyValue(r, lookup.ShownMember)).StartsWith(typed, StringComparison.CurrentCultureIgnoreCase) Then
                    cell.Value = lookup.GetPropertyValue(r, lookup.KeyMember)
                    Return
                End If
            Next
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            If Dgv?.CurrentCell IsNot Nothing Then ColumnOf(Dgv.CurrentCell.ColumnIndex)?.ColumnEdit?.RaiseKeyDown(sender, e)
        End Sub

        Private Sub EditorKeyPress(sender As Object, e As KeyPressEventArgs)
            If Dgv?.CurrentCell IsNot Nothing Then ColumnOf(Dgv.CurrentCell.ColumnIndex)?.ColumnEdit?.RaiseKeyPress(sender, e)
        End Sub

        ''' <summary>Opens the list of the focused cell's look-up or combo editor under the cell, as the library's in-place editor
        ''' does: the look-up's rows (its columns, else its display member) or the combo's items. A row picked with a click or
        ''' Enter is the user's edit of the cell: its value (the look-up's ValueMember, the item's value) is the cell's.</summary>
        Private Function ShowCellList() As Boolean
            Dim cell = Dgv?.CurrentCell
            Dim c = If(cell Is Nothing, Nothing, ColumnOf(cell.ColumnIndex))
            If c Is Nothing OrElse Not CanEdit(c) Then Return False
            Dim values As New List(Of Object), shown As New List(Of Object()), fields As List(Of Tuple(Of String, String))
            Dim lookup = TryCast(c.ColumnEdit, RepositoryItemLookUpEditBase), combo = TryCast(c.ColumnEdit, RepositoryItemComboBox)
            If lookup IsNot Nothing AndAlso lookup.GetRows() IsNot Nothing Then
                fields = lookup.PopupColumns()
                For Each r In lookup.GetRows()
                    values.Add(lookup.GetPropertyValue(r, lookup.KeyMember))
                    shown.Add(fields.Select(Function(f) lookup.GetPropertyValue(r, f.Item1)).ToArray())
                Next
            ElseIf combo IsNot Nothing Then
                fields = New List(Of Tuple(Of String, String)) From {Tuple.Create("", c.GetCaption)}
                For Each it In combo.Items
                    values.Add(If(TypeOf it Is ImageComboBoxItem, DirectCast(it, ImageComboBoxItem).Value, it))
                    shown.Add({Convert.ToString(it)})
                Next
            Else
                Return False
            End If
            Dim rowIndex = cell.RowIndex, at = Dgv.GetCellDisplayRectangle(cell.ColumnIndex, rowIndex, False)
            Dim current = values.FindIndex(Function(v) ListSource.SameValue(v, GetRowCellValue(rowIndex, c)))
            Dim list As New GridCellList(fields.Select(Function(f) f.Item2).ToList(), shown, Math.Max(at.Width, 110 * fields.Count), current,
                Sub(i)
                    ' The grid takes the focus from the cell's editor before it closes (Mono gives a closed editor's focus to
                    ' the form's first box, whose Validating then ran at the next click), and the row keeps the value posted.
                    If Dgv.IsCurrentCellInEditMode Then Dgv.Focus() : Dgv.CancelEdit() : Dgv.EndEdit()
                    SetRowCellValue(rowIndex, c, values(i))
                    TryCast(GetRow(rowIndex), IEditableObject)?.EndEdit()
                End Sub)
            Dim grid = DirectCast(Dgv, ViewDataGrid)
            grid.OpenList?.Close()
            grid.OpenList = list
            list.ShowUnder(Dgv, at)
            Return True
        End Function

        Private Function IsBound(c As GridColumn) As Boolean
            Return FieldType(c.FieldName) IsNot Nothing
        End Function

        ''' <summary>The text of a cell: the column editor's or display format's text, then CustomColumnDisplayText.</summary>
        Private Function CellText(rowHandle As Integer, c As GridColumn, value As Object) As String
            Dim text As String
            If c.ColumnEdit IsNot Nothing Then
                text = c.ColumnEdit.GetDisplayText(value)
            ElseIf c.DisplayFormat.FormatType <> FormatType.None Then
                text = c.DisplayFormat.GetDisplayText(value)
            Else
                text = If(value Is Nothing OrElse TypeOf value Is DBNull, "", Convert.ToString(value))
            End If
            Dim e As New CustomColumnDisplayTextEventArgs(c, value, text, rowHandle)
            RaiseEvent CustomColumnDisplayText(Me, e)
            Return e.DisplayText
        End Function

        Private Sub DgvCellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs)
            If Dgv.IsCurrentCellInEditMode = False Then Return
            Dim v As New BaseContainerValidateEditorEventArgs(e.FormattedValue)
            RaiseEvent ValidatingEditor(Me, v)
            If Not v.Valid Then
                e.Cancel = True
                Dgv.Rows(e.RowIndex).ErrorText = v.ErrorText
            End If
        End Sub

        Private Sub DgvRowValidating(sender As Object, e As DataGridViewCellCancelEventArgs)
            If _syncing OrElse e.RowIndex < 0 Then Return
            If Not ValidateRowAt(e.RowIndex) Then e.Cancel = True
        End Sub

        ''' <summary>Runs ValidateRow for a row; an invalid row raises InvalidRowException (which shows the error unless handled).</summary>
        Private Function ValidateRowAt(handle As Integer) As Boolean
            Dim v As New ValidateRowEventArgs(handle, GetRow(handle))
            RaiseEvent ValidateRow(Me, v)
            If v.Valid Then Return True
            Dim x As New InvalidRowExceptionEventArgs(v.ErrorText, v.Row)
            RaiseEvent InvalidRowException(Me, x)
            If x.ExceptionMode = XtraEditors.Controls.ExceptionMode.DisplayError Then MessageBox.Show(x.ErrorText, x.WindowCaption)
            Return x.ExceptionMode = XtraEditors.Controls.ExceptionMode.Ignore
        End Function

        Private Sub DgvCurrentCellChanged(sender As Object, e As EventArgs)
            If _syncing OrElse Dgv.CurrentCell Is Nothing Then Return
            Dim row = Dgv.CurrentCell.RowIndex
            If row <> _focused Then
                If Not AllowLeaveRow() Then SyncFocusToGrid() : Return
                Dim prev = _focused
                _focused = row
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, row))
                If _addedRow IsNot Nothing AndAlso RowKey(GetRow(row)) IsNot _addedRow Then DropUntouchedRow()
            End If
            Dim col = ColumnOf(Dgv.CurrentCell.ColumnIndex)
            If col IsNot FocusedColumn Then
                Dim prevCol = FocusedColumn
                _focusedColumn = col
                RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(prevCol, col))
            End If
        End Sub

        Private Sub SyncFocusToGrid()
            If Dgv Is Nothing OrElse _focused < 0 OrElse _focused >= Dgv.Rows.Count OrElse Dgv.Columns.Count = 0 Then Return
            _syncing = True
            Try
                Dim colIndex = If(_focusedColumn IsNot Nothing, Dgv.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(c) c.Tag Is _focusedColumn)?.Index, Nothing)
                Dgv.CurrentCell = Dgv(If(colIndex, Dgv.FirstDisplayedCell?.ColumnIndex).GetValueOrDefault(0), _focused)
            Catch ex As InvalidOperationException
            Finally
                _syncing = False
            End Try
        End Sub

        Public Property FocusedRowHandle As Integer
            Get
                Dim rows = Me.Rows()
                If rows Is Nothing OrElse rows.Count = 0 Then Return GridControlRows.InvalidRowHandle
                Return _focused
            End Get
            Set(value As Integer)
                Dim rows = Me.Rows()
                If rows Is Nothing OrElse value < 0 OrElse value >= rows.Count Then Return
                If value = _focused Then Return
                If Not AllowLeaveRow() Then Return
                Dim prev = _focused
                _focused = value
                If Not OptionsSelection.MultiSelect Then _selected.Clear() : _selected.Add(value)
                SyncFocusToGrid()
                RaiseEvent FocusedRowChanged(Me, New FocusedRowChangedEventArgs(prev, value))
            End Set
        End Property

        Public Property FocusedColumn As GridColumn
            Get
                Return If(_focusedColumn, Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).FirstOrDefault())
            End Get
            Set(value As GridColumn)
                ' The column left is the one the getter gave: the first visible one until another is focused.
                Dim prev = FocusedColumn
                _focusedColumn = value
                SyncFocusToGrid()
                If prev IsNot value Then RaiseEvent FocusedColumnChanged(Me, New FocusedColumnChangedEventArgs(prev, value))
            End Set
        End Property

        Public Overrides ReadOnly Property RowCount As Integer
            Get
                Return If(Rows()?.Count, 0)
            End Get
        End Property

        Public ReadOnly Property DataRowCount As Integer
            Get
                Return RowCount
            End Get
        End Property

        Public Function IsValidRowHandle(rowHandle As Integer) As Boolean
            Return rowHandle >= 0 AndAlso rowHandle < RowCount
        End Function

        Public Function IsDataRow(rowHandle As Integer) As Boolean
            Return IsValidRowHandle(rowHandle)
        End Function

        Public Function GetRow(rowHandle As Integer) As Object
            Dim rows = Me.Rows()
            If rows Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= rows.Count Then Return Nothing
            Return rows(rowHandle)
        End Function

        Public Function GetFocusedRow() As Object
            Return GetRow(FocusedRowHandle)
        End Function

        Public Function GetDataRow(rowHandle As Integer) As DataRow
            Dim r = GetRow(rowHandle)
            Return If(TryCast(r, DataRowView)?.Row, TryCast(r, DataRow))
        End Function

        Public Function GetFocusedDataRow() As DataRow
            Return GetDataRow(FocusedRowHandle)
        End Function

        Public Function GetDataSourceRowIndex(rowHandle As Integer) As Integer
            Dim rv = TryCast(GetRow(rowHandle), DataRowView)
            If rv IsNot Nothing Then Return rv.Row.Table.Rows.IndexOf(rv.Row)
            Return rowHandle
        End Function

        Public Function GetRowHandle(dataSourceIndex As Integer) As Integer
            Dim rows = Me.Rows()
            Dim view = TryCast(rows, DataView)
            If view IsNot Nothing Then
                If dataSourceIndex < 0 OrElse dataSourceIndex >= view.Table.Rows.Count Then Return GridControlRows.InvalidRowHandle
                Dim target = view.Table.Rows(dataSourceIndex)
                For i = 0 To view.Count - 1
                    If view(i).Row Is target Then Return i
                Next
                Return GridControlRows.InvalidRowHandle
            End If
            Return If(dataSourceIndex >= 0 AndAlso dataSourceIndex < RowCount, dataSourceIndex, GridControlRows.InvalidRowHandle)
        End Function

        Private Function FieldOf(column As Object) As String
            Dim c = TryCast(column, GridColumn)
            If c IsNot Nothing Then Return c.FieldName
            Return Convert.ToString(column)
        End Function

        ''' <summary>The value of a cell; columns without a data field keep the values set on them.</summary>
        Private Function GetRowCellValue(rowHandle As Integer, column As Object) As Object
            Dim r = GetRow(rowHandle)
            If r Is Nothing Then Return Nothing
            Dim field = FieldOf(column)
            If FieldType(field) IsNot Nothing OrElse Not (TypeOf r Is DataRowView) Then
                Dim v = ListSource.GetValue(r, field)
                If v IsNot Nothing OrElse FieldType(field) IsNot Nothing Then Return v
            End If
            Dim col = If(TryCast(column, GridColumn), Columns.ColumnByFieldName(field))
            If col IsNot Nothing AndAlso col.UnboundType <> UnboundColumnType.Bound Then
                Dim e As New CustomColumnDataEventArgs(col, GetDataSourceRowIndex(rowHandle), r, True)
                RaiseEvent CustomUnboundColumnData(Me, e)
                If e.Value IsNot Nothing Then Return e.Value
            End If
            Dim values As Dictionary(Of String, Object) = Nothing
            If _unbound.TryGetValue(RowKey(r), values) AndAlso values.ContainsKey(field) Then Return values(field)
            Return Nothing
        End Function

        ''' <summary>Asks the screen for an unbound column's value as a cell is read.</summary>
        Public Event CustomUnboundColumnData As CustomColumnDataEventHandler

        Public Function GetRowCellValue(rowHandle As Integer, fieldName As String) As Object
            Return GetRowCellValue(rowHandle, CObj(fieldName))
        End Function

        Public Function GetRowCellValue(rowHandle As Integer, column As GridColumn) As Object
            Return GetRowCellValue(rowHandle, CObj(column))
        End Function

        Private Shared Function RowKey(r As Object) As Object
            Return If(TryCast(r, DataRowView)?.Row, r)
        End Function

        Public Function GetFocusedRowCellValue(column As Object) As Object
            Return GetRowCellValue(FocusedRowHandle, column)
        End Function

        Public Function GetFocusedRowCellValue(fieldName As String) As Object
            Return GetRowCellValue(FocusedRowHandle, CObj(fieldName))
        End Function

        Public Function GetFocusedRowCellValue(column As GridColumn) As Object
            Return GetRowCellValue(FocusedRowHandle, CObj(column))
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, column As Object) As String
            Dim c = If(TryCast(column, GridColumn), Columns(Convert.ToString(column)))
            Dim v = GetRowCellValue(rowHandle, column)
            If c Is Nothing Then Return If(v Is Nothing OrElse TypeOf v Is DBNull, "", Convert.ToString(v))
            Return CellText(rowHandle, c, v)
        End Function

        Public Function GetRowCellDisplayText(rowHandle As Integer, fieldName As String) As String
            Return GetRowCellDisplayText(rowHandle, CObj(fieldName))
        End Function

        Public Function GetFocusedDisplayText() As String
            Return GetRowCellDisplayText(FocusedRowHandle, CObj(FocusedColumn))
        End Function

        Public Function GetFocusedValue() As Object
            Return GetRowCellValue(FocusedRowHandle, CObj(FocusedColumn))
        End Function

        Public Property FocusedValue As Object
            Get
                Return GetFocusedValue()
            End Get
            Set(value As Object)
                SetRowCellValue(FocusedRowHandle, FocusedColumn, value)
            End Set
        End Property

        ''' <summary>Writes a cell into the bound row and raises CellValueChanged.</summary>
        Private Sub SetRowCellValue(rowHandle As Integer, column As Object, value As Object)
            Dim r = GetRow(rowHandle)
            If r Is Nothing Then Return
            Dim field = FieldOf(column)
            Dim c = If(TryCast(column, GridColumn), Columns(field))
            RaiseEvent CellValueChanging(Me, New CellValueChangedEventArgs(rowHandle, c, value))
            If FieldType(field) IsNot Nothing Then
                ListSource.SetValue(r, field, value)
            Else
                KeepUnbound(r, field, value)
            End If
            If Dgv IsNot Nothing AndAlso rowHandle < Dgv.Rows.Count Then Dgv.InvalidateRow(rowHandle)
            OnCellValueChanged(rowHandle, c, value)
        End Sub

        ''' <summary>Keeps a row's value of a column with no field in the data, where GetRowCellValue reads it.</summary>
        Private Sub KeepUnbound(r As Object, field As String, value As Object)
            Dim key = RowKey(r)
            If Not _unbound.ContainsKey(key) Then _unbound(key) = New Dictionary(Of String, Object)
            _unbound(key)(field) = value
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, fieldName As String, value As Object)
            SetRowCellValue(rowHandle, CObj(fieldName), value)
        End Sub

        Public Sub SetRowCellValue(rowHandle As Integer, column As GridColumn, value As Object)
            SetRowCellValue(rowHandle, CObj(column), value)
        End Sub

        Public Sub SetFocusedRowCellValue(column As Object, value As Object)
            SetRowCellValue(FocusedRowHandle, column, value)
        End Sub

        Public Sub SetFocusedRowCellValue(fieldName As String, value As Object)
            SetRowCellValue(FocusedRowHandle, CObj(fieldName), value)
        End Sub

        Public Sub SetFocusedValue(value As Object)
            FocusedValue = value
        End Sub

        Private Sub OnCellValueChanged(rowHandle As Integer, c As GridColumn, value As Object)
            RaiseEvent CellValueChanged(Me, New CellValueChangedEventArgs(rowHandle, c, value))
        End Sub

        Public ReadOnly Property SelectedRowsCount As Integer
            Get
                Return GetSelectedRows().Length
            End Get
        End Property

        Public Function GetSelectedRows() As Integer()
            Dim n = RowCount
            If OptionsSelection.MultiSelect Then Return _selected.Where(Function(i) i >= 0 AndAlso i < n).Distinct().OrderBy(Function(i) i).ToArray()
            Return If(IsValidRowHandle(FocusedRowHandle), {FocusedRowHandle}, New Integer() {})
        End Function

        ''' <summary>Whether rows are selected by check boxes (MultiSelectMode CheckBoxRowSelect).</summary>
        Private ReadOnly Property CheckBoxSelect As Boolean
            Get
                Return OptionsSelection.MultiSelect AndAlso OptionsSelection.MultiSelectMode = GridMultiSelectMode.CheckBoxRowSelect
            End Get
        End Property

        ''' <summary>A change of the selection mode drops the selection kept under the mode left: multiple selection by rows
        ''' starts with the focused row, selection by check boxes with none ticked.</summary>
        Friend Sub SelectionModeChanged()
            _selected.Clear()
            If IsValidRowHandle(_focused) AndAlso Not CheckBoxSelect Then _selected.Add(_focused)
            SyncSelection()
        End Sub

        Public Function IsRowSelected(rowHandle As Integer) As Boolean
            Return GetSelectedRows().Contains(rowHandle)
        End Function

        Public Sub SelectRow(rowHandle As Integer)
            If Not IsValidRowHandle(rowHandle) OrElse _selected.Contains(rowHandle) Then Return
            _selected.Add(rowHandle)
            SyncSelection()
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(CollectionChangeAction.Add, rowHandle))
        End Sub

        Public Sub UnselectRow(rowHandle As Integer)
            If Not _selected.Remove(rowHandle) Then Return
            SyncSelection()
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(CollectionChangeAction.Remove, rowHandle))
        End Sub

        Public Sub SelectRange(startRowHandle As Integer, endRowHandle As Integer)
            For i = Math.Min(startRowHandle, endRowHandle) To Math.Max(startRowHandle, endRowHandle)
                If IsValidRowHandle(i) AndAlso Not _selected.Contains(i) Then _selected.Add(i)
            Next
            SyncSelection()
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(CollectionChangeAction.Refresh, GridControlRows.InvalidRowHandle))
        End Sub

        Public Sub ClearSelection()
            _selected.Clear()
            SyncSelection()
            RaiseEvent SelectionChanged(Me, New SelectionChangedEventArgs(CollectionChangeAction.Refresh, GridControlRows.InvalidRowHandle))
        End Sub

        Public Sub SelectAll()
            SelectRange(0, RowCount - 1)
        End Sub

        Private Sub SyncSelection()
            If Dgv Is Nothing Then Return
            _syncing = True
            Dgv.ClearSelection()
            For Each i In _selected
                If i < Dgv.Rows.Count Then Dgv.Rows(i).Selected = True
            Next
            _syncing = False
        End Sub

        Public Sub DeleteRow(rowHandle As Integer)
            Dim r = GetRow(rowHandle)
            If r Is Nothing Then Return
            Dim rv = TryCast(r, DataRowView)
            If rv IsNot Nothing Then rv.Delete() Else Rows().RemoveAt(rowHandle)
            RaiseEvent RowCountChanged(Me, EventArgs.Empty)
            If _focused >= RowCount Then FocusedRowHandle = RowCount - 1
        End Sub

        Public Sub DeleteSelectedRows()
            For Each h In GetSelectedRows().OrderByDescending(Function(i) i)
                DeleteRow(h)
            Next
        End Sub

        ''' <summary>Adds an empty row to the data source and focuses it.</summary>
        Public Sub AddNewRow()
            Dim rows = Me.Rows()
            If rows Is Nothing Then Return
            Dim view = TryCast(rows, DataView)
            If view IsNot Nothing Then
                ' Added to the table at once (not as the view's pending new row), so a bound grid gets one row added.
                view.Table.Rows.Add(view.Table.NewRow())
            ElseIf TypeOf rows Is IBindingList Then
                DirectCast(rows, IBindingList).AddNew()
            End If
            Dim h = rows.Count - 1
            RaiseEvent InitNewRow(Me, New InitNewRowEventArgs(h))
            RaiseEvent RowCountChanged(Me, EventArgs.Empty)
            FocusedRowHandle = h
        End Sub

        Public Function UpdateCurrentRow() As Boolean
            PostEditor()
            If Not IsValidRowHandle(FocusedRowHandle) Then Return True
            If Not ValidateRowAt(FocusedRowHandle) Then Return False
            TryCast(GetFocusedRow(), DataRowView)?.EndEdit()
            RaiseEvent RowUpdated(Me, New RowObjectEventArgs(FocusedRowHandle, GetFocusedRow()))
            Return True
        End Function

        Public Function PostEditor() As Boolean
            If Dgv IsNot Nothing AndAlso Dgv.IsCurrentCellInEditMode Then Return Dgv.EndEdit()
            Return True
        End Function

        Public Sub CloseEditor()
            PostEditor()
        End Sub

        Public Sub ShowEditor()
            If Dgv IsNot Nothing AndAlso Dgv.CurrentCell IsNot Nothing Then Dgv.BeginEdit(True)
        End Sub

        Public Sub HideEditor()
            If Dgv Is Nothing OrElse Not Dgv.IsCurrentCellInEditMode Then Return
            Dim focused = Dgv.ContainsFocus
            Dgv.CancelEdit()
            If focused Then Dgv.Focus()
        End Sub

        Public ReadOnly Property IsEditing As Boolean
            Get
                Return Dgv IsNot Nothing AndAlso Dgv.IsCurrentCellInEditMode
            End Get
        End Property

        Public ReadOnly Property EditingValue As Object
            Get
                If Dgv IsNot Nothing AndAlso Dgv.IsCurrentCellInEditMode Then Return Dgv.CurrentCell.EditedFormattedValue
                Return GetFocusedValue()
            End Get
        End Property

        Public Sub MoveFirst()
            FocusedRowHandle = 0
        End Sub
        Public Sub MoveLast()
            FocusedRowHandle = RowCount - 1
        End Sub
        Public Sub MoveNext()
            FocusedRowHandle = _focused + 1
        End Sub
        Public Sub MovePrev()
            FocusedRowHandle = _focused - 1
        End Sub
        Public Sub MoveBy(delta As Integer)
            FocusedRowHandle = _focused + delta
        End Sub

        ''' <summary>The first row whose field holds the value, from <paramref name="startRowHandle"/>.</summary>
        Public Function LocateByValue(startRowHandle As Integer, column As GridColumn, value As Object) As Integer
            For i = Math.Max(0, startRowHandle) To RowCount - 1
                If ListSource.SameValue(GetRowCellValue(i, column), value) Then Return i
            Next
            Return GridControlRows.InvalidRowHandle
        End Function

        Public Function LocateByValue(fieldName As String, value As Object) As Integer
            For i = 0 To RowCount - 1
                If ListSource.SameValue(GetRowCellValue(i, fieldName), value) Then Return i
            Next
            Return GridControlRows.InvalidRowHandle
        End Function

        ''' <summary>The row filter (DataView filter syntax, which the grid's criteria strings share).</summary>
        Public Property ActiveFilterString As String
            Get
                Return _filter
            End Get
            Set(value As String)
                _filter = If(value, "")
                ApplyFilter()
                RaiseEvent ColumnFilterChanged(Me, EventArgs.Empty)
                RaiseEvent RowCountChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property ActiveFilterEnabled As Boolean = True
        Public ReadOnly Property ActiveFilterCriteria As DevExpress.Data.Filtering.CriteriaOperator
            Get
                Return DevExpress.Data.Filtering.CriteriaOperator.Parse(ActiveFilterString)
            End Get
        End Property

        Private Sub ApplyFilter()
            Dim view = TryCast(Rows(), DataView)
            If view IsNot Nothing AndAlso (view.RowFilter <> _filter) Then view.RowFilter = If(ActiveFilterEnabled, _filter, "")
        End Sub

        Public Sub ClearColumnsFilter()
            ActiveFilterString = ""
        End Sub

        Friend Sub ApplySort()
            Dim view = TryCast(Rows(), DataView)
            If view Is Nothing Then Return
            view.Sort = String.Join(", ", Columns.Where(Function(c) c.SortOrder <> ColumnSortOrder.None AndAlso FieldType(c.FieldName) IsNot Nothing).
                Select(Function(c) "[" & c.FieldName & "]" & If(c.SortOrder = ColumnSortOrder.Descending, " DESC", "")))
        End Sub

        Public Sub ClearSorting()
            For Each c In Columns
                c.SortOrder = ColumnSortOrder.None
            Next
            SortInfo.Clear()
        End Sub

        Public Overrides Sub RefreshData()
            Dgv?.Refresh()
            If Dgv IsNot Nothing AndAlso GridControl IsNot Nothing AndAlso Dgv.DataSource IsNot Rows() Then OnDataSourceChanged()
        End Sub

        Public Sub RefreshRow(rowHandle As Integer)
            If Dgv IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < Dgv.Rows.Count Then Dgv.InvalidateRow(rowHandle)
        End Sub

        Public Overrides Sub Invalidate()
            Dgv?.Invalidate()
        End Sub

        Public Sub SetColumnError(column As GridColumn, errorText As String)
            If Dgv Is Nothing OrElse Dgv.CurrentRow Is Nothing Then Return
            If column Is Nothing Then
                Dgv.CurrentRow.ErrorText = errorText
            Else
                Dim col = Dgv.Columns.Cast(Of DataGridViewColumn).FirstOrDefault(Function(x) x.Tag Is column)
                If col IsNot Nothing Then Dgv.CurrentRow.Cells(col.Index).ErrorText = errorText
            End If
        End Sub

        Public Sub ClearColumnErrors()
            If Dgv Is Nothing Then Return
            For Each r As DataGridViewRow In Dgv.Rows
                r.ErrorText = ""
                For Each c As DataGridViewCell In r.Cells
                    c.ErrorText = ""
                Next
            Next
        End Sub

        ''' <summary>The visible columns and every row's cell texts.</summary>
        Public Overrides Function GetExportTable() As ExportTable
            Dim t As New ExportTable With {.Title = ViewCaption}
            Dim cols = Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            t.Headers.AddRange(cols.Select(Function(c) c.GetCaption))
            For h = 0 To RowCount - 1
                Dim hh = h
                t.Rows.Add(cols.Select(Function(c) GetRowCellDisplayText(hh, CObj(c))).ToList())
            Next
            Return t
        End Function

        ''' <summary>Widens a column to its header and cell texts.</summary>
        Friend Sub BestFitColumn(c As GridColumn)
            Dim font = If(Dgv?.Font, System.Windows.Forms.Control.DefaultFont)
            Dim w = TextRenderer.MeasureText(c.GetCaption, font).Width
            For h = 0 To Math.Min(RowCount, 1000) - 1
                w = Math.Max(w, TextRenderer.MeasureText(GetRowCellDisplayText(h, CObj(c)), font).Width)
            Next
            c.Width = w + 12
        End Sub

        ''' <summary>Raised before the focus leaves a row; a handler that sets Allow to False keeps the focus there.</summary>
        Public Event BeforeLeaveRow As RowAllowEventHandler

        Private Function AllowLeaveRow() As Boolean
            If _focused < 0 Then Return True
            Dim e As New RowAllowEventArgs(_focused, True)
            RaiseEvent BeforeLeaveRow(Me, e)
            Return e.Allow
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid

    Public Enum GridMultiSelectMode
        RowSelect
        CellSelect
        CheckBoxRowSelect
    End Enum

    ''' <summary>Where a view shows its new-item row (OptionsView.NewItemRowPosition); None shows none.</summary>
    Public Enum NewItemRowPosition
        None
        Top
        Bottom
    End Enum

    Public Enum GridEditingMode
        [Default]
        Inplace
        EditForm
        EditFormInplace
        EditFormInplaceHideCurrentRow
    End Enum

    Public Enum GridBestFitMode
        [Default]
        Fast
        Full
    End Enum

    Public Class OptionsEditForm
        Public Property ShowOnDoubleClick As DefaultBoolean
        Public Property EditFormColumnCount As Integer = 3
        Public Property ShowOnEnterKey As DefaultBoolean
        ''' <summary>Whether a column shows on the edit form (the column's OptionsEditForm).</summary>
        Public Property Visible As DefaultBoolean
    End Class

    Public Enum DrawFocusRectStyle
        None
        CellFocus
        RowFocus
        RowFullFocus
    End Enum

    Public Enum GridMenuType
        Column
        Group
        Summary
        Row
        User
    End Enum


    Public Delegate Sub RowCellClickEventHandler(sender As Object, e As RowCellClickEventArgs)
    Public Delegate Sub RowClickEventHandler(sender As Object, e As RowClickEventArgs)
    Public Delegate Sub RowStyleEventHandler(sender As Object, e As RowStyleEventArgs)
    Public Delegate Sub RowCellStyleEventHandler(sender As Object, e As RowCellStyleEventArgs)
    Public Delegate Sub PopupMenuShowingEventHandler(sender As Object, e As PopupMenuShowingEventArgs)
    Public Delegate Sub RowIndicatorCustomDrawEventHandler(sender As Object, e As RowIndicatorCustomDrawEventArgs)

    Public Class RowClickEventArgs
        Inherits Utils.DXMouseEventArgs
        Public Sub New(e As MouseEventArgs, rowHandle As Integer)
            MyBase.New(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
    End Class

    Public Class RowCellClickEventArgs
        Inherits RowClickEventArgs
        Public Sub New(e As MouseEventArgs, rowHandle As Integer, column As GridColumn, value As Object)
            MyBase.New(e, rowHandle)
            Me.Column = column : CellValue = value
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
    End Class

    Public Class RowStyleEventArgs
        Inherits EventArgs
        Public Sub New(rowHandle As Integer, appearance As AppearanceObject)
            Me.RowHandle = rowHandle : Me.Appearance = appearance
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public ReadOnly Property Appearance As AppearanceObject
    End Class

    Public Class RowCellStyleEventArgs
        Inherits RowStyleEventArgs
        Public Sub New(rowHandle As Integer, column As GridColumn, appearance As AppearanceObject)
            MyBase.New(rowHandle, appearance)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public ReadOnly Property CellValue As Object
    End Class

    Public Class RowIndicatorCustomDrawEventArgs
        Inherits EventArgs
        Public Property Handled As Boolean
        Public Property Bounds As Rectangle
        Public Property Graphics As Graphics
        Public ReadOnly Property Cache As Graphics
            Get
                Return Graphics
            End Get
        End Property
        Public Property RowHandle As Integer
        Public ReadOnly Property Info As New IndicatorObjectInfoArgs
    End Class

    Public Class IndicatorObjectInfoArgs
        Public Property DisplayText As String
        Public Property ImageIndex As Integer
        Public Property ImageCollection As Object
        ''' <summary>True where the cell drawn is a data row's indicator (not the header's or a group's).</summary>
        Public Property IsRowIndicator As Boolean
    End Class

    ''' <summary>The context menu a grid is about to show; handlers may fill or cancel it.</summary>
    Public Class PopupMenuShowingEventArgs
        Inherits EventArgs
        Public Sub New(menuType As GridMenuType, hitInfo As GridHitInfo, point As Point)
            Me.MenuType = menuType : Me.HitInfo = hitInfo : Me.Point = point
        End Sub
        Public ReadOnly Property MenuType As GridMenuType
        Public ReadOnly Property HitInfo As GridHitInfo
        Public ReadOnly Property Point As Point
        Public Property Allow As Boolean = True
        Public Property Menu As Utils.Menu.DXPopupMenu
    End Class


    ''' <summary>The usual grid view: rows and columns with focus, selection, row events and hit tests.</summary>
    Public Class GridView
        Inherits ColumnView
        Public Property GroupPanelText As String = ""
        Public Property RowHeight As Integer = -1
        Public Property FocusRectStyle As DrawFocusRectStyle
        Public Property VertScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public Property HorzScrollVisibility As ScrollVisibility = ScrollVisibility.Auto
        Public Property ColumnPanelRowHeight As Integer = -1
        Public Property CustomizationFormBounds As Rectangle
        Public ReadOnly Property GroupSummary As New GridColumnSummaryItemCollection
        Public ReadOnly Property FormatConditions As New Global.DevExpress.XtraGrid.StyleFormatConditionCollection
        Public ReadOnly Property FormatRules As New List(Of Object)
        Public Event RowCellClick As RowCellClickEventHandler
        Public Event RowClick As RowClickEventHandler
        Public Event RowStyle As RowStyleEventHandler
        Public Event RowCellStyle As RowCellStyleEventHandler
        Public Event PopupMenuShowing As PopupMenuShowingEventHandler
        Public Event CustomDrawCell As RowCellCustomDrawEventHandler
        Public Event CustomDrawRowIndicator As RowIndicatorCustomDrawEventHandler
        ''' <summary>A group row about to be painted; this view shows no group rows, so it is never raised.</summary>
        Public Event CustomDrawGroupRow As Global.DevExpress.XtraGrid.Views.Base.RowObjectCustomDrawEventHandler

        Public Sub New()
        End Sub

        Public Sub New(grid As GridControl)
            GridControl = grid
        End Sub

        Friend Overrides Sub Attach(grid As GridControl)
            MyBase.Attach(grid)
            AddHandler Dgv.CellFormatting, AddressOf StyleCell
            AddHandler Dgv.CellMouseDown, Sub(s, e)
                                              If e.Button <> MouseButtons.Right Then Return
                                              Dim hit = CalcHitInfo(Dgv.PointToClient(Cursor.Position))
                                              Dim p As New PopupMenuShowingEventArgs(If(hit.InColumn, GridMenuType.Column, GridMenuType.Row), hit, Dgv.PointToClient(Cursor.Position))
                                              RaiseEvent PopupMenuShowing(Me, p)
                                              If p.Allow AndAlso p.Menu IsNot Nothing Then p.Menu.Show(Dgv, p.Point)
                                          End Sub
        End Sub

        Protected Overrides Sub OnCellMouseClick(e As DataGridViewCellMouseEventArgs)
            If e.RowIndex < 0 Then Return
            Dim m As New MouseEventArgs(e.Button, e.Clicks, e.X, e.Y, e.Delta)
            RaiseEvent RowClick(Me, New RowClickEventArgs(m, e.RowIndex))
            If e.ColumnIndex < 0 Then Return
            Dim c = TryCast(Dgv.Columns(e.ColumnIndex).Tag, GridColumn)
            RaiseEvent RowCellClick(Me, New RowCellClickEventArgs(m, e.RowIndex, c, GetRowCellValue(e.RowIndex, c)))
        End Sub

        ''' <summary>Applies the row and cell appearances that RowStyle/RowCellStyle handlers set.</summary>
        Private Sub StyleCell(sender As Object, e As DataGridViewCellFormattingEventArgs)
            If e.RowIndex < 0 Then Return
            Dim look As New AppearanceObject
            look.Assign(Appearance.Row)
            If OptionsView.EnableAppearanceEvenRow AndAlso e.RowIndex Mod 2 = 0 Then look.Assign(Appearance.EvenRow)
            If OptionsView.EnableAppearanceOddRow AndAlso e.RowIndex Mod 2 = 1 Then look.Assign(Appearance.OddRow)
            RaiseEvent RowStyle(Me, New RowStyleEventArgs(e.RowIndex, look))
            If e.ColumnIndex >= 0 Then RaiseEvent RowCellStyle(Me, New RowCellStyleEventArgs(e.RowIndex, TryCast(Dgv.Columns(e.ColumnIndex).Tag, GridColumn), look))
            If look.Options.UseBackColor Then e.CellStyle.BackColor = look.BackColor
            If look.Options.UseForeColor Then e.CellStyle.ForeColor = look.ForeColor
            If look.Options.UseFont Then e.CellStyle.Font = look.Font
        End Sub

        Public Function CalcHitInfo(p As Point) As GridHitInfo
            Dim info As New GridHitInfo With {.HitPoint = p}
            If Dgv Is Nothing Then Return info
            Dim h = Dgv.HitTest(p.X, p.Y)
            Select Case h.Type
                Case DataGridViewHitTestType.Cell
                    info.HitTest = GridHitTest.RowCell
                Case DataGridViewHitTestType.RowHeader
                    info.HitTest = GridHitTest.RowIndicator
                Case DataGridViewHitTestType.ColumnHeader
                    info.HitTest = GridHitTest.Column
                Case DataGridViewHitTestType.None
                    info.HitTest = GridHitTest.EmptyRow
                Case Else
                    info.HitTest = GridHitTest.None
            End Select
            If h.RowIndex >= 0 Then info.RowHandle = h.RowIndex
            If h.ColumnIndex >= 0 Then info.Column = TryCast(Dgv.Columns(h.ColumnIndex).Tag, GridColumn)
            Return info
        End Function

        Public Function CalcHitInfo(x As Integer, y As Integer) As GridHitInfo
            Return CalcHitInfo(New Point(x, y))
        End Function

        Public Property TopRowIndex As Integer
            Get
                Return If(Dgv Is Nothing, 0, Math.Max(0, Dgv.FirstDisplayedScrollingRowIndex))
            End Get
            Set(value As Integer)
                If Dgv IsNot Nothing AndAlso value >= 0 AndAlso value < Dgv.Rows.Count Then Dgv.FirstDisplayedScrollingRowIndex = value
            End Set
        End Property

        Public Sub MakeRowVisible(rowHandle As Integer)
            TopRowIndex = rowHandle
        End Sub

        Public Sub MakeRowVisible(rowHandle As Integer, invalidate As Boolean)
            TopRowIndex = rowHandle
        End Sub

        Public Sub BestFitColumns()
            For Each c In Columns.Where(Function(x) x.Visible)
                c.BestFit()
            Next
        End Sub

        Public Sub BestFitColumns(applyAutoWidth As Boolean)
            BestFitColumns()
        End Sub

        ''' <summary>How many of the sorted columns group the rows, as the designers set it; the grid draws no groups.</summary>
        Public Property GroupCount As Integer

        Public Sub BeginSort()
        End Sub
        Public Sub EndSort()
        End Sub
        Public Sub ExpandAllGroups()
        End Sub

        Public Sub CollapseAllGroups()
        End Sub

        Public Function IsGroupRow(rowHandle As Integer) As Boolean
            Return False
        End Function

        Public Function IsNewItemRow(rowHandle As Integer) As Boolean
            Return rowHandle = GridControlRows.NewItemRow
        End Function

        Public Function GetChildRowCount(rowHandle As Integer) As Integer
            Return 0
        End Function

        Public Sub ShowFindPanel()
        End Sub

        Public Sub HideFindPanel()
        End Sub

        Public Sub ShowCustomization()
        End Sub

        Public Function GetViewInfo() As ViewInfo.GridViewInfo
            Return New ViewInfo.GridViewInfo(Me)
        End Function

        Public ReadOnly Property ActiveFilter As New ViewFilter(Me)
        Public Property FixedLineWidth As Integer = 2

        Public ReadOnly Property FilteredColumnsCount As Integer
            Get
                Return If(ActiveFilterString = "", 0, Columns.Where(Function(c) ActiveFilterString.Contains("[" & c.FieldName & "]")).Count())
            End Get
        End Property
        Public Property FilterPanelText As String = ""
        Public Property ViewCaptionHeight As Integer = -1
        Public Property GroupRowHeight As Integer = -1
        Public ReadOnly Property OptionsEditForm As New OptionsEditForm

        Public ReadOnly Property VisibleColumns As List(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.Visible).OrderBy(Function(c) c.VisibleIndex).ToList()
            End Get
        End Property

        Public ReadOnly Property SortedColumns As List(Of GridColumn)
            Get
                Return Columns.Where(Function(c) c.SortOrder <> ColumnSortOrder.None).ToList()
            End Get
        End Property

        Public ReadOnly Property IsFirstRow As Boolean
            Get
                Return FocusedRowHandle = 0
            End Get
        End Property

        Public ReadOnly Property IsLastRow As Boolean
            Get
                Return FocusedRowHandle = RowCount - 1
            End Get
        End Property

        Public Function GetFocusedDataSourceRowIndex() As Integer
            Return GetDataSourceRowIndex(FocusedRowHandle)
        End Function

        Public Function Focus() As Boolean
            Return If(Dgv?.Focus(), False)
        End Function

        Public Function ValidateEditor() As Boolean
            Return PostEditor()
        End Function

        Public Sub ClearGrouping()
            For Each c In Columns
                c.GroupIndex = -1
            Next
        End Sub

        Public Sub ShowUnboundExpressionEditor(column As GridColumn)
        End Sub

        ''' <summary>Takes over the columns and options of another view.</summary>
        Public Sub Assign(source As GridView, copyEvents As Boolean)
            Columns.Clear()
            For Each c In source.Columns
                Dim n As New GridColumn With {.FieldName = c.FieldName, .Name = c.Name, .Caption = c.Caption, .Width = c.Width, .ColumnEdit = c.ColumnEdit}
                Columns.Add(n)
                n.VisibleIndex = c.VisibleIndex
            Next
        End Sub

        Public Sub SaveLayoutToStream(stream As IO.Stream)
            LayoutTable().WriteXml(stream, XmlWriteMode.WriteSchema)
        End Sub

        Public Sub SaveLayoutToStream(stream As IO.Stream, options As OptionsLayoutBase)
            SaveLayoutToStream(stream)
        End Sub

        ''' <summary>Restores the layout the stream holds; a stream that holds no layout (no XML) leaves the columns as they are.</summary>
        Public Sub RestoreLayoutFromStream(stream As IO.Stream)
            If stream Is Nothing Then Return
            Dim first = stream.ReadByte()
            While first = 32 OrElse first = 9 OrElse first = 10 OrElse first = 13 OrElse first = &HEF OrElse first = &HBB OrElse first = &HBF
                first = stream.ReadByte()
            End While
            If first <> AscW("<"c) Then Return
            stream.Seek(-1, IO.SeekOrigin.Current)
            Dim t As New DataTable()
            t.ReadXml(stream)
            ApplyLayout(t)
        End Sub

        Public Sub RestoreLayoutFromStream(stream As IO.Stream, options As OptionsLayoutBase)
            RestoreLayoutFromStream(stream)
        End Sub

        ''' <summary>Saves the columns' order, width and visibility.</summary>
        Public Sub SaveLayoutToXml(path As String)
            LayoutTable().WriteXml(path, XmlWriteMode.WriteSchema)
        End Sub

        Public Sub SaveLayoutToXml(path As String, options As OptionsLayoutBase)
            SaveLayoutToXml(path)
        End Sub

        Private Function LayoutTable() As DataTable
            Dim t As New DataTable("Layout")
            t.Columns.Add("FieldName") : t.Columns.Add("VisibleIndex", GetType(Integer)) : t.Columns.Add("Width", GetType(Integer))
            For Each c In Columns
                t.Rows.Add(c.FieldName, c.VisibleIndex, c.Width)
            Next
            Return t
        End Function

        Public Sub RestoreLayoutFromXml(path As String, options As Object)
            RestoreLayoutFromXml(path)
        End Sub

        Public Sub RestoreLayoutFromXml(path As String)
            If Not IO.File.Exists(path) Then Return
            Dim t As New DataTable()
            t.ReadXml(path)
            ApplyLayout(t)
        End Sub

        Private Sub ApplyLayout(t As DataTable)
            If Not t.Columns.Contains("FieldName") Then Return
            For Each r As DataRow In t.Rows
                Dim c = Columns.ColumnByFieldName(Convert.ToString(r("FieldName")))
                If c Is Nothing Then Continue For
                c.VisibleIndex = CInt(r("VisibleIndex"))
                c.Width = CInt(r("Width"))
            Next
        End Sub
        ''' <summary>The width that fits a column's header and cell texts; the column keeps its width.</summary>
        Public Function CalcColumnBestWidth(column As GridColumn) As Integer
            Dim old = column.Width
            BestFitColumn(column)
            Dim width = column.Width
            column.Width = old
            Return width
        End Function

        Public Property BestFitMaxRowCount As Integer = -1
        Public Property ScrollStyle As ScrollStyleFlags
        ''' <summary>Raised by a column's filter dialog, a filter's display text and each row's filter test; the stand-in filters through its DataView's RowFilter and shows no filter dialog, so it raises none of them.</summary>
        Public Event CustomFilterDialog As CustomFilterDialogEventHandler
        Public Event CustomFilterDisplayText As Global.DevExpress.XtraEditors.Controls.ConvertEditValueEventHandler
        Public Event CustomRowFilter As Global.DevExpress.XtraGrid.Views.Base.RowFilterEventHandler

        ''' <summary>The value a group row groups by: the stand-in shows no group rows, so it is the row's own cell.</summary>
        Public Function GetGroupRowValue(rowHandle As Integer, column As GridColumn) As Object
            Return GetRowCellValue(rowHandle, column)
        End Function

        ''' <summary>A link that exports the view's shown table through the provider.</summary>
        Public Function CreateExportLink(provider As Global.DevExpress.XtraExport.IExportProvider) As Global.DevExpress.XtraGrid.Export.BaseExportLink
            Return New Global.DevExpress.XtraGrid.Export.GridViewExportLink(Me, provider)
        End Function
    End Class

    ''' <summary>The data grid view that draws a column view. Enter opens the focused cell's editor or closes the open one, posting its
    ''' value, and does not move to the next row; the keys a cell's editor leaves to the grid (Enter, Tab, Escape, the arrows at its
    ''' ends) reach the view's KeyDown first, as they do in the grid's views.</summary>
    Friend Class ViewDataGrid
        Inherits DataGridView
        Friend KeyHandler As Action(Of KeyEventArgs)
        Friend NewItemHandler As Func(Of Boolean)
        Friend ListHandler As Func(Of Boolean)
        Friend OpenList As GridCellList

        ''' <summary>F4 and Alt+Down open the list of a look-up or combo cell, in its editor or not; while it is open, its keys go to it.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
            If OpenList IsNot Nothing AndAlso OpenList.Parent IsNot Nothing AndAlso OpenList.TakeKey(keyData) Then Return True
            If (keyData = Keys.F4 OrElse keyData = (Keys.Alt Or Keys.Down)) AndAlso ListHandler IsNot Nothing AndAlso ListHandler() Then Return True
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' <summary>The open list closes as the grid's cell changes or the grid is left.</summary>
        Protected Overrides Sub OnCurrentCellChanged(e As EventArgs)
            OpenList?.Close()
            MyBase.OnCurrentCellChanged(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            OpenList?.Close()
            MyBase.OnLeave(e)
        End Sub

        ''' <summary>Tab and Escape pressed on the grid come here, not to KeyDown.</summary>
        Protected Overrides Function ProcessDialogKey(keyData As Keys) As Boolean
            Dim code = keyData And Keys.KeyCode
            If Not IsCurrentCellInEditMode AndAlso (code = Keys.Tab OrElse code = Keys.Escape) Then
                Dim e As New KeyEventArgs(keyData)
                KeyHandler?.Invoke(e)
                If e.Handled Then Return True
            End If
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        ''' <summary>The grid keeps the focus as a cell's editor closes (Enter, Tab, Escape): Mono gave a removed editor's focus to
        ''' the form's first box, whose Leave and Validating then ran as the grid took it back.</summary>
        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            If e.Control.ContainsFocus Then Focus()
            MyBase.OnControlRemoved(e)
        End Sub

        Protected Overrides Function ProcessDataGridViewKey(e As KeyEventArgs) As Boolean
            Dim editing = IsCurrentCellInEditMode
            If editing AndAlso EditingControl IsNot Nothing Then
                KeyHandler?.Invoke(e)
                If e.Handled Then Return True
            End If
            If e.KeyData = Keys.Escape AndAlso editing Then
                ' Escape drops the editor's text; the cell keeps the focus, so F2 or typing opens it again.
                Dim done = MyBase.ProcessDataGridViewKey(e)
                Focus()
                Return done
            End If
            ' Down on the last row goes on to the new-item row where the view shows one.
            If e.KeyData = Keys.Down AndAlso CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = RowCount - 1 AndAlso NewItemHandler IsNot Nothing AndAlso NewItemHandler() Then Return True
            If e.KeyData <> Keys.Enter Then Return MyBase.ProcessDataGridViewKey(e)
            If editing Then
                If IsCurrentCellInEditMode Then EndEdit()
            ElseIf CurrentCell IsNot Nothing AndAlso Not CurrentCell.ReadOnly Then
                BeginEdit(True)
            End If
            Return True
        End Function
    End Class

    ''' <summary>The drop-down list of a grid cell's look-up or combo editor, laid on its form under the cell: a click or Enter
    ''' picks a row, Up and Down move, Escape closes it. It takes no focus (the cell's editor keeps it, and the grid hands it
    ''' those keys), as a window of its own gave the focus back to another editor as it closed, under Mono.</summary>
    Friend Class GridCellList
        Inherits DataGridView
        Private ReadOnly _pick As Action(Of Integer)

        Public Sub New(headers As List(Of String), rows As List(Of Object()), width As Integer, current As Integer, pick As Action(Of Integer))
            SetStyle(ControlStyles.Selectable, False)
            _pick = pick
            [ReadOnly] = True : AllowUserToAddRows = False : RowHeadersVisible = False : MultiSelect = False : TabStop = False
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            For Each h In headers
                Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = h, .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
            Next
            For Each r In rows
                Me.Rows.Add(r)
            Next
            Size = New Size(width, 22 * (Math.Min(Math.Max(rows.Count, 1), 7) + 1) + 4)
            If current >= 0 Then CurrentCell = Me.Rows(current).Cells(0)
            AddHandler CellClick, Sub(s, e) If e.RowIndex >= 0 Then Take(e.RowIndex)
        End Sub

        ''' <summary>Lays the list on the grid's form under <paramref name="cell"/> (above it where the form ends first).</summary>
        Friend Sub ShowUnder(grid As DataGridView, cell As Rectangle)
            Dim host = grid.FindForm()
            If host Is Nothing Then Return
            Dim at = host.PointToClient(grid.PointToScreen(New Point(cell.Left, cell.Bottom)))
            If at.Y + Height > host.ClientSize.Height Then at.Y = Math.Max(0, at.Y - cell.Height - Height)
            Location = at
            host.Controls.Add(Me)
            BringToFront()
        End Sub

        Private Sub Take(index As Integer)
            Close()
            _pick(index)
        End Sub

        Friend Sub Close()
            If Parent Is Nothing Then Return
            Parent.Controls.Remove(Me)
            BeginInvoke(New Action(AddressOf Dispose))
        End Sub

        ''' <summary>A key pressed in the grid while the list is open; true when the list took it.</summary>
        Friend Function TakeKey(keyData As Keys) As Boolean
            Dim at = If(CurrentRow Is Nothing, -1, CurrentRow.Index)
            Select Case keyData
                Case Keys.Down, Keys.Up
                    Dim i = If(keyData = Keys.Down, Math.Min(at + 1, Rows.Count - 1), Math.Max(at - 1, 0))
                    If i >= 0 Then CurrentCell = Rows(i).Cells(0)
                Case Keys.Enter
                    If at >= 0 Then Take(at) Else Close()
                Case Keys.Escape, Keys.F4, Keys.Alt Or Keys.Down
                    Close()
                Case Else
                    Return False
            End Select
            Return True
        End Function
    End Class

    ''' <summary>A check cell: ticked where its field holds the column editor's ValueChecked (compared as text, whatever the field's
    ''' type), and a click or Space (the grid's content click) writes ValueChecked or ValueUnchecked into the field at once, as
    ''' the editor's values are then.</summary>
    Friend Class GridCheckCell
        Inherits DataGridViewCheckBoxCell

        Private Function CheckValue(ticked As Boolean) As Object
            Dim cb = TryCast(TryCast(OwningColumn?.Tag, GridColumn)?.ColumnEdit, RepositoryItemCheckEdit)
            If cb Is Nothing Then Return ticked
            Return If(ticked, cb.ValueChecked, cb.ValueUnchecked)
        End Function

        ''' <summary>The value the cell holds (its editor's ValueChecked or ValueUnchecked), not its tick.</summary>
        Friend Function FieldValue(rowIndex As Integer) As Object
            Return MyBase.GetValue(rowIndex)
        End Function

        Protected Overrides Function GetValue(rowIndex As Integer) As Object
            Dim v = MyBase.GetValue(rowIndex)
            If TypeOf v Is Boolean OrElse TypeOf v Is CheckState Then Return v
            ' A number under a Boolean ValueChecked (a query's 0 or 1) is ticked where it is not 0.
            If TypeOf CheckValue(True) Is Boolean AndAlso IsNumeric(v) Then Return CBool(v) = CBool(CheckValue(True))
            Return ListSource.SameValue(v, CheckValue(True))
        End Function

        Public Overrides Function ParseFormattedValue(formattedValue As Object, cellStyle As DataGridViewCellStyle, formattedValueTypeConverter As TypeConverter, valueTypeConverter As TypeConverter) As Object
            If TypeOf formattedValue Is CheckState Then Return CheckValue(DirectCast(formattedValue, CheckState) = CheckState.Checked)
            If TypeOf formattedValue Is Boolean Then Return CheckValue(CBool(formattedValue))
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function

        ''' <summary>
        ''' Ticks or clears the cell through its editor (which ShowingEditor may refuse) and posts the value. As the library's
        ''' in-place check editor does, the column's check editor first raises its events, the editor with the new state their
        ''' sender: EditValueChanging (which may refuse the change), EditValueChanged, CheckedChanged and CheckStateChanged.
        ''' </summary>
        Protected Overrides Sub OnContentClick(e As DataGridViewCellEventArgs)
            Dim grid = DataGridView
            If grid Is Nothing OrElse [ReadOnly] Then Return
            ' The clicked cell is ticked even where the screen's handler of the click's focus moved the focus on (a row it adds).
            If grid.CurrentCellAddress <> New Point(ColumnIndex, RowIndex) Then grid.CurrentCell = Me
            If Not IsInEditMode AndAlso Not grid.BeginEdit(False) Then Return
            Dim before = Ticked(EditingCellFormattedValue)
            MyBase.OnContentClick(e)
            Dim after = Ticked(EditingCellFormattedValue)
            Dim cb = TryCast(TryCast(OwningColumn?.Tag, GridColumn)?.ColumnEdit, RepositoryItemCheckEdit)
            If cb IsNot Nothing AndAlso after <> before Then
                Using editor As New DevExpress.XtraEditors.CheckEdit
                    editor.Properties.ValueChecked = cb.ValueChecked
                    editor.Properties.ValueUnchecked = cb.ValueUnchecked
                    editor.Checked = after
                    Dim changing As New ChangingEventArgs(CheckValue(before), CheckValue(after))
                    cb.RaiseEditValueChanging(editor, changing)
                    If changing.Cancel Then grid.CancelEdit() : Return
                    cb.RaiseEditValueChanged(editor, EventArgs.Empty)
                    cb.RaiseCheckedChanged(editor)
                End Using
            End If
            grid.EndEdit()
        End Sub

        ''' <summary>A click anywhere in the cell ticks it, as the library's check editor fills its cell (a click on the box is
        ''' a content click already).</summary>
        Protected Overrides Sub OnMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnMouseClick(e)
            If e.Button = MouseButtons.Left AndAlso e.RowIndex >= 0 AndAlso Not GetContentBounds(e.RowIndex).Contains(e.Location) Then OnContentClick(New DataGridViewCellEventArgs(e.ColumnIndex, e.RowIndex))
        End Sub

        Private Shared Function Ticked(formatted As Object) As Boolean
            If TypeOf formatted Is CheckState Then Return DirectCast(formatted, CheckState) = CheckState.Checked
            Return TypeOf formatted Is Boolean AndAlso CBool(formatted)
        End Function
    End Class

    Public Class CustomFilterDialogEventArgs
        Inherits EventArgs
        Public Sub New(column As GridColumn)
            Me.Column = column
        End Sub
        Public ReadOnly Property Column As GridColumn
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub CustomFilterDialogEventHandler(sender As Object, e As CustomFilterDialogEventArgs)

    ''' <summary>How a grid view scrolls while its scroll bar is dragged.</summary>
    <Flags>
    Public Enum ScrollStyleFlags
        None = 0
        LiveVertScroll = 1
        LiveHorzScroll = 2
    End Enum
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    ''' <summary>A row drawn by its view (a group row): its handle, its view info and its appearance.</summary>
    Public Class RowObjectCustomDrawEventArgs
        Inherits EventArgs
        Public Property RowHandle As Integer
        Public Property Info As Object
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property Handled As Boolean
    End Class

    Public Delegate Sub RowObjectCustomDrawEventHandler(sender As Object, e As RowObjectCustomDrawEventArgs)

    ''' <summary>The filter of a view; Clear removes it.</summary>
    Public Class ViewFilter
        Private ReadOnly _view As ColumnView
        Public Sub New(view As ColumnView)
            _view = view
        End Sub
        Public Sub Clear()
            _view.ActiveFilterString = ""
        End Sub
        Public ReadOnly Property Expression As String
            Get
                Return _view.ActiveFilterString
            End Get
        End Property
        Public ReadOnly Property IsEmpty As Boolean
            Get
                Return _view.ActiveFilterString = ""
            End Get
        End Property
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid.ViewInfo
    Public Enum GridHitTest
        None
        Row
        RowCell
        RowIndicator
        Column
        ColumnButton
        ColumnEdge
        ColumnPanel
        GroupPanel
        EmptyRow
        Footer
        RowFooter
        FilterPanel
        VScrollBar
        HScrollBar
        ColumnFilterButton
    End Enum

    ''' <summary>A group row's column and texts.</summary>
    Public Class GridGroupRowInfo
        Public Property Column As GridColumn
        Public Property GroupText As String
        Public Property GroupValueText As String
    End Class

    ''' <summary>What is under a point of a grid view.</summary>
    Public Class GridHitInfo
        Public Property HitTest As GridHitTest
        Public Property RowHandle As Integer = GridControlRows.InvalidRowHandle
        Public Property Column As GridColumn
        Public Property HitPoint As Point
        Public ReadOnly Property InRow As Boolean
            Get
                Return HitTest = GridHitTest.Row OrElse HitTest = GridHitTest.RowCell OrElse HitTest = GridHitTest.RowIndicator
            End Get
        End Property
        Public ReadOnly Property InColumn As Boolean
            Get
                Return HitTest = GridHitTest.Column
            End Get
        End Property
        Public ReadOnly Property InColumnPanel As Boolean
            Get
                Return HitTest = GridHitTest.Column OrElse HitTest = GridHitTest.ColumnPanel
            End Get
        End Property
        Public ReadOnly Property IsValid As Boolean
            Get
                Return HitTest <> GridHitTest.None
            End Get
        End Property
    End Class

    Public Enum ScrollBarPresence
        Hidden
        Visible
    End Enum

    ''' <summary>Layout facts of a grid view.</summary>
    Public Class GridViewInfo
        Private ReadOnly _view As GridView
        Public Sub New(view As GridView)
            _view = view
        End Sub
        Public ReadOnly Property View As GridView
            Get
                Return _view
            End Get
        End Property
        ''' <summary>The cell's place in the grid control (empty when the row or column is not shown).</summary>
        Public Function GetGridCellInfo(rowHandle As Integer, column As GridColumn) As GridCellInfo
            Dim dgv = _view.Dgv
            Dim r As Rectangle = Rectangle.Empty
            If dgv IsNot Nothing AndAlso column IsNot Nothing AndAlso rowHandle >= 0 AndAlso rowHandle < dgv.RowCount AndAlso dgv.Columns.Contains(column.FieldName) Then
                r = dgv.GetCellDisplayRectangle(dgv.Columns(column.FieldName).Index, rowHandle, False)
                r.Offset(dgv.Location)
            End If
            Return New GridCellInfo With {.Bounds = r, .RowHandle = rowHandle, .Column = column}
        End Function
        Public ReadOnly Property VScrollBarPresence As ScrollBarPresence
            Get
                Dim dgv = _view.Dgv
                If dgv Is Nothing Then Return ScrollBarPresence.Hidden
                Return If(dgv.DisplayedRowCount(False) < dgv.RowCount, ScrollBarPresence.Visible, ScrollBarPresence.Hidden)
            End Get
        End Property
        ''' <summary>The appearances the view paints with.</summary>
        Public ReadOnly Property PaintAppearance As GridViewAppearances
            Get
                Return _view.Appearance
            End Get
        End Property
    End Class

    Public Class GridCellInfo
        Public Property Bounds As Rectangle
        Public Property RowHandle As Integer
        Public Property Column As GridColumn
    End Class

    Public Class GridViewRects
        Public Property Bounds As Rectangle
        Public Property Rows As Rectangle
    End Class
End Namespace

Namespace DevExpress.XtraExport
    ''' <summary>Where an export link writes: the file it names.</summary>
    Public Interface IExportProvider
        Inherits IDisposable
        ReadOnly Property FileName As String
    End Interface
End Namespace

Namespace DevExpress.XtraGrid.Export
    Public Enum ExportPhase
        Link
    End Enum

    Public Class ProgressEventArgs
        Inherits EventArgs
        Public Sub New(phase As ExportPhase, position As Integer)
            Me.Phase = phase : Me.Position = position
        End Sub
        Public ReadOnly Property Phase As ExportPhase
        Public ReadOnly Property Position As Integer
    End Class

    Public Delegate Sub ProgressEventHandler(sender As Object, e As ProgressEventArgs)

    ''' <summary>Exports a view's shown table (headers and cell texts) to its provider's file, as an Excel sheet.</summary>
    Public Class BaseExportLink
        Protected ReadOnly View As Global.DevExpress.XtraGrid.Views.Base.BaseView
        Protected ReadOnly Provider As Global.DevExpress.XtraExport.IExportProvider
        Public Event Progress As ProgressEventHandler
        Public Sub New(view As Global.DevExpress.XtraGrid.Views.Base.BaseView, provider As Global.DevExpress.XtraExport.IExportProvider)
            Me.View = view : Me.Provider = provider
        End Sub
        Public Sub ExportTo(createDocument As Boolean)
            Dim table = View.GetExportTable()
            RaiseEvent Progress(Me, New ProgressEventArgs(ExportPhase.Link, 0))
            table.WriteXls(Provider.FileName)
            RaiseEvent Progress(Me, New ProgressEventArgs(ExportPhase.Link, 100))
        End Sub
    End Class

    Public Class GridViewExportLink
        Inherits BaseExportLink
        Public Sub New(view As Global.DevExpress.XtraGrid.Views.Base.BaseView, provider As Global.DevExpress.XtraExport.IExportProvider)
            MyBase.New(view, provider)
        End Sub
        ''' <summary>Group rows: the stand-in's views show none, so all rows are written either way.</summary>
        Public Property ExpandAll As Boolean = True
    End Class
End Namespace
