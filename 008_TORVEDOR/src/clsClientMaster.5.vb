' Builds Oracle SQL text that lists the depository accounts linked to one common client number,
' reading CDSL_DPHMASTER joined to LDCGROCLIMAP and, in one variant, a calculation view. Both
' functions only assemble and return a string; nothing is executed here. getcdslholderdetails
' returns either a complete SELECT or a trailing fragment, chosen by its selector. The fragments
' are valid SQL only when appended after text that ends in a WHERE clause. When the optional flag
' is the literal GCKSINSQL, each function tags the query with a random value and returns it
' encrypted with randomkey instead of as plain SQL.
Imports System.Security.Cryptography
Imports Oracle.ManagedDataAccess
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Reflection

Partial Public Class clsClientMaster
    ''' <summary>
    ''' Returns one self-contained SELECT for all active mapped accounts of tncommonclientnumber;
    ''' tnAngleselection is only logged and does not change the text. On any exception the error
    ''' goes to catchoperation, and because no Return runs the function yields Nothing, so callers
    ''' get a null string.
    ''' </summary>
    Public Function getpanwiseclientlist(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tncommonclientnumber As String, Optional ByVal GCKSINSQL As String = Nothing) As String
        Try
            Dim lcquery As String = String.Empty

            ' The log entry records the method name and the selector value before any SQL is
            ' built.
            loclsconnect.WriteLog(CDSINFO & System.Reflection.MethodBase.GetCurrentMethod().Name & CONCATENATE & tnAngleselection)
            lcquery = ""
            lcquery = lcquery & ""
            lcquery = lcquery & VbCrLf & "    SELECT "
            lcquery = lcquery & VbCrLf & "    	CD.ACCOUNTNO"
            lcquery = lcquery & VbCrLf & "    	,CD.NAME"
            lcquery = lcquery & VbCrLf & "    	,CD.HOLDERTYPE"
            lcquery = lcquery & VbCrLf & "    	,CD.CLIENTSINCEDATE"
            lcquery = lcquery & VbCrLf & "    	,CD.CLOSINGDATE"
            lcquery = lcquery & VbCrLf & "    	,CD.STATUSFLAG"
            lcquery = lcquery & VbCrLf & "    	,CD.FORREMARKS"
            lcquery = lcquery & VbCrLf & "    	,CD.CLOSINGREMARKS"
            lcquery = lcquery & VbCrLf & "    	,CD.FREEZEREMARKS"
            lcquery = lcquery & VbCrLf & "    	,CD.MODCHGREMARKS"
            ' nvl turns a missing group id or grok account number into the text NA, so these two
            ' columns are never null in the results.
            lcquery = lcquery & VbCrLf & "            ,nvl(CD.GRPID,'NA') AS CDGRPID"
            lcquery = lcquery & VbCrLf & "            ,nvl(CD.grokaccountno,'NA') AS grokaccountno "
            lcquery = lcquery & VbCrLf & "    	, LDCGROCLIMAP.SEBIBRANCHNAME          "
            lcquery = lcquery & VbCrLf & "            --,case when  REQSOURCE='CDSL' then 'Non CCM ' || '- ' || SEBIBRANCHNAME "
            lcquery = lcquery & VbCrLf & "            --     when  REQSOURCE='NSDL' then 'Non CCM ' || '- ' || REMARKS ELSE '' END as REMARKS"
            ' REMARKS is derived per source: for CDSL the SEBIBRANCHNAME is checked, for NSDL the
            ' REMARKS column, and the value CCM yields an empty string. For example, a CDSL row
            ' with branch XYZ gives 'Non CCM - XYZ', and a null branch still gives 'Non CCM - '
            ' because Oracle concatenation skips nulls. Any other REQSOURCE has no ELSE and gives
            ' null.
            lcquery = lcquery & VbCrLf & "            ,case when  REQSOURCE='CDSL' then CASE WHEN LDCGROCLIMAP.SEBIBRANCHNAME='CCM' THEN '' "
            lcquery = lcquery & VbCrLf & "            Else 'Non CCM ' || '- ' || NVL(SEBIBRANCHNAME,'') end  "
            lcquery = lcquery & VbCrLf & "                 when  REQSOURCE='NSDL' then CASE WHEN LDCGROCLIMAP.REMARKS='CCM' THEN ''"
            lcquery = lcquery & VbCrLf & "            Else 'Non CCM ' || '- ' || NVL(LDCGROCLIMAP.REMARKS,'') end  END as REMARKS"
            lcquery = lcquery & VbCrLf & "    FROM CDSL_DPHMASTER CD"
            lcquery = lcquery & VbCrLf & "        INNER JOIN LDCGROCLIMAP ON CD.ACCOUNTNO = LDCGROCLIMAP.GROACCOUNTNO"
            ' Accounts with no account type count as NA and are kept alongside SET ones; only
            ' active mappings whose IS_CLIENT is Y or U pass.
            lcquery = lcquery & VbCrLf & "    WHERE nvl(CD.accounttype,'NA') in ('SET','NA') "
            lcquery = lcquery & VbCrLf & "     AND   LDCGROCLIMAP.ISACTIVE = 'Y'      "
            lcquery = lcquery & VbCrLf & "    AND   LDCGROCLIMAP.IS_CLIENT IN ('Y', 'U')    "
            ' Doubling each single quote keeps a quote inside the client number from ending the
            ' SQL literal, so O'K is written as 'O''K'.
            lcquery = lcquery & VbCrLf & "      AND LDCGROCLIMAP.GROCLIENT='" & Replace(tncommonclientnumber, "'", "''") & "' "
            ' The comparison is exact and case-sensitive; Nothing or any other value leaves the
            ' plain SQL unchanged.
            If GCKSINSQL = "GCKSINSQL" Then
                ' Rnd gives a Single in [0,1), which is appended as a RANDOMVAL condition before
                ' encryption; randomnum is declared outside this method, so it keeps the last
                ' value drawn.
                randomnum = Rnd()
                lcquery = lcquery & " and RANDOMVAL=" & randomnum
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, " In getpanwiseclientlist before encrypt " + lcquery)
                ' The query is logged in plain text first, then replaced by the EncryptSql output
                ' under randomkey, and that encrypted string is logged and returned.
                lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, randomkey)
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, " In getpanwiseclientlist Encrypted " + lcquery)
            End If

            Return lcquery
        Catch ex As Exception
            loclsconnect.catchoperation(ex)
        End Try
    End Function
    ''' <summary>
    ''' tnAngleselection picks which piece of SQL is returned. Values other than 1 to 4 match no
    ''' case and leave an empty string, or, when the flag is set, the encrypted RANDOMVAL condition
    ''' alone.
    ''' </summary>
    Public Function getcdslholderdetails(ByVal loclsconnect As clsconnection, ByVal tnAngleselection As Integer, ByVal tcClientcode As String, ByVal tncommonclientnumber As String, ByVal tcholderstatusflag As String, Optional ByVal tnmodtrannumber As String = "0", Optional ByVal GCKSINSQL As String = Nothing) As String
        Try
            Dim lcquery As String = String.Empty

            loclsconnect.WriteLog(CDSINFO & System.Reflection.MethodBase.GetCurrentMethod().Name & CONCATENATE & tnAngleselection)
            Select Case tnAngleselection
                ' Case 1 is the same full SELECT as getpanwiseclientlist but ends at the IS_CLIENT
                ' filter, so a fragment from case 2, 3 or 4 can be appended after it.
                Case 1
                    lcquery = ""
                    lcquery = lcquery & ""
                    lcquery = lcquery & VbCrLf & "    SELECT "
                    lcquery = lcquery & VbCrLf & "    	CD.ACCOUNTNO"
                    lcquery = lcquery & VbCrLf & "    	,CD.NAME"
                    lcquery = lcquery & VbCrLf & "    	,CD.HOLDERTYPE"
                    lcquery = lcquery & VbCrLf & "    	,CD.CLIENTSINCEDATE"
                    lcquery = lcquery & VbCrLf & "    	,CD.CLOSINGDATE"
                    lcquery = lcquery & VbCrLf & "    	,CD.STATUSFLAG"
                    lcquery = lcquery & VbCrLf & "    	,CD.FORREMARKS"
                    lcquery = lcquery & VbCrLf & "    	,CD.CLOSINGREMARKS"
                    lcquery = lcquery & VbCrLf & "    	,CD.FREEZEREMARKS"
                    lcquery = lcquery & VbCrLf & "    	,CD.MODCHGREMARKS"
                    lcquery = lcquery & VbCrLf & "            ,nvl(CD.GRPID,'NA') AS CDGRPID"
                    lcquery = lcquery & VbCrLf & "            ,nvl(CD.grokaccountno,'NA') AS grokaccountno "
                    lcquery = lcquery & VbCrLf & "    	, LDCGROCLIMAP.SEBIBRANCHNAME          "
                    lcquery = lcquery & VbCrLf & "            --,case when  LDCGROCLIMAP.REQSOURCE='CDSL' then 'Non CCM ' || '- ' || LDCGROCLIMAP.SEBIBRANCHNAME "
                    lcquery = lcquery & VbCrLf & "            --     when  LDCGROCLIMAP.REQSOURCE='NSDL' then 'Non CCM ' || '- ' || LDCGROCLIMAP.REMARKS ELSE '' END as REMARKS"
                    lcquery = lcquery & VbCrLf & "            ,case when  LDCGROCLIMAP.REQSOURCE='CDSL' then CASE WHEN LDCGROCLIMAP.SEBIBRANCHNAME='CCM' THEN '' "
                    lcquery = lcquery & VbCrLf & "            Else 'Non CCM ' || '- ' || NVL(LDCGROCLIMAP.SEBIBRANCHNAME,'') end  "
                    lcquery = lcquery & VbCrLf & "                 when  LDCGROCLIMAP.REQSOURCE='NSDL' then CASE WHEN LDCGROCLIMAP.REMARKS='CCM' THEN ''"
                    lcquery = lcquery & VbCrLf & "                    Else 'Non CCM ' || '- ' || NVL(LDCGROCLIMAP.REMARKS,'') end  END as REMARKS"
                    lcquery = lcquery & VbCrLf & "    FROM CDSL_DPHMASTER CD"
                    lcquery = lcquery & VbCrLf & "        INNER JOIN LDCGROCLIMAP ON CD.ACCOUNTNO = LDCGROCLIMAP.GROACCOUNTNO "
                    lcquery = lcquery & VbCrLf & "    WHERE nvl(CD.accounttype,'NA') in ('SET','NA') "
                    lcquery = lcquery & VbCrLf & "     AND   LDCGROCLIMAP.ISACTIVE = 'Y'      "
                    lcquery = lcquery & VbCrLf & "    AND   LDCGROCLIMAP.IS_CLIENT IN ('Y', 'U')    "
                    ' An empty client number skips the GROCLIENT filter and so selects every
                    ' active mapped account. In VB, Nothing compares equal to an empty string, so
                    ' Nothing is skipped as well.
                    If tncommonclientnumber <> "" Then
                        lcquery = lcquery & " AND LDCGROCLIMAP.GROCLIENT='" & Replace(tncommonclientnumber, "'", "''") & "' "
                    End If
                Case 2
                    lcquery = ""
                    lcquery = lcquery & ""
                    ' Case 2 returns only a filter plus ORDER BY, on a new line. decode ranks
                    ' STATUSFLAG S and Z as 1 and anything else as 2, so those accounts come
                    ' first, then ACCOUNTNO orders rows within each rank: flags S on 3, A on 1 and
                    ' Z on 2 come out as 2, 3, 1.
                    lcquery = lcquery & VbCrLf & "    AND LDCGROCLIMAP.GROCLIENT='" & Replace(tncommonclientnumber, "'", "''") & "' order by decode(CD.STATUSFLAG,'S',1,'Z',1,2),CD.ACCOUNTNO "
                Case 3
                    ' Case 3 builds the same fragment as case 2 without the leading line break.
                    lcquery = " AND LDCGROCLIMAP.GROCLIENT='" & Replace(tncommonclientnumber, "'", "''") & "' order by decode(CD.STATUSFLAG,'S',1,'Z',1,2),CD.ACCOUNTNO "
                Case 4
                    lcquery = ""
                    lcquery = lcquery & ""
                    ' Case 4 starts with UNION, so it must follow a full SELECT; a plain UNION
                    ' also drops rows that are identical across both halves.
                    lcquery = lcquery & VbCrLf & "    UNION "
                    lcquery = lcquery & VbCrLf & "    SELECT "
                    ' Columns line up by position with case 1, fourteen each. NAME carries the
                    ' CCM/Non CCM text, the dates, flag and remarks are fixed placeholders, and
                    ' REQSOURCE sits in the slot of REMARKS.
                    lcquery = lcquery & VbCrLf & "    	vw_cdsl_calculatesixnotran.GROACCOUNTNO ACCOUNTNO"
                    lcquery = lcquery & VbCrLf & "    	,case when   vw_cdsl_calculatesixnotran.reqsource= 'CDSL' then "
                    lcquery = lcquery & VbCrLf & "            CASE WHEN vw_cdsl_calculatesixnotran.sebibranchname='CCM'  THEN "
                    lcquery = lcquery & VbCrLf & "            ''"
                    lcquery = lcquery & VbCrLf & "             ELSE 'Non CCM ' || '- ' || NVL(vw_cdsl_calculatesixnotran.sebibranchname,'')"
                    lcquery = lcquery & VbCrLf & "         END "
                    lcquery = lcquery & VbCrLf & "    	WHEN   vw_cdsl_calculatesixnotran.reqsource= 'NSDL' THEN "
                    lcquery = lcquery & VbCrLf & "    	CASE WHEN vw_cdsl_calculatesixnotran.SEBIBRANCHNAME='CCM' THEN "
                    lcquery = lcquery & VbCrLf & "    	''"
                    ' Unlike the CDSL branch, a null NSDL branch name becomes 'Non CCM - '
                    ' followed by a single space. Sources other than CDSL or NSDL get two spaces
                    ' rather than null.
                    lcquery = lcquery & VbCrLf & "    	ELSE 	 'Non CCM ' || '- ' || NVL(vw_cdsl_calculatesixnotran.SEBIBRANCHNAME,' ') "
                    lcquery = lcquery & VbCrLf & "    	END "
                    lcquery = lcquery & VbCrLf & "    	ELSE '  '"
                    lcquery = lcquery & VbCrLf & "    	END AS NAME"
                    lcquery = lcquery & VbCrLf & "    	,'Y' HOLDERTYPE"
                    lcquery = lcquery & VbCrLf & "    	,TO_DATE('01/01/1900') CLIENTSINCEDATE"
                    lcquery = lcquery & VbCrLf & "    	,TO_DATE('01/01/1900') CLOSINGDATE"
                    lcquery = lcquery & VbCrLf & "    	,NULL STATUSFLAG"
                    lcquery = lcquery & VbCrLf & "    	,'' FORREMARKS"
                    lcquery = lcquery & VbCrLf & "    	,'' CLOSINGREMARKS"
                    lcquery = lcquery & VbCrLf & "    	,'' FREEZEREMARKS"
                    lcquery = lcquery & VbCrLf & "    	,'' MODCHGREMARKS"
                    lcquery = lcquery & VbCrLf & "    	,nvl(CDSL_DPHMASTER.GRPID,'NA')  CDGRPID"
                    lcquery = lcquery & VbCrLf & "            ,vw_cdsl_calculatesixnotran.grokaccountno "
                    lcquery = lcquery & VbCrLf & "    	,vw_cdsl_calculatesixnotran.SEBIBRANCHNAME"
                    lcquery = lcquery & VbCrLf & "    	,vw_cdsl_calculatesixnotran.REQSOURCE "
                    ' The (+) markers keep view rows that have no matching export or import file.
                    ' The left outer join keeps rows that have no master record, and for those
                    ' CDGRPID falls back to NA.
                    lcquery = lcquery & VbCrLf & "     from cdsl_export_file,cdsl_import_file, vw_cdsl_calculatesixnotran left outer join cdsl_dphmaster"
                    lcquery = lcquery & VbCrLf & "     on (vw_cdsl_calculatesixnotran.GROACCOUNTNO = cdsl_dphmaster.accountno) "
                    lcquery = lcquery & VbCrLf & "     where  vw_cdsl_calculatesixnotran.exportfilename=cdsl_export_file.exportfilename(+) "
                    lcquery = lcquery & VbCrLf & "     and    vw_cdsl_calculatesixnotran.exportfilename=cdsl_import_file.importfilename (+) "
                    lcquery = lcquery & VbCrLf & "     and    vw_cdsl_calculatesixnotran.SOURCEBO=cdsl_import_file.SOURCEBO(+) "
                    lcquery = lcquery & VbCrLf & "     and    vw_cdsl_calculatesixnotran.GROCLIENT='" & Replace(tncommonclientnumber, "'", "''") & "' order by decode(CD.STATUSFLAG,'S',1,'Z',1,2),CD.ACCOUNTNO "
            End Select
            ' This is the same optional encryption step as in getpanwiseclientlist, applied to
            ' whichever fragment the selected case produced.
            If GCKSINSQL = "GCKSINSQL" Then
                randomnum = Rnd()
                lcquery = lcquery & " and RANDOMVAL=" & randomnum
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, " In getpanwiseclientlist before encrypt " + lcquery)
                lcquery = CCMService.Common.CommonCryptoEngine.EncryptSql(lcquery, randomkey)
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, " In getpanwiseclientlist Encrypted " + lcquery)
            End If
            Return lcquery
        Catch ex As Exception
            ' On exception the error is passed to catchoperation and the function returns Nothing.
            loclsconnect.catchoperation(ex)
        End Try
    End Function

End Class
