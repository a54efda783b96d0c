' Checks and spreads brokerage-scheme edits in two grids, and opens an extra-charge dialog from
' the second grid. When the user leaves a row or column, the effective date TRANS_DT must be
' filled in. The row's broker code, firm code, date, INT_NO and either its scheme or its trade
' code then go to CheckBrokSchemeditailsInvestorWise, and a True result replaces the date with
' 01/Apr/2016. In the jobbing grid, leaving OLD_SCHEME can copy the scheme to later rows, and
' leaving a date earlier than 01/Apr/2016 adds a second row that starts on that date. Under Option
' Compare Text, the string comparisons here, such as field names and blank checks, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Copied into TransStyle when a FIRM_CD cell of the extra brokerage grid is double-clicked,
    ''' just before the extra-charge dialog opens.
    ''' </summary>
    Dim strTransScheme As String
    ''' <summary>
    ''' Controls the apply-to-all prompt in FocusedColumnChanged: the prompt appears only while this
    ''' is True, and answering Cancel sets it False, so later exits from OLD_SCHEME stop asking.
    ''' </summary>
    Dim Cancel As Boolean

    ''' <summary>
    ''' Runs before focus leaves a jobbing-grid row, but acts only when the date column has focus,
    ''' so the row cannot be left with an empty date.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldjobbingbrokerage.BeforeLeaveRow
        Dim intpassrowhandle = grvwldjobbingbrokerage.FocusedRowHandle
        ' Group rows and the new-item row have negative handles, so only data rows are checked.
        If intpassrowhandle < 0 Then Exit Sub
        Try
            If grvwldjobbingbrokerage.FocusedColumn.FieldName = "TRANS_DT" Then
                If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(intpassrowhandle, "TRANS_DT")) Then
                    Dim res As System.Windows.Forms.DialogResult
                    res = XtraMessageBox.Show("Please Enter the Effective Date", "Information")
                    ' With Allow set to False the grid keeps focus on this row until a date is
                    ' entered.
                    e.Allow = False
                    Exit Sub
                End If
                Dim CompanyStyle As String
                Dim USER_ID As String
                CompanyStyle = grvwldjobbingbrokerage.GetRowCellValue(intpassrowhandle, "SUB_BROKER_CD")
                USER_ID = grvwldjobbingbrokerage.GetRowCellValue(intpassrowhandle, "FIRM_CD")
                ' The broker code and firm code come from the row itself, and the scheme column
                ' named OLD_SCHEME is passed with its value.
                If CheckBrokSchemeditailsInvestorWise(CompanyStyle, USER_ID, grvwldjobbingbrokerage, intpassrowhandle, grvwldjobbingbrokerage.GetRowCellValue(intpassrowhandle, "TRANS_DT"), grvwldjobbingbrokerage.GetRowCellValue(intpassrowhandle, "INT_NO"), grvwldjobbingbrokerage.GetRowCellValue(intpassrowhandle, "OLD_SCHEME"), "OLD_SCHEME") Then grvwldjobbingbrokerage.SetRowCellValue(intpassrowhandle, "TRANS_DT", "01/Apr/2016")
            End If
        Catch ex As Exception
            ' Errors are only logged, and e.Allow keeps its default, so the row can still be left.
            SaveExceptionXml(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Acts on the column that focus has just left, either OLD_SCHEME or TRANS_DT, for the focused
    ''' data row.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldjobbingbrokerage.FocusedColumnChanged

        Dim irowhandle As Integer = 0
        Dim introwhnadle As Integer = 0
        Dim res As Integer = 0
        Dim strOldBrok As String = ""

        Try
            If grvwldjobbingbrokerage.DataSource Is Nothing Then Exit Sub
            If leFirm.EditValue.ToString.Trim = "" Then Exit Sub
            irowhandle = grvwldjobbingbrokerage.FocusedRowHandle
            If irowhandle < 0 Then Exit Sub
            ' Rows with a blank broker code are skipped entirely.
            If grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "SUB_BROKER_CD").ToString.Trim <> "" Then
                If e.PrevFocusedColumn.FieldName = "OLD_SCHEME" Then
                    If Cancel = True Then
                        If RTrim(grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "OLD_SCHEME").ToString) <> "" Then
                            strOldBrok = grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "OLD_SCHEME").ToString
                            res = XtraMessageBox.Show("Apply Scheme to Remaning Row?", "Apply to All", MessageBoxButtons.YesNoCancel)
                            ' A result of 6 is DialogResult.Yes: the scheme goes to the focused
                            ' row and every later handle with a broker code. For example, with 5
                            ' rows and focus on handle 2, handles 2, 3 and 4 are set. Answering No
                            ' changes nothing.
                            If res = 6 Then
                                For introwhnadle = irowhandle To grvwldjobbingbrokerage.RowCount - 1
                                    If grvwldjobbingbrokerage.GetRowCellValue(introwhnadle, "SUB_BROKER_CD").ToString.Trim <> "" Then grvwldjobbingbrokerage.SetRowCellValue(introwhnadle, "OLD_SCHEME", strOldBrok.ToString)
                                Next
                            ElseIf res = 2 Then
                                ' A result of 2 is DialogResult.Cancel, which turns the prompt off
                                ' for the following column changes.
                                Cancel = False
                            End If
                        Else
                            Dim res1 As System.Windows.Forms.DialogResult
                            ' A blank scheme only raises a warning; focus still moves on.
                            res1 = XtraMessageBox.Show("Please Enter the Scheme CODE", "Information")
                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "TRANS_DT" Then
                    If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "TRANS_DT")) Then
                        Dim res1 As System.Windows.Forms.DialogResult
                        res1 = XtraMessageBox.Show("Please Enter the Effective Date", "Information")
                        ' Focus returns to the date column so the empty date must be filled in
                        ' before going on.
                        grvwldjobbingbrokerage.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                    Dim CompanyStyle As String
                    Dim USER_ID As String
                    CompanyStyle = grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "SUB_BROKER_CD")
                    USER_ID = grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "FIRM_CD")
                    ' This is the same check as BeforeLeaveRow; a True result resets the date to
                    ' 01/Apr/2016.
                    If CheckBrokSchemeditailsInvestorWise(CompanyStyle, USER_ID, grvwldjobbingbrokerage, irowhandle, grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "TRANS_DT"), grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "INT_NO"), grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "OLD_SCHEME"), "OLD_SCHEME") Then
                        grvwldjobbingbrokerage.SetRowCellValue(irowhandle, "TRANS_DT", "01/Apr/2016")
                    Else
                        ' The row is checked again as if it started on 01/Apr/2016; a True result
                        ' here means no extra row is added.
                        If CheckBrokSchemeditailsInvestorWise(CompanyStyle, USER_ID, grvwldjobbingbrokerage, irowhandle, "01/Apr/2016", grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "INT_NO"), grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "OLD_SCHEME"), "OLD_SCHEME") Then Exit Sub
                        ' An earlier date splits the row. For example, a row dated 15/Mar/2016
                        ' keeps its date, and a new row copies its broker, firm, scheme, ranges
                        ' and INT_NO with TRANS_DT 01/Apr/2016.
                        If CDate(grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "TRANS_DT")) < CDate("01/Apr/2016") Then
                            strOldBrok = grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "OLD_SCHEME").ToString
                            Dim intFocusRow As Integer = grvwldjobbingbrokerage.FocusedRowHandle
                            ' UpdateCurrentRow commits the blank new row so that it has a handle
                            ' its cells can be written to.
                            grvwldjobbingbrokerage.AddNewRow()
                            grvwldjobbingbrokerage.UpdateCurrentRow()
                            ' The committed row keeps the focus, so it is addressed by the focused
                            ' handle, and its cells are filled from the source row.
                            Dim intNewRow As Integer = grvwldjobbingbrokerage.FocusedRowHandle
                            ' The source row takes the focus back; the new row's handle was saved
                            ' just before this, and the copied values are read through irowhandle.
                            grvwldjobbingbrokerage.FocusedRowHandle = intFocusRow
                            grvwldjobbingbrokerage.SetRowCellValue(intNewRow, "SUB_BROKER_CD", grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "SUB_BROKER_CD"))
                            grvwldjobbingbrokerage.SetRowCellValue(intNewRow, "FIRM_CD", grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "FIRM_CD"))
                            grvwldjobbingbrokerage.SetRowCellValue(intNewRow, "OLD_SCHEME", strOldBrok)
                            grvwldjobbingbrokerage.SetRowCellValue(intNewRow, "TRANS_DT", "01/Apr/2016")
                            grvwldjobbingbrokerage.SetRowCellValue(intNewRow, "FROM_RANGE", grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "FROM_RANGE"))
                            grvwldjobbingbrokerage.SetRowCellValue(intNewRow, "TO_RANGE", grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "TO_RANGE"))
                            grvwldjobbingbrokerage.SetRowCellValue(intNewRow, "INT_NO", grvwldjobbingbrokerage.GetRowCellValue(irowhandle, "INT_NO"))
                            ' The added row always gets segment J, whatever segment the source row
                            ' has.
                            grvwldjobbingbrokerage.SetRowCellValue(intNewRow, "SEGMENT_ID", "J")
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            SaveExceptionXml(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the jobbing-grid check, but passes the trade code under TRADE_CD, and it never
    ''' adds rows.
    ''' </summary>
    Private Sub grvwextrabrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwextrabrokerage.BeforeLeaveRow
        Dim intpassrowhandle = grvwextrabrokerage.FocusedRowHandle
        If intpassrowhandle < 0 Then Exit Sub
        Try
            If grvwextrabrokerage.FocusedColumn.FieldName = "TRANS_DT" Then
                If IsDBNull(grvwextrabrokerage.GetRowCellValue(intpassrowhandle, "TRANS_DT")) Then
                    Dim res As System.Windows.Forms.DialogResult
                    res = XtraMessageBox.Show("Please Enter the Effective Date", "Information")
                    e.Allow = False
                    Exit Sub
                End If
                Dim CompanyStyle As String
                Dim USER_ID As String
                CompanyStyle = grvwextrabrokerage.GetRowCellValue(intpassrowhandle, "SUB_BROKER_CD")
                USER_ID = grvwextrabrokerage.GetRowCellValue(intpassrowhandle, "FIRM_CD")
                If CheckBrokSchemeditailsInvestorWise(CompanyStyle, USER_ID, grvwextrabrokerage, intpassrowhandle, grvwextrabrokerage.GetRowCellValue(intpassrowhandle, "TRANS_DT"), grvwextrabrokerage.GetRowCellValue(intpassrowhandle, "INT_NO"), grvwextrabrokerage.GetRowCellValue(intpassrowhandle, "TRADE_CD"), "TRADE_CD") Then
                    grvwextrabrokerage.SetRowCellValue(intpassrowhandle, "TRANS_DT", "01/Apr/2016")
                End If
            End If
        Catch ex As Exception
            SaveExceptionXml(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Only a double-click on the FIRM_CD column opens the dialog; the shared flags CashOTCClick,
    ''' IsTransScheme and TransStyle are set before the dialog is built.
    ''' </summary>
    Private Sub gwExtraBrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwextrabrokerage.DoubleClick
        If grvwextrabrokerage.FocusedColumn.FieldName = "FIRM_CD" Then
            CashOTCClick = True
            IsTransScheme = False
            TransStyle = strTransScheme
            ' The focused row's TRADE_CD is passed to the dialog's constructor as text.
            Dim transferData As String = grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("TRADE_CD")).ToString()
            Dim frm As frmLanbeDexExtracharge = New frmLanbeDexExtracharge(transferData)
            ' ShowDialog blocks until the modal dialog closes, and the dialog is then disposed.
            Dim result As System.Windows.Forms.DialogResult = frm.ShowDialog(Me)
            frm.Dispose()
            frm = Nothing
        End If
    End Sub

End Class
