' Validates and fills the two brokerage grids as the user moves between cells and rows. Leaving an
' initdate cell in either grid passes the row's account, salesman, date, sequence and a code
' column to Searchbrok, and a True result resets the date to 01/01/2020. On the turnover grid, a
' date before that day with no match at either date adds a copy of the row dated 01/01/2020.
' Leaving a trcode cell can copy its value down to later rows, and double-clicking a salcode cell
' opens a modal lookup keyed on the row's trcode or broknflag. Option Compare Text makes every
' string test here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base.ColumnView
Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Varaibles"
    ''' <summary>
    ''' An empty value makes FocusedColumnChanged return at once, so no validation or copying runs.
    ''' </summary>
    Dim oTranMode As String
    ''' <summary>
    ''' Copied into oBracodePrnt before the extra-charge lookup opens.
    ''' </summary>
    Dim oBracode As String
    ''' <summary>
    ''' Gates the copy-to-all prompt; choosing Cancel sets it False, which suppresses the prompt for
    ''' later trcode edits until it is set True again.
    ''' </summary>
    Dim allyesno As Boolean
    ''' <summary>
    ''' An empty value turns off both double-click lookups.
    ''' </summary>
    Dim oTranCode As String
#End Region

    ''' <summary>
    ''' Runs the same Searchbrok check as leaving the initdate column, but only when initdate is the
    ''' focused column as the row is left; e.Allow is never changed, so the row change goes ahead
    ''' even after the null-date message.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldturnoverbrokerage.BeforeLeaveRow
        Dim x = grvwldturnoverbrokerage.FocusedRowHandle
        ' Negative handles, such as the new-item row or group rows, are skipped.
        If x < 0 Then Exit Sub

        Try
            If grvwldturnoverbrokerage.FocusedColumn.FieldName = "initdate" Then
                If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(x, "initdate")) Then
                    Dim Result = XtraMessageBox.Show("Entry Date is Null." & vbNewLine & "Cannot continue transaction", "Takeover")
                    Exit Sub
                End If
                ' The last two arguments are the trcode value and the name of its column; the
                ' extra grid passes broknflag instead.
                If Searchbrok(grvwldturnoverbrokerage.GetRowCellValue(x, "acctcode"), grvwldturnoverbrokerage.GetRowCellValue(x, "salcode"), grvwldturnoverbrokerage, x, grvwldturnoverbrokerage.GetRowCellValue(x, "initdate"), grvwldturnoverbrokerage.GetRowCellValue(x, "broknseq"), grvwldturnoverbrokerage.GetRowCellValue(x, "trcode"), "trcode") Then
                    grvwldturnoverbrokerage.SetRowCellValue(x, "initdate", "01/01/2020")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            ' Errors are passed to PrintException and go no further, so the handler does not throw
            ' back into the grid.
            PrintException(ex, Nothing)
        End Try

    End Sub

    Private Sub grvwldturnoverbrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwldturnoverbrokerage.DoubleClick
        If oTranCode = "" Then Exit Sub
        If grvwldturnoverbrokerage.FocusedColumn.FieldName = "salcode" Then
            ' These shared values are set before ShowDialog and are not reset when the dialog
            ' closes.
            frmclmastinst_isopened = True
            openIndividual = False
            oBracodePrnt = CStr(leldfirmname.EditValue)
            ' The lookup is keyed on the focused row's trcode, not on the salcode cell that was
            ' clicked.
            Dim slcode As String = grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns("trcode")).ToString()
            Dim frmlookup As New frmDisplayTurnover(slcode)
            frmlookup.ShowDialog()
            ' ShowDialog does not dispose the form when it closes, so it is disposed here.
            frmlookup.Dispose()
        End If
    End Sub

    Private Sub grvwldturnoverbrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldturnoverbrokerage.FocusedColumnChanged
        Dim curRowhndlprt As Integer = 0, crtRow As Integer = 0, cret As Integer = 0
        Dim passval As String = ""
        Try
            ' No transaction mode, no bound data or a blank firm each leave the handler before any
            ' cell is read.
            If oTranMode = "" Then Exit Sub

            If IsNothing(grvwldturnoverbrokerage.DataSource) Then Exit Sub

            If leldfirmname.EditValue.ToString.Trim <> "" Then
                curRowhndlprt = grvwldturnoverbrokerage.FocusedRowHandle
                ' An invalid handle leaves the handler; a new-item row is read through its own handle.
                If Not grvwldturnoverbrokerage.IsValidRowHandle(curRowhndlprt) Then Exit Sub

                ' Rows without an account code are ignored, whichever column was left.
                If grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "acctcode").ToString.Trim = "" Then
                    Exit Sub
                ElseIf e.PrevFocusedColumn.FieldName = "trcode" Then
                    If allyesno = False Then Exit Sub
                    If RTrim(grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "trcode").ToString) <> "" Then
                        passval = grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "trcode").ToString
                        ' Yes copies the value down, No leaves the other rows unchanged this time,
                        ' and Cancel also turns off future prompts through allyesno.
                        cret = XtraMessageBox.Show("Copy cell value to all?", clmsg_title, MessageBoxButtons.YesNoCancel)
                        If cret = vbYes Then
                            ' Copies only to rows after the focused one: with handle 2 and
                            ' RowCount 6, rows 3 to 5 get the value, each only if its acctcode is
                            ' non-blank.
                            Dim crow As Integer = curRowhndlprt + 1, rw As Integer = grvwldturnoverbrokerage.RowCount - 1
                            For crtRow = crow To rw
                                If grvwldturnoverbrokerage.GetRowCellValue(crtRow, "acctcode").ToString.Trim <> "" Then
                                    grvwldturnoverbrokerage.SetRowCellValue(crtRow, "trcode", passval)
                                End If
                            Next
                        ElseIf cret = vbCancel Then
                            allyesno = False
                        End If
                    Else
                        ' A blank trcode only shows this message and leaves the cell as it is.
                        XtraMessageBox.Show("Transactions must have a salesman code", "Error")
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "initdate" Then
                    If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "initdate")) Then
                        XtraMessageBox.Show("Entry Date is Null." & vbNewLine & "Cannot continue transaction", "Takeover")
                        Exit Sub
                    End If
                    Dim sAcctcode As String = CStr(grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "acctcode"))
                    Dim sSalcode As String = CStr(grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "salcode"))
                    ' The first search uses the row's own date, and a match resets that date to
                    ' 01/01/2020.
                    If Searchbrok(sAcctcode, sSalcode, grvwldturnoverbrokerage, curRowhndlprt, grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "initdate"), grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "broknseq"), grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "trcode"), "trcode") Then
                        grvwldturnoverbrokerage.SetRowCellValue(curRowhndlprt, "initdate", "01/01/2020")
                        Exit Sub
                    ElseIf Searchbrok(sAcctcode, sSalcode, grvwldturnoverbrokerage, curRowhndlprt, CDate("01/01/2020"), grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "broknseq"), grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "trcode"), "trcode") Then
                        ' A True result for the 01/01/2020 date ends the handler, so no new row is
                        ' added.
                        Exit Sub
                    Else

                        ' Only dates earlier than 01/01/2020 add a row: 15/06/2019 with no match
                        ' at either date adds one, while a 2021 date adds nothing. The literal
                        ' reads the same under a day-first or month-first culture.
                        If CDate(grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "initdate")) < CDate("01/01/2020") Then

                            passval = grvwldturnoverbrokerage.GetRowCellValue(curRowhndlprt, "trcode").ToString

                            ' Focus is captured before AddNewRow, which moves focus to the
                            ' new-item row.
                            Dim currentrow As Integer = grvwldturnoverbrokerage.FocusedRowHandle

                            grvwldturnoverbrokerage.AddNewRow()
                            ' UpdateCurrentRow commits the new row, and the next line takes
                            ' RowCount - 1 as its handle.
                            grvwldturnoverbrokerage.UpdateCurrentRow()
                            Dim TRRCNT As Integer = grvwldturnoverbrokerage.RowCount - 1

                            With grvwldturnoverbrokerage
                                ' Focus returns to the source row before the values are copied;
                                ' curRowhndlprt still addresses that row.
                                .FocusedRowHandle = currentrow
                                .SetRowCellValue(TRRCNT, "acctcode", .GetRowCellValue(curRowhndlprt, "acctcode"))
                                .SetRowCellValue(TRRCNT, "salcode", .GetRowCellValue(curRowhndlprt, "salcode"))
                                .SetRowCellValue(TRRCNT, "trcode", passval)
                                ' The copy keeps the account, salesman, trcode, seqno, scaleto,
                                ' broknseq and status, starts at 01/01/2020 and has blank remarks.
                                .SetRowCellValue(TRRCNT, "initdate", "01/01/2020")
                                .SetRowCellValue(TRRCNT, "seqno", .GetRowCellValue(curRowhndlprt, "seqno"))
                                .SetRowCellValue(TRRCNT, "scaleto", .GetRowCellValue(curRowhndlprt, "scaleto"))
                                .SetRowCellValue(TRRCNT, "broknseq", .GetRowCellValue(curRowhndlprt, "broknseq"))
                                .SetRowCellValue(TRRCNT, "status", .GetRowCellValue(curRowhndlprt, "status"))
                                .SetRowCellValue(TRRCNT, "remarks", "")
                            End With

                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            PrintException(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Mirrors the turnover grid check but passes broknflag and its column name to Searchbrok in
    ''' place of trcode.
    ''' </summary>
    Private Sub grvwextrabrokerage_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwextrabrokerage.BeforeLeaveRow
        Dim x = grvwextrabrokerage.FocusedRowHandle
        If x < 0 Then Exit Sub

        Try
            If grvwextrabrokerage.FocusedColumn.FieldName = "initdate" Then
                If IsDBNull(grvwextrabrokerage.GetRowCellValue(x, "initdate")) Then
                    Dim Result = XtraMessageBox.Show("Entry Date is Null." & vbNewLine & "Cannot continue transaction", "Takeover")
                    Exit Sub
                End If
                If Searchbrok(grvwextrabrokerage.GetRowCellValue(x, "acctcode"), grvwextrabrokerage.GetRowCellValue(x, "salcode"), grvwextrabrokerage, x, grvwextrabrokerage.GetRowCellValue(x, "initdate"), grvwextrabrokerage.GetRowCellValue(x, "broknseq"), grvwextrabrokerage.GetRowCellValue(x, "broknflag"), "broknflag") Then
                    grvwextrabrokerage.SetRowCellValue(x, "initdate", "01/01/2020")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            PrintException(ex, Nothing)
        End Try

    End Sub

    Private Sub grvwextrabrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwextrabrokerage.DoubleClick
        If oTranCode = "" Then Exit Sub
        If grvwextrabrokerage.FocusedColumn.FieldName = "salcode" Then
            frmclmastinst_isopened = True
            openIndividual = False
            ' Unlike the turnover lookup, oBracodePrnt comes from the oBracode field, not from the
            ' firm editor.
            oBracodePrnt = oBracode
            Dim slcode As String = grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("broknflag")).ToString()
            Dim frmlookup As New frmLanbeDexExtracharge(slcode)
            ' The dialog is shown with this form as its owner, then disposed and released.
            frmlookup.ShowDialog(Me)
            frmlookup.Dispose()
            frmlookup = Nothing
        End If
    End Sub


End Class
