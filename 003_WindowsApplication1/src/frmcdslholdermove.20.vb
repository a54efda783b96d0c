' Fills the CDSL detail grids on loUsrCDSLDetails for one holder id. For each grid it builds an
' Oracle SELECT as text, may tag and encrypt it, sends it through
' CommonServiceQueries.GetMessageCC, binds the result and then calls setCDSLGrids for that grid.
' The form flags mbmodifyrecord and mbmodifybankrecord choose between staging tables, filtered by
' a fixed LOD_MSS_ID, and the main, archive or approval-filtered tables. Each section has its own
' Try, so an exception is logged and ends the whole load, and later grids are not touched. Option
' Compare Text makes string tests such as cdsl_tra_type = "Buying" ignore case.
Option Compare Text

Imports CCMService.Common

Partial Public Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Loads the sections in a fixed order, and each section resets and reuses loDs and
    ''' lostrSQLQuery. id is concatenated as an integer literal into every id filter, whether the
    ''' column is a CMID, CMI id, holder id or mapping id, so all these tables are matched on the
    ''' same number. mbmodifyrecord picks the table set for most sections. The multiple-reference
    ''' and MICR bank sections read mbmodifybankrecord instead.
    ''' </summary>
    Private Sub SetGridsDetails(id As Integer, csmpid As String)
        ' loDs holds the table returned by each query in turn. lsregstatuscheck starts empty and
        ' is passed to every service call in this method.
        Dim loDs As New DataTable
        Dim lostrSQLQuery As String = ""
        Dim lsregstatuscheck As String = ""
        Try

            ' There are two cases: Buying while column 16 of gdrHolderRow is not "RO", and
            ' everything else. With And, both operands are evaluated, so gdrHolderRow(16) is read
            ' even when the type is not Buying. Under Option Compare Text, "buying" or "ro" also
            ' match. Example: type Buying with column value "RO" goes to the Else branch and reads
            ' the mapping or archive table.
            If cdsl_tra_type = "Buying" And gdrHolderRow(16) <> "RO" Then
                lostrSQLQuery = ""
                ' In the Buying case every SMS option is listed with a constant 'No' flag and no
                ' join to any mapping table, so nothing saved for this id affects the flags shown.
                lostrSQLQuery = lostrSQLQuery + "SELECT a.cln_sms_opt_id CSMFLDID,a.CLN_DESC ""Client SMS Name"",a.CLN_MOB_NO ""Mob No"", "
                lostrSQLQuery = lostrSQLQuery + " 'No' ""DTHC Flag"" FROM CMM_CDSL_SMS_CLN_OPTIONS a "
                ' Every branch orders by CERT_SORT_FLD, so the option rows keep the same order
                ' whichever table supplies the flags.
                lostrSQLQuery = lostrSQLQuery + " order by a.CERT_SORT_FLD "
            Else
                ' New records read the current mapping table, and modified records read
                ' CLIENT_CDSL_SMS_GRP_MAPPING_Arch. Both use the same select list and outer join,
                ' so the grid gets the same columns from every branch.
                If Not (mbmodifyrecord) Then
                    lostrSQLQuery = ""
                    lostrSQLQuery = lostrSQLQuery + "SELECT a.cln_sms_opt_id CSMFLDID,a.CLN_DESC ""Client SMS Name"",a.CLN_MOB_NO ""Mob No"", "
                    ' The flag is 'No' for a null or '0' value and 'Yes' for anything else. The
                    ' CMID test also carries (+), so options with no mapping row for this id are
                    ' still returned.
                    lostrSQLQuery = lostrSQLQuery + "  CASE WHEN B.CSG_CLN_SMS_FLD_VALUE is null THEN 'No' WHEN B.CSG_CLN_SMS_FLD_VALUE = '0' THEN 'No' ELSE 'Yes' END as ""DTHC Flag"" "
                    lostrSQLQuery = lostrSQLQuery + " FROM CMM_CDSL_SMS_CLN_OPTIONS a, CLIENT_CDSL_SMS_GRP_MAPPING b "
                    lostrSQLQuery = lostrSQLQuery + " WHERE A.cln_sms_opt_id=b.csg_sms_opt_id(+) AND b.CSG_CDSL_CMID(+) = " & id & " "
                    lostrSQLQuery = lostrSQLQuery + " order by a.CERT_SORT_FLD "
                Else
                    lostrSQLQuery = ""
                    lostrSQLQuery = lostrSQLQuery + "SELECT a.cln_sms_opt_id CSMFLDID,a.CLN_DESC ""Client SMS Name"",a.CLN_MOB_NO ""Mob No"", "
                    lostrSQLQuery = lostrSQLQuery + "  CASE WHEN B.CSG_CLN_SMS_FLD_VALUE is null THEN 'No' WHEN B.CSG_CLN_SMS_FLD_VALUE = '0' THEN 'No' ELSE 'Yes' END as ""DTHC Flag"" "
                    lostrSQLQuery = lostrSQLQuery + " FROM CMM_CDSL_SMS_CLN_OPTIONS a, CLIENT_CDSL_SMS_GRP_MAPPING_Arch b "
                    lostrSQLQuery = lostrSQLQuery + " WHERE A.cln_sms_opt_id=b.csg_sms_opt_id(+) AND b.CSG_CDSL_CMID(+) = " & id & " "
                    lostrSQLQuery = lostrSQLQuery + " order by a.CERT_SORT_FLD "
                End If
            End If

            ' When lblnDoEncryption is "1", a value from Rnd is appended after " --". Oracle reads
            ' that as a comment to the end of the line, so results do not change but the text
            ' differs from call to call. Nothing may be appended after this block, because it
            ' would fall inside the comment or be added to cipher text. The same block comes
            ' before every service call below.
            If lblnDoEncryption = "1" Then
                ' Rnd gives a Single from 0 up to but not including 1, and CStr formats it with
                ' the current culture, for example "0.5".
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                ' The query is logged twice, once before and once after encryption with
                ' CommonConstants.EncrypKey, so the log holds both forms one after the other.
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            ' GetMessageCC takes the query (plain or encrypted), the connection string, the
            ' database type, the first element of gaUserInfo, lsregstatuscheck and the same flag,
            ' and returns a DataTable. The grid is bound only when a table with at least one row
            ' comes back. On Nothing or zero rows its DataSource is left as it was, so rows bound
            ' by an earlier call stay visible.
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    ' Binding DefaultView gives the grid a DataView over the returned table rather
                    ' than the table itself.
                    loUsrCDSLDetails.grconcdslsmsoptions.DataSource = loDs.DefaultView
                End If
            End If

            ' setCDSLGrids runs whether or not rows were bound, so the grid is still set up when
            ' it is empty.
            setCDSLGrids("grconcdslsmsoptions")
        Catch ex As Exception
            ' Exit Sub here, and in each Catch below, means an error in one section stops every
            ' later section. Grids filled by earlier sections keep their data.
            doLogError(ex, Nothing)
            Exit Sub
        End Try
        Try
            loDs = Nothing
            lostrSQLQuery = ""
            ' Reads active sharing-info mappings for this id from the same table in both modes.
            ' The CASE turns SHARINGINFO_FLG '3' into Daily and '4' into Monthly; any other value,
            ' null included, gives null in SharingInfoFrequency. The raw flag and the category and
            ' frequency ids are also returned, so the grid has both the labels and the keys.
            ' Example: flag '4' gives 'Monthly'.
            lostrSQLQuery = lostrSQLQuery + "SELECT sharinginfocategory SubcriptionCategory,sharinginfofrequency SubcriptionFrequency, case sharinginfo_flg when '3' then 'Daily' "
            lostrSQLQuery = lostrSQLQuery + "when '4' then 'Monthly' end SharingInfoFrequency, CDSL_CMI_ID, SHARINGINFO_FLG, sharinginfo_cat_id SharingInfoCategoryId, "
            lostrSQLQuery = lostrSQLQuery + "sharinginfo_freq_id SharingInfoFrequencyId FROM cdsl_sharing_relation_mapping WHERE lod_act_del_flag In ('A') "
            lostrSQLQuery = lostrSQLQuery + "and CDSL_CMI_ID = " & id & " "

            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslsharinginfo.DataSource = loDs.DefaultView
                End If
            End If

            setCDSLGrids("grConcdslsharinginfo")
        Catch ex As Exception
            doLogError(ex, Nothing)
            Exit Sub
        End Try
        Try
            loDs = Nothing
            lostrSQLQuery = ""
            ' Individual fee breakup rows for this client, active rows only (LOA_ACT_DEL_FLAG
            ' 'A'), with fs_group_id returned under the alias Frequency_Concat. The same table,
            ' spelled cdsl_sms_individua_group_details_t, also feeds the fee-details block below.
            lostrSQLQuery = lostrSQLQuery + "SELECT cdsl_sms_fee_col_full_desc Description,cdsl_sms_fee_col_values FeeValue,FS_REFERENCE_ID,fs_group_id Frequency_Concat "
            lostrSQLQuery = lostrSQLQuery + "from cdsl_sms_individua_group_details_t "
            lostrSQLQuery = lostrSQLQuery + "WHERE LOA_ACT_DEL_FLAG In ('A') "
            lostrSQLQuery = lostrSQLQuery + "and CDSL_CMI_ID = " & id & " "
            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslindivbrkup.DataSource = loDs.DefaultView
                End If
            End If

            setCDSLGrids("grConcdslindivbrkup")
        Catch ex As Exception
            doLogError(ex, Nothing)
            Exit Sub
        End Try
        ' These four strings carry the arguments for each SetRepoGridLookupEdit call: a name,
        ' CommonConstants.STRCDSLDECLDVAL, CommonConstants.STRCDSLVALMBR and an empty display
        ' value. They are reassigned before every call, so each call gets fresh values.
        Dim lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp As String
        Try
            loDs = Nothing
            ' Without this reset, a client with no fee rows would keep the fees of the previously
            ' shown client, and the rule-master fallbacks below would not run.
            loUsrCDSLDetails.grConcdslfeesdetails.DataSource = Nothing
            ' Both branches build the same text, so the fee query reads the same table in new and
            ' modify mode. A change must go into both branches to keep the modes alike. Rows are
            ' sorted by Description descending.
            If Not (mbmodifyrecord) Then
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT cdsl_sms_fee_col_full_desc Description, cdsl_sms_fee_col_values FeeValue,FS_REFERENCE_ID "
                lostrSQLQuery = lostrSQLQuery + "from cdsl_sms_individua_group_details_t WHERE "
                lostrSQLQuery = lostrSQLQuery + "CDSL_CMI_ID = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and LOA_ACT_DEL_FLAG In ('A') order by Description desc"
            Else
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT cdsl_sms_fee_col_full_desc Description, cdsl_sms_fee_col_values FeeValue,FS_REFERENCE_ID "
                lostrSQLQuery = lostrSQLQuery + "from cdsl_sms_individua_group_details_t WHERE "
                lostrSQLQuery = lostrSQLQuery + "CDSL_CMI_ID = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and LOA_ACT_DEL_FLAG In ('A') order by Description desc"
            End If

            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslfeesdetails.DataSource = loDs.DefaultView
                End If
            End If
            ' When the client has no fee rows, the defaults for ccdsl_restype come from the rule
            ' fee master. RowCount is read from the grid view, which is cleared at the start of
            ' this block.
            If loUsrCDSLDetails.grvwcdslfeesdetails.RowCount = 0 Then
                ' First fallback: active rule fee master rows whose cdsl_rfm_id equals
                ' ccdsl_restype. The value is compared as a quoted string with single quotes
                ' doubled, so it stays inside the literal; for example O'B becomes 'O''B'. Rows
                ' are bound only if some are found.
                loDs = Nothing
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "select clr.cdsl_col_desc Description, clr.cdsl_col_values FeeValue from cdsl_rule_fee_master clr"
                lostrSQLQuery = lostrSQLQuery + " WHERE clr.lod_act_del_flag = 'A' "
                lostrSQLQuery = lostrSQLQuery + "and clr.cdsl_rfm_id = '" & Replace(ccdsl_restype, "'", "''") & "' "

                If lblnDoEncryption = "1" Then
                    gsRandomNo = CStr(Rnd())
                    lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                    Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                    lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                    Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
                End If
                loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
                If loDs IsNot Nothing Then
                    If loDs.Rows.Count > 0 Then
                        loUsrCDSLDetails.grConcdslfeesdetails.DataSource = loDs.DefaultView
                    End If
                End If
            End If
            loDs = Nothing
            ' The second fallback runs only when the grid still has no rows, that is, the client
            ' had no fee rows and the first fallback bound nothing. It repeats the rule-master
            ' lookup, ordered by cdsl_rfm_uid descending. Example: client fees 0 rows and rule
            ' master 3 rows, so the first fallback binds 3 and this block is skipped. With rule
            ' master 0 rows, this block runs and binds an empty view.
            If loUsrCDSLDetails.grvwcdslfeesdetails.RowCount = 0 Then
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "select clr.cdsl_col_desc Description, clr.cdsl_col_values FeeValue from cdsl_rule_fee_master clr"
                lostrSQLQuery = lostrSQLQuery + " WHERE clr.lod_act_del_flag In ('A') "
                lostrSQLQuery = lostrSQLQuery + "and clr.cdsl_rfm_id = '" & Replace(ccdsl_restype, "'", "''") & "' Order by clr.cdsl_rfm_uid DESC"

                If lblnDoEncryption = "1" Then
                    gsRandomNo = CStr(Rnd())
                    lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                    Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                    lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                    Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
                End If
                loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
                ' A Nothing result leaves the grid unbound, and an empty result is bound as an
                ' empty view.
                If loDs IsNot Nothing Then
                    loUsrCDSLDetails.grConcdslfeesdetails.DataSource = loDs.DefaultView
                End If
            End If

            loDs = Nothing
            ' The FS_REFERENCE_ID lookup is set up whichever fee source ended up bound.
            ' setCDSLGrids is then called with the client-fees grid name.
            lstrCDSLconstant = "FS_REFERENCE_ID"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
            setCDSLGrids("grConcdslclientfeesdetails")
        Catch ex As Exception
            doLogError(ex, Nothing)
            Exit Sub
        End Try
        Try
            If Not (mbmodifyrecord) Then
                loDs = Nothing
                lostrSQLQuery = ""
                ' New records read the staging BO-as-names table limited to the fixed LOD_MSS_ID
                ' value. Their fourth column is the literal text 'mss_act_del_flag', so every row
                ' carries that same string. Modified records read CLIENT_BOASN_NAME with its real
                ' mss_act_del_flag column and skip rejected rows; a null approval flag counts as
                ' 'P' and is kept.
                lostrSQLQuery = lostrSQLQuery + "Select mbo.BOAsNames_jointholdername ""da_name"",mbo.BOAsNames_jointholderPAN ""da_pan"",mbo.BOAsNames_jointholderKYC ""da_status"", 'mss_act_del_flag'  "
                lostrSQLQuery = lostrSQLQuery + "from CLIENT_BOASN_NAME_STAGING_T mbo "
                lostrSQLQuery = lostrSQLQuery + "where mbo.ccd_hdt_id = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and mbo.lod_mss_id = '111111111'"
            Else
                loDs = Nothing
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "Select mbo.BOAsNames_jointholdername ""da_name"",mbo.BOAsNames_jointholderPAN ""da_pan"",mbo.BOAsNames_jointholderKYC ""da_status"",mbo.mss_act_del_flag  "
                lostrSQLQuery = lostrSQLQuery + "from CLIENT_BOASN_NAME mbo "
                lostrSQLQuery = lostrSQLQuery + "where mbo.ccd_hdt_id = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and nvl(mbo.Mhh_apr_rej_flag,'P')<>'R'"
            End If

            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslboasnames.DataSource = loDs.DefaultView
                End If
            End If

            setCDSLGrids("grConcdslboasnames")
            ' With no transaction type the BO-as-names grid is made read-only. In VB a Nothing
            ' string equals "", so an unset type also locks it.
            If cdsl_tra_type = "" Then
                loUsrCDSLDetails.grvwcdslboasnames.OptionsBehavior.Editable = False
            End If

        Catch ex As Exception
            doLogError(ex, Nothing)
            Exit Sub
        End Try
        Try
            If Not (mbmodifyrecord) Then
                loDs = Nothing
                lostrSQLQuery = ""
                ' The holder list is a UNION of three SELECTs: the primary holder, non-primary
                ' active holders and non-primary inactive holders. A null primary flag counts as
                ' 'N' and a null active flag counts as 'Y'. The parts do not overlap, UNION drops
                ' exact duplicate rows, and the closing ORDER BY cdsl_hdt_sord sorts the whole
                ' result. Example: a holder with null primary and null active falls in the second
                ' part. New records read staging tables with the fixed LOD_MSS_ID and an active
                ' load flag.
                lostrSQLQuery = lostrSQLQuery + "Select relationshipid RelationshipId,relationshipdesc RelationshipDesc,cdsl_hdt_fname ""FStName"",cdsl_hdt_mname ""MStName"",cdsl_hdt_lname ""LStName"",hdt.cdsl_client_que_dly_prg_flg,cdsl_hdt_middleinitial ""MiddleInitial"",cdsl_hdt_sord,percentage Percentage,cdsl_hmp_act_dmat_acc_no Dematacc,'mss_act_del_flag' mss_act_del_flag, "
                lostrSQLQuery = lostrSQLQuery + "cdsl_hdt_primary ""IsPrimary"",holdername ""HolderName"",clntmstflg,cdsl_hdt_source ""Source"",hdt.cdsl_hdt_country country,hdt.cdsl_hdt_percept ""Percept"",cdsl_hdt_stage_id ,cdsl_hdt_isactive ""IsActive"" From cdsl_stage_multhldr_relation_det_t mrf,CLIENT_CDSL_HOLDER_STAGING_T hdt "
                lostrSQLQuery = lostrSQLQuery + "WHERE (hdt.CCD_HDT_ID=MRF.cdsl_hmp_cmi) and mrf.cdsl_hmp_cmi = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and lod_act_del_flag='A' and lod_mss_id='111111111' "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_primary,'N')='Y' "
                lostrSQLQuery = lostrSQLQuery + " union "
                ' Each part of the UNION must keep the same columns in the same order, so a new
                ' column has to be added to all three SELECTs in both modes.
                lostrSQLQuery = lostrSQLQuery + "Select relationshipid RelationshipId,relationshipdesc RelationshipDesc,cdsl_hdt_fname ""FStName"",cdsl_hdt_mname ""MStName"",cdsl_hdt_lname ""LStName"",hdt.cdsl_client_que_dly_prg_flg,cdsl_hdt_middleinitial ""MiddleInitial"",cdsl_hdt_sord,percentage Percentage,cdsl_hmp_act_dmat_acc_no Dematacc,'mss_act_del_flag' mss_act_del_flag,cdsl_hdt_primary ""IsPrimary"",holdername ""HolderName"",clntmstflg,cdsl_hdt_source ""Source"",hdt.cdsl_hdt_country country,hdt.cdsl_hdt_percept ""Percept"",cdsl_hdt_stage_id ,cdsl_hdt_isactive ""IsActive"" "
                lostrSQLQuery = lostrSQLQuery + "From cdsl_stage_multhldr_relation_det_t mrf,CLIENT_CDSL_HOLDER_STAGING_T hdt WHERE (hdt.CCD_HDT_ID=MRF.cdsl_hmp_cmi) "
                lostrSQLQuery = lostrSQLQuery + "and mrf.cdsl_hmp_cmi = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_primary,'N')<>'Y' "
                lostrSQLQuery = lostrSQLQuery + "and lod_act_del_flag='A' and lod_mss_id='111111111' "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_isactive,'Y')='Y' "
                lostrSQLQuery = lostrSQLQuery + " union "
                lostrSQLQuery = lostrSQLQuery + "Select relationshipid RelationshipId,relationshipdesc RelationshipDesc,cdsl_hdt_fname ""FStName"",cdsl_hdt_mname ""MStName"",cdsl_hdt_lname ""LStName"",hdt.cdsl_client_que_dly_prg_flg,cdsl_hdt_middleinitial ""MiddleInitial"",cdsl_hdt_sord,percentage Percentage,cdsl_hmp_act_dmat_acc_no Dematacc,'mss_act_del_flag' mss_act_del_flag,cdsl_hdt_primary ""IsPrimary"",holdername ""HolderName"",clntmstflg,cdsl_hdt_source ""Source"",hdt.cdsl_hdt_country country,hdt.cdsl_hdt_percept ""Percept"",cdsl_hdt_stage_id ,cdsl_hdt_isactive ""IsActive"" "
                lostrSQLQuery = lostrSQLQuery + "From cdsl_stage_multhldr_relation_det_t mrf,CLIENT_CDSL_HOLDER_STAGING_T hdt WHERE (hdt.CCD_HDT_ID=MRF.cdsl_hmp_cmi) "
                lostrSQLQuery = lostrSQLQuery + "and mrf.cdsl_hmp_cmi = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_primary,'N')<>'Y' "
                lostrSQLQuery = lostrSQLQuery + "and lod_act_del_flag='A' and lod_mss_id='111111111' "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_isactive,'Y')<>'Y' order by cdsl_hdt_sord"
            Else
                loDs = Nothing
                lostrSQLQuery = ""
                ' Modified records read the matched holder and relation tables and drop rejected
                ' relations; a null approval flag becomes a blank and is kept. Here
                ' mss_act_del_flag is the relation table's column, not the literal text used for
                ' new records.
                lostrSQLQuery = lostrSQLQuery + "Select relationshipid RelationshipId,relationshipdesc RelationshipDesc,cdsl_hdt_fname ""FStName"",cdsl_hdt_mname ""MStName"",cdsl_hdt_lname ""LStName"",hdt.cdsl_client_que_dly_prg_flg,cdsl_hdt_middleinitial ""MiddleInitial"",cdsl_hdt_sord,percentage Percentage,cdsl_hmp_act_dmat_acc_no Dematacc,mrf.mss_act_del_flag, "
                lostrSQLQuery = lostrSQLQuery + "cdsl_hdt_primary ""IsPrimary"",holdername ""HolderName"",clntmstflg,cdsl_hdt_source ""Source"",hdt.cdsl_hdt_country country,hdt.cdsl_hdt_percept ""Percept"",cdsl_hdt_stage_id ,cdsl_hdt_isactive ""IsActive"" From cdsl_multhldr_relation_det_t mrf,CLIENT_CDSL_HOLDER_mtch_T hdt "
                lostrSQLQuery = lostrSQLQuery + "WHERE (hdt.CCD_HDT_ID=MRF.cdsl_hmp_cmi) and mrf.cdsl_hmp_cmi = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and nvl(mrf.Mhh_apr_rej_flag,' ')<>'R' "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_primary,'N')='Y' "
                lostrSQLQuery = lostrSQLQuery + " union "
                lostrSQLQuery = lostrSQLQuery + "Select relationshipid RelationshipId,relationshipdesc RelationshipDesc,cdsl_hdt_fname ""FStName"",cdsl_hdt_mname ""MStName"",cdsl_hdt_lname ""LStName"",hdt.cdsl_client_que_dly_prg_flg,cdsl_hdt_middleinitial ""MiddleInitial"",cdsl_hdt_sord,percentage Percentage,cdsl_hmp_act_dmat_acc_no Dematacc,mrf.mss_act_del_flag,cdsl_hdt_primary ""IsPrimary"",holdername ""HolderName"",clntmstflg,cdsl_hdt_source ""Source"",hdt.cdsl_hdt_country country,hdt.cdsl_hdt_percept ""Percept"",cdsl_hdt_stage_id ,cdsl_hdt_isactive ""IsActive"" "
                lostrSQLQuery = lostrSQLQuery + "From cdsl_multhldr_relation_det_t mrf,CLIENT_CDSL_HOLDER_mtch_T hdt WHERE (hdt.CCD_HDT_ID=MRF.cdsl_hmp_cmi) "
                lostrSQLQuery = lostrSQLQuery + "and mrf.cdsl_hmp_cmi = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_primary,'N')<>'Y' "
                lostrSQLQuery = lostrSQLQuery + "and nvl(mrf.Mhh_apr_rej_flag,' ')<>'R' "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_isactive,'Y')='Y' "
                lostrSQLQuery = lostrSQLQuery + " union "
                lostrSQLQuery = lostrSQLQuery + "Select relationshipid RelationshipId,relationshipdesc RelationshipDesc,cdsl_hdt_fname ""FStName"",cdsl_hdt_mname ""MStName"",cdsl_hdt_lname ""LStName"",hdt.cdsl_client_que_dly_prg_flg,cdsl_hdt_middleinitial ""MiddleInitial"",cdsl_hdt_sord,percentage Percentage,cdsl_hmp_act_dmat_acc_no Dematacc,mrf.mss_act_del_flag,cdsl_hdt_primary ""IsPrimary"",holdername ""HolderName"",clntmstflg,cdsl_hdt_source ""Source"",hdt.cdsl_hdt_country country,hdt.cdsl_hdt_percept ""Percept"",cdsl_hdt_stage_id ,cdsl_hdt_isactive ""IsActive"" "
                lostrSQLQuery = lostrSQLQuery + "From cdsl_multhldr_relation_det_t mrf,CLIENT_CDSL_HOLDER_mtch_T hdt WHERE (hdt.CCD_HDT_ID=MRF.cdsl_hmp_cmi) "
                lostrSQLQuery = lostrSQLQuery + "and mrf.cdsl_hmp_cmi = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_primary,'N')<>'Y' "
                lostrSQLQuery = lostrSQLQuery + "and nvl(mrf.Mhh_apr_rej_flag,' ')<>'R' "
                lostrSQLQuery = lostrSQLQuery + "and nvl(cdsl_hdt_isactive,'Y')<>'Y' order by cdsl_hdt_sord"
            End If
            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            ' The holder grid is cleared after the query returns and before binding, so an empty
            ' or Nothing result shows an empty grid instead of the previous holders. If
            ' GetMessageCC throws, this step is skipped and the old binding stays.
            loUsrCDSLDetails.grConcdslholder.DataSource = Nothing
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslholder.DataSource = loDs.DefaultView
                End If
            End If

            setCDSLGrids("grConcdslholder")
        Catch ex As Exception
            doLogError(ex, Nothing)
            Exit Sub
        End Try
        Try
            ' POA details load only when the POA id box has text. Otherwise the POA grid is
            ' neither cleared nor refilled, and the setup fields keep their values.
            If loUsrCDSLDetails.ctxtcdslpoaid.Text <> "" Then
                loUsrCDSLDetails.grConcdslmasterpoa.DataSource = Nothing
                loDs = Nothing
                If Not (mbmodifyrecord) Then
                    lostrSQLQuery = ""
                    ' New records read the staging POA table for the fixed LOD_MSS_ID and exclude
                    ' rejected rows, with null counted as 'P'. Here poaid comes from the table,
                    ' and the mss_act_del_flag column is literal text.
                    lostrSQLQuery = lostrSQLQuery & "  SELECT spoa.CDSL_POA_START_DATE ""startdate"",spoa.CDSL_POA_END_DATE ""enddate"",spoa.CDSL_POA_APR_REJ_FLAG, "
                    lostrSQLQuery = lostrSQLQuery & " 'mss_act_del_flag',spoa.CDSL_POA_POA_COMBINATION ""oaoapoaflag"",spoa.CDSL_POA_POA_ID ""poaid"",spoa.Cdsl_Poa_Gp_Bp_Flag ""GBP/PESP/NONEFlag"", "
                    lostrSQLQuery = lostrSQLQuery + "spoa.CDSL_Master_POA_act_allowed ""OACSetup"",spoa.CDSL_operator_remarks ""operatorremarks"",spoa.CDSL_POA_source "
                    lostrSQLQuery = lostrSQLQuery + "from cdsl_stage_client_master_poa spoa "
                    lostrSQLQuery = lostrSQLQuery + "WHERE spoa.LOD_MSS_ID = '111111111' "
                    lostrSQLQuery = lostrSQLQuery + "and nvl(spoa.CDSL_POA_APR_REJ_FLAG,'P') <> 'R' "
                    lostrSQLQuery = lostrSQLQuery + "and spoa.ccd_hdt_id = " & id & " "
                Else
                    lostrSQLQuery = ""
                    lostrSQLQuery = lostrSQLQuery & "  SELECT spoa.CDSL_POA_START_DATE ""startdate"",spoa.CDSL_POA_END_DATE ""enddate"",spoa.CDSL_POA_APR_REJ_FLAG,  "
                    ' In modify mode the poaid column is not read from CDSL_CMM_POA_ID. It is the
                    ' form's cpoapoaid value, trimmed and with quotes doubled, repeated on every
                    ' row. Example: cpoapoaid " 123 " gives poaid '123' on each returned row.
                    lostrSQLQuery = lostrSQLQuery & "'" & cpoapoaid.Trim().Replace("'", "''") & "' ""poaid"", "
                    lostrSQLQuery = lostrSQLQuery & " spoa.mss_act_del_flag,spoa.CDSL_POA_POA_COMBINATION ""oaoapoaflag"",spoa.Cdsl_Poa_Gp_Bp_Flag ""GBP/PESP/NONEFlag"", "
                    lostrSQLQuery = lostrSQLQuery + "spoa.CDSL_Master_POA_act_allowed ""OACSetup"",spoa.CDSL_operator_remarks ""operatorremarks"",spoa.CDSL_POA_source "
                    lostrSQLQuery = lostrSQLQuery + "from CDSL_CMM_POA_ID spoa "
                    lostrSQLQuery = lostrSQLQuery + "WHERE NVL(spoa.Cdsl_Poa_Apr_Rej_Flag,'P') <> 'R' "
                    lostrSQLQuery = lostrSQLQuery + "and spoa.ccd_hdt_id = " & id & " "
                End If

                If lblnDoEncryption = "1" Then
                    gsRandomNo = CStr(Rnd())
                    lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                    Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                    lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                    Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
                End If
                loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
                If loDs IsNot Nothing Then
                    If loDs.Rows.Count > 0 Then
                        loUsrCDSLDetails.grConcdslmasterpoa.DataSource = loDs.DefaultView
                        ' Only row 0 of the view fills the setup fields. Neither POA query has an
                        ' ORDER BY, so the database decides which row comes first. The view is
                        ' read right after DataSource is set, so it already shows the new table.
                        ' That row's POA id is passed to ShowscannedBosign with 0, "CDSLPOA" and
                        ' an empty string.
                        ShowscannedBosign(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "poaid").ToString(), 0, "CDSLPOA", "")
                        ' OACSetup and the GBP/PESP/NONE flag are copied as text from row 0.
                        ' ctxtcdslsetuppoaid takes the POA id box text, not the row's poaid.
                        loUsrCDSLDetails.ctxtcdslpoaoperatoracflag.Text = loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "OACSetup").ToString()
                        loUsrCDSLDetails.ctxtcdslsetuppoaid.Text = loUsrCDSLDetails.ctxtcdslpoaid.Text
                        loUsrCDSLDetails.ctxtcdslpoagpabpaflag.Text = loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "GBP/PESP/NONEFlag").ToString()
                        If Not IsDBNull(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "startdate").ToString.Trim) Then
                            ' Dates are written as a two-digit day, an abbreviated month name and
                            ' a four-digit year. Each '/' in the pattern becomes the current
                            ' culture's date separator.
                            loUsrCDSLDetails.ddpcdslpoasetupdate.Text = IIf(IsDate(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "startdate")) = True, Format(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "startdate"), "dd/MMM/yyyy"), "dd/MMM/yyyy")
                        End If
                        If Not IsDBNull(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "enddate").ToString.Trim) Then
                            loUsrCDSLDetails.ddpcdslpoaeffectivefrom.Text = IIf(IsDate(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "enddate")) = True, Format(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "enddate"), "dd/MMM/yyyy"), "dd/MMM/yyyy")
                        End If
                        ' The effective-upto field is set only when the end date text is
                        ' non-empty. A null end date reads as an empty string here, so it leaves
                        ' the field unchanged.
                        If Not IsDBNull(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "enddate").ToString.Trim) And loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "enddate").ToString.Trim <> "" Then
                            loUsrCDSLDetails.ddpcdslpoaeffectiveupto.Text = IIf(IsDate(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "enddate")) = True, Format(loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "enddate"), "dd/MMM/yyyy"), "dd/MMM/yyyy")
                        End If
                        loUsrCDSLDetails.ctxtcdslpoaoremarks.Text = loUsrCDSLDetails.grvwcdslmasterpoa.GetRowCellValue(0, "operatorremarks").ToString()
                    End If
                End If
            End If
            ' The three lookups for POA id, POA stage id and demat account are set up on every
            ' load, including when the POA box was empty.
            lstrCDSLconstant = "CDSL_POA_ID"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
            lstrCDSLconstant = "CDSL_POA_STAGE_ID"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
            lstrCDSLconstant = "cdsl_demat_acc"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
            setCDSLGrids("grConcdslsetupmasterpoadetails")
        Catch ex As Exception
            doLogError(ex, Nothing)
            Exit Sub
        End Try
        Try
            loDs = Nothing
            ' The multiple-reference grid is loaded only outside bank modify mode. When
            ' gdrHolderRow(16) is "BU", the staging default-check query is built. For any other
            ' value, mbmodifyrecord chooses between staging and the main table with rejected rows
            ' excluded.
            If Not (mbmodifybankrecord) Then
                If gdrHolderRow(16) = "BU" Then
                    If Not (mbmodifybankrecord) Then
                        lostrSQLQuery = ""
                        lostrSQLQuery = lostrSQLQuery + "SELECT * "
                        lostrSQLQuery = lostrSQLQuery + "From CLIENT_MICR_BNK_STAGING_T bnk "
                        ' Staging bank rows for this holder must have default check 'D', a delete
                        ' flag other than 'D' and the fixed LOD_MSS_ID.
                        lostrSQLQuery = lostrSQLQuery + "WHERE bnk.mhh_defaultcheck = 'D' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.mhh_act_del_flag<>'D' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.lod_mss_id='111111111' "
                        lostrSQLQuery = lostrSQLQuery + "and nvl(bnk.LOD_MSS_ID,' ')='111111111' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.CCD_HDT_ID = " & id & " "
                        lostrSQLQuery = lostrSQLQuery + " order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
                    Else
                        lostrSQLQuery = ""
                        lostrSQLQuery = lostrSQLQuery + "SELECT "
                        lostrSQLQuery = lostrSQLQuery + "* "
                        lostrSQLQuery = lostrSQLQuery + "From CLIENT_MICR_BNK_T "
                        lostrSQLQuery = lostrSQLQuery + "bnk "
                        lostrSQLQuery = lostrSQLQuery + "WHERE nvl(bnk.Mbh_apr_rej_flag,'P')<>'R' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.mhh_defaultcheck = 'D' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.CCD_HDT_ID = " & id & " "
                        lostrSQLQuery = lostrSQLQuery + " order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
                    End If
                Else
                    If Not (mbmodifyrecord) Then
                        lostrSQLQuery = ""
                        lostrSQLQuery = lostrSQLQuery + "SELECT * "
                        lostrSQLQuery = lostrSQLQuery + "From CLIENT_MICR_BNK_STAGING_T bnk "
                        lostrSQLQuery = lostrSQLQuery + "WHERE bnk.mhh_defaultcheck = 'D' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.mhh_act_del_flag<>'D' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.lod_mss_id='111111111' "
                        lostrSQLQuery = lostrSQLQuery + "and nvl(bnk.LOD_MSS_ID,' ')='111111111' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.CCD_HDT_ID = " & id & " "
                        lostrSQLQuery = lostrSQLQuery + " order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
                    Else
                        lostrSQLQuery = ""
                        lostrSQLQuery = lostrSQLQuery + "SELECT "
                        lostrSQLQuery = lostrSQLQuery + "* "
                        lostrSQLQuery = lostrSQLQuery + "From CLIENT_MICR_BNK_T "
                        lostrSQLQuery = lostrSQLQuery + "bnk "
                        lostrSQLQuery = lostrSQLQuery + "WHERE nvl(bnk.Mbh_apr_rej_flag,'P')<>'R' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.mhh_defaultcheck = 'D' "
                        lostrSQLQuery = lostrSQLQuery + "and bnk.CCD_HDT_ID = " & id & " "
                        lostrSQLQuery = lostrSQLQuery + " order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
                    End If
                End If
                If lblnDoEncryption = "1" Then
                    gsRandomNo = CStr(Rnd())
                    lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                    Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                    lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                    Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
                End If
                loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
                If loDs IsNot Nothing Then
                    If loDs.Rows.Count > 0 Then
                        ' The CDSL_FS_ID lookup is set before binding when rows exist, and again
                        ' after this If in every case. The multiple-reference grid therefore has
                        ' it configured even when nothing was bound.
                        lstrCDSLconstant = "CDSL_FS_ID"
                        lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
                        lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
                        lstrCDSLValDisp = ""
                        SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
                        loUsrCDSLDetails.grConcdslmultiplereffornri.DataSource = loDs.DefaultView
                    End If
                End If
            End If
            lstrCDSLconstant = "CDSL_FS_ID"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
            setCDSLGrids("grConcdslmultiplereffornri")
        Catch ex As Exception
            doLogError(ex, Nothing)
            Exit Sub
        End Try
        Try
            ' This MICR bank grid switches on mbmodifybankrecord, not mbmodifyrecord. Staging rows
            ' need default check 'D', no delete flag 'D' and the fixed LOD_MSS_ID. Main-table rows
            ' need a non-rejected approval flag and no delete flag 'D', without the default-check
            ' filter.
            If Not (mbmodifybankrecord) Then
                loDs = Nothing
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT "
                lostrSQLQuery = lostrSQLQuery + "* "
                lostrSQLQuery = lostrSQLQuery + "From "
                lostrSQLQuery = lostrSQLQuery + "CLIENT_MICR_BNK_STAGING_T "
                lostrSQLQuery = lostrSQLQuery + "bnk "
                lostrSQLQuery = lostrSQLQuery + "WHERE "
                lostrSQLQuery = lostrSQLQuery + "bnk.mhh_defaultcheck = 'D' "
                lostrSQLQuery = lostrSQLQuery + "and "
                lostrSQLQuery = lostrSQLQuery + "bnk.mhh_act_del_flag<>'D' "
                lostrSQLQuery = lostrSQLQuery + "and "
                lostrSQLQuery = lostrSQLQuery + "bnk.lod_mss_id='111111111' "
                ' This fragment ends with the id and no trailing space, so the leading space of
                ' the ORDER BY fragment keeps the two apart. Example: id 42 yields "CCD_HDT_ID =
                ' 42 order by bnk.MICR_BNK_Def_Flag DESC,...". Without that space the number and
                ' the keyword would run together.
                lostrSQLQuery += "and bnk.CCD_HDT_ID = " & id
                lostrSQLQuery = lostrSQLQuery + " order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
            Else
                loDs = Nothing
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT "
                lostrSQLQuery = lostrSQLQuery + "* "
                lostrSQLQuery = lostrSQLQuery + "From "
                lostrSQLQuery = lostrSQLQuery + "CLIENT_MICR_BNK_T "
                lostrSQLQuery = lostrSQLQuery + "bnk "
                lostrSQLQuery = lostrSQLQuery + "WHERE "
                lostrSQLQuery = lostrSQLQuery + "nvl(bnk.Mbh_apr_rej_flag,'P')"
                lostrSQLQuery = lostrSQLQuery + "<>"
                lostrSQLQuery = lostrSQLQuery + "'R' "
                lostrSQLQuery = lostrSQLQuery + "and "
                lostrSQLQuery = lostrSQLQuery + "bnk.mhh_act_del_flag<>'D' "
                lostrSQLQuery += "and bnk.CCD_HDT_ID = " & id
                lostrSQLQuery = lostrSQLQuery + " order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
            End If

            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grConcdslmicrbankdetails.DataSource = loDs.DefaultView
                End If
            End If
            setCDSLGrids("grConcdslmicrbankdetails")
        Catch ex As Exception
            doLogError(ex, Nothing)
            Exit Sub
        End Try

        Try
            If Not (mbmodifyrecord) Then
                loDs = Nothing
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT "
                lostrSQLQuery = lostrSQLQuery + "* "
                lostrSQLQuery = lostrSQLQuery + "From "
                lostrSQLQuery = lostrSQLQuery + "CLIENT_MICR_BNK_STAGING_T "
                lostrSQLQuery = lostrSQLQuery + "bnk "
                lostrSQLQuery = lostrSQLQuery + "WHERE "
                lostrSQLQuery = lostrSQLQuery + "bnk.mhh_defaultcheck = 'D' "
                lostrSQLQuery = lostrSQLQuery + "and "
                lostrSQLQuery = lostrSQLQuery + "bnk.mhh_act_del_flag<>'D' "
                lostrSQLQuery = lostrSQLQuery + "and "
                ' The dividend bank grid adds a default-account filter: MICR_BNK_Def_Flag must be
                ' 'Y', and null counts as 'N', so accounts with no flag are left out. With that
                ' filter the DESC sort on the flag sees only one value, and rows end up ordered by
                ' nick name.
                lostrSQLQuery = lostrSQLQuery + "nvl(bnk.MICR_BNK_Def_Flag,'N')='Y' and "
                lostrSQLQuery = lostrSQLQuery + "bnk.lod_mss_id='111111111' "
                lostrSQLQuery = lostrSQLQuery + "and bnk.CCD_HDT_ID = " & id & " "
                lostrSQLQuery = lostrSQLQuery + " order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
            Else
                loDs = Nothing
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT "
                lostrSQLQuery = lostrSQLQuery + "* "
                lostrSQLQuery = lostrSQLQuery + "From "
                lostrSQLQuery = lostrSQLQuery + "CLIENT_MICR_BNK_T "
                lostrSQLQuery = lostrSQLQuery + "bnk "
                lostrSQLQuery = lostrSQLQuery + "WHERE "
                lostrSQLQuery = lostrSQLQuery + "nvl(bnk.Mbh_apr_rej_flag,'P')"
                lostrSQLQuery = lostrSQLQuery + "<>"
                lostrSQLQuery = lostrSQLQuery + "'R' "
                lostrSQLQuery = lostrSQLQuery + "and "
                lostrSQLQuery = lostrSQLQuery + "nvl(bnk.MICR_BNK_Def_Flag,'N')='Y' and "
                lostrSQLQuery = lostrSQLQuery + "bnk.mhh_act_del_flag<>'D' "
                lostrSQLQuery = lostrSQLQuery + "and bnk.CCD_HDT_ID = " & id & " "
                lostrSQLQuery = lostrSQLQuery + " order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
            End If

            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    ' The BANKACCTYPE and BANKCLASS lookups are configured before binding when
                    ' rows exist, and again after setCDSLGrids in every case. The dividend grid's
                    ' lookup columns are therefore set up even when it has no rows.
                    lstrCDSLconstant = "BANKACCTYPE"
                    lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
                    lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
                    lstrCDSLValDisp = ""
                    SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
                    lstrCDSLconstant = "BANKCLASS"
                    lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
                    lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
                    lstrCDSLValDisp = ""
                    SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
                    loUsrCDSLDetails.grConcdsldividendbankdetails.DataSource = loDs.DefaultView
                End If
            End If
            setCDSLGrids("grConcdsldividendbankdetails")
            lstrCDSLconstant = "BANKACCTYPE"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
            lstrCDSLconstant = "BANKCLASS"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)

        Catch ex As Exception
            doLogError(ex, Nothing)
            Exit Sub
        End Try

        Try
            If Not (mbmodifyrecord) Then
                loDs = Nothing
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT * "
                lostrSQLQuery = lostrSQLQuery + "From CLIENT_MICR_BNK_STAGING_T bnk "
                ' For Buying, the auto-email query keeps only default-check 'D' rows, without the
                ' delete filter. For other types it keeps rows not flagged as deleted, whatever
                ' their default check. The WHERE keyword comes from this If, so the 'and'
                ' fragments that follow depend on exactly one of these branches running.
                If cdsl_tra_type = "Buying" Then
                    lostrSQLQuery = lostrSQLQuery + "WHERE bnk.mhh_defaultcheck = 'D' "
                Else
                    lostrSQLQuery = lostrSQLQuery + "WHERE bnk.mhh_act_del_flag<>'D' "
                End If
                lostrSQLQuery = lostrSQLQuery + "and bnk.lod_mss_id='111111111' "
                lostrSQLQuery = lostrSQLQuery + "and bnk.CCD_HDT_ID = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
            Else
                loDs = Nothing
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT * "
                lostrSQLQuery = lostrSQLQuery + "From CLIENT_MICR_BNK_T bnk "
                If cdsl_tra_type = "Buying" Then
                    lostrSQLQuery = lostrSQLQuery + "WHERE bnk.mhh_defaultcheck = 'D' "
                Else
                    ' WHERE 1 = 1 matches every row and gives the non-Buying modify query a WHERE
                    ' for the shared 'and' fragments to follow. Only the approval and holder
                    ' filters then apply.
                    lostrSQLQuery = lostrSQLQuery + "WHERE 1 = 1 "
                End If
                lostrSQLQuery = lostrSQLQuery + "and nvl(bnk.Mbh_apr_rej_flag,'P')<>'R' "
                lostrSQLQuery = lostrSQLQuery + "and bnk.CCD_HDT_ID = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "order by bnk.MICR_BNK_Def_Flag DESC,bnk.MICR_BNK_Nick_NA"
            End If

            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslautoemail.DataSource = loDs.DefaultView
                End If
            End If
            setCDSLGrids("grconcdslautoemail")
            ' As with the BO-as-names grid, an empty or unset transaction type makes the
            ' auto-email grid read-only.
            If cdsl_tra_type = "" Then
                loUsrCDSLDetails.grvwcdslautoemail.OptionsBehavior.Editable = False
            End If

            If Not (mbmodifyrecord) Then
                loDs = Nothing
                lostrSQLQuery = ""
                ' Exchange CM ids are joined to LU_GENERIC_CODE with an Oracle (+) outer join, so
                ' an id with no lookup code still appears, with a null NAME. DISTINCT and GROUP BY
                ' both collapse repeated rows. In modify mode mss_act_del_flag is a real column,
                ' so it is added to the GROUP BY, since Oracle requires every non-aggregated
                ' selected column there. Staging rows also need the fixed LOD_MSS_ID and no delete
                ' flag 'D'.
                lostrSQLQuery = lostrSQLQuery + "SELECT DISTINCT(BO_G.HMP_CDSL_EXCHANGE_CM_ID), BO_G.CDSL_EM_ID, EM_LU_GENERIC_CODE_ID CDSL_EXC_UID, EM_LU_GENERIC_CODE_VALUE ""NAME"",'mss_act_del_flag' "
                lostrSQLQuery = lostrSQLQuery + "FROM CLIENT_DEMAT_BO_EXCHANGE_MAP_STAGING_T BO_G,LU_GENERIC_CODE S_UID "
                lostrSQLQuery = lostrSQLQuery + "WHERE BO_G.HMP_CDSL_EXCHANGE_CM_ID = S_UID.EM_LU_GENERIC_CODE_ID(+) and LOD_MSS_ID = '111111111' and BO_G.MHH_ACT_DEL_FLAG<>'D' "
                lostrSQLQuery = lostrSQLQuery + "and BO_G.CCD_HDT_ID = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "Group by BO_G.HMP_CDSL_EXCHANGE_CM_ID, "
                lostrSQLQuery = lostrSQLQuery + "BO_G.CDSL_EM_ID, "
                lostrSQLQuery = lostrSQLQuery + "EM_LU_GENERIC_CODE_ID,EM_LU_GENERIC_CODE_VALUE "
            Else
                loDs = Nothing
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT DISTINCT(BO_G.HMP_CDSL_EXCHANGE_CM_ID), BO_G.CDSL_EM_ID, EM_LU_GENERIC_CODE_ID CDSL_EXC_UID, EM_LU_GENERIC_CODE_VALUE ""NAME"",BO_G.mss_act_del_flag "
                lostrSQLQuery = lostrSQLQuery + "FROM CLIENT_DEMAT_BO_EXCHANGE_MAP_T BO_G,LU_GENERIC_CODE S_UID "
                lostrSQLQuery = lostrSQLQuery + "WHERE BO_G.HMP_CDSL_EXCHANGE_CM_ID = S_UID.EM_LU_GENERIC_CODE_ID(+) and nvl(BO_G.Mhh_apr_rej_flag,'P')<>'R' "
                lostrSQLQuery = lostrSQLQuery + "and BO_G.CCD_HDT_ID = " & id & " "
                lostrSQLQuery = lostrSQLQuery + "Group by BO_G.HMP_CDSL_EXCHANGE_CM_ID, "
                lostrSQLQuery = lostrSQLQuery + "BO_G.CDSL_EM_ID, BO_G.mss_act_del_flag, "
                lostrSQLQuery = lostrSQLQuery + "EM_LU_GENERIC_CODE_ID,EM_LU_GENERIC_CODE_VALUE "
            End If
            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslexchCMID.DataSource = loDs.DefaultView
                End If
            End If
            setCDSLGrids("grconcdslexchCMID")

            ' Both branches build the same one-row query from dual, with every opt-in column set
            ' to 'NO'. The test 0 < id gives one row for a positive id and none otherwise.
            ' Example: id 0 returns zero rows, so the freeze grid's DataSource is set to Nothing;
            ' id 15 returns one row of 'NO' values.
            If Not (mbmodifybankrecord) Then
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "Select 'NO' gfflexmwnsedptoptin,'NO' stcmtfotbseoptin, "
                lostrSQLQuery = lostrSQLQuery + "'NO' mctsmtfomcxoptin,'NO' sxemfsx_smsedptoptin, "
                lostrSQLQuery = lostrSQLQuery + "'NO' cmdmtfoncdexoptin,'NO' nmemnmceoptin, "
                lostrSQLQuery = lostrSQLQuery + "'NO' otcjiemotcjioptin,'NO' nsecdsogfottf "
                lostrSQLQuery = lostrSQLQuery + "from dual where 0 < " & id & " "
            Else
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "Select 'NO' gfflexmwnsedptoptin,'NO' stcmtfotbseoptin, "
                lostrSQLQuery = lostrSQLQuery + "'NO' mctsmtfomcxoptin,'NO' sxemfsx_smsedptoptin, "
                lostrSQLQuery = lostrSQLQuery + "'NO' cmdmtfoncdexoptin,'NO' nmemnmceoptin, "
                lostrSQLQuery = lostrSQLQuery + "'NO' otcjiemotcjioptin,'NO' nsecdsogfottf "
                lostrSQLQuery = lostrSQLQuery + "from dual where 0 < " & id & " "
            End If
            loDs = Nothing
            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If

            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    ' Unlike most sections, this one clears the freeze grid on an empty result. A
                    ' Nothing result still leaves the previous binding in place.
                    loUsrCDSLDetails.grConCdslfreeze.DataSource = loDs.DefaultView
                Else
                    loUsrCDSLDetails.grConCdslfreeze.DataSource = Nothing
                End If
            End If
            setCDSLGrids("grConCdslfreeze")

            If Not (mbmodifyrecord) Then
                lostrSQLQuery = ""
                ' UCC_OPTIN_FLAG is mapped to a number in SMS_FEE_COL_DESC: null or '0' gives 4,
                ' '1' gives 3, and any other value gives null. Example: a row with flag '1' shows
                ' 3 in that column and still carries '1' in UCC_OPTIN_FLAG. New records read
                ' staging rows with the fixed LOD_MSS_ID and the literal mss_act_del_flag text.
                ' Modified records read client_ucc_details without that filter.
                lostrSQLQuery = lostrSQLQuery + "SELECT 'mss_act_del_flag' ,CDSL_CMI_ID , case when UCC_OPTIN_FLAG is null then 4 when UCC_OPTIN_FLAG ='0' then 4 when UCC_OPTIN_FLAG ='1' then 3 end SMS_FEE_COL_DESC,"
                lostrSQLQuery = lostrSQLQuery + " registration_number, participant_type_code, participant_category_code,UCC_OPTIN_FLAG FROM client_ucc_details_staging_t "
                lostrSQLQuery = lostrSQLQuery + "where lod_mss_id='111111111' and CDSL_CMI_ID = " & id & " "
            Else
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "SELECT mss_act_del_flag , CDSL_CMI_ID , case when UCC_OPTIN_FLAG is null then 4 when UCC_OPTIN_FLAG ='0' then 4 when UCC_OPTIN_FLAG ='1' then 3 end SMS_FEE_COL_DESC,"
                lostrSQLQuery = lostrSQLQuery + "registration_number, participant_type_code, participant_category_code,UCC_OPTIN_FLAG FROM client_ucc_details "
                lostrSQLQuery = lostrSQLQuery + "where CDSL_CMI_ID = " & id & " "
            End If

            If lblnDoEncryption = "1" Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
                Logger.WriteLog(LogCategory.QuerySelect, "Encrypted Select Query::" & lostrSQLQuery)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconUCCDetails.DataSource = loDs.DefaultView
                End If
            End If
            If Not (mbmodifyrecord) Then
                lostrSQLQuery = ""
                ' The ICF query is keyed by ccomclno, not id. It joins the ICF details to
                ' cmm_mapp_cdsl on the common code and keeps rows whose CM_CDSL_CMID equals
                ' ccomclno, quoted with single quotes doubled. In both modes every row carries the
                ' constant 'Live data' in Comment_ICF, sorted by REL_FS_CMH_ID descending. New
                ' records read ICF_DTLS_STAGING_T and modified ones read ICF_DTLS_T.
                lostrSQLQuery = lostrSQLQuery + "select a.LOD_MSS_ID ,a.REL_FS_CMH_ID, a.MIH_INIT_SBACNT_REQ_NO, a.clt_full_name , a.REL_FS_CMH_SBACNT_CRFNO, "
                lostrSQLQuery = lostrSQLQuery + "a.LOD_CREATE_BY , a.LOD_UPDATE_BY , a.LOD_UPDATE_TIME , b.CM_CDSL_CMID, "
                lostrSQLQuery = lostrSQLQuery + "a.MBH_BSEM_EXC_UID BSE_CLTCD, a.MBH_NSEM_EXC_UID NSE_CLTCD,"
                lostrSQLQuery = lostrSQLQuery + " 'Live data' Comment_ICF "
                lostrSQLQuery = lostrSQLQuery + " from "
                lostrSQLQuery = lostrSQLQuery + "ICF_DTLS_STAGING_T  a, cmm_mapp_cdsl b "
                lostrSQLQuery = lostrSQLQuery + "where a.REL_FS_CMH_ID = b.CM_COMMON_CODE and b.CM_CDSL_CMID = '" & Replace(ccomclno, "'", "''") & "' order by REL_FS_CMH_ID desc"
            Else
                lostrSQLQuery = ""
                lostrSQLQuery = lostrSQLQuery + "select a.LOD_MSS_ID ,a.REL_FS_CMH_ID, a.MIH_INIT_SBACNT_REQ_NO, a.clt_full_name , a.REL_FS_CMH_SBACNT_CRFNO, "
                lostrSQLQuery = lostrSQLQuery + "a.LOD_CREATE_BY , a.LOD_UPDATE_BY , a.LOD_UPDATE_TIME , b.CM_CDSL_CMID, "
                lostrSQLQuery = lostrSQLQuery + "a.MBH_BSEM_EXC_UID BSE_CLTCD, a.MBH_NSEM_EXC_UID NSE_CLTCD,"
                lostrSQLQuery = lostrSQLQuery + " 'Live data' Comment_ICF "
                lostrSQLQuery = lostrSQLQuery + " from "
                lostrSQLQuery = lostrSQLQuery + "ICF_DTLS_T  a, cmm_mapp_cdsl b "
                lostrSQLQuery = lostrSQLQuery + "where a.REL_FS_CMH_ID = b.CM_COMMON_CODE and b.CM_CDSL_CMID = '" & Replace(ccomclno, "'", "''") & "' order by REL_FS_CMH_ID desc"
            End If
            loDs = Nothing
            If lblnDoEncryption = 1 Then
                gsRandomNo = CStr(Rnd())
                lostrSQLQuery = lostrSQLQuery + " --" + gsRandomNo
                Logger.WriteLog(LogCategory.QuerySelect, "Select Query::" & lostrSQLQuery)
                lostrSQLQuery = CommonCryptoEngine.EncryptSql(lostrSQLQuery, CommonConstants.EncrypKey)
            End If
            loDs = CommonServiceQueries.GetMessageCC(lostrSQLQuery, STRCONSTRING, STRDBTYPE, gaUserInfo(0), lsregstatuscheck, lblnDoEncryption)
            If loDs IsNot Nothing Then
                If loDs.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslholderdt.DataSource = loDs.DefaultView
                End If
            End If
            ' Dispose runs only when the service returned a table; setCDSLGrids and the lookup
            ' setup that follows run either way.
            If loDs IsNot Nothing Then loDs.Dispose()
            setCDSLGrids("grconcdslholderdt")

            ' After the holder-detail grid is bound, the map_dmat_acc, si_master_code and BANKTYPE
            ' lookups are configured. setCDSLGrids is then called once more with the holder-detail
            ' grid name.
            lstrCDSLconstant = "map_dmat_acc"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
            lstrCDSLconstant = "si_master_code"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
            lstrCDSLconstant = "si_master_code"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)
            lstrCDSLconstant = "BANKTYPE"
            lstrCDSLDeclval = CommonConstants.STRCDSLDECLDVAL
            lstrCDSLValMbr = CommonConstants.STRCDSLVALMBR
            lstrCDSLValDisp = ""
            SetRepoGridLookupEdit(lstrCDSLconstant, lstrCDSLDeclval, lstrCDSLValMbr, lstrCDSLValDisp)

            setCDSLGrids("grConcdslholderdt")

        Catch ex As Exception
            ' This last Catch has no Exit Sub because nothing follows it. An error in this section
            ' still skips its remaining statements, including the final lookup and grid setup.
            doLogError(ex, Nothing)
        End Try
    End Sub

End Class
