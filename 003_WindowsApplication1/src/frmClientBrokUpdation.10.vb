' Handles editing events for two brokerage grids on the client brokerage form: one for jobbing
' brokerage and one for extra charges. Double-clicking an item name sets some shared flags and
' opens a modal detail form built from the row's charge column. When a row or the effective-date
' column is left, TypeProcMstDateValidationMulipleSegSubseg_BrokRefresh checks the row, and a True
' result replaces the date with "Y". In the jobbing grid, leaving the charge-on column can copy
' its value to the loaded rows, and a failed date check can append a copied row. Option Compare
' Text makes every string = and < here ignore case.
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base

Imports DevExpress.XtraEditors
Imports DevExpress.BonusSkins
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils.Menu

Imports System.Math
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout

Imports DevExpress.Spreadsheet.Functions
Imports TORVEDOR.Brokerage.BrokerageCalculation
Imports WindowsApplication1.Brokerage.BrokerageMaster

Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Party code that gates both double-click handlers and the column-change handler; while it is
    ''' blank they return at once. It is only read in this file.
    ''' </summary>
    Dim vpartycode As String
    ''' <summary>
    ''' Firm short code passed on as sitemFirmShortCode when the extra-charge item form opens.
    ''' </summary>
    Dim vFirmShortName As String
    ''' <summary>
    ''' Must be True for leaving the charge-on column to offer the apply-to-all prompt; choosing
    ''' Cancel there clears it, so that column stays silent while it is False.
    ''' </summary>
    Dim ediold As Boolean

#Region "grvwldjobbingbrokerage_DoubleClick"
    Private Sub grvwldjobbingbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldjobbingbrokerage.DoubleClick
        If vpartycode = "" Then Exit Sub
        If grvwldjobbingbrokerage.FocusedColumn.FieldName = "ITEM_NAME" Then
            ' The shared flags are set before the dialog is created, taking the firm from leFirm
            ' rather than vFirmShortName as the extra-charge grid does.
            viewspecificitem = True
            sitemHasLotNames = False
            sitemFirmShortCode = leFirm.EditValue
            Dim vitenNameValue As String
            ' The dialog receives the row's BROK_CALC_ON value, not the clicked item name;
            ' Convert.ToString turns a DBNull cell into an empty string.
            vitenNameValue = Convert.ToString(grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("BROK_CALC_ON")))
            Dim objdispuser As New frmDisplayJobBrok(vitenNameValue)
            ' Shown modally with this form as owner, so the handler waits until it closes.
            objdispuser.ShowDialog(Me)
            objdispuser = Nothing
        End If
    End Sub
#End Region

#Region "grvwldjobbingbrokerage_BeforeLeaveRow"
    Private Sub grvwldjobbingbrokerage_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles grvwldjobbingbrokerage.BeforeLeaveRow
        Dim currentrow As Integer
        Dim vSubLegerCode As String
        Dim vItemName As String
        currentrow = grvwldjobbingbrokerage.FocusedRowHandle

        ' Negative handles, such as the new-item row or group rows, are skipped.
        If currentrow < 0 Then Exit Sub

        Try
            ' Checks run only when the date column is focused as the row is left; leaving from any
            ' other column changes nothing.
            If grvwldjobbingbrokerage.FocusedColumn.FieldName = "EFFECTIVE_FROM_DT" Then

                If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(currentrow, "EFFECTIVE_FROM_DT")) Then
                    ' Only a message is shown; e.Allow is not changed, so the row change still
                    ' goes ahead.
                    XtraMessageBox.Show("KINDLY ENTER PROPER DATE", "ENTER PROPER DATE")
                    Exit Sub
                End If

                vSubLegerCode = grvwldjobbingbrokerage.GetRowCellValue(currentrow, "SUBL_CODE")
                vItemName = grvwldjobbingbrokerage.GetRowCellValue(currentrow, "ITEM_NAME")

                ' The validation receives the grid and row handle together with the row's date,
                ' day count, charge-on value and that charge column's field name; a True result
                ' overwrites the date cell with "Y".
                If TypeProcMstDateValidationMulipleSegSubseg_BrokRefresh(vSubLegerCode, vItemName, grvwldjobbingbrokerage, currentrow, grvwldjobbingbrokerage.GetRowCellValue(currentrow, "EFFECTIVE_FROM_DT"), grvwldjobbingbrokerage.GetRowCellValue(currentrow, "BROK_NO_OF_DAYS"), grvwldjobbingbrokerage.GetRowCellValue(currentrow, "BROK_CALC_ON"), "BROK_CALC_ON") Then
                    grvwldjobbingbrokerage.SetRowCellValue(currentrow, "EFFECTIVE_FROM_DT", "Y")
                End If
            End If
        Catch ex As Exception
            ' Exceptions, such as casting a DBNull cell into a String, are logged and not
            ' rethrown.
            ErrorLogModule(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "grvwldjobbingbrokerage_FocusedColumnChanged"
    Private Sub grvwldjobbingbrokerage_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwldjobbingbrokerage.FocusedColumnChanged
        Dim currentrow As Integer = 0
        Dim i As Integer = 0
        Dim vrowindex As Integer = 0
        Dim vresult As Integer = 0
        Dim strval As String = ""
        Try
            If vpartycode = "" Then Exit Sub
            If grvwldjobbingbrokerage.DataSource Is Nothing Then Exit Sub
            ' A leFirm.EditValue of Nothing raises here and ends in the catch block.
            If leFirm.EditValue.ToString().Trim() <> "" Then

                currentrow = grvwldjobbingbrokerage.FocusedRowHandle

                ' A negative handle is clamped to the first row, so the checks below then read row
                ' 0 rather than the focused row.
                If currentrow < 0 Then currentrow = 0

                If grvwldjobbingbrokerage.GetRowCellValue(currentrow, "SUBL_CODE").ToString().Trim() = "" Then Exit Sub

                ' The branch depends on the column being left, not the one gaining focus.
                If e.PrevFocusedColumn.FieldName = "BROK_CALC_ON" Then
                    If Not ediold Then Exit Sub
                    If RTrim(grvwldjobbingbrokerage.GetRowCellValue(currentrow, "BROK_CALC_ON").ToString()) <> "" Then
                        strval = grvwldjobbingbrokerage.GetRowCellValue(currentrow, "BROK_CALC_ON").ToString()
                        vresult = XtraMessageBox.Show("Do want to apply to all rows of current loded SubLegder?", "Confirmation", MessageBoxButtons.YesNoCancel)

                        ' 6 and 2 are the DialogResult values Yes and Cancel; No falls through and
                        ' changes nothing.
                        If vresult = 6 Then

                            ' Every loaded row is updated, from the first row to the last.
                            ' Rows with a blank SUBL_CODE are skipped.
                            For i = 0 To grvwldjobbingbrokerage.RowCount - 1
                                If grvwldjobbingbrokerage.GetRowCellValue(i, "SUBL_CODE").ToString().Trim() <> String.Empty Then
                                    grvwldjobbingbrokerage.SetRowCellValue(i, "BROK_CALC_ON", strval.ToString())
                                End If
                            Next

                        ElseIf vresult = 2 Then
                            ' Cancel clears ediold, so later exits from this column skip the
                            ' prompt while it stays False.
                            ediold = False
                            Exit Sub
                        End If
                    Else
                        Dim vDialog As System.Windows.Forms.DialogResult

                        ' A blank charge-on value only shows a prompt; focus is not moved back.
                        vDialog = XtraMessageBox.Show("Kindly select Charge On", "Select")

                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "EFFECTIVE_FROM_DT" Then

                    If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(currentrow, "EFFECTIVE_FROM_DT")) Then
                        Dim objdispuser As System.Windows.Forms.DialogResult = XtraMessageBox.Show("KINDLY ENTER PROPER DATE", "ENTER PROPER DATE")
                        ' Focus returns to the date column so the missing date can be entered.
                        grvwldjobbingbrokerage.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If

                    Dim vSubLegerCode As String = grvwldjobbingbrokerage.GetRowCellValue(currentrow, "SUBL_CODE")
                    Dim vItemName As String = grvwldjobbingbrokerage.GetRowCellValue(currentrow, "ITEM_NAME")

                    ' Same validation as on row leave; on True the date becomes "Y" and the
                    ' handler ends.
                    If TypeProcMstDateValidationMulipleSegSubseg_BrokRefresh(vSubLegerCode, vItemName, grvwldjobbingbrokerage, currentrow, grvwldjobbingbrokerage.GetRowCellValue(currentrow, "EFFECTIVE_FROM_DT"), grvwldjobbingbrokerage.GetRowCellValue(currentrow, "BROK_NO_OF_DAYS"), grvwldjobbingbrokerage.GetRowCellValue(currentrow, "BROK_CALC_ON"), "BROK_CALC_ON") = True Then
                        grvwldjobbingbrokerage.SetRowCellValue(currentrow, "EFFECTIVE_FROM_DT", "Y")
                        Exit Sub
                    Else
                        ' On failure the check is repeated with "Y" in place of the cell's date;
                        ' success there also ends the handler and leaves the cell as it was.
                        If TypeProcMstDateValidationMulipleSegSubseg_BrokRefresh(vSubLegerCode, vItemName, grvwldjobbingbrokerage, currentrow, "Y", grvwldjobbingbrokerage.GetRowCellValue(currentrow, "BROK_NO_OF_DAYS"), grvwldjobbingbrokerage.GetRowCellValue(currentrow, "BROK_CALC_ON"), "BROK_CALC_ON") = True Then
                            Exit Sub
                        Else
                            ' The formatted date is compared with "Y" as text, not as a date, with
                            ' case ignored under Option Compare Text; a copy row is added only
                            ' when it sorts before "Y".
                            If Format(grvwldjobbingbrokerage.GetRowCellValue(currentrow, "EFFECTIVE_FROM_DT"), "dd-MMM-yyyy").ToString() < "Y" Then
                                strval = grvwldjobbingbrokerage.GetRowCellValue(currentrow, "BROK_CALC_ON").ToString()

                                With grvwldjobbingbrokerage
                                    ' vrowindex keeps the focused handle; when the handle was
                                    ' negative and clamped, it differs from currentrow.
                                    vrowindex = .FocusedRowHandle
                                    ' The new row is filled while it is the focused row, from
                                    ' the edited row that currentrow still points at. It is then
                                    ' committed and focus goes back to the edited row.
                                    .AddNewRow()
                                    ' i is the new row's handle, read after AddNewRow has focused
                                    ' it.
                                    i = .FocusedRowHandle
                                    .SetRowCellValue(i, "SUBL_CODE", .GetRowCellValue(currentrow, "SUBL_CODE"))
                                    .SetRowCellValue(i, "ITEM_NAME", .GetRowCellValue(currentrow, "ITEM_NAME"))
                                    .SetRowCellValue(i, "BROK_CALC_ON", strval)
                                    ' The copy gets "Y" as its date, the charge value captured
                                    ' above and CustomCall set to "No"; the other fields come from
                                    ' the edited row.
                                    .SetRowCellValue(i, "EFFECTIVE_FROM_DT", "Y")
                                    .SetRowCellValue(i, "SLAB_FROM", .GetRowCellValue(currentrow, "SLAB_FROM"))
                                    .SetRowCellValue(i, "SLAB_TO", .GetRowCellValue(currentrow, "SLAB_TO"))
                                    .SetRowCellValue(i, "BROK_NO_OF_DAYS", .GetRowCellValue(currentrow, "BROK_NO_OF_DAYS"))
                                    .SetRowCellValue(i, "CustomCall", "No")
                                    ' UpdateCurrentRow commits the new row while it is still
                                    ' focused, before focus moves away.
                                    Dim b As Boolean = .UpdateCurrentRow()
                                    .FocusedRowHandle = vrowindex
                                End With

                            End If
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors anywhere in the handler, including a missing column or cell, are logged here.
            ErrorLogModule(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "grvwextrabrokerage_BeforeLeaveRow"
    Private Sub grvwextrabrokerage_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles grvwextrabrokerage.BeforeLeaveRow
        Dim currentrow As Integer
        Dim vSubLegerCode As String
        Dim vItemName As String
        currentrow = grvwextrabrokerage.FocusedRowHandle

        ' Negative handles are skipped, as in the jobbing grid.
        If currentrow < 0 Then Exit Sub

        Try
            If grvwextrabrokerage.FocusedColumn.FieldName = "EFFECTIVE_FROM_DT" Then

                If IsDBNull(grvwextrabrokerage.GetRowCellValue(currentrow, "EFFECTIVE_FROM_DT")) Then
                    Dim objdispuser As System.Windows.Forms.DialogResult = XtraMessageBox.Show("KINDLY ENTER PROPER DATE", "ENTER PROPER DATE")
                    Exit Sub
                End If

                vSubLegerCode = grvwextrabrokerage.GetRowCellValue(currentrow, "SUBL_CODE")
                vItemName = grvwextrabrokerage.GetRowCellValue(currentrow, "ITEM_NAME")
                ' Rows with an empty item name are left without validation.
                If vItemName = String.Empty Then Exit Sub

                ' Same flow as the jobbing grid, but validated against EXC_CHARGE_ON instead of
                ' BROK_CALC_ON.
                If TypeProcMstDateValidationMulipleSegSubseg_BrokRefresh(vSubLegerCode, vItemName, grvwextrabrokerage, currentrow, grvwextrabrokerage.GetRowCellValue(currentrow, "EFFECTIVE_FROM_DT"), grvwextrabrokerage.GetRowCellValue(currentrow, "BROK_NO_OF_DAYS"), grvwextrabrokerage.GetRowCellValue(currentrow, "EXC_CHARGE_ON"), "EXC_CHARGE_ON") Then
                    grvwextrabrokerage.SetRowCellValue(currentrow, "EFFECTIVE_FROM_DT", "Y")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Exceptions are logged and not rethrown.
            ErrorLogModule(ex, Nothing)
        End Try
    End Sub
#End Region

#Region "grvwextrabrokerage_DoubleClick"
    Private Sub grvwextrabrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwextrabrokerage.DoubleClick
        If vpartycode = "" Then Exit Sub

        If grvwextrabrokerage.FocusedColumn.FieldName = "ITEM_NAME" Then
            viewspecificitem = True
            sitemHasLotNames = False
            ' Unlike the jobbing grid, the firm comes from vFirmShortName and not from leFirm.
            sitemFirmShortCode = vFirmShortName
            Dim vitenNameValue As String
            ' The dialog receives the row's EXC_CHARGE_ON value; a DBNull cell becomes an empty
            ' string.
            vitenNameValue = Convert.ToString(grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("EXC_CHARGE_ON")))
            Dim objdispuser As New frmLanbeDexExtracharge(vitenNameValue)
            ' The dialog result is stored but not used; the form is shown modally with this form
            ' as owner.
            Dim res As System.Windows.Forms.DialogResult = objdispuser.ShowDialog(Me)
            objdispuser = Nothing
        End If

    End Sub
#End Region

End Class
