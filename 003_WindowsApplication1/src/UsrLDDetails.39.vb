' Controls editing in three DevExpress grid views on this user control: the payment details grid,
' the reporting-info grid and the jobbing-brokerage grid. Most handlers first check
' ZENSATROModMain.objDevLd.mcLdNo and do nothing while it is empty. RowCellClick sets the payment
' grid's view-wide Editable flag, and ShowingEditor then decides cell by cell from row 0, the
' payment mode, the city name and bmLeaseTypeValues(16). ValidateRow appends a row once the last
' row has a memo number. Option Compare Text makes every string "=" here case-insensitive, so "jv"
' matches "JV".
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Native
Imports TORVEDOR.BearManager
Imports System.Data
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Row 0 turns editing off for the whole view when one of its three cheque memo columns is
    ''' clicked, and on when any other column is clicked. Rows with a handle above 0 always turn it
    ''' on. Negative handles, such as the new-item row, follow the row 0 column test.
    ''' </summary>
    Private Sub grVwdpdetails_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grVwdpdetails.RowCellClick
        ' An empty lease number means no record is loaded, so the grid is left as it is.
        If ZENSATROModMain.objDevLd.mcLdNo = "" Then
            Return
        End If
        If e.RowHandle > 0 Then
            grVwdpdetails.OptionsBehavior.Editable = True
        Else
            If e.Column.FieldName = "ldd_cheqmemoamt" Or e.Column.FieldName = "ldd_cheqmemono" Or e.Column.FieldName = "ldd_chqreceiptdate" Then
                grVwdpdetails.OptionsBehavior.Editable = False
            Else
                grVwdpdetails.OptionsBehavior.Editable = True
            End If

        End If
    End Sub
    ''' <summary>
    ''' Appends a new row when the row being validated is the last one and its memo number is
    ''' filled. For example, with RowCount 3 and focused handle 2, a non-blank ldd_cheqmemono adds a
    ''' fourth row.
    ''' </summary>
    Private Sub grVwdpdetails_ValidateRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwdpdetails.ValidateRow
        Try
            If ZENSATROModMain.objDevLd.mcLdNo = "" Then
                Return
            End If
            If grVwdpdetails.RowCount - 1 = grVwdpdetails.FocusedRowHandle Then
                Dim rowHandle As Integer = grVwdpdetails.FocusedRowHandle
                ' A memo number that is blank or only whitespace adds no row.
                If (grVwdpdetails.GetRowCellValue(rowHandle, "ldd_cheqmemono")).ToString().Trim() <> "" Then
                    ' Editing is turned back on first, because RowCellClick or ShowingEditor may
                    ' have turned it off while row 0 was focused.
                    grVwdpdetails.OptionsBehavior.Editable = True
                    grVwdpdetails.AddNewRow()
                    grVwdpdetails.UpdateCurrentRow()
                    ' The AMALGAMATIONS lease type locks the transaction number column on the new
                    ' row. Any other type unlocks it.
                    If bmLeaseTypeValues(16) = "AMALGAMATIONS" Then
                        grVwdpdetails.Columns("ldd_transactionno").OptionsColumn.AllowEdit = False
                    Else
                        grVwdpdetails.Columns("ldd_transactionno").OptionsColumn.AllowEdit = True
                    End If
                    ' Moves focus to the appended row, which is now the last row.
                    grVwdpdetails.FocusedRowHandle = grVwdpdetails.RowCount - 1
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Setting e.Cancel to True stops the editor for the focused cell. Row 0 also locks its cheque
    ''' memo columns and father name. On every row, a CHEQUE/DD/NEFT/RTGS payment mode locks city
    ''' name, transaction number and total amount, and a city name of JV locks payment mode and
    ''' total amount.
    ''' </summary>
    Private Sub grVwdpdetails_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwdpdetails.ShowingEditor
        Try
            If ZENSATROModMain.objDevLd.mcLdNo = "" Then
                Return
            End If

            ' On row 0 these four columns also switch off view-wide editing, and that stays off
            ' until RowCellClick turns it on again.
            If grVwdpdetails.FocusedRowHandle = 0 Then
                If grVwdpdetails.FocusedColumn.FieldName = "ldd_cheqmemoamt" Or grVwdpdetails.FocusedColumn.FieldName = "ldd_chqreceiptdate" Or grVwdpdetails.FocusedColumn.FieldName = "ldd_cheqmemono" Or grVwdpdetails.FocusedColumn.FieldName = "ldd_pateefathername" Then
                    grVwdpdetails.OptionsBehavior.Editable = False
                    e.Cancel = True
                    Return
                ElseIf (grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, grVwdpdetails.Columns("ldd_paymentmode"))).ToString = "CHEQUE/DD/NEFT/RTGS" Then
                    If grVwdpdetails.FocusedColumn.FieldName = "ldd_cityname" Or grVwdpdetails.FocusedColumn.FieldName = "ldd_transactionno" Or grVwdpdetails.FocusedColumn.FieldName = "ldd_totamount" Then
                        e.Cancel = True
                    Else
                        e.Cancel = False
                    End If
                Else
                    If grVwdpdetails.FocusedColumn.FieldName = "ldd_paymentmode" Or grVwdpdetails.FocusedColumn.FieldName = "ldd_totamount" Then
                        If (grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, "ldd_cityname")).ToString.Trim = "JV" Then
                            e.Cancel = True

                        End If
                    ElseIf grVwdpdetails.FocusedColumn.FieldName = "ldd_transactionno" Then
                        If (grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, "ldd_cityname")).ToString.Trim = "CHEQUE/DD/NEFT/RTGS" Then
                            e.Cancel = True
                        End If
                    Else
                        ' Any other column refreshes AllowEdit on ldd_transactionno from the lease
                        ' type, so the next editor opened on that column follows it.
                        If bmLeaseTypeValues(16) = "AMALGAMATIONS" Then
                            grVwdpdetails.Columns("ldd_transactionno").OptionsColumn.AllowEdit = False
                        Else
                            grVwdpdetails.Columns("ldd_transactionno").OptionsColumn.AllowEdit = True
                        End If
                    End If
                End If


            Else
                ' Rows other than 0 use the same payment-mode rules, but with no separate
                ' ldd_transactionno branch. That column falls into the else branch, which only
                ' refreshes its AllowEdit.
                If (grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, grVwdpdetails.Columns("ldd_paymentmode"))).ToString = "CHEQUE/DD/NEFT/RTGS" Then
                    If grVwdpdetails.FocusedColumn.FieldName = "ldd_cityname" Or grVwdpdetails.FocusedColumn.FieldName = "ldd_transactionno" Or grVwdpdetails.FocusedColumn.FieldName = "ldd_totamount" Then
                        e.Cancel = True
                    Else
                        e.Cancel = False
                    End If
                Else
                    If grVwdpdetails.FocusedColumn.FieldName = "ldd_paymentmode" Or grVwdpdetails.FocusedColumn.FieldName = "ldd_totamount" Then
                        If (grVwdpdetails.GetRowCellValue(grVwdpdetails.FocusedRowHandle, "ldd_cityname")).ToString.Trim = "JV" Then
                            e.Cancel = True
                        End If
                    Else
                        If bmLeaseTypeValues(16) = "AMALGAMATIONS" Then
                            grVwdpdetails.Columns("ldd_transactionno").OptionsColumn.AllowEdit = False
                        Else
                            grVwdpdetails.Columns("ldd_transactionno").OptionsColumn.AllowEdit = True
                        End If
                    End If
                End If
            End If
            ' This runs after the rules above, whichever branch was taken. It closes
            ' ldd_upnaybettermentlevry only for an amalgamation lease whose number equals
            ' bmPrvLeaseNo while in Modify mode.
            If bmLeaseTypeValues(16) = "AMALGAMATIONS" And ZENSATROModMain.objDevLd.mcLdNo = bmPrvLeaseNo Then
                If bmEntryMode = EntryMode.Modify Then
                    If grVwdpdetails.FocusedColumn.FieldName = "ldd_upnaybettermentlevry" Then
                        e.Cancel = True
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try

    End Sub
    ''' <summary>
    ''' Only the ldc_reportingauth column turns editing on. Clicks on other columns leave the
    ''' current Editable state unchanged, so editing stays on once it has been enabled.
    ''' </summary>
    Private Sub grvwldreportinfo_RowCellClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwldreportinfo.RowCellClick
        Try
            If ZENSATROModMain.objDevLd.mcLdNo = "" Then
                Return
            End If
            If grvwldreportinfo.FocusedColumn.FieldName = "ldc_reportingauth" Then
                grvwldreportinfo.OptionsBehavior.Editable = True
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Checks the brokerage row before focus leaves it, but only when the focused column is
    ''' ldb_enddate. Leaving from any other column skips every check.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_BeforeLeaveRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldjobbingbrokerage.BeforeLeaveRow
        Dim rowHandle As Integer = ZENSATROModMain.objDevLd.loUsrLDDetails.grvwldjobbingbrokerage.FocusedRowHandle
        ' A negative handle means no data row is focused, so there is nothing to check.
        If rowHandle < 0 Then
            Exit Sub
        End If
        Try
            If grvwldjobbingbrokerage.FocusedColumn.FieldName = "ldb_enddate" Then

                If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(rowHandle, "ldb_enddate")) Then
                    ' The message is shown and e.Allow is set to False, so focus stays on the
                    ' row.
                    XtraMessageBox.Show("Enter Active till Date below Minimum Length of Rule 5.5.1 (3 Months)", "Below Minimum Stipulated period")
                    e.Allow = False
                    Exit Sub
                Else
                    Dim rateStipulated As String
                    rateStipulated = grvwldjobbingbrokerage.GetRowCellValue(rowHandle, "ldb_cptrateofshare")
                    Dim activityid As String = grvwldjobbingbrokerage.GetRowCellValue(rowHandle, "ldb_activitytypeid")

                    ' Searchbrok receives the view, the row handle and the column name
                    ' "ldb_jbmccid" together with the row's values. When it returns True, the end
                    ' date cell is overwritten below and leaving the row is still allowed.
                    If ZENSATROModMain.objDevLd.Searchbrok(rateStipulated, activityid, grvwldjobbingbrokerage, rowHandle, grvwldjobbingbrokerage.GetRowCellValue(rowHandle, "ldb_enddate"), grvwldjobbingbrokerage.GetRowCellValue(rowHandle, "ldb_firmname"), grvwldjobbingbrokerage.GetRowCellValue(rowHandle, "ldb_jbmccid"), "ldb_jbmccid") Then
                        ' The value is written as a string into the end date cell.
                        grvwldjobbingbrokerage.SetRowCellValue(rowHandle, "ldb_enddate", "31.12.1899")
                    End If
                End If

            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking the activity type column opens the broker dialog for the focused row's
    ''' ldb_jbmccid. The flags bmAddBroker, bmViewBroker and bmScheme are set before the dialog
    ''' opens.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwldjobbingbrokerage.DoubleClick
        ' An empty role skips the dialog entirely.
        If ZENSATROModMain.objDevLd.mcRole = "" Then
            Exit Sub
        End If
        If grvwldjobbingbrokerage.FocusedColumn.FieldName = "ldb_activitytypeid" Then
            bmAddBroker = True
            bmViewBroker = False
            bmScheme = leldfirmname.EditValue
            Dim amgnid As String = grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("ldb_jbmccid")).ToString
            Dim frmDisplayJobBrok As New frmDisplayJobBrok(amgnid)
            ' The dialog is shown modally, owned by this control. A form shown with ShowDialog is
            ' not disposed when it closes, so it is disposed explicitly afterwards.
            Dim ree As DialogResult = frmDisplayJobBrok.ShowDialog(Me)
            frmDisplayJobBrok.Dispose()
            frmDisplayJobBrok = Nothing
        End If
    End Sub


End Class
