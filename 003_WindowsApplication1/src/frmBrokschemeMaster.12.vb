' Handles editing events on the form's delivery and turnover brokerage grids. On the delivery
' grid, leaving the DeliveryScheme column can copy the scheme to the rows below. Leaving its
' EffectiveDate column runs ChkBrokSchemedate, which either resets the date to 01/JAN/1900 or may
' add a companion row with that date. The turnover grid runs the same date check when a row is
' left, and a double click on its Firm column opens frmDisplayTurnover. The lprvnewThere field
' decides whether the copy prompt appears. Option Compare Text makes every string comparison here,
' including FieldName tests, case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' While False, leaving the DeliveryScheme column shows no copy prompt. Choosing Cancel in that
    ''' prompt sets it False.
    ''' </summary>
    Private lprvnewThere As Boolean

    ''' <summary>
    ''' Runs when focus leaves a column. e.PrevFocusedColumn tells which column was just edited, so
    ''' that column's checks run on the focused row.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwlddeliverybrokerage.FocusedColumnChanged
        Dim lclrowhandle As Integer = 0
        Dim lclcheckrowhandle As Integer = 0
        Dim lclimpso As Integer = 0
        Dim lclscheme As String = ""

        Try
            If grvwlddeliverybrokerage.DataSource Is Nothing Then
                Exit Sub
            End If
            With grvwlddeliverybrokerage
                ' Nothing is checked until a firm is chosen in leFirm.
                If leFirm.EditValue.ToString.Trim <> "" Then
                    lclrowhandle = .FocusedRowHandle
                    ' A negative handle other than the new-item row is treated as the first data
                    ' row.
                    If lclrowhandle < 0 AndAlso lclrowhandle <> GridControl.NewItemRowHandle Then lclrowhandle = 0
                    ' Rows with a blank scheme number are left alone.
                    If .GetRowCellValue(lclrowhandle, SchemeNo_fld).ToString.Trim = "" Then Exit Sub
                    If e.PrevFocusedColumn.FieldName = DeliveryScheme_fld Then
                        If lprvnewThere = False Then Exit Sub
                        If RTrim(.GetRowCellValue(lclrowhandle, DeliveryScheme_fld).ToString()) <> "" Then
                            lclscheme = .GetRowCellValue(lclrowhandle, DeliveryScheme_fld).ToString()

                            ' Yes copies the scheme downward. Cancel stops further prompts. No
                            ' leaves every row unchanged.
                            lclimpso = XtraMessageBox.Show("Do You want to Apply this Scheme to remaining Rows", "<>", MessageBoxButtons.YesNoCancel)
                            If lclimpso = vbYes Then
                                ' Copying starts below the edited row. For example, row 2 of 5
                                ' rows updates rows 3 and 4. For the new-item row the start is
                                ' RowCount, so the loop does not run.
                                For lclcheckrowhandle = If(lclrowhandle < 0, .RowCount, lclrowhandle + 1) To .RowCount - 1

                                    ' Rows below that have no scheme number are skipped and keep
                                    ' their own scheme.
                                    If .GetRowCellValue(lclcheckrowhandle, SchemeNo_fld).ToString.Trim <> "" Then
                                        grvwlddeliverybrokerage.SetRowCellValue(lclcheckrowhandle, DeliveryScheme_fld, lclscheme)
                                    End If
                                Next
                            ElseIf lclimpso = vbCancel Then
                                lprvnewThere = False
                            End If
                        Else
                            Dim lclres As DialogResult
                            lclres = XtraMessageBox.Show("Delivery Scheme Can't be Empty.", "Error Occured.")
                        End If
                    End If
                    If e.PrevFocusedColumn.FieldName = EffectiveDate_fld Then
                        ' A DBNull date stops the check, but focus still moves on.
                        If IsDBNull(.GetRowCellValue(lclrowhandle, EffectiveDate_fld)) Then
                            Dim lclres As DialogResult
                            lclres = XtraMessageBox.Show("Effective Date Can't be Empty.", "Error Occured")
                            Exit Sub
                        End If
                        Dim lclschemeno As String
                        Dim lcltbl As String
                        Dim lcldate As Date
                        ' These values are converted implicitly from Object to String and Date.
                        lclschemeno = .GetRowCellValue(lclrowhandle, SchemeNo_fld)
                        lcltbl = .GetRowCellValue(lclrowhandle, Firm_fld)
                        lcldate = .GetRowCellValue(lclrowhandle, EffectiveDate_fld)
                        ' When ChkBrokSchemedate returns True for the entered date, that date is
                        ' replaced with 01/JAN/1900 and no row is added.
                        If ChkBrokSchemedate(lclschemeno, lcltbl, grvwlddeliverybrokerage, lclrowhandle, lcldate, grvwlddeliverybrokerage.GetRowCellValue(lclrowhandle, BusinessType_fld), grvwlddeliverybrokerage.GetRowCellValue(lclrowhandle, DeliveryScheme_fld), DeliveryScheme_fld) = True Then
                            .SetRowCellValue(lclrowhandle, EffectiveDate_fld, "01/JAN/1900")
                        Else
                            ' The same check with 01/JAN/1900 as the date decides whether a
                            ' companion row is needed. True means no row is added.
                            If ChkBrokSchemedate(lclschemeno, lcltbl, grvwlddeliverybrokerage, lclrowhandle, "01/JAN/1900", grvwlddeliverybrokerage.GetRowCellValue(lclrowhandle, BusinessType_fld), grvwlddeliverybrokerage.GetRowCellValue(lclrowhandle, DeliveryScheme_fld), DeliveryScheme_fld) = True Then Exit Sub

                            ' A new row is added only when the entered date is earlier than 1 Jan
                            ' 1900.
                            If lcldate < New Date(1900, 1, 1) Then
                                lclcheckrowhandle = .FocusedRowHandle
                                lclscheme = .GetRowCellValue(lclrowhandle, DeliveryScheme_fld).ToString()
                                ' AddNewRow moves focus to the new row, so the earlier focused
                                ' handle is saved and restored below. UpdateCurrentRow commits the
                                ' row, which keeps the focus, so the new row is the focused one.
                                .AddNewRow()
                                .UpdateCurrentRow()
                                Dim lclnewrowhandle As Integer = .FocusedRowHandle
                                .FocusedRowHandle = lclcheckrowhandle
                                ' The new row copies the scheme number, firm, scheme, level, fixed
                                ' value and business type. It gets the date 01/JAN/1900 and
                                ' product type ALL.
                                .SetRowCellValue(lclnewrowhandle, SchemeNo_fld, .GetRowCellValue(lclrowhandle, SchemeNo_fld))
                                .SetRowCellValue(lclnewrowhandle, Firm_fld, .GetRowCellValue(lclrowhandle, Firm_fld))
                                .SetRowCellValue(lclnewrowhandle, DeliveryScheme_fld, lclscheme)
                                .SetRowCellValue(lclnewrowhandle, EffectiveDate_fld, "01/JAN/1900")
                                .SetRowCellValue(lclnewrowhandle, UptoLevel_fld, .GetRowCellValue(lclrowhandle, UptoLevel_fld))
                                .SetRowCellValue(lclnewrowhandle, Fixed_fld, .GetRowCellValue(lclrowhandle, Fixed_fld))
                                .SetRowCellValue(lclnewrowhandle, BusinessType_fld, .GetRowCellValue(lclrowhandle, BusinessType_fld))
                                .SetRowCellValue(lclnewrowhandle, ProductType_fld, "ALL")
                            End If
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            ' Any exception, including a null cell value reaching ToString, goes to ErrorFound and
            ' the edit stays as it is.
            ErrorFound(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs before focus leaves a row. Setting e.Allow to False keeps the user on the row.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldturnoverbrokerage.BeforeLeaveRow
        Dim lclrowhandle As Integer

        lclrowhandle = grvwldturnoverbrokerage.FocusedRowHandle
        ' Negative handles, such as the new-item row, are not checked.
        If lclrowhandle < 0 Then
            Exit Sub
        End If
        Try
            ' The date is checked only when the EffectiveDate column is focused while the row is
            ' being left.
            If grvwldturnoverbrokerage.FocusedColumn.FieldName = EffectiveDate_fld Then
                If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(lclrowhandle, EffectiveDate_fld)) Then
                    Dim lclres As DialogResult
                    lclres = XtraMessageBox.Show("Effective Date Can't be Empty.", "Error Occured")
                    ' Focus stays on the row until an effective date is entered.
                    e.Allow = False
                    Exit Sub
                End If
                Dim lclschemeno As String
                Dim lclfirm As String
                Dim lcldate As Date
                lclschemeno = grvwldturnoverbrokerage.GetRowCellValue(lclrowhandle, SchemeNo_fld)
                lclfirm = grvwldturnoverbrokerage.GetRowCellValue(lclrowhandle, Firm_fld)
                lcldate = grvwldturnoverbrokerage.GetRowCellValue(lclrowhandle, EffectiveDate_fld)
                If ChkBrokSchemedate(lclschemeno, lclfirm, grvwldturnoverbrokerage, lclrowhandle, lcldate, grvwldturnoverbrokerage.GetRowCellValue(lclrowhandle, BusinessType_fld), grvwldturnoverbrokerage.GetRowCellValue(lclrowhandle, TurnoverScheme_fld), TurnoverScheme_fld) = True Then
                    ' The date is reset, but the row may still be left.
                    grvwldturnoverbrokerage.SetRowCellValue(lclrowhandle, EffectiveDate_fld, "01/JAN/1900")
                End If
            End If
        Catch ex As Exception
            ErrorFound(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Before opening the dialog, PFlagActive, PFlagcalledfrom and PFirm are set from the form's
    ''' state.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldturnoverbrokerage.DoubleClick
        If grvwldturnoverbrokerage.FocusedColumn.FieldName = Firm_fld Then
            PFlagActive = True
            PFlagcalledfrom = False
            PFirm = leFirm.EditValue
            Dim lclproductype As String

            ' The row's TurnoverScheme value is passed to frmDisplayTurnover.
            lclproductype = grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns(TurnoverScheme_fld)).ToString()
            ' Using disposes the form after the modal ShowDialog returns.
            Using frm As New frmDisplayTurnover(lclproductype)
                Dim dlgbrok As DialogResult
                dlgbrok = frm.ShowDialog
            End Using
        End If
    End Sub

End Class
