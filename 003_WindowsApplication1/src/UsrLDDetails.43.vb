' Handles editing in two brokerage grids of this user control and opens a sub-ledger dialog from
' one of them. When the turnover grid's focus leaves the client code column, the user may copy
' that code down to every later row that has an ISIN. When it leaves the report date column, the
' date is checked through ParentRef.Searchbrok, and a placeholder row may be appended. The extra
' brokerage grid checks its report date before the focused row can change. All handlers read
' shared state on ParentRef, and Option Compare Text makes every string comparison here
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents grvwextrabrokerage As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Runs on every column change but only acts on the column just left, read from
    ''' e.PrevFocusedColumn, and only for a row whose ISIN is not blank.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldturnoverbrokerage.FocusedColumnChanged
        Dim lnlastcolumnrow As Integer = 0
        Dim inproc As Integer = 0
        Dim lirowhand As Integer
        Dim lsfetchfirmname As String = String.Empty

        Try
            ' Nothing happens until a trade date is set on the parent, the grid is bound and a
            ' firm name is chosen in leldfirmname.
            If ParentRef.ldtrdate = "" Then Exit Sub
            If grvwldturnoverbrokerage.DataSource Is Nothing Then Exit Sub
            If Not Convert.ToString(leldfirmname.EditValue).Trim = "" Then

                lirowhand = grvwldturnoverbrokerage.FocusedRowHandle

                ' A negative handle (no data row focused) is not checked.
                If lirowhand < 0 Then
                    Exit Sub
                End If

                If Not grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Isin").ToString.Trim = "" Then
                    If e.PrevFocusedColumn.FieldName = "Clientcode" Then
                        If ParentRef.AllowFirmAutoPopulate = False Then Exit Sub
                        '''Fetch Firmname 
                        If RTrim(grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Clientcode").ToString) <> "" Then
                            lsfetchfirmname = grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Clientcode").ToString
                            ' Yes fills the later rows; No does nothing this time; Cancel sets
                            ' AllowFirmAutoPopulate to False, so the check above exits on every
                            ' later visit until the flag is set True again.
                            inproc = XtraMessageBox.Show("Would You Like to Auto Populate Firm Name Upto Last Row", "Firm Selection Message", MessageBoxButtons.YesNoCancel)
                            If inproc = DialogResult.Yes Then
                                ' Example: focused handle 2 and RowCount 6 give rows 3 to 5, and
                                ' each of them with a non-blank ISIN gets the code; earlier rows
                                ' are left as they are.
                                For lnlastcolumnrow = lirowhand + 1 To grvwldturnoverbrokerage.RowCount - 1
                                    If Not grvwldturnoverbrokerage.GetRowCellValue(lnlastcolumnrow, "Isin").ToString.Trim = "" Then
                                        grvwldturnoverbrokerage.SetRowCellValue(lnlastcolumnrow, "Clientcode", lsfetchfirmname)
                                    End If
                                Next
                            ElseIf inproc = DialogResult.Cancel Then
                                ParentRef.AllowFirmAutoPopulate = False
                            End If
                        Else
                            ' A blank client code only warns, and no rows are changed.
                            Dim iresult As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Firm Name Can not be blank. Please Select Firm Name", "Firm Selection Message")
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "Reportdate" Then
                        ' A blank date stops here, before any search, so Searchbrok never gets a
                        ' DBNull date.
                        If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Reportdate")) = True Then
                            Dim iresult As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Date can not be Blank", "Load Current Client's Exchange Information.")
                            Exit Sub
                        End If

                        Dim lsisin As String = CStr(grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Isin"))
                        Dim lsexchangecode As String = CStr(grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Exchangecode"))

                        ' When the search with the row's own date returns True, that date is
                        ' overwritten with 01/01/1999.
                        If ParentRef.Searchbrok(lsisin, lsexchangecode, grvwldturnoverbrokerage, lirowhand, grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Reportdate"), grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Rowid"), grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Clientcode"), "Clientcode") Then
                            grvwldturnoverbrokerage.SetRowCellValue(lirowhand, "Reportdate", "01/01/1999")
                            Exit Sub
                        End If

                        ' A second search uses the fixed 01/01/1999 date; when it returns True,
                        ' nothing else is done.
                        If ParentRef.Searchbrok(lsisin, lsexchangecode, grvwldturnoverbrokerage, lirowhand, "01/01/1999", grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Rowid"), grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Clientcode"), "Clientcode") Then Exit Sub

                        ' The placeholder row is added only when both searches returned False and
                        ' the date is before 1 January 1999.
                        If CDate(grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Reportdate")) < New Date(1999, 1, 1) Then
                            lsfetchfirmname = grvwldturnoverbrokerage.GetRowCellValue(lirowhand, "Clientcode").ToString
                            ' AddNewRow moves focus to the new row, so the original handle is kept
                            ' here and focus is restored below.
                            Dim lifocusedrow As Integer = grvwldturnoverbrokerage.FocusedRowHandle
                            grvwldturnoverbrokerage.AddNewRow()
                            grvwldturnoverbrokerage.UpdateCurrentRow()
                            ' The added row is taken to be the last record of the data source.
                            lnlastcolumnrow = grvwldturnoverbrokerage.GetRowHandle(grvwldturnoverbrokerage.DataController.ListSourceRowCount - 1)
                            With grvwldturnoverbrokerage
                                .FocusedRowHandle = lifocusedrow
                                ' lirowhand still points at the source row, so each copied value
                                ' comes from it. Client code and date are set explicitly, and the
                                ' entity name marks the row.
                                .SetRowCellValue(lnlastcolumnrow, "Isin", .GetRowCellValue(lirowhand, "Isin"))
                                .SetRowCellValue(lnlastcolumnrow, "Exchangecode", .GetRowCellValue(lirowhand, "Exchangecode"))
                                .SetRowCellValue(lnlastcolumnrow, "Clientcode", lsfetchfirmname)
                                .SetRowCellValue(lnlastcolumnrow, "Reportdate", "01/01/1999")
                                .SetRowCellValue(lnlastcolumnrow, "Flatpernl", .GetRowCellValue(lirowhand, "Flatpernl"))
                                .SetRowCellValue(lnlastcolumnrow, "Flatpersh", .GetRowCellValue(lirowhand, "Flatpersh"))
                                .SetRowCellValue(lnlastcolumnrow, "Rowid", .GetRowCellValue(lirowhand, "Rowid"))
                                .SetRowCellValue(lnlastcolumnrow, "Companycode", .GetRowCellValue(lirowhand, "Companycode"))
                                .SetRowCellValue(lnlastcolumnrow, "Entityname", "Cannot Search this ISIN")
                            End With
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Errors are passed to Searchlog and not rethrown, so the grid carries on and the rest
            ' of the handler is skipped.
            Searchlog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Setting e.Allow to False keeps focus on the current row until it has a report date.
    ''' </summary>
    Private Sub grvwextrabrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwextrabrokerage.BeforeLeaveRow
        Dim llrowindex As Integer = grvwextrabrokerage.FocusedRowHandle
        If llrowindex < 0 Then
            Exit Sub
        End If
        Try
            ' The date is checked only when the focused column is Reportdate at the moment the row
            ' is being left.
            If grvwextrabrokerage.FocusedColumn.FieldName = "Reportdate" Then
                If IsDBNull(grvwextrabrokerage.GetRowCellValue(llrowindex, "Reportdate")) = True Then
                    Dim iresult As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Date can not be Blank", "Load Current Client's Exchange Information.")
                    e.Allow = False
                    Exit Sub
                End If
                ' This grid stores the party in "Party", so that name is passed both for the value
                ' and as the field name.
                If ParentRef.Searchbrok(grvwextrabrokerage.GetRowCellValue(llrowindex, "Isin"), grvwextrabrokerage.GetRowCellValue(llrowindex, "Exchangecode"), grvwextrabrokerage, llrowindex, grvwextrabrokerage.GetRowCellValue(llrowindex, "Reportdate"), grvwextrabrokerage.GetRowCellValue(llrowindex, "Rowid"), grvwextrabrokerage.GetRowCellValue(llrowindex, "Party"), "Party") = True Then
                    grvwextrabrokerage.SetRowCellValue(llrowindex, "Reportdate", "01/01/1999")
                End If
            End If
        Catch ex As Exception
            Searchlog(ex, Nothing)
        End Try
    End Sub

#Region "Extra Charges Broker SubLadger"

    Private Sub grvwextrabrokerage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grvwextrabrokerage.DoubleClick
        ' An empty role turns off the dialog completely.
        If ParentRef.mcRole = "" Then Exit Sub

        If grvwextrabrokerage.FocusedColumn.FieldName = "Exchangecode" Then
            ' These shared flags and the sub-ledger condition are set before the dialog is
            ' created, so they hold for as long as it is open.
            ValidateSubLedger = True
            Invalidclientcode = False
            SubLedgerCondition = ParentRef.mcBrokerSubLedger
            ' The focused row's Party value is passed to the dialog's constructor.
            Dim lsclientcode As String = grvwextrabrokerage.GetRowCellValue(grvwextrabrokerage.FocusedRowHandle, grvwextrabrokerage.Columns("Party")).ToString
            Dim frmsub As New frmLanbeDexExtracharge(lsclientcode)
            Dim iresult As System.Windows.Forms.DialogResult = frmsub.ShowDialog(Me)
            ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here
            ' after it returns.
            frmsub.Dispose()
            frmsub = Nothing
        End If

    End Sub

#End Region

End Class
