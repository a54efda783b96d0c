' Validates and fills in brokerage rows in three grid views on this form: jobbing, extra charges
' and delivery. When focus leaves a code column, the user can copy that code down the grid. When
' focus leaves the valid-upto column, Searchbrok is called first with the row's own date and then
' with 31/12/2999. A row with an earlier date then gets a new companion row with the same
' exchange, book type, code and product, dated 31/12/2999. BeforeLeaveRow handlers keep focus on a
' row whose date is missing, and double-clicking the book type column opens a modal dialog for the
' row's code. The handlers share form state: an empty mcUact makes the column and double-click
' handlers return at once, and Cancel clears mbjobbbrok or mbextrabrok, which silences the copy
' prompt while the flag stays False.
Option Compare Text
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Windows.Forms
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraExport
Imports DevExpress.Export
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors.Repository
Imports System.Security.Cryptography
Imports DevExpress.XtraRichEdit

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Grid Events"
    ''' <summary>
    ''' Acts on the column just left (e.PrevFocusedColumn), not on the column gaining focus, so each
    ''' check runs once when the user tabs or clicks away from a cell.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldjobbingbrokerage.FocusedColumnChanged
        Dim lnCurrentrow, lnCtr, lnNewrow As Integer
        Dim lcExch, lccode, lcBrokCode, lcBooktype, lcpin As String
        Dim lddate As Date
        Try
            lnCurrentrow = 0
            lnCtr = 0
            lnNewrow = 0
            lcBrokCode = ""
            ' While mcUact is empty the handler does nothing, so no prompts, date checks or new
            ' rows occur.
            If mcUact = "" Then
                Exit Sub
            End If
            If grvwldjobbingbrokerage.DataSource Is Nothing Then Exit Sub
            ' Checks only run once the firm lookup holds a non-blank value.
            If Not leFirm.EditValue.ToString.Trim = "" Then
                lnCurrentrow = Me.grvwldjobbingbrokerage.FocusedRowHandle
                ' A negative handle is replaced by 0, so the checks below then read the first data
                ' row.
                If lnCurrentrow < 0 Then lnCurrentrow = 0


                ' A row without an exchange code is ignored here, and the copy loop below skips
                ' such rows the same way.
                If Not grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CEXCHCODE").ToString.Trim = "" Then
                    If e.PrevFocusedColumn.FieldName = "CJOBBINGBROKCODE" Then
                        ' A False flag stops the copy prompt from appearing again in this grid.
                        If mbjobbbrok = False Then Exit Sub
                        If Not RTrim(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CJOBBINGBROKCODE").ToString) = "" Then
                            lcBrokCode = grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CJOBBINGBROKCODE").ToString
                            ' The DialogResult is stored as an Integer: 6 is Yes and 2 is Cancel,
                            ' and No (7) leaves the grid and the flag unchanged.
                            lnCtr = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO - Client Master Information", MessageBoxButtons.YesNoCancel)
                            If lnCtr = 6 Then
                                ' The copy starts at the current row itself and runs to the last
                                ' row. For example, with focus on row 3 of 10, rows 3 to 9 that
                                ' have an exchange code get the code.
                                For lncurrentrecord As Integer = lnCurrentrow To grvwldjobbingbrokerage.RowCount - 1
                                    If Not grvwldjobbingbrokerage.GetRowCellValue(lncurrentrecord, "CEXCHCODE").ToString.Trim = "" Then
                                        grvwldjobbingbrokerage.SetRowCellValue(lncurrentrecord, "CJOBBINGBROKCODE", lcBrokCode.ToString)
                                    End If
                                Next
                            ElseIf lnCtr = 2 Then
                                ' Cancel clears the flag, so later visits to this column return at
                                ' the flag check without prompting.
                                mbjobbbrok = False
                            End If
                        Else
                            ' A blank code only raises a warning, and focus is free to stay on the
                            ' new column.
                            XtraMessageBox.Show("Jobbing Brokerage can not be left blank", "ZENSATRO -  Jobbing Brok Error")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then
                        If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO")) Then
                            XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -  Brokerage Validadtion")
                            ' Focus goes back to the date column, so the user must fill the date
                            ' before moving on.
                            grvwldjobbingbrokerage.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        Else
                            lcExch = CStr(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CEXCHCODE"))
                            lcBooktype = CStr(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CBOOKTYPE"))
                            ' First call passes the row's own date. The last argument names the
                            ' code column this grid uses. A True result resets the row's date to
                            ' 31/12/2999 and ends the handler, so no new row is added.
                            If Searchbrok(lcExch, lcBooktype, grvwldjobbingbrokerage, lnCurrentrow, _
                                          CDate(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO")), CInt(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "NPROUCTCODE")), _
                                          CStr(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CJOBBINGBROKCODE")), "CJOBBINGBROKCODE") = True Then
                                grvwldjobbingbrokerage.SetRowCellValue(lnCurrentrow, "DVALIDUPTO", "31/12/2999")
                                Exit Sub
                            End If
                            ' Second call passes 31/12/2999 with the same exchange, book type,
                            ' product and code; a True result ends the handler before a new row is
                            ' added.
                            If Searchbrok(lcExch, lcBooktype, grvwldjobbingbrokerage, lnCurrentrow, _
                                          CDate("31/12/2999"), CInt(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "NPROUCTCODE")), _
                                          CStr(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CJOBBINGBROKCODE")), "CJOBBINGBROKCODE") = True Then
                                Exit Sub
                            End If

                            ' Under Option Compare Text this compares the formatted strings as
                            ' text, character by character, not as dates. "15/06/2024" is lower
                            ' because "1" < "3", so a row is added; a date that formats to exactly
                            ' "31/12/2999" is not lower, so no row is added.
                            If Format(grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then
                                lcBrokCode = grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CJOBBINGBROKCODE").ToString
                                ' Saves the handle of the row being edited so focus can return to
                                ' it after the new row is committed.
                                lnNewrow = grvwldjobbingbrokerage.FocusedRowHandle
                                ' AddNewRow moves focus to the new row, whose handle is kept while
                                ' values are copied from the source row. UpdateCurrentRow then
                                ' commits it and focus returns to the saved handle.
                                grvwldjobbingbrokerage.AddNewRow()
                                lnCtr = grvwldjobbingbrokerage.FocusedRowHandle
                                grvwldjobbingbrokerage.SetRowCellValue(lnCtr, "CEXCHCODE", grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CEXCHCODE"))
                                grvwldjobbingbrokerage.SetRowCellValue(lnCtr, "CBOOKTYPE", grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CBOOKTYPE"))
                                grvwldjobbingbrokerage.SetRowCellValue(lnCtr, "CJOBBINGBROKCODE", lcBrokCode)
                                grvwldjobbingbrokerage.SetRowCellValue(lnCtr, "DVALIDUPTO", "31/12/2999")
                                grvwldjobbingbrokerage.SetRowCellValue(lnCtr, "CPRODUCTDESCRIPTION", grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CPRODUCTDESCRIPTION"))
                                grvwldjobbingbrokerage.SetRowCellValue(lnCtr, "CGROUPCODE", grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "CGROUPCODE"))
                                grvwldjobbingbrokerage.SetRowCellValue(lnCtr, "NPROUCTCODE", grvwldjobbingbrokerage.GetRowCellValue(lnCurrentrow, "NPROUCTCODE"))
                                ' The new row gets CROWID "0"; any column not set here keeps the
                                ' value the new row started with.
                                grvwldjobbingbrokerage.SetRowCellValue(lnCtr, "CROWID", "0")
                                grvwldjobbingbrokerage.UpdateCurrentRow()
                                grvwldjobbingbrokerage.FocusedRowHandle = lnNewrow
                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception raised in the steps above, including one from a conversion such as
            ' CDate or CInt, goes to CatchOperations with Nothing as its second argument.
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Before focus leaves a row of the extra charges grid, this checks the valid-upto date. It
    ''' acts only when the date column is the focused column.
    ''' </summary>
    Private Sub grvwextrabrokerage_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwextrabrokerage.BeforeLeaveRow
        Dim lnCurrentrow As Integer
        Dim lcExch, lcbookType As String
        Dim ldDate As Date
        ' A negative handle ends the handler before the Try block, so no check is made and the row
        ' change goes ahead.
        lnCurrentrow = grvwextrabrokerage.FocusedRowHandle
        If lnCurrentrow < 0 Then
            Exit Sub
        End If
        Try
            ' Leaving the row from any other column skips the date check entirely.
            If grvwextrabrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then
                If IsDBNull(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO")) Then
                    XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -  Brokerage Validation")
                    ' e.Allow is set to False, so the warning holds focus on the row.
                    e.Allow = False
                    Exit Sub
                Else
                    lcExch = CStr(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CEXCHCODE"))
                    lcbookType = CStr(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CBOOKTYPE"))
                    ' Only the single Searchbrok call with the row's own date is made here. A True
                    ' result resets the date to 31/12/2999, and this handler never adds a
                    ' companion row.
                    If Searchbrok(lcExch, lcbookType, grvwextrabrokerage, lnCurrentrow, _
                                  CDate(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO")), CInt(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "NPROUCTCODE")), _
                                  CStr(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CEXTRACHARGESCODE")), "CEXTRACHARGESCODE") = True Then
                        grvwextrabrokerage.SetRowCellValue(lnCurrentrow, "DVALIDUPTO", "31/12/2999")
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the extra-charges detail dialog when the book type cell is double-clicked. Nothing
    ''' happens while mcUact is empty.
    ''' </summary>
    Private Sub grvwextrabrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwextrabrokerage.DoubleClick
        Dim lccode As String
        If mcUact = "" Then
            Exit Sub
        End If
        If grvwextrabrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            ' These shared flags and pcLDFirmcode are set before the dialog is built. This grid
            ' takes the firm code from mcfirmcode and also clears mbCalledFrombrokslabverify.
            mbCalledFromClient = True
            mbCalledFrombrokslabverify = False
            pcLDFirmcode = mcfirmcode
            ' Leaves without opening the dialog when no value comes back for the code column. A
            ' DBNull value is not Nothing, and its ToString gives an empty string, which is then
            ' passed to the dialog.
            If grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("CEXTRACHARGESCODE")) Is Nothing Then
                Exit Sub
            End If
            lccode = grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("CEXTRACHARGESCODE")).ToString
            ' ShowDialog(Me) blocks until the dialog closes, with this form as owner; Dispose then
            ' releases it.
            Dim frm As frmLanbeDexExtracharge = New frmLanbeDexExtracharge(lccode)
            Call frm.ShowDialog(Me)
            frm.Dispose()
            frm = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Extra-charges counterpart of the jobbing handler, with two differences: the copy prompt
    ''' fills only the rows after the current one, and a missing date does not move focus back.
    ''' </summary>
    Private Sub grvwextrabrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwextrabrokerage.FocusedColumnChanged
        Dim lnCurrentrow, lnCtr, lnNewrow, lnCurrentRecord As Integer
        Dim lcExch, lccode, lcBrokCode, lcBooktype As String
        Try
            lnCurrentrow = 0
            lnCtr = 0
            lnNewrow = 0
            lcBrokCode = ""
            If mcUact = "" Then
                Exit Sub
            End If
            If grvwextrabrokerage.DataSource Is Nothing Then Exit Sub
            If Not leFirm.EditValue.ToString.Trim = "" Then
                lnCurrentrow = Me.grvwextrabrokerage.FocusedRowHandle
                If lnCurrentrow < 0 Then lnCurrentrow = 0

                If Not grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CEXCHCODE").ToString.Trim = "" Then
                    If e.PrevFocusedColumn.FieldName = "CEXTRACHARGESCODE" Then
                        ' The flag is cleared by Cancel further down; while it is False, leaving
                        ' the code column does nothing.
                        If mbextrabrok = False Then Exit Sub
                        If Not RTrim(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CEXTRACHARGESCODE").ToString) = "" Then
                            lcBrokCode = grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CEXTRACHARGESCODE").ToString
                            lnCtr = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO - Client Master Information", MessageBoxButtons.YesNoCancel)
                            If lnCtr = 6 Then
                                ' Starts one row below the current row. For example, with focus on
                                ' row 3 of 10, rows 4 to 9 that have an exchange code are filled,
                                ' and row 3 keeps its own value.
                                For lncurrentrecord = lnCurrentrow + 1 To grvwextrabrokerage.RowCount - 1
                                    If Not grvwextrabrokerage.GetRowCellValue(lncurrentrecord, "CEXCHCODE").ToString.Trim = "" Then
                                        grvwextrabrokerage.SetRowCellValue(lncurrentrecord, "CEXTRACHARGESCODE", lcBrokCode)
                                    End If
                                Next
                            ElseIf lnCtr = 2 Then
                                mbextrabrok = False
                            End If
                        Else
                            XtraMessageBox.Show("Extra Charges Brokerage can not be left blank", "ZENSATRO -  Extra Charges Brok Error")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then
                        If IsDBNull(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO")) Then
                            XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -  Brokerage Validadtion")
                            ' Unlike the jobbing grid, focus is not returned to the date column,
                            ' so the user can move on with the date still empty.
                            Exit Sub
                        Else
                            lcExch = CStr(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CEXCHCODE"))
                            lcBooktype = CStr(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CBOOKTYPE"))
                            If Searchbrok(lcExch, lcBooktype, grvwextrabrokerage, lnCurrentrow, _
                                          CDate(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO")), CInt(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "NPROUCTCODE")), _
                                          CStr(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CEXTRACHARGESCODE")), "CEXTRACHARGESCODE") = True Then
                                grvwextrabrokerage.SetRowCellValue(lnCurrentrow, "DVALIDUPTO", "31/12/2999")
                                Exit Sub
                            End If
                            ' Second Searchbrok call, using 31/12/2999 as the date; a True result
                            ' ends the handler before a new row is added.
                            If Searchbrok(lcExch, lcBooktype, grvwextrabrokerage, lnCurrentrow, _
                              CDate("31/12/2999"), CInt(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "NPROUCTCODE")), _
                              CStr(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CEXTRACHARGESCODE")), "CEXTRACHARGESCODE") = True Then
                                Exit Sub
                            End If

                            ' This is the same text comparison as in the jobbing grid, so the day
                            ' digits are compared first. "05/01/2030" is lower than "31/12/2999"
                            ' because "0" < "3".
                            If Format(grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then
                                lcBrokCode = grvwextrabrokerage.GetRowCellValue(lnCurrentrow, "CEXTRACHARGESCODE").ToString
                                lnNewrow = grvwextrabrokerage.FocusedRowHandle
                                ' Same sequence as the jobbing grid: fill the focused new row,
                                ' then commit it and restore focus.
                                grvwextrabrokerage.AddNewRow()
                                ' AddNewRow has moved focus to the new row, so this handle
                                ' addresses the row being filled.
                                lnCurrentRecord = grvwextrabrokerage.FocusedRowHandle

                                With grvwextrabrokerage
                                    .SetRowCellValue(lnCurrentRecord, "CEXCHCODE", .GetRowCellValue(lnCurrentrow, "CEXCHCODE"))
                                    .SetRowCellValue(lnCurrentRecord, "CBOOKTYPE", .GetRowCellValue(lnCurrentrow, "CBOOKTYPE"))
                                    .SetRowCellValue(lnCurrentRecord, "CEXTRACHARGESCODE", lcBrokCode)
                                    .SetRowCellValue(lnCurrentRecord, "DVALIDUPTO", "31/12/2999")
                                    .SetRowCellValue(lnCurrentRecord, "CPRODUCTDESCRIPTION", .GetRowCellValue(lnCurrentrow, "CPRODUCTDESCRIPTION"))
                                    .SetRowCellValue(lnCurrentRecord, "CGROUPCODE", .GetRowCellValue(lnCurrentrow, "CGROUPCODE"))
                                    .SetRowCellValue(lnCurrentRecord, "NPROUCTCODE", .GetRowCellValue(lnCurrentrow, "NPROUCTCODE"))
                                    .SetRowCellValue(lnCurrentRecord, "CROWID", "0")
                                    ' Commits the filled row before focus goes back to the saved
                                    ' handle; moving focus first could leave the new row
                                    ' uncommitted.
                                    .UpdateCurrentRow()
                                    .FocusedRowHandle = lnNewrow
                                End With

                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Runs before focus leaves a row of the delivery grid. It acts only when the valid-upto column
    ''' is focused. A missing date stops the row change.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwlddeliverybrokerage.BeforeLeaveRow
        Dim lnCurrentrow As Integer
        Dim lcExch, lcbookType As String
        Dim ldDate As Date
        ' A negative handle ends the handler before any check, so the row change is allowed.
        lnCurrentrow = grvwlddeliverybrokerage.FocusedRowHandle
        If lnCurrentrow < 0 Then
            Exit Sub
        End If
        Try
            If grvwlddeliverybrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then
                If IsDBNull(grvwlddeliverybrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO")) Then
                    XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -  Brokerage Validation")
                    e.Allow = False
                    Exit Sub
                Else
                    lcExch = CStr(grvwlddeliverybrokerage.GetRowCellValue(lnCurrentrow, "CEXCHCODE"))
                    lcbookType = CStr(grvwlddeliverybrokerage.GetRowCellValue(lnCurrentrow, "CBOOKTYPE"))
                    ' This grid checks its dates against CDELIVERYBROKCODE and, like the extra
                    ' grid's BeforeLeaveRow, makes only the call with the row's own date.
                    If Searchbrok(lcExch, lcbookType, grvwlddeliverybrokerage, lnCurrentrow, CDate(grvwlddeliverybrokerage.GetRowCellValue(lnCurrentrow, "DVALIDUPTO")), _
                                  CInt(grvwlddeliverybrokerage.GetRowCellValue(lnCurrentrow, "NPROUCTCODE")), CStr(grvwlddeliverybrokerage.GetRowCellValue(lnCurrentrow, "CDELIVERYBROKCODE")), "CDELIVERYBROKCODE") = True Then
                        grvwlddeliverybrokerage.SetRowCellValue(lnCurrentrow, "DVALIDUPTO", "31/12/2999")
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the delivery brokerage display dialog for the focused row's code when the book type
    ''' cell is double-clicked.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwlddeliverybrokerage.DoubleClick
        Dim lccode As String
        If mcUact = "" Then
            Exit Sub
        End If
        If grvwlddeliverybrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            ' Here the firm code comes from the lookup's EditValue rather than mcfirmcode, and
            ' mbCalledFrombrokslabverify is left as it is.
            pcLDFirmcode = CStr(leFirm.EditValue)
            mbCalledFromClient = True
            If grvwlddeliverybrokerage.GetRowCellValue(grvwlddeliverybrokerage.FocusedRowHandle, grvwlddeliverybrokerage.Columns("CDELIVERYBROKCODE")) Is Nothing Then
                Exit Sub
            End If
            lccode = grvwlddeliverybrokerage.GetRowCellValue(grvwlddeliverybrokerage.FocusedRowHandle, grvwlddeliverybrokerage.Columns("CDELIVERYBROKCODE")).ToString
            ' Any error while building or showing the dialog is passed to CatchOperations.
            Try
                ' The dialog receives the code read above and is shown modally; it is disposed
                ' once it closes.
                Dim frm As frmDisplayDelbrok = New frmDisplayDelbrok(lccode)
                Call frm.ShowDialog(Me)
                frm.Dispose()
                frm = Nothing
            Catch ex As Exception
                CatchOperations(ex, Nothing)
            End Try
        End If
    End Sub
#End Region
End Class
