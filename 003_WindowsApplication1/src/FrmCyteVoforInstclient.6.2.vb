' Three grid event handlers maintain client brokerage rows by validating validity dates, extending
' date ranges and copying values from cell to cell. When a delivery row's DVALIDUPTO cell is left,
' Searchbrok is consulted; if it rejects neither the entered date nor 31/12/2999 and the entered
' date is earlier, an open-ended row is appended, once per listed client if the user agrees.
' Leaving a delivery BROKCODE cell can copy that code to the rows below it. The turnover grid gets
' a lighter date check, and double-clicking its book type cell opens the turnover dialog. Option
' Compare Text makes this file's string comparisons case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common
Imports CCMService.Authentication
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports WindowsApplication1.frmDisplayBenpod


Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub grvwlddeliverybrokerage_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwlddeliverybrokerage.FocusedColumnChanged

        Dim nRowHandle As Integer
        Dim i As Integer
        Dim iAnswer As Integer
        Dim m As Integer
        Dim CBOOKTYPE As String
        Dim CEXCHCODE As String
        Dim CLDOWNCODE As String
        Dim nRowhan As Integer
        Dim narrHolder() As Object
        Dim CLDOWNCODEUpdate As String
        Dim DVALIDUPTOUpdate As String
        Dim val As String = ""

        Try

            ' Both the mcuact text and the mbDelbrok flag gate every run; once the Cancel branch
            ' below clears mbDelbrok, this handler does nothing until other code sets it again.
            If mcuact = "" Then
                Exit Sub
            End If
            If Not mbDelbrok Then
                Exit Sub
            End If

            If grvwlddeliverybrokerage.DataSource Is Nothing Then Exit Sub
            ' On the first focus there is no previous column, so there is no cell that was just
            ' left to act on.
            If e.PrevFocusedColumn Is Nothing Then Exit Sub

            With grvwlddeliverybrokerage


                If CStr(ccboFirmnumber.Text) <> "" Then
                    nRowHandle = .FocusedRowHandle
                    ' A negative handle is clamped to 0, so the first data row is read instead.
                    If nRowHandle < 0 Then
                        nRowHandle = 0
                    End If
                    ' Rows with a blank exchange code are ignored for both the date logic and the
                    ' brokerage logic.
                    If .GetRowCellValue(nRowHandle, "CEXCHCODE").ToString.Trim <> "" Then
                        If (e.PrevFocusedColumn.FieldName = "DVALIDUPTO") Then
                            If IsDBNull(.GetRowCellValue(nRowHandle, "DVALIDUPTO")) Then
                                XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -" & Me.Text)
                                Exit Sub
                            End If
                            CEXCHCODE = .GetRowCellValue(nRowHandle, "CEXCHCODE")
                            CBOOKTYPE = .GetRowCellValue(nRowHandle, "CBOOKTYPE")
                            ' Searchbrok is called first with the entered date; when it returns
                            ' True, the date is overwritten with the 31/12/2999 sentinel and no
                            ' row is added.
                            If Searchbrok(CEXCHCODE, CBOOKTYPE, grvwlddeliverybrokerage, nRowHandle, .GetRowCellValue(nRowHandle, "DVALIDUPTO"), .GetRowCellValue(nRowHandle, "NPROUCTCODE"), .GetRowCellValue(nRowHandle, "CLDOWNCODE")) Then
                                .SetRowCellValue(nRowHandle, "DVALIDUPTO", "31/12/2999")
                                Exit Sub
                            Else
                                ' A second call with the sentinel date itself; True here also
                                ' stops before any row is appended.
                                If Searchbrok(CEXCHCODE, CBOOKTYPE, grvwlddeliverybrokerage, nRowHandle, CStr("31/12/2999"), .GetRowCellValue(nRowHandle, "NPROUCTCODE"), .GetRowCellValue(nRowHandle, "CLDOWNCODE")) Then
                                    Exit Sub
                                Else
                                    ' This compares formatted text, not dates, so the comparison
                                    ' runs character by character under text comparison:
                                    ' "15/06/2024" sorts before "31/12/2999" because "1" is less
                                    ' than "3".
                                    If Format(.GetRowCellValue(nRowHandle, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then
                                        val = .GetRowCellValue(nRowHandle, "BROKCODE").ToString
                                        CLDOWNCODEUpdate = .GetRowCellValue(nRowHandle, "CLDOWNCODE").ToString
                                        narrHolder = Split(ccboclient.Text, ",")
                                        ' The form is shown only when the client box holds at
                                        ' least two comma-separated entries, e.g. "A, B" gives two
                                        ' entries and opens the prompt.
                                        If narrHolder.Length - 1 >= 1 Then
                                            If XtraMessageBox.Show("Do you want to update for all Clients", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                                ' The value is read once before the loop, so each
                                                ' client uses the source row's date even after new
                                                ' rows have been added.
                                                DVALIDUPTOUpdate = .GetRowCellValue(nRowHandle, "DVALIDUPTO")
                                                For i = 0 To narrHolder.Length - 1
                                                    CLDOWNCODE = Trim(narrHolder(i))
                                                    ' Searchbrok gets the extra "Updatedate" argument
                                                    ' only for clients other than the source row's own
                                                    ' client.
                                                    If CLDOWNCODE.ToString.Trim <> CLDOWNCODEUpdate.ToString.Trim Then
                                                        Searchbrok(CEXCHCODE, CBOOKTYPE, grvwlddeliverybrokerage, nRowHandle, DVALIDUPTOUpdate, .GetRowCellValue(nRowHandle, "NPROUCTCODE"), CLDOWNCODE.ToString.Trim, "Updatedate")
                                                    End If
                                                    ' A new row is appended for every listed client,
                                                    ' including the one matching the source row. The
                                                    ' values are copied from nRowHandle, which stays
                                                    ' fixed on the source row during the whole loop.
                                                    .AddNewRow()
                                                    .UpdateCurrentRow()
                                                    ' This assumes the committed new row lands at the
                                                    ' last row handle. Only this branch moves focus onto
                                                    ' the new row.
                                                    nRowhan = .RowCount - 1
                                                    .FocusedRowHandle = nRowhan
                                                    .SetRowCellValue(nRowhan, "CLDOWNCODE", CLDOWNCODE)
                                                    .SetRowCellValue(nRowhan, "CEXCHCODE", .GetRowCellValue(nRowHandle, "CEXCHCODE"))
                                                    .SetRowCellValue(nRowhan, "CBOOKTYPE", .GetRowCellValue(nRowHandle, "CBOOKTYPE"))
                                                    .SetRowCellValue(nRowhan, "BROKCODE", CStr(val))
                                                    .SetRowCellValue(nRowhan, "DVALIDUPTO", CStr("31/12/2999"))
                                                    .SetRowCellValue(nRowhan, "CPRODUCTDESCRIPTION", .GetRowCellValue(nRowHandle, "CPRODUCTDESCRIPTION"))
                                                    .SetRowCellValue(nRowhan, "CGROUPCODE", .GetRowCellValue(nRowHandle, "CGROUPCODE"))
                                                    .SetRowCellValue(nRowhan, "NPROUCTCODE", .GetRowCellValue(nRowHandle, "NPROUCTCODE"))
                                                Next

                                            Else
                                                ' The user declined: a single open-ended row is
                                                ' added for the source row's client, with the same
                                                ' field copy as in the loop.
                                                .AddNewRow()
                                                .UpdateCurrentRow()
                                                nRowhan = .RowCount - 1
                                                .SetRowCellValue(nRowhan, "CLDOWNCODE", .GetRowCellValue(nRowHandle, "CLDOWNCODE"))
                                                .SetRowCellValue(nRowhan, "CEXCHCODE", .GetRowCellValue(nRowHandle, "CEXCHCODE"))
                                                .SetRowCellValue(nRowhan, "CBOOKTYPE", .GetRowCellValue(nRowHandle, "CBOOKTYPE"))
                                                .SetRowCellValue(nRowhan, "BROKCODE", CStr(val))
                                                .SetRowCellValue(nRowhan, "DVALIDUPTO", CStr("31/12/2999"))
                                                .SetRowCellValue(nRowhan, "CPRODUCTDESCRIPTION", .GetRowCellValue(nRowHandle, "CPRODUCTDESCRIPTION"))
                                                .SetRowCellValue(nRowhan, "CGROUPCODE", .GetRowCellValue(nRowHandle, "CGROUPCODE"))
                                                .SetRowCellValue(nRowhan, "NPROUCTCODE", .GetRowCellValue(nRowHandle, "NPROUCTCODE"))
                                            End If
                                        Else
                                            ' With zero or one client listed, no question is asked
                                            ' and one open-ended copy of the source row is
                                            ' appended.
                                            .AddNewRow()
                                            .UpdateCurrentRow()
                                            nRowhan = .RowCount - 1
                                            .SetRowCellValue(nRowhan, "CLDOWNCODE", .GetRowCellValue(nRowHandle, "CLDOWNCODE"))
                                            .SetRowCellValue(nRowhan, "CEXCHCODE", .GetRowCellValue(nRowHandle, "CEXCHCODE"))
                                            .SetRowCellValue(nRowhan, "CBOOKTYPE", .GetRowCellValue(nRowHandle, "CBOOKTYPE"))
                                            .SetRowCellValue(nRowhan, "BROKCODE", CStr(val))
                                            .SetRowCellValue(nRowhan, "DVALIDUPTO", CStr("31/12/2999"))
                                            .SetRowCellValue(nRowhan, "CPRODUCTDESCRIPTION", .GetRowCellValue(nRowHandle, "CPRODUCTDESCRIPTION"))
                                            .SetRowCellValue(nRowhan, "CGROUPCODE", .GetRowCellValue(nRowHandle, "CGROUPCODE"))
                                            .SetRowCellValue(nRowhan, "NPROUCTCODE", .GetRowCellValue(nRowHandle, "NPROUCTCODE"))
                                        End If
                                    End If
                                End If
                            End If
                        Else
                            ' Leaving the brokerage code cell is handled only when the row has an
                            ' exchange code, which the outer check already guarantees.
                            If (e.PrevFocusedColumn.FieldName = "BROKCODE") Then
                                If Not RTrim(.GetRowCellValue(nRowHandle, "BROKCODE").ToString) = "" Then
                                    val = .GetRowCellValue(nRowHandle, "BROKCODE").ToString
                                    iAnswer = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNoCancel)
                                    If iAnswer = Windows.Forms.DialogResult.Yes Then
                                        ' Only rows below the current one that have a non-blank
                                        ' exchange code get the code. Rows above are left
                                        ' unchanged. For example, with the focus on row 2 of 5,
                                        ' only rows 3 and 4 are updated.
                                        For m = nRowHandle + 1 To .RowCount - 1
                                            If Not .GetRowCellValue(m, "CEXCHCODE").ToString.Trim = "" Then
                                                .SetRowCellValue(m, "BROKCODE", CStr(val))
                                            End If
                                        Next
                                    ElseIf iAnswer = Windows.Forms.DialogResult.Cancel Then
                                        ' Cancel turns off this handler's processing entirely,
                                        ' through the mbDelbrok check at the top.
                                        mbDelbrok = False
                                    End If
                                Else
                                    XtraMessageBox.Show("Delivery Brokerage can not be left blank", "ZENSATRO -" & Me.Text)
                                End If
                            End If
                        End If
                    End If
                End If
            End With

        Catch ex As Exception
            ' Any exception, including one from calling ToString on an empty cell value, is passed
            ' to CatchOperations instead of escaping the event.
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' This checks the turnover grid's validity date only while the focused column is DVALIDUPTO.
    ''' An empty date sets e.Allow False, so the row is not left.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_BeforeLeaveRow(sender As Object, e As RowAllowEventArgs) Handles grvwldturnoverbrokerage.BeforeLeaveRow
        Dim nRowHandle = grvwldturnoverbrokerage.FocusedRowHandle
        Dim CBOOKTYPE As String
        Dim CEXCHCODE As String

        ' Without a focused data row there is nothing to validate, so the row may be left.
        If nRowHandle < 0 Then Exit Sub
        With grvwldturnoverbrokerage
            Try

                If CType(grvwldturnoverbrokerage.FocusedColumn, DevExpress.XtraGrid.Columns.GridColumn).FieldName = "DVALIDUPTO" Then
                    If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(nRowHandle, "DVALIDUPTO")) Then
                        XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO - " & Me.Text)
                        e.Allow = False
                        Exit Sub
                    End If
                    CEXCHCODE = grvwldturnoverbrokerage.GetRowCellValue(nRowHandle, "CEXCHCODE")
                    CBOOKTYPE = grvwldturnoverbrokerage.GetRowCellValue(nRowHandle, "CBOOKTYPE")

                    ' This uses the same Searchbrok test as the delivery grid. On True, the date
                    ' is reset to the sentinel but the row may still be left, and unlike the
                    ' delivery grid no new row is appended.
                    If Searchbrok(CEXCHCODE, CBOOKTYPE, grvwldturnoverbrokerage, nRowHandle, grvwldturnoverbrokerage.GetRowCellValue(nRowHandle, "DVALIDUPTO"), .GetRowCellValue(nRowHandle, "NPROUCTCODE"), .GetRowCellValue(nRowHandle, "CLDOWNCODE")) Then
                        grvwldturnoverbrokerage.SetRowCellValue(nRowHandle, "DVALIDUPTO", "31/12/2999")
                        Exit Sub
                    End If
                End If

            Catch ex As Exception
                ' Errors are passed to CatchOperations. e.Allow is not changed, so the row change
                ' goes ahead.
                CatchOperations(ex, Me)
            End Try
        End With
    End Sub

    Private Sub grvwldturnoverbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldturnoverbrokerage.DoubleClick
        ' Both the mcuact and mcRole strings must be non-empty before the dialog can be opened.
        If mcuact = "" Then
            Exit Sub
        End If
        If mcRole = "" Then
            Exit Sub
        End If
        ' A DBNull cell is not Nothing, so it passes this test and becomes an empty pcTurnBrok
        ' through ToString.
        If CType(grvwldturnoverbrokerage.FocusedColumn, DevExpress.XtraGrid.Columns.GridColumn).FieldName = "CBOOKTYPE" AndAlso grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns("BROKCODE")) IsNot Nothing Then
            ' The flag and the firm code are set before ShowDialog, so they are already set when
            ' the dialog is shown.
            mbCalledFromClient = True
            pcLDFirmcode = CStr(ccboFirmnumber.Text)
            frmDisplayTurnover.pcTurnBrok = grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns("BROKCODE")).ToString
            ' ShowDialog blocks until the dialog is closed.
            frmDisplayTurnover.ShowDialog()
        End If
    End Sub
End Class
