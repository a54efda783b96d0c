' Validates rows of an NSDL fees grid, runs an F2 bank lookup, and checks whether an accepted
' share-registration row exists. Row validation checks the dates in the current row and the row
' above it. When a row ends before 31/12/2099, it fills the next row so that it starts the
' following day and runs to 31/12/2099. The F2 handler hands its query to a shared search form
' through clucommon, then looks up the bank's address in the branch master. When ClientCode is 1,
' both queries get "||" and a random value appended and are encrypted before
' clucommon.OraDataTable runs them.
Option Compare Text
Imports System.Drawing.Text
Imports CCMService.Common
Imports System.Net.Mail
Imports CCMService.Authentication.User
Imports myOraDB
Imports nsdl.myDB
Imports WindowsApplication1.DBModule
Partial Public Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub grvwnsdlfeesdetails_ValidateRow(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwnsdlfeesdetails.ValidateRow
        Try

            ' With no institution client ID, the row is accepted without any checks.
            If CurrentUser.InstClientID = "" Then
                Exit Sub
            End If
            Dim rowHandle As Integer = e.RowHandle
            ' A negative handle marks a row that has not been added yet, and such rows are not
            ' checked here.
            Dim isNewRow As Boolean = (rowHandle < 0)
            If isNewRow Then
                Exit Sub
            End If
            Dim nextdate As Date
            With grvwnsdlfeesdetails
                If IsDBNull(.GetRowCellValue(rowHandle, "NAME")) Then
                    Exit Sub
                End If
                If .GetRowCellValue(rowHandle, "TODATE").ToString = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Please enter the date.", "Validation")
                    e.Valid = False
                    .Focus()
                    Exit Sub
                End If
                ' Only rows below the first row are compared with the row above.
                If e.RowHandle - 1 >= 0 Then
                    Dim cfrom As String = "FROMDATE"
                    Dim txtFromDate As Date = CDate(.GetRowCellValue(e.RowHandle, "TODATE").ToString)
                    Dim txtPrevToDate As Date = CDate(.GetRowCellValue(e.RowHandle - 1, "TODATE").ToString)
                    ' If this first CompareDates call fails, the row is marked invalid and focus
                    ' moves to column index 2.
                    If Not CompareDates(cfrom, txtFromDate, txtPrevToDate, "D") Then
                        e.Valid = False
                        .FocusedColumn = .Columns(2)
                        Exit Sub
                    End If

                    cfrom = "FROMDATE"
                    txtPrevToDate = CDate(.GetRowCellValue(e.RowHandle, "TODATE").ToString)
                    txtFromDate = CDate(.GetRowCellValue(e.RowHandle, "FROMDATE").ToString)
                    ' The second CompareDates call passes this row's TODATE and then its own
                    ' FROMDATE.
                    If Not CompareDates(cfrom, txtPrevToDate, txtFromDate, "D") Then
                        e.Valid = False
                        .FocusedColumn = .Columns(2)
                        Exit Sub
                    End If


                End If

                ' This compares the TODATE text against "31/12/2099" as strings, not as dates, and
                ' Option Compare Text sets how strings compare.
                If .GetRowCellValue(e.RowHandle, "TODATE").ToString < "31/12/2099" Then
                    .OptionsBehavior.Editable = True
                    ' A blank row is added only when the last row is being checked, so checking an
                    ' earlier row fills the row that already follows it.
                    If (.RowCount = e.RowHandle + 1) Then
                        .AddNewRow()
                        .UpdateCurrentRow()
                        .FocusedRowHandle = .RowCount - 1
                    End If
                    ' A TODATE of the 15th gives the next row a FROMDATE of the 16th.
                    nextdate = CDate(.GetRowCellValue(e.RowHandle, "TODATE"))
                    nextdate = nextdate.AddDays(1)
                    .Columns(1).OptionsColumn.AllowEdit = True
                    ' A missing or blank NAME becomes "Not Applicable", and any existing name is
                    ' kept.
                    If .GetRowCellValue(e.RowHandle + 1, "NAME") Is Nothing Then
                        .SetRowCellValue(e.RowHandle + 1, "NAME", "Not Applicable")
                    Else
                        If .GetRowCellValue(e.RowHandle + 1, "NAME").ToString.Trim = "" Then
                            .SetRowCellValue(e.RowHandle + 1, "NAME", "Not Applicable")
                        End If
                    End If
                    .SetRowCellValue(e.RowHandle + 1, "FROMDATE", nextdate.ToShortDateString())

                    .SetRowCellValue(e.RowHandle + 1, "TODATE", "31/12/2099")
                    .Columns(1).OptionsColumn.AllowEdit = False

                End If

                .CloseEditor()
                .ValidateEditor()
            End With
        Catch ex As Exception
            ' Errors are shown to the user and not thrown again, and e.Valid stays as it was.
            clucommon.ShowCommonErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtnsdlbankname_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtnsdlbankname.KeyDown

        ' The form is created outside the Try block so that Finally disposes it on every path.
        Dim SrForm As New frmCommonSearch
        Dim CodeSearchType As String = ""
        Try

            If CurrentUser.InstClientID = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' frmCommonSearch reads its query and search text from clucommon, so both are set
                ' before ShowDialog and the query is cleared afterwards.
                clucommon.SQL = "SELECT Distinct BANKNAME, BANKCODE,NSDLBANKMICR,NSDLBANKADDRESS1  FROM NSDL_BANKMASTER_VW Where DEPOSITORY='1' and  NSDLBANKIFSCCODE is not null "
                clucommon.SrchValue = UCase(sender.SelectedText)
                SrForm.ShowDialog(Me)
                clucommon.SQL = ""
                ' The address fields are cleared even if the search returns nothing.
                ctxtnsdlbankaddress1.Text = ""
                ctxtnsdlbankaddress2.Text = ""
                ctxtnsdlbankaddress3.Text = ""
                ctxtnsdlbankcity.Text = ""
                ctxtnsdlbankpin.Text = ""
                If SrForm.pcSearchRetString <> "" Then
                    Dim searchreturn() As String
                    ' The result is split on tab characters in SELECT order, so BANKCODE goes to
                    ' the IFSC box and NSDLBANKADDRESS1 becomes the branch-name key.
                    searchreturn = Split(SrForm.pcSearchRetString, Chr(9))
                    ctxtnsdlbankname.Text = searchreturn(0).ToString
                    ctxtnsdlifsccode.Text = searchreturn(1).ToString
                    ctxtnsdlbankmicr.Text = searchreturn(2).ToString
                    CodeSearchType = searchreturn(3).ToString

                    Dim pcSQLQuery As String = ""
                    Dim dt As New DataTable

                    pcSQLQuery = "SELECT CCMS_BRANCHMASTER.NAME AS CddsBankName ,Address1,Address2,Address3,"
                    pcSQLQuery &= "substr(CITYCODE,10) City,substr(PINCODE,5) PIN"
                    pcSQLQuery &= " FROM CCMS_BRANCHMASTER"
                    ' Each branch-master column is cut with SUBSTR before it is compared, and
                    ' single quotes in the values are doubled.
                    pcSQLQuery = pcSQLQuery & " WHERE UPPER(Ltrim(Rtrim(SUBSTR(CCMS_BRANCHMASTER.NAME,5)))) = '" & Replace(UCase(CodeSearchType.Trim), "'", "''") & "'"
                    pcSQLQuery = pcSQLQuery & " AND UPPER(Ltrim(Rtrim(SUBSTR(CCMS_BRANCHMASTER.IFSCCODE,6)))) =  '" & Replace(UCase(ctxtnsdlifsccode.Text.Trim), "'", "''") & "'"
                    pcSQLQuery = pcSQLQuery & " AND UPPER(Ltrim(Rtrim(SUBSTR(CCMS_BRANCHMASTER.MICRCODE,7)))) =  '" & Replace(UCase(ctxtnsdlbankmicr.Text.Trim), "'", "''") & "'"

                    ' When ClientCode is 1, the query gets "||" and a random value appended, is
                    ' logged, and is then encrypted.
                    If ClientCode = 1 Then
                        KeyD = Rnd()
                        pcSQLQuery = pcSQLQuery + "||" + KeyD
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "EncryptQuery" & pcSQLQuery)
                        pcSQLQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(pcSQLQuery, "1")
                    End If

                    dt = clucommon.OraDataTable(pcSQLQuery, ClientCode)
                    If Not dt Is Nothing Then
                        ' Only the first row is used, and if no row matches, the address fields
                        ' stay empty.
                        If dt.Rows.Count > 0 Then
                            ctxtnsdlbankaddress1.Text = dt.Rows(0)("Address1").ToString.Trim
                            ctxtnsdlbankaddress2.Text = dt.Rows(0)("Address2").ToString.Trim
                            ctxtnsdlbankaddress3.Text = dt.Rows(0)("Address3").ToString.Trim
                            ctxtnsdlbankcity.Text = dt.Rows(0)("City").ToString.Trim
                            ctxtnsdlbankpin.Text = dt.Rows(0)("PIN").ToString.Trim
                        End If
                        dt.Dispose()
                    End If

                End If
            End If
        Catch ex As Exception
            clucommon.ShowCommonErrorMessage(ex, Nothing)
        Finally
            SrForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Returns False when an accepted registration row matches regId and the status, and True when
    ''' none does.
    ''' </summary>
    Private Function CheckRegistrationNotAccepted(ByVal regId As String, ByVal rowStatus As String) As Object
        Dim cSql As String
        Dim dt As New DataTable

        cSql &= "SELECT STD.*,BROKERCODE,COMPANYCODE,NUMBER_OF_SHARES,CM_BOOK_CLOSURE.TOTAL_SHARES FROM STD_SHR_REG_DIP_DTLS STD,CMM_CMPNY_MSTR,CM_BOOK_CLOSURE WHERE ISIN=IF_ISIN AND BC_ID=BCLS_ID"
        ' Only the first character of rowStatus is used, and an empty rowStatus makes Substring
        ' throw.
        cSql = cSql & " AND SRD_ACCEPTED='A' AND ROW_STAT='" & Replace(rowStatus.Substring(0, 1), "'", "''") & "' AND STD_SHR_REG_ID='" & Replace(regId, "'", "''") & "'"

        ' This uses the same append, log and encrypt step as the bank lookup.
        If ClientCode = 1 Then
            KeyD = Rnd()
            cSql = cSql + "||" + KeyD
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "EncryptQuery" & cSql)
            cSql = CCMService.Common.CommonCryptoEngine.EncryptSql(cSql, "1")
        End If


        dt = clucommon.OraDataTable(cSql, ClientCode)
        dt.Dispose()
        If Not dt Is Nothing Then
            ' Any matching row counts as accepted, because the query already filters on
            ' SRD_ACCEPTED='A'.
            If dt.Rows.Count > 0 Then
                Return False
            Else
                Return True
            End If
        End If
    End Function
End Class
