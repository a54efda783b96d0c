' Builds Oracle SELECT text for limit-demo lookups of CTCL branches, CTCL terminals and
' custodians; each function picks one query shape by the integer selector and adds filters only
' for the arguments it checks as non-blank. A selector with no matching Case leaves the result
' empty. When gcksinsql is "0" (the default), each function appends a trailing SQL comment holding
' the shared RandomNum value, logs the plain text, encrypts it through
' CommonCryptoEngine.EncryptSql and logs the encrypted form, so callers get encrypted text by
' default and plain SQL only by passing another value.
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Partial Public Class clsLdmasterdetails

#Region "Limit Demo Codes"

    ''' <summary>
    ''' Returns query text, not rows; selector 1 is the only case, so any other tnAngleselection
    ''' yields an empty string, which is then still suffixed and encrypted when gcksinsql is "0".
    ''' </summary>
    Public Function getLDCtclBranch(loclsconnect As clsconnection, tnAngleselection As Integer, tcCtclBranchcode As String, tcFirm As String, Optional gcksinsql As String = "0") As String
        getLDCtclBranch = String.Empty

        Select Case tnAngleselection
            Case 1
                getLDCtclBranch = ""
                getLDCtclBranch = getLDCtclBranch + " select distinct lp_ctclcli.userid, lp_ctclcli.name, lp_ctclcli.spl_acc_id,"
                getLDCtclBranch = getLDCtclBranch + " lp_ctclcli.ctclid"
                getLDCtclBranch = getLDCtclBranch + " from lp_ctclcli where (1 = 1) "
                ' Both filters use Trim, so an all-blank argument adds no condition; Replace
                ' doubles each single quote, so O'Neil goes into the literal as O''Neil.
                If tcCtclBranchcode.Trim <> String.Empty Then getLDCtclBranch += " and lp_ctclcli.userid = '" + Replace(tcCtclBranchcode, "'", "''") + "'" + vbCrLf
                ' Prefix match: tcFirm "AB" becomes like 'AB%' and keeps only CTCL ids starting
                ' with AB.
                If tcFirm.Trim <> String.Empty Then getLDCtclBranch += " and lp_ctclcli.ctclid like '" + Replace(tcFirm, "'", "''") + "%'" + vbCrLf

        End Select

        ' The suffix sits after "--", a SQL line comment, so it does not change what the query
        ' selects; because earlier filters end with vbCrLf, it may land on its own line.
        If gcksinsql = "0" Then
            RandomNum = Rnd()
            getLDCtclBranch = getLDCtclBranch + " --" + RandomNum
            Logger.WriteLog(LogCategory.Information, "Query : " & getLDCtclBranch)
            ' The text logged just before this call is the plain query; the second log records the
            ' encrypted result that is returned.
            getLDCtclBranch = CommonCryptoEngine.EncryptSql(getLDCtclBranch, "ENCRYPT_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Information, "Query : " & getLDCtclBranch)
        End If
    End Function

    ''' <summary>
    ''' Selector 1 lists unassigned active terminals, selector 2 looks up CTCL ids by pattern,
    ''' selector 3 lists every CTCL row and ignores the filter arguments.
    ''' </summary>
    Public Function getLDCtclTerminal(loclsconnect As clsconnection, tnAngleselection As Integer, tcCtclID As String, tcFirm As String, Optional gcksinsql As String = "0") As String
        getLDCtclTerminal = String.Empty

        Select Case tnAngleselection
            Case 1
                getLDCtclTerminal = ""
                getLDCtclTerminal = getLDCtclTerminal + " select distinct lp_ctclcli.userid, lp_ctclcli.name, lp_ctclcli.spl_acc_id,"
                getLDCtclTerminal = getLDCtclTerminal + " lp_ctclcli.ctclid"
                getLDCtclTerminal = getLDCtclTerminal + " from lp_ctclcli where (1 = 1) "
                ' These fixed conditions keep only rows with clicode NA, registration type TR,
                ' status A and authorisation A or Y, and treat a NULL accpref as acceptable
                ' alongside any value other than CHN.
                getLDCtclTerminal = getLDCtclTerminal + " and lp_ctclcli.clicode = 'NA' "
                getLDCtclTerminal = getLDCtclTerminal + " and lp_ctclcli.regn_type = 'TR' "
                getLDCtclTerminal = getLDCtclTerminal + " and lp_ctclcli.status = 'A' "
                getLDCtclTerminal = getLDCtclTerminal + " and (lp_ctclcli.autho_status = 'A' or lp_ctclcli.autho_status = 'Y') "
                getLDCtclTerminal = getLDCtclTerminal + " and ( lp_ctclcli.accpref IS NULL"
                getLDCtclTerminal = getLDCtclTerminal + " or lp_ctclcli.accpref <> 'CHN' )"
                ' Drops users that appear as a child in an AI relationship.
                getLDCtclTerminal = getLDCtclTerminal + " and not exists (SELECT lp_rel_ctclcli.children "
                getLDCtclTerminal = getLDCtclTerminal + " FROM lp_rel_ctclcli      "
                getLDCtclTerminal = getLDCtclTerminal + " WHERE lp_rel_ctclcli.children = lp_ctclcli.userid"
                getLDCtclTerminal = getLDCtclTerminal + " AND lp_rel_ctclcli.relationship = 'AI')"
                ' Drops CTCL ids already present in ldfirmbrlimit under the dummy exchange and
                ' custodian pair, the same pair that selector 7 of getLDCustodian reads back.
                getLDCtclTerminal = getLDCtclTerminal + " and not exists(select ldctclid from ldfirmbrlimit where ldctclid = lp_ctclcli.ctclid"
                getLDCtclTerminal = getLDCtclTerminal + " and ldexchange ='CTCLDummyExchange' and ldcustodian = 'CTCLDummyCustodian') "
                If tcCtclID.Trim <> String.Empty Then getLDCtclTerminal += " and lp_ctclcli.ctclid = '" + Replace(tcCtclID, "'", "''") + "'" + vbCrLf
                ' Unlike the tcCtclID check above, tcFirm is not trimmed, so a value of spaces
                ' still adds a like condition on those spaces.
                If tcFirm <> "" Then getLDCtclTerminal += " AND lp_ctclcli.ctclid like '" + Replace(tcFirm, "'", "''") + "%'" + vbCrLf

            Case 2

                getLDCtclTerminal = ""
                getLDCtclTerminal = getLDCtclTerminal + " select distinct lp_ctclcli.userid, lp_ctclcli.name, lp_ctclcli.spl_acc_id,"
                getLDCtclTerminal = getLDCtclTerminal + " lp_ctclcli.ctclid"
                getLDCtclTerminal = getLDCtclTerminal + " from lp_ctclcli where (1 = 1) "
                ' Added without any blank check and without a trailing %, so matching is exact
                ' unless the caller supplies wildcards; in Oracle an empty tcCtclID becomes NULL
                ' and the like matches no rows.
                getLDCtclTerminal = getLDCtclTerminal + " and lp_ctclcli.ctclid like '" + Replace(tcCtclID, "'", "''") + "'"
                If tcFirm <> "" Then getLDCtclTerminal += " AND lp_ctclcli.ctclid like '" + Replace(tcFirm, "'", "''") + "%'" + vbCrLf
            Case 3
                getLDCtclTerminal = ""
                getLDCtclTerminal = getLDCtclTerminal & " SELECT DISTINCT lp_ctclcli.ctclid,"
                getLDCtclTerminal = getLDCtclTerminal & " lp_ctclcli.userid,"
                getLDCtclTerminal = getLDCtclTerminal & " lp_ctclcli.name,"
                getLDCtclTerminal = getLDCtclTerminal & " lp_ctclcli.clicode,"
                getLDCtclTerminal = getLDCtclTerminal & " lp_ctclcli.accpref"
                getLDCtclTerminal = getLDCtclTerminal & " FROM lp_ctclcli"

        End Select

        If gcksinsql = "0" Then
            RandomNum = Rnd()
            getLDCtclTerminal = getLDCtclTerminal + " --" + RandomNum
            Logger.WriteLog(LogCategory.Information, "Query : " & getLDCtclTerminal)
            getLDCtclTerminal = CommonCryptoEngine.EncryptSql(getLDCtclTerminal, "ENCRYPT_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Information, "Query : " & getLDCtclTerminal)
        End If
    End Function

    ''' <summary>
    ''' Selectors 1 to 7 return different column sets, so callers must read the result by the
    ''' selector they passed; selector 5 returns a keyword rather than a query.
    ''' </summary>
    Public Function getLDCustodian(loclsconnect As clsconnection, tnAngleselection As Integer, tcCustodiancode As String, tcExchange As String, tcFirm As String, Optional gcksinsql As String = "0") As String
        getLDCustodian = String.Empty

        Select Case tnAngleselection
            Case 1
                getLDCustodian = ""
                getLDCustodian = getLDCustodian + " select Distinct CUSTCODE,CUSTNAME"
                getLDCustodian = getLDCustodian + " from lp_custodn"
                ' Only custodian rows whose BILLDT equals the date literal 3999-01-01 are
                ' returned; selectors 3 and 4 use the same condition.
                getLDCustodian = getLDCustodian + " WHERE (lp_custodn.BILLDT = DATE'3999-01-01')"
            Case 2
                getLDCustodian = ""
                getLDCustodian = getLDCustodian + "SELECT Distinct lp_commspcl.comm_code,"
                getLDCustodian = getLDCustodian + " lp_commspcl.sp1,"
                getLDCustodian = getLDCustodian + " lp_commspcl.sp2,"
                getLDCustodian = getLDCustodian + " lp_commspcl.effdt,"
                ' rowidtochar returns each row's Oracle ROWID as text, letting a caller address
                ' that exact row later.
                getLDCustodian = getLDCustodian + " rowidtochar(lp_commspcl.rowid)"
                getLDCustodian = getLDCustodian + " FROM lp_commspcl"
                getLDCustodian = getLDCustodian + " WHERE lp_commspcl.sp1 = 'BI' and lp_commspcl.effdt = '2000-01-01'"
            Case 3
                ' Appends with += onto the String.Empty set at the top, so no reset is needed
                ' here.
                getLDCustodian += " select distinct userid userid, name name"
                getLDCustodian += " from lp_custodn"
                getLDCustodian += " WHERE (lp_custodn.BILLDT = DATE'3999-01-01')"
                ' Each filter ends with "--" and a line break: the comment marker covers nothing
                ' further on that line, and the break lets the next condition start on a fresh
                ' line.
                If tcExchange <> "" Then getLDCustodian += " and exchange = '" + Replace(tcExchange, "'", "''") + "' --" + vbCrLf
                If tcCustodiancode <> "" Then getLDCustodian += " and custcode LIKE '" + Replace(tcCustodiancode, "'", "''") + "' --" + vbCrLf
                ' tcFirm and tcCustodiancode both test custcode with LIKE and no %, so when both
                ' are given a row must match both patterns.
                If tcFirm <> "" Then getLDCustodian += " and custcode like '" + Replace(tcFirm, "'", "''") + "' --" + vbCrLf
                getLDCustodian += " order by userid" + vbCrLf
            Case 4
                getLDCustodian = ""
                getLDCustodian = getLDCustodian + " select distinct lp_custodn.userid userid, lp_custodn.name name "
                getLDCustodian = getLDCustodian + " from lp_custodn"
                getLDCustodian = getLDCustodian + " WHERE (lp_custodn.BILLDT = DATE'3999-01-01')"
                getLDCustodian = getLDCustodian + " and lp_custodn.exchange LIKE '" + Replace(tcExchange, "'", "''") + "' "
                getLDCustodian = getLDCustodian + " and lp_custodn.custcode= '" + Replace(tcCustodiancode, "'", "''") + "' "
            Case 5
                ' Not SQL: the literal " ALL " is returned, and with gcksinsql "0" it is suffixed
                ' and encrypted like a query.
                getLDCustodian = " ALL "
            Case 6
                getLDCustodian = ""

                getLDCustodian = getLDCustodian + " SELECT trim(dc.UID) AS userid"
                ' Joins the trimmed branch and the cusip with an underscore, so branch "B1 " and
                ' cusip "X9" give "B1_X9".
                getLDCustodian = getLDCustodian + ", trim(dc.branch) ||'_'||dc.cusip AS CUSIP_Stock_User_ID,"
                getLDCustodian = getLDCustodian + " dc.value AS Desina"
                getLDCustodian = getLDCustodian + " FROM lp_custodn dc"
                ' Combines a firm prefix on custcode with an exact custcode match and an exchange
                ' pattern, so all three conditions must hold together.
                getLDCustodian = getLDCustodian + " WHERE dc.custcode like '" + Replace(tcFirm, "'", "''") + "%' "
                getLDCustodian = getLDCustodian + " And dc.exchange LIKE '" + Replace(tcExchange, "'", "''") + "' "
                getLDCustodian = getLDCustodian + " And dc.custcode= '" + Replace(tcCustodiancode, "'", "''") + "' "
            Case 7
                getLDCustodian = ""
                getLDCustodian = getLDCustodian + " SELECT distinct  TRIM(dc.userid)"
                ' Reads the user ids recorded under the dummy exchange and custodian pair for
                ' branch codes matching tcFirm, with no % added.
                getLDCustodian = getLDCustodian + "  FROM ldfirmbrlimit dc where dc.ldexchange  = 'CTCLDummyExchange' and dc.ldcustodian = 'CTCLDummyCustodian' and dc.ldbranchcd like '" + Replace(tcFirm, "'", "''") + "'"
        End Select

        ' Same tail as the other functions: comment suffix, plain log, encryption, encrypted log.
        If gcksinsql = "0" Then
            RandomNum = Rnd()
            getLDCustodian = getLDCustodian + " --" + RandomNum
            Logger.WriteLog(LogCategory.Information, "Query : " & getLDCustodian)
            getLDCustodian = CommonCryptoEngine.EncryptSql(getLDCustodian, "ENCRYPT_KEY_PLACEHOLDER")
            Logger.WriteLog(LogCategory.Information, "Query : " & getLDCustodian)
        End If
    End Function

#End Region

End Class
