' Loads one client's general record for the current common client number and fills the
' client-master form from it. A single SELECT over accmaster joined to tblclientindexentry fills
' the form field ldtupd. Row 0 is copied into the general-info and KRA user controls, tagged
' values are decrypted, and flags used later are derived. Depending on rights, access level and
' trade PAN status, it then deletes placeholder multi-firm rows, or queries a service and may
' stop. Last, it shows or hides the LD, CDSL, NSDL and multi-firm tabs according to TABCLIENTTYPid
' and calls the matching Show*Record loaders, followed by the KRA, UTI and dummy-grid steps.
' Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text

Imports WindowsApplication1.FrmClientMasterTrans

Imports Oracle.ManagedDataAccess.Client
Imports System.ServiceModel

Imports CCMService.Entity
Imports CCMService.Authentication

Imports DevExpress.XtraTreeList.Nodes
Imports TORVEDOR
Imports DevExpress.XtraRichEdit.Model
Imports OracleConnection = Oracle.ManagedDataAccess.Client.OracleConnection
Imports OracleException = Oracle.ManagedDataAccess.Client.OracleException
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The method takes no parameters and reads shared form state instead: mnpcommonclientnumber,
    ''' CommonClientTyp, CurrentAccessLevel, ctlAction, lcrecordmode, newclientenrollment and
    ''' TABCLIENTTYPid must all be set before the call. Its results go into controls and into the
    ''' fields ldtupd, cmbauthoriseflag, lcemailpreserved and lcassigndummyrecord, which other code
    ''' on the form may read afterwards.
    ''' </summary>
    Public Sub ShowGeneralinfo()
        Dim strsql As String = String.Empty
        Dim strwhrdummy As String = String.Empty
        ' Set to True only when a row is found whose trade PAN status is NA. It then suppresses
        ' the head-office delete further down.
        Dim contregexp As Boolean = False
        Try
            ' The column list is built piece by piece. Every column name read from ldtupd.Rows(0)
            ' below must appear here, or the lookup by name throws and the outer Catch reports it.
            strsql = strsql & "SELECT "
            strsql = strsql & "t1.accode,"
            strsql = strsql & "t1.acfirstname,"
            strsql = strsql & "t1.acmiddlename,"
            strsql = strsql & "t1.aclastname,"
            strsql = strsql & "t1.acmobileno,"
            strsql = strsql & "t1.acisdstdmobileno,"
            strsql = strsql & "t1.acemail,"
            strsql = strsql & "t1.acpanno,"
            strsql = strsql & "t1.acaccounttype,"
            strsql = strsql & "t1.accommonclientno,"
            strsql = strsql & "t1.actransactionisdno,"
            strsql = strsql & "t1.acdpid,"
            strsql = strsql & "t1.acdpclientid,"
            strsql = strsql & "t1.actmid,"
            strsql = strsql & "t1.actmclientid,"
            strsql = strsql & "t1.ldfirmname,"
            strsql = strsql & "t1.ldclientid,"
            strsql = strsql & "t1.cdslfirmname,"
            strsql = strsql & "t1.cdslclientid,"
            strsql = strsql & "t1.acofficeno,"
            strsql = strsql & "t1.acredential,"
            strsql = strsql & "t1.acfaxno,"
            strsql = strsql & "t1.accorrecountry,"
            strsql = strsql & "t1.accorrestate,"
            strsql = strsql & "t1.accorrecity,"
            strsql = strsql & "t1.accorrepin,"
            strsql = strsql & "t1.acmemberprefix,"
            strsql = strsql & "t1.accorreaddr1,"
            strsql = strsql & "t1.accorreaddr2,"
            strsql = strsql & "t1.accorreaddr3,"
            strsql = strsql & "t1.ldclientfirmmappingid,"
            strsql = strsql & "t1.acemailcorr,"
            strsql = strsql & "t1.acpermcountry,"
            strsql = strsql & "t1.acpermstate,"
            strsql = strsql & "t1.acperm1,"
            strsql = strsql & "t1.acperm2,"
            strsql = strsql & "t1.acperm3,"
            strsql = strsql & "t1.acpermcity,"
            strsql = strsql & "t1.acpermpin,"
            strsql = strsql & "t1.acclientclassification,"
            strsql = strsql & "t1.acminorflag,"
            strsql = strsql & "t1.acalbkclientflag,"
            strsql = strsql & "t1.actradepanstatuscd,"
            strsql = strsql & "t1.acauthoriseflag,"
            strsql = strsql & "t1.acdateofbirth,"
            strsql = strsql & "t1.acaccounttypedesc,"
            strsql = strsql & "t1.acclientclassificationdesc,"
            strsql = strsql & "t1.acmemberprefixdesc,"
            strsql = strsql & "t1.nomineeobtained,"
            strsql = strsql & "t1.rejectnomineeflag,"
            strsql = strsql & "t1.acmembercommonname,"
            strsql = strsql & "t1.acresidenceto,"
            strsql = strsql & "t1.fathername,"
            strsql = strsql & "t1.acinstitutionflag,"
            strsql = strsql & "t1.accorrespondenceflag,"
            strsql = strsql & "t1.mothermaidenname,"
            strsql = strsql & "t1.riskassessment,"
            strsql = strsql & "t1.gstnumber,"
            strsql = strsql & "t1.servicebranch,"
            strsql = strsql & "t1.fatcaflag,"
            strsql = strsql & "t1.fatcadetailflag,"
            strsql = strsql & "t1.fatcaentityname,"
            strsql = strsql & "t1.fatcaccclasstype,"
            strsql = strsql & "t1.fatcaccclassdesc,"
            strsql = strsql & "t1.fatcaccsubclasstype,"
            strsql = strsql & "t1.fatcaccsubclassdesc,"
            strsql = strsql & "t1.locationcode,"
            strsql = strsql & "t1.NominationAuthenticationMode,"
            strsql = strsql & "t1.freezeaccount,"
            strsql = strsql & "t1.ipaddress,"
            strsql = strsql & "t1.longitude,"
            strsql = strsql & "t1.latitude,"
            strsql = strsql & "t1.nomoptearlieracknow,"
            strsql = strsql & "t1.STAFFDUMMYRECORD"
            ' The join already matches accode and commoncltactypeid. The WHERE clause repeats
            ' those tests and then requires both rows to be active and not deleted. The client
            ' number and client type are placed into the text without quotes, as numbers.
            strsql = strsql & " FROM accmaster t1 inner join tblclientindexentry t2 on t1.accode= t2.accode and t1.commoncltactypeid=t2.commoncltactypeid"
            strsql = strsql & " WHERE  t1.accode=t2.accode and t1.commoncltactypeid=t2.commoncltactypeid"
            strsql = strsql & " and t1.accommonclientno=" & mnpcommonclientnumber & " "
            strsql = strsql & " and t2.isdeleted='N' and t2.isactive='Y' and t1.isdeleted='N' and t1.isactive='Y'"
            strsql = strsql & " and t1.commoncltactypeid=" & CommonClientTyp
            ' Branch users get an extra condition on accommonclientno from BuildFilterClause.
            ' Other access levels run the query without it.
            If CurrentAccessLevel = AccessLevel.Branch Then
                strsql = strsql & BuildFilterClause("", "accommonclientno")
            End If

            ' When CommonCryptKey converts to 1, a random number from Rnd is appended as
            ' QueryToken, the plain text is logged, and the SQL goes to the data layer encrypted,
            ' together with the same key. CDbl throws on a non-numeric key, which ends in the
            ' outer Catch. The delete and the service call below follow the same pattern.
            If CDbl(CommonCryptKey) = 1 Then
                QueryToken = CStr(Rnd())
                strsql = strsql & "" & QueryToken
                Logger.WriteLog(LogCategory.Query, "" & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, "")
            End If
            ' ldtupd is a form field, not a local, so the table stays reachable by other members
            ' until it is disposed further down.
            ldtupd = DataModule.ExecuteDataTable(strsql, DbConnectionName, DbSchemaName, DbDataSources(0), strwhrdummy, CommonCryptKey)

            With ldtupd
                ' With no matching row, every field assignment is skipped and the controls keep
                ' their previous contents. Only the first row is ever read, even if the query
                ' returns more.
                If .Rows.Count > 0 Then

                    ' The full copy runs when no new enrollment is in progress, or when rights
                    ' entry 16 matches the compared value. Otherwise only the service branch is
                    ' taken from the row, so values already entered for the new client stay in
                    ' place.
                    If Not newclientenrollment Or Multifirmreadwrite_rights(16) = "" Then

                        ' In query mode with record mode PA the account-type lookup is left
                        ' unchanged. Because comparison is case-insensitive, "Query" or "pa" match
                        ' as well.
                        If Not (ctlAction = "query" And lcrecordmode = "PA") Then
                            leAcType.EditValue = TABCLIENTTYPid
                            leAcType.Text = TABCLIENTTYPdesc.Trim()
                        End If

                        ' A new enrollment keeps its own client code instead of taking the one
                        ' from the existing record.
                        If Not newclientenrollment Then
                            ctxtClientCode.Text = ldtupd.Rows(0)("accode").ToString()
                        End If

                        ' Names are trimmed before display so that trailing spaces in the stored
                        ' values reach neither the editors nor the combined name.
                        loUsrGenInfo.ctxtGenfirstname.Text = ldtupd.Rows(0)("acfirstname").ToString().Trim()
                        loUsrGenInfo.ctxtGenmiddlename.Text = ldtupd.Rows(0)("acmiddlename").ToString().Trim()
                        loUsrGenInfo.ctxtGenlastname.Text = ldtupd.Rows(0)("aclastname").ToString().Trim()
                        ' The middle name adds a separator only when it is present. First A, no
                        ' middle and last C gives "A C"; with middle B it gives "A B C".
                        ctxtclientname.Text = loUsrGenInfo.ctxtGenfirstname.Text.Trim() & " " & loUsrGenInfo.ctxtGenmiddlename.Text.Trim() & IIf(loUsrGenInfo.ctxtGenmiddlename.Text.Trim() = "", "", " ") & loUsrGenInfo.ctxtGenlastname.Text.Trim()

                        ' The raw stored value is kept in AccessibleDescription while Text shows
                        ' what DecryptTagValue returns for that column. PAN and email below follow
                        ' the same pattern, so code that needs the stored form can read it from
                        ' the control.
                        loUsrGenInfo.ctxtGenmobileno.Properties.AccessibleDescription = ldtupd.Rows(0)("acmobileno").ToString().Trim()
                        loUsrGenInfo.ctxtGenmobileno.Text = DecryptTagValue("acmobileno", ldtupd.Rows(0)("acmobileno").ToString().Trim())
                        loUsrGenInfo.ctxtGenisdstdno.Text = ldtupd.Rows(0)("acisdstdmobileno").ToString().Trim()
                        loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription = ldtupd.Rows(0)("acpanno").ToString().Trim()
                        loUsrGenInfo.ctxtGenpan.Text = DecryptTagValue("acpanno", ldtupd.Rows(0)("acpanno").ToString().Trim())

                        ' The label depends on the fourth character (index 3) of the stored PAN
                        ' value, not the decrypted one. C selects the CDSL wording and anything
                        ' else selects the LD wording. A non-empty value shorter than four
                        ' characters makes Substring throw, which ends the load through the outer
                        ' Catch.
                        If loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Trim() <> "" Then
                            If loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1) = "C" Then
                                loUsrGenInfo.lblcdslfirmnameforld.Text = "CDSL Demat A/c. No"
                            Else
                                loUsrGenInfo.lblcdslfirmnameforld.Text = "LD Firm Name"
                            End If
                        End If

                        loUsrGenInfo.ctxtGenofficeno.Text = ldtupd.Rows(0)("acofficeno").ToString().Trim()

                        loUsrGenInfo.ctxtGenresidence.Text = ldtupd.Rows(0)("acredential").ToString().Trim()

                        loUsrGenInfo.ctxtGenfax.Text = ldtupd.Rows(0)("acfaxno").ToString().Trim()

                        loUsrGenInfo.ctxtGencorreline1.Text = ldtupd.Rows(0)("accorreaddr1").ToString().Trim()

                        loUsrGenInfo.ctxtGencorreline2.Text = ldtupd.Rows(0)("accorreaddr2").ToString().Trim()
                        loUsrGenInfo.ctxtGencorreline3.Text = ldtupd.Rows(0)("accorreaddr3").ToString().Trim()
                        loUsrGenInfo.ctxtGencorrecity.Text = ldtupd.Rows(0)("accorrecity").ToString().Trim()
                        loUsrGenInfo.ctxtGencorrepin.Text = ldtupd.Rows(0)("accorrepin").ToString().Trim()

                        loUsrGenInfo.ctxtGencorrecountry.Text = ldtupd.Rows(0)("accorrecountry").ToString().Trim()
                        loUsrGenInfo.ctxtGencorreemail.Properties.AccessibleDescription = ldtupd.Rows(0)("acemail").ToString().Trim()
                        ' lcemailpreserved keeps a separate copy of the stored email, so later
                        ' changes to the email editor do not alter it.
                        lcemailpreserved = ldtupd.Rows(0)("acemail").ToString().Trim()
                        loUsrGenInfo.ctxtGencorreemail.Text = DecryptTagValue("acemail", ldtupd.Rows(0)("acemail").ToString().Trim())

                        loUsrGenInfo.ctxtGenpermline1.Text = ldtupd.Rows(0)("acperm1").ToString().Trim()
                        loUsrGenInfo.ctxtGenpermline2.Text = ldtupd.Rows(0)("acperm2").ToString().Trim()
                        loUsrGenInfo.ctxtGenpermline3.Text = ldtupd.Rows(0)("acperm3").ToString().Trim()

                        loUsrGenInfo.ctxtGenpermcity.Text = ldtupd.Rows(0)("acpermcity").ToString().Trim()
                        loUsrGenInfo.ctxtGenpermpin.Text = ldtupd.Rows(0)("acpermpin").ToString().Trim()

                        loUsrGenInfo.ctxtGenpermcountry.Text = ldtupd.Rows(0)("acpermcountry").ToString().Trim()

                        loUsrGenInfo.ctxtGenmothermaidenname.Text = ldtupd.Rows(0)("mothermaidenname").ToString().Trim()
                        loUsrGenInfo.ctxtGenfathername.Text = ldtupd.Rows(0)("fathername").ToString().Trim()

                        loUsrGenInfo.ctxtGenCommonBranch.Text = ldtupd.Rows(0)("accommonclientno").ToString().Trim()
                        loUsrGenInfo.ntxtgenisdno.Text = ldtupd.Rows(0)("actransactionisdno").ToString().Trim()

                        loUsrKRADetails.ctxtldnameasperPAN.Text = ldtupd.Rows(0)("cdslclientid").ToString().Trim()

                        loUsrKRADetails.ctxtSpousename.Text = ldtupd.Rows(0)("actmclientid").ToString().Trim()

                        ' Each lookup editor here receives the same trimmed column value as both
                        ' EditValue and Text.
                        loUsrKRADetails.leRiskAssessmenttype.EditValue = ldtupd.Rows(0)("riskassessment").ToString().Trim()
                        loUsrKRADetails.leRiskAssessmenttype.Text = ldtupd.Rows(0)("riskassessment").ToString().Trim()

                        ' Only Y, in either case, checks the minor box. Any other value, including
                        ' DBNull, leaves it unchecked.
                        If ldtupd.Rows(0)("acminorflag").ToString() = "Y" Then
                            loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Checked
                        Else
                            loUsrGenInfo.chkGenclminorflag.CheckState = CheckState.Unchecked

                        End If

                        ' The ALBK client box follows the same rule: Y checks it and everything
                        ' else clears it.
                        If ldtupd.Rows(0)("acalbkclientflag").ToString().Trim() = "Y" Then
                            loUsrGenInfo.chkalbkclient.Checked = True
                        Else
                            loUsrGenInfo.chkalbkclient.Checked = False

                        End If

                        ' DBNull is tested first because the late-bound comparison with 1 would
                        ' throw on it. IIf evaluates both results, which does no harm here because
                        ' both are constants. A stored 1 checks the box and any other number
                        ' clears it.
                        If IsDBNull(ldtupd.Rows(0)("nomineeobtained")) Then
                            loUsrGenInfo.chkNomineeObtain.CheckState = CheckState.Unchecked
                        Else
                            loUsrGenInfo.chkNomineeObtain.CheckState = IIf(ldtupd.Rows(0)("nomineeobtained") = 1, CheckState.Checked, CheckState.Unchecked)
                        End If

                        ' The nominee opt-out flag uses the same DBNull guard and the same rule
                        ' that only 1 checks the box.
                        If IsDBNull(ldtupd.Rows(0)("rejectnomineeflag")) Then
                            loUsrGenInfo.chkNomineeOptout.CheckState = CheckState.Unchecked
                        Else
                            loUsrGenInfo.chkNomineeOptout.CheckState = IIf(ldtupd.Rows(0)("rejectnomineeflag") = 1, CheckState.Checked, CheckState.Unchecked)

                        End If

                        ' For an existing client, the date of birth is converted with CDate, or
                        ' the editor is cleared when the column is DBNull.
                        If Not newclientenrollment Then
                            If Not IsDBNull(ldtupd.Rows(0)("acdateofbirth")) Then
                                loUsrGenInfo.ddpgendob.DateTime = CDate(ldtupd.Rows(0)("acdateofbirth"))
                            Else
                                loUsrGenInfo.ddpgendob.Text = ""

                            End If
                        End If

                        ' This second block runs in every mode, including new enrollment. DBNull
                        ' gives a blank string through ToString, which clears the editor; any
                        ' other value goes through CDate, which throws if the stored value cannot
                        ' be read as a date.
                        If ldtupd.Rows(0)("acdateofbirth").ToString().Trim() = "" Then
                            loUsrGenInfo.ddpgendob.Text = ""
                        Else
                            loUsrGenInfo.ddpgendob.DateTime = CDate(IIf(IsDBNull(ldtupd.Rows(0)("acdateofbirth")), "", ldtupd.Rows(0)("acdateofbirth")))

                        End If

                        ' CStr throws on DBNull, so a row with no account-type description ends
                        ' the load through the outer Catch.
                        bsiAccountType.Caption = CStr(ldtupd.Rows(0)("acaccounttypedesc"))
                        bsiCommonClientNo.Caption = "Common Client Number   " & mnpcommonclientnumber


                        loUsrGenInfo.leGencorrestate.EditValue = ldtupd.Rows(0)("accorrestate").ToString().Trim()
                        loUsrGenInfo.leGencorrestate.Text = ldtupd.Rows(0)("accorrestate").ToString().Trim()
                        loUsrGenInfo.leGenpermstate.EditValue = ldtupd.Rows(0)("acpermstate").ToString().Trim()
                        loUsrGenInfo.leGenpermstate.Text = ldtupd.Rows(0)("acpermstate").ToString().Trim()
                        loUsrGenInfo.leGenprefix.EditValue = ldtupd.Rows(0)("acmemberprefix").ToString().Trim()
                        loUsrGenInfo.leGenprefix.Text = ldtupd.Rows(0)("acmemberprefix").ToString().Trim()

                        ' cmbauthoriseflag is assigned in two steps. It first takes the trade PAN
                        ' status when that is one of the listed values, then acauthoriseflag
                        ' overwrites it when the flag is in its own list. Status Valid with flag
                        ' 77 gives 77. Status Exempt with a flag outside the list stays Exempt. If
                        ' neither matches, the field keeps its previous value.
                        If ldtupd.Rows(0)("actradepanstatuscd").ToString() = "Valid" Or
                                                       ldtupd.Rows(0)("actradepanstatuscd").ToString() = "Exempt" Or
                                                       ldtupd.Rows(0)("actradepanstatuscd").ToString() = "NA" Or
                                                       ldtupd.Rows(0)("actradepanstatuscd").ToString() = "NA-SD" Then


                            cmbauthoriseflag = ldtupd.Rows(0)("actradepanstatuscd").ToString()
                        End If
                        If ldtupd.Rows(0)("acauthoriseflag").ToString() = "99" Or
                                                       ldtupd.Rows(0)("acauthoriseflag").ToString() = "" Or
                                                       ldtupd.Rows(0)("acauthoriseflag").ToString() = "" Or
                                                       ldtupd.Rows(0)("acauthoriseflag").ToString() = "77" Or
                                                       ldtupd.Rows(0)("acauthoriseflag").ToString() = "55" Or
                                                       ldtupd.Rows(0)("acauthoriseflag").ToString() = "" Or
                                                       ldtupd.Rows(0)("acauthoriseflag").ToString() = "" Or
                                                       ldtupd.Rows(0)("acauthoriseflag").ToString() = "66" Or
                                                       ldtupd.Rows(0)("acauthoriseflag").ToString() = "" Then
                            cmbauthoriseflag = ldtupd.Rows(0)("acauthoriseflag").ToString()
                        End If
                        ' lcassigndummyrecord holds the staff dummy code that is used at the end
                        ' to tick the matching row in the dummy grid.
                        lcassigndummyrecord = ldtupd.Rows(0)("STAFFDUMMYRECORD").ToString()
                        ' Receives the resolved flag. It runs before the GST number and service
                        ' branch values are written into their controls.
                        setServicebranchComboGstno(cmbauthoriseflag)
                        loUsrGenInfo.ctxtgstnumber.Text = ldtupd.Rows(0)("gstnumber").ToString.Trim()

                        loUsrGenInfo.leservicebranch.EditValue = ldtupd.Rows(0)("servicebranch").ToString().Trim()
                        loUsrGenInfo.leservicebranch.Text = ldtupd.Rows(0)("servicebranch").ToString().Trim()


                        ' Institution client is checked only for Y.
                        If ldtupd.Rows(0)("acinstitutionflag").ToString().Trim() = "Y" Then
                            loUsrGenInfo.chkInstitutionClient.Checked = True
                        Else
                            loUsrGenInfo.chkInstitutionClient.Checked = False

                        End If

                        ' Same-as-correspondence is checked only when the stored value is 1.
                        If ldtupd.Rows(0)("accorrespondenceflag").ToString().Trim() = "1" Then
                            loUsrGenInfo.chkGenSameasCorresp.Checked = True
                        Else
                            loUsrGenInfo.chkGenSameasCorresp.Checked = False

                        End If

                    Else
                        ' New-enrollment path: only the service branch is copied from the existing
                        ' record.
                        loUsrGenInfo.leservicebranch.EditValue = ldtupd.Rows(0)("servicebranch").ToString().Trim


                        loUsrGenInfo.leservicebranch.Text = ldtupd.Rows(0)("servicebranch").ToString.Trim

                    End If


                    ' This and the assignments below run for any found row, whichever branch above
                    ' was taken. Status NA in any case sets contregexp, which skips the
                    ' head-office delete.
                    If ldtupd.Rows(0)("actradepanstatuscd").ToString() = "NA" Then

                        contregexp = True

                    End If

                    loUsrKRADetails.ctxtfhkraentity.Text = ldtupd.Rows(0)("fatcaentityname").ToString().Trim

                    loUsrGenInfo.ctxtLocationCode.Text = ldtupd.Rows(0)("locationcode").ToString().Trim
                    loUsrGenInfo.leNomAuthMode.EditValue = ldtupd.Rows(0)("NominationAuthenticationMode").ToString().Trim
                    ' Same DBNull guard as the nominee flags. A stored 1 checks the freeze box;
                    ' DBNull or any other number clears it.
                    If IsDBNull(ldtupd.Rows(0)("freezeaccount")) Then
                        loUsrGenInfo.chkFreezeaccount.CheckState = CheckState.Unchecked
                    Else
                        loUsrGenInfo.chkFreezeaccount.CheckState = IIf(ldtupd.Rows(0)("freezeaccount") = 1, CheckState.Checked, CheckState.Unchecked)

                    End If
                    loUsrGenInfo.ctxtIPaddress.Text = ldtupd.Rows(0)("ipaddress").ToString().Trim
                    loUsrGenInfo.ctxtLongitude.Text = ldtupd.Rows(0)("longitude").ToString().Trim
                    loUsrGenInfo.ctxtLatitude.Text = ldtupd.Rows(0)("latitude").ToString().Trim
                    loUsrGenInfo.ctxtNomoptoutacknowledgeno.Text = ldtupd.Rows(0)("nomoptearlieracknow").ToString().Trim
                End If
            End With

            ' When rights entry 16 matches, the access level is head office and a common client
            ' number is set, rows in tblprdclientmultifirmdtlrec with accode '-1' for this client
            ' are deleted. This also runs when no record row was found, because contregexp then
            ' stays False.
            If contregexp = False Then
                If Multifirmreadwrite_rights(16) = "" And CurrentAccessLevel = AccessLevel.HeadOffice And Not mnpcommonclientnumber = 0 Then

                    strsql = String.Empty
                    strsql = strsql & "delete from tblprdclientmultifirmdtlrec"
                    strsql = strsql & " WHERE accode='-1'"
                    strsql = strsql & " and accommonclientno=" & mnpcommonclientnumber

                    If CDbl(CommonCryptKey) = 1 Then
                        QueryToken = CStr(Rnd())
                        strsql = strsql & "" & QueryToken
                        Logger.WriteLog(LogCategory.Query, "" & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "")
                    End If
                    DataModule.ExecuteNonQuery(strsql, CommonCryptKey)
                End If
            End If

            ' Branch users with a nonzero common client number instead send the number to
            ' clientRecordService.GetRecord, with the same optional token and encryption. CInt on
            ' the key throws for non-numeric input, as CDbl does above.
            If Multifirmreadwrite_rights(16) = "" And CurrentAccessLevel = AccessLevel.Branch And Not mnpcommonclientnumber = 0 Then
                strsql = String.Empty
                strsql = strsql & "" & mnpcommonclientnumber

                If CDbl(CommonCryptKey) = 1 Then
                    QueryToken = CStr(Rnd())
                    strsql = strsql & "" & QueryToken
                    Logger.WriteLog(LogCategory.Query, "" & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "")
                End If
                Dim recordstatus As String = clientRecordService.GetRecord(strsql, CInt(CommonCryptKey))
                ' When the trimmed, upper-cased reply matches the compared value, a message box is
                ' shown, the cursor is reset, and the method returns before any tab is rearranged
                ' or any loader runs.
                If UCase(recordstatus.Trim()) = "" Then
                    Dim msgresult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "")
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End If

            If lcrecordmode = "" Then
                ctxtClientCode.Enabled = False
            End If

            ' ldtupd is disposed and set to Nothing here. Any later code that reads the field
            ' finds Nothing until it is reassigned.
            ldtupd.Dispose()
            ldtupd = Nothing


            ' The three FATCA category lookups release their data sources. TryCast with ?. skips
            ' sources that are Nothing or not IDisposable. Clearing DataSource afterwards keeps
            ' the editors from pointing at disposed objects.
            TryCast(loUsrFATCADet.leFatcaUccCategory.Properties.DataSource, IDisposable)?.Dispose()
            loUsrFATCADet.leFatcaUccCategory.Properties.DataSource = Nothing
            TryCast(loUsrFATCADet.leFatcaSHUccCategory.Properties.DataSource, IDisposable)?.Dispose()
            loUsrFATCADet.leFatcaSHUccCategory.Properties.DataSource = Nothing
            TryCast(loUsrFATCADet.leFatcaTHUccCategory.Properties.DataSource, IDisposable)?.Dispose()
            loUsrFATCADet.leFatcaTHUccCategory.Properties.DataSource = Nothing

            ' The multi-firm page is emptied and hidden in both cases. Whether it shows again
            ' depends only on the type branch taken below.
            If tbPageMultifirm.Controls.Count > 0 Then
                tbPageMultifirm.Controls.Remove(loUsrMultiFirm)
                tbPageMultifirm.PageVisible = False

            Else
                tbPageMultifirm.PageVisible = False
            End If

            ' Defaults the account-type lookup to 1 when it holds no value. Any exception from the
            ' late-bound comparison is swallowed so the load continues.
            Try

                If leAcType.EditValue = "" Then
                    leAcType.EditValue = 1
                End If
            Catch ex As Exception

            End Try
            ' Query of a PA record: TABCLIENTTYPid decides which loaders run and whether the
            ' multi-firm page shows, but the LD, CDSL and NSDL pages are not rearranged. The ids
            ' add up as 1 LD, 2 CDSL and 4 NSDL, so 3 means LD plus CDSL, 5 means LD plus NSDL, 6
            ' means CDSL plus NSDL and 7 means all three.
            If ctlAction = "query" And lcrecordmode = "PA" Then

                ' Types that include LD (1, 3, 5, 7) disable the LD firm name and show the
                ' multi-firm page when ClientLDTypeText is Y. Types without LD (2, 4, 6) remove
                ' that page instead.
                If TABCLIENTTYPid = 1 Then
                    loUsrLDDetails.leldfirmname.Enabled = False
                    If ClientLDTypeText = "Y" Then


                        If tbPageMultifirm.Controls.Count = 0 Then

                            ' Only type 1 docks the multi-firm control to fill the page before
                            ' adding it.
                            loUsrMultiFirm.Dock = DockStyle.Fill
                            tbPageMultifirm.Controls.Add(loUsrMultiFirm)
                            tbPageMultifirm.PageVisible = True

                        Else
                            tbPageMultifirm.PageVisible = True
                        End If

                    End If
                    ShowLdrecord()

                ElseIf TABCLIENTTYPid = 2 Then

                    If ClientLDTypeText = "Y" Then


                        If tbPageMultifirm.Controls.Count > 0 Then
                            tbPageMultifirm.Controls.Remove(loUsrMultiFirm)
                            tbPageMultifirm.PageVisible = False

                        Else
                            tbPageMultifirm.PageVisible = False
                        End If

                    End If
                    ShowCDSLRecord()

                ElseIf TABCLIENTTYPid = 3 Then
                    loUsrLDDetails.leldfirmname.Enabled = False

                    If ClientLDTypeText = "Y" Then

                        If tbPageMultifirm.Controls.Count = 0 Then
                            tbPageMultifirm.Controls.Add(loUsrMultiFirm)
                            tbPageMultifirm.PageVisible = True

                            ' SetTextBoxreadonly is applied to the multi-firm control only when it
                            ' is first added, not when the page already holds it.
                            SetTextBoxreadonly(loUsrMultiFirm, False)
                        Else

                            tbPageMultifirm.PageVisible = True

                        End If
                    End If
                    ShowLdrecord()

                    ShowCDSLRecord()

                ElseIf TABCLIENTTYPid = 4 Then

                    If ClientLDTypeText = "Y" Then


                        If tbPageMultifirm.Controls.Count > 0 Then
                            tbPageMultifirm.Controls.Remove(loUsrMultiFirm)
                            tbPageMultifirm.PageVisible = False

                        Else
                            tbPageMultifirm.PageVisible = False
                        End If

                    End If

                    ShowNSDLRecord()

                ElseIf TABCLIENTTYPid = 5 Then
                    loUsrLDDetails.leldfirmname.Enabled = False

                    If ClientLDTypeText = "Y" Then
                        If tbPageMultifirm.Controls.Count = 0 Then
                            tbPageMultifirm.Controls.Add(loUsrMultiFirm)
                            tbPageMultifirm.PageVisible = True

                            SetTextBoxreadonly(loUsrMultiFirm, False)
                        Else

                            tbPageMultifirm.PageVisible = True

                        End If

                    End If
                    ShowLdrecord()
                    ShowNSDLRecord()

                ElseIf TABCLIENTTYPid = 6 Then

                    If ClientLDTypeText = "Y" Then


                        If tbPageMultifirm.Controls.Count > 0 Then
                            tbPageMultifirm.Controls.Remove(loUsrMultiFirm)
                            tbPageMultifirm.PageVisible = False

                        Else
                            tbPageMultifirm.PageVisible = False
                        End If

                    End If
                    ShowCDSLRecord()
                    ShowNSDLRecord()

                ElseIf TABCLIENTTYPid = 7 Then
                    loUsrLDDetails.leldfirmname.Enabled = False
                    If ClientLDTypeText = "Y" Then
                        If tbPageMultifirm.Controls.Count = 0 Then
                            tbPageMultifirm.Controls.Add(loUsrMultiFirm)
                            tbPageMultifirm.PageVisible = True
                            SetTextBoxreadonly(loUsrMultiFirm, False)
                        Else

                            tbPageMultifirm.PageVisible = True

                        End If

                    End If
                End If

                ' After the type branch, all three loaders run again whatever the type, and the
                ' method returns. This path therefore skips grid clearing, the tab layout, the KRA
                ' and UTI loaders and the dummy-grid step. An id outside 1 to 7 arrives here with
                ' no page change.
                ShowLdrecord()
                ShowCDSLRecord()
                ShowNSDLRecord()
                Exit Sub
            End If


            ' Grids are kept only when querying with the client profile view active; every other
            ' action clears them first.
            If ctlAction = "query" Then

                If Not clientProfileViewActivated Then

                    ClearGrids()

                End If
            Else
                ClearGrids()



            End If


            ' Normal path: the same id sum decides which of the LD, CDSL and NSDL pages host their
            ' user controls. A page that should show gets its control added, with
            ' SetTextBoxreadonly applied, only if it is empty. A page that should hide has its
            ' control removed and is hidden and disabled. For id 5, LD and NSDL show and CDSL
            ' hides. An id outside 1 to 7 leaves all pages as they are and runs no loader.
            If TABCLIENTTYPid = 1 Then

                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrLDDetails, False)

                Else

                    tablddetails.PageVisible = True

                End If
                If tabcdsldetails.Controls.Count > 0 Then
                    tabcdsldetails.Controls.Remove(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                Else
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                End If

                If tabnsdldetails.Controls.Count > 0 Then
                    tabnsdldetails.Controls.Remove(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                Else
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                End If

                ' Each loader is called after the pages are arranged, so its user control is
                ' already hosted when the record is shown.
                ShowLdrecord()

                ' The multi-firm page comes back only for types containing LD, and only when
                ' ClientLDTypeText is Y.
                If ClientLDTypeText = "Y" Then
                    If tbPageMultifirm.Controls.Count = 0 Then
                        tbPageMultifirm.Controls.Add(loUsrMultiFirm)
                        tbPageMultifirm.PageVisible = True
                        tbPageMultifirm.PageEnabled = True


                    Else
                        tbPageMultifirm.PageVisible = True
                        tbPageMultifirm.PageEnabled = True
                    End If
                End If


            ElseIf TABCLIENTTYPid = 2 Then

                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrCDSLDetails, False)

                Else
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                End If
                If tablddetails.Controls.Count > 0 Then
                    tablddetails.Controls.Remove(loUsrLDDetails)
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False

                Else
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False

                End If

                If tabnsdldetails.Controls.Count > 0 Then
                    tabnsdldetails.Controls.Remove(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                Else
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                End If
                ShowCDSLRecord()

            ElseIf TABCLIENTTYPid = 3 Then

                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrLDDetails, False)

                Else

                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True

                End If
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True

                    SetTextBoxreadonly(loUsrCDSLDetails, False)

                Else

                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True

                End If


                If tabnsdldetails.Controls.Count > 0 Then
                    tabnsdldetails.Controls.Remove(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                Else
                    tabnsdldetails.PageVisible = False
                    tabnsdldetails.PageEnabled = False
                End If
                ShowLdrecord()
                ShowCDSLRecord()

                If ClientLDTypeText = "Y" Then
                    If tbPageMultifirm.Controls.Count = 0 Then
                        tbPageMultifirm.Controls.Add(loUsrMultiFirm)
                        tbPageMultifirm.PageVisible = True

                        ' For type 3 the read-only call is skipped while querying. The firm filter
                        ' and dummy-code controls are still enabled whenever the page is first
                        ' filled.
                        If Not ctlAction = "query" Then

                            SetTextBoxreadonly(loUsrMultiFirm, False)


                        End If
                        loUsrMultiFirm.leFirmFilter.Enabled = True

                        loUsrMultiFirm.ctxtmfdummycode.Enabled = True
                        loUsrMultiFirm.btnmfdummyconfirm.Enabled = True
                    Else
                        tbPageMultifirm.PageVisible = True
                    End If

                End If


            ElseIf TABCLIENTTYPid = 4 Then

                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrNSDLDetails, False)

                Else

                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True

                End If
                If tablddetails.Controls.Count > 0 Then
                    tablddetails.Controls.Remove(loUsrLDDetails)
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False
                Else
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False
                End If

                If tabcdsldetails.Controls.Count > 0 Then
                    tabcdsldetails.Controls.Remove(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                Else
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                End If

                ShowNSDLRecord()

            ElseIf TABCLIENTTYPid = 5 Then

                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrNSDLDetails, False)

                Else
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                End If
                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrLDDetails, False)
                Else
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                End If

                If tabcdsldetails.Controls.Count > 0 Then
                    tabcdsldetails.Controls.Remove(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                Else
                    tabcdsldetails.PageVisible = False
                    tabcdsldetails.PageEnabled = False
                End If
                ShowLdrecord()
                ShowNSDLRecord()
                If ClientLDTypeText = "Y" Then
                    If tbPageMultifirm.Controls.Count = 0 Then
                        tbPageMultifirm.Controls.Add(loUsrMultiFirm)
                        tbPageMultifirm.PageVisible = True
                        SetTextBoxreadonly(loUsrMultiFirm, False)

                    Else
                        tbPageMultifirm.PageVisible = True
                    End If

                End If

            ElseIf TABCLIENTTYPid = 6 Then

                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrNSDLDetails, False)

                Else
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                End If
                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrCDSLDetails, False)
                Else
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                End If

                If tablddetails.Controls.Count > 0 Then
                    tablddetails.Controls.Remove(loUsrLDDetails)
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False
                Else
                    tablddetails.PageVisible = False
                    tablddetails.PageEnabled = False
                End If
                ShowCDSLRecord()
                ShowNSDLRecord()

            ElseIf TABCLIENTTYPid = 7 Then

                If tabnsdldetails.Controls.Count = 0 Then
                    tabnsdldetails.Controls.Add(loUsrNSDLDetails)
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrNSDLDetails, False)

                Else
                    tabnsdldetails.PageVisible = True
                    tabnsdldetails.PageEnabled = True
                End If

                If tabcdsldetails.Controls.Count = 0 Then
                    tabcdsldetails.Controls.Add(loUsrCDSLDetails)
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrCDSLDetails, False)
                Else
                    tabcdsldetails.PageVisible = True
                    tabcdsldetails.PageEnabled = True
                End If

                If tablddetails.Controls.Count = 0 Then
                    tablddetails.Controls.Add(loUsrLDDetails)
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                    SetTextBoxreadonly(loUsrLDDetails, False)
                Else
                    tablddetails.PageVisible = True
                    tablddetails.PageEnabled = True
                End If

                ShowLdrecord()
                ShowCDSLRecord()
                ShowNSDLRecord()

                If ClientLDTypeText = "Y" Then
                    If tbPageMultifirm.Controls.Count = 0 Then
                        tbPageMultifirm.Controls.Add(loUsrMultiFirm)
                        tbPageMultifirm.PageVisible = True
                        tbPageMultifirm.PageEnabled = True
                        SetTextBoxreadonly(loUsrMultiFirm, False)
                    Else
                        tbPageMultifirm.PageVisible = True
                        tbPageMultifirm.PageEnabled = True
                    End If
                End If

            End If
            ' The same default and swallowed exception as before the branch, applied again once
            ' the tabs are arranged.
            Try

                If leAcType.EditValue = "" Then
                    leAcType.EditValue = 1
                End If
            Catch ex As Exception

            End Try


            ' The KRA and UTI loaders run for every type on this path. The CDSL KRA details load
            ' only when the UTI page holds controls.
            ShowKRADetails()

            ShowUTINSDLRecord()

            If tabpageUTIDetails.Controls.Count <> 0 Then
                ShowCDSLKRADetails()
            End If

            ' The dummy grid is rebuilt only when the select-dummy box is unchecked. For an
            ' existing client, the row whose accode equals lcassigndummyrecord padded with spaces
            ' to ten characters is marked for upload; AB12 is searched as AB12 followed by six
            ' spaces. LocateByValue returns a negative index when nothing matches, and then no row
            ' is marked. If no record row was found, lcassigndummyrecord still holds its earlier
            ' value.
            If loUsrGenInfo.chkselectdummyrecord.CheckState = CheckState.Unchecked Then
                SetDummyGrid()

                If Not newclientenrollment Then

                    Dim solocdm As Integer = loUsrGenInfo.grVwDummy.LocateByValue(0, loUsrGenInfo.grVwDummy.Columns("accode"), lcassigndummyrecord.PadRight(10, " "c))

                    If Not (solocdm < 0) Then
                        loUsrGenInfo.grVwDummy.SetRowCellValue(solocdm, "toupload", 1)
                    End If

                End If
            End If
        Catch ex As Exception
            ' Any exception above, from SQL, conversions or the controls, ends the load here and
            ' leaves the form partly filled.
            ShowErrorMessage(ex, Nothing)
        End Try

    End Sub
End Class
