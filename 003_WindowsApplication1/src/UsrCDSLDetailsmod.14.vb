' Handles edits and checks on the CDSL details control: grid events for power-of-attorney rows and
' fee periods, date-of-birth and title checks, a product change that reloads lookups, and a
' duplicate-transaction lookup. Most handlers do nothing while gfrmcdslholdermove.gstrmanaloc is
' empty, so that form's state must be set before these events act. The fee grid is kept as a chain
' of periods: validating a row with a closed To date seeds the following row with the next day and
' an open end of 12/12/9999. Option Compare Text makes the string comparisons here
' case-insensitive. Each event handler catches its errors and passes them to WriteErrorLog instead
' of raising them.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grvwcdslmasterpoa_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwcdslmasterpoa.CellValueChanged
        Try
            If gfrmcdslholdermove.gstrmanaloc = "" Then Exit Sub
            ' Row handle 0 is left alone, so the first row keeps whatever attorney type it already
            ' has.
            If e.RowHandle = 0 Then Exit Sub
            If e.Column.FieldName = "Checked" Then
                ' A checked value of 1 sets the row's attorney type to SPA; any other value sets
                ' ELSE.
                If e.Value = 1 Then
                    Me.grvwcdslmasterpoa.SetRowCellValue(e.RowHandle, "Attorneytypeid", "SPA")
                Else
                    Me.grvwcdslmasterpoa.SetRowCellValue(e.RowHandle, "Attorneytypeid", "ELSE")
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslfeesdetails_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grvwcdslfeesdetails.ShowingEditor
        Try
            If Me.grvwcdslfeesdetails.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            If grvwcdslfeesdetails.FocusedColumn.FieldName = "Checked" Then
                ' Not binds tighter than Or, so the editor is cancelled when the focused row is
                ' not the last one or is row 0; the checkbox can be edited only on a last row that
                ' is not the first.
                If Not Me.grvwcdslfeesdetails.FocusedRowHandle = Me.grvwcdslfeesdetails.RowCount - 1 Or Me.grvwcdslfeesdetails.FocusedRowHandle = 0 Then
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub


    Private Sub grvwcdslfeesdetails_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwcdslfeesdetails.ValidateRow
        Try
            If gfrmcdslholdermove.gstrmanaloc = "" Then Exit Sub
            Dim focusedrowhandle As Integer
            focusedrowhandle = e.RowHandle
            If focusedrowhandle < 0 Then
                Exit Sub
            End If
            With grvwcdslfeesdetails
                ' Rows with no fee mode yet (DBNull) are not checked, so a blank new row passes.
                If IsDBNull(.GetRowCellValue(focusedrowhandle, "FeeMode")) Then
                    Exit Sub
                Else
                    If .GetRowCellValue(focusedrowhandle, "Todate").ToString = "" Then
                        XtraMessageBox.Show("Provide Valid From Date ", "CDSL Details")
                        .Focus()
                        Exit Sub
                    End If
                End If
                ' From the second row on, two checks run through ValidDateComparision: first this
                ' row's To date against the previous row's To date, then this row's To date
                ' against its own From date. A failure moves focus to column 2 and stops before
                ' the next row is seeded.
                If Not e.RowHandle - 1 < 0 Then
                    Dim strfromdatelabel As String = "To Date"
                    Dim from1 As Date = .GetRowCellValue(e.RowHandle, "Todate").ToString
                    Dim to1 As Date = .GetRowCellValue(e.RowHandle - 1, "Todate").ToString
                    If Not ValidDateComparision(strfromdatelabel, from1, to1, "") Then
                        grvwcdslfeesdetails.FocusedColumn = grvwcdslfeesdetails.Columns.Item(2)
                        Exit Sub
                    End If
                    strfromdatelabel = "To Date"
                    to1 = .GetRowCellValue(e.RowHandle, "Todate").ToString
                    from1 = .GetRowCellValue(e.RowHandle, "FromDate").ToString
                    If Not ValidDateComparision(strfromdatelabel, to1, from1, "") Then
                        grvwcdslfeesdetails.FocusedColumn = grvwcdslfeesdetails.Columns.Item(2)
                        Exit Sub
                    End If
                End If
                ' A To date before 12/12/9999 closes the period, so a following row is created if
                ' needed and filled; a row that already ends on that value leaves the chain open.
                If CDate(.GetRowCellValue(e.RowHandle, "Todate").ToString) < New Date(9999, 12, 12) Then
                    grvwcdslfeesdetails.OptionsBehavior.Editable = True
                    ' Only the last row appends a new row; otherwise the existing next row is
                    ' overwritten.
                    If .RowCount = e.RowHandle + 1 Then
                        .AddNewRow()
                        Me.grvwcdslfeesdetails.UpdateCurrentRow()
                        grvwcdslfeesdetails.FocusedRowHandle = .RowCount - 1
                    End If
                    Dim strtodate As Date
                    strtodate = .GetRowCellValue(e.RowHandle, "Todate")
                    ' Adding one day keeps periods back to back: a To date of 31 March gives the
                    ' next row a From date of 1 April.
                    strtodate = strtodate.AddDays(1)
                    ' Column 1 is unlocked only for these writes from code and is locked again
                    ' afterward.
                    grvwcdslfeesdetails.Columns.Item(1).OptionsColumn.AllowEdit = True
                    ' Fee mode defaults to FIXED when the next row's value is missing or blank; an
                    ' existing mode is kept.
                    If .GetRowCellValue(e.RowHandle + 1, "FeeMode") Is Nothing Then
                        Me.grvwcdslfeesdetails.SetRowCellValue(e.RowHandle + 1, "FeeMode", "FIXED")
                    Else
                        If .GetRowCellValue(e.RowHandle + 1, "FeeMode").ToString.Trim = "" Then
                            Me.grvwcdslfeesdetails.SetRowCellValue(e.RowHandle + 1, "FeeMode", "FIXED")
                        End If
                    End If
                    ' The date's short date text is kept, without the time part.
                    Me.grvwcdslfeesdetails.SetRowCellValue(e.RowHandle + 1, "FromDate", strtodate.ToShortDateString)
                    ' 12/12/9999 reads the same in day-first and month-first formats, and it is
                    ' not below the bound tested above, so a row ending on it is not reseeded.
                    Me.grvwcdslfeesdetails.SetRowCellValue(e.RowHandle + 1, "Todate", "12/12/9999")
                    grvwcdslfeesdetails.Columns.Item(1).OptionsColumn.AllowEdit = False
                End If
            End With
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub ntxtcdslproduct_EditValueChanged(sender As Object, e As EventArgs) Handles ntxtcdslproduct.EditValueChanged
        Try
            ' The status and sub-status lookups are emptied first so entries from the previous
            ' product don't linger while the product types reload.
            lecdslcuststatus.Properties.DataSource = Nothing
            lecdslcustsubstatus.Properties.DataSource = Nothing
            Fill_leProductType(sender, e)
            Fill_leProductType(sender, e)
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' One handler serves the five date-of-birth editors; sender is late-bound, so each of them
    ''' must expose Text and DateTime.
    ''' </summary>
    Private Sub XtraUserControl1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpcdslshdob.Validating, ddpcdslthdob.Validating, ddpcdslnomineedob.Validating, ddpcdsl2ndnomdob.Validating, ddpcdsl3rdnomdob.Validating
        Try
            If gfrmcdslholdermove.gstrmanaloc = "" Then Exit Sub
            If CStr(sender.Text).Trim = "" Then Exit Sub
            ' A False from ValidDOB cancels the event, which keeps focus in the editor until the
            ' date is accepted; a blank editor is always allowed.
            If Not gfrmcdslholdermove.ValidDOB(sender.datetime, sender.text) Then
                e.Cancel = True
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub cTxtcdsltitle_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cTxtcdsltitle.Validating
        Try
            If gfrmcdslholdermove.gstrmanaloc = "" Then Exit Sub
            ' Under Option Compare Text, lower-case titles such as mrs match too; a title outside
            ' these lists leaves the sex lookup unchanged.
            If cTxtcdsltitle.Text.Trim = "MRS" Or cTxtcdsltitle.Text.Trim = "MS" Then
                lecdslsex.EditValue = "Female" 'by default set female data
                lecdslsex.Text = "Female"
            ElseIf cTxtcdsltitle.Text.Trim = "MR" Or cTxtcdsltitle.Text.Trim = "MASTER" Then
                lecdslsex.EditValue = "Male"
                lecdslsex.Text = "Male"
            ElseIf cTxtcdsltitle.Text.Trim = "MX" Or cTxtcdsltitle.Text.Trim = "MS" Then
                lecdslsex.EditValue = "Third Gender"
                lecdslsex.Text = "Third Gender"
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when a CDSLTRANS row exists for the holder and transaction and the first
    ''' returned row has a non-blank makeruserid; no rows or a blank maker both give False.
    ''' </summary>
    Private Function validDupTxn(ByVal strCDSLHolderno As String, ByVal strTranNo As String) As Boolean
        Dim strQuery As String = ""
        strQuery &= "SELECT * FROM " & CStr(gstrSchemaName) & "CDSLTRANS a "
        ' Single quotes are doubled, so a holder id O'Neil becomes 'O''Neil' inside the literal.
        strQuery &= "WHERE a.holderid='" & Replace(strCDSLHolderno, "'", "''") & "' "
        strQuery &= "AND trid ='" & Replace(strTranNo, "'", "''") & "' "
        strQuery &= "UNION "
        strQuery &= "SELECT * FROM " & CStr(gstrSchemaName) & "CDSLTRANS a "
        strQuery &= "WHERE a.holderid='" & Replace(strCDSLHolderno, "'", "''") & "' "
        strQuery &= "AND trid ='" & Replace(strTranNo, "'", "''") & "' "

        ' When gstrSaveAuthValues is YES, a random number is appended as a trailing SQL comment,
        ' which changes the query text but not its meaning. The query is logged before and after
        ' encryption, and the same flag is passed on to Fill_objdsTable.
        If gstrSaveAuthValues = "YES" Then
            gstrRandomValue = CStr(Rnd())
            strQuery &= " --" & gstrRandomValue
            Logger.WriteLog(LogCategory.Debug, "strQuery" & strQuery)
            strQuery = CommonCryptoEngine.EncryptSql(strQuery, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.Debug, "strQuery" & strQuery)
        End If
        Dim strMessage As String
        Dim objds As DataTable = Fill_objdsTable(strQuery, gstrstagingtable, gstrdataSource, gstrConnectionDetails(0), strMessage, gstrSaveAuthValues)
        If objds.Rows.Count > 0 Then
            If objds.Rows(0).Item("makeruserid").ToString.Trim = "" Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

End Class
