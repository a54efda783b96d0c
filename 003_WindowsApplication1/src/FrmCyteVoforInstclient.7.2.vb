' Handles editing events on two DevExpress grids of this form, one for turnover brokerage and one
' for extra brokerage. When a row's DVALIDUPTO (valid-up-to) date cell is left, the code rejects a
' blank date and calls Searchbrok. Depending on its answer, it either resets the date to
' 31/12/2999 or, on the turnover grid, appends a new row valid to 31/12/2999 that copies the
' focused row's keys, optionally once per client listed in ccboclient. The form fields mcuact,
' mbTurnbrok and mcRole gate the handlers, and a Cancel answer clears mbTurnbrok. Option Compare
' Text makes every string comparison here case-insensitive and textual.
Option Compare Text

Imports DevExpress.XtraGrid

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs after focus has moved, so e.PrevFocusedColumn is the cell just edited and decides which
    ''' branch runs.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldturnoverbrokerage.FocusedColumnChanged
        Dim nfocusedrow As Integer = 0
        Dim lcexch As String
        Dim lctype As String
        Dim ncloop As Integer = 0
        Dim lcBrok As String = ""
        Dim nMark As Integer
        Dim lcdval As String 'to save ValidUpto date
        Dim larrval() As String
        Dim lccode As String


        Try


            If mcuact = "" Then Exit Sub
            ' While mbTurnbrok is False this handler does nothing; the Cancel answer in the
            ' BROKCODE branch below sets it False.
            If mbTurnbrok = False Then Exit Sub
            If grvwldturnoverbrokerage.DataSource Is Nothing Then Exit Sub
            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            With grvwldturnoverbrokerage
                If ccboFirmnumber.Text <> "" Then
                    nfocusedrow = .FocusedRowHandle
                    ' A negative handle, such as when no data row is focused, is treated as the
                    ' first row, so that row's values are read and changed.
                    If nfocusedrow < 0 Then nfocusedrow = 0
                    ' Rows without an exchange code are skipped entirely, in both the date branch
                    ' and the brokerage branch.
                    If .GetRowCellValue(nfocusedrow, "CEXCHCODE").ToString.Trim <> "" Then
                        If e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then         ' dval
                            If IsDBNull(.GetRowCellValue(nfocusedrow, "DVALIDUPTO")) = True Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -" & Text)
                                Exit Sub
                            End If
                            lcexch = .GetRowCellValue(nfocusedrow, "CEXCHCODE")
                            lctype = .GetRowCellValue(nfocusedrow, "CBOOKTYPE")
                            ' If Searchbrok returns True for the entered date, the date is
                            ' overwritten with 31/12/2999 and no row is added.
                            If Searchbrok(lcexch, lctype, grvwldturnoverbrokerage, nfocusedrow, .GetRowCellValue(nfocusedrow, "DVALIDUPTO"), .GetRowCellValue(nfocusedrow, "NPROUCTCODE"), .GetRowCellValue(nfocusedrow, "CLDOWNCODE"), "") = True Then
                                .SetRowCellValue(nfocusedrow, "DVALIDUPTO", "31/12/2999")
                                Exit Sub
                            Else
                                ' A second Searchbrok check is made with the open-ended date; if
                                ' it returns True, nothing further happens for this edit.
                                If Searchbrok(lcexch, lctype, grvwldturnoverbrokerage, nfocusedrow, "31/12/2999", .GetRowCellValue(nfocusedrow, "NPROUCTCODE"), .GetRowCellValue(nfocusedrow, "CLDOWNCODE"), "") = True Then Exit Sub

                                ' This compares two dd/MM/yyyy strings as text, so the day digits
                                ' are compared first: 15/06/2025 gives "15..." < "31...", which
                                ' passes; text sorting at or after "31/12/2999" adds no row.
                                If Format(.GetRowCellValue(nfocusedrow, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then
                                    lcBrok = .GetRowCellValue(nfocusedrow, "BROKCODE").ToString
                                    lccode = .GetRowCellValue(nfocusedrow, "CLDOWNCODE").ToString

                                    ' ccboclient holds comma-separated client codes; for example,
                                    ' "A, B" splits into two entries and produces the all-clients
                                    ' prompt.
                                    larrval = Split(ccboclient.Text, ",")
                                    If (larrval.Length - 1) >= 1 Then
                                        If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to update for all Clients", "ZENSATRO -" & Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                                            ' The entered date is read once, before the loop adds
                                            ' rows, and is passed to every Searchbrok call.
                                            lcdval = .GetRowCellValue(nfocusedrow, "DVALIDUPTO")

                                            For i As Integer = 0 To larrval.Length - 1
                                                Dim lcval1 As String
                                                lcval1 = Trim(larrval(i))
                                                ' Searchbrok with "Updatedate" is called for each
                                                ' listed client except the focused row's own code,
                                                ' and its result is ignored.
                                                If lcval1.ToString.Trim <> lccode.ToString().Trim Then
                                                    Searchbrok(lcexch, lctype, grvwldturnoverbrokerage, nfocusedrow, lcdval, .GetRowCellValue(nfocusedrow, "NPROUCTCODE"), lcval1.ToString.Trim, "Updatedate")
                                                End If
                                                ' Every listed client, including the focused row's
                                                ' own code, gets a new row. The new row's handle is
                                                ' taken as RowCount - 1, and its values are copied
                                                ' from nfocusedrow, which still points at the edited
                                                ' row.
                                                .AddNewRow()
                                                .UpdateCurrentRow()
                                                Dim rowhandle As Int32 = .RowCount - 1
                                                .FocusedRowHandle = rowhandle
                                                .SetRowCellValue(rowhandle, "CLDOWNCODE", lcval1)
                                                .SetRowCellValue(rowhandle, "CEXCHCODE", .GetRowCellValue(nfocusedrow, "CEXCHCODE"))
                                                .SetRowCellValue(rowhandle, "CBOOKTYPE", .GetRowCellValue(nfocusedrow, "CBOOKTYPE"))
                                                .SetRowCellValue(rowhandle, "BROKCODE", lcBrok)
                                                .SetRowCellValue(rowhandle, "DVALIDUPTO", "31/12/2999")
                                                .SetRowCellValue(rowhandle, "CPRODUCTDESCRIPTION", .GetRowCellValue(nfocusedrow, "CPRODUCTDESCRIPTION"))
                                                .SetRowCellValue(rowhandle, "CGROUPCODE", .GetRowCellValue(nfocusedrow, "CGROUPCODE"))
                                                .SetRowCellValue(rowhandle, "NPROUCTCODE", .GetRowCellValue(nfocusedrow, "NPROUCTCODE"))

                                            Next

                                        Else

                                            ' Answering No adds a single open-ended row for the
                                            ' edited row's own client, with the same values
                                            ' copied.
                                            .AddNewRow()
                                            .UpdateCurrentRow()
                                            Dim rowhandle As Int32 = .RowCount - 1
                                            .FocusedRowHandle = rowhandle
                                            .SetRowCellValue(rowhandle, "CLDOWNCODE", .GetRowCellValue(nfocusedrow, "CLDOWNCODE"))
                                            .SetRowCellValue(rowhandle, "CEXCHCODE", .GetRowCellValue(nfocusedrow, "CEXCHCODE"))
                                            .SetRowCellValue(rowhandle, "CBOOKTYPE", .GetRowCellValue(nfocusedrow, "CBOOKTYPE"))
                                            .SetRowCellValue(rowhandle, "BROKCODE", lcBrok)
                                            .SetRowCellValue(rowhandle, "DVALIDUPTO", "31/12/2999")
                                            .SetRowCellValue(rowhandle, "CPRODUCTDESCRIPTION", .GetRowCellValue(nfocusedrow, "CPRODUCTDESCRIPTION"))
                                            .SetRowCellValue(rowhandle, "CGROUPCODE", .GetRowCellValue(nfocusedrow, "CGROUPCODE"))
                                            .SetRowCellValue(rowhandle, "NPROUCTCODE", .GetRowCellValue(nfocusedrow, "NPROUCTCODE"))
                                        End If
                                    Else
                                        ' With only one client listed, the single open-ended row
                                        ' is added without asking.
                                        .AddNewRow()
                                        .UpdateCurrentRow()
                                        Dim rowhandle As Int32 = .RowCount - 1
                                        .FocusedRowHandle = rowhandle
                                        .SetRowCellValue(rowhandle, "CLDOWNCODE", .GetRowCellValue(nfocusedrow, "CLDOWNCODE"))
                                        .SetRowCellValue(rowhandle, "CEXCHCODE", .GetRowCellValue(nfocusedrow, "CEXCHCODE"))
                                        .SetRowCellValue(rowhandle, "CBOOKTYPE", .GetRowCellValue(nfocusedrow, "CBOOKTYPE"))
                                        .SetRowCellValue(rowhandle, "BROKCODE", lcBrok)
                                        .SetRowCellValue(rowhandle, "DVALIDUPTO", "31/12/2999")
                                        .SetRowCellValue(rowhandle, "CPRODUCTDESCRIPTION", .GetRowCellValue(nfocusedrow, "CPRODUCTDESCRIPTION"))
                                        .SetRowCellValue(rowhandle, "CGROUPCODE", .GetRowCellValue(nfocusedrow, "CGROUPCODE"))
                                        .SetRowCellValue(rowhandle, "NPROUCTCODE", .GetRowCellValue(nfocusedrow, "NPROUCTCODE"))
                                    End If
                                End If
                            End If
                        Else
                            ' Leaving the brokerage code cell can copy that code down to the
                            ' following rows.
                            If e.PrevFocusedColumn.FieldName = "BROKCODE" Then
                                If RTrim(grvwldturnoverbrokerage.GetRowCellValue(nfocusedrow, "BROKCODE").ToString) <> "" Then
                                    lcBrok = grvwldturnoverbrokerage.GetRowCellValue(nfocusedrow, "BROKCODE").ToString

                                    nMark = DevExpress.XtraEditors.XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO -" & Text, MessageBoxButtons.YesNoCancel)

                                    ' MessageBox results come back as DialogResult values, where
                                    ' Yes is 6 and Cancel is 2; No (7) changes nothing.
                                    If nMark = 6 Then

                                        ' Only rows below the focused one are changed, and only
                                        ' those with an exchange code; with row 2 focused among 5
                                        ' rows, rows 3 and 4 are candidates.
                                        For ncloop = nfocusedrow + 1 To grvwldturnoverbrokerage.RowCount - 1

                                            If grvwldturnoverbrokerage.GetRowCellValue(ncloop, "CEXCHCODE").ToString.Trim <> "" Then

                                                grvwldturnoverbrokerage.SetRowCellValue(ncloop, "BROKCODE", lcBrok)

                                            End If

                                        Next ncloop

                                    ElseIf nMark = 2 Then

                                        ' Cancel turns off this whole handler, because of the
                                        ' mbTurnbrok guard at its top.
                                        mbTurnbrok = False
                                    End If
                                Else
                                    ' A blank code only produces a warning; the cell keeps its
                                    ' blank value.
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Turn Over Brokerage can not be left blank", "ZENSATRO -" & Text)

                                End If
                            End If
                        End If
                    End If

                End If

            End With
        Catch ex As Exception
            ' Any exception from the grid calls or Searchbrok is passed to CatchOperations
            ' together with this form.
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Validates the date when a row of the extra brokerage grid is left with DVALIDUPTO focused.
    ''' An empty date sets e.Allow False, so the row is not left.
    ''' </summary>
    Private Sub grvwextrabrokerage_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwextrabrokerage.BeforeLeaveRow
        ' The handle is read outside the Try block; a negative handle, meaning no data row is
        ' focused, skips validation.
        Dim nFocusRow As Integer = grvwextrabrokerage.FocusedRowHandle

        If nFocusRow < 0 Then Exit Sub

        Try


            ' The check only runs if DVALIDUPTO is the focused column at the moment of leaving, so
            ' leaving from any other cell skips it.
            If grvwextrabrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then         ' dval
                If IsDBNull(grvwextrabrokerage.GetRowCellValue(nFocusRow, "DVALIDUPTO")) = True Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO - " & Text)
                    e.Allow = False
                    Exit Sub
                End If
                Dim lcexch As String
                Dim lctype As String
                lcexch = grvwextrabrokerage.GetRowCellValue(nFocusRow, "CEXCHCODE")
                lctype = grvwextrabrokerage.GetRowCellValue(nFocusRow, "CBOOKTYPE")
                ' Unlike the turnover grid, a True result here only resets the date, and e.Allow
                ' stays unchanged, so the row can still be left.
                If Searchbrok(lcexch, lctype, grvwextrabrokerage, nFocusRow, grvwextrabrokerage.GetRowCellValue(nFocusRow, "DVALIDUPTO"), grvwextrabrokerage.GetRowCellValue(nFocusRow, "NPROUCTCODE"), grvwextrabrokerage.GetRowCellValue(nFocusRow, "CLDOWNCODE"), "") = True Then
                    grvwextrabrokerage.SetRowCellValue(nFocusRow, "DVALIDUPTO", "31/12/2999")
                    Exit Sub

                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    Private Sub grvwextrabrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwextrabrokerage.DoubleClick
        ''At Instit Level
        ''To Account Level
        If mcuact = "" Then Exit Sub
        ' Both the account value and the role value must be set before the extra-charge dialog can
        ' open.
        If mcRole = "" Then Exit Sub
        ' Double-clicks on rows with invalid handles are ignored.
        If Not grvwextrabrokerage.IsValidRowHandle(grvwextrabrokerage.FocusedRowHandle) Then Exit Sub
        If grvwextrabrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            ' The flag, firm number and the row's BROKCODE are assigned before ShowDialog, which
            ' blocks until the dialog closes.
            mbCalledFromClient = True
            pcLDFirmcode = ccboFirmnumber.Text
            frmLanbeDexExtracharge.pcExtraBrok = grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("BROKCODE")).ToString
            frmLanbeDexExtracharge.ShowDialog(Me)
        Else
            ' A double-click on any column other than CBOOKTYPE does nothing.
            Exit Sub
        End If

    End Sub

End Class
