' Validation helpers for DevExpress grids bound to a DataView. Each search copies the view into a
' DataTable with ToTable and uses LINQ to find a minimum, a maximum, a blank cell or a start/end
' conflict. Each search reports the row's position in that copy through ByRef outputs or a
' ValidateParameters value. The delete, reset and tooltip methods use the fields moForm and
' mGridview, which must be set before those methods run. Option Compare Text makes string
' comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.Charts.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Linq

Class GridValidation


    ''' <summary>
    ''' Owner form for message boxes and the tooltip control.
    ''' </summary>
    Public moForm As XtraForm = Nothing
    ''' <summary>
    ''' Grid used by the delete, reset and tooltip methods; the search functions take their grid as
    ''' a parameter instead.
    ''' </summary>
    Public mGridview As GridView = Nothing

    'for finding minimum value in row based on column(min value)
    Public Function FindMinGridview(ByRef pnMinValue As Object, pcMinColName As String, ByRef pMinRow As Object, ByRef pnRowIndex As Integer, ByRef pGridView As GridView) As Boolean
        Dim rwMinValue As Object
        ' ToTable copies the view's rows in view order, so the index returned is a position in
        ' this copy.
        Dim MingrdTbl As DataTable = TryCast(pGridView.DataSource, DataView).ToTable()
        ' Highest index kept: with 3 grid rows this is 2, so table rows 0 to 2 are searched.
        Dim MinGridRows = pGridView.RowCount - 1

        ' Rows up to index RowCount - 1 pass this filter, so the minimum is taken over those
        ' rows.
        rwMinValue = (From Minrow As DataRow In MingrdTbl.Rows
                      Where (MingrdTbl.Rows.IndexOf(Minrow) <= MinGridRows)
                      Select item = CheckForNull(Of Double)(Minrow.Item(pcMinColName))).Min()

        pnMinValue = rwMinValue
        ' On tied values, the earliest matching row is taken.
        pMinRow = (From row As DataRow In MingrdTbl.AsEnumerable() Where CheckForNull(Of Double)(row.Item(pcMinColName)).Equals(rwMinValue) And MingrdTbl.Rows.IndexOf(row) <= MinGridRows).First()
        pnRowIndex = MingrdTbl.Rows.IndexOf(pMinRow)
        ' A DBNull minimum is returned as 0 with False, after the row outputs have already been
        ' set.
        If pnMinValue.Equals(System.DBNull.Value) Then
            pnMinValue = 0
            Return False
        End If
        Return True
    End Function


    'for finding maximum in row value based on column(max value)
    Public Function FindMaxGridview(ByRef pnMaxValue As Double, pcMaxColName As String, ByRef pMaxRow As Object, ByRef pnRowIndex As Integer, ByRef pGridView As GridView) As Boolean
        Dim rwMaxValue As Object
        Dim MaxgrdTbl As DataTable = TryCast(pGridView.DataSource, DataView).ToTable()
        ' Unlike FindMinGridview, every row of the copy is searched, with no RowCount limit.
        rwMaxValue = (From Minrow As DataRow In MaxgrdTbl.AsEnumerable() Select item = CheckForNull(Of Double)(Minrow.Item(pcMaxColName))).Max()
        ' On a DBNull maximum, the function returns False and leaves every ByRef output unchanged.
        If rwMaxValue.Equals(System.DBNull.Value) Then
            Return False
        End If
        pnMaxValue = CDbl(rwMaxValue)
        pMaxRow = (From row As DataRow In MaxgrdTbl.AsEnumerable() Where CheckForNull(Of Double)(row.Item(pcMaxColName)).Equals(rwMaxValue)).First()
        pnRowIndex = MaxgrdTbl.Rows.IndexOf(pMaxRow)
        Return True
    End Function

    ''' <summary>
    ''' Same search as FindMaxGridview, but the results are packed into a ValidateParameters value,
    ''' with ENDRS as the default column.
    ''' </summary>
    Public Function FindMaxValueRow(pgrVw As GridView, Optional pcColName As String = "ENDRS") As ValidateParameters
        Dim rwMaxValue As Object
        Dim MaxgrdTbl As DataTable = TryCast(pgrVw.DataSource, DataView).ToTable()
        Dim MaxRowStruct As New ValidateParameters(0)
        rwMaxValue = (From Minrow As DataRow In MaxgrdTbl.AsEnumerable() Select item = CheckForNull(Of Double)(Minrow.Item(pcColName))).Max()
        If rwMaxValue.Equals(System.DBNull.Value) Then
            ' Returning Nothing from a Structure function yields its default value, so Result is
            ' False here, while a found row keeps the constructor's True.
            Return Nothing
        End If
        MaxRowStruct.GrvColValue = CDbl(rwMaxValue)
        MaxRowStruct.GrvRow = (From row As DataRow In MaxgrdTbl.AsEnumerable() Where CheckForNull(Of Double)(row.Item(pcColName)).Equals(rwMaxValue)).First()
        MaxRowStruct.RowHandle = MaxgrdTbl.Rows.IndexOf(MaxRowStruct.GrvRow)
        Return MaxRowStruct
    End Function


    'for finding Blank Cell in GRID
    Public Function FindBlankInGridview(pcColName As String, ByRef pRow As Object, ByRef pnRowIndex As Integer, ByRef pGridView As GridView) As Boolean
        Dim RowwithBlanks As Object
        Dim grdTbl As DataTable = TryCast(pGridView.DataSource, DataView).ToTable()
        ' Values are converted with ToString and trimmed, so a whitespace-only cell counts as
        ' blank, and so does DBNull, whose ToString is empty.
        RowwithBlanks = (From rw In grdTbl.Rows Where CType(rw, DataRow).Item(pcColName).ToString().Trim().Equals(String.Empty)).FirstOrDefault
        If RowwithBlanks Is Nothing Then
            Return False
        End If
        pnRowIndex = grdTbl.Rows.IndexOf(RowwithBlanks)
        Return True
    End Function


    'compare startno. and end no in grid 
    Public Function CompareStartEnd(pcColStart As String, pcColEnd As String, ByRef pRow As Object, ByRef pnRowIndex As Integer, ByRef pGridView As GridView) As Boolean
        Dim grdTbl As DataTable
        Dim RowwithBlanks As Object
        ' A missing or hidden start or end column skips the check and counts as valid.
        If Not CheckGrvContainCol(pcColStart, pGridView) Then
            Return True
        End If
        If Not CheckGrvContainCol(pcColEnd, pGridView) Then
            Return True
        End If
        grdTbl = TryCast(pGridView.DataSource, DataView).ToTable()
        ' A row fails when its start is not below its end: start 10 with end 10 fails, start 9
        ' with end 10 passes.
        RowwithBlanks = (From rw In grdTbl.Rows Where CType(rw, DataRow).Item(pcColStart) >= CType(rw, DataRow).Item(pcColEnd)).FirstOrDefault
        If RowwithBlanks Is Nothing Then
            Return True
        End If
        pnRowIndex = grdTbl.Rows.IndexOf(RowwithBlanks)
        Return False
    End Function

    'check whether column is present in grid
    Public Function CheckGrvContainCol(pcColName As String, pGrvW As GridView)
        ' Columns(name) gives Nothing for an unknown name, and Contains(Nothing) is False, so an
        ' unknown name returns False.
        If pGrvW.Columns.Contains(pGrvW.Columns(pcColName)) Then
            If pGrvW.Columns(pcColName).Visible Then
                Return True
            Else
                Return False
            End If
        End If
        Return False
    End Function

    'delete row
    Public Sub RemoveRowFromGrid(e As KeyEventArgs)

        ' Runs as a key handler, and any key other than Delete is ignored.
        If Not e.KeyCode.Equals(Keys.Delete) Then
            Exit Sub
        End If
        ' The last remaining row cannot be deleted while a data source is bound.
        If Not mGridview.DataSource Is Nothing AndAlso mGridview.RowCount = 1 Then
            ZensatroShowMessage("Unable to delete. Only One row present. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, moForm)
            Exit Sub
        End If
        ' Row handles are zero-based, so handle 0 is shown as row no 1.
        If ZensatroShowMessage("Do you want to delete row no : " & mGridview.FocusedRowHandle + 1, Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, moForm).Equals(DialogResult.No) Then
            Exit Sub
        End If
        mGridview.DeleteRow(mGridview.FocusedRowHandle)
    End Sub

    Public Sub CommonGridView_Operation()
        ' Makes the grid read-only and removes the user's filters and sorting.
        mGridview.OptionsBehavior.Editable = False
        mGridview.ClearColumnsFilter()
        mGridview.SortInfo.Clear()
    End Sub

    Public Sub ShowToolTip_GridValidation(pcMessage As String, pRowHandle As Integer, pGridCol As DevExpress.XtraGrid.Columns.GridColumn, Optional pbFocusCol As Boolean = False)
        ' moCcmTooltip is reached late-bound through CObj, then cast to CCMToolTipCtrl, and the
        ' tip is anchored at the given cell of mGridview.
        TryCast(CObj(moForm).moCcmTooltip, CCMToolTipCtrl).ShowToolTip(pcMessage, mGridview, pRowHandle, pGridCol, Nothing)
        ' Optionally focuses that cell and opens its editor so the value can be corrected.
        If pbFocusCol Then
            mGridview.FocusedRowHandle = pRowHandle
            mGridview.FocusedColumn = pGridCol
            mGridview.ShowEditor()
        End If
    End Sub
End Class


Public Structure ValidateParameters
    Public GrvColValue As Double
    Public GrvRow As Object
    Public RowHandle As Object
    Public Result As Boolean


    ''' <summary>
    ''' The constructor starts RowHandle at -1 and Result at True.
    ''' </summary>
    Public Sub New(lcDefault As Integer)
        GrvColValue = 0
        GrvRow = Nothing
        RowHandle = -1
        Result = True
    End Sub
End Structure
