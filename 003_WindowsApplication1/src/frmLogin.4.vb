' Loads the signed-in user's session context into the shared clsGlobal fields, and returns True
' only when both a company profile row and a user profile row come back. Two view queries are sent
' in one batched call through _FuncSQL.GetDataSetMultipleSQL, and each may be salted and encrypted
' first. The result tables are then read by the names dtCompany and dtUser. Company values go
' partly into the ordered ArrExtensibility collection, and its business-type entry steers the
' supplier, vendor and internal/external checks that follow. A last per-user query, driven by the
' name typed in ctxtUser, sets bIsExternalUser and bMustChangePassword; Option Compare Text makes
' every = string comparison here ignore case, so "supplier" matches "SUPPLIER".
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Authentication
Imports DevExpress.XtraSpellChecker
Imports System.Security.Cryptography
Imports CCMService.Common.CommonCryptoEngine
Imports System.ServiceModel

Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm
#Region "------------- PROCESS -------------"

#Region "Login Process"

    ''' <summary>
    ''' Returns False on every failure path: no data set, a missing or empty dtCompany table, a
    ''' missing or empty dtUser table, or any exception. Only the two empty-table cases show a
    ''' message box. clsGlobal fields are written as they are read, so a failure partway leaves the
    ''' earlier fields already set. Flags such as sIsSupplier, sIsVendor and bMustChangePassword are
    ''' only ever set here, never reset, so they keep any value from before this call.
    ''' </summary>
    Private Function oProcessLogin() As Boolean
        ' Collects the statements for one batched call to GetDataSetMultipleSQL; the company query
        ' is added first and the user query second.
        Dim lsItem As New ArrayList
        ' Passed empty to GetDataSetMultipleSQL and not read afterwards.
        Dim lsFlag As String = String.Empty
        Dim sds As DataSet
        Try
            sSQL = "SELECT * FROM VI_Company_Profile"
            ' When encryption is on, a random number from Rnd is added after a SQL line comment,
            ' such as "SELECT * FROM VI_Company_Profile -- 0.7055475". The statement text then
            ' differs on each call while the query result stays the same. The plain text is logged
            ' before EncryptSql replaces it with its encrypted form.
            If clsGlobal.sEncryptSQL = "1" Then
                sRandom = CStr(Rnd())
                sSQL &= " -- " & sRandom
                Logger.WriteLog(LogCategory.Info, "SQL : " & sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Info, "SQL Encrypt : " & sSQL)
            End If
            lsItem.Add(sSQL)

            ' No WHERE clause is added here; the code below takes row 0 of dtUser as the signed-in
            ' user's profile.
            sSQL = "SELECT * FROM VI_User_Profile"
            Dim sSQLCheck As String
            Dim dtCheck As DataTable
            ' Same salting and encryption step as for the company query.
            If clsGlobal.sEncryptSQL = "1" Then
                sRandom = CStr(Rnd())
                sSQL &= " -- " & sRandom
                Logger.WriteLog(LogCategory.Info, "SQL : " & sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                Logger.WriteLog(LogCategory.Info, "SQL Encrypt : " & sSQL)
            End If
            lsItem.Add(sSQL)

            ' sSQL now holds only the user statement, in encrypted form when encryption is on.
            Logger.WriteLog(LogCategory.Info, "Login SQL : " & sSQL)

            ' Both statements go out in one call. The code below expects the returned set to hold
            ' tables named dtCompany and dtUser, and a Nothing result drops through to the final
            ' Return False.
            sds = _FuncSQL.GetDataSetMultipleSQL(lsItem, lsFlag)

            If Not sds Is Nothing Then
                ' The user section runs only if this company block did not return first.
                If Not sds.Tables("dtCompany") Is Nothing Then
                    If sds.Tables("dtCompany").Rows.Count > 0 Then
                        ' Sixteen values are added in a row. A VB Collection with this
                        ' four-argument Add counts from 1, so if the collection starts empty,
                        ' index 16 is business_type, which the checks below read. Inserting,
                        ' removing or reordering any of these Add calls shifts that index.
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_name").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_version").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_title").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_build").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_company").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_description").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_copyright").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_trademark").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_guid").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("product_website").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("support_email").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("support_phone").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("update_path").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("help_path").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("license_type").ToString, Nothing, Nothing, Nothing)
                        clsGlobal.ArrExtensibility.Add(sds.Tables("dtCompany").Rows(0)("business_type").ToString, Nothing, Nothing, Nothing)
                        ' Company identity fields are read from the same row 0.
                        clsGlobal.company_code = Trim(StrConvToSQL(Of String)(sds.Tables("dtCompany").Rows(0)("company_code")))
                        clsGlobal.company_name = Trim(StrConvToSQL(Of String)(sds.Tables("dtCompany").Rows(0)("company_name")))
                        clsGlobal.m_sCompID = Trim(StrConvToSQL(Of String)(sds.Tables("dtCompany").Rows(0)("company_id")))
                        ' Val reads digits until the first non-numeric character, so "125" gives
                        ' 125, "12A" gives 12 and an empty value gives 0.
                        clsGlobal.business_erpid = Val(Trim(StrConvToSQL(Of String)(sds.Tables("dtCompany").Rows(0)("business_erpid"))))
                        clsGlobal.m_sCompLogo = Trim(StrConvToSQL(Of String)(sds.Tables("dtCompany").Rows(0)("company_logo")))

                        ' Applies only to SUPPLIER or VENDOR business types; any other type leaves
                        ' sIsSupplier at its prior value. The sIsVendor test further down uses a
                        ' different list.
                        If clsGlobal.ArrExtensibility(16) = "SUPPLIER" Or clsGlobal.ArrExtensibility(16) = "VENDOR" Then clsGlobal.sIsSupplier = "Y"
                    Else
                        ' An empty but present company table is the only company failure that
                        ' tells the user why.
                        Dim aa As DialogResult = dOtherMessageBox("Company profile not found.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        Return False
                    End If
                Else
                    ' dtCompany table absent: fail without a message.
                    Return False
                End If

                If Not sds.Tables("dtUser") Is Nothing Then
                    If sds.Tables("dtUser").Rows.Count > 0 Then
                        ' Every user field comes from row 0, and any further rows are ignored. The
                        ' email column is copied into both email and email_from.
                        clsGlobal.sIDUser = sds.Tables("dtUser").Rows(0)("user_id").ToString()
                        clsGlobal.sUser = sds.Tables("dtUser").Rows(0)("user_name").ToString()
                        clsGlobal.sIDUserGroup = sds.Tables("dtUser").Rows(0)("group_id").ToString()
                        clsGlobal.sNameGroup = sds.Tables("dtUser").Rows(0)("group_name").ToString()
                        clsGlobal.sIDUserLevel = sds.Tables("dtUser").Rows(0)("level_id").ToString()
                        clsGlobal.sNameLevel = sds.Tables("dtUser").Rows(0)("level_name").ToString()
                        clsGlobal.no_kartu = sds.Tables("dtUser").Rows(0)("no_kartu").ToString()
                        clsGlobal._tid = sds.Tables("dtUser").Rows(0)("tid").ToString()
                        clsGlobal.email = sds.Tables("dtUser").Rows(0)("email").ToString()
                        clsGlobal.email_from = sds.Tables("dtUser").Rows(0)("email").ToString()
                        clsGlobal.telp = sds.Tables("dtUser").Rows(0)("telp").ToString()
                        clsGlobal.nip = sds.Tables("dtUser").Rows(0)("nip").ToString()
                        clsGlobal.FullName = sds.Tables("dtUser").Rows(0)("full_name").ToString()
                        clsGlobal.UnitBagian = sds.Tables("dtUser").Rows(0)("unit_bagian").ToString()
                        clsGlobal.email_from_name = sds.Tables("dtUser").Rows(0)("email_from_name").ToString()
                        clsGlobal.email_to = sds.Tables("dtUser").Rows(0)("email_to").ToString()
                        clsGlobal.iUserlocator = sds.Tables("dtUser").Rows(0)("locator_erpid").ToString()
                        clsGlobal.email_cc = sds.Tables("dtUser").Rows(0)("email_cc").ToString()
                        clsGlobal.nama_supplier = sds.Tables("dtUser").Rows(0)("nama_supplier").ToString().Trim()
                        clsGlobal.supplier_code = sds.Tables("dtUser").Rows(0)("supplier_code").ToString()
                        clsGlobal.szBusinessCode = sds.Tables("dtUser").Rows(0)("business_code").ToString()
                        clsGlobal.nama_perusahaan = sds.Tables("dtUser").Rows(0)("nama_perusahaan").ToString()
                        clsGlobal.ctx_name = sds.Tables("dtUser").Rows(0)("nama_context").ToString()
                        clsGlobal.email_host = sds.Tables("dtUser").Rows(0)("email_host").ToString()
                        clsGlobal.email_port = sds.Tables("dtUser").Rows(0)("email_port").ToString()

                        Logger.WriteLog(LogCategory.Info, "Load login type")

                        ' Login type 1 loads the same four company fields as the other branch,
                        ' plus the sso_ domain, server, base DN and port into the Ldap globals.
                        ' With any other login type those Ldap fields are not touched here.
                        If CtrlUCLoginType.LoginType = 1 Then
                            clsGlobal.sLoginCompanyID = sds.Tables("dtUser").Rows(0)("company_id").ToString().Trim()
                            clsGlobal.sLoginCompanyCategory = sds.Tables("dtUser").Rows(0)("company_category").ToString().Trim()
                            clsGlobal.sLoginCompanyAlias = sds.Tables("dtUser").Rows(0)("company_alias").ToString().Trim()
                            clsGlobal.sLoginCurrency = sds.Tables("dtUser").Rows(0)("company_currency_code").ToString()
                            Logger.WriteLog(LogCategory.Info, "Load login type setting")
                            clsGlobal.sLdapDomain = sds.Tables("dtUser").Rows(0)("sso_domain").ToString().Trim()
                            clsGlobal.sLdapServer = sds.Tables("dtUser").Rows(0)("sso_server").ToString().Trim()
                            clsGlobal.sLdapBaseDN = sds.Tables("dtUser").Rows(0)("sso_base_dn").ToString().Trim()
                            clsGlobal.sLdapPort = sds.Tables("dtUser").Rows(0)("sso_port").ToString()
                        Else
                            clsGlobal.sLoginCompanyID = sds.Tables("dtUser").Rows(0)("company_id").ToString().Trim()
                            clsGlobal.sLoginCompanyCategory = sds.Tables("dtUser").Rows(0)("company_category").ToString().Trim()
                            clsGlobal.sLoginCompanyAlias = sds.Tables("dtUser").Rows(0)("company_alias").ToString().Trim()
                            clsGlobal.sLoginCurrency = sds.Tables("dtUser").Rows(0)("company_currency_code").ToString()
                        End If

                        clsGlobal.email_bcc = sds.Tables("dtUser").Rows(0)("email_bcc").ToString()
                        clsGlobal.email_cc_name = sds.Tables("dtUser").Rows(0)("email_cc_name").ToString()
                        ' Val gives 0 for an empty or non-numeric ctx_id.
                        clsGlobal.iCtxID = Val(sds.Tables("dtUser").Rows(0)("ctx_id").ToString())
                        ' Admin only when the numeric value of is_administrator is exactly 1: "1"
                        ' or " 1 " gives 1, while "Y", "" or "2" gives 0.
                        clsGlobal.iIsAdmin = IIf(Val(Trim(sds.Tables("dtUser").Rows(0)("is_administrator").ToString())) = 1, 1, 0)
                        clsGlobal.alias_business = Trim(sds.Tables("dtUser").Rows(0)("alias_business").ToString())
                        clsGlobal.FlagLUP = Trim(sds.Tables("dtUser").Rows(0)("default_access").ToString())
                        clsGlobal.section = Trim(sds.Tables("dtUser").Rows(0)("sct").ToString())
                        clsGlobal.department = Trim(sds.Tables("dtUser").Rows(0)("dept").ToString())
                        clsGlobal.div = Trim(sds.Tables("dtUser").Rows(0)("div").ToString())
                        clsGlobal.dgroup = Trim(sds.Tables("dtUser").Rows(0)("dgroup").ToString())
                        clsGlobal.dposition = Trim(sds.Tables("dtUser").Rows(0)("dposition").ToString())
                        clsGlobal.dcorporate = Trim(sds.Tables("dtUser").Rows(0)("company").ToString())

                        Logger.WriteLog(LogCategory.Info, "Load organization")
                        Logger.WriteLog(LogCategory.Info, "Load user profile")

                        clsGlobal.SiteLok = Trim(sds.Tables("dtUser").Rows(0)("site_lok").ToString())
                        clsGlobal.SiteLokDesc = Trim(sds.Tables("dtUser").Rows(0)("site_lok_desc").ToString())
                        clsGlobal.ipphone = Trim(sds.Tables("dtUser").Rows(0)("ipphone").ToString())

                        ' A database null becomes "N/A". IIf evaluates both branches, and that
                        ' does not fail here because ToString on DBNull yields an empty string.
                        clsGlobal.delivery_valid = IIf(IsDBNull(sds.Tables("dtUser").Rows(0)("delivery_valid")), "N/A", sds.Tables("dtUser").Rows(0)("delivery_valid").ToString())
                        clsGlobal.delivery_approve = IIf(IsDBNull(sds.Tables("dtUser").Rows(0)("delivery_approve")), "N/A", sds.Tables("dtUser").Rows(0)("delivery_approve").ToString())

                        ' Each raw column value goes through StrConvToSQL(Of String) and then
                        ' Trim; the currency, country and address fields below all follow this
                        ' pattern.
                        clsGlobal.CompanyDayaKode = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_currency")))
                        clsGlobal.CompanyDayaSim = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_currency_simbol")))
                        clsGlobal.CompanyDayaPng = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_currency_pecahan")))
                        clsGlobal.CompanyDayaFmt = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_currency_thousand_format")))
                        clsGlobal.CompanyNegaraCode = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_land_code")))
                        clsGlobal.CompanyNegaraName = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_country")))
                        clsGlobal.CompanyAddress = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_address")))
                        clsGlobal.CompanyProvinsi = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_state")))
                        clsGlobal.CompanyKabupaten = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_city")))
                        clsGlobal.CompanyKecamatan = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_subdistrict")))
                        clsGlobal.CompanyKelurahan = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_village")))
                        clsGlobal.COmpanyPostalCode = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_postal_code")))
                        clsGlobal.COmpanyPhone = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_phone")))
                        clsGlobal.CompanyFax = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_fax")))
                        clsGlobal.CompanyEmail = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_email")))
                        ' An empty status defaults to "Y" and an empty lock to "N", so a row with
                        ' neither set counts as an active, unlocked company.
                        clsGlobal.sCompanyStatus = IIf(sds.Tables("dtUser").Rows(0)("company_status").ToString() = "", "Y", sds.Tables("dtUser").Rows(0)("company_status").ToString())
                        clsGlobal.sCompanyLock = IIf(sds.Tables("dtUser").Rows(0)("company_lock").ToString() = "", "N", sds.Tables("dtUser").Rows(0)("company_lock").ToString())
                        clsGlobal.CompanyWeb = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_website")))
                        clsGlobal.CompanyNPWP = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_npwp")))

                        ' Only "N" (or "n", since comparisons here ignore case) marks the company
                        ' inactive; "Y", "X" or any other value counts as active.
                        If clsGlobal.sCompanyStatus = "N" Then
                            clsGlobal.bCompanyActive = False
                        Else
                            clsGlobal.bCompanyActive = True
                        End If

                        ' Only "Y" locks the company; the default "N" and any other value leave it
                        ' unlocked.
                        If clsGlobal.sCompanyLock = "Y" Then
                            clsGlobal.bCompanyLocked = True
                        Else
                            clsGlobal.bCompanyLocked = False
                        End If

                        ' Vendor flag for SUPPLIER, CONTRACTOR or TRANSPORTER business types, read
                        ' from the same ArrExtensibility(16) slot. A SUPPLIER type therefore sets
                        ' both sIsSupplier and sIsVendor.
                        If clsGlobal.ArrExtensibility(16) = "SUPPLIER" Or clsGlobal.ArrExtensibility(16) = "CONTRACTOR" Or clsGlobal.ArrExtensibility(16) = "TRANSPORTER" Then clsGlobal.sIsVendor = "Y"

                        clsGlobal.ContactPerson = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_contact_person")))
                        clsGlobal.CompanyPhoneContact = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_contact_phone")))
                        clsGlobal.CompanyEmailContact = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_contact_email")))
                        clsGlobal.CompanyPathAsset = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("company_path_asset")))

                        clsGlobal.mt_supplier_id = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("mt_supplier_id")))
                        clsGlobal.mt_supplier_code = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("mt_supplier_code")))
                        clsGlobal.mt_supplier_bag_code = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("mt_supplier_bag_code")))
                        clsGlobal.mt_supplier_bag_name = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("mt_supplier_bag_name")))

                        clsGlobal.szRoleSC = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("role_sc")))
                        clsGlobal.szRoleSCM = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("role_scm")))

                        clsGlobal.dsub_group = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("dsub_group")))
                        clsGlobal.ddetail_position = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("ddetail_position")))

                        clsGlobal.dloc_code = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("dloc_code")))
                        clsGlobal.dloc_desc = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("dloc_desc")))
                        clsGlobal.dloc_type = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("dloc_type")))

                        ' Val makes these numeric, so empty text becomes 0.
                        clsGlobal.long_sj = Val(Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("long_sj"))))
                        clsGlobal.long_sj_print = Val(Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("long_sj_print"))))
                        clsGlobal.message_sj = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("message_sj")))

                        ' Trim, ToString and Trim are applied in a row, and the result is one
                        ' trimmed string.
                        clsGlobal.report_to = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("report_to"))).ToString().Trim()
                        clsGlobal.report_to_name = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("report_to_name"))).ToString().Trim()
                        clsGlobal.report_to_email = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("report_to_email"))).ToString().Trim()
                        clsGlobal.group_bagian = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("group_bagian"))).ToString().Trim()

                        ' If the value is empty after conversion, message_item is set empty.
                        ' Otherwise the raw column text is used, trimmed.
                        If Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("message_item"))) = "" Then
                            clsGlobal.message_item = ""
                        Else
                            clsGlobal.message_item = sds.Tables("dtUser").Rows(0)("message_item").ToString().Trim()
                        End If

                        clsGlobal.message_download_asset = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("message_download_asset")))

                        clsGlobal.sign_position_name = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("sign_position_name"))).ToString().Trim()
                        clsGlobal.sign_name = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("sign_name"))).ToString().Trim()
                        clsGlobal.sign_position_code = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("sign_position_code"))).ToString().Trim()

                        clsGlobal.sSKB_Awalan_LPB = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("code_skb"))).ToString().Trim()
                        clsGlobal.sSKB_Format_Code_LPB = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("format_docno_skb"))).ToString().Trim()
                        clsGlobal.sSKB_Long_LPB = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("long_skb"))).ToString().Trim()
                        clsGlobal.sSKB_No_LPB = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("generate_no_skb"))).ToString().Trim()

                        ' True only for "Y" (or "y"); an empty or any other value gives False.
                        clsGlobal.bIsApprover = IIf(Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("is_approver"))).ToString().Trim() = "Y", True, False)
                        clsGlobal.sApproverLevel = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("approver_level"))).ToString().Trim()

                        clsGlobal.sPRF_Awalan_LPB = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("code_prf"))).ToString().Trim()
                        clsGlobal.sPRF_Format_Code_LPB = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("format_docno_prf"))).ToString().Trim()
                        clsGlobal.sPRF_Long_LPB = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("long_prf"))).ToString().Trim()
                        clsGlobal.sPRF_No_LPB = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("generate_no_prf"))).ToString().Trim()
                        clsGlobal.sAR_Awalan_LPB = Trim(StrConvToSQL(Of String)(sds.Tables("dtUser").Rows(0)("code_ar"))).ToString().Trim()
                    Else
                        ' With no user row, the group and level globals are set to "N" before
                        ' failing. The other user fields keep whatever they held before.
                        Dim bb As DialogResult = dOtherMessageBox("You have no access to this application.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        clsGlobal.sIDUserGroup = "N"
                        clsGlobal.sNameGroup = "N"
                        clsGlobal.sIDUserLevel = "N"
                        Return False
                    End If

                    Logger.WriteLog(LogCategory.Info, "Load user profile")

                    '-------------------------------------------------------------------------
                    'Check internal / external user
                    '-------------------------------------------------------------------------
                    sSQLCheck = ""
                    ' Business type INTERNAL or EMPLOYEE looks the user up in VI_User_Internal.
                    ' Every other type, including an empty one, takes the VI_User_External branch.
                    If clsGlobal.ArrExtensibility(16) = "INTERNAL" Or clsGlobal.ArrExtensibility(16) = "EMPLOYEE" Then
                        ' The typed name is upper-cased and its single quotes doubled before it
                        ' goes into the SQL text, so O'Brien becomes 'O''BRIEN'. The status = 1
                        ' condition limits the match to rows with that status.
                        sSQLCheck = "SELECT * FROM VI_User_Internal WHERE UPPER(user_name) = '" & Replace(UCase(ctxtUser.Text.Trim()), "'", "''") & "' AND status = 1"
                        ' Same salting and encryption as the batched queries; GetDataTableSQL
                        ' receives the sEncryptSQL flag along with the text.
                        If clsGlobal.sEncryptSQL = 1 Then
                            sRandom = CStr(Rnd())
                            sSQLCheck = sSQLCheck & " -- " & sRandom
                            Logger.WriteLog(LogCategory.Info, "SQL : " & sSQLCheck)
                            sSQLCheck = CommonCryptoEngine.EncryptSql(sSQLCheck, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                        End If
                        dtCheck = GetDataTableSQL(sSQLCheck, clsGlobal.sEncryptSQL)
                        Logger.WriteLog(LogCategory.Info, "Check user login")
                        ' Any matching internal row makes the user internal. No match makes them
                        ' external and starts the status lookup below.
                        If dtCheck.Rows.Count > 0 Then
                            clsGlobal.bIsExternalUser = False
                        Else
                            clsGlobal.bIsExternalUser = True
                            sSQLCheck = "SELECT * FROM VI_User_Status WHERE UPPER(user_name) = '" & Replace(UCase(ctxtUser.Text.Trim()), "'", "''") & "'"
                            If clsGlobal.sEncryptSQL = 1 Then
                                sRandom = CStr(Rnd())
                                sSQLCheck = sSQLCheck & " -- " & sRandom
                                Logger.WriteLog(LogCategory.Info, "SQL : " & sSQLCheck)
                                sSQLCheck = CommonCryptoEngine.EncryptSql(sSQLCheck, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                            End If
                            dtCheck = GetDataTableSQL(sSQLCheck, clsGlobal.sEncryptSQL)
                            If Not dtCheck Is Nothing Then
                                If dtCheck.Rows.Count > 0 Then
                                    ' must_change_password is read only when a status row exists;
                                    ' with no row, bMustChangePassword keeps its prior value.
                                    clsGlobal.bMustChangePassword = IIf(Trim(dtCheck.Rows(0)("must_change_password")) = "Y", True, False)
                                End If
                            End If
                        End If
                    Else
                        ' No status filter here, unlike the internal lookup.
                        sSQLCheck = "SELECT * FROM VI_User_External WHERE UPPER(user_name) = '" & Replace(UCase(ctxtUser.Text.Trim()), "'", "''") & "'"
                        If clsGlobal.sEncryptSQL = 1 Then
                            sRandom = CStr(Rnd())
                            sSQLCheck = sSQLCheck & " -- " & sRandom
                            Logger.WriteLog(LogCategory.Info, "SQL : " & sSQLCheck)
                            sSQLCheck = CommonCryptoEngine.EncryptSql(sSQLCheck, "SQL_ENCRYPTION_KEY_PLACEHOLDER")
                        End If
                        dtCheck = GetDataTableSQL(sSQLCheck, clsGlobal.sEncryptSQL)
                        If Not dtCheck Is Nothing Then
                            If dtCheck.Rows.Count > 0 Then
                                ' is_internal = "Y" marks the user internal, and any other value
                                ' marks them external. With no matching row neither flag changes,
                                ' so both keep their prior values.
                                clsGlobal.bIsExternalUser = IIf(Trim(dtCheck.Rows(0)("is_internal")) = "Y", False, True)
                                clsGlobal.bMustChangePassword = IIf(Trim(dtCheck.Rows(0)("must_change_password")) = "Y", True, False)
                            End If
                        End If
                    End If
                Else
                    ' dtUser table absent: fail without a message.
                    Return False
                End If

                sds = Nothing
                ' Reached only after company and user rows were both loaded and the
                ' internal/external check ran.
                Return True
            End If

            Return False

        Catch ex As Exception
            ' Any exception, such as a column name missing from either row, is logged and turned
            ' into a False result.
            dSaveErrorLog(ex, Me)
            Return False
        Finally
            ' Runs on every exit, including the early Return False paths.
            lsItem = Nothing

        End Try

    End Function

#End Region '"Login Process"


#End Region '"------------- PROCESS -------------"


End Class
