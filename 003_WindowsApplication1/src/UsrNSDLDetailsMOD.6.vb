' Handles the editing rules for the NSDL fees grid and the F2 bank lookup on this control. Fee
' rows form consecutive date ranges, and a to-date of 01/01/1900 marks a range that is still open.
' Validating a row with a real to-date appends a new row whose from-date is the next day, while
' the focus and editor handlers fill in missing dates and limit which rows allow editing date1.
' The bank lookup passes the typed text to a modal search form through shared search variables,
' then reads the chosen bank's address from nsdlbanks. Option Compare Text makes the string
' comparisons here, such as the field-name and data-set-name checks, case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports ProjectMod.GlobalModule
Imports ProjectMod.VariableMod
Imports DevExpress.XtraGrid.Views.Base
Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grvwnsdlfeesdetails_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwnsdlfeesdetails.FocusedColumnChanged
        ' Nothing is filled in while UserGroupCode is empty; the same guard opens the row
        ' validation and the F2 lookup.
        If UserGroupCode = "" Then
            Exit Sub
        End If
        Dim ldtdate As Date
        Dim lnRowHandle As Integer = grvwnsdlfeesdetails.FocusedRowHandle
        With grvwnsdlfeesdetails
            ' Rows without an nsdlid are left alone; row validation gives each appended row an
            ' nsdlid so that it passes this check.
            If IsDBNull(.GetRowCellValue(lnRowHandle, "nsdlid")) Then
                Exit Sub
            End If
            If IsDBNull(.GetRowCellValue(lnRowHandle, "fromvalue")) Then
                ' AndAlso keeps row 0 from reading a row -1, and the 1900 test skips a previous
                ' row whose range is still open, so a from-date is only derived from a real
                ' to-date, e.g. 31/03 gives 01/04.
                If lnRowHandle > 0 AndAlso CType(.GetRowCellValue(lnRowHandle - 1, "tovalue"), Date) > New Date(1900, 1, 1) Then
                    .OptionsBehavior.Editable = True
                    ldtdate = CType(.GetRowCellValue(lnRowHandle - 1, "tovalue"), Date)
                    ldtdate = ldtdate.AddDays(1)
                    .SetRowCellValue(lnRowHandle, "fromvalue", ldtdate.ToShortDateString)
                End If
            End If
            If IsDBNull(.GetRowCellValue(lnRowHandle, "tovalue")) Then
                ' An empty to-date gets the 1900 value that marks the range as open, and biValue
                ' starts at zero.
                .SetRowCellValue(lnRowHandle, "tovalue", "01/01/1900")
                .SetRowCellValue(lnRowHandle, "biValue", "0")
            End If
            .ValidateEditor()
        End With
    End Sub

    Private Sub grvwnsdlfeesdetails_GotFocus(sender As Object, e As EventArgs) Handles grvwnsdlfeesdetails.GotFocus
        If grconnsdlfeesdetails.DataSource IsNot Nothing Then
            If grvwnsdlfeesdetails.RowCount > 0 Then
                ' When the grid has rows, focus moves to the last one, the newest range, whenever
                ' the grid view gets focus.
                grvwnsdlfeesdetails.FocusedRowHandle = grvwnsdlfeesdetails.RowCount - 1
            End If
        End If
    End Sub

    Private Sub grvwnsdlfeesdetails_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grvwnsdlfeesdetails.ShowingEditor

        Try
            If grvwnsdlfeesdetails.FocusedRowHandle < 0 Then
                Exit Sub
            End If

            If grvwnsdlfeesdetails.FocusedColumn.FieldName = "date1" Then
                ' date1 stays editable only on the last row, and never on row 0, even when it is
                ' the only row. With three rows, focusing row 1 cancels the editor, and row 2
                ' allows it.
                If grvwnsdlfeesdetails.FocusedRowHandle <> grvwnsdlfeesdetails.RowCount - 1 Or grvwnsdlfeesdetails.FocusedRowHandle = 0 Then
                    e.Cancel = True
                End If

            End If

        Catch ex As Exception
            ' Failures here are logged rather than raised, so the editor simply opens.
            LogException(ex, Nothing)
        End Try

    End Sub

    Private Sub grvwnsdlfeesdetails_ValidateRow(sender As Object, e As ValidateRowEventArgs) Handles grvwnsdlfeesdetails.ValidateRow

        Try
            If UserGroupCode = "" Then
                Exit Sub
            Else
                Dim rowHandle As Integer = e.RowHandle
                If (rowHandle < 0) Then
                    Exit Sub
                End If
                Dim ldtdate As Date
                With grvwnsdlfeesdetails
                    ' Rows without an nsdlid skip the required and ValidateFromAndTo checks but
                    ' still reach the append step below.
                    If IsDBNull(.GetRowCellValue(rowHandle, "nsdlid")) Then
                        Exit Sub
                    Else
                        ' A DBNull cell also gives an empty string here, so a blank to-date is
                        ' caught before the Date cast further down.
                        If .GetRowCellValue(rowHandle, "tovalue").ToString = "" Then
                            XtraMessageBox.Show("To Date is required. ", "INFORMATION")
                            .Focus()
                            e.Valid = False
                            Exit Sub
                        End If
                        ' The range checks run only from the second row on, comparing this to-date
                        ' with the previous row's to-date and then with this row's from-date. A
                        ' False result from ValidateFromAndTo moves focus to Columns(2) and
                        ' rejects the row.
                        If (e.RowHandle - 1 >= 0) Then
                            If Not ValidateFromAndTo("FromAndTo", .GetRowCellValue(e.RowHandle, "tovalue").ToString, .GetRowCellValue(e.RowHandle - 1, "tovalue").ToString, "To Date") Then
                                .FocusedColumn = .Columns(2)
                                e.Valid = False
                                Exit Sub
                            End If

                            If Not (ValidateFromAndTo("FromAndTo", .GetRowCellValue(e.RowHandle, "tovalue").ToString, .GetRowCellValue(e.RowHandle, "fromvalue").ToString, "To Date")) Then
                                .FocusedColumn = .Columns(2)
                                e.Valid = False
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Only a closed range, one whose to-date is past 1900, extends the grid. An
                    ' open row keeps its 1900 marker and adds nothing.
                    If CType(.GetRowCellValue(e.RowHandle, "tovalue"), Date) > New Date(1900, 1, 1) Then
                        .OptionsBehavior.Editable = True
                        ' A new row is appended only when the validated row is the last one.
                        ' Validating an earlier row just rewrites the dates of the row after it.
                        If .RowCount = e.RowHandle + 1 Then
                            .AddNewRow()
                            .UpdateCurrentRow()
                            grvwnsdlfeesdetails.FocusedRowHandle = .RowCount - 1
                        End If
                        ldtdate = .GetRowCellValue(e.RowHandle, "tovalue")
                        ldtdate = ldtdate.AddDays(1)
                        .Columns(1).OptionsColumn.AllowEdit = True
                        ' An unset nsdlid and a blank one both get "1", so the next row passes the
                        ' nsdlid checks in these handlers.
                        If .GetRowCellValue(e.RowHandle + 1, "nsdlid") Is Nothing Then
                            .SetRowCellValue(e.RowHandle + 1, "nsdlid", "1")
                        Else
                            If .GetRowCellValue(e.RowHandle + 1, "nsdlid").ToString.Trim = "" Then
                                .SetRowCellValue(e.RowHandle + 1, "nsdlid", "1")
                            End If
                        End If
                        ' Keeps the date ranges consecutive: the next row starts one day after
                        ' this row's to-date, so a row ending 31/03/2024 gives the next row a
                        ' from-date of 01/04/2024. ToShortDateString keeps only the date part of
                        ' the formatted string.
                        .SetRowCellValue(e.RowHandle + 1, "fromvalue", ldtdate.ToShortDateString)
                        ' The next row starts open, with the 1900 marker, until the user enters
                        ' its own to-date.
                        .SetRowCellValue(e.RowHandle + 1, "tovalue", "01/01/1900")
                        ' Columns(1) is opened for editing only around these writes and is locked
                        ' again afterwards.
                        .Columns(1).OptionsColumn.AllowEdit = False
                    End If
                    ' Closing and validating the editor commits the values just written before the
                    ' row leaves validation.
                    .CloseEditor()
                    .ValidateEditor()
                End With
            End If
        Catch ex As Exception
            ' Any exception, such as a to-date that cannot be cast to Date, is logged, and the row
            ' keeps its default valid state.
            LogException(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtnsdlbankname_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtnsdlbankname.KeyDown
        Dim frmSearchCode As New frmCommonSearch()
        Dim lcsql As String = ""
        Try
            If UserGroupCode = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' pcSearchQuery is cleared before and after the dialog, and pcSearchValue carries
                ' the typed text into frmCommonSearch.
                pcSearchQuery = ""
                pcSearchValue = Trim(sender.Text)
                frmSearchCode.ShowDialog(Me)
                pcSearchQuery = ""
                ' The address fields are cleared first, so a cancelled search or a failed lookup
                ' never leaves the old bank's address in place.
                ctxtnsdlbankaddress1.Text = ""
                ctxtnsdlbankaddress2.Text = ""
                ctxtnsdlbankaddress3.Text = ""
                ctxtnsdlbankcity.Text = ""
                ctxtnsdlbankpin.Text = ""
                If frmSearchCode.pcSearchRetString <> "" Then
                    Dim strarr() As String
                    ' The result is split on "~" into name, IFSC code, MICR code and the group
                    ' code used for xgrpcd. A result with fewer than four parts throws, and the
                    ' exception is logged.
                    strarr = Split(frmSearchCode.pcSearchRetString, "~", , CompareMethod.Text)
                    ctxtnsdlbankname.Text = strarr(0).ToString
                    ctxtnsdlifsccode.Text = strarr(1).ToString
                    ctxtnsdlbankmicr.Text = strarr(2).ToString
                    lcsql = strarr(3).ToString
                    Dim lcSqlQuery As String = ""
                    Dim ldsanc As New DataTable
                    lcSqlQuery = "Select xaddr1 as nsdlbankaddress1,xaddr2 as nsdlbankaddress2,"
                    lcSqlQuery += "xaddr3 as nsdlbankaddress3,xcity as nsdlbankcity,"
                    lcSqlQuery += "xzip as nsdlbankpin "
                    ' Each value is trimmed and upper-cased, and any single quote is doubled,
                    ' before it goes into the query text.
                    lcSqlQuery += " from nsdlbanks where xgrpcd='" + Replace(UCase(lcsql.Trim), "'", "''") + "' "
                    lcSqlQuery += " and xifsccode='" + Replace(UCase(ctxtnsdlifsccode.Text.Trim), "'", "''") + "' "
                    lcSqlQuery += " and nsdlbankmicr='" + Replace(UCase(ctxtnsdlbankmicr.Text.Trim), "'", "''") + "' "
                    ' For the OPERATOR data set, the query gets an extra suffix and is logged
                    ' before and after CommonCryptoEngine.EncryptSql, and the encrypted text is
                    ' what GetData receives.
                    If CNANDADataSetName = "OPERATOR" Then
                        adtrndno = CStr(Rnd())
                        lcSqlQuery += "and 'OPE" + adtrndno
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "lcsqlquery : " + lcSqlQuery)
                        lcSqlQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSqlQuery, "<SQL_ENCRYPTION_KEY>")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "lcsqlquery : " + lcSqlQuery)
                    End If
                    ldsanc = GetData(lcSqlQuery, CNANDADataSetName)
                    If ldsanc IsNot Nothing Then
                        If ldsanc.Rows.Count > 0 Then
                            ' Only the first matching bank row fills the address fields.
                            ctxtnsdlbankaddress1.Text = ldsanc.Rows(0).Item("nsdlbankaddress1").ToString().Trim()
                            ctxtnsdlbankaddress2.Text = ldsanc.Rows(0).Item("nsdlbankaddress2").ToString().Trim()
                            ctxtnsdlbankaddress3.Text = ldsanc.Rows(0).Item("nsdlbankaddress3").ToString().Trim()
                            ctxtnsdlbankcity.Text = ldsanc.Rows(0).Item("nsdlbankcity").ToString().Trim()
                            ctxtnsdlbankpin.Text = ldsanc.Rows(0).Item("nsdlbankpin").ToString().Trim()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            LogException(ex, Nothing)
        Finally
            ' Forms shown with ShowDialog are not disposed when they close, so the search form is
            ' disposed here on every path.
            frmSearchCode.Dispose()
        End Try
    End Sub

    Private Function IsRecordExist(ByVal pnsdlid As String, ByVal pcTDS As String)

        Dim lcSQL As String
        Dim lds As New DataTable

        lcSQL += "Select * from nsdlfees "
        ' Only the first character of pcTDS is matched against nsdltransactiontypecode, so an
        ' empty pcTDS throws from Substring.
        lcSQL = lcSQL + "where nsdltransactiontypecode='" + Replace(pcTDS.Substring(0, 1), "'", "''") + "' and nsdlid='" + Replace(pnsdlid, "'", "''") + "' "

        lds = GetData(lcSQL, CNANDADataSetName)
        ' This returns False when nsdlfees already has a row for the type code and nsdlid, and
        ' True when none is found. If GetData returns Nothing, no value is assigned, and the
        ' untyped function returns Nothing.
        If lds IsNot Nothing Then
            If lds.Rows.Count > 0 Then
                IsRecordExist = False
            Else
                IsRecordExist = True
            End If
        End If

    End Function

End Class
