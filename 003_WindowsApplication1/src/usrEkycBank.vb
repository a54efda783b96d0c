' Highlights amended bank records in a DevExpress grid. CustomDrawCell sends each data row's draw
' event to oncustomdrawcell, which compares the same row and column in newbankdtchange and
' oldbankdt and paints the cells that differ. GrVwMain_RowCellStyle reads col_amend from newbankdt
' to colour "U" rows and lock editing on "U" and "True" rows. Rows are matched through the grid's
' data source index, so these tables must follow the grid's data source row order; errors go to
' HandleException.
Option Compare Text
Public Class usrEkycBank
    Public oldbankdt As New DataTable
    Public newbankdt As New DataTable
    Public newbankdtchange As New DataTable
    ''' <summary>
    ''' One shared font instance is reused for every highlighted cell instead of being created on
    ''' each paint.
    ''' </summary>
    Private Shared ReadOnly changedCellFont As New System.Drawing.Font("Tahoma", 8)
    Sub CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Try
            ' Negative handles are group or new-item rows, which have no data source row to
            ' compare.
            If e.RowHandle > -1 Then
                Select Case TypeName(sender)
                    ' Only the Case Else branch exists, so every sender is cast to GridView; any
                    ' other sender throws and is passed to HandleException.
                    Case Else : oncustomdrawcell(DirectCast(sender, DevExpress.XtraGrid.Views.Grid.GridView), e, oldbankdt, newbankdtchange)
                End Select
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    Sub oncustomdrawcell(gridview As DevExpress.XtraGrid.Views.Grid.GridView, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, Optional olddt As DataTable = Nothing, Optional newdt As DataTable = Nothing)
        Try
            Dim theColumn As Integer = e.Column.AbsoluteIndex
            Dim theRow As Integer = gridview.GetDataSourceRowIndex(e.RowHandle)
            ' Only rows whose col_amend reads "True" are compared cell by cell; Option Compare
            ' Text also accepts "true".
            If gridview.GetRowCellValue(e.RowHandle, "col_amend") = "True" Then
                Select Case e.Column.FieldName
                    Case Else
                        ' The data source row index and the column's position in the grid's column
                        ' collection index the tables, so both tables must keep that row and column
                        ' order. Option Compare Text makes this comparison case-insensitive, after
                        ' trimming.
                        If newdt.Rows(theRow).Item(theColumn).ToString.Trim <> olddt.Rows(theRow).Item(theColumn).ToString.Trim Then
                            e.Appearance.BackColor = Color.Yellow
                            e.Appearance.ForeColor = Color.Black
                            e.Appearance.Font = changedCellFont
                        End If
                End Select
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub GrVwMain_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GrVwMain.RowCellStyle
        Try
            If e.RowHandle >= 0 Then
                If newbankdt.Rows.Count > 0 Then
                    ' The visible handle changes with sorting and filtering, so it is mapped back
                    ' to the underlying table row.
                    Dim dsRow As Integer = GrVwMain.GetDataSourceRowIndex(e.RowHandle)
                    If newbankdt.Rows(dsRow).Item("col_amend").ToString = "U" Then  'U=edited record
                        e.Appearance.BackColor = Color.Yellow
                        e.Appearance.ForeColor = Color.Black
                        ' AllowEdit is set on the whole column, not the single cell, and nothing
                        ' here sets it back to True.
                        e.Column.OptionsColumn.AllowEdit = False
                    ElseIf newbankdt.Rows(dsRow).Item("col_amend").ToString = "True" Then
                        e.Column.OptionsColumn.AllowEdit = False
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
End Class
