' Validates and fills the brokerage scheme form's three brokerage grids (jobbing, extra-charge and
' delivery codes) through their grid events. Leaving the DVALIDUPTO column, by row or by column,
' requires a date and passes the row to Searchbrok, and a True result turns that date into
' 31/12/2999. In the column handlers, a row that matches neither its own date nor 31/12/2999 and
' ends earlier gets an open-ended copy appended. Leaving a code column can copy that code down the
' grid, gated by the mbjobbbrok and mbextrabrok flags that a Cancel answer clears. Double-clicking
' the book type cell opens a detail dialog for the row's code. Option Compare Text makes every
' string = and < here, including the date text test, compare case-insensitively in the culture's
' text order.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Grid Events"

    ''' <summary>
    ''' Opens the jobbing brokerage dialog for the focused row's code, and only when the
    ''' double-clicked cell is in the book type column.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldjobbingbrokerage.DoubleClick
        If grvwldjobbingbrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            ' Only a Nothing value stops here, such as when there is no valid focused row; a
            ' DBNull cell passes, and its ToString yields an empty string, so the dialog then
            ' receives an empty code.
            If grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("CJOBBINGBROKCODE")) Is Nothing Then Exit Sub
            ' These shared values are assigned before the dialog is created. This handler takes
            ' the firm from leFirm, while the extra-charge handler uses mcfirmcode instead.
            mbCalledFromClient = True
            mbCalledFrombrokslabverify = False
            pcLDFirmcode = leFirm.EditValue
            Dim objfrmdisplayjobbrok As frmDisplayJobBrok
            Dim pcjobbingbrokcode As String
            pcjobbingbrokcode = grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("CJOBBINGBROKCODE")).ToString
            objfrmdisplayjobbrok = New frmDisplayJobBrok(pcjobbingbrokcode)
            ' ShowDialog blocks until the user closes the dialog, so Dispose runs only after it
            ' has been closed.
            objfrmdisplayjobbrok.ShowDialog(Me)
            objfrmdisplayjobbrok.Dispose()
            objfrmdisplayjobbrok = Nothing
        End If
    End Sub

    ''' <summary>
    ''' This acts only when the date column is focused as the row is left. An empty date shows a
    ''' message and keeps the focus on the row.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldjobbingbrokerage.BeforeLeaveRow
        Dim pirow As Integer
        Dim pcexchangecode, pcbooktype As String
        pirow = grvwldjobbingbrokerage.FocusedRowHandle
        ' Negative handles belong to the new-item row and to group rows, and these are not
        ' checked.
        If pirow < 0 Then Exit Sub
        Try
            If grvwldjobbingbrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then

                If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(pirow, "DVALIDUPTO")) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -  Brokerage Validation")
                    e.Allow = False
                    Exit Sub
                End If
                pcexchangecode = grvwldjobbingbrokerage.GetRowCellValue(pirow, "CEXCHCODE")
                pcbooktype = grvwldjobbingbrokerage.GetRowCellValue(pirow, "CBOOKTYPE")
                ' All arguments come from the same row. If CDate or CInt cannot convert a cell,
                ' the exception goes to CatchOperations and e.Allow keeps its default, so the row
                ' can still be left.
                If Searchbrok(pcexchangecode, pcbooktype, grvwldjobbingbrokerage, pirow, CDate(grvwldjobbingbrokerage.GetRowCellValue(pirow, "DVALIDUPTO")), CInt(grvwldjobbingbrokerage.GetRowCellValue(pirow, "NPROUCTCODE")), CStr(grvwldjobbingbrokerage.GetRowCellValue(pirow, "CJOBBINGBROKCODE")), "CJOBBINGBROKCODE") = True Then
                    ' A True result from Searchbrok replaces the entered date with the open-ended
                    ' 31/12/2999 rather than blocking the row.
                    grvwldjobbingbrokerage.SetRowCellValue(pirow, "DVALIDUPTO", "31/12/2999")
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when focus moves between columns and acts on the column just left, e.PrevFocusedColumn,
    ''' in the focused row. Leaving the code column leads to the copy-down prompt; leaving the date
    ''' column leads to the validity checks and possibly an appended open-ended row.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldjobbingbrokerage.FocusedColumnChanged
        Dim pirow1, pirow, pirowcount, pi As Integer
        pirow1 = 0
        pirow = 0
        pi = 0
        Dim pcjobbingbrok As String = ""
        Try
            If grvwldjobbingbrokerage.DataSource Is Nothing Then Exit Sub

            If Not leFirm.EditValue.ToString.Trim = "" Then
                pirow1 = grvwldjobbingbrokerage.FocusedRowHandle
                ' On the new-item row or a group row the handle is negative, so row 0 is examined
                ' in its place.
                If pirow1 < 0 Then pirow1 = 0
                ' Rows with a blank exchange code get no checks and no prompt.
                If Not grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CEXCHCODE").ToString.Trim = "" Then
                    If e.PrevFocusedColumn.FieldName = "CJOBBINGBROKCODE" Then
                        ' Once the user has answered Cancel, the prompt no longer appears for this
                        ' grid until something sets mbjobbbrok back to True.
                        If mbjobbbrok = False Then Exit Sub
                        If Not RTrim(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CJOBBINGBROKCODE").ToString) = "" Then
                            pcjobbingbrok = grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CJOBBINGBROKCODE").ToString
                            ' Yes copies the code down the grid. No does nothing this time. Cancel
                            ' does nothing now and also suppresses later prompts through
                            ' mbjobbbrok.
                            pi = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO - Client Master Information", MessageBoxButtons.YesNoCancel)
                            If pi = DialogResult.Yes Then
                                ' The copy starts at the focused row itself and runs to the last
                                ' row of the view, skipping rows with a blank exchange code. Rows
                                ' above the focused row are left unchanged.
                                For pirow = pirow1 To grvwldjobbingbrokerage.RowCount - 1
                                    If Not grvwldjobbingbrokerage.GetRowCellValue(pirow, "CEXCHCODE").ToString.Trim = "" Then
                                        grvwldjobbingbrokerage.SetRowCellValue(pirow, "CJOBBINGBROKCODE", pcjobbingbrok.ToString)
                                    End If
                                Next
                            Else
                                If pi = DialogResult.Cancel Then
                                    mbjobbbrok = False
                                End If
                            End If
                        Else
                            ' Only a message is shown; focus is not returned to the blank cell.
                            DevExpress.XtraEditors.XtraMessageBox.Show("Jobbing Brokerage can not be left blank", "ZENSATRO -  Jobbing Brok Error")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then
                        If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "DVALIDUPTO")) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -  Brokerage Validadtion")
                            ' Moving focus back raises FocusedColumnChanged again, this time with
                            ' the column just entered as the previous column.
                            grvwldjobbingbrokerage.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        End If
                        Dim pcexchangecode1 As String = CStr(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CEXCHCODE"))
                        Dim pcbooktype1 As String = CStr(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CBOOKTYPE"))

                        ' The first check uses the row's own date, and a True result makes the row
                        ' open-ended in place.
                        If Searchbrok(pcexchangecode1, pcbooktype1, grvwldjobbingbrokerage, pirow1, CDate(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "DVALIDUPTO")), CInt(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "NPROUCTCODE")), CStr(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CJOBBINGBROKCODE")), "CJOBBINGBROKCODE") = True Then
                            grvwldjobbingbrokerage.SetRowCellValue(pirow1, "DVALIDUPTO", "31/12/2999")
                        Else
                            ' The second check repeats with 31/12/2999 as the date. A True result
                            ' leaves the row unchanged, so no open-ended row is added.
                            If Searchbrok(pcexchangecode1, pcbooktype1, grvwldjobbingbrokerage, pirow1, CDate("31/12/2999"), CInt(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "NPROUCTCODE")), CStr(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CJOBBINGBROKCODE")), "CJOBBINGBROKCODE") = True Then
                            Else
                                ' The test compares dd/MM/yyyy text, not date values, so the day
                                ' digits decide first. For 15/06/2025, "15" sorts before "31", so
                                ' a row is appended. A row already dated 31/12/2999 compares
                                ' equal, so nothing is added.
                                If Format(grvwldjobbingbrokerage.GetRowCellValue(pirow1, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then

                                    pcjobbingbrok = grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CJOBBINGBROKCODE").ToString
                                    ' The focused handle is saved because AddNewRow and
                                    ' UpdateCurrentRow move focus to the new row.
                                    Dim pirow2 As Integer = grvwldjobbingbrokerage.FocusedRowHandle
                                    grvwldjobbingbrokerage.AddNewRow()
                                    ' This commits the new row so it becomes an ordinary data row.
                                    ' It keeps the focus, so its handle is the focused row handle.
                                    grvwldjobbingbrokerage.UpdateCurrentRow()
                                    pirowcount = grvwldjobbingbrokerage.FocusedRowHandle
                                    ' Focus returns to the original row before the new row is
                                    ' filled. The cells below are written by handle, so they still
                                    ' land in the new row.
                                    grvwldjobbingbrokerage.FocusedRowHandle = pirow2
                                    grvwldjobbingbrokerage.SetRowCellValue(pirowcount, "CEXCHCODE", grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CEXCHCODE"))
                                    grvwldjobbingbrokerage.SetRowCellValue(pirowcount, "CBOOKTYPE", grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CBOOKTYPE"))
                                    grvwldjobbingbrokerage.SetRowCellValue(pirowcount, "CJOBBINGBROKCODE", pcjobbingbrok)
                                    grvwldjobbingbrokerage.SetRowCellValue(pirowcount, "DVALIDUPTO", "31/12/2999")
                                    grvwldjobbingbrokerage.SetRowCellValue(pirowcount, "CPRODUCTDESCRIPTION", grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CPRODUCTDESCRIPTION"))
                                    grvwldjobbingbrokerage.SetRowCellValue(pirowcount, "CGROUPCODE", grvwldjobbingbrokerage.GetRowCellValue(pirow1, "CGROUPCODE"))
                                    grvwldjobbingbrokerage.SetRowCellValue(pirowcount, "NPROUCTCODE", grvwldjobbingbrokerage.GetRowCellValue(pirow1, "NPROUCTCODE"))
                                    ' The copy takes every listed field from the source row except
                                    ' two: the date is fixed at 31/12/2999, and CROWID is set to
                                    ' "0" instead of the source row's value.
                                    grvwldjobbingbrokerage.SetRowCellValue(pirowcount, "CROWID", "0")
                                End If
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
    ''' Applies the same date checks as the jobbing grid's BeforeLeaveRow, using the extra-charge
    ''' code column CEXTRACHARGESCODE in place of the jobbing code.
    ''' </summary>
    Private Sub grvwextrabrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwextrabrokerage.BeforeLeaveRow
        Dim pirow As Integer
        Dim pcexchangecode, pcbooktype As String
        pirow = grvwextrabrokerage.FocusedRowHandle
        If pirow < 0 Then Exit Sub
        Try
            If grvwextrabrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then

                If IsDBNull(grvwextrabrokerage.GetRowCellValue(pirow, "DVALIDUPTO")) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -  Brokerage Validation")
                    e.Allow = False
                    Exit Sub
                End If
                pcexchangecode = grvwextrabrokerage.GetRowCellValue(pirow, "CEXCHCODE")
                pcbooktype = grvwextrabrokerage.GetRowCellValue(pirow, "CBOOKTYPE")
                If Searchbrok(pcexchangecode, pcbooktype, grvwextrabrokerage, pirow, CDate(grvwextrabrokerage.GetRowCellValue(pirow, "DVALIDUPTO")), CInt(grvwextrabrokerage.GetRowCellValue(pirow, "NPROUCTCODE")), CStr(grvwextrabrokerage.GetRowCellValue(pirow, "CEXTRACHARGESCODE")), "CEXTRACHARGESCODE") = True Then
                    grvwextrabrokerage.SetRowCellValue(pirow, "DVALIDUPTO", "31/12/2999")
                    ' Exiting here ends the handler exactly as falling through would.
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmLanbeDexExtracharge for the focused row's extra-charge code when the book type cell
    ''' is double-clicked. A Nothing code stops it, as in the jobbing grid.
    ''' </summary>
    Private Sub grvwextrabrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwextrabrokerage.DoubleClick
        If grvwextrabrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            If grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("CEXTRACHARGESCODE")) Is Nothing Then Exit Sub
            mbCalledFromClient = True
            mbCalledFrombrokslabverify = False
            ' The firm passed on here comes from mcfirmcode, not from the leFirm editor used by
            ' the other two grids.
            pcLDFirmcode = mcfirmcode
            Dim objfrmdisplayextracharge As frmLanbeDexExtracharge
            Dim pcextracharge As String
            pcextracharge = grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("CEXTRACHARGESCODE")).ToString
            objfrmdisplayextracharge = New frmLanbeDexExtracharge(pcextracharge)
            objfrmdisplayextracharge.ShowDialog(Me)
            objfrmdisplayextracharge.Dispose()
            objfrmdisplayextracharge = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Follows the jobbing grid's FocusedColumnChanged for the extra-charge grid, with two
    ''' differences. The copy-down skips the focused row, and a missing date only shows a message,
    ''' without moving focus back.
    ''' </summary>
    Private Sub grvwextrabrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwextrabrokerage.FocusedColumnChanged
        Dim pirow1, pirow, pirowcount, pi As Integer
        pirow1 = 0
        pirow = 0
        pi = 0
        Dim pcextracharge As String = ""
        Try
            If grvwextrabrokerage.DataSource Is Nothing Then Exit Sub

            If Not leFirm.EditValue.ToString.Trim = "" Then
                pirow1 = grvwextrabrokerage.FocusedRowHandle
                If pirow1 < 0 Then pirow1 = 0
                If Not grvwextrabrokerage.GetRowCellValue(pirow1, "CEXCHCODE").ToString.Trim = "" Then
                    If e.PrevFocusedColumn.FieldName = "CEXTRACHARGESCODE" Then
                        ' mbextrabrok gates this prompt the same way mbjobbbrok gates the jobbing
                        ' one, and answering Cancel clears it.
                        If mbextrabrok = False Then Exit Sub
                        If Not RTrim(grvwextrabrokerage.GetRowCellValue(pirow1, "CEXTRACHARGESCODE").ToString) = "" Then
                            pcextracharge = grvwextrabrokerage.GetRowCellValue(pirow1, "CEXTRACHARGESCODE").ToString
                            pi = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO - Client Master Information", MessageBoxButtons.YesNoCancel)
                            If pi = DialogResult.Yes Then
                                ' The loop starts at the row after the focused one; the focused
                                ' row already holds the code being copied.
                                For pirow = pirow1 + 1 To grvwextrabrokerage.RowCount - 1
                                    If Not grvwextrabrokerage.GetRowCellValue(pirow, "CEXCHCODE").ToString.Trim = "" Then
                                        grvwextrabrokerage.SetRowCellValue(pirow, "CEXTRACHARGESCODE", pcextracharge)
                                    End If
                                Next
                            Else
                                If pi = DialogResult.Cancel Then
                                    mbextrabrok = False
                                End If
                            End If
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("Extra Charges Brokerage can not be left blank", "ZENSATRO -  Extra Charges Brok Error")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then
                        If IsDBNull(grvwextrabrokerage.GetRowCellValue(pirow1, "DVALIDUPTO")) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -  Brokerage Validadtion")
                            ' Unlike the jobbing grid, focus stays on the column the user moved
                            ' to, so the row can be left with an empty date.
                            Exit Sub
                        End If
                        Dim pcexchangecode1 As String = CStr(grvwextrabrokerage.GetRowCellValue(pirow1, "CEXCHCODE"))
                        Dim pcbooktype1 As String = CStr(grvwextrabrokerage.GetRowCellValue(pirow1, "CBOOKTYPE"))

                        If Searchbrok(pcexchangecode1, pcbooktype1, grvwextrabrokerage, pirow1, CDate(grvwextrabrokerage.GetRowCellValue(pirow1, "DVALIDUPTO")), CInt(grvwextrabrokerage.GetRowCellValue(pirow1, "NPROUCTCODE")), CStr(grvwextrabrokerage.GetRowCellValue(pirow1, "CEXTRACHARGESCODE")), "CEXTRACHARGESCODE") = True Then
                            grvwextrabrokerage.SetRowCellValue(pirow1, "DVALIDUPTO", "31/12/2999")
                        Else
                            If Searchbrok(pcexchangecode1, pcbooktype1, grvwextrabrokerage, pirow1, CDate("31/12/2999"), CInt(grvwextrabrokerage.GetRowCellValue(pirow1, "NPROUCTCODE")), CStr(grvwextrabrokerage.GetRowCellValue(pirow1, "CEXTRACHARGESCODE")), "CEXTRACHARGESCODE") = True Then
                            Else
                                ' This is the same text comparison as in the jobbing grid. For
                                ' example, 05/03/2026 gives "05" before "31", so an open-ended
                                ' copy is appended.
                                If Format(grvwextrabrokerage.GetRowCellValue(pirow1, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then
                                    pcextracharge = grvwextrabrokerage.GetRowCellValue(pirow1, "CEXTRACHARGESCODE").ToString
                                    Dim pirow2 As Integer = grvwextrabrokerage.FocusedRowHandle
                                    grvwextrabrokerage.AddNewRow()
                                    grvwextrabrokerage.UpdateCurrentRow()
                                    pirowcount = grvwextrabrokerage.FocusedRowHandle
                                    ' Values are read from pirow1 but focus is restored to pirow2.
                                    ' These are the same row unless pirow1 was clamped to 0 from a
                                    ' negative focused handle.
                                    With grvwextrabrokerage
                                        .FocusedRowHandle = pirow2
                                        .SetRowCellValue(pirowcount, "CEXCHCODE", .GetRowCellValue(pirow1, "CEXCHCODE"))
                                        .SetRowCellValue(pirowcount, "CBOOKTYPE", .GetRowCellValue(pirow1, "CBOOKTYPE"))
                                        .SetRowCellValue(pirowcount, "CEXTRACHARGESCODE", pcextracharge)
                                        .SetRowCellValue(pirowcount, "DVALIDUPTO", "31/12/2999")
                                        .SetRowCellValue(pirowcount, "CPRODUCTDESCRIPTION", .GetRowCellValue(pirow1, "CPRODUCTDESCRIPTION"))
                                        .SetRowCellValue(pirowcount, "CGROUPCODE", .GetRowCellValue(pirow1, "CGROUPCODE"))
                                        .SetRowCellValue(pirowcount, "NPROUCTCODE", .GetRowCellValue(pirow1, "NPROUCTCODE"))
                                        .SetRowCellValue(pirowcount, "CROWID", "0")
                                    End With
                                End If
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
    ''' Applies the same date checks to the delivery grid, keyed on CDELIVERYBROKCODE. A True result
    ''' from Searchbrok sets the date to 31/12/2999.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwlddeliverybrokerage.BeforeLeaveRow
        Dim pirow As Integer
        Dim pcexchangecode, pcbooktype As String
        pirow = grvwlddeliverybrokerage.FocusedRowHandle
        If pirow < 0 Then Exit Sub
        Try
            If grvwlddeliverybrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then

                If IsDBNull(grvwlddeliverybrokerage.GetRowCellValue(pirow, "DVALIDUPTO")) Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -  Brokerage Validation")
                    e.Allow = False
                    Exit Sub
                End If
                pcexchangecode = grvwlddeliverybrokerage.GetRowCellValue(pirow, "CEXCHCODE")
                pcbooktype = grvwlddeliverybrokerage.GetRowCellValue(pirow, "CBOOKTYPE")
                If Searchbrok(pcexchangecode, pcbooktype, grvwlddeliverybrokerage, pirow, CDate(grvwlddeliverybrokerage.GetRowCellValue(pirow, "DVALIDUPTO")), CInt(grvwlddeliverybrokerage.GetRowCellValue(pirow, "NPROUCTCODE")), CStr(grvwlddeliverybrokerage.GetRowCellValue(pirow, "CDELIVERYBROKCODE")), "CDELIVERYBROKCODE") = True Then
                    grvwlddeliverybrokerage.SetRowCellValue(pirow, "DVALIDUPTO", "31/12/2999")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Opens frmDisplayDelbrok for the row's delivery code. Unlike the other two double-click
    ''' handlers, it leaves mbCalledFrombrokslabverify at whatever value it already had.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwlddeliverybrokerage.DoubleClick
        If grvwlddeliverybrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            If grvwlddeliverybrokerage.GetRowCellValue(grvwlddeliverybrokerage.FocusedRowHandle, grvwlddeliverybrokerage.Columns("CDELIVERYBROKCODE")) Is Nothing Then Exit Sub
            pcLDFirmcode = leFirm.EditValue
            mbCalledFromClient = True
            Dim objfrmddelbrok As frmDisplayDelbrok
            Dim pcdeliverybroker As String
            pcdeliverybroker = grvwlddeliverybrokerage.GetRowCellValue(grvwlddeliverybrokerage.FocusedRowHandle, grvwlddeliverybrokerage.Columns("CDELIVERYBROKCODE")).ToString
            ' Any exception from creating or showing the dialog is discarded without a message,
            ' and Dispose is then not reached.
            Try
                objfrmddelbrok = New frmDisplayDelbrok(pcdeliverybroker)
                objfrmddelbrok.ShowDialog(Me)
                objfrmddelbrok.Dispose()
                objfrmddelbrok = Nothing
            Catch ex As Exception

            End Try

        End If
    End Sub

#End Region

End Class
