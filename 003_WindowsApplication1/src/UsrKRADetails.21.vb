' Option Compare Text makes every "=" and "<>" string comparison in this file case-insensitive, so
' checks such as the fourth PAN character being "P" or the mobile cell being "NA" also match lower
' case. The code reacts when focus leaves a cell in the director KRA grid. It branches on which
' column was just left, then validates that cell or looks it up in the database, and fills related
' cells in the same row. Under some client settings it also writes to the CDD grid on another
' screen. Every database call follows one pattern: doubled quotes, then a fresh nonce, a log entry
' and encryption when running mode is 1.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Common
Imports DevExpress.XtraEditors
Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after the move, so e.PrevFocusedColumn is the column just edited. A failed check sends
    ''' the user back by setting FocusedColumn to that column again, which fires this handler once
    ''' more for the column they left.
    ''' </summary>
    Private Sub grvwkradirector_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwkradirector.FocusedColumnChanged
        Try
            ' With no employment status set on the main form, nothing is checked or filled.
            If objMainForm.gblEmploymentStatus = "" Then
                Exit Sub
            End If
            Dim strquery As String = ""
            Dim runningMode As String = ""
            Dim dtTest As New DataTable
            Dim validate As New clsValidate
            ' A negative handle does not point to a data row, so there are no cells to read or
            ' write.
            Dim rowIdx As Integer = grvwkradirector.FocusedRowHandle
            If rowIdx < 0 Then Exit Sub

            If e.PrevFocusedColumn.FieldName = "txtDPICode" Then
                ' Single quotes in the cell value are doubled so they stay inside the SQL string
                ' literal; the same escaping is used for every query below.
                strquery = "Select DPI_Name from lbcmt.dp_id_master where dpi_code = '" & Replace(grvwkradirector.GetRowCellValue(rowIdx, "txtDPICode").ToString, "'", "''") & "'"

                ' In running mode 1 the query gets a new nonce behind a separator, is logged, and
                ' is then encrypted before it is sent. gblQueryNonce is overwritten each time, so
                ' it always holds the nonce of the latest query.
                If gblRunningMode = 1 Then
                    gblQueryNonce = NewQueryNonce()
                    strquery = strquery & "<separator>" & gblQueryNonce
                    Logger.WriteLog(LogCategory.General, "<log-prefix>" & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "<crypto-key>")
                End If
                ' Whatever GetRecord returns is written into txtDPIType, even an empty string.
                Dim DPITypename As String = validate.GetRecord(strquery, gblRunningMode)
                grvwkradirector.SetRowCellValue(rowIdx, "txtDPIType", DPITypename)
                ' Under this client setting the DPI code also drives the request type in the CDD
                ' grid, but only when both bank account and KYC number are filled.
                If gblClientSettings(16) = "<setting-a>" Then
                    If grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim <> "" And grvwkradirector.GetRowCellValue(rowIdx, "txtKYCNo").ToString.Trim <> "" Then

                        ' Finds the CDD row that matches both the bank account and the KYC number;
                        ' a negative result means there is no match, and nothing is changed.
                        Dim rowIDx1 As Integer = objMainForm.FindRowByMultiplValue(objMainForm.loUsrSpecDetails.grvwcddother, CStr(grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC")), CStr(grvwkradirector.GetRowCellValue(rowIdx, "txtKYCNo")))

                        If rowIDx1 >= 0 Then
                            ' C001 maps to NACH, C002 to P, and C005 to NEFT. C005 also copies the
                            ' bank account into txtpno. Any other code leaves the CDD row
                            ' unchanged.
                            If grvwkradirector.GetRowCellValue(rowIdx, "txtDPICode").ToString.Trim = "C001" Then
                                objMainForm.loUsrSpecDetails.grvwcddother.SetRowCellValue(rowIDx1, "txtReqTypecdd", "NACH")
                            ElseIf grvwkradirector.GetRowCellValue(rowIdx, "txtDPICode").ToString.Trim = "C002" Then
                                objMainForm.loUsrSpecDetails.grvwcddother.SetRowCellValue(rowIDx1, "txtReqTypecdd", "P")
                            ElseIf grvwkradirector.GetRowCellValue(rowIdx, "txtDPICode").ToString.Trim = "C005" Then
                                objMainForm.loUsrSpecDetails.grvwcddother.SetRowCellValue(rowIDx1, "txtReqTypecdd", "NEFT")
                                objMainForm.loUsrSpecDetails.grvwcddother.SetRowCellValue(rowIDx1, "txtpno", grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString().Trim())
                            End If
                        End If

                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "txtApplType" Then
                ' Leaving the application type column always resets the customer type to WC,
                ' whatever was chosen.
                grvwkradirector.SetRowCellValue(rowIdx, "txtCustType", "WC")
            ElseIf e.PrevFocusedColumn.FieldName = "txtKYCNo" Then
                ' Applies only when the general-info PAN is exactly 10 characters long, so the
                ' Substring(3, 1) below, the fourth character, is safe to take.
                If Len(objMainForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription) = 10 And grvwkradirector.GetRowCellValue(rowIdx, "txtKYCNo").ToString.Trim <> "" And gblClientSettings(16) = "<setting-b>" Then
                    If objMainForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1) = "P" And (UCase(grvwkradirector.GetRowCellValue(rowIdx, "txtKYCNo").ToString) <> "<kra-status>") = True Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("For Individual Applicant, KRA PAN and Trade Pan should be same. Please enter proper pan", "Info")
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If

                ' GetRecord's result goes to txtremarks only when it is not empty, so an existing
                ' remark survives a failed lookup.
                strquery = "select del_flag,kyc_code,appl_type,deactive_remark,maker_remarks from cmi.kra_details where pan_no= '" & Replace(grvwkradirector.GetRowCellValue(rowIdx, "txtKYCNo").ToString, "'", "''") & "'"
                If gblRunningMode = 1 Then
                    gblQueryNonce = NewQueryNonce()
                    strquery = strquery & "<separator>" & gblQueryNonce
                    Logger.WriteLog(LogCategory.General, "<log-prefix>" & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "<crypto-key>")
                End If
                Dim strkycresult As String = validate.GetRecord(strquery, gblRunningMode)
                If strkycresult <> "" Then grvwkradirector.SetRowCellValue(rowIdx, "txtremarks", strkycresult)
                ' The delete-flag column can be edited only while the KYC number equals this
                ' status value; otherwise it is locked.
                If UCase(grvwkradirector.GetRowCellValue(rowIdx, "txtKYCNo").ToString.Trim) = "<kra-edit-status>" Then
                    grvwkradirector.Columns("txtdel_flag").OptionsColumn.AllowEdit = True
                Else
                    grvwkradirector.Columns("txtdel_flag").OptionsColumn.AllowEdit = False
                End If
                strquery = ""
                ' The first value comes from the bank account, unless that is empty or C003. In
                ' that case the address message is used if it is filled. Failing that, txtPAMaster
                ' is used, but only when the account is C003. For example, account "C003" with an
                ' empty address message uses txtPAMaster. All values are upper-cased and
                ' quote-escaped.
                strquery = "Insert into cmi.kra_source (status, kyc_code, remarks) values ( "

                If grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim <> "" And grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim <> "C003" Then
                    strquery = strquery & "'" & Replace(UCase(grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim), "'", "''") & "'"
                ElseIf (grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim = "" Or grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim = "C003") And grvwkradirector.GetRowCellValue(rowIdx, "txtAddressMsg").ToString.Trim <> "" Then
                    strquery = strquery & "'" & Replace(UCase(grvwkradirector.GetRowCellValue(rowIdx, "txtAddressMsg").ToString.Trim), "'", "''") & "'"
                ElseIf grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim = "C003" Then
                    strquery = strquery & "'" & Replace(UCase(grvwkradirector.GetRowCellValue(rowIdx, "txtPAMaster").ToString.Trim), "'", "''") & "'"
                End If

                strquery = strquery & ", '" & Replace(UCase(grvwkradirector.GetRowCellValue(rowIdx, "txtKYCNo").ToString.Trim), "'", "''") & "'"

                ' The firm name is added only when it is not empty.
                If objMainForm.loUsrLDDetails.leldfirmname.EditValue <> "" Then
                    strquery &= ",'" & Replace(UCase(objMainForm.loUsrLDDetails.leldfirmname.EditValue), "'", "''") & "'"
                End If

                ' This log entry is written in every running mode, before any nonce or encryption
                ' is added.
                Logger.WriteLog(LogCategory.General, "<query-log-prefix>" & strquery)
                If gblRunningMode = 1 Then
                    gblQueryNonce = NewQueryNonce()
                    strquery = strquery & "<separator>" & gblQueryNonce
                    Logger.WriteLog(LogCategory.General, "<log-prefix>" & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "<crypto-key>")
                End If
                dtTest = objCommonFunctions.GetDataTable(strquery, ExDBTimeOut, ExC_Username,
                                                         ExDBName(0), runningMode, gblRunningMode)

                ' Only the first returned row is used. The name cell is overwritten only by a
                ' non-empty value; every other field is overwritten even when the value is blank.
                If Not dtTest Is Nothing Then
                    If dtTest.Rows.Count > 0 Then
                        If UCase(grvwkradirector.GetRowCellValue(rowIdx, "txtKYCNo").ToString.Trim) = "<kra-status>" Then
                            If Not dtTest.Rows(0)("pan_name").ToString.Trim = "" Then
                                grvwkradirector.SetRowCellValue(rowIdx, "txtnameasperdociden", dtTest.Rows(0)("pan_name").ToString.Trim)
                            End If
                        Else
                            If Not dtTest.Rows(0)("cert_name").ToString.Trim = "" Then
                                grvwkradirector.SetRowCellValue(rowIdx, "txtnameasperdociden", dtTest.Rows(0)("cert_name").ToString.Trim)
                            End If
                        End If

                        grvwkradirector.SetRowCellValue(rowIdx, "txtgender", dtTest.Rows(0)("gender").ToString.Trim)
                        ' Because SetRowCellValue does not move focus, the DPI branch above does
                        ' not run for this C001; txtDPIType is set here directly.
                        grvwkradirector.SetRowCellValue(rowIdx, "txtDPICode", "C001")
                        grvwkradirector.SetRowCellValue(rowIdx, "txtDPIType", "<appl-type>")
                        grvwkradirector.SetRowCellValue(rowIdx, "txtDOB", dtTest.Rows(0)("dob").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "txtmothername", dtTest.Rows(0)("mother_name").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "txtfathername", dtTest.Rows(0)("father_name").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "txtmaritalstatus", dtTest.Rows(0)("mar_stat").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "txtupdatedate", dtTest.Rows(0)("update_date").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "txtmobile", dtTest.Rows(0)("mobile_no").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "txtemail_id", dtTest.Rows(0)("email").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "txtoffmobno", dtTest.Rows(0)("email2").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "dep_checked", dtTest.Rows(0)("dep_checked").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "del_flag", dtTest.Rows(0)("del_flag").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "maker_remarks", dtTest.Rows(0)("maker_remarks").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "proof_submitted", dtTest.Rows(0)("proof_submitted").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "txtCountry", dtTest.Rows(0)("country").ToString.Trim)
                        grvwkradirector.SetRowCellValue(rowIdx, "txtPAMaster", dtTest.Rows(0)("txtPAMaster").ToString.Trim)
                    End If
                End If

                ' Runs after the fill above, so the gender passed on is the fetched value whenever
                ' a row was returned.
                If gblClientSettings(16) = "<setting-a>" Then
                    objMainForm.BankValidationAutoFetch(grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString().Trim(), grvwkradirector.GetRowCellValue(rowIdx, "txtKYCNo").ToString().Trim(), grvwkradirector.GetRowCellValue(rowIdx, "txtgender").ToString().Trim())
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "txtCountry" Then

                ' Looks up the txtCountry value in the pincode master, and writes any non-empty
                ' result into the "country" column.
                strquery = "Select PIN_Ref from cmi.pincode_mst where pin_code = '" & Replace(grvwkradirector.GetRowCellValue(rowIdx, "txtCountry").ToString, "'", "''") & "'"

                If gblRunningMode = 1 Then
                    gblQueryNonce = NewQueryNonce()
                    strquery = strquery & "<separator>" & gblQueryNonce
                    Logger.WriteLog(LogCategory.General, "<log-prefix>" & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "<crypto-key>")
                End If
                Dim result As String = validate.GetRecord(strquery, gblRunningMode)
                If result <> "" Then
                    grvwkradirector.SetRowCellValue(rowIdx, "country", result)
                End If

                ' The PIN column can be edited only when txtCountry is INDIA.
                If UCase(grvwkradirector.GetRowCellValue(rowIdx, "txtCountry").ToString.Trim) = "INDIA" Then
                    grvwkradirector.Columns("txtPIN").OptionsColumn.AllowEdit = True
                Else
                    grvwkradirector.Columns("txtPIN").OptionsColumn.AllowEdit = False
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "txtBankAC" Then

                ' The trimmed account number must be exactly 10 characters long. On failure the
                ' message is shown, but focus is not sent back, unlike the other checks.
                If Len(grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim) < 10 Or Len(grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim) > 10 Then
                    XtraMessageBox.Show("Ac No should be in between 10 to 16 digit number", "Info")
                    Exit Sub
                End If

                ' Under this setting the account number may not equal the PAN held in the
                ' general-info control's AccessibleDescription.
                If gblClientSettings(16) = "<setting-b>" Then
                    If grvwkradirector.GetRowCellValue(rowIdx, "txtBankAC").ToString.Trim = Trim(objMainForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription) Then
                        Dim result11 As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Old Bank Acc and new Bank Acc should not be same.", "Info")
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "txtemail_id" Then
                Dim objCommonFunction As New LDcommonFunctions
                ' An empty email is accepted; a non-empty one must pass LD_EmailCheck, or focus
                ' returns to the cell.
                If grvwkradirector.GetRowCellValue(rowIdx, "txtemail_id").ToString.Trim <> "" Then
                    If objCommonFunction.LD_EmailCheck(grvwkradirector.GetRowCellValue(rowIdx, "txtemail_id").ToString.Trim, True) = False Then
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "txtoffmobno" Then
                If grvwkradirector.GetRowCellValue(rowIdx, "txtoffmobno").ToString.Trim <> "" Then
                    ' The office number is checked only when it is filled and the main mobile cell
                    ' is "NA". It must be exactly 10 characters and then pass LD_MobileCheck.
                    If (grvwkradirector.GetRowCellValue(rowIdx, "txtmobile").ToString.Trim.ToUpper = "NA") = True Then
                        If Len(grvwkradirector.GetRowCellValue(rowIdx, "txtoffmobno").ToString.Trim) < 10 Or Len(grvwkradirector.GetRowCellValue(rowIdx, "txtoffmobno").ToString.Trim) > 10 Then
                            Dim result As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Mobile no should be proper 10 digit number", "Info")
                            grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        End If
                        Dim objCommonFunction As New LDcommonFunctions
                        If objCommonFunction.LD_MobileCheck(grvwkradirector.GetRowCellValue(rowIdx, "txtoffmobno").ToString.Trim) = False Then
                            grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        End If
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "txtnameasperdociden" Then
                If gblClientSettings(16) = "<setting-b>" Then
                    ' For a 10-character PAN whose fourth character is P, the name as per document
                    ' must not be left blank under this setting.
                    If Len(objMainForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription) = 10 Then
                        If objMainForm.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1) = "P" And grvwkradirector.GetRowCellValue(rowIdx, "txtnameasperdociden").ToString.Trim = "" Then
                            Dim result11 As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Plese enter name as per pan as we need it as grass sheet", "Info")
                            grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub

                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Any exception is reported through ShowErrorMessage. Cells already written in this
            ' call keep their new values.
            ShowErrorMessage(ex, Nothing)
        End Try


    End Sub

    ''' <summary>
    ''' Returns a random value in [0, 1) as a string. Eight random bytes become a UInt64, and
    ''' shifting right by 11 keeps its top 53 bits. Dividing by 9007199254740992, which is 2^53,
    ''' scales the result so that all 53 bits set gives (2^53 − 1)/2^53, just below 1. CStr formats
    ''' the number using the current culture.
    ''' </summary>
    Private Shared Function NewQueryNonce() As String
        Dim bytes(7) As Byte
        Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            rng.GetBytes(bytes)
        End Using
        Return CStr((BitConverter.ToUInt64(bytes, 0) >> 11) / 9007199254740992.0R)
    End Function
End Class
