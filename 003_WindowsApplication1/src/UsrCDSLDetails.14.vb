' Keeps the dated rows of a CDSL fees grid chained together and validates a few client detail
' fields on this user control. The grid handlers do nothing unless objFrmClientMaster.CommandName
' is non-empty. When that holds, each row's start date is set to the day after the previous row's
' fee-till date. Validating the last row once its till date has passed appends a prefilled next
' row. Other handlers check dates of birth, derive gender from the title, and ask the database
' whether a fee from-date already falls in a range. With Option Compare Text, string comparisons
' such as the title checks ignore case.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the focused column changes, and only for a row whose grvnodidcfc1 cell has a
    ''' value.
    ''' </summary>
    Private Sub grvwcdslfeesdetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslfeesdetails.FocusedColumnChanged
        Try
            If objFrmClientMaster.CommandName = "" Then
                Exit Sub
            Else


                Dim strdate As Date
                Dim inRow As Integer
                inRow = grvwcdslfeesdetails.FocusedRowHandle
                With grvwcdslfeesdetails
                    If Not IsDBNull(.GetRowCellValue(inRow, grvnodidcfc1)) Then
                        If IsDBNull(.GetRowCellValue(inRow, grvndatecfc24)) Then
                            ' AndAlso keeps the first row from reading the nonexistent row -1. A
                            ' new start date is filled in only when the start cell is empty and
                            ' the previous till date is already past. Example: a previous till
                            ' date of 31-Mar becomes a start date of 01-Apr.
                            If inRow > 0 AndAlso .GetRowCellValue(inRow - 1, grvdfeetillcfc5).ToString < Now.Date Then
                                .OptionsBehavior.Editable = True
                                strdate = .GetRowCellValue(inRow - 1, grvdfeetillcfc5)
                                strdate = strdate.AddDays(1)
                                ' The short date text keeps only the date part and drops the
                                ' time.
                                .SetRowCellValue(inRow, grvndatecfc24, strdate.ToShortDateString())
                            End If
                        End If

                        ' A row with no till date defaults to today and is stamped with the
                        ' current user code.
                        If IsDBNull(.GetRowCellValue(inRow, grvdfeetillcfc5)) Then
                            .SetRowCellValue(inRow, grvdfeetillcfc5, Now.Date)
                            .SetRowCellValue(inRow, grvtUserid10, strUserCode)
                        End If
                        ' The editor is closed and validated so the values just set are committed
                        ' before the user moves on.
                        .CloseEditor()
                        .ValidateEditor()
                    End If

                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Blocks editing of the start-date column on every row except the last one, and always on the
    ''' first row.
    ''' </summary>
    Private Sub grvwcdslfeesdetails_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvwcdslfeesdetails.ShowingEditor
        Try

            If grvwcdslfeesdetails.FocusedRowHandle < 0 Then Exit Sub
            If grvwcdslfeesdetails.FocusedColumn.FieldName = grvndatecfc24 Then
                ' With three rows, row 2 may edit its start date but row 1 may not. In a one-row
                ' grid, row 0 is both the last row and the first row, so editing is cancelled.
                If grvwcdslfeesdetails.FocusedRowHandle <> grvwcdslfeesdetails.RowCount - 1 Or grvwcdslfeesdetails.FocusedRowHandle = 0 Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rejects a row that has no till date, or whose dates fail ValueCDSLValidation against the
    ''' previous row and against its own start date. Setting e.Valid to False keeps the user on the
    ''' row.
    ''' </summary>
    Private Sub grvwcdslfeesdetails_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwcdslfeesdetails.ValidateRow
        Try
            If objFrmClientMaster.CommandName = "" Then
                Exit Sub
            Else
                Dim inRow As Integer = e.RowHandle
                If inRow >= 0 Then
                    With grvwcdslfeesdetails
                        ' Rows without a grvnodidcfc1 value are left unchecked and pass
                        ' validation.
                        If IsDBNull(.GetRowCellValue(inRow, grvnodidcfc1)) Then
                            Exit Sub
                        End If
                        If .GetRowCellValue(inRow, grvdfeetillcfc5).ToString = "" Then
                            Dim dr As DialogResult = XtraMessageBox.Show("Please enter, Start from date", "Start from date")
                            .Focus()
                            e.Valid = False
                            Exit Sub
                        End If
                        ' The first row has no predecessor, so the two comparisons run only from
                        ' the second row on.
                        If e.RowHandle - 1 >= 0 Then
                            If Not ValueCDSLValidation(">", CDate(.GetRowCellValue(e.RowHandle, grvdfeetillcfc5).ToString), CDate(.GetRowCellValue(e.RowHandle - 1, grvdfeetillcfc5).ToString), "Start from Date") Then
                                ' After a failed check, focus moves to the third column so the
                                ' user can correct the value there.
                                .FocusedColumn = .Columns(2)
                                e.Valid = False
                                Exit Sub
                            End If
                            If Not ValueCDSLValidation(">", CDate(.GetRowCellValue(e.RowHandle, grvdfeetillcfc5).ToString), CDate(.GetRowCellValue(e.RowHandle, grvndatecfc24).ToString), "Start from Date") Then
                                .FocusedColumn = .Columns(2)
                                e.Valid = False
                                Exit Sub
                            End If
                        End If

                        ' Once the validated row's till date is in the past, the grid becomes
                        ' editable and a follow-on period may be opened.
                        If .GetRowCellValue(e.RowHandle, grvdfeetillcfc5).ToString < Now.Date Then
                            .OptionsBehavior.Editable = True

                            ' A new row is appended only when the row being validated is the last
                            ' one, so validating an earlier row adds nothing.
                            If .RowCount = e.RowHandle + 1 Then
                                .AddNewRow()
                                .UpdateCurrentRow()
                                .FocusedRowHandle = .RowCount - 1
                            Dim strdate As Date
                            strdate = .GetRowCellValue(e.RowHandle, grvdfeetillcfc5)
                            strdate = strdate.AddDays(1)
                            ' The second column is unlocked while the new row is filled, then
                            ' locked again.
                            .Columns(1).OptionsColumn.AllowEdit = True
                            ' An empty or blank grvnodidcfc1 cell in the new row gets a fixed
                            ' message text instead of an account value.
                            If .GetRowCellValue(e.RowHandle + 1, grvnodidcfc1) Is Nothing Then
                                .SetRowCellValue(e.RowHandle + 1, grvnodidcfc1, "Cannot edit until account is Allocated for SD ")
                            Else
                                If .GetRowCellValue(e.RowHandle + 1, grvnodidcfc1).ToString.Trim = "" Then
                                    .SetRowCellValue(e.RowHandle + 1, grvnodidcfc1, "Cannot edit until account is Allocated for SD ")
                                End If
                            End If

                            ' The new row starts the day after this row's till date and ends
                            ' today. Example: a till date of 10-Jan gives a row from 11-Jan to
                            ' today.
                            .SetRowCellValue(e.RowHandle + 1, grvndatecfc24, strdate.ToShortDateString())
                            .SetRowCellValue(e.RowHandle + 1, grvdfeetillcfc5, Now.Date)
                            .Columns(1).OptionsColumn.AllowEdit = False
                            End If

                        End If
                    End With
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' When the product changes, both status lookups lose their data sources before the status
    ''' change handler runs again.
    ''' </summary>
    Private Sub ntxtcdslproduct_EditValueChanged(sender As Object, e As EventArgs) Handles ntxtcdslproduct.EditValueChanged
        Try
            lecdslcuststatus.Properties.DataSource = Nothing
            lecdslcustsubstatus.Properties.DataSource = Nothing
            lecdslcuststatus_EditValueChanged(sender, e)
            lecdslcuststatus_EditValueChanged(sender, e)
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves five date-of-birth pickers. The sender is used late-bound through its
    ''' Text and DateTime members.
    ''' </summary>
    Private Sub ddpcdslshdob_Validating(sender As Object, e As CancelEventArgs) Handles ddpcdslshdob.Validating, ddpcdslthdob.Validating, ddpcdslnomineedob.Validating, ddpcdsl2ndnomdob.Validating, ddpcdsl3rdnomdob.Validating
        Try
            If objFrmClientMaster.CommandName = "" Then
                Exit Sub
            Else
                ' A blank date is accepted and skips the ValidDOB check.
                If sender.Text = "" Then
                    Exit Sub
                End If
                If objFrmClientMaster.ValidDOB(sender.Text, sender.DateTime) = False Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sets the gender lookup from the title. Because comparison ignores case, "mr" also matches.
    ''' Titles that match none of the branches leave the gender unchanged.
    ''' </summary>
    Private Sub cTxtcdsltitle_Validating(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtcdsltitle.Validating
        Try
            If objFrmClientMaster.CommandName = "" Then
                Exit Sub
            Else

                If cTxtcdsltitle.Text.Trim() = "Mr" Or cTxtcdsltitle.Text.Trim() = "MR" Then
                    lecdslsex.EditValue = "M"
                    lecdslsex.Text = "Male"
                ElseIf cTxtcdsltitle.Text.Trim() = "Miss" Or cTxtcdsltitle.Text.Trim() = "MISS" Then
                    lecdslsex.EditValue = "F"
                    lecdslsex.Text = "Female"
                ElseIf cTxtcdsltitle.Text.Trim() = "M/s" Or cTxtcdsltitle.Text.Trim() = "MRS" Then
                    lecdslsex.EditValue = "L"
                    lecdslsex.Text = "Ladies"
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True when Transaction_DP or Holding_CDSL_Fees for the current FinancialYear has an
    ''' edate_fees_fromdate between fromdate and todate inclusive. Each table contributes the
    ''' maximum date in that range.
    ''' </summary>
    Private Function ValueCDSLFromDateValidation(ByVal fromdate As String, ByVal todate As String) As Boolean
        Dim strQuery As String = ""
        strQuery += "Select to_date(max(edate_fees_fromdate),'DD-MM-YYYY') maxfromdate "
        strQuery += "from Transaction_DP_" & FinancialYear
        ' Single quotes are doubled so each date stays inside its SQL string literal. The range
        ' test compares the column against these literals.
        strQuery = strQuery & " where edate_fees_fromdate >= '" & Replace(fromdate, "'", "''") & "'"
        strQuery = strQuery & " and edate_fees_fromdate <= '" & Replace(todate, "'", "''") & "'"
        strQuery += " and table_name='Holding_CDSL_Fees'"
        strQuery += " union Select to_date(max(edate_fees_fromdate),'DD-MM-YYYY') maxfromdate "
        strQuery = strQuery & "from Holding_CDSL_Fees_" & FinancialYear & " "
        strQuery = strQuery & " where edate_fees_fromdate >= '" & Replace(fromdate, "'", "''") & "'"
        strQuery = strQuery & " and edate_fees_fromdate <= '" & Replace(todate, "'", "''") & "'"
        ' When strSqlEncrypt is 1, a random trailing SQL comment is added so each query text
        ' differs. The query is then logged and encrypted before it is sent.
        If CDbl(strSqlEncrypt) = 1 Then
            strRandomKey = CStr(Rnd())
            strQuery = strQuery & " --" & strRandomKey
            Logger.WriteLog(LogCategory.Query, "Query : " & strQuery)
            strQuery = CommonCryptoEngine.EncryptSql(strQuery, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
        End If

        Dim strError As String
        ' The query runs on the first Postgres connection string, with the shared command timeout.
        Dim dtb As DataTable = gen.FillDataTable(strQuery, intCommandTimeOut, pblnUsePostgres, connstr_postgres(0), strError, strSqlEncrypt)
        dtb.Dispose()
        ' MAX over no matching rows still returns a row, but its value is null. That null reads as
        ' empty text and gives False. Only the first result row is inspected.
        If dtb.Rows.Count > 0 Then
            If dtb.Rows(0)("maxfromdate").ToString.Trim = "" Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function
End Class
