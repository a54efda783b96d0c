' Validates and extends the jobbing brokerage grid on this client form, working on the grid's rows
' in place. Leaving a row or the DVALIDUPTO column needs a date there and passes the row to
' Searchbrok; if that returns True, the date is reset to 31/12/2999. If a row is closed at an
' earlier date, an open-ended copy of it is appended, for one client or for every client in
' ccboclient. Leaving BROKCODE can copy that code to the rows below. Double-clicking CBOOKTYPE
' opens frmDisplayDelbrok for the row's brokerage code. Option Compare Text makes every string
' comparison here case-insensitive, including the field-name checks.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs before focus leaves a row, and checks only when the focused column is DVALIDUPTO. A
    ''' negative handle, such as the new-item row, is ignored.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldjobbingbrokerage.BeforeLeaveRow
        Dim lnIndex As Integer = grvwldjobbingbrokerage.FocusedRowHandle
        If lnIndex < 0 Then
            Exit Sub
        End If
        Try
            With grvwldjobbingbrokerage
                If grvwldjobbingbrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then
                    If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(lnIndex, "DVALIDUPTO")) Then
                        XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -" & Me.Text)
                        ' Refusing the row change keeps the user on this row until a date is
                        ' entered.
                        e.Allow = False
                        Exit Sub
                    End If
                    Dim lcexchange As String = grvwldjobbingbrokerage.GetRowCellValue(lnIndex, "CEXCHCODE")
                    Dim lcbooktype As String = grvwldjobbingbrokerage.GetRowCellValue(lnIndex, "CBOOKTYPE")
                    ' The With shorthand and the full view name refer to the same grid, so all
                    ' arguments come from the focused row. The empty last argument differs from
                    ' the "Updatedate" call used for other clients.
                    Dim lbresult As Boolean = Searchbrok(lcexchange, lcbooktype, grvwldjobbingbrokerage, lnIndex, grvwldjobbingbrokerage.GetRowCellValue(lnIndex, "DVALIDUPTO"), .GetRowCellValue(lnIndex, "NPROUCTCODE"), .GetRowCellValue(lnIndex, "CLDOWNCODE"), "")
                    If lbresult = True Then
                        ' The date is written as dd/MM/yyyy text, leaving the conversion to a date
                        ' to the bound column.
                        grvwldjobbingbrokerage.SetRowCellValue(lnIndex, "DVALIDUPTO", "31/12/2999")
                    End If
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub grvwldjobbingbrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwldjobbingbrokerage.DoubleClick
        Dim lccode As String
        ' Nothing happens unless both mcuact and mcRole hold a value.
        If mcuact = "" Then
            Exit Sub
        ElseIf mcRole = "" Then
            Exit Sub
        End If
        If Not grvwldjobbingbrokerage.IsValidRowHandle(grvwldjobbingbrokerage.FocusedRowHandle) Then Exit Sub
        If grvwldjobbingbrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            ' The shared flags and firm code are set before the dialog is built, so they hold
            ' their values while it is shown.
            mbCalledFromClient = True
            mbCalledFrombrokslabverify = False
            pcLDFirmcode = ccboFirmnumber.Text
            ' The dialog is given the BROKCODE of the focused row, while the trigger is a
            ' double-click on the CBOOKTYPE cell.
            lccode = grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("BROKCODE")).ToString
            Dim frm As New frmDisplayDelbrok(lccode)
            frm.ShowDialog(Me)
            frm.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Acts on the column just left (e.PrevFocusedColumn), not the one gaining focus. It is
    ''' disabled while mbjobbbrok is False.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldjobbingbrokerage.FocusedColumnChanged
        Dim lcctcl As Integer = 0
        Dim lcRowhandle As Integer = 0
        Dim lcRowhandle1 As Integer = 0
        Dim lccode As String = "", lcbooktype As String, lcexchange As String
        Try
            If mcuact = "" Then
                Exit Sub
            ElseIf mbjobbbrok = False Then
                Exit Sub
            End If
            If grvwldjobbingbrokerage.DataSource Is Nothing = True Then
                Exit Sub
            End If
            ' On the first focus there is no previous column, so there is nothing to check.
            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            With grvwldjobbingbrokerage
                If ccboFirmnumber.Text <> "" Then
                    lcRowhandle = .FocusedRowHandle
                    ' A negative handle is clamped to 0, so the new-item row is treated as the
                    ' first data row.
                    If lcRowhandle < 0 Then
                        lcRowhandle = 0
                    End If

                    ' Rows with a blank exchange code are skipped by both the date and the
                    ' BROKCODE branches.
                    If .GetRowCellValue(lcRowhandle, "CEXCHCODE").ToString.Trim <> "" Then
                        If e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then
                            If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(lcRowhandle, "DVALIDUPTO")) Then
                                XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -" & Me.Text)
                                ' Focus is moved back to DVALIDUPTO so the date can be filled in.
                                .FocusedColumn = e.PrevFocusedColumn
                                Exit Sub
                            Else

                                lcexchange = .GetRowCellValue(lcRowhandle, "CEXCHCODE")
                                lcbooktype = .GetRowCellValue(lcRowhandle, "CBOOKTYPE")
                                Dim lnprodcode As Integer = .GetRowCellValue(lcRowhandle, "NPROUCTCODE")
                                ' First check uses the row's own date. A True result turns the row
                                ' open-ended, and no new rows are added.
                                Dim lbresult As Boolean = Searchbrok(lcexchange, lcbooktype, grvwldjobbingbrokerage, lcRowhandle, .GetRowCellValue(lcRowhandle, "DVALIDUPTO"), lnprodcode, .GetRowCellValue(lcRowhandle, "CLDOWNCODE"), "")
                                If lbresult = True Then
                                    .SetRowCellValue(lcRowhandle, "DVALIDUPTO", "31/12/2999")
                                    Exit Sub
                                End If
                                ' Second check runs as if the row were already open-ended. A True
                                ' result stops the method without adding any rows.
                                lbresult = Searchbrok(lcexchange, lcbooktype, grvwldjobbingbrokerage, lcRowhandle, "31/12/2999", .GetRowCellValue(lcRowhandle, "NPROUCTCODE"), .GetRowCellValue(lcRowhandle, "CLDOWNCODE"), "")
                                If lbresult = True Then
                                    Exit Sub
                                End If
                                ' Both sides are compared as dd/MM/yyyy text, so the comparison is
                                ' by characters from the day digits onward.
                                If Format(.GetRowCellValue(lcRowhandle, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then
                                    lccode = .GetRowCellValue(lcRowhandle, "BROKCODE").ToString
                                    Dim lccodefro As String = .GetRowCellValue(lcRowhandle, "CLDOWNCODE").ToString

                                    Dim lcarr() As Object, lcdate As String, lctrim As String
                                    ' The client combo text is split on commas. For "A01, B02",
                                    ' lcarr has 2 entries, Length - 1 = 1, and the update-all
                                    ' prompt is shown. A single client gives 0, and only one row
                                    ' is added.
                                    lcarr = Split(ccboclient.Text, ",")

                                    If lcarr.Length - 1 >= 1 Then
                                        If XtraMessageBox.Show("Do you want to update for all Clients", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                            lcdate = .GetRowCellValue(lcRowhandle, "DVALIDUPTO")

                                            ' Example: clients "A01,B02" and a row whose
                                            ' CLDOWNCODE is A01. Searchbrok with "Updatedate" runs
                                            ' for B02 only. Two new open-ended rows are then
                                            ' appended, one for A01 and one for B02.
                                            For lcCtr As Integer = 0 To lcarr.Length - 1
                                                ' Entries are trimmed so that spaces after commas do
                                                ' not break the match against the row's client code.
                                                lctrim = Trim(lcarr(lcCtr))
                                                If lctrim.ToString.Trim <> lccodefro.ToString.Trim Then
                                                    Call Searchbrok(lcexchange, lcbooktype, grvwldjobbingbrokerage, lcRowhandle, lcdate, .GetRowCellValue(lcRowhandle, "NPROUCTCODE"), lctrim.ToString.Trim, "Updatedate")
                                                End If

                                                ' AddNewRow then UpdateCurrentRow commits an empty
                                                ' row, which is taken to be the last one (RowCount -
                                                ' 1). Focus moves to it, but lcRowhandle still
                                                ' points at the source row that the values are
                                                ' copied from.
                                                .AddNewRow()
                                                .UpdateCurrentRow()
                                                lcctcl = .RowCount - 1
                                                .FocusedRowHandle = lcctcl
                                                .SetRowCellValue(lcctcl, "CLDOWNCODE", lctrim)
                                                .SetRowCellValue(lcctcl, "CEXCHCODE", .GetRowCellValue(lcRowhandle, "CEXCHCODE"))
                                                .SetRowCellValue(lcctcl, "CBOOKTYPE", .GetRowCellValue(lcRowhandle, "CBOOKTYPE"))
                                                .SetRowCellValue(lcctcl, "BROKCODE", lccode)
                                                .SetRowCellValue(lcctcl, "DVALIDUPTO", "31/12/2999")
                                                .SetRowCellValue(lcctcl, "CPRODUCTDESCRIPTION", .GetRowCellValue(lcRowhandle, "CPRODUCTDESCRIPTION"))
                                                .SetRowCellValue(lcctcl, "CGROUPCODE", .GetRowCellValue(lcRowhandle, "CGROUPCODE"))
                                                .SetRowCellValue(lcctcl, "NPROUCTCODE", .GetRowCellValue(lcRowhandle, "NPROUCTCODE"))
                                                ' The view is refreshed after each client's row
                                                ' before the next one is added.
                                                grvwldjobbingbrokerage.RefreshData()
                                            Next
                                        Else
                                            ' Answering No copies the row once, for its own client
                                            ' only.
                                            .AddNewRow()
                                            .UpdateCurrentRow()
                                            lcctcl = .RowCount - 1
                                            .FocusedRowHandle = lcctcl
                                            .SetRowCellValue(lcctcl, "CLDOWNCODE", .GetRowCellValue(lcRowhandle, "CLDOWNCODE"))
                                            .SetRowCellValue(lcctcl, "CEXCHCODE", .GetRowCellValue(lcRowhandle, "CEXCHCODE"))
                                            .SetRowCellValue(lcctcl, "CBOOKTYPE", .GetRowCellValue(lcRowhandle, "CBOOKTYPE"))
                                            .SetRowCellValue(lcctcl, "BROKCODE", lccode)
                                            .SetRowCellValue(lcctcl, "DVALIDUPTO", "31/12/2999")
                                            .SetRowCellValue(lcctcl, "CPRODUCTDESCRIPTION", .GetRowCellValue(lcRowhandle, "CPRODUCTDESCRIPTION"))
                                            .SetRowCellValue(lcctcl, "CGROUPCODE", .GetRowCellValue(lcRowhandle, "CGROUPCODE"))
                                            .SetRowCellValue(lcctcl, "NPROUCTCODE", .GetRowCellValue(lcRowhandle, "NPROUCTCODE"))
                                        End If
                                    Else
                                        ' With a single client, one open-ended copy is made, just
                                        ' as after a No answer.
                                        .AddNewRow()
                                        .UpdateCurrentRow()
                                        lcctcl = .RowCount - 1
                                        .FocusedRowHandle = lcctcl
                                        .SetRowCellValue(lcctcl, "CLDOWNCODE", .GetRowCellValue(lcRowhandle, "CLDOWNCODE"))
                                        .SetRowCellValue(lcctcl, "CEXCHCODE", .GetRowCellValue(lcRowhandle, "CEXCHCODE"))
                                        .SetRowCellValue(lcctcl, "CBOOKTYPE", .GetRowCellValue(lcRowhandle, "CBOOKTYPE"))
                                        .SetRowCellValue(lcctcl, "BROKCODE", lccode)
                                        .SetRowCellValue(lcctcl, "DVALIDUPTO", "31/12/2999")
                                        .SetRowCellValue(lcctcl, "CPRODUCTDESCRIPTION", .GetRowCellValue(lcRowhandle, "CPRODUCTDESCRIPTION"))
                                        .SetRowCellValue(lcctcl, "CGROUPCODE", .GetRowCellValue(lcRowhandle, "CGROUPCODE"))
                                        .SetRowCellValue(lcctcl, "NPROUCTCODE", .GetRowCellValue(lcRowhandle, "NPROUCTCODE"))
                                    End If
                                End If
                            End If
                        Else
                            'Mark to All
                            If e.PrevFocusedColumn.FieldName = "BROKCODE" Then
                                ' Leaving BROKCODE with a non-blank code offers to apply it to
                                ' other rows.
                                If RTrim(grvwldjobbingbrokerage.GetRowCellValue(lcRowhandle, "BROKCODE").ToString) <> "" Then
                                    lccode = grvwldjobbingbrokerage.GetRowCellValue(lcRowhandle, "BROKCODE").ToString

                                    ' lcctcl is reused to hold the dialog result.
                                    lcctcl = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
                                    If lcctcl = DialogResult.Yes Then
                                        ' Only the current row and the rows below it are updated,
                                        ' and rows with a blank exchange code are skipped.
                                        For lcRowhandle1 = lcRowhandle To grvwldjobbingbrokerage.RowCount - 1
                                            If grvwldjobbingbrokerage.GetRowCellValue(lcRowhandle1, "CEXCHCODE").ToString.Trim <> "" Then
                                                grvwldjobbingbrokerage.SetRowCellValue(lcRowhandle1, "BROKCODE", lccode.ToString)
                                            End If
                                        Next
                                    ElseIf lcctcl = DialogResult.Cancel Then
                                        ' Cancel clears mbjobbbrok, so later column changes leave
                                        ' the handler at its first check and do nothing more until
                                        ' the flag is set again.
                                        mbjobbbrok = False
                                    End If
                                Else
                                    ' A blank code only shows a warning; focus is not moved back.
                                    XtraMessageBox.Show("Jobbing Brokerage can not be left blank", "ZENSATRO - " & Me.Text)
                                End If
                            End If
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            ' Errors from either branch go to CatchOperations with this form.
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
