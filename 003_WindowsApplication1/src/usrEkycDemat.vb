' Highlights changed cells in a DevExpress grid in yellow with black text. CustomDrawCell passes
' each data row to oncustomdrawcell, which compares the cell's value in newdpdtchange with the
' same cell in olddpdt for rows flagged as changed. The RowCellStyle handler colours and locks
' every data cell once newdpdt holds rows. Option Compare Text makes the string comparisons here
' ignore letter case.
Option Compare Text

Public Class usrEkycDemat
    ''' <summary>
    ''' These public tables start empty, so callers must fill them before the grid draws; olddpdt is
    ''' the baseline the changes are checked against.
    ''' </summary>
    Public olddpdt As DataTable = New DataTable()
    Public newdpdt As DataTable = New DataTable()
    Public newdpdtchange As DataTable = New DataTable()

#Region "CustomDrawCell1 "
    Public Sub CustomDrawCell(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
        Try
            ' Negative handles are skipped because they are not data-source rows and cannot be
            ' mapped to table rows.
            If e.RowHandle > -1 Then
                Select Case e.Column.FieldName

                End Select
                oncustomdrawcell(sender, e, olddpdt, newdpdtchange)
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    Public Sub oncustomdrawcell(gridview As DevExpress.XtraGrid.Views.Grid.GridView, e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs, Optional olddt As DataTable = Nothing, Optional newdt As DataTable = Nothing)
        Try
            Dim vIndx As Integer = e.Column.AbsoluteIndex
            Dim dsRow As Integer = gridview.GetDataSourceRowIndex(e.RowHandle)
            ' With text comparison, "true" in any case matches, and values that differ only by
            ' letter case or outer spaces are not highlighted.
            If gridview.GetRowCellValue(e.RowHandle, "change") = "True" Then
                ' Cells are paired by the column's position in the grid's column collection and by
                ' data source row index, so both tables must share that column order and row order.
                If newdt.Rows(dsRow)(vIndx).ToString().Trim() <> olddt.Rows(dsRow)(vIndx).ToString().Trim() Then
                    Select Case e.Column.FieldName

                        Case Else
                            e.Appearance.BackColor = Color.Yellow
                            e.Appearance.ForeColor = Color.Black
                    End Select
                End If
            End If

        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub
#End Region
    Private Sub GrVwMain_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles GrVwMain.RowCellStyle
        Try
            If e.RowHandle >= 0 Then
                Select Case e.Column.FieldName
                    Case Else
                        If newdpdt.Rows.Count > 0 Then
                            e.Appearance.BackColor = Color.Yellow
                            e.Appearance.ForeColor = Color.Black
                            ' Editing is blocked for every column as soon as newdpdt has any row,
                            ' whatever that row contains.
                            e.Column.OptionsColumn.AllowEdit = False
                        End If
                End Select
            End If
        Catch ex As Exception
            CatchException(ex, Me)
        End Try
    End Sub

End Class
