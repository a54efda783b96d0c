' Validates one edited cell of either the LD bank-details grid or the DP details grid, chosen by
' the view's Name. It fills defaults into sibling columns of the same row and shows message boxes
' on bad input. It sets lbRetval True to tell the caller that the edit was rejected. Many defaults
' come from fields on clsenv.FrmClientMaster_New that are read right after that form's
' ValidateEntry or SetDPPoa calls, so those calls must run first. clsenv.ConfigValues(16) picks
' the mode (BROKER, BANK, NSDL, BSE, DP) that decides which defaults apply. Option Compare Text
' makes every string "=" and Select Case test in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraReports.UI
Imports System.Net.WebRequestMethods
Imports TORVEDOR.clsLDCrypto
Imports TORVEDOR.clsLDFromIMFA
Imports File = System.IO.File
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Returns its verdict through the optional ByRef lbRetval: True for a negative row handle or
    ''' for any reject path below, and otherwise False. Any view name other than the two handled
    ''' cases falls through the Select Case and does nothing.
    ''' </summary>
    Public Sub validategrid(ByVal logridname As DevExpress.XtraGrid.Views.Grid.GridView, ByVal locolumnname As DevExpress.XtraGrid.Columns.GridColumn, ByVal lnrow As Integer, Optional ByRef lbRetval As Boolean = False)
        ' Reset first, so a value the caller passed in can never survive into the result.
        lbRetval = False
        ' Because of Option Compare Text, this Select Case matches the view name without regard to
        ' case.
        Select Case logridname.Name
            Case "grVwldbankdetails"
                With logridname
                    ' Negative DevExpress row handles, such as group rows or the new-item row, are
                    ' not validated and are reported back as True.
                    If lnrow < 0 Then
                        lbRetval = True
                        Exit Sub
                    End If
                    ' Runs for every non-negative row before the IFSC_SWIFT_CODE null check, so it
                    ' happens even when nothing else in this case does.
                    clsenv.FrmClientMaster_New.SetRepoGridLookupEdit("RepoSICalcCode", "0", "N", "")
                    ' Every column check in this case is nested under a non-null IFSC_SWIFT_CODE.
                    ' When that cell is DBNull, editing IFSC_Code, Bank Ac No or any other column
                    ' validates nothing and leaves lbRetval False.
                    If Not IsDBNull(.GetRowCellValue(lnrow, "IFSC_SWIFT_CODE")) Then
                        If locolumnname.FieldName = "IFSC_SWIFT_CODE" Then
                            ' Row 0 is never looked up on the code column. From row 1 on, a blank
                            ' or whitespace code also returns without a lookup. Both exits leave
                            ' lbRetval False.
                            If lnrow = 0 Then
                                Exit Sub
                            Else
                                If .GetRowCellValue(lnrow, "IFSC_SWIFT_CODE").ToString.Trim = "" Then Exit Sub
                            End If
                            ' Looks up the code in tbl_bankcodes, narrowed by the trimmed
                            ' firm-name value. Only on success are the row's defaults filled in
                            ' below.
                            If clsenv.FrmClientMaster_New.ValidateEntry("tbl_bankcodes", .GetRowCellValue(lnrow, "IFSC_SWIFT_CODE"), leldfirmname.EditValue.Trim, "", "") Then
                                ' SETTLEMENT_PAYMODE is always overwritten with the form's
                                ' default, while account type and status are filled only when they
                                ' are still null.
                                .SetRowCellValue(lnrow, "SETTLEMENT_PAYMODE", clsenv.FrmClientMaster_New.defaultpaymentmode)
                                ' A row with no account type gets SELF PAY with priority 1, the
                                ' same pair the SETTLEMENT_ACCOUNT_TYPE branch below assigns.
                                If IsDBNull(.GetRowCellValue(lnrow, "SETTLEMENT_ACCOUNT_TYPE")) Then
                                    .SetRowCellValue(lnrow, "PRIORITY_ID", 1)
                                    .SetRowCellValue(lnrow, "SETTLEMENT_ACCOUNT_TYPE", "SELF PAY")
                                End If
                                ' A new row starts Active with SHOW_IN_LD 0. An existing status is
                                ' left as it is.
                                If IsDBNull(.GetRowCellValue(lnrow, "Status")) Then
                                    .SetRowCellValue(lnrow, "Status", "Active")
                                    .SetRowCellValue(lnrow, "SHOW_IN_LD", 0)
                                End If
                                ' BROKER mode derives the payment mode from the paymode set just
                                ' above, then from IFSC_Code. For example, "Electronic Credit"
                                ' gives RTGS; otherwise a non-blank IFSC gives Cheque/NEFT;
                                ' otherwise CHEQUE. A DBNull IFSC converts to "" through ToString,
                                ' so it lands on CHEQUE.
                                If clsenv.ConfigValues(16) = "BROKER" Then
                                    If .GetRowCellValue(lnrow, "SETTLEMENT_PAYMODE").ToString.Trim = "Electronic Credit" Then
                                        .SetRowCellValue(lnrow, "MODE_OF_PAYMENT", "RTGS")
                                    ElseIf .GetRowCellValue(lnrow, "IFSC_Code").ToString.Trim <> "" Then
                                        .SetRowCellValue(lnrow, "MODE_OF_PAYMENT", "Cheque/NEFT")
                                    Else
                                        .SetRowCellValue(lnrow, "MODE_OF_PAYMENT", "CHEQUE")
                                    End If
                                    ' The account holder is copied from the master form's
                                    ' client-name box, and the joint flag is reset to N.
                                    .SetRowCellValue(lnrow, "ACCOUNT_HOLDER_NAME", clsenv.FrmClientMaster_New.ctxtclientname.Text.Trim)
                                    .SetRowCellValue(lnrow, "IS_JOINT_ACCOUNT", "N")
                                ElseIf clsenv.ConfigValues(16) = "BANK" Then
                                    ' Either of the two listed bank-name values forces RTGS.
                                    If leldbankname.EditValue.ToString.Trim = "Electronic Credit" Or leldbankname.EditValue.ToString.Trim = "INDUSIND BK LD" Then
                                        ' Text and EditValue are both set, so the editor shows the
                                        ' value and also holds it.
                                        leldbankdefaultmode.Text = "RTGS"
                                        leldbankdefaultmode.EditValue = "RTGS"
                                        grVwldbankdetails.SetRowCellValue(0, "MODE_OF_PAYMENT", "RTGS")
                                    Else
                                        ' A non-empty MICR box means Cheque/NEFT, and an empty one
                                        ' means CHEQUE.
                                        If ctxtldbankmicrcode.Text <> "" Then
                                            leldbankdefaultmode.Text = "Cheque/NEFT"
                                            leldbankdefaultmode.EditValue = "Cheque/NEFT"
                                            grVwldbankdetails.SetRowCellValue(0, "MODE_OF_PAYMENT", "Cheque/NEFT")
                                        Else
                                            leldbankdefaultmode.Text = "CHEQUE"
                                            leldbankdefaultmode.EditValue = "CHEQUE"
                                            grVwldbankdetails.SetRowCellValue(0, "MODE_OF_PAYMENT", "CHEQUE")
                                        End If
                                    End If
                                Else
                                    ' In other modes an existing payment mode is kept, and only a
                                    ' null or Nothing value becomes CHEQUE.
                                    If IsDBNull(.GetRowCellValue(lnrow, "MODE_OF_PAYMENT")) = True Or .GetRowCellValue(lnrow, "MODE_OF_PAYMENT") Is Nothing Then
                                        .SetRowCellValue(lnrow, "MODE_OF_PAYMENT", "CHEQUE")
                                    End If
                                End If

                                ' ToString turns DBNull into "", so both a null and a blank
                                ' Network Id become "0".
                                If .GetRowCellValue(lnrow, "Network Id").ToString.Trim = "" Then
                                    .SetRowCellValue(lnrow, "Network Id", "0")
                                End If
                                ' Applies only when the connected database has this one name.
                                If clsenv.DatabaseName = "CCMCOMTRD" Then
                                    If Not IsDBNull(.GetRowCellValue(lnrow, "BANKCODE_ALIAS")) Then
                                        ' Val gives 0 for "0", for an empty string and for text
                                        ' with no leading digits, so all of these normalise both
                                        ' columns to 0. "12" is left alone.
                                        If Val(.GetRowCellValue(lnrow, "BANKCODE_ALIAS")) = 0 Then
                                            .SetRowCellValue(lnrow, "SECONDARY_PRIORITY_LEVEL", 0)
                                            .SetRowCellValue(lnrow, "BANKCODE_ALIAS", 0)
                                        End If
                                    End If
                                End If

                            Else
                                ' The result is unused, and lbRetval stays False on this path.
                                Dim lb As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("This IFSC-SWIFT Code is Not Avaiable in System.  Please Re-enter Correct Value.", "CCM-CLIENT MASTER", MessageBoxButtons.OK)
                            End If
                        ElseIf locolumnname.FieldName = "IS_ACTIVE" Then
                            ' Checks duplicates through the My.Forms default instance of
                            ' FrmClientMaster, not through clsenv.FrmClientMaster_New. A False
                            ' answer rejects the edit.
                            If Not My.Forms.FrmClientMaster.checkDuplicateRecord("tbl_ld_bankdetails", .GetRowCellValue(lnrow, "IFSC_SWIFT_CODE").ToString.Trim, .GetRowCellValue(lnrow, "IS_ACTIVE").ToString.Trim) Then
                                lbRetval = True
                                Exit Sub
                            End If
                        ElseIf locolumnname.FieldName = "Status" Then
                            ' A null status is rejected, and focus goes back to the edited column
                            ' so the user can correct it.
                            If IsDBNull(.GetRowCellValue(lnrow, "Status")) Then
                                Dim lb As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Bank Code cannot be blank", "CCM Client Master")
                                .FocusedColumn = locolumnname
                                lbRetval = True
                                Exit Sub
                            Else
                                ' On success the alias is written to column index 13 by position,
                                ' so reordering the grid's columns changes which field receives
                                ' it.
                                If clsenv.FrmClientMaster_New.ValidateEntry("tbldplov", .GetRowCellValue(lnrow, "Status"), "", "", "") Then .SetRowCellValue(lnrow, .Columns(13), clsenv.FrmClientMaster_New.dpalias)
                            End If
                        ElseIf locolumnname.FieldName = "SETTLEMENT_ACCOUNT_TYPE" Then
                            If IsDBNull(.GetRowCellValue(lnrow, "SETTLEMENT_ACCOUNT_TYPE")) Then
                                Dim lb As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Account Ledger Code cannot be blank", "CCM Client Master")
                                .FocusedColumn = locolumnname
                                lbRetval = True
                                Exit Sub
                            Else
                                ' Maps the four known account types to priorities 1–4. Because of
                                ' Option Compare Text, "self pay" also matches. Any other type
                                ' leaves PRIORITY_ID unchanged.
                                If .GetRowCellValue(lnrow, "SETTLEMENT_ACCOUNT_TYPE") = "SELF PAY" Then
                                    .SetRowCellValue(lnrow, "PRIORITY_ID", 1)
                                ElseIf .GetRowCellValue(lnrow, "SETTLEMENT_ACCOUNT_TYPE") = "NSE ESCROW A/C" Then
                                    .SetRowCellValue(lnrow, "PRIORITY_ID", 2)
                                ElseIf .GetRowCellValue(lnrow, "SETTLEMENT_ACCOUNT_TYPE") = "BSE ESCROW A/C" Then
                                    .SetRowCellValue(lnrow, "PRIORITY_ID", 3)
                                ElseIf .GetRowCellValue(lnrow, "SETTLEMENT_ACCOUNT_TYPE") = "MARGIN AC" Then
                                    .SetRowCellValue(lnrow, "PRIORITY_ID", 4)
                                End If
                            End If
                        ElseIf locolumnname.FieldName = "IFSC_Code" Then
                            ' The code is rewritten only when ConvertIfsc is "Y", the grid has
                            ' rows and the master form is in add mode.
                            If .GetRowCellValue(lnrow, "IFSC_Code").ToString.Trim <> "" Then
                                ' The only change is trimming: " abcd0123456 " becomes
                                ' "abcd0123456". Case is left alone.
                                If clsenv.ConvertIfsc = "Y" And .RowCount > 0 And clsenv.FrmClientMaster_New.IsAddMode Then .SetRowCellValue(lnrow, "IFSC_Code", .GetRowCellValue(lnrow, "IFSC_Code").ToString.Trim)
                            End If
                            ' After trimming, the code must be exactly 11 characters, so a blank
                            ' code fails here too with length 0.
                            If Not .GetRowCellValue(lnrow, "IFSC_Code").ToString.Trim.Length = 11 Then
                                Dim lb As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid IFSC Code length, Please check and enter valid IFSC Code", "CCM - Bank Details")
                                .FocusedColumn = locolumnname
                                lbRetval = True
                                Exit Sub
                            End If
                            ' Builds a lookup of the IFSC code in tbl_bankcodes. Single quotes in
                            ' the value are doubled before it is placed inside the quoted literal.
                            Dim lssql As String = String.Empty
                            Dim lserror As String = String.Empty
                            lssql = String.Empty
                            lssql &= "SELECT BANK_NAME, IFSC_SWIFT_CODE"
                            lssql &= " FROM tbl_bankcodes"
                            lssql = lssql & " WHERE IFSC_SWIFT_CODE = '" & .GetRowCellValue(lnrow, "IFSC_Code").ToString.Trim.Replace("'", "''") & "'"
                            ' When SqlEncryption is 1, a random suffix from Rnd() (in [0,1)) is
                            ' appended after "|". The plain query is logged, and only then is the
                            ' whole string encrypted.
                            If CDbl(clsenv.SqlEncryption) = 1 Then
                                clsenv.RandomKey = CStr(Rnd())
                                lssql = lssql & "|" & clsenv.RandomKey
                                Logger.WriteLog(LogCategory.Query, "Query : " & lssql)
                                lssql = CommonCryptoEngine.EncryptSql(lssql, "<ENCRYPTION_KEY>")
                            End If
                            ' lserror is not inspected here. Only the returned row count decides
                            ' the outcome.
                            Dim ldt As DataTable = clsdb.GetDataTable(lssql, clsenv.ConnString, clsenv.DbUser, clsenv.sqlparam(0), lserror, clsenv.SqlEncryption)
                            ' No matching bank-master row rejects the edit.
                            If ldt.Rows.Count = 0 Then
                                Dim lb As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("This IFSC Code is not available in the bank master.", "CCM - Bank Details")
                                lbRetval = True
                                Exit Sub
                            End If
                            ' Same BANK-mode rule as in the IFSC_SWIFT_CODE branch, again writing
                            ' to row 0.
                            If clsenv.ConfigValues(16) = "BANK" Then
                                If leldbankname.EditValue.ToString.Trim = "Electronic Credit" Or leldbankname.EditValue.ToString.Trim = "INDUSIND BK LD" Then
                                    leldbankdefaultmode.Text = "RTGS"
                                    leldbankdefaultmode.EditValue = "RTGS"
                                    grVwldbankdetails.SetRowCellValue(0, "MODE_OF_PAYMENT", "RTGS")
                                Else
                                    If ctxtldbankmicrcode.Text <> "" Then
                                        leldbankdefaultmode.Text = "Cheque/NEFT"
                                        leldbankdefaultmode.EditValue = "Cheque/NEFT"
                                        grVwldbankdetails.SetRowCellValue(0, "MODE_OF_PAYMENT", "Cheque/NEFT")
                                    Else
                                        leldbankdefaultmode.Text = "CHEQUE"
                                        leldbankdefaultmode.EditValue = "CHEQUE"
                                        grVwldbankdetails.SetRowCellValue(0, "MODE_OF_PAYMENT", "CHEQUE")
                                    End If
                                End If
                            End If
                            ' In NSDL mode, an edit on row 0 copies the IFSC into the NSDL details
                            ' box. The value comes from the focused row, not from lnrow.
                            If clsenv.ConfigValues(16) = "NSDL" Then
                                If lnrow = 0 Then clsenv.FrmClientMaster_New.loUsrNSDLDetails.ctxtnsdlifsccode.Text = .GetFocusedRowCellValue("IFSC_Code").ToString
                            End If
                        ElseIf locolumnname.FieldName = "MODE_OF_PAYMENT" Then
                            ' A null payment mode is tolerated while Status is also null. Once
                            ' Status is set, a null mode is rejected.
                            If IsDBNull(.GetRowCellValue(lnrow, "MODE_OF_PAYMENT")) Then
                                If IsDBNull(.GetRowCellValue(lnrow, "Status")) Then Exit Sub
                                DevExpress.XtraEditors.XtraMessageBox.Show("Payment Mode cannot be blank", "CCM Client Master")
                                .FocusedColumn = locolumnname
                                lbRetval = True
                                Exit Sub
                            End If
                        ElseIf locolumnname.FieldName = "Bank Ac No" Then
                            ' The account number must be exactly 9 characters after trimming.
                            If Not .GetRowCellValue(lnrow, "Bank Ac No").ToString.Trim.Length = 9 Then
                                Dim lb As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Bank Ac No length, Please check and enter valid Bank Ac No", "CCM-CLIENT MASTER")
                                .FocusedColumn = locolumnname
                                lbRetval = True
                                Exit Sub
                            End If
                            ' IFSC_Code is derived from the account number through GetIFCICode
                            ' when it is null or blank. A non-blank IFSC is kept.
                            If Not IsDBNull(.GetRowCellValue(lnrow, "IFSC_Code")) Then
                                If .GetRowCellValue(lnrow, "IFSC_Code").ToString.Trim = "" Or .GetRowCellValue(lnrow, "IFSC_Code").ToString.Trim Is Nothing Then .SetRowCellValue(lnrow, "IFSC_Code", clsenv.FrmClientMaster_New.GetIFCICode(Trim(.GetRowCellValue(lnrow, "Bank Ac No"))))
                            Else
                                .SetRowCellValue(lnrow, "IFSC_Code", clsenv.FrmClientMaster_New.GetIFCICode(Trim(.GetRowCellValue(lnrow, "Bank Ac No"))))
                            End If

                            ' BROKER mode recomputes the payment mode with the same rule as above,
                            ' now seeing any IFSC just derived.
                            If clsenv.ConfigValues(16) = "BROKER" Then
                                If .GetRowCellValue(lnrow, "SETTLEMENT_PAYMODE").ToString.Trim = "Electronic Credit" Then
                                    .SetRowCellValue(lnrow, "MODE_OF_PAYMENT", "RTGS")
                                ElseIf .GetRowCellValue(lnrow, "IFSC_Code").ToString.Trim <> "" Then
                                    .SetRowCellValue(lnrow, "MODE_OF_PAYMENT", "Cheque/NEFT")
                                Else
                                    .SetRowCellValue(lnrow, "MODE_OF_PAYMENT", "CHEQUE")
                                End If
                            End If
                            ' BANK mode repeats the form-level rule, again updating row 0.
                            If clsenv.ConfigValues(16) = "BANK" Then
                                If leldbankname.EditValue.ToString.Trim = "Electronic Credit" Or leldbankname.EditValue.ToString.Trim = "INDUSIND BK LD" Then
                                    leldbankdefaultmode.Text = "RTGS"
                                    leldbankdefaultmode.EditValue = "RTGS"
                                    grVwldbankdetails.SetRowCellValue(0, "MODE_OF_PAYMENT", "RTGS")
                                Else
                                    If ctxtldbankmicrcode.Text <> "" Then
                                        leldbankdefaultmode.Text = "Cheque/NEFT"
                                        leldbankdefaultmode.EditValue = "Cheque/NEFT"
                                        grVwldbankdetails.SetRowCellValue(0, "MODE_OF_PAYMENT", "Cheque/NEFT")
                                    Else
                                        leldbankdefaultmode.Text = "CHEQUE"
                                        leldbankdefaultmode.EditValue = "CHEQUE"
                                        grVwldbankdetails.SetRowCellValue(0, "MODE_OF_PAYMENT", "CHEQUE")
                                    End If
                                End If

                            End If
                        ElseIf locolumnname.FieldName = "IS_JOINT_ACCOUNT" Then
                        End If
                    End If

                End With
            ' The With block targets the grVwdpdetails field rather than logridname. These are the
            ' same view only because the name matched.
            Case "grVwdpdetails"
                With grVwdpdetails
                    ' The 8-character length rule for POA_Code is applied only when that column is
                    ' the one edited and it is non-blank.
                    If .GetRowCellValue(lnrow, "POA_Code").ToString.Trim <> "" Then
                        If locolumnname.FieldName = "POA_Code" Then
                            If Not .GetRowCellValue(lnrow, "POA_Code").ToString.Trim.Length = 8 Then
                                Dim lb As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Account No Length, Please Chk Detailsand Enter valid Account no", "CCM", MessageBoxButtons.OK)
                                .FocusedColumn = .Columns.Item("POA_Code")
                                lbRetval = True
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Needs both POA_Code and the column at index 1 to be non-blank. Otherwise
                    ' control goes to the ElseIf branches for Status, Priority and PrimaryHolder
                    ' below, which therefore run only while one of these keys is still blank.
                    If .GetRowCellValue(lnrow, "POA_Code").ToString.Trim <> "" And .GetRowCellValue(lnrow, .Columns(1)).ToString.Trim <> "" Then
                        If locolumnname.FieldName = "DP_Bank_Ac_no" Then
                            ' The database duplicate check runs first. Only if it passes is the
                            ' grid itself scanned.
                            If Not My.Forms.FrmClientMaster.checkDuplicateRecord("tbl_ld_dp_bankdetails", .GetRowCellValue(lnrow, "POA_Code").ToString.Trim, .GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString.Trim) Then
                                lbRetval = True
                                Exit Sub
                            Else
                                ' The scan counts the edited row itself and skips rows whose
                                ' Alias_Code is "Y". For example, if rows 0 and 3 both hold POA
                                ' 12345678 with the same bank account and Alias N, the count
                                ' reaches 2 at r1 = 3. Both keys of lnrow are then cleared and the
                                ' edit is rejected.
                                Dim lncount As Integer = 0
                                For r1 As Integer = 0 To .RowCount - 1
                                    If .GetRowCellValue(r1, "POA_Code").ToString.Trim = .GetRowCellValue(lnrow, "POA_Code").ToString.Trim And
                                        .GetRowCellValue(r1, "DP_Bank_Ac_no").ToString.Trim = .GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString.Trim And
                                        .GetRowCellValue(r1, "Alias_Code").ToString.Trim <> "Y" Then
                                        lncount = lncount + 1
                                    End If
                                    If lncount >= 2 Then
                                        Dim lb As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Duplicate Record, DP A/c No:" & .GetRowCellValue(lnrow, "POA_Code").ToString.Trim & " Bank A/c No:" & .GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString.Trim, "CCM")
                                        .SetRowCellValue(lnrow, "POA_Code", "")
                                        .SetRowCellValue(lnrow, "DP_Bank_Ac_no", "")
                                        lbRetval = True
                                        Exit Sub
                                    End If
                                Next
                                ' The beneficiary account comes from the form's dpacno when
                                ' authorisedsignatory is set, and otherwise from the LD details
                                ' beneficiary box.
                                If clsenv.FrmClientMaster_New.authorisedsignatory Then
                                    .SetRowCellValue(lnrow, "BENEFICIARY_ACCOUNT", clsenv.FrmClientMaster_New.dpacno)
                                Else
                                    .SetRowCellValue(lnrow, "BENEFICIARY_ACCOUNT", clsenv.FrmClientMaster_New.loUsrLDDetails.ctxtbeneficiaryac.Text.Trim)
                                End If
                            End If
                        End If


                        ' Runs for an edit on any column once both keys are filled, not just for
                        ' DP_Bank_Ac_no. On failure the account is set to "0", focused, and the
                        ' edit is rejected.
                        If clsenv.FrmClientMaster_New.ValidateEntry("tbl_ld_dp_bankdetails", .GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString.Trim, "0", "", "") Then
                            ' Called before firmnamealiascode is read on the next line, so the
                            ' alias flag reflects this POA, account and firm.
                            clsenv.FrmClientMaster_New.SetDPPoa(.GetRowCellValue(lnrow, "POA_Code").ToString.Trim, .GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString.Trim, leldfirmname.EditValue)
                            .SetRowCellValue(lnrow, "Alias_Code", clsenv.FrmClientMaster_New.firmnamealiascode)
                            If clsenv.FrmClientMaster_New.firmnamealiascode = "N" Then
                                ' With defaultdepository set to Y, non-alias rows must have a CPID
                                ' under NSDL. This exit sets lbRetval True and skips every
                                ' later default.
                                If clsenv.defaultdepository = "Y" Then
                                    ' The returned string is trimmed and upper-cased before being
                                    ' compared with NSDL. The untrimmed value is shown in the
                                    ' message.
                                    Dim lssql As String = GetNsdlCdslCpid(.GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString.Trim, .GetRowCellValue(lnrow, "POA_Code").ToString.Trim)
                                    If UCase(lssql.Trim) <> "NSDL" Then
                                        Dim lb As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Selected CPID - " & lssql & " is not under NSDL.  Please select those under NSDL.", Me.Text)
                                        .FocusedColumn = .Columns("POA_Code")
                                        lbRetval = True
                                        Exit Sub
                                    End If
                                End If
                            End If
                            ' CollatPOA is filled only when blank, but BankAlias on the next line
                            ' is always overwritten with dpalias.
                            If .GetRowCellValue(lnrow, "CollatPOA").ToString.Trim = "" Then
                                .SetRowCellValue(lnrow, .Columns.Item("CollatPOA"), clsenv.FrmClientMaster_New.collat)
                            End If
                            .SetRowCellValue(lnrow, .Columns.Item("BankAlias"), clsenv.FrmClientMaster_New.dpalias)
                            ' In BSE mode an existing N stays N. In every other case
                            ' colIsJointAccount copies IS_JOINT_ACCOUNT as text, with DBNull
                            ' becoming "".
                            If clsenv.ConfigValues(16) = "BSE" And .GetRowCellValue(lnrow, "colIsJointAccount").ToString.Trim = "N" Then
                                .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "N")
                            Else
                                .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString)
                            End If
                            ' Alias rows in BROKER mode get Transaction Cycle N.
                            If clsenv.ConfigValues(16) = "BROKER" And clsenv.FrmClientMaster_New.firmnamealiascode = "Y" Then
                                .SetRowCellValue(lnrow, .Columns.Item("Transaction Cycle"), "N")
                            End If
                        Else
                            .SetRowCellValue(lnrow, "DP_Bank_Ac_no", "0")
                            .FocusedColumn = .Columns.Item("DP_Bank_Ac_no")
                            lbRetval = True
                            Exit Sub
                        End If
                        ' Three cases follow: an edit on IsJointAccount, an edit on
                        ' IS_JOINT_ACCOUNT, and an edit on any other column. In BSE mode, a True
                        ' from ChkJointAccount locks colIsJointAccount without changing its value.
                        If locolumnname.FieldName = "IsJointAccount" Then
                            If .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString.Trim = "Y" Or .GetRowCellValue(lnrow, "IsJointAccount").ToString.Trim = "Y" Then
                                If clsenv.ConfigValues(16) = "BSE" Then
                                    If .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString.Trim = "Y" Then
                                        If ChkJointAccount(.GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString, .GetRowCellValue(lnrow, "POA_Code").ToString, ctxtldowncode.Text.ToString) Then
                                            .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = False
                                        Else
                                            .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "Y")
                                            .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = True
                                        End If
                                    End If
                                Else
                                    .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "Y")
                                    .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = True
                                End If
                            Else
                                ' When neither joint flag is Y, the row is made non-joint:
                                ' colIsJointAccount N and locked, PrimaryHolder N.
                                .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "N")
                                .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = False
                                .SetRowCellValue(lnrow, .Columns.Item("PrimaryHolder"), "N")
                            End If
                        ElseIf locolumnname.FieldName = "IS_JOINT_ACCOUNT" Then
                            ' DP mode marks the joint column Y only for the one fixed account
                            ' number with IS_JOINT_ACCOUNT Y. Every other row gets N. The column
                            ' stays editable either way.
                            If clsenv.ConfigValues(16) = "DP" Then
                                If grVwdpdetails.GetRowCellValue(lnrow, "DP_Bank_Ac_no") = "10999999999" And .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString.Trim = "Y" Then
                                    .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "Y")
                                    .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = True
                                Else
                                    .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "N")
                                    .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = True
                                End If
                            ElseIf clsenv.ConfigValues(16) = "BSE" Then
                                ' BSE mode: a True from ChkJointAccount locks the column.
                                ' Otherwise the column takes this row's IS_JOINT_ACCOUNT value, Y
                                ' or N, and stays editable.
                                If .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString.Trim = "Y" Then
                                    If ChkJointAccount(.GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString, .GetRowCellValue(lnrow, "POA_Code").ToString, ctxtldowncode.Text.ToString) Then
                                        .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = False
                                    Else
                                        .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "Y")
                                        .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = True
                                    End If
                                Else
                                    If ChkJointAccount(.GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString, .GetRowCellValue(lnrow, "POA_Code").ToString, ctxtldowncode.Text.ToString) Then
                                        .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = False
                                    Else
                                        .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "N")
                                        .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = True
                                    End If
                                End If
                            Else
                                ' Other modes follow the same Y/N rule as the IsJointAccount
                                ' branch above.
                                If .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString.Trim = "Y" Or .GetRowCellValue(lnrow, "IsJointAccount").ToString.Trim = "Y" Then
                                    .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "Y")
                                    .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = True
                                Else
                                    .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "N")
                                    .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = False
                                    .SetRowCellValue(lnrow, .Columns.Item("PrimaryHolder"), "N")
                                End If
                            End If
                        Else
                            ' For any other edited column only the Y case acts here. A non-Y row
                            ' is left for the mirroring step further down.
                            If .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString.Trim = "Y" Or .GetRowCellValue(lnrow, "IsJointAccount").ToString.Trim = "Y" Then
                                If clsenv.ConfigValues(16) = "BSE" Then
                                    If .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString.Trim = "Y" Then
                                        If ChkJointAccount(.GetRowCellValue(lnrow, "DP_Bank_Ac_no").ToString, .GetRowCellValue(lnrow, "POA_Code").ToString, ctxtldowncode.Text.ToString) Then
                                            .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = False
                                        Else
                                            .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "Y")
                                            .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = True
                                        End If
                                    End If
                                Else
                                    .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), "Y")
                                    .Columns.Item("colIsJointAccount").OptionsColumn.AllowEdit = True
                                End If
                            End If
                        End If

                        ' Non-alias rows on row 0 return here, skipping every default below,
                        ' including the four at the end. Later non-alias rows with a blank status
                        ' become Active with BankAlias NO.
                        If .GetRowCellValue(lnrow, "Alias_Code").ToString.Trim = "N" Then
                            If Not lnrow > 0 Then Exit Sub
                            If .GetRowCellValue(lnrow, "Status").ToString.Trim = "" Then
                                .SetRowCellValue(lnrow, "Status", "Active")
                                .SetRowCellValue(lnrow, "BankAlias", "NO")
                            End If
                        Else
                            ' Alias rows are forced non-joint. Their status comes from this
                            ' control's own ValidateEntry and dpaliascode, not from the master
                            ' form's.
                            .SetRowCellValue(lnrow, "IS_JOINT_ACCOUNT", "N")
                            If ValidateEntry("tbldplov", clsenv.FrmClientMaster_New.dpalias, leldfirmname.EditValue, "", "") Then .SetRowCellValue(lnrow, .Columns.Item("Status"), dpaliascode)
                        End If

                        If .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString.Trim = "" Then .SetRowCellValue(lnrow, "IS_JOINT_ACCOUNT", "N")
                        ' BROKER mode sets Transaction Cycle from the alias flag (alias N, others
                        ' Y). Other modes fill N only when it is blank.
                        If clsenv.ConfigValues(16) = "BROKER" Then
                            If .GetRowCellValue(lnrow, "Alias_Code").ToString.Trim = "Y" Then
                                .SetRowCellValue(lnrow, .Columns.Item("Transaction Cycle"), "N")
                            Else
                                .SetRowCellValue(lnrow, .Columns.Item("Transaction Cycle"), "Y")
                            End If
                        Else
                            If .GetRowCellValue(lnrow, "Transaction Cycle").ToString.Trim = "" Then .SetRowCellValue(lnrow, .Columns.Item("Transaction Cycle"), "N")
                        End If
                        ' Outside BSE mode, colIsJointAccount ends up mirroring IS_JOINT_ACCOUNT,
                        ' replacing whatever the joint-account branches set earlier.
                        If clsenv.ConfigValues(16) <> "BSE" Then .SetRowCellValue(lnrow, .Columns.Item("colIsJointAccount"), .GetRowCellValue(lnrow, "IS_JOINT_ACCOUNT").ToString)

                        ' IS_ACTIVE_POA is reset to 0 on every pass through this block.
                        .SetRowCellValue(lnrow, .Columns.Item("IS_ACTIVE_POA"), 0)
                        ' When defaultcheck is BSE, the level is the previous row's level plus
                        ' one. For example, row 2 with row 1 at level 3 gets 4. Otherwise the
                        ' level is always 1.
                        If clsenv.FrmClientMaster_New.defaultcheck = "BSE" Then
                            .SetRowCellValue(lnrow, .Columns.Item("SECONDARY_PRIORITY_LEVEL"), (.GetRowCellValue(lnrow - 1, .Columns.Item("SECONDARY_PRIORITY_LEVEL")) + 1))
                        Else
                            .SetRowCellValue(lnrow, .Columns.Item("SECONDARY_PRIORITY_LEVEL"), 1)
                        End If
                    ElseIf locolumnname.FieldName = "Status" Then
                        ' A Status edit is honoured only while a key is blank, and it updates
                        ' BankAlias when the status is found in tbldplov.
                        If Not IsDBNull(.GetRowCellValue(lnrow, "Status")) Then
                            If clsenv.FrmClientMaster_New.ValidateEntry("tbldplov", .GetRowCellValue(lnrow, "Status"), "", "", "") Then
                                .SetRowCellValue(lnrow, .Columns.Item("BankAlias"), clsenv.FrmClientMaster_New.dpalias)
                            End If
                        End If
                    ElseIf locolumnname.FieldName = "Priority" Then
                        ' A row whose IS_ACTIVE_POA is 1 has Beni_A/c forced to N.
                        If .GetRowCellValue(lnrow, .Columns.Item("IS_ACTIVE_POA")) = 1 Then .SetRowCellValue(lnrow, .Columns.Item("Beni_A/c"), "N")
                    ElseIf locolumnname.FieldName = "PrimaryHolder" Then
                        ' In BROKER mode a non-joint row cannot keep PrimaryHolder Y.
                        If clsenv.ConfigValues(16) = "BROKER" Then
                            If .GetRowCellValue(lnrow, .Columns.Item("IS_JOINT_ACCOUNT")) = "N" And .GetRowCellValue(lnrow, .Columns.Item("PrimaryHolder")) = "Y" Then
                                .SetRowCellValue(lnrow, .Columns.Item("PrimaryHolder"), "N")
                            End If
                        End If
                    End If
                    ' These four blank-to-default fills run for every DP path that reaches this
                    ' point, including the Status, Priority and PrimaryHolder edits. Any path that
                    ' exits early skips them.
                    If .GetRowCellValue(lnrow, "BeniCode").ToString.Trim = "" Then .SetRowCellValue(lnrow, "BeniCode", "N")
                    If .GetRowCellValue(lnrow, "PrimaryHolder").ToString.Trim = "" Then .SetRowCellValue(lnrow, "PrimaryHolder", "N")
                    If .GetRowCellValue(lnrow, "Priority_POA").ToString.Trim = "" Then .SetRowCellValue(lnrow, "Priority_POA", "Y")
                    If .GetRowCellValue(lnrow, "BeniCodeUpload").ToString.Trim = "" Then .SetRowCellValue(lnrow, "BeniCodeUpload", "N")

                End With


        End Select
    End Sub

End Class
