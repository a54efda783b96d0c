' Checks the client code when the user leaves its box. It looks the code up in client_details and,
' on the account-number path, copies the matching record into the form's child panels. Every
' lookup follows the same path: the SQL is built as text with the code's quotes doubled, then
' tagged, logged and encrypted when mod_usrmnpcommondmcode is 1, then run through
' mnpCMS_applcation_data.GetRecord or DataAccessModule.GetDataTable. A rejection either sets
' e.Cancel, which keeps focus in the box, or just exits and lets focus move. Option Compare Text
' makes every string = and <> in this file case-insensitive, including the checks on mod_usraction
' and gblClientSettings(16).
Option Compare Text

Imports system.Security.Permissions
Imports DevExpress.Tutorials
Imports CCMService.Common
Imports System.Drawing.Imaging
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.Spreadsheet
Imports System.Configuration
Imports System.ComponentModel

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs the form-wide guards first, then exactly one of these paths: NSE, modify-copy,
    ''' mod_fornextcount, or the non-dummy account lookup. The depository-reuse check and the final
    ''' panel setup run only if none of the earlier branches exited.
    ''' </summary>
    Private Sub ctxtClientCode_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtClientCode.Validating

        ' Holds each SQL statement in turn. After the encryption step it holds cipher text, so
        ' every query below resets or rebuilds it before reuse.
        Dim dbl_usr_findaadharcardifexixts As String = String.Empty
        ' When no action is set, nothing is checked and the control is never cancelled. The same
        ' guard is repeated inside the Try block.
        If mod_usraction = "" Then
            Exit Sub
        End If
        If mod_usraction = ModuleActionEnum.ActionRet.UserName.MODIFY Then
            ' On modify, a blank code disables the table-method columns and then re-enables only
            ' the code box, leaving it as the one editable field. It returns without e.Cancel, so
            ' focus may still leave the box.
            If ctxtClientCode.Text.Trim() = "" Then
                Dim result As DialogResult
                result = DevExpress.XtraEditors.XtraMessageBox.Show("Please Fill Client Code", mod_usrmsg.MSG_INFO,
                                                     MessageBoxButtons.OK,
                                                     MessageBoxIcon.Error)
                ctxtClientCode.Focus()
                gblFuncMultipleTableMethodColEnableDisable(Me, False)
                ctxtClientCode.Enabled = True
                Return
            End If
        End If
        ' Enables everything again once a code is present, then locks the account type and client
        ' name. The lookups below read leAcType.EditValue, so it must not change under them.
        gblFuncMultipleTableMethodColEnableDisable(Me, True)
        leAcType.Enabled = False
        ctxtclientname.Enabled = False
        ' Doubling single quotes keeps the code inside the SQL literal: O'Neil becomes O''Neil.
        dbl_usr_findaadharcardifexixts = "Select count(*) from client_details where cd_short_name='" & ctxtClientCode.Text.Trim().Replace("'", "''") & "'"
        dbl_usr_findaadharcardifexixts += " and cd_status in  "
        ' Only NSE with an account type of 3, 5, 6 or 7 appends a status list here, and all four
        ' cases append the same list.
        If GetAppType = ApplicationTypeEnum.ActionAppType.UserName.NSE Then
            Select Case leAcType.EditValue
                Case 3
                    dbl_usr_findaadharcardifexixts += "  ('" & ClientStatusActive & "', '" & ClientStatusInactive & "','" & ClientStatusPending & "','Deactive')"
                Case 5
                    dbl_usr_findaadharcardifexixts += "  ('" & ClientStatusActive & "', '" & ClientStatusInactive & "','" & ClientStatusPending & "','Deactive')"
                Case 6
                    dbl_usr_findaadharcardifexixts += "  ('" & ClientStatusActive & "', '" & ClientStatusInactive & "','" & ClientStatusPending & "','Deactive')"
                Case 7
                    dbl_usr_findaadharcardifexixts += "  ('" & ClientStatusActive & "', '" & ClientStatusInactive & "','" & ClientStatusPending & "','Deactive')"
            End Select
        End If
        ' In mode 1 a random number from Rnd is appended as a SQL "--" line comment, so the query
        ' text differs on each call. The plain text is logged before CommonCryptoEngine.EncryptSql
        ' encrypts it with keyString. The number is also kept in the shared
        ' mod_usrmnpcommonencstring field.
        If mod_usrmnpcommondmcode = 1 Then
            mod_usrmnpcommonencstring = CStr(Rnd())
            dbl_usr_findaadharcardifexixts &= "--" & mod_usrmnpcommonencstring
            Logger.WriteLog(LogCategory.Info, "Raw Query :- " & dbl_usr_findaadharcardifexixts)
            dbl_usr_findaadharcardifexixts = CommonCryptoEngine.EncryptSql(dbl_usr_findaadharcardifexixts, keyString)
        End If

        ' GetRecord returns a string. The checks below test it against "" and, in one place,
        ' against "0".
        Dim lsv_cltstatus As String = mnpCMS_applcation_data.GetRecord(dbl_usr_findaadharcardifexixts, mod_usrmnpcommondmcode)
        ' Outside NSE, any non-empty result counts as an existing client. The handler cancels so
        ' the user must change the code.
        If GetAppType <> ApplicationTypeEnum.ActionAppType.UserName.NSE Then
            If lsv_cltstatus <> "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Client Already Present" & vbCrLf, mod_usrmsg.MSG_INFO,
                                                     MessageBoxButtons.OK,
                                                     MessageBoxIcon.Error)
                ctxtClientCode.Focus()
                e.Cancel = True
                Exit Sub
            End If
        End If

        If GetAppType = ApplicationTypeEnum.ActionAppType.UserName.NSE Then
            ' For NSE, the name must be free per isDuplicateUserName. When it returns False, the
            ' handler warns and exits without cancelling, so focus can still move.
            If isDuplicateUserName(ctxtClientCode.Text.Trim(), mnpcommonclientnumber, "", mod_usrmnpcommondmcode) = False Then
                Dim result As DialogResult
                result = DevExpress.XtraEditors.XtraMessageBox.Show("UserName already present for Other User. This User cannot be added", Me.Text)
                ctxtClientCode.Focus()
                ctxtClientCode.Enabled = True
                Exit Sub
            End If
        End If

        Dim pan_status As String = String.Empty
        Dim idf_cd As String = String.Empty
        Try
            If mod_usraction = "" Then
                Exit Sub
            End If
            ' Approval stops here, after the duplicate checks above have already run, so nothing
            ' below fills or locks the panels.
            If mod_usraction = ModuleActionEnum.ActionRet.UserName.APPROVE Then
                Exit Sub
            End If
            ' NSE always ends in this block. An empty first result is reported as an existing
            ' client and cancelled; any other result just exits. NSE therefore never reaches the
            ' record filling or the depository check.
            If GetAppType = ApplicationTypeEnum.ActionAppType.UserName.NSE Then
                If lsv_cltstatus = "" Then
                    Dim result As DialogResult
                    result = DevExpress.XtraEditors.XtraMessageBox.Show("Client Already Present", mod_usrmsg.MSG_INFO,
                                                         MessageBoxButtons.OK,
                                                         MessageBoxIcon.Error)
                    ctxtClientCode.Focus()
                    e.Cancel = True
                    Exit Sub
                End If
                Exit Sub
            End If

            ' Modify on a client-master copy of an NSEUCC activity freezes the code. It re-runs
            ' the general-info panel's name, email, PAN, date and phone rules on the values
            ' already loaded, then stops.
            If mod_usraction = ModuleActionEnum.ActionRet.UserName.MODIFY And gblClientSettings(16) = "CLIENTMASTERCOPY" And nseud_activitytype = "NSEUCC" Then
                ctxtClientCode.Enabled = False
                loUsrGenInfo.forestRuleListFun(loUsrGenInfo.ctxtGenfirstname, e)
                loUsrGenInfo.forestRuleFun(loUsrGenInfo.ctxtGenmiddlename, e)
                loUsrGenInfo.forestRuleLastNameFun(loUsrGenInfo.ctxtGenlastname, e)
                loUsrGenInfo.mandateEmailFun(loUsrGenInfo.ctxtGencorreemail, e)
                loUsrGenInfo.mandatepanFun(loUsrGenInfo.ctxtGenpan, e)
                loUsrGenInfo.setvaliddateFun(loUsrGenInfo.ctxtGenpan, e)
                loUsrGenInfo.mandateMobilenoFun(loUsrGenInfo.ctxtGenmobileno, e)
                loUsrGenInfo.setMobilenoFun(loUsrGenInfo.ctxtGenmobileno, e)
                loUsrGenInfo.setOfficenoFun(loUsrGenInfo.ctxtGenofficeno, e)
                Exit Sub
            End If
            ' When mod_fornextcount is "YES", uniqueness is checked again with Active, Inactive
            ' and Closed statuses, so even a closed client's code is refused.
            If mod_fornextcount = "YES" Then
                dbl_usr_findaadharcardifexixts = "Select count(*) from client_details where cd_short_name='" & ctxtClientCode.Text.Trim().Replace("'", "''") & "'"
                dbl_usr_findaadharcardifexixts += " and cd_status in  ('" & ClientStatusActive & "','" & ClientStatusInactive & "', '" & ClientStatusClosed & "') "

                If mod_usrmnpcommondmcode = 1 Then
                    mod_usrmnpcommonencstring = CStr(Rnd())
                    dbl_usr_findaadharcardifexixts &= "--" & mod_usrmnpcommonencstring
                    Logger.WriteLog(LogCategory.Info, "Raw Query :- " & dbl_usr_findaadharcardifexixts)
                    dbl_usr_findaadharcardifexixts = CommonCryptoEngine.EncryptSql(dbl_usr_findaadharcardifexixts, keyString)
                End If

                lsv_cltstatus = mnpCMS_applcation_data.GetRecord(dbl_usr_findaadharcardifexixts, mod_usrmnpcommondmcode)
                If lsv_cltstatus <> "" Then
                    Dim result As DialogResult
                    result = DevExpress.XtraEditors.XtraMessageBox.Show("Client Already Present" & vbCrLf, mod_usrmsg.MSG_INFO,
                                                         MessageBoxButtons.OK,
                                                         MessageBoxIcon.Error)
                    ctxtClientCode.Focus()
                    e.Cancel = True
                    Exit Sub
                End If
            Else
                ' For real (non-dummy) accounts, the code must exist as an id number with dp id
                ' 12, POA flag Y and the chosen account type. Two count checks run before the
                ' detail row is read.
                If Not dummyid Then
                    dbl_usr_findaadharcardifexixts = String.Empty
                    dbl_usr_findaadharcardifexixts = "Select count(*) from client_details where cd_dp_id='12' and cd_poa_flag='Y' and cd_id_number='" & ctxtClientCode.Text.Trim().Replace("'", "''") & "'"
                    dbl_usr_findaadharcardifexixts &= " and cd_ac_type='" & leAcType.EditValue & "' "

                    If mod_usrmnpcommondmcode = 1 Then
                        mod_usrmnpcommonencstring = CStr(Rnd())
                        dbl_usr_findaadharcardifexixts &= "--" & mod_usrmnpcommonencstring
                        Logger.WriteLog(LogCategory.Info, "Raw Query :- " & dbl_usr_findaadharcardifexixts)
                        dbl_usr_findaadharcardifexixts = CommonCryptoEngine.EncryptSql(dbl_usr_findaadharcardifexixts, keyString)
                    End If

                    lsv_cltstatus = mnpCMS_applcation_data.GetRecord(dbl_usr_findaadharcardifexixts, mod_usrmnpcommondmcode)
                    ' An empty result clears the box and exits without e.Cancel, so the user
                    ' leaves with no code entered instead of being held in the box.
                    If lsv_cltstatus = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Account Number not present", mod_usrmsg.MSG_INFO,
                                                             MessageBoxButtons.OK,
                                                             MessageBoxIcon.Error)
                        ctxtClientCode.Text = ""
                        Exit Sub
                    End If

                    dbl_usr_findaadharcardifexixts = String.Empty
                    ' This repeats the first query's text but rejects on "0" instead of "".
                    ' Together the two checks cover both ways an empty count can come back.
                    dbl_usr_findaadharcardifexixts = "select count(*) from client_Details where cd_dp_id='12' and cd_poa_flag='Y' and cd_id_number='" & ctxtClientCode.Text.Trim().Replace("'", "''") & "'"
                    dbl_usr_findaadharcardifexixts &= " and cd_ac_type='" & leAcType.EditValue & "' "

                    If mod_usrmnpcommondmcode = 1 Then
                        mod_usrmnpcommonencstring = CStr(Rnd())
                        dbl_usr_findaadharcardifexixts &= "--" & mod_usrmnpcommonencstring
                        Logger.WriteLog(LogCategory.Info, "Raw Query :- " & dbl_usr_findaadharcardifexixts)
                        dbl_usr_findaadharcardifexixts = CommonCryptoEngine.EncryptSql(dbl_usr_findaadharcardifexixts, keyString)
                    End If

                    lsv_cltstatus = mnpCMS_applcation_data.GetRecord(dbl_usr_findaadharcardifexixts, mod_usrmnpcommondmcode)
                    ' Rejection works as in the first check: the box is cleared and focus is free
                    ' to move.
                    If lsv_cltstatus = "0" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Account Number Category not present", mod_usrmsg.MSG_INFO,
                                                             MessageBoxButtons.OK,
                                                             MessageBoxIcon.Error)
                        ctxtClientCode.Text = ""
                        Exit Sub
                    End If

                    dbl_usr_findaadharcardifexixts = String.Empty
                    ' Builds the detail query from fixed fragments, then filters on the same
                    ' escaped code and account type used in the count checks.
                    dbl_usr_findaadharcardifexixts = "<client detail query 1>"
                    dbl_usr_findaadharcardifexixts += "<client detail query 2>"
                    dbl_usr_findaadharcardifexixts += "<client detail query 3>"
                    dbl_usr_findaadharcardifexixts += "<client detail query 4>"
                    dbl_usr_findaadharcardifexixts += "<client detail query 5>"
                    dbl_usr_findaadharcardifexixts += "<client detail query 6>"
                    dbl_usr_findaadharcardifexixts += "<client detail query 7>"
                    dbl_usr_findaadharcardifexixts = dbl_usr_findaadharcardifexixts & "<client code filter>" & ctxtClientCode.Text.Trim().Replace("'", "''") & "<client code filter end>"
                    dbl_usr_findaadharcardifexixts &= "<account type filter>" & leAcType.EditValue & "' "

                    If mod_usrmnpcommondmcode = 1 Then
                        mod_usrmnpcommonencstring = CStr(Rnd())
                        dbl_usr_findaadharcardifexixts &= "--" & mod_usrmnpcommonencstring
                        Logger.WriteLog(LogCategory.Info, "Raw Query :- " & dbl_usr_findaadharcardifexixts)
                        dbl_usr_findaadharcardifexixts = CommonCryptoEngine.EncryptSql(dbl_usr_findaadharcardifexixts, keyString)
                    End If

                    Dim rep_invnamedata As DataTable
                    ' idf_cd is still empty when passed here, and the database name, schema and
                    ' first parameter come from the shared mod_usrdb fields.
                    rep_invnamedata = DataAccessModule.GetDataTable(dbl_usr_findaadharcardifexixts, mod_usrdbname, mod_usrdbschema, mod_usrdbparams(0), idf_cd, mod_usrmnpcommondmcode)
                    With rep_invnamedata
                        ' A Nothing table skips all filling but falls through to count_flag and
                        ' the depository check. Zero rows instead cancels validation.
                        If rep_invnamedata IsNot Nothing Then
                            If .Rows.Count = 0 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("<client details not found>", mod_usrmsg.MSG_INFO,
                                                                     MessageBoxButtons.OK,
                                                                     MessageBoxIcon.Error)
                                rep_invnamedata.Dispose()
                                ctxtClientCode.Focus()
                                e.Cancel = True
                                Exit Sub
                            End If
                            ' First, middle and last name come from cd_name, cd_name2 and cd_name3
                            ' in that order. The same three columns feed the LD individual names
                            ' further down.
                            loUsrGenInfo.ctxtGenfirstname.Text = .Rows(0)("cd_name").ToString().Trim()
                            loUsrGenInfo.ctxtGenmiddlename.Text = .Rows(0)("cd_name2").ToString().Trim()
                            loUsrGenInfo.ctxtGenlastname.Text = .Rows(0)("cd_name3").ToString().Trim()
                            ' The unmasked PAN is kept in AccessibleDescription while Text shows
                            ' the masked form. Email and mobile use the same pair below, so code
                            ' needing the real value must read AccessibleDescription.
                            loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = .Rows(0)("<pan column>").ToString().Trim()
                            loUsrGenInfo.ctxtGenpan.Text = gblFuncMaskValue("<pan mask>", .Rows(0)("<pan column>").ToString().Trim())
                            ' The syvirio setting leaves the contact fields unfilled, unlocked
                            ' and unvalidated.
                            If gblClientSettings(16) <> ApplicationTypeEnum.ActionAppType.UserName.syvirio Then
                                loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription = .Rows(0)("<email column>").ToString().Trim()
                                loUsrGenInfo.ctxtGencorreemail.Text = gblFuncMaskValue("<email mask>", .Rows(0)("<email column>").ToString().Trim())
                                loUsrGenInfo.ctxtGenresidence.Text = .Rows(0)("<residence column>").ToString().Trim()
                                loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription = .Rows(0)("<mobile column>").ToString().Trim()
                                loUsrGenInfo.ctxtGenmobileno.Text = gblFuncMaskValue("<mobile mask>", .Rows(0)("<mobile column>").ToString().Trim())
                                loUsrGenInfo.ctxtGenofficeno.Text = .Rows(0)("<office phone column>").ToString().Trim()
                            End If
                            ' One own-code column fills both the LD own code and the terminal ID.
                            loUsrLDDetails.ctxtldowncode.Text = .Rows(0)("<own code column>").ToString().Trim()
                            loUsrLDDetails.ctxtldterminalID.Text = .Rows(0)("<own code column>").ToString().Trim()
                            loUsrSpecDetails.ctxtRMCode.Text = .Rows(0)("<rm code column>").ToString().Trim()
                            loUsrLDDetails.ctxtldintroducercode.Text = .Rows(0)("<introducer column>").ToString().Trim()
                            ' Only this setting copies the branch and marks the KRA IPV flag as
                            ' NSEUCC. It also maps the internet-trading column onto the LD
                            ' internet-trading fields.
                            If gblClientSettings(16) = "<setting value 1>" Then
                                loUsrGenInfo.ctxtGenCommonBranch.Text = .Rows(0)("<branch column>").ToString().Trim()
                                loUsrKRADetails.lefhkraipvflag.Text = "NSEUCC"
                                loUsrKRADetails.lefhkraipvflag.EditValue = "NSEUCC"
                                ' The column is upper-cased before comparison. A value matching
                                ' neither branch leaves the internet-trading fields as they were.
                                If .Rows(0)("<internet trading column>").ToString().Trim().ToUpper() = "<internet trading yes>" Then
                                    loUsrLDDetails.ctxtldinternettradingclient.Text = "NSEUCC"
                                    loUsrLDDetails.leldinternetsoftwareprovider.Text = "<software provider name>"
                                    loUsrLDDetails.leldinternetsoftwareprovider.EditValue = "<software provider code>"
                                ElseIf .Rows(0)("<internet trading column>").ToString().Trim().ToUpper() = "<internet trading no>" Then
                                    loUsrLDDetails.ctxtldinternettradingclient.Text = "YES"
                                    loUsrLDDetails.leldinternetsoftwareprovider.Text = "<software provider name>"
                                    loUsrLDDetails.leldinternetsoftwareprovider.EditValue = "<software provider code>"
                                End If
                            End If
                            ' Names loaded from the record are locked so they stay equal to the
                            ' stored client.
                            loUsrGenInfo.ctxtGenfirstname.Enabled = False
                            loUsrGenInfo.ctxtGenmiddlename.Enabled = False
                            loUsrGenInfo.ctxtGenlastname.Enabled = False
                            If gblClientSettings(16) <> ApplicationTypeEnum.ActionAppType.UserName.syvirio Then
                                loUsrGenInfo.ctxtGenresidence.Enabled = False
                                loUsrGenInfo.ctxtGenofficeno.Enabled = False
                                loUsrGenInfo.ctxtGenresidence.Enabled = False
                                loUsrGenInfo.ctxtGenofficeno.Enabled = False
                            End If
                            ' The account type behaves as a sum of 1 (LD), 2 (CDSL panel) and 4
                            ' (NSDL panel); each case fills the branch on every panel in its sum.
                            ' For example, type 5 = 1 + 4 fills the LD and NSDL branches, and type
                            ' 7 fills all three.
                            Select Case leAcType.EditValue
                                Case 1
                                    loUsrLDDetails.ctxtldbranchcode.Text = .Rows(0)("<branch column>").ToString().Trim()
                                Case 2
                                    loUsrCDSLDetails.ctxtcdslbranchcode.Text = .Rows(0)("<branch column>").ToString().Trim()
                                Case 3
                                    loUsrLDDetails.ctxtldbranchcode.Text = .Rows(0)("<branch column>").ToString().Trim()
                                    loUsrCDSLDetails.ctxtcdslbranchcode.Text = .Rows(0)("<branch column>").ToString().Trim()
                                Case 4
                                    loUsrNSDLDetails.ctxtnsdlbranch.Text = .Rows(0)("<branch column>").ToString().Trim()
                                Case 5
                                    loUsrLDDetails.ctxtldbranchcode.Text = .Rows(0)("<branch column>").ToString().Trim()
                                    loUsrNSDLDetails.ctxtnsdlbranch.Text = .Rows(0)("<branch column>").ToString().Trim()
                                Case 6
                                    loUsrCDSLDetails.ctxtcdslbranchcode.Text = .Rows(0)("<branch column>").ToString().Trim()
                                    loUsrNSDLDetails.ctxtnsdlbranch.Text = .Rows(0)("<branch column>").ToString().Trim()
                                Case 7
                                    loUsrLDDetails.ctxtldbranchcode.Text = .Rows(0)("<branch column>").ToString().Trim()
                                    loUsrCDSLDetails.ctxtcdslbranchcode.Text = .Rows(0)("<branch column>").ToString().Trim()
                                    loUsrNSDLDetails.ctxtnsdlbranch.Text = .Rows(0)("<branch column>").ToString().Trim()
                            End Select
                            ' These are exactly the types that include 1 in that sum, so only
                            ' accounts with an LD part get the LD individual names.
                            If leAcType.EditValue = 1 _
                                Or leAcType.EditValue = 3 _
                                Or leAcType.EditValue = 5 _
                                Or leAcType.EditValue = 7 Then
                                loUsrLDDetails.ctxtldindividualfirstname.Text = .Rows(0)("cd_name").ToString().Trim()
                                loUsrLDDetails.ctxtldindividualmiddlename.Text = .Rows(0)("cd_name2").ToString().Trim()
                                loUsrLDDetails.ctxtldindividuallastname.Text = .Rows(0)("cd_name3").ToString().Trim()
                            End If

                            ' Runs the general-info field rules on the values just filled. The
                            ' contact rules and the move to the prefix box are skipped under
                            ' syvirio, matching the fields left unfilled above.
                            loUsrGenInfo.forestRuleListFun(loUsrGenInfo.ctxtGenfirstname, e)
                            loUsrGenInfo.forestRuleFun(loUsrGenInfo.ctxtGenmiddlename, e)
                            loUsrGenInfo.forestRuleLastNameFun(loUsrGenInfo.ctxtGenlastname, e)
                            loUsrGenInfo.mandatepanFun(loUsrGenInfo.ctxtGenpan, e)
                            loUsrGenInfo.setvaliddateFun(loUsrGenInfo.ctxtGenpan, e)
                            If gblClientSettings(16) <> ApplicationTypeEnum.ActionAppType.UserName.syvirio Then
                                loUsrGenInfo.mandateEmailFun(loUsrGenInfo.ctxtGencorreemail, e)
                                loUsrGenInfo.resihasFun(loUsrGenInfo.ctxtGenresidence, e)
                                loUsrGenInfo.mandateMobilenoFun(loUsrGenInfo.ctxtGenmobileno, e)
                                loUsrGenInfo.setMobilenoFun(loUsrGenInfo.ctxtGenmobileno, e)
                                loUsrGenInfo.setOfficenoFun(loUsrGenInfo.ctxtGenofficeno, e)
                                loUsrGenInfo.leGenprefix.Focus()
                            End If
                            ' The table is disposed only on this success path and on the zero-rows
                            ' path.
                            rep_invnamedata.Dispose()
                        End If
                    End With
                End If
            End If
            ' Counts each pass that reaches this point: the mod_fornextcount path with no
            ' duplicate, the dummy path, and the account lookup once it has filled or found no
            ' table.
            count_flag += 1
            ' Checks that the code is not already used in a depository, skipped for type 1 and for
            ' this setting. The type groups follow the same sum: 2/3 check the first depository,
            ' 4/5 the second, 6/7 both.
            If gblClientSettings(16) <> "<setting value 2>" Then
                If leAcType.EditValue <> 1 Then
                    If leAcType.EditValue = 2 Or leAcType.EditValue = 3 Then
                        dbl_usr_findaadharcardifexixts = String.Empty
                        dbl_usr_findaadharcardifexixts = "<first depository query 1>"
                        dbl_usr_findaadharcardifexixts += "<first depository query 2>"
                        dbl_usr_findaadharcardifexixts = dbl_usr_findaadharcardifexixts & "<first depository code filter>" & ctxtClientCode.Text.Trim().Replace("'", "''") & "'"
                        ' pan_status names the depository checked, and the rejection message below
                        ' appends it.
                        pan_status = "<first depository>"
                    ElseIf leAcType.EditValue = 4 Or leAcType.EditValue = 5 Then
                        dbl_usr_findaadharcardifexixts = String.Empty
                        dbl_usr_findaadharcardifexixts = "<second depository query 1>"
                        dbl_usr_findaadharcardifexixts += "<second depository query 2>"
                        dbl_usr_findaadharcardifexixts = dbl_usr_findaadharcardifexixts & "<second depository code filter>" & ctxtClientCode.Text.Trim().Replace("'", "''") & "<client code filter end>"
                        pan_status = "<second depository>"
                    ElseIf leAcType.EditValue = 6 Or leAcType.EditValue = 7 Then
                        ' For types 6 and 7, the first and second depository queries are joined
                        ' into one statement, each filtered on the same escaped code.
                        dbl_usr_findaadharcardifexixts = String.Empty
                        dbl_usr_findaadharcardifexixts = "<both depositories query 1>"
                        dbl_usr_findaadharcardifexixts += "<both depositories query 2>"
                        dbl_usr_findaadharcardifexixts = dbl_usr_findaadharcardifexixts & "<first depository code filter>" & ctxtClientCode.Text.Trim().Replace("'", "''") & "<client code filter end>"
                        dbl_usr_findaadharcardifexixts += "<both depositories query 3>"
                        dbl_usr_findaadharcardifexixts += "<both depositories query 4>"
                        dbl_usr_findaadharcardifexixts += "<second depository query 2>"
                        dbl_usr_findaadharcardifexixts = dbl_usr_findaadharcardifexixts & "<second depository code filter>" & ctxtClientCode.Text.Trim().Replace("'", "''") & "<client code filter end>"
                        pan_status = "<both depositories>"
                    End If

                    ' Same tag, log and encrypt step as the earlier queries, applied to whichever
                    ' depository query was built.
                    If mod_usrmnpcommondmcode = 1 Then
                        mod_usrmnpcommonencstring = CStr(Rnd())
                        dbl_usr_findaadharcardifexixts &= "--" & mod_usrmnpcommonencstring
                        Logger.WriteLog(LogCategory.Info, "Raw Query :- " & dbl_usr_findaadharcardifexixts)
                        dbl_usr_findaadharcardifexixts = CommonCryptoEngine.EncryptSql(dbl_usr_findaadharcardifexixts, keyString)
                    End If

                    lsv_cltstatus = mnpCMS_applcation_data.GetRecord(dbl_usr_findaadharcardifexixts, mod_usrmnpcommondmcode)
                    ' Any non-empty result means the code is already used in the named depository,
                    ' and validation is cancelled.
                    If lsv_cltstatus <> "" Then
                        Dim result As DialogResult
                        result = DevExpress.XtraEditors.XtraMessageBox.Show("<client code already used in >" & pan_status, mod_usrmsg.MSG_INFO,
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Error)
                        ctxtClientCode.Focus()
                        e.Cancel = True
                        Exit Sub
                    End If
                End If
            End If
            ' Reached only when every check passed. Focus moves to the prefix box and the general
            ' panel's validation provider is switched on for the fields filled above.
            loUsrGenInfo.leGenprefix.Focus()
            loUsrGenInfo.DxValidationProvider1.EnableValidation()
            ' Under this setting, the listed KRA and stock-holding fields are locked. Only users
            ' who are not makers can still tick the create-dummy-record box.
            If gblClientSettings(16) = "<setting value 1>" Then
                loUsrGenInfo.chkalbkclient.Enabled = False
                loUsrKRADetails.ctxtIPVEMPCode.Enabled = False
                loUsrKRADetails.ctxtIPVBranch.Enabled = False
                loUsrStockHolding.lestockkaf.Enabled = False
                loUsrStockHolding.leStockNriCategory.Enabled = False
                loUsrStockHolding.lestockkaf.ReadOnly = True
                loUsrStockHolding.ctxtDepositBankCode.ReadOnly = True
                If mod_usrlevel = UserLevelType.Maker Then
                    loUsrGenInfo.chkcreatedummyrecord.Enabled = False
                Else
                    loUsrGenInfo.chkcreatedummyrecord.Enabled = True
                End If
            End If
        Catch ex As Exception
            ' Any exception is passed to ErrHandler. e.Cancel is left unset, so the code box is
            ' not held.
            ErrHandler(ex, Nothing)
        End Try
    End Sub

End Class
