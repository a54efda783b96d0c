' A grid view that uses its first column as a Y/N tick box, which a left click on a row or the
' Space key flips. When the column filter changes, every row marked Y is cleared. Then, if the
' TextEdit1 box holds text, each row that passes the filter is marked Y. A data source change
' binds the check editor to the first column and styles all headers. TextEdit1 must be assigned
' before any filter change, because its text is read directly.
Option Compare Text
Imports DevExpress.XtraGrid.Views.Grid

Public Class CCMSearchLookupEditView
    Inherits DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents RepositoryItemCheckEdit0 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend TextEdit1 As DevExpress.XtraEditors.TextEdit = Nothing
    Friend SelectAllRows As Boolean = False
    Private pSelectColumnName As String = Nothing
    Public Property SelectColumnName As String
        Get
            Return pSelectColumnName
        End Get
        Set(value As String)
            pSelectColumnName = value
        End Set
    End Property
    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.RepositoryItemCheckEdit0 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()

        'RepositoryItemCheckEdit
        Me.RepositoryItemCheckEdit0.AutoHeight = False
        Me.RepositoryItemCheckEdit0.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepositoryItemCheckEdit0.ValueChecked = "Y"
        Me.RepositoryItemCheckEdit0.ValueGrayed = "N"
        Me.RepositoryItemCheckEdit0.ValueUnchecked = "N"
    End Sub

    Private Function GetSelectValue(ByVal view As GridView, ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal focusedRowHandle As Integer) As String
        ' Gives "Y" only when the cell equals "N" exactly (Equals is case-sensitive); any other
        ' value, "Y" included, gives "N".
        Return IIf((view.GetRowCellValue(focusedRowHandle, column)).Equals("N"), "Y", "N")
    End Function

    Private Sub SetSelectedRows(ByVal view As GridView, ByVal focusedRowHandle As Integer)
        ' Each selected row is flipped on its own, so rows Y,N,N become N,Y,Y rather than all
        ' taking one value.
        If view.SelectedRowsCount > 1 Then
            Dim a = view.GetSelectedRows()
            Dim z As Integer = 0
            For z = 0 To a.Length - 1
                Dim row_handle As Integer = a(z)
                view.SetRowCellValue(row_handle, view.Columns(0), GetSelectValue(view, view.Columns(0), row_handle))
            Next
        Else
            ' The one caller passes FocusedRowHandle, so the row written is also the row read.
            view.SetRowCellValue(focusedRowHandle, view.Columns(0), GetSelectValue(view, view.Columns(0), view.FocusedRowHandle))
        End If
    End Sub

    Private Sub CCMSearchLookupEditView_ColumnFilterChanged(sender As Object, e As EventArgs) Handles Me.ColumnFilterChanged
        Dim _dt As DataTable = Nothing
        If TypeOf Me.DataSource Is DataView Then
            _dt = TryCast(Me.DataSource, DataView).Table
        ElseIf TypeOf Me.DataSource Is DataTable Then
            _dt = TryCast(Me.DataSource, DataTable)
        End If

        Dim _dc As DataColumn = _dt.Columns(0)
        ' Falls back to the table's first column, matching the Columns(0) that the click and key
        ' handlers write.
        If SelectColumnName Is Nothing Then
            SelectColumnName = _dc.ColumnName()
        End If

        ' SelectAllRows is True only while the marks are being cleared.
        SelectAllRows = True
        ' Clears marks across the whole table, so rows hidden by the filter lose them too.
        For Each dr As DataRow In From dr1 In _dt.Rows Select row = DirectCast(dr1, DataRow) Where row(SelectColumnName) = "Y"

            dr(SelectColumnName) = "N"

        Next
        SelectAllRows = False
        ' Blank or whitespace-only text stops here, with no row marked.
        If Me.TextEdit1.Text.Trim.Equals(String.Empty) Then
            Return
        End If
        ' Only rows passing the current filter are returned, and each is marked through late-bound
        ' access.
        Dim alldrv = Me.DataController.GetAllFilteredAndSortedRows()
        For Each drv As Object In alldrv
            drv(SelectColumnName) = "Y"
        Next

        _dt.Dispose()
        _dt = Nothing

    End Sub
    Private Sub CCMSearchLookupEditView_RowClick(sender As Object, e As RowClickEventArgs) Handles Me.RowClick
        ' Only left clicks on data rows toggle; negative handles are not data rows.
        If Not e.Button.Equals(Windows.Forms.MouseButtons.Left) Then
            Exit Sub
        End If
        If e.RowHandle < 0 Then Return
        Me.SetRowCellValue(e.RowHandle, Me.Columns(0), GetSelectValue(TryCast(sender, GridView), Me.Columns(0), e.RowHandle))
    End Sub
    Private Sub CCMSearchLookupEditView_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If Not e.KeyCode.Equals(Keys.Space) Then
            Exit Sub
        End If

        SetSelectedRows(Me, Me.FocusedRowHandle)

    End Sub
    Private Sub CCMSearchLookupEditView_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        Dim _hit As DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitInfo = Me.CalcHitInfo(e.Location)
        ' Column panel clicks and non-data rows keep default mouse handling.
        If _hit.InColumnPanel OrElse _hit.RowHandle < 0 Then Return
        ' Handled here stops the grid's own mouse handling on data rows, so a click changes only
        ' the mark, through RowClick.
        DirectCast(e, DevExpress.Utils.DXMouseEventArgs).Handled = True
    End Sub

    Private Sub CCMSearchLookupEditView_DataSourceChanged(sender As Object, e As EventArgs) Handles Me.DataSourceChanged

        If Me.Columns.Count() = 0 Then
            Exit Sub
        End If
        ' Checked stores "Y" and unchecked stores "N"; a null value shows as unchecked.
        Me.Columns(0).ColumnEdit = RepositoryItemCheckEdit0
        For Each col As DevExpress.XtraGrid.Columns.GridColumn In Me.Columns
            col.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
            col.AppearanceHeader.Font = New Font("Segoe UI", 7.8!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            col.AppearanceHeader.Options.UseFont = True
            col.AppearanceHeader.Options.UseTextOptions = True
            col.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Next
    End Sub

End Class
