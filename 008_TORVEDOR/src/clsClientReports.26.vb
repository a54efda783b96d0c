' Each function builds the Oracle SQL text for one audit report (action audit, split modification,
' inward-out audit, client update audit and client update request audit) and returns it as a
' string without running it. Most of the report selectors in the parameter lists are accepted but
' not read; the text depends only on the date bounds, the `p_CheckState` flag (where a method has
' one) and `gcKSINSQL`. Each method ends with the same block: when `gcKSINSQL` is "KSINCI", it
' appends a random signature line, logs the SQL, and returns the output of
' `CommonCryptoEngine.EncryptSql` instead of plain SQL. The `_randomSuffix` member is the only
' state these methods share, and each call overwrites it.
Imports CCMService.Common

Partial Public Class clsClientReports

    ''' <summary>
    ''' Builds the action audit query over `t_roga`. Unlike the other methods, it always applies the
    ''' date range, because it has no `p_CheckState` switch. The whole result is wrapped in an outer
    ''' `SELECT * FROM (...)`.
    ''' </summary>
    Public Function getComRptActionAudit(ByVal p_cdpid As String, _
                                    ByVal p_nMenuindex As Integer, _
                                    ByVal p_cFilename As String, _
                                    ByVal p_cOutputoption As String, _
                                    ByVal p_cFromDate As String, _
                                    ByVal p_cTodate As String, _
                                    ByVal p_nEntireClient As Integer, _
                                    ByVal p_cClientSelection As String, _
                                    ByVal p_cClientFrom As String, _
                                    ByVal p_cClientTo As String, _
                                    ByVal p_cUdsstr As String, _
                                    ByVal p_cUdscond As String, _
                                    ByVal p_cReportcond As String, _
                                    ByVal p_cLocalOutput As String, _
                                    ByVal p_cServeroutput As String, _
                                    ByVal p_cUserId As String, _
                                    ByVal p_cUserPassword As String, _
                                    ByVal p_cDatabaseString As String, _
                                    Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcString As String = ""
        Dim lcStart As String = ""
        Dim llFound As Boolean = False
'++BRD40Mar2021-21372-[ACTION AUDIT]	Client CDSL - Action Audit Report Criteria.
        lcString = lcString & ControlChars.NewLine & "SELECT * FROM ("
        lcString = lcString & ControlChars.NewLine & "SELECT t_roga.c_actionname , t_roga.c_loginid AS c_user_id, t_roga.c_userid AS c_username,"
        ' Parses the stored text action date with a full timestamp mask, so a value such as
        ' '05/03/2021 14:30:00' comes back as a real date column named c_actiondate.
        lcString = lcString & ControlChars.NewLine & "to_date(t_roga.c_actiondate,'DD/MM/YYYY HH24:MI:SS') as c_actiondate,"
        lcString = lcString & ControlChars.NewLine & "t_roga.c_ipaddress,t_roga.c_referenceno,t_roga.c_doing FROM ("
        ' The WHERE clause tests the raw stored text column `t_roga.c_actiondate`, not the
        ' converted column from the select list, so both sides of the BETWEEN are strings.
        lcString = lcString & ControlChars.NewLine & "SELECT * FROM t_roga ) t_roga WHERE t_roga.c_actiondate "
        ' `Replace` doubles each single quote, so an input like 01'03 becomes 01''03 and the
        ' literal stays closed. `To_Date` has no mask here and reads the text with the session's
        ' default date format; `To_Char` then renders it as DD/MM/YYYY text.
        lcString = lcString & ControlChars.NewLine & "BETWEEN To_Char(To_Date ('" & Replace(p_cFromDate, "'", "''") & "'), 'DD/MM/YYYY')"
        lcString = lcString & " AND To_Char(To_Date ('" & Replace(p_cTodate, "'", "''") & "'), 'DD/MM/YYYY')"
        lcString = lcString & ControlChars.NewLine & ")"

        ' The comparison is case-sensitive, and the default of `Nothing` never equals "KSINCI", so
        ' callers that omit the argument get plain SQL back. `Rnd` returns a Single in [0, 1), so
        ' the appended line looks like "signature1_ksin0.7055475" and sits after the last SQL
        ' line. Level-5 logging records the plain text first and then the encrypted text, and the
        ' encrypted string replaces `lcString` as the return value.
        If gcKSINSQL = "KSINCI" Then
            ' `_randomSuffix` is a class member, not a local, so any other code reading it sees
            ' the value from the most recent call of any of these methods.
            _randomSuffix = Rnd()
            lcString = lcString & ControlChars.NewLine & "signature1_ksin" & _randomSuffix
            Logger.WriteLog(5, "lcString:" & lcString)
            lcString = CommonCryptoEngine.EncryptSql(lcString, "CCMKSINIVKEY")
            Logger.WriteLog(5, "lcString encrypted:" & lcString)
        End If


        Return lcString

    End Function

    ''' <summary>
    ''' Builds the split modification report over `t_rdnr`. The old and new DP and client details
    ''' come first, then the request and action fields. The ByRef `p_option` is never assigned here,
    ''' so the caller's value comes back unchanged.
    ''' </summary>
    Public Function getSplitModificationRpt(ByVal p_nMenuindex As Integer, _
                                   ByVal p_cFilename As String, _
                                   ByVal p_cOutputoption As String, _
                                   ByVal p_cFromDate As String, _
                                   ByVal p_cTodate As String, _
                                   ByVal p_nEntireClient As Integer, _
                                   ByVal p_cClientSelection As String, _
                                   ByVal p_cClientFrom As String, _
                                   ByVal p_cClientTo As String, _
                                   ByVal p_cUdsstr As String, _
                                   ByVal p_cUdscond As String, _
                                   ByVal p_cReportcond As String, _
                                   ByRef p_option As String, _
                                   ByVal p_cCondition As String, _
                                   ByVal p_cLocalOutput As String, _
                                   ByVal p_cServeroutput As String, _
                                   ByVal p_CheckState As String, _
                                   ByVal p_cUserId As String, _
                                   ByVal p_cUserPassword As String, _
                                   ByVal p_cDatabaseString As String, _
                                   Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcString As String = ""
        Dim lcStart As String = ""
        Dim llFound As Boolean = False


        lcString = ""


        lcString = lcString & ControlChars.NewLine & "SELECT t_rdnr.c_old_dpid, t_rdnr.c_old_clientid, t_rdnr.c_old_clientname, "
        lcString = lcString & ControlChars.NewLine & "t_rdnr.c_new_dpid, t_rdnr.c_new_clientid, t_rdnr.c_new_clientname , "

        ' The 'DD-Mon-YYYY HH24:MI' mask turns a request date into text such as 05-Mar-2021 14:30.
        ' Aliases date1 to date4 name these formatted columns.
        lcString = lcString & ControlChars.NewLine & "t_rdnr.c_contact_person, t_rdnr.c_request_mode , TO_CHAR(t_rdnr.c_request_date, 'DD-Mon-YYYY HH24:MI') as date1 , "
        lcString = lcString & ControlChars.NewLine & "t_rdnr.c_action, TO_CHAR(t_rdnr.c_action_date, 'DD-Mon-YYYY HH24:MI') as date2 , t_rdnr.c_action_user_id  , "
        ' The empty literal gives every row a c_reference_no column with no data in it.
        lcString = lcString & ControlChars.NewLine & "t_rdnr.c_reject_reason ,t_rdnr.c_remarks , '' as c_reference_no , "
        lcString = lcString & ControlChars.NewLine & "TO_CHAR(t_rdnr.c_proc_date, 'DD-Mon-YYYY') as date3 , t_rdnr.c_createdby , "
        lcString = lcString & ControlChars.NewLine & "TO_CHAR(t_rdnr.c_createddate, 'DD-Mon-YYYY HH24:MI') as date4 , t_rdnr.c_batchno ,"
        ' The constant 'SPLITMODID' is returned as a column on every row, marking each row with
        ' the same fixed tag.
        lcString = lcString & ControlChars.NewLine & "'SPLITMODID',"


        lcString = lcString & ControlChars.NewLine & "  FROM (SELECT * FROM t_rdnr) t_rdnr"

        ' The date filter is added only when `p_CheckState` is exactly "C". With any other value,
        ' no WHERE clause is added and every `t_rdnr` row is returned.
        If p_CheckState = "C" Then


            ' The bounds are parsed with a 'dd/MM/yyyy' mask at midnight. With a to-date of
            ' 31/03/2021, an action at 31/03/2021 10:00 is later than the upper bound and falls
            ' outside the BETWEEN.
            lcString = lcString & ControlChars.NewLine & "WHERE ((t_rdnr.c_action_date) BETWEEN TO_DATE('" & Replace(p_cFromDate, "'", "''") & "','dd/MM/yyyy')"
            lcString = lcString & ControlChars.NewLine & "AND TO_DATE('" & Replace(p_cTodate, "'", "''") & "','dd/MM/yyyy') )"
            ' Rows whose action date is NULL also satisfy the filter, so requests not yet actioned
            ' appear whatever range is chosen.
            lcString = lcString & ControlChars.NewLine & "       OR t_rdnr.c_action_date IS NULL)"
        End If
        ' Rows are ordered by the old client id, whether or not the date filter was applied.
        lcString = lcString & ControlChars.NewLine & "ORDER BY"
        lcString = lcString & ControlChars.NewLine & "t_rdnr.c_old_clientid "

        If gcKSINSQL = "KSINCI" Then
            _randomSuffix = Rnd()
            lcString = lcString & ControlChars.NewLine & "signature1_ksin" & _randomSuffix
            Logger.WriteLog(5, "lcString:" & lcString)
            lcString = CommonCryptoEngine.EncryptSql(lcString, "CCMKSINIVKEY")
            Logger.WriteLog(5, "lcString encrypted:" & lcString)
        End If

        Return lcString

    End Function

    ''' <summary>
    ''' Builds the inward-out audit. For each `Createdby` user, it finds the latest `Aud_t_ddpi` row
    ''' with no instruction number, `Action` = 2 and no bill id, then returns that row's `Doing`
    ''' value with its timestamp split into date and time parts.
    ''' </summary>
    Public Function getInwardOutAudit(ByVal p_cdpid As String, _
                                       ByVal p_nMenuindex As Integer, _
                                       ByVal p_cFilename As String, _
                                       ByVal p_cOutputoption As String, _
                                       ByVal p_cFromDate As String, _
                                       ByVal p_cTodate As String, _
                                       ByVal p_nEntireClient As Integer, _
                                       ByVal p_cClientSelection As String, _
                                       ByVal p_cClientFrom As String, _
                                       ByVal p_cClientTo As String, _
                                       ByVal p_cUdsstr As String, _
                                       ByVal p_cUdscond As String, _
                                       ByVal p_cReportcond As String, _
                                       ByVal p_cLocalOutput As String, _
                                       ByVal p_cServeroutput As String, _
                                       ByVal p_lcString As String, _
                                       ByVal p_CheckState As String, _
                                       ByVal p_cUserId As String, _
                                       ByVal p_cUserPassword As String, _
                                       ByVal p_cDatabaseString As String, _
                                       Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcString As String = ""
        Dim lcStart As String = ""
        Dim llFound As Boolean = False


'++BRD39Mar2021-20603-[INWARD OUT AUDIT]	Client CDSL - Inward Out Audit Report Criteria.
        lcString = lcString & ControlChars.NewLine & "Select TO_CHAR(b.Createddate,'dd-Mon-yyyy HH24:MI:ss') createddate,a.Createdby,max(to_char(a.createddate,'dd-Mon-yyyy')) Date1,max(to_char(a.createddate,'HH24:MI:ss')) Time1,b.Doing,B.CREATEDDATE from ("
        ' Subquery `a` holds one row per user, carrying that user's maximum `createddate` among
        ' the qualifying rows. The date range is not applied here.
        lcString = lcString & ControlChars.NewLine & "Select Aud_t_ddpi.Createdby,max(Aud_t_ddpi.createddate) createddate From Aud_t_ddpi "
        lcString = lcString & ControlChars.NewLine & "Where Aud_t_ddpi.Instructionno Is Null And Aud_t_ddpi.Action=2 "
        lcString = lcString & ControlChars.NewLine & "And (c_billid is null or c_billid = '') "

        lcString = lcString & ControlChars.NewLine & "Group By Aud_t_ddpi.Createdby) a,"

        ' Subquery `b` repeats the same row conditions but keeps every column, so the later join
        ' can read `Doing` from the matching row.
        lcString = lcString & ControlChars.NewLine & "(Select * From Aud_t_ddpi Where Instructionno Is Null And Action=2 "
        lcString = lcString & ControlChars.NewLine & "And (c_billid is null or c_billid = '')  "

        ' The optional range (only when `p_CheckState` is "C") restricts `b` alone. Because `a`
        ' still holds each user's overall latest timestamp, a user whose latest row falls outside
        ' the range finds no match in `b` and drops out of the report.
        If p_CheckState = "C" Then
            lcString = lcString & ControlChars.NewLine & "AND  Aud_t_ddpi.createddate  BETWEEN "
            ' Both bounds are midnight dates from the 'dd/MM/yyyy' mask, so rows created later in
            ' the day on the to-date fall outside the range.
            lcString = lcString & ControlChars.NewLine & " to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/MM/yyyy') and "
            lcString = lcString & ControlChars.NewLine & " to_date('" & Replace(p_cTodate, "'", "''") & "','dd/MM/yyyy')   "
        End If
        lcString = lcString & ControlChars.NewLine & ")B"

        ' Joining on both user and timestamp keeps only the row at each user's latest timestamp.
        ' Two rows sharing that exact timestamp would both be kept.
        lcString = lcString & ControlChars.NewLine & "Where a.Createdby = b.Createdby And a.createddate = b.createddate"

        ' Grouping by the joined columns lets the `max(to_char(...))` expressions produce Date1,
        ' such as 05-Mar-2021, and Time1, such as 14:30:05, for each kept row.
        lcString = lcString & ControlChars.NewLine & "group by b.Createddate,a.Createdby,b.Doing  ,B.CREATEDDATE"
        lcString = lcString & ControlChars.NewLine & "order by col"

        If gcKSINSQL = "KSINCI" Then
            _randomSuffix = Rnd()
            lcString = lcString & ControlChars.NewLine & "signature1_ksin" & _randomSuffix
            Logger.WriteLog(5, "lcString:" & lcString)
            lcString = CommonCryptoEngine.EncryptSql(lcString, "CCMKSINIVKEY")
            Logger.WriteLog(5, "lcString encrypted:" & lcString)
        End If


        Return lcString

    End Function
    ''' <summary>
    ''' Builds the client update audit as a UNION of four branches. They read client master audit
    ''' rows joined to `Aud_t_juha`, then `Aud_t_juha` action rows, `Aud_t_brdt` value changes and
    ''' `Aud_t_mivr` value updates. No date filter is applied, and the result is sorted by the outer
    ''' ORDER BY.
    ''' </summary>
    Public Function getClientUpdateAudit(ByVal p_cdpid As String, _
                                      ByVal p_nMenuindex As Integer, _
                                      ByVal p_cFilename As String, _
                                      ByVal p_cOutputoption As String, _
                                      ByVal p_cFromDate As String, _
                                      ByVal p_cTodate As String, _
                                      ByVal p_nEntireClient As Integer, _
                                      ByVal p_cClientSelection As String, _
                                      ByVal p_cClientFrom As String, _
                                      ByVal p_cClientTo As String, _
                                      ByVal p_cUdsstr As String, _
                                      ByVal p_cUdscond As String, _
                                      ByVal p_cReportcond As String, _
                                      ByVal p_cLocalOutput As String, _
                                      ByVal p_cServeroutput As String, _
                                      ByVal p_lcString As String, _
                                      ByVal p_CheckState As String, _
                                      ByVal p_cUserId As String, _
                                      ByVal p_cUserPassword As String, _
                                      ByVal p_cDatabaseString As String, _
                                      Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcString As String = ""
        Dim lcStart As String = ""
        Dim llFound As Boolean = False

'++BRD39Mar2021-00000-[CLIENT UPDATION AUDIT]	Client CDSL - Client Updation Audit Report Criteria.
        Dim lcDetails() As String
        ' The first branch's aliases (c_createdby, c_username, EventDateTime, DOING,
        ' Contactperson, c_dpid, c_branchcode) name the columns of the whole UNION result. Later
        ' branches fill them by position.
        lcString = lcString & ControlChars.NewLine & " SELECT * from ( SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl.c_euserid as c_createdby , Aud_t_mecl.c_clientid as c_username ,"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl.Createddate as EventDateTime ,aud_t_juha.c_juha_action as DOING ,"
        lcString = lcString & ControlChars.NewLine & "aud_t_juha.c_usernote as Contactperson,aud_t_juha.c_dpid,aud_t_juha.c_branchcode"

        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"

        ' Each branch limits the acting user to the set of users found either as
        ' `Aud_t_mecl.c_euserid` or as `aud_t_juha.c_createdby` in the mecl-juha join. The same
        ' inner subquery is repeated in all four branches.
        lcString = lcString & ControlChars.NewLine & "where Aud_t_mecl.c_euserid in (select * from"
        lcString = lcString & ControlChars.NewLine & "("
        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl.c_euserid as c_createdby"
        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"

        lcString = lcString & ControlChars.NewLine & " union"

        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & " aud_t_juha.c_createdby as c_createdby"
        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"

        lcString = lcString & ControlChars.NewLine & "))"

        ' Here and in the second branch, the exclusion is by client id, so a client with any
        ' trimmed juha action containing 'Create New Client' is left out of these branches
        ' entirely. The match is case-sensitive.
        lcString = lcString & ControlChars.NewLine & " and aud_t_juha.c_clientid not in (select Aud_t_mecl.c_clientid from"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"
        lcString = lcString & ControlChars.NewLine & "where trim(aud_t_juha.c_juha_action) like '%Create New Client%')"

        ' Each branch keeps only rows whose c_slid is one of the same four listed values. The list
        ' is written out separately in every branch, so a change must be made in all four.
        lcString = lcString & ControlChars.NewLine & "and Aud_t_mecl.C_SLID in ('22','99','100','49') "

        ' UNION, unlike UNION ALL, removes rows that are identical across branches, in addition to
        ' the DISTINCT within each branch.
        lcString = lcString & ControlChars.NewLine & " union"

        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & "aud_t_juha.C_EUSERID as c_createdby , t_juha.c_clientid as c_username ,"
        lcString = lcString & ControlChars.NewLine & "Aud_t_juha.Createddate as EventDateTime ,aud_t_juha.c_juha_action as DOING ,"
        lcString = lcString & ControlChars.NewLine & "aud_t_juha.c_usernote as Contactperson,aud_t_juha.c_dpid,aud_t_juha.c_branchcode"


        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"
        lcString = lcString & ControlChars.NewLine & "where aud_t_juha.c_euserid in (select * from"
        lcString = lcString & ControlChars.NewLine & "("
        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl.c_euserid as c_createdby"
        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"

        lcString = lcString & ControlChars.NewLine & " union"

        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & " aud_t_juha.c_createdby as c_createdby"
        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"

        lcString = lcString & ControlChars.NewLine & "))"

        lcString = lcString & ControlChars.NewLine & " and aud_t_juha.c_clientid not in (select Aud_t_mecl.c_clientid from"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"
        lcString = lcString & ControlChars.NewLine & "where trim(aud_t_juha.c_juha_action) like '%Create New Client%')"

        lcString = lcString & ControlChars.NewLine & "and Aud_t_juha.c_slid in ('22','99','100','49')"

        lcString = lcString & ControlChars.NewLine & " union "


        ' In this branch, C_NEW_VALUE appears under the DOING column, C_NOTE under Contactperson
        ' and C_NEW_BRANCHCODE under c_branchcode, because UNION columns match by position.
        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & "Aud_t_brdt.C_EUSERID as c_createdby , Aud_t_brdt.c_clientid as c_username ,"
        lcString = lcString & ControlChars.NewLine & "Aud_t_brdt.Createddate as EventDateTime ,Aud_t_brdt.C_NEW_VALUE as DOING ,"
        lcString = lcString & ControlChars.NewLine & "Aud_t_brdt.C_NOTE as Contactperson,Aud_t_brdt.c_dpid,Aud_t_brdt.C_NEW_BRANCHCODE"


        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_brdt on Aud_t_mecl.c_clientid = Aud_t_brdt.c_clientid"
        lcString = lcString & ControlChars.NewLine & "where Aud_t_brdt.C_EUSERID  in (select * from"
        lcString = lcString & ControlChars.NewLine & "("
        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl.c_euserid as c_createdby"
        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"

        lcString = lcString & ControlChars.NewLine & " union"

        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & " aud_t_juha.c_createdby as c_createdby"
        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"

        lcString = lcString & ControlChars.NewLine & "))"

        ' Branches three and four exclude by juha sequence number rather than by client id. For a
        ' created client, only the rows tied to the creating sequence are dropped, and its later
        ' changes still appear.
        lcString = lcString & ControlChars.NewLine & " and aud_t_brdt.c_juha_sequence_no  not in (select aud_t_juha.c_juha_sequence_no from"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"
        lcString = lcString & ControlChars.NewLine & "where trim(aud_t_juha.c_juha_action) like '%Create New Client%')"

        lcString = lcString & ControlChars.NewLine & "and Aud_t_BRDT.c_slid in ('22','99','100','49')"

        lcString = lcString & ControlChars.NewLine & " union "

        ' The `Aud_t_mivr` branch has no action or note column of its own, so it supplies the
        ' constant 'Value Update' as DOING and an empty Contactperson.
        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mivr.c_lastuserid as c_createdby , Aud_t_mivr.c_clientid as c_username ,"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mivr.c_lastuptdt as EventDateTime ,'Value Update' as DOING ,"
        lcString = lcString & ControlChars.NewLine & "'' as Contactperson ,t_mivr.c_entval,Aud_t_mivr.c_branchcode"


        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_mivr on Aud_t_mecl.c_clientid = Aud_t_mivr.c_clientid"
        lcString = lcString & ControlChars.NewLine & "where Aud_t_mivr.c_lastuserid in (select * from"
        lcString = lcString & ControlChars.NewLine & "("
        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl.c_euserid as c_createdby"
        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"

        lcString = lcString & ControlChars.NewLine & " union"

        lcString = lcString & ControlChars.NewLine & "SELECT Distinct"
        lcString = lcString & ControlChars.NewLine & " aud_t_juha.c_createdby as c_createdby"
        lcString = lcString & ControlChars.NewLine & " from Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"

        lcString = lcString & ControlChars.NewLine & "))"

        lcString = lcString & ControlChars.NewLine & " and Aud_t_mivr.c_juha_sequence_no not in (select Aud_t_juha.c_juha_sequence_no from"
        lcString = lcString & ControlChars.NewLine & "Aud_t_mecl  inner join Aud_t_juha on Aud_t_mecl.c_clientid = Aud_t_juha.c_clientid"
        lcString = lcString & ControlChars.NewLine & "where trim(aud_t_juha.c_juha_action) like '%Create New Client%')"

        lcString = lcString & ControlChars.NewLine & "and Aud_t_Mivr.c_slid in ('22','99','100','49')"

        ' The outer query sorts the combined rows by createddate.
        lcString = lcString & ControlChars.NewLine & ")order by createddate"


        If gcKSINSQL = "KSINCI" Then
            _randomSuffix = Rnd()
            lcString = lcString & ControlChars.NewLine & "signature1_ksin" & _randomSuffix
            Logger.WriteLog(5, "lcString:" & lcString)
            lcString = CommonCryptoEngine.EncryptSql(lcString, "CCMKSINIVKEY")
            Logger.WriteLog(5, "lcString encrypted:" & lcString)
        End If


        Return lcString

    End Function

    ''' <summary>
    ''' Builds the client update request audit over `Aud_t_ccrt` joined to `Aud_t_dpam` by DP id.
    ''' Unlike the other methods, it takes the range as DateTime values and does not use the string
    ''' dates.
    ''' </summary>
    Public Function getClientUpdateRequestAudit(ByVal p_cdpid As String, _
                                    ByVal p_nMenuindex As Integer, _
                                    ByVal p_cFilename As String, _
                                    ByVal p_cOutputoption As String, _
                                    ByVal p_cFromDate As String, _
                                    ByVal p_cTodate As String, _
                                    ByVal p_nEntireClient As Integer, _
                                    ByVal p_cClientSelection As String, _
                                    ByVal p_cClientFrom As String, _
                                    ByVal p_cClientTo As String, _
                                    ByVal p_cUdsstr As String, _
                                    ByVal p_cUdscond As String, _
                                    ByVal p_cReportcond As String, _
                                    ByVal p_cLocalOutput As String, _
                                    ByVal p_cServeroutput As String, _
                                    ByVal p_lcString As String, _
                                    ByVal p_CheckState As String, _
                                    ByVal p_cUserId As String, _
                                    ByVal p_cUserPassword As String, _
                                    ByVal p_cDatabaseString As String, _
                                    ByVal p_dFromDate As DateTime, _
                                    ByVal p_DToDate As DateTime, _
                                    Optional ByVal gcKSINSQL As String = Nothing) As String

        Dim lcString As String = ""
        Dim lcStart As String = ""
        Dim llFound As Boolean = False


        Dim lcDetails() As String
        ' The flag columns report which sections of the client record a request edited. The
        ' constant 'CLUPREQAUDIT' is returned as c_setid on every row.
        lcString = lcString & ControlChars.NewLine & "SELECT  Aud_t_ccrt.c_dpid , Aud_t_ccrt.c_clientid , Aud_t_ccrt.c_receiveddate as c_receiveddate , Aud_t_ccrt.c_userid as c_createdby, Aud_t_ccrt.c_processeddate,  Aud_t_ccrt.c_createdate, "
        lcString = lcString & ControlChars.NewLine & "Aud_t_ccrt.c_basiceditflag , Aud_t_ccrt.c_personaleditflag, Aud_t_ccrt.c_addresseditflag , Aud_t_ccrt.c_contacteditflag, "
        lcString = lcString & ControlChars.NewLine & "Aud_t_ccrt.c_bankeditflag , Aud_t_ccrt.c_BrokerEditFlag, Aud_t_ccrt.c_SettlementEditFlag , "
        lcString = lcString & ControlChars.NewLine & "Aud_t_ccrt.c_AppDetailsEditFlag , Aud_t_ccrt.c_jointeditflag , "
        lcString = lcString & ControlChars.NewLine & "Aud_t_ccrt.c_cmoldmemberid , Aud_t_ccrt.c_cmlastname , Aud_t_ccrt.c_cmfirstname , Aud_t_ccrt.c_cmAadharNo , Aud_t_ccrt.c_requestmode, Aud_t_ccrt.c_remarks, 'CLUPREQAUDIT' as c_setid,"

        lcString = lcString & ControlChars.NewLine & "from Aud_t_ccrt Inner Join Aud_t_dpam On Aud_t_ccrt.c_dpid = Aud_t_dpam.c_dpid"

        ' When `p_CheckState` is "C", the range text is appended directly after the join's ON
        ' condition through AND. Each DateTime is rendered unquoted as yyyyMMdd, so 5 March 2021
        ' becomes 20210305 and is written into the SQL as a plain number.
        If p_CheckState = "C" Then
            lcString = lcString & ControlChars.NewLine & "AND  c_receiveddate BETWEEN " & p_dFromDate.ToString("yyyyMMdd") & ""
            lcString = lcString & "," & p_DToDate.ToString("yyyyMMdd") & ""
        End If
        ' Rows are ordered by DP id and then client id, whether or not the range was added.
        lcString = lcString & ControlChars.NewLine & "ORDER BY c_dpid, c_clientid"

        If gcKSINSQL = "KSINCI" Then
            _randomSuffix = Rnd()
            lcString = lcString & ControlChars.NewLine & "signature1_ksin" & _randomSuffix
            Logger.WriteLog(5, "lcString:" & lcString)
            lcString = CommonCryptoEngine.EncryptSql(lcString, "CCMKSINIVKEY")
            Logger.WriteLog(5, "lcString encrypted:" & lcString)
        End If


        Return lcString

    End Function


End Class
