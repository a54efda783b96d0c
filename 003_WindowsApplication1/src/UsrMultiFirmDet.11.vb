' Handles editing events for two grids on a multi-firm detail control: a carry grid (grVwMFCarry)
' and a delivery grid (grVwMFDelivery). Leaving the carry grid's contract-date column can copy
' that date to later rows. Leaving its execution-date column runs goClientMaster.Validate_Sernumb
' and may add a follow-on "Filing" row. The delivery grid validates its execution date before a
' row is left, and double-clicking its casecatg column sets shared flags and goCallerSource before
' opening a form. Option Compare Text makes every string comparison here case-insensitive, so
' "ContDate" matches "contdate".
Option Compare Text
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet
Imports DevExpress.Utils
Imports System.ServiceModel
Imports DevExpress.Xpo.DB.Helpers
Imports System.DirectoryServices.ActiveDirectory
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Expressions
Imports DevExpress.XtraSpreadsheet.Utils
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "grVwMFCarry"


    ''' <summary>
    ''' Acts on the column just left (e.PrevFocusedColumn), not on the newly focused one. It exits
    ''' quietly when there is no plaintiff name, no data source, no previous column, a blank firm
    ''' name or a blank contno on the row.
    ''' </summary>
    Private Sub grVwMFCarry_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwMFCarry.FocusedColumnChanged
        Dim lr_row As Integer = 0, ln_counter As Integer = 0, lc_Exec_dt_Val As String = ""
        Dim msgResult As DialogResult

        If goClientMaster.Plainti_name = "" Then
            Exit Sub
        End If

        Try
            If grVwMFCarry.DataSource Is Nothing Then
                Exit Sub
            End If
            If e.PrevFocusedColumn Is Nothing Then Exit Sub

            'Plaintiff
            If goClientMaster.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim = "" Then
                Exit Sub
            End If

            lr_row = grVwMFCarry.FocusedRowHandle

            ' Negative handles, such as the new-item row, are read as data row 0.
            If lr_row < 0 Then
                lr_row = 0
            End If

            If grVwMFCarry.GetRowCellValue(lr_row, "contno").ToString.Trim = "" Then Exit Sub

            If e.PrevFocusedColumn.FieldName = "contdate" Then

                If RTrim(grVwMFCarry.GetRowCellValue(lr_row, "contdate").ToString) <> "" Then

                    lc_Exec_dt_Val = grVwMFCarry.GetRowCellValue(lr_row, "contdate").ToString

                    If XtraMessageBox.Show("Do you want to apply same to all?", "App(Q)", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                        ' Copies only downward, skipping rows with a blank contno. For example,
                        ' leaving row 2 of 5 updates rows 3 and 4, while rows 0 and 1 keep their
                        ' dates.
                        For ln_counter = lr_row + 1 To grVwMFCarry.DataRowCount - 1
                            If grVwMFCarry.GetRowCellValue(ln_counter, "contno").ToString.Trim <> "" Then grVwMFCarry.SetRowCellValue(ln_counter, "contdate", lc_Exec_dt_Val)

                        Next

                    End If
                Else
                    msgResult = XtraMessageBox.Show("Execution Date must be entered.", "App(I)")
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "exec_Date" Then
                ' DBNull means the cell was never filled, so no validation is attempted and no row
                ' is added.
                If IsDBNull(grVwMFCarry.GetRowCellValue(lr_row, "exec_Date")) Then
                    msgResult = XtraMessageBox.Show("Service No. must be entered in order to add a new row.", "App(I)")
                    Exit Sub
                Else
                    Dim lc_contno As String = grVwMFCarry.GetRowCellValue(lr_row, "contno")
                    Dim lc_casecatg As String = grVwMFCarry.GetRowCellValue(lr_row, "casecatg")

                    ' The first check uses the entered date. A True result resets exec_Date to
                    ' 01/01/1900 and stops.
                    If goClientMaster.Validate_Sernumb(lc_contno, lc_casecatg, grVwMFCarry, lr_row, CDate(grVwMFCarry.GetRowCellValue(lr_row, "exec_Date")), grVwMFCarry.GetRowCellValue(lr_row, "filing_type"), grVwMFCarry.GetRowCellValue(lr_row, "contdate"), "contdate", grVwMFCarry.GetRowCellValue(lr_row, "lawyerName")) Then

                        grVwMFCarry.SetRowCellValue(lr_row, "exec_Date", "01/01/1900")
                        Exit Sub
                    End If

                    ' The second check passes 01/01/1900 itself. A True result stops before any
                    ' new row is created.
                    If goClientMaster.Validate_Sernumb(lc_contno, lc_casecatg, grVwMFCarry, lr_row, CDate("01/01/1900"), grVwMFCarry.GetRowCellValue(lr_row, "filing_type"), grVwMFCarry.GetRowCellValue(lr_row, "contdate"), "contdate", grVwMFCarry.GetRowCellValue(lr_row, "lawyerName")) Then Exit Sub

                    ' A row is added only for dates strictly before 1900-01-01, so a cell reset to
                    ' 01/01/1900 does not qualify.
                    If CDate(grVwMFCarry.GetRowCellValue(lr_row, "exec_Date")) < New Date(1900, 1, 1) Then
                        lc_Exec_dt_Val = grVwMFCarry.GetRowCellValue(lr_row, "contdate").ToString

                        ' UpdateCurrentRow commits the added row so it becomes the last data row
                        ' (DataRowCount - 1). That row is then focused and filled from lr_row,
                        ' using the contdate captured before the add.
                        grVwMFCarry.AddNewRow()
                        grVwMFCarry.UpdateCurrentRow()
                        Dim n_lr As Integer = grVwMFCarry.DataRowCount - 1
                        With grVwMFCarry
                            .FocusedRowHandle = n_lr
                            .SetRowCellValue(n_lr, "contno", .GetRowCellValue(lr_row, "contno"))
                            .SetRowCellValue(n_lr, "casecatg", .GetRowCellValue(lr_row, "casecatg"))
                            .SetRowCellValue(n_lr, "contdate", lc_Exec_dt_Val)
                            .SetRowCellValue(n_lr, "exec_Date", "01/01/1900")
                            .SetRowCellValue(n_lr, "filing_type", "Filing")
                            .SetRowCellValue(n_lr, "WtMandSP", .GetRowCellValue(lr_row, "WtMandSP"))
                        End With
                    End If

                End If
            End If

        Catch ex As Exception
            ' Exceptions go to ErrorFunc and are not rethrown, so the grid keeps running.
            ErrorFunc(ex, Nothing)
        End Try
    End Sub

#End Region

#Region "grVwMFDelivery"


    ''' <summary>
    ''' Validation runs only if exec_Date is the focused column when the row is about to be left.
    ''' e.Allow is never changed, so the row can be left whatever the result.
    ''' </summary>
    Private Sub grVwMFDelivery_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grVwMFDelivery.BeforeLeaveRow
        Dim lr_row As Integer = grVwMFDelivery.FocusedRowHandle
        Dim msgResult As DialogResult

        If lr_row < 0 Then
            Exit Sub
        End If

        Try

            If grVwMFDelivery.FocusedColumn.FieldName = "exec_Date" Then
                If IsDBNull(grVwMFDelivery.GetRowCellValue(lr_row, "exec_Date")) Then
                    msgResult = XtraMessageBox.Show("Execution Date must be entered.", "App(I)")
                    Exit Sub
                Else
                    ' DocReferenceNo and its column name are passed where the carry grid passes
                    ' contdate. A True result resets exec_Date to 01/01/1900.
                    If goClientMaster.Validate_Sernumb(grVwMFDelivery.GetRowCellValue(lr_row, "contno"), grVwMFDelivery.GetRowCellValue(lr_row, "casecatg"), grVwMFDelivery, lr_row, CDate(grVwMFDelivery.GetRowCellValue(lr_row, "exec_Date")), grVwMFDelivery.GetRowCellValue(lr_row, "filing_type"), grVwMFDelivery.GetRowCellValue(lr_row, "DocReferenceNo"), "DocReferenceNo", grVwMFDelivery.GetRowCellValue(lr_row, "lawyerName")) Then

                        grVwMFDelivery.SetRowCellValue(lr_row, "exec_Date", "01/01/1900")
                        Exit Sub
                    End If
                End If
            End If


        Catch ex As Exception
            ErrorFunc(ex, Nothing)
        End Try

    End Sub

#End Region

#Region "grVwMFDelivery"
    ''' <summary>
    ''' Proceeds only when a plaintiff name and a role are set and the focused column is casecatg.
    ''' </summary>
    Private Sub grVwMFDelivery_DoubleClick(sender As Object, e As EventArgs) Handles grVwMFDelivery.DoubleClick
        If goClientMaster.Plainti_name = "" Then Exit Sub

        If goClientMaster.mcRole = "" Then Exit Sub

        If grVwMFDelivery.FocusedColumn.FieldName = "casecatg" Then
            ' These shared flags and goCallerSource are assigned before the form is shown, so the
            ' values are already in place when it opens.
            c_flag = True
            c_select_flag = False
            goCallerSource = goClientMaster.moCallerSource
            Dim lc_case_no_pre As String = grVwMFDelivery.GetRowCellValue(grVwMFDelivery.FocusedRowHandle, grVwMFDelivery.Columns("DocReferenceNo")).ToString

            Try
                Dim oForm As Object = New Object
                ' Show is late-bound on an Object variable. Any failure is caught below and passed
                ' to ErrorFunc.
                oForm.Show(Me)
                oForm = Nothing
            Catch ex As Exception
                ErrorFunc(ex, Nothing)
            End Try


        End If


    End Sub

#End Region

End Class
