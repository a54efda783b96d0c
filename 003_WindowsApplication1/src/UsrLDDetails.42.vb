' Validates and propagates edits in two brokerage grid views of this client-detail control, driven
' by grid events. When focus leaves the finance-activity or revision-date column of the delivery
' grid, a finance code can be copied to later rows. A revision date is checked through
' objFrmClientMaster.Searchbrok, which may lead to the date being set to 01/01/2099 or to a
' companion row being added with that date. The turnover grid applies the same Searchbrok check
' before a row is left, and a double-click on its product-type column opens frmDisplayTurnover.
' Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Declared WithEvents so the BeforeLeaveRow and DoubleClick handlers below can attach through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents grvwldturnoverbrokerage As DevExpress.XtraGrid.Views.Grid.GridView

    ''' <summary>
    ''' Runs after focus moves between columns; e.PrevFocusedColumn identifies the column just left,
    ''' so validation applies to the value the user finished editing.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwlddeliverybrokerage.FocusedColumnChanged
        Dim i As Integer = 0
        Dim val As Integer = 0
        Dim varValues As Integer = 0
        Dim pcode As String = String.Empty

        Try
            ' Nothing is checked until a client type is set on the master form and the grid has a
            ' data source.
            If objFrmClientMaster.ClientType = "" Then
                Exit Sub
            End If

            If grvwlddeliverybrokerage.DataSource Is Nothing Then
                Exit Sub
            End If
            With grvwlddeliverybrokerage
                ' Requires a firm name in leldfirmname; with none selected, the column change is
                ' ignored.
                If Convert.ToString(leldfirmname.EditValue).Trim <> "" Then
                    i = .FocusedRowHandle
                    ' A negative handle (no data row focused) is not checked.
                    If i < 0 Then
                        Exit Sub
                    End If
                    'Check on Productcode left cell then only go to Validate Financial Activity
                    If .GetRowCellValue(i, "product_code").ToString.Trim <> "" Then
                        If e.PrevFocusedColumn.FieldName = "finance_activity_code" Then
                            If objFrmClientMaster.EditFromGrid = True Then
                                If Not RTrim(.GetRowCellValue(i, "finance_activity_code").ToString) = "" Then
                                    pcode = .GetRowCellValue(i, "finance_activity_code").ToString
                                    ' The DialogResult is stored as an Integer and compared with
                                    ' vbYes and vbCancel; No leaves the other rows and
                                    ' EditFromGrid unchanged.
                                    varValues = DevExpress.XtraEditors.XtraMessageBox.Show("Change All Rows?", "CHANGE?????", MessageBoxButtons.YesNoCancel)
                                    If varValues = vbYes Then
                                        ' Only rows below the focused one are overwritten; for
                                        ' example, focus on row 2 of 5 updates rows 3 and 4, and
                                        ' on the last row the loop does nothing. Rows with a blank
                                        ' product code are skipped.
                                        For val = i + 1 To .RowCount - 1
                                            If .GetRowCellValue(val, "product_code").ToString.Trim <> "" Then
                                                .SetRowCellValue(val, "finance_activity_code", pcode)
                                            End If
                                        Next val
                                    ElseIf varValues = vbCancel Then
                                        ' Cancel clears EditFromGrid, so later finance-code edits
                                        ' skip this block until something sets it back to True.
                                        objFrmClientMaster.EditFromGrid = False
                                    End If
                                Else
                                    DevExpress.XtraEditors.XtraMessageBox.Show("Finance Activity is a must Value.", "Message")
                                End If
                            End If

                        ElseIf e.PrevFocusedColumn.FieldName = "last_rev_date" Then


                            ' A blank date shows a message and stops; the row keeps the null.
                            If IsDBNull(.GetRowCellValue(i, "last_rev_date")) = True Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("Revision Date Cannot be blank", "Message")
                                Exit Sub
                            End If
                            Dim productCode As String = .GetRowCellValue(i, "product_code")
                            Dim productTypeCode As String = .GetRowCellValue(i, "product_type_code")
                            ' When Searchbrok returns True for the entered date, that date is
                            ' replaced with 01/01/2099.
                            If objFrmClientMaster.Searchbrok(productCode, productTypeCode, grvwlddeliverybrokerage, i, .GetRowCellValue(i, "last_rev_date"), grvwlddeliverybrokerage.GetRowCellValue(i, "SEQUENCE_NO"), grvwlddeliverybrokerage.GetRowCellValue(i, "finance_activity_code"), "finance_activity_code") Then
                                .SetRowCellValue(i, "last_rev_date", "01/01/2099")
                            Else
                                ' Otherwise Searchbrok is asked again with 01/01/2099; a second
                                ' row is added for the same product only if that also returns
                                ' False and the entered date is earlier.
                                If Not objFrmClientMaster.Searchbrok(productCode, productTypeCode, grvwlddeliverybrokerage, i, "01/01/2099", grvwlddeliverybrokerage.GetRowCellValue(i, "SEQUENCE_NO"), grvwlddeliverybrokerage.GetRowCellValue(i, "finance_activity_code"), "finance_activity_code") Then
                                    If CDate(.GetRowCellValue(i, "last_rev_date")) < CDate("01/01/2099") Then
                                        ' The original focus is saved because AddNewRow moves
                                        ' focus to the new row.
                                        Dim selectIndex As Integer = .FocusedRowHandle
                                        pcode = .GetRowCellValue(i, "finance_activity_code").ToString
                                        .AddNewRow()
                                        Dim status As Boolean = .UpdateCurrentRow()
                                        ' The added row is the focused row once AddNewRow and
                                        ' UpdateCurrentRow have run.
                                        Dim rowcount As Integer = .FocusedRowHandle
                                        ' Focus returns to the edited row before the copies are
                                        ' written; those writes address the new row by handle, so
                                        ' they do not depend on focus.
                                        .FocusedRowHandle = selectIndex
                                        ' The new row copies product, product type, finance code,
                                        ' user, change date and sequence number from row i, and
                                        ' takes 01/01/2099 as revision date and "0" as DUPLICATE.
                                        .SetRowCellValue(rowcount, "product_code", .GetRowCellValue(i, "product_code"))
                                        .SetRowCellValue(rowcount, "product_type_code", .GetRowCellValue(i, "product_type_code"))
                                        .SetRowCellValue(rowcount, "finance_activity_code", pcode)
                                        .SetRowCellValue(rowcount, "last_rev_date", "01/01/2099")
                                        .SetRowCellValue(rowcount, "user_id", .GetRowCellValue(i, "user_id"))
                                        .SetRowCellValue(rowcount, "change_date", .GetRowCellValue(i, "change_date"))
                                        .SetRowCellValue(rowcount, "SEQUENCE_NO", .GetRowCellValue(i, "SEQUENCE_NO"))
                                        .SetRowCellValue(rowcount, "DUPLICATE", "0")
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            CCMExceptionHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwldturnoverbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldturnoverbrokerage.BeforeLeaveRow
        ' Negative handles, such as when no data row is focused, skip the check.
        Dim i As Integer = grvwldturnoverbrokerage.FocusedRowHandle
        If i < 0 Then
            Exit Sub
        End If
        Try
            ' The check runs only when the focused column is last_rev_date at the moment the row
            ' is left; unlike the delivery grid, no extra row is added here.
            If grvwldturnoverbrokerage.FocusedColumn.FieldName = "last_rev_date" Then
                If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(i, "last_rev_date")) = True Then
                    ' The message is shown and e.Allow is set to False, so the row can't be left.
                    Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Revision Date Cannot be blank", "Message")
                    e.Allow = False
                    Exit Sub
                Else
                    ' A True result from Searchbrok replaces the entered date with 01/01/2099, and
                    ' the row may then be left.
                    If objFrmClientMaster.Searchbrok(grvwldturnoverbrokerage.GetRowCellValue(i, "product_code"), grvwldturnoverbrokerage.GetRowCellValue(i, "product_type_code"), grvwldturnoverbrokerage, i, grvwldturnoverbrokerage.GetRowCellValue(i, "last_rev_date"), grvwldturnoverbrokerage.GetRowCellValue(i, "SEQUENCE_NO"), grvwldturnoverbrokerage.GetRowCellValue(i, "finance_activity_code"), "finance_activity_code") Then
                        grvwldturnoverbrokerage.SetRowCellValue(i, "last_rev_date", "01/01/2099")
                    End If
                End If
            End If
        Catch ex As Exception
            CCMExceptionHandler(ex, Nothing)
        End Try

    End Sub

    Private Sub grvwldturnoverbrokerage_DoubleClick(sender As Object, e As System.EventArgs) Handles grvwldturnoverbrokerage.DoubleClick
        ' Nothing happens when the master form's mcRole is empty.
        If objFrmClientMaster.mcRole = "" Then
            Exit Sub
        End If
        If grvwldturnoverbrokerage.FocusedColumn.FieldName = "product_type_code" Then
            ' These shared values are set before the dialog opens: a product-type selection flag
            ' set to True, a product-select flag set to False, and the selected firm code.
            frmproctypeselect = True
            frmproductselectCall = False
            grCodeval = leldfirmname.EditValue
            Dim str As String
            Dim frmDisp As frmDisplayTurnover
            ' The focused row's finance activity code is passed to the dialog's constructor.
            str = grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns("finance_activity_code")).ToString
            frmDisp = New frmDisplayTurnover(str)
            ' ShowDialog blocks until the dialog closes; its result is not used, and the form is
            ' disposed right after.
            Dim dr As DialogResult = frmDisp.ShowDialog
            frmDisp.Dispose()
        End If
    End Sub

End Class
