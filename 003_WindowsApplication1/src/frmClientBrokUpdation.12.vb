' Maintains brokerage rows for the firm chosen in leFirm across two DevExpress grids, one for
' delivery brokerage and one for turnover brokerage. On the delivery grid, leaving the End Date
' column can copy that date to later rows. Leaving the Start Date column runs CheckExisting and
' may split a row starting before 1 April 2016 by appending a new row from that date. On the
' turnover grid, leaving a row while on Start Date runs the same check, and double-clicking a
' Narration cell opens a turnover dialog for that row's voucher. Option Compare Text makes the
' column-name and string tests here case-insensitive.
Option Compare Text
Option Explicit On
Imports System.Data.OleDb
Imports System.Configuration.ConfigurationManager
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports System.Data.SqlTypes
Imports System.Data.SqlDbType


Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variables"

    ''' <summary>
    ''' While this is empty, the delivery-grid column handler and the turnover double-click return
    ''' at once without doing anything.
    ''' </summary>
    Private strTm As String
    ''' <summary>
    ''' Gates the End Date propagation prompt. This code only ever clears it, on Cancel, so
    ''' answering No leaves it set and the prompt appears again the next time End_DateP is left.
    ''' </summary>
    Private blnisChanged As Boolean
#End Region

#Region "Events"

    ''' <summary>
    ''' e.PrevFocusedColumn identifies the cell just left, so the logic reacts to leaving End_DateP
    ''' or Eff_DateP rather than to entering them.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwlddeliverybrokerage.FocusedColumnChanged
        Dim irow As Integer = 0
        Dim intCounter As Integer = 0
        Dim inoption As Integer = 0
        Dim strValue As String = ""
        Try
            If strTm = "" Then Exit Sub
            If grvwlddeliverybrokerage.DataSource Is Nothing Then Exit Sub
            With grvwlddeliverybrokerage
                If Not (leFirm.EditValue).ToString.Trim = "" Then
                    irow = .FocusedRowHandle
                    ' A negative handle, such as the new-item row, falls back to the first data
                    ' row.
                    If irow < 0 Then
                        irow = 0
                    End If
                    If Not (.GetRowCellValue(irow, "SegmentName")).ToString.Trim = "" Then
                        If e.PrevFocusedColumn.FieldName = "End_DateP" Then
                            If blnisChanged = True Then
                                If Not RTrim((.GetRowCellValue(irow, "End_DateP")).ToString) = "" Then
                                    strValue = (.GetRowCellValue(irow, "End_DateP")).ToString
                                    inoption = DevExpress.XtraEditors.XtraMessageBox.Show("Are you sure you want to add the End Date - " & strValue & " For all segments below", "RSMS", MessageBoxButtons.YesNoCancel)
                                    If inoption = System.Windows.Forms.DialogResult.Yes Then
                                        ' Only rows below the focused one are filled, and rows
                                        ' with a blank SegmentName are skipped. For example, with
                                        ' focus on row 2 of 6, rows 3, 4 and 5 are candidates.
                                        For intCounter = irow + 1 To .RowCount - 1
                                            If Not (.GetRowCellValue(intCounter, "SegmentName")).ToString.Trim = "" Then
                                                .SetRowCellValue(intCounter, "End_DateP", strValue)
                                            End If
                                        Next
                                    ElseIf inoption = System.Windows.Forms.DialogResult.Cancel Then
                                        ' Cancel clears the flag so the question is not asked
                                        ' again, while No keeps it set.
                                        blnisChanged = False
                                    End If
                                Else
                                    Dim dig As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the End Date.", "BCS")
                                End If
                            End If
                        ElseIf e.PrevFocusedColumn.FieldName = "Eff_DateP" Then
                            If IsDBNull(.GetRowCellValue(irow, "Eff_DateP")) Then
                                Dim dig As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the Start Date.", "BCS")
                                Exit Sub
                            End If
                            Dim strexCode As String = .GetRowCellValue(irow, "SegmentName")
                            Dim strParticular As String = .GetRowCellValue(irow, "Narration")
                            ' The first check uses the row's own start date, with End_DateP passed
                            ' as the extra value and column name. A True result resets the start
                            ' date to 01/Apr/2016 and stops, so no split row is added.
                            Dim blnExists As Boolean = CheckExisting(strexCode, strParticular, grvwlddeliverybrokerage, irow, .GetRowCellValue(irow, "Eff_DateP"), grvwlddeliverybrokerage.GetRowCellValue(irow, "TransSrNo"), grvwlddeliverybrokerage.GetRowCellValue(irow, "End_DateP"), "End_DateP")
                            If blnExists Then
                                .SetRowCellValue(irow, "Eff_DateP", "01/Apr/2016")

                                Exit Sub
                            End If
                            ' The same check is repeated with 01/Apr/2016 as the start date. A
                            ' match here means the later period is already present, so no row is
                            ' appended.
                            blnExists = CheckExisting(strexCode, strParticular, grvwlddeliverybrokerage, irow, "01/Apr/2016", grvwlddeliverybrokerage.GetRowCellValue(irow, "TransSrNo"), grvwlddeliverybrokerage.GetRowCellValue(irow, "End_DateP"), "End_DateP")
                            If blnExists Then
                                Exit Sub
                            End If
                            ' Split example: a start date of 15-Mar-2016 with end date E keeps
                            ' this row and appends a row starting 01/Apr/2016 with end date E and
                            ' the same segment, narration, role, expression and TransSrNo, marked
                            ' Source_Cd "NEW". The original row's end date is left unchanged.
                            If CDate(.GetRowCellValue(irow, "Eff_DateP")) < New Date(2016, 4, 1) Then
                                ' The handle is saved before AddNewRow because adding moves focus
                                ' to the new row, and focus is restored to it after the commit.
                                Dim intRowCount As Integer = .FocusedRowHandle
                                strValue = (.GetRowCellValue(irow, "End_DateP")).ToString
                                .AddNewRow()
                                ' The appended row is the focused new row until it is committed.
                                Dim INnewrow As Integer = .FocusedRowHandle
                                .SetRowCellValue(INnewrow, "SegmentName", .GetRowCellValue(irow, "SegmentName"))
                                .SetRowCellValue(INnewrow, "Narration", .GetRowCellValue(irow, "Narration"))
                                .SetRowCellValue(INnewrow, "End_DateP", strValue)
                                .SetRowCellValue(INnewrow, "Eff_DateP", "01/Apr/2016")
                                .SetRowCellValue(INnewrow, "CRole_Cd", .GetRowCellValue(irow, "CRole_Cd"))
                                .SetRowCellValue(INnewrow, "Expression", .GetRowCellValue(irow, "Expression"))
                                .SetRowCellValue(INnewrow, "TransSrNo", .GetRowCellValue(irow, "TransSrNo"))
                                .SetRowCellValue(INnewrow, "Source_Cd", "NEW")
                                ' Commits the appended row to the data source before focus returns
                                ' to the original row.
                                .UpdateCurrentRow()
                                .FocusedRowHandle = intRowCount
                            End If
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            clsExceptionHandle.ExceptionHandle(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Checks only when the focused column is Eff_DateP, and passes Voucher_No as the extra value.
    ''' e.Allow is never set, so the row change always goes ahead, even after a missing-date warning
    ''' or a reset.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_BeforeLeaveRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldturnoverbrokerage.BeforeLeaveRow
        Dim intRow As Integer = grvwldturnoverbrokerage.FocusedRowHandle
        If intRow < 0 Then Exit Sub
        Try
            If grvwldturnoverbrokerage.FocusedColumn.FieldName = "Eff_DateP" Then
                If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(intRow, "Eff_DateP")) Then
                    Dim dig As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the Start Date.", "BCS")
                    Exit Sub
                End If
                Dim strexCode As String = grvwldturnoverbrokerage.GetRowCellValue(intRow, "SegmentName")
                Dim strParticular As String = grvwldturnoverbrokerage.GetRowCellValue(intRow, "Narration")
                Dim blnExists As Boolean = CheckExisting(strexCode, strParticular, grvwldturnoverbrokerage, intRow, grvwldturnoverbrokerage.GetRowCellValue(intRow, "Eff_DateP"), grvwldturnoverbrokerage.GetRowCellValue(intRow, "TransSrNo"), grvwldturnoverbrokerage.GetRowCellValue(intRow, "Voucher_No"), "Voucher_No")
                If blnExists Then
                    grvwldturnoverbrokerage.SetRowCellValue(intRow, "Eff_DateP", "01/Apr/2016")

                    Exit Sub
                End If
            End If
        Catch ex As Exception
            clsExceptionHandle.ExceptionHandle(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The globals are set before frmDisplayTurnover is built: turnover mode on, brokerage-transfer
    ''' mode off, and the client code taken from leFirm. The row's Voucher_No, converted to a
    ''' string, is passed in, and ShowDialog keeps this form waiting until the dialog closes.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grvwldturnoverbrokerage.DoubleClick
        If strTm = "" Then Exit Sub
        If grvwldturnoverbrokerage.FocusedColumn.FieldName = "Narration" Then
            gblIsActiveTurnover = True
            gblIsActiveBrok_Trf = False
            gblClient_Cd = leFirm.EditValue
            Dim strValue As String = (grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns("Voucher_No"))).ToString
            Dim frmTurnover As New frmDisplayTurnover(strValue)
            frmTurnover.ShowDialog()
        End If
    End Sub

#End Region

End Class
