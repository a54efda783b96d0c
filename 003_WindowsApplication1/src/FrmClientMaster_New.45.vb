' Validates one entry of the client master form per call: a code word picks which lookup to run,
' the matching master table is queried with values from the argument list or from the form's user
' controls (LD, CDSL, NSDL, multi-firm, general), and the result comes back as a Boolean. Many
' checks also write a looked-up name into a label or text box, move focus, clear a bad entry, or
' set form-level fields such as mlSubBrokerValid, gnReferenceBroker, lccDSLzocname and mcPoaName.
' Option Compare Text makes every "=" and Select Case string comparison in this file
' case-insensitive.
Option Compare Text

Imports CCMService
Imports CCMService.Common
Imports System.Resources
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Columns
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.CallType
Imports Renci.SshNet
Imports TORVEDOR
Imports DevExpress.CodeParser.VB
Imports DevExpress.XtraExport.Helpers
Imports DevExpress.Spreadsheet

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs the check named by mcCheckValue and returns True only when that check's lookup finds a
    ''' row or its rule holds. mcText is usually the code being validated. mcTooltip is reused per
    ''' check as a firm code, a field label, or a selector for which box to fill. lccalledfrom and
    ''' lcaddvalue1 are read by only a few checks. mcTooltip is ByRef, so FIRMNAME and BROKERSUBCODE
    ''' can hand a filled-in firm code back to the caller.
    ''' </summary>
    Public Function ValidateEntry(mcCheckValue As String, Optional mcText As String = "", Optional ByRef mcTooltip As String = "", Optional lccalledfrom As String = "", Optional lcaddvalue1 As String = "") As Boolean
        ' Starts as False, so any path that never assigns it returns False: an unknown check name,
        ' a skipped check, a Nothing data table, or an exception thrown before the assignment.
        Dim llValidEntry As Boolean
        Dim lcSQLScript As String = ""
        Dim lcErrorMsg As String = ""

        ' In dummy-record mode, for any firm type other than gccDWS, every check except FIRMNAME
        ' returns True at once without touching the database. Because of the And, both conditions
        ' are always evaluated.
        If loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Checked And goRegistry.FirmType <> gccDWS Then
            If mcCheckValue <> "FIRMNAME" Then
                llValidEntry = True
                GoTo EndProc
            End If
        End If

        ' Everything below sits inside one Try, so a failure in query building, in the fetch, or
        ' on a null EditValue is logged and ends the call instead of propagating to the caller.
        Try
            Dim ldt1 As DataTable
            Dim lcResult As String
            ' Matching here is case-insensitive under Option Compare Text, so "pincode" selects
            ' the same branch as "PINCODE". Each call runs exactly one branch.
            Select Case mcCheckValue
                Case "CORRECOUNTRY"
                    lcSQLScript = String.Empty
                    ' The left join keeps every CCSAcorre row whether or not the country master
                    ' has a live entry for it. Existence is therefore decided by CCSAcorre alone,
                    ' and the master only supplies the trimmed description.
                    lcSQLScript = lcSQLScript + "select distinct a.CCcountrycode,rtrim(b.CCcountrydesc) CCcountryname from CCMcorre..CCSAcorre a left join (select distinct CCcountrycode,CCcountrydesc from ccmmaster..CCMcountry where isnull(deleted,0)=0 ) b on a.CCcountrycode=b.CCcountrycode  where a.cccountrycode='" + SqlText(mcText) + "'"
                    ' When encryption is on, a fresh Rnd() value is stored in goRegistry.RandomKey
                    ' and appended after "--". The server ignores it as a comment, but it changes
                    ' the statement text. The plain SQL is logged before encryption, so logging
                    ' happens only in this mode. Anything appended after this point would fall
                    ' inside the comment, so the filter must be complete first. The same block
                    ' recurs in every later case that queries.
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ' FetchDataTable reports problems through lcErrorMsg and may return Nothing.
                    ' In that case the row check and its message are skipped, and the check
                    ' returns False silently.
                    ldt1 = FetchDataTable(lcSQLScript, goRegistry.ConnectionString, goRegistry.BranchCode, goRegistry.ServiceInfo(0), lcErrorMsg, goRegistry.Encryption)
                    If Not ldt1 Is Nothing Then
                        If ldt1.Rows.Count > 0 Then
                            llValidEntry = True
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("Correspondence Country Code  not Exist in Master...", gccAppName)
                            llValidEntry = False
                            ' The tooltip picks which country box regains focus after a miss.
                            ' Under Option Compare Text, "CORRECO" also matches; any other value,
                            ' including blank, sends focus to the permanent country box.
                            If mcTooltip = "Correco" Then
                                loUsrGenInfo.ctxtGencorrecountry.Focus()
                            Else
                                loUsrGenInfo.ctxtGenpermcountry.Focus()
                            End If
                        End If
                        ldt1.Dispose()
                    End If
                    ldt1 = Nothing
                Case "LDBOBRANCHCODE"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select Branchcode,Branchname from bse..BSEmBranch where Deleted=0"
                    ' Both filters come straight from the LD control: the branch box and the firm
                    ' lookup's EditValue. A null EditValue throws on ToString, and the catch turns
                    ' that into False.
                    lcSQLScript = lcSQLScript + " and upper(Branchcode)='" + SqlText(loUsrLDDetails.ctxtldbranchcode.Text) + "' and upper(brokersubcode) ='" + SqlText(loUsrLDDetails.leldfirmname.EditValue.ToString().Trim) + "'"
                    lcSQLScript += " order by Branchcode"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ldt1 = FetchDataTable(lcSQLScript, goRegistry.ConnectionString, goRegistry.BranchCode, goRegistry.ServiceInfo(0), lcErrorMsg, goRegistry.Encryption)
                    If Not ldt1 Is Nothing Then
                        If ldt1.Rows.Count > 0 Then
                            loUsrLDDetails.lblldbranchname.Visible = True
                            ' The name is shown with one leading space and padded to 20
                            ' characters. For example, "Main" becomes " Main" followed by 16
                            ' spaces, 21 characters in all.
                            loUsrLDDetails.lblldbranchname.Text = " " + ldt1.Rows(0)("BranchName").ToString.PadRight(20)
                            llValidEntry = True
                        Else
                            ' On a miss, the branch code and its name label are both cleared
                            ' before focus returns. This leaves no stale name beside an empty
                            ' code.
                            Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Branch Not Exist for LD, try another..", gccAppName)
                            llValidEntry = False
                            loUsrLDDetails.ctxtldbranchcode.Text = ""
                            loUsrLDDetails.lblldbranchname.Text = ""
                            loUsrLDDetails.ctxtldbranchcode.Focus()
                        End If
                        ldt1.Dispose()
                    End If
                    ldt1 = Nothing
                Case "LDBOFAMILYCODE"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select FamilyCode,FamilyName from bse..BSEMFamily where deleted=0 "
                    ' The family is validated against the branch currently in the LD branch box.
                    ' The branch must be entered first, or the lookup is filtered by an empty
                    ' branch code.
                    lcSQLScript = lcSQLScript + " and upper(Familycode)='" + SqlText(loUsrLDDetails.ctxtldfamilycode.Text) + "' and upper(Branchcode)='" + SqlText(loUsrLDDetails.ctxtldbranchcode.Text) + "' and upper(brokersubcode) ='" + SqlText(loUsrLDDetails.leldfirmname.EditValue.ToString().Trim) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ldt1 = FetchDataTable(lcSQLScript, goRegistry.ConnectionString, goRegistry.BranchCode, goRegistry.ServiceInfo(0), lcErrorMsg, goRegistry.Encryption)
                    If Not ldt1 Is Nothing Then
                        If ldt1.Rows.Count > 0 Then
                            loUsrLDDetails.lblldfamilyname.Text = ldt1.Rows(0)("FamilyName").ToString()
                            llValidEntry = True
                        Else
                            Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Family Not Exist for LD, try another..", gccAppName)
                            llValidEntry = False
                            loUsrLDDetails.ctxtldfamilycode.Text = ""
                            loUsrLDDetails.ctxtldfamilycode.Focus()
                        End If
                        ldt1.Dispose()
                    End If
                    ldt1 = Nothing
                Case "LDBOSUBGROUPCODE"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select SubBrokercode,SubBrokerName from bse..BSESubBroker where Deleted=0"
                    ' The Branchcode column is compared with the LD branch code box here and
                    ' brokersubcode with the firm code below. A row qualifies only when both match.
                    lcSQLScript = lcSQLScript + " and upper(Branchcode)='" + SqlText(loUsrLDDetails.ctxtldbranchcode.Text) + "'"
                    ' The subgroup code comes from the LD subgroup box. Together with the branch
                    ' and firm filters, all three must match one live BSESubBroker row.
                    lcSQLScript = lcSQLScript + " and upper(SubBrokercode)='" + SqlText(loUsrLDDetails.ctxtldsubgroup.Text) + "'"
                    lcSQLScript = lcSQLScript + " and upper(brokersubcode) ='" + SqlText(loUsrLDDetails.leldfirmname.EditValue.ToString) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ldt1 = FetchDataTable(lcSQLScript, goRegistry.ConnectionString, goRegistry.BranchCode, goRegistry.ServiceInfo(0), lcErrorMsg, goRegistry.Encryption)
                    If Not ldt1 Is Nothing Then
                        If ldt1.Rows.Count > 0 Then
                            ' Only the name column is shown. The code typed by the user is left as
                            ' entered.
                            loUsrLDDetails.lblldsubgroupname.Text = ldt1.Rows(0)("SubBrokerName").ToString()
                            llValidEntry = True
                        Else
                            Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Subgroup Not Exist for Ld, Try Another...", gccAppName)
                            llValidEntry = False
                            loUsrLDDetails.ctxtldsubgroup.Text = ""
                            loUsrLDDetails.ctxtldsubgroup.Focus()
                        End If
                        ldt1.Dispose()
                    End If
                    ldt1 = Nothing
                Case "FIRMNAME"
                    ' When the caller passes no firm in mcTooltip, the LD firm is substituted.
                    ' Because the parameter is ByRef, the caller's variable now holds that firm
                    ' code too.
                    If mcTooltip.Trim = "" Then
                        mcTooltip = loUsrLDDetails.leldfirmname.EditValue.ToString().Trim
                    End If
                    lcSQLScript = String.Empty
                    lcSQLScript += "select distinct rtrim(Code) Code from "
                    lcSQLScript += "cdsl.. BETBenp"
                    ' mcTooltip is matched against the prefix column and mcText against code in
                    ' cdsl..BETBenp. The check passes when the depository code exists under that
                    ' firm prefix.
                    lcSQLScript = lcSQLScript + " where upper(rtrim(prefix))= '" + SqlText(mcTooltip) + "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(code)) ='" + SqlText(mcText) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ldt1 = FetchDataTable(lcSQLScript, goRegistry.ConnectionString, goRegistry.BranchCode, goRegistry.ServiceInfo(0), lcErrorMsg, goRegistry.Encryption)
                    If Not ldt1 Is Nothing Then
                        If ldt1.Rows.Count > 0 Then
                            loUsrLDDetails.lblldDepositoryname.Visible = True
                            ' A firm equal to the LD firm updates the LD depository label. Any
                            ' other firm is treated as the multi-firm panel. Either label is
                            ' written only when mcText still equals that panel's DP ID box, so a
                            ' lookup for another value shows nothing.
                            If mcTooltip = loUsrLDDetails.leldfirmname.EditValue.ToString().Trim Then
                                If mcText = loUsrLDDetails.ctxtdpid.Text.Trim Then
                                    loUsrLDDetails.lblldDepositoryname.Text = ldt1.Rows(0)("Code").ToString().PadLeft(26)
                                End If
                            Else
                                loUsrMultiFirm.lblmfdpname.Visible = True
                                If mcText = loUsrMultiFirm.ctxtMFDPID.Text.Trim Then
                                    ' The multi-firm label is moved to a fixed position before
                                    ' being filled. The code is right-aligned to 26 characters, so
                                    ' an 8-character code gets 18 leading spaces.
                                    loUsrMultiFirm.lblmfdpname.Location = New System.Drawing.Point(650, 12)
                                    loUsrMultiFirm.lblmfdpname.Text = ldt1.Rows(0)("Code").ToString().PadLeft(26)
                                End If
                            End If
                            llValidEntry = True
                        Else
                            ' This message omits the caption argument, unlike the others. The box
                            ' is cleared and refocused only when the caller passed "Multicds" as
                            ' mcTooltip; other callers keep the rejected value.
                            Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Code " + mcText + "   - not found in depository with selected firm ")
                            llValidEntry = False
                            If mcTooltip = "Multicds" Then
                                loUsrLDDetails.lblldDepositoryname.Visible = False
                                loUsrLDDetails.ctxtdpid.Text = ""
                                loUsrLDDetails.ctxtdpid.Focus()
                            End If
                        End If
                        ldt1.Dispose()
                    End If
                    ldt1 = Nothing
                Case "BROKERSUBCODE"
                    ' A blank mcTooltip falls back to the LD firm, and the ByRef parameter passes
                    ' that value back to the caller.
                    If mcTooltip = "" Then
                        mcTooltip = loUsrLDDetails.leldfirmname.EditValue.ToString().Trim
                    End If
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select distinct rtrim(subbrokercode) SubBrokercode,rtrim(subbrokername) subbrokername from "
                    ' The same firm value is required in three columns at once: brokersubcode,
                    ' prefix and accounttype. mcText is matched against brokercode.
                    lcSQLScript = lcSQLScript + "bse..BSESubbroker where upper(rtrim(brokersubcode)) ='" + SqlText(mcTooltip) + "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(brokercode)) ='" + SqlText(mcText) + "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(prefix)) ='" + SqlText(mcTooltip) + "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(accounttype)) ='" + SqlText(mcTooltip) + "'"
                    lcSQLScript += " and isnull(deleted,0)=0"
                    lcSQLScript += " order by subbrokercode"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ' This check reports through mlSubBrokerValid, not the return value.
                    ' llValidEntry is never assigned here, so the function itself returns False.
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    ' No row found: valid only when mnSubBrokerFirst and mnSubBrokerSecond differ.
                    ' A row found: valid only when they are equal. For example, with both at 2, a
                    ' hit gives True and a miss gives False; with 2 and 3 the outcomes reverse.
                    If lcResult = "" Then
                        mlSubBrokerValid = Not (mnSubBrokerFirst = mnSubBrokerSecond)
                    Else
                        mlSubBrokerValid = mnSubBrokerFirst = mnSubBrokerSecond
                    End If
                Case "LDRELATION"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select code from bse..BSELdRelation Where "
                    ' EditValue is passed as an Object, so SqlText converts it. A null firm yields
                    ' an empty filter here instead of an exception.
                    lcSQLScript &= "upper(Rtrim(brokersubcode))='" & SqlText(loUsrLDDetails.leldfirmname.EditValue) & "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(code))='" + SqlText(mcText) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        llValidEntry = False
                    Else
                        llValidEntry = True
                        ' On a hit the looked-up value goes into one of the three reference name
                        ' boxes, chosen by mcTooltip. Any other tooltip only validates. A miss
                        ' shows no message.
                        If mcTooltip = "REFLD1" Then
                            loUsrLDDetails.ctxtldreferencename1.Text = lcResult
                        ElseIf mcTooltip = "REFLD2" Then
                            loUsrLDDetails.ctxtldreferencename2.Text = lcResult
                        ElseIf mcTooltip = "REFLD3" Then
                            loUsrLDDetails.ctxtldreferencename3.Text = lcResult
                        End If
                    End If
                Case "REFERENCESUBBROKER"
                    ' The result is reset before the lookup, so a miss leaves 0 rather than a
                    ' value from an earlier call.
                    gnReferenceBroker = 0
                    ' A blank mcTooltip filters by the LD firm. Otherwise mcTooltip is the firm
                    ' code. Code is compared as stored, without the upper/rtrim used elsewhere.
                    If mcTooltip = "" Then
                        lcSQLScript = String.Empty
                        lcSQLScript += "Select distinct Code, Name from "
                        lcSQLScript &= "bse..BSEReference where upper(rtrim(BrokerSubCode)) = '" & SqlText(loUsrLDDetails.leldfirmname.EditValue) & "'"
                        lcSQLScript = lcSQLScript + " and Code ='" + SqlText(mcText) + "'"
                    Else
                        lcSQLScript = String.Empty
                        lcSQLScript += "Select distinct Code, Name from "
                        lcSQLScript = lcSQLScript + "bse..BSEReference where upper(rtrim(BrokerSubCode)) = '" + SqlText(mcTooltip) + "'"
                        lcSQLScript = lcSQLScript + " and Code ='" + SqlText(mcText) + "'"
                    End If
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        llValidEntry = False
                    Else
                        ' llValidEntry is set before the conversion. If the returned value is not
                        ' numeric, CInt throws, the catch logs it, and the call still returns True
                        ' with gnReferenceBroker left at 0.
                        llValidEntry = True
                        gnReferenceBroker = CInt(lcResult.ToString())
                    End If
                Case "PINCODE"
                    lcSQLScript = String.Empty
                    ' The staff table is left-joined, so a pincode without a matching staff row
                    ' still validates. Its zonal name then reads as empty, because DBNull converts
                    ' to an empty string.
                    lcSQLScript += "select distinct a.pincode,a.staffcode as zonalcode,b.staffname as zonalname from cdsl..betpincode a left join cdsl..betstaff b on upper(rtrim(a.staffcode))=upper(rtrim(b.staffcode))"
                    ' Pincodes are scoped by the prefix column using the LD firm. The region check
                    ' below filters by brokersubcode instead.
                    lcSQLScript &= " where upper(rtrim(a.prefix))='" & SqlText(loUsrLDDetails.leldfirmname.EditValue) & "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(a.pincode))='" + SqlText(mcText) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ldt1 = FetchDataTable(lcSQLScript, goRegistry.ConnectionString, goRegistry.BranchCode, goRegistry.ServiceInfo(0), lcErrorMsg, goRegistry.Encryption)
                    If Not ldt1 Is Nothing Then
                        If ldt1.Rows.Count > 0 Then
                            llValidEntry = True
                            loUsrLDDetails.ctxtldzonalname.Text = ldt1.Rows(0)("zonalname").ToString()
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("Pincode does not exist for CDSL", gccAppName)
                            llValidEntry = False
                            ' A miss moves focus to the zonal code box, not to the pincode box.
                            loUsrLDDetails.ctxtldzonalcode.Focus()
                        End If
                        ldt1.Dispose()
                    End If
                    ldt1 = Nothing
                Case "REGIONCODE"
                    lcSQLScript = String.Empty
                    ' Besides the region code in mcText, the row must carry the zonal code already
                    ' typed in the LD zonal box. That box has to be filled before regions can
                    ' pass.
                    lcSQLScript += "select distinct a.regioncode,a.regionname,a.staffcode as zonalcode,b.staffname as zonalname from cdsl..betpincode a left join cdsl..betstaff b on upper(rtrim(a.staffcode))=upper(rtrim(b.staffcode))"
                    lcSQLScript &= " where upper(rtrim(a.brokersubcode))='" & SqlText(loUsrLDDetails.leldfirmname.EditValue) & "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(a.regioncode))='" + SqlText(mcText) + "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(a.staffcode))='" + SqlText(loUsrLDDetails.ctxtldzonalcode.Text) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ldt1 = FetchDataTable(lcSQLScript, goRegistry.ConnectionString, goRegistry.BranchCode, goRegistry.ServiceInfo(0), lcErrorMsg, goRegistry.Encryption)
                    If Not ldt1 Is Nothing Then
                        If ldt1.Rows.Count > 0 Then
                            llValidEntry = True
                            loUsrLDDetails.ctxtldregionname.Text = ldt1.Rows(0)("regionname").ToString()
                        Else
                            DevExpress.XtraEditors.XtraMessageBox.Show("Regioncode does not exist for CDSL", gccAppName)
                            llValidEntry = False
                            loUsrLDDetails.ctxtldregioncode.Focus()
                        End If
                        ldt1.Dispose()
                    End If
                    ldt1 = Nothing
                Case "ZONALCODE"
                    ' Cleared first, so a failed lookup leaves it empty rather than holding the
                    ' previous zonal name.
                    lccDSLzocname = ""
                    ' EditValue is an Object, so this Trim is resolved at run time. A null
                    ' EditValue throws here, and the call returns False through the catch.
                    If mcTooltip = loUsrLDDetails.leldfirmname.EditValue.Trim Then
                        lcSQLScript = String.Empty
                        lcSQLScript = lcSQLScript + "select distinct staffcode as zonalcode,staffname as zonalname from cdsl..betstaff where upper(rtrim(staffcode))='" + SqlText(mcText.Trim) + "'"
                        lcSQLScript &= " and upper(rtrim(brokersubcode))='" & SqlText(loUsrLDDetails.leldfirmname.EditValue) & "'"
                    Else
                        lcSQLScript = String.Empty
                        lcSQLScript = lcSQLScript + "select distinct staffcode as zonalcode,staffname as zonalname from cdsl..betstaff where upper(rtrim(staffcode))='" + SqlText(mcText.Trim) + "'"
                        lcSQLScript = lcSQLScript + " and upper(rtrim(brokersubcode))='" + SqlText(mcTooltip) + "'"
                    End If
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ' Only the first value returned by GetRecord is kept, and it is stored in
                    ' lccDSLzocname for use elsewhere on the form. A miss shows no message.
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        llValidEntry = False
                    Else
                        llValidEntry = True
                        lccDSLzocname = lcResult.ToString()
                    End If
                Case "BRANCHNAME"
                    lcSQLScript = String.Empty
                    lcSQLScript += "select distinct name as branchname,code from bse..bsembranch Where "
                    ' Columns are filled from three LD boxes: branchcode from the dealer code box,
                    ' brokersubcode from the branch code box, and prefix from the firm. The
                    ' LDDEALER check below runs the same query with its values taken from the
                    ' arguments.
                    lcSQLScript = lcSQLScript + "rtrim(branchcode)='" + SqlText(loUsrLDDetails.ctxtlddealercode.Text.Trim) + "' and "
                    lcSQLScript = lcSQLScript + "rtrim(brokersubcode)='" + SqlText(loUsrLDDetails.ctxtldbranchcode.Text.Trim) + "' and "
                    lcSQLScript = lcSQLScript + "upper(rtrim(prefix))='" + SqlText(loUsrLDDetails.leldfirmname.EditValue.ToString().Trim) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Branchcode Does not Exists for CDSL", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "MANDATORY"
                    ' The check runs only when mcDepositoryType is set. Otherwise nothing is
                    ' assigned and the call returns False without a message.
                    If mcDepositoryType <> "" Then
                        If mcTooltip = "DOB" Or mcTooltip = "PANDATE" Or mcTooltip = "OPENDATE" Then
                            ' An untouched date mask arrives as "  /  /". It is treated as blank
                            ' for the three date fields. mcText is ByVal, so the caller's value is
                            ' unchanged.
                            If mcText = "  /  /" Then
                                mcText = ""
                            End If
                        End If
                        If mcText = "" Then
                            ' mcTooltip doubles as the field label in the message, for example
                            ' "DOB cannot be blank".
                            DevExpress.XtraEditors.XtraMessageBox.Show(mcTooltip + " cannot be blank", "Validation")
                            llValidEntry = False
                        Else
                            llValidEntry = True
                        End If
                    End If
                Case "CDSLBRANCH"
                    lcSQLScript = String.Empty
                    lcSQLScript += "select distinct clsname from "
                    lcSQLScript += "cdsl..betclse where "
                    ' Company code is quoted here as text. The family check below compares it
                    ' unquoted as a number.
                    lcSQLScript = lcSQLScript + "rtrim(compcode)='" + CStr(goRegistry.CompanyCode) + "' and "
                    lcSQLScript = lcSQLScript + "rtrim(clscode)='" + SqlText(loUsrCDSLDetails.ctxtcdslbranchcode.Text) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Branchcode does not exist for CDSL", gccAppName)
                        llValidEntry = False
                        loUsrCDSLDetails.ctxtcdslbranchcode.Text = ""
                        loUsrCDSLDetails.ctxtcdslbranchcode.Focus()
                    Else
                        llValidEntry = True
                        ' The branch name label is fixed at 13 characters. "Northern Region
                        ' Office" becomes "Northern Regi", and shorter names are padded with
                        ' spaces.
                        If lcResult.Length > 13 Then
                            loUsrCDSLDetails.lblcdslbranchname.Text = lcResult.ToString().Substring(0, 13)
                        Else
                            loUsrCDSLDetails.lblcdslbranchname.Text = lcResult.ToString().PadRight(13)
                        End If
                    End If
                Case "CDSLFAMILY"
                    lcSQLScript = String.Empty
                    lcSQLScript += "select distinct famname from cdsl..betfamy where "
                    ' The family must belong to both the company and the branch in the CDSL branch
                    ' box. Enter the branch before the family.
                    lcSQLScript = lcSQLScript + "rtrim(compcode)=" + CStr(goRegistry.CompanyCode) + " "
                    lcSQLScript = lcSQLScript + "and rtrim(clscode)='" + SqlText(loUsrCDSLDetails.ctxtcdslbranchcode.Text) + "' and rtrim(famcode)='" + SqlText(loUsrCDSLDetails.ctxtcdslfamilycode.Text) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Familycode Does Not Exist", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                        ' Names are padded to 13 but never cut, so a longer family name is shown
                        ' in full.
                        loUsrCDSLDetails.lblcdslfamilyname.Text = lcResult.ToString().PadRight(13)
                    End If
                Case "CDSLCLOSEREASON"
                    lcSQLScript = String.Empty
                    ' Only reason codes not flagged deleted count. The description is fetched but
                    ' used only to test for existence.
                    lcSQLScript += "select  Reasondesc from dps..DPSREASON "
                    lcSQLScript = lcSQLScript + " where Reasoncode='" + SqlText(mcText) + "'"
                    lcSQLScript += " and Deleted=0 "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Reason Code Does Not Exist", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "CDSLDIVIBANK"
                    lcSQLScript = String.Empty
                    lcSQLScript += "select distinct bankname,bankid,ifsccode from "
                    lcSQLScript += "cdsl..betbank "
                    ' MICR is always required. IFSC narrows the match only when the IFSC box is
                    ' non-blank, so a MICR shared by several IFSC codes returns several rows, and
                    ' the first one wins below.
                    lcSQLScript = lcSQLScript + "where rtrim(micrcode)='" + SqlText(loUsrCDSLDetails.ctxtcdsldivibankmicr.Text.ToString().Trim) + "'"
                    If loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text.ToString().Trim <> "" Then
                        lcSQLScript = lcSQLScript + " and rtrim(ifsccode)='" + SqlText(loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text) + "'"
                    End If
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    ldt1 = FetchDataTable(lcSQLScript, goRegistry.ConnectionString, goRegistry.BranchCode, goRegistry.ServiceInfo(0), lcErrorMsg, goRegistry.Encryption)
                    If Not ldt1 Is Nothing Then
                        If ldt1.Rows.Count > 0 Then
                            llValidEntry = True
                            ' Bank name is cut or padded to exactly 30 characters. The bank id and
                            ' IFSC boxes are overwritten from the same first row.
                            If Len(ldt1.Rows(0)("bankname").ToString()) > 30 Then
                                loUsrCDSLDetails.lblcdsldivibankname.Text = ldt1.Rows(0)("bankname").ToString().Substring(0, 30)
                            Else
                                loUsrCDSLDetails.lblcdsldivibankname.Text = ldt1.Rows(0)("bankname").ToString().PadRight(30)
                            End If
                            loUsrCDSLDetails.ctxtcdsldivibankid.Text = ldt1.Rows(0)("bankid").ToString().Trim
                            loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = ldt1.Rows(0)("ifsccode").ToString().Trim
                        Else
                            ' On a miss, MICR, IFSC and bank name are cleared first. Then a "LOAD"
                            ' caller jumps out silently with False, skipping the message and the
                            ' Dispose.
                            loUsrCDSLDetails.ctxtcdsldivibankmicr.Text = ""
                            loUsrCDSLDetails.ctxtcdsldivibankifsccode.Text = ""
                            loUsrCDSLDetails.lblcdsldivibankname.Text = ""
                            If mcTooltip = "LOAD" Then
                                GoTo EndProc
                            End If
                            Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Bank MICR code does not exist", gccAppName)
                            llValidEntry = False
                        End If
                        ldt1.Dispose()
                    End If
                Case "CONTRACTNUMBER"
                    lcSQLScript = String.Empty
                    ' The database name is built by prefixing CStr(goRegistry.CdslDbCode) to
                    ' "cdsl". For example, a code of 2 gives "2cdsl..client1". The union of the
                    ' two selects returns one 'X' row when the contract number exists.
                    lcSQLScript = lcSQLScript + "Select 'X' from " + CStr(goRegistry.CdslDbCode) + "cdsl..client1 where contractnumber = '" + SqlText(mcText) + "' "
                    lcSQLScript += " union "
                    lcSQLScript = lcSQLScript + "select 'X' from " + CStr(goRegistry.CdslDbCode) + "cdsl..client1 where contractnumber = '" + SqlText(mcText) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Contract number does not exist for CDSL", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "NSDLFAMILY"
                    lcSQLScript = String.Empty
                    ' Restricted to family type 'NSDL'. Branch and family both come from the NSDL
                    ' detail boxes, and no name is displayed.
                    lcSQLScript += "select distinct famname from cdsl..betfamy where famtype='NSDL' "
                    lcSQLScript = lcSQLScript + "and rtrim(clscode)='" + SqlText(loUsrNSDLDetails.ctxtnsdlbranch.Text) + "' and rtrim(famcode)='" + SqlText(loUsrNSDLDetails.ctxtnsdlfamily.Text) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Familycode Does Not Exist", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "NSDLBRANCH"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select distinct clsname from cdsl..betclse where "
                    ' Unlike the CDSL branch check, there is no company filter, and clscode is
                    ' compared without rtrim.
                    lcSQLScript = lcSQLScript + "clscode='" + SqlText(loUsrNSDLDetails.ctxtnsdlbranch.Text) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Branchcode does not exist for CDSL", gccAppName)
                        llValidEntry = False
                        loUsrNSDLDetails.ctxtnsdlbranch.Text = ""
                        loUsrNSDLDetails.ctxtnsdlbranch.Focus()
                    Else
                        llValidEntry = True
                    End If
                Case "VOLBROKCODE"
                    ' A blank depository type or blank code ends the check without a query or
                    ' message, and the call returns False.
                    If mcDepositoryType = "" Then
                        GoTo EndProc
                    End If
                    If mcText = "" Then
                        GoTo EndProc
                    End If
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select StaffId from bse..BSESTaff Where "
                    ' Volume broker codes are staff ids under the LD firm. mcTooltip is used only
                    ' for the message and to choose which of the four boxes to clear.
                    lcSQLScript &= "upper(rtrim(brokersubcode))='" & SqlText(loUsrLDDetails.leldfirmname.EditValue) & "' "
                    lcSQLScript = lcSQLScript + "and upper(rtrim(StaffId))='" + SqlText(mcText.Trim) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Volume Brokercode not Existing for " + mcTooltip, gccAppName)
                        llValidEntry = False
                        ' Only the box named by mcTooltip is cleared. Any other tooltip leaves all
                        ' four boxes as they are.
                        If mcTooltip = "VOLBROKCODE1" Then
                            loUsrLDDetails.ctxtvolbrokcode1.Text = ""
                        ElseIf mcTooltip = "VOLBROKCODE2" Then
                            loUsrLDDetails.ctxtvolbrokcode2.Text = ""
                        ElseIf mcTooltip = "VOLBROKCODE3" Then
                            loUsrLDDetails.ctxtvolbrokcode3.Text = ""
                        ElseIf mcTooltip = "VOLBROKCODE4" Then
                            loUsrLDDetails.ctxtvolbrokcode4.Text = ""
                        End If
                    Else
                        llValidEntry = True
                    End If
                Case "DPNSDLSUBBROKER"
                    ' The same early exit as the volume broker check: no depository type or no
                    ' code means False with no message.
                    If mcDepositoryType = "" Then
                        GoTo EndProc
                    End If
                    If mcText = "" Then
                        GoTo EndProc
                    End If
                    ' For the four SUBBROKER slots, the broker is the LD firm. For any other
                    ' tooltip, mcTooltip itself is the broker code. Both forms exclude deleted,
                    ' closed and blank sub-broker codes.
                    If mcTooltip = "SUBBROKER1" Or mcTooltip = "SUBBROKER2" Or mcTooltip = "SUBBROKER3" Or mcTooltip = "SUBBROKER4" Then
                        lcSQLScript = String.Empty
                        lcSQLScript += "Select distinct subbrkcode from "
                        lcSQLScript += "cdsl..betsubb where "
                        lcSQLScript &= "brkcode='" & SqlText(loUsrLDDetails.leldfirmname.EditValue) & "'"
                        lcSQLScript = lcSQLScript + " and rtrim(subbrkcode)='" + SqlText(mcText) + "'"
                        lcSQLScript += " and isnull(deleted,0)=0"
                        lcSQLScript += " and isnull(closed,0)=0"
                        lcSQLScript += " and rtrim(subbrkcode)<>''"
                        ' Only slots 1 and 2 are also tied to the LD branch box. Slots 3 and 4
                        ' accept a sub-broker from any branch of the firm.
                        If mcTooltip = "SUBBROKER1" Or mcTooltip = "SUBBROKER2" Then
                            lcSQLScript = lcSQLScript + " and rtrim(branchcode)='" + SqlText(loUsrLDDetails.ctxtldbranchcode.Text) + "' "
                        End If
                    Else
                        lcSQLScript = String.Empty
                        lcSQLScript += "Select distinct subbrkcode from "
                        lcSQLScript += "cdsl..betsubb where "
                        lcSQLScript = lcSQLScript + "brkcode='" + SqlText(mcTooltip) + "'"
                        lcSQLScript = lcSQLScript + " and rtrim(subbrkcode)='" + SqlText(mcText) + "'"
                        lcSQLScript += " and isnull(deleted,0)=0"
                        lcSQLScript += " and isnull(closed,0)=0"
                        lcSQLScript += " and rtrim(subbrkcode)<>''"
                    End If
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("SubBroker does not exist for NSDL", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                        ' Labels are updated only when lccalledfrom is blank, so callers that pass
                        ' a value get validation without any screen change.
                        If lccalledfrom = "" Then
                            ' Values longer than 25 characters are cut to 25; shorter ones are
                            ' padded to 30. A 28-character result shows as 25 characters, and a
                            ' 10-character result shows as 30.
                            If lcResult.ToString().Trim().Length > 25 Then
                                If mcTooltip = "SUBBROKER1" Then
                                    loUsrLDDetails.lblsubbroker1name.Text = lcResult.ToString().Trim().Substring(0, 25)
                                ElseIf mcTooltip = "SUBBROKER2" Then
                                    loUsrLDDetails.lblsubbroker2name.Text = lcResult.ToString().Trim().Substring(0, 25)
                                ElseIf mcTooltip = "SUBBROKER3" Then
                                    loUsrLDDetails.lblsubbroker3name.Text = lcResult.ToString().Trim().Substring(0, 25)
                                ElseIf mcTooltip = "SUBBROKER4" Then
                                    loUsrLDDetails.lblsubbroker4name.Text = lcResult.ToString().Trim().Substring(0, 25)
                                End If
                            Else
                                If mcTooltip = "SUBBROKER1" Then
                                    loUsrLDDetails.lblsubbroker1name.Text = lcResult.ToString().Trim().PadRight(30)
                                ElseIf mcTooltip = "SUBBROKER2" Then
                                    loUsrLDDetails.lblsubbroker2name.Text = lcResult.ToString().Trim().PadRight(30)
                                ElseIf mcTooltip = "SUBBROKER3" Then
                                    loUsrLDDetails.lblsubbroker3name.Text = lcResult.ToString().Trim().PadRight(30)
                                ElseIf mcTooltip = "SUBBROKER4" Then
                                    loUsrLDDetails.lblsubbroker4name.Text = lcResult.ToString().Trim().PadRight(30)
                                End If
                            End If
                        End If
                    End If
                Case "NSDLPOA"
                    lcSQLScript = String.Empty
                    lcSQLScript += "select distinct poaname from "
                    lcSQLScript += "cdsl..betpoa "
                    ' The POA id comes from the focused row of the NSDL POA grid, not from mcText.
                    ' A missing cell value throws on ToString, and the catch turns that into
                    ' False.
                    lcSQLScript = lcSQLScript + "where rtrim(poaid)='" + SqlText(loUsrNSDLDetails.grvwnsdlpoadet.GetFocusedRowCellValue("POAID").ToString()) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("POA does not exist", gccAppName)
                        llValidEntry = False
                    Else
                        ' The name is kept in mcPoaName, cut to 25 characters, for later use on
                        ' the form. Nothing is shown here.
                        If lcResult.Length > 25 Then
                            mcPoaName = lcResult.ToString().Substring(0, 25)
                        Else
                            mcPoaName = lcResult.ToString()
                        End If
                        llValidEntry = True
                    End If
                Case "CDSLPRODUCT"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select distinct proddesc from cdsl..betprod where "
                    ' The product code is read from the CDSL product box. Deleted products do not
                    ' count.
                    lcSQLScript = lcSQLScript + "rtrim(prodcode)='" + SqlText(loUsrCDSLDetails.ntxtcdslproduct.Text.ToString.Trim) + "' and "
                    lcSQLScript += "isnull(deleted,0)=0"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Product Code Does Not Exist", gccAppName)
                        llValidEntry = False
                    Else
                        ' Descriptions over 17 characters are cut to 17; shorter ones are padded
                        ' to 15. A 16-character description therefore stays at 16, so the label is
                        ' 15 to 17 characters wide.
                        If lcResult.ToString().Length > 17 Then
                            loUsrCDSLDetails.lblcdslprodname.Text = lcResult.ToString().Substring(0, 17)
                        Else
                            loUsrCDSLDetails.lblcdslprodname.Text = lcResult.ToString().PadRight(15)
                        End If
                        llValidEntry = True
                    End If
                Case "TRADINGTYPE"
                    lcSQLScript = String.Empty
                    ' Trading type is checked by category code in cdsl..betcate, with no case
                    ' folding or trimming in the filter.
                    lcSQLScript += "Select distinct catdesc from cdsl..betcate"
                    lcSQLScript = lcSQLScript + " where catcode='" + SqlText(mcText) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Trading option Does not exist for CDSL", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "LDBRANCH"
                    ' This starts from the empty string the variable was declared with, since only
                    ' one case runs per call. The branch code and firm come from mcText and
                    ' mcTooltip rather than from a form box.
                    lcSQLScript += "Select Branchname from bse..BSEmBranch where Deleted=0"
                    lcSQLScript = lcSQLScript + " and upper(Branchcode)='" + SqlText(mcText) + "' and upper(brokersubcode) ='" + SqlText(mcTooltip) + "'"
                    lcSQLScript += " order by Branchcode"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Branch does not exist for " + mcTooltip, gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "LDFAMILY"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select FamilyName from bse..BSEMFamily where deleted=0 "
                    ' lcaddvalue1 supplies the branch code and mcTooltip the firm, so the caller
                    ' must pass all three values.
                    lcSQLScript = lcSQLScript + " and upper(Familycode)='" + SqlText(mcText) + "' and upper(Branchcode)='" + SqlText(lcaddvalue1) + "' and upper(brokersubcode) ='" + SqlText(mcTooltip) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Family does not exist for " + mcTooltip, gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "DPNSDL"
                    lcSQLScript = String.Empty
                    ' mcTooltip is the firm code, matched on brokersubcode in cdsl..betbran;
                    ' mcText is the branch code.
                    lcSQLScript = lcSQLScript + "Select distinct branchname from cdsl..betbran where rtrim(brokersubcode) = '" + SqlText(mcTooltip) + "' "
                    lcSQLScript = lcSQLScript + "and rtrim(branchcode)='" + SqlText(mcText) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Branchcode does not exist for " + mcTooltip, gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "LDDEALER"
                    lcSQLScript = String.Empty
                    lcSQLScript += "select distinct name as branchname,code from bse..bsembranch Where "
                    ' The same lookup as BRANCHNAME, driven by arguments: mcText is the
                    ' branchcode, lcaddvalue1 the brokersubcode, and mcTooltip the prefix.
                    lcSQLScript = lcSQLScript + "rtrim(branchcode)='" + SqlText(mcText) + "' and "
                    lcSQLScript = lcSQLScript + "rtrim(brokersubcode)='" + SqlText(lcaddvalue1) + "' and "
                    lcSQLScript = lcSQLScript + "upper(rtrim(prefix))='" + SqlText(mcTooltip) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Dealer code does not exist", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "MFCSNAME"
                    lcSQLScript = String.Empty
                    ' mcTooltip is matched against the staff type column. The concatenated name
                    ' and code are fetched but used only to test for existence.
                    lcSQLScript += "Select distinct staffname+ ' Code : ' +staffcode from cdsl..betstaff Where "
                    lcSQLScript = lcSQLScript + "rtrim(staffcode)='" + SqlText(mcText) + "'"
                    lcSQLScript = lcSQLScript + " and type='" + SqlText(mcTooltip) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("MFCS Code Does Not Exist", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "STAFFCODE"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select distinct staffname from cdsl..betstaff Where "
                    ' Same staff table and type filter as above, except the staff code is
                    ' upper-cased here before comparison.
                    lcSQLScript = lcSQLScript + "upper(rtrim(staffcode))='" + SqlText(mcText) + "'"
                    lcSQLScript = lcSQLScript + " and type='" + SqlText(mcTooltip) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Staff code does not exist", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "SUBGROUPCODE"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select distinct SubBrokerName from bse..BSESubBroker Where "
                    ' Unlike LDSUBGROUP below, deleted sub-brokers are not excluded here.
                    lcSQLScript = lcSQLScript + "upper(rtrim(SubBrokercode))='" + SqlText(mcText) + "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(brokersubcode))='" + SqlText(mcTooltip) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Subgroup Not Exist for Ld, Try Another...", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "REMISSIONSCHEME"
                    lcSQLScript = String.Empty
                    lcSQLScript += "select taclcode from "
                    lcSQLScript += "cdsl..bettacl where "
                    ' The remission scheme box is matched against famcode, and the scheme must
                    ' belong to the current company.
                    lcSQLScript = lcSQLScript + "rtrim(famcode)='" + SqlText(loUsrCDSLDetails.ctxtcdslremissischmcode.Text.ToString.Trim) + "' "
                    lcSQLScript = lcSQLScript + "and compcode=" + CStr(goRegistry.CompanyCode)
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Remission Scheme Does not exist for CDSL", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "REMISSIONSCHEMENAME"
                    lcSQLScript = String.Empty
                    lcSQLScript += "select taclname from "
                    lcSQLScript += "cdsl..bettacl where "
                    ' This one matches the scheme code column taclcode from the second remission
                    ' box. The name is fetched only to test for existence.
                    lcSQLScript = lcSQLScript + "rtrim(taclcode)='" + SqlText(loUsrCDSLDetails.ctxtcdslremmisschm.Text.ToString.Trim) + "' "
                    lcSQLScript = lcSQLScript + "and compcode=" + CStr(goRegistry.CompanyCode)
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Remission Scheme Name Does not exist", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "BANKACTYPECDSL"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select distinct code from "
                    lcSQLScript += "cdsl..betaacod where "
                    ' Bank account type codes are compared upper-cased and right-trimmed against
                    ' mcText.
                    lcSQLScript = lcSQLScript + "upper(Rtrim(code))='" + SqlText(mcText) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Bank Actype Code Does not Exist", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "SUBBROKER"
                    lcSQLScript = String.Empty
                    lcSQLScript += "Select distinct subbrkcode from cdsl..betsubb where "
                    ' Here mcText is the broker code and mcTooltip the sub-broker code. Both are
                    ' trimmed and upper-cased before they go into the filter.
                    lcSQLScript = lcSQLScript + "brkcode='" + SqlText(Trim(UCase(mcText))) + "' "
                    lcSQLScript = lcSQLScript + "and rtrim(subbrkcode)='" + SqlText(Trim(UCase(mcTooltip))) + "' "
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("SubBroker does not exist", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
                Case "LDSUBGROUP"
                    ' This also starts from the declared empty string. It differs from
                    ' SUBGROUPCODE only in excluding rows with Deleted set.
                    lcSQLScript += "Select distinct SubBrokerName from "
                    lcSQLScript += "bse..BSESubBroker where Deleted=0"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(brokersubcode))='" + SqlText(mcTooltip) + "'"
                    lcSQLScript = lcSQLScript + " and upper(rtrim(SubBrokercode))='" + SqlText(mcText) + "'"
                    If goRegistry.Encryption = 1 Then
                        goRegistry.RandomKey = CStr(Rnd())
                        lcSQLScript = lcSQLScript + " --" + goRegistry.RandomKey
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " + lcSQLScript)
                        lcSQLScript = CommonCryptoEngine.EncryptSql(lcSQLScript, "<SQL-ENCRYPTION-KEY>")
                    End If
                    lcResult = goDBFunctions.GetRecord(lcSQLScript, goRegistry.Encryption)
                    If lcResult = "" Then
                        Dim r = DevExpress.XtraEditors.XtraMessageBox.Show("Subgroup Not Exist for Ld, Try Another...", gccAppName)
                        llValidEntry = False
                    Else
                        llValidEntry = True
                    End If
            End Select
        Catch ex As Exception
            ' The error is logged and the function returns whatever llValidEntry held when the
            ' exception occurred; usually that is False.
            goRegistry.LogError(ex, Nothing)
        End Try
' The early exits jump here, past the Try, and return the current llValidEntry.
EndProc:
        Return llValidEntry
    End Function

    ''' <summary>
    ''' Turns any value into text and doubles single quotes so it stays inside one quoted SQL
    ''' literal. For example, O'Neil becomes O''Neil. A Nothing argument becomes an empty string,
    ''' which is why EditValue can be passed directly without calling ToString first.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

End Class
