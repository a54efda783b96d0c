' Scans a DevExpress GridView's rows to find minimum and maximum values, empty cells and from/to
' ranges where the start is not below the end, and reports the matching row index to the caller.
' Each search turns the view's DataView source into a new DataTable with ToTable and runs LINQ
' over it, so the returned row index is a position in that table. The helpers that work on the
' grid read the shared CurrentView and CurrentForm fields, which the caller must set first. Option
' Compare Text makes the string comparisons in this file case-insensitive.
Option Compare Text
Imports WindowsApplication1
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTab
Imports System.Security
Imports DevExpress.DXperience.Demos
Imports System.Resources

Namespace Global.A
Class clsMDI
    ''' <summary>
    ''' The delete, reset and tooltip helpers read these shared fields, so both must be assigned
    ''' before any of those helpers is called.
    ''' </summary>
    Public CurrentForm As XtraForm = Nothing, CurrentView As GridView = Nothing
    Public Function GetLastRowMin(ByRef minValue As Object,
                                  colName As String,
                                  ByRef foundRow As Object,
                                  ByRef rowHandle As Integer,
                                  ByRef view As GridView) As Boolean
        ' ToTable returns a new table, so the searches below read a separate table rather than the
        ' grid's own data.
        Dim dtGrid As DataTable = CType(CType(view, BaseView).DataSource, DataView).ToTable
        Dim lastIndex As Integer = view.RowCount - 1
        If lastIndex < 0 Then Return False
        ' Only the row at the last index passes the filter, so the minimum is that single row's
        ' value.
        Dim lowest As Object =
            (From gridRow As DataRow In dtGrid.Rows _
            Where dtGrid.Rows.IndexOf(gridRow) = lastIndex
            Select ToValue(Of Double)(gridRow(colName))).Min
        minValue = lowest
        ' Of all the rows with the lowest value, First keeps the earliest one. If no row matches,
        ' First throws.
        foundRow = (From gridRow In dtGrid
                    Where ToValue(Of Double)(gridRow(colName)).
                          Equals(lowest) AndAlso
                          dtGrid.Rows.IndexOf(gridRow) = lastIndex
                    Select gridRow).First
        rowHandle =
            dtGrid.Rows.IndexOf(CType(foundRow, DataRow))
        If minValue.Equals(DBNull.Value) Then
            minValue = 0
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Returns a Boolean, so Return Nothing gives False. When it returns early, the ByRef outputs
    ''' keep the values the caller passed in.
    ''' </summary>
    Public Function GetMaxValue( _
                                ByRef maxValue As Double,
                                colName As String,
                                ByRef foundRow As Object,
                                ByRef rowHandle As Integer,
                                ByRef view As GridView) As Boolean
        Dim dtGrid As DataTable = CType(CType(view, BaseView).DataSource, DataView).ToTable
        If dtGrid.Rows.Count = 0 Then Return Nothing
        Dim highest As Object = _
            (From gridRow As DataRow In dtGrid _
                    Select ToValue(Of Double)(gridRow(colName))).Max
        If highest.Equals(DBNull.Value) Then
            Return Nothing
        Else
            maxValue = CDbl(highest)
        End If

        ' On ties, the earliest row wins. For values 3, 7, 7, maxValue is 7 and rowHandle is 1.
        foundRow = (From gridRow In dtGrid
                    Where ToValue(Of Double)(gridRow(colName)).
                          Equals(highest)
                    Select gridRow).First
        rowHandle = dtGrid.Rows.IndexOf(CType(foundRow, DataRow))
        If maxValue.Equals(DBNull.Value) Then
            maxValue = 0
            Return False
        Else
            Return True
        End If

    End Function
    ''' <summary>
    ''' Packs the same maximum search into one ValidateParameters result. It returns Nothing when
    ''' the table is empty or the maximum equals DBNull.
    ''' </summary>
    Public Function GetMaxRow _
            (ByVal view As GridView, Optional colName As String = "ENDRS") As ValidateParameters
        Dim dtGrid As DataTable = CType(CType(view, BaseView).DataSource, DataView).ToTable

        If dtGrid.Rows.Count = 0 Then Return Nothing

        Dim result = New ValidateParameters(0)
        Dim highest As Object = _
            (From gridRow As DataRow In dtGrid _
                    Select ToValue(Of Double)(gridRow(colName))).Max
        If highest.Equals(DBNull.Value) Then
            Return Nothing
        Else

            result.GrvColValue = CDbl(highest)

            result.GrvRow = (From gridRow In dtGrid
                             Where ToValue(Of Double)(gridRow(colName)).
                                   Equals(highest)
                             Select gridRow).First

            result.RowHandle = dtGrid.Rows.IndexOf(CType(result.GrvRow, DataRow))
            Return result
        End If
    End Function

    ''' <summary>
    ''' Returns True and sets rowHandle to the first row whose trimmed text is empty. The value
    ''' argument is never assigned.
    ''' </summary>
    Public Function FindEmptyCell(colName As String,
                                  ByRef value As Object,
                                  ByRef rowHandle As Integer,
                                  ByRef view As GridView) As Boolean
        Dim dtGrid As DataTable = CType(CType(view, BaseView).DataSource, DataView).ToTable
        Dim found As Object =
            (From gridRow In dtGrid.Rows
                 Where gridRow.Item(colName).ToString.Trim.Equals(String.Empty)
             Select gridRow
             ).FirstOrDefault
        If found Is Nothing Then
            Return False
        Else
            rowHandle = dtGrid.Rows.IndexOf(CType(found, DataRow))
            Return True
        End If
    End Function

    ''' <summary>
    ''' The result is the reverse of FindEmptyCell: True means no bad row was found. If either
    ''' column is hidden, the check is skipped and passes.
    ''' </summary>
    Public Function FindInvalidRange(ByVal fromColName As String,
                                     ByVal toColName As String,
                ByRef value As Object,
                ByRef rowHandle As Integer,
                ByRef view As GridView) As Boolean

        If Not IsColumnVisible(fromColName, view) Then Return True
        If Not IsColumnVisible(toColName, view) Then Return True


        Dim dtGrid As DataTable = CType(CType(view, BaseView).DataSource, DataView).ToTable
        ' The comparison is late-bound on Object values. With from = 5 and to = 5, the test 5 >= 5
        ' flags the row, rowHandle becomes its index, and the function returns False.
        Dim found As Object =
            (From gridRow In dtGrid.Rows
                 Where IsDBNull(gridRow.Item(fromColName)) OrElse IsDBNull(gridRow.Item(toColName)) OrElse
                       gridRow.Item(fromColName) >= gridRow.Item(toColName)
             Select gridRow).FirstOrDefault
        If found Is Nothing Then
            Return True
        Else
            rowHandle = dtGrid.Rows.IndexOf(CType(found, DataRow))
            Return False
        End If
    End Function
    ''' <summary>
    ''' Looks up the column by name and checks that the view's collection holds it before reading
    ''' Visible. The Boolean comes back boxed as Object.
    ''' </summary>
    Public Function IsColumnVisible(ByVal colName As String, ByVal view As GridView) As Object
        If view.Columns.Contains(view.Columns(colName)) Then
            If view.Columns(colName).Visible Then Return True Else Return False
        Else
            Return False
        End If

    End Function
    Public Sub DeleteFocusedRow(ByVal e As KeyEventArgs)
        If e.KeyCode.Equals(Keys.Delete) Then
            ' A view holding exactly one row is treated as having nothing to delete.
            If CurrentView.DataSource IsNot Nothing AndAlso CurrentView.RowCount = 1 Then
                Dim result As DialogResult =
                    ShowMessage("There is no record to delete", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, CurrentForm)
            Else
                ' The prompt shows the row 1-based, so handle 0 appears as "row 1". Answering No
                ' leaves the row untouched.
                If ShowMessage("Are you sure you want to delete row " & CurrentView.FocusedRowHandle + 1,
                    Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, CurrentForm) _
                   .Equals(DialogResult.No) Then Exit Sub
                CurrentView.DeleteRow(CurrentView.FocusedRowHandle)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Makes the view read-only and removes every column filter and sort, so the rows show in their
    ''' source order.
    ''' </summary>
    Public Sub ResetGrid()
        CurrentView.OptionsBehavior.Editable = False
        CurrentView.ClearColumnsFilter()
        CurrentView.SortInfo.Clear()

    End Sub
    Public Sub ShowGridToolTip(message As String,
                               rowHandle As Integer,
                               column As GridColumn,
                               Optional focusCell As Boolean = False)
        ' The tooltip control is fetched from the current form by a late-bound member and cast to
        ' CCMToolTipCtrl.
        TryCast(CObj(CurrentForm).ccdeda7cb7de18ad0e3a33e70934b377d, CCMToolTipCtrl).ShowToolTip(message, CurrentView, rowHandle, column, Nothing)
        If focusCell Then
            ' The row and column are focused before ShowEditor, because the editor opens on the
            ' focused cell.
            CurrentView.FocusedRowHandle = rowHandle
            CurrentView.FocusedColumn = column
            CurrentView.ShowEditor()
        End If

    End Sub
End Class
End Namespace
