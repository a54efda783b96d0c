' Builds and runs two client report queries, one over SA records and one over KRA and CKYC
' details, and returns each result as a DataTable. Both methods take the same path. They turn the
' client selection arguments into an extra WHERE fragment, split the caller's pipe-separated
' report condition, and add that fragment to its parts. They then attach the parts to a fixed
' Oracle-style SELECT filtered by account-open date and pass the text and credentials to
' LD_DataTable. When nothing comes back they show a message box, substitute a one-row blank result
' for "Screen" output, and record the outcome in the class-level p_bRecordfound flag. Option
' Compare Text makes the = and <> string tests here, such as the selection and output option
' checks, ignore case.
Option Compare Text
Imports System.Data
Imports System.Data.OleDb
Imports System
Imports VB = Microsoft.VisualBasic
Imports DevExpress.XtraEditors

Partial Public Class clsReport
    ''' <summary>
    ''' Returns SA-flagged clients from two account-type groups joined by UNION, filtered by
    ''' account-open date, client selection and the caller's report condition.
    ''' </summary>
    Public Function ComRptutiSA(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcSql As String = ""
        Dim lcWhereClause As String = ""
        ' Copied into p_bRecordfound at the end, and becomes True only when a table with at least
        ' one row comes back.
        Dim lbDataFound As Boolean = False
        Try
            ' A value of 0 restricts the report to a client subset. Any other value leaves
            ' lcWhereClause empty, so only the dates and the report condition filter rows.
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    ' Both bounds must be non-blank. If either is blank, no range is added and
                    ' every client passes this step. VB And does not short-circuit, so both Trim
                    ' calls always run.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        ' Single quotes are doubled so a value with an apostrophe stays one SQL
                        ' literal, e.g. O'Neil becomes 'O''Neil'. The range is inclusive at both
                        ' ends.
                        lcWhereClause = lcWhereClause + " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcWhereClause = lcWhereClause + "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        ' Same inclusive range as the name branch, applied to client codes
                        ' instead.
                        lcWhereClause = lcWhereClause + " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcWhereClause = lcWhereClause + "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        ' An empty condition or "and" yields IN, and any other text yields NOT IN.
                        ' For example, condition "or" with list "('C1')" produces " and
                        ' tblclmast.cclientcode not  In ('C1')".
                        lcWhereClause = lcWhereClause & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        ' The list is appended exactly as given, so the caller must pass a
                        ' complete parenthesised list.
                        lcWhereClause = lcWhereClause + " In " + p_cUdsstr.Trim
                    End If
                End If
            End If
            ' At least two pipe-separated parts are required, because index 1 is used below.
            ' Without a "|", an index error falls to the Catch block.
            Dim lcReportcondition As String() = p_cReportcond.Split("|")
            ' Each part is appended right after the date range, so it must be empty or begin with
            ' a connective such as " and ". The same client fragment goes onto both parts so each
            ' UNION branch gets it.
            lcReportcondition(0) = lcReportcondition(0) + lcWhereClause
            lcReportcondition(1) = lcReportcondition(1) + lcWhereClause
            lcSql = ""
            lcSql = lcSql & " Select TBLCLMAST.CCLIENTCODE,TBLUTISPECIFICSA.CSAFLAG,TBLUTISPECIFICSA.NSASCORE,"
            ' The to_char/to_date round trip removes the time of day, so these date columns carry
            ' only the day.
            lcSql = lcSql & " to_date(to_char(TBLUTISPECIFICSA.DDATEOFSA,'dd/mm/yyyy'), 'dd/mm/yyyy') as DDATEOFSA,TBLUTISPECIFICSA.COVERRRIDESA,TBLUTISPECIFICSA.CAPPROVERPSID,"
            lcSql = lcSql & " TBLUTISPECIFICSA.CAPPROVERNAME,TBLUTISPECIFICSA.CAPPROVERDESIGN,TBLUTISPECIFICSA.NFINALSASCORE,"
            lcSql = lcSql & " TBLUTISPECIFICSA.CSAMODE,TBLUTISPECIFICSA.CREFNUM,TBLUTISPECIFICSA.CSAREFDEALERNAME,"
            lcSql = lcSql & " to_date(to_char(TBLUTISPECIFICSA.DATEOFSAREFCALL,'dd/mm/yyyy'), 'dd/mm/yyyy') as DATEOFSAREFCALL,trim(TBLUTISPECIFICSA.CTIMEOFSACALL) as CTIMEOFSACALL,       "
            lcSql = lcSql & " to_date(to_char(TBLUTISPECIFICSA.DCURRENTMODIFIEDDT,'dd/mm/yyyy'), 'dd/mm/yyyy') as DCURRENTMODIFIEDDT,to_date(to_char(TBLUTISPECIFICSA.DLASTMODIFIEDDT,'dd/mm/yyyy'), 'dd/mm/yyyy') as DLASTMODIFIEDDT,   "
            lcSql = lcSql & " TBLUTISPECIFICSA.CADMINPSID,TBLUTISPECIFICSA.CADMINNAME,TBLUTISPECIFICSA.CADMINDESIGN,TBLUTISPECIFICSA.CADMINCHANNEL,TBLUTISPECIFICSA.NNOOFMODIFICATION"
            lcSql = lcSql & " FROM TBLUTISPECIFICSA, TBLCLMAST,TBLLDCLDETAILS"
            lcSql = lcSql & " WHERE TBLUTISPECIFICSA.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER"
            ' The (+) marks an outer join, so a client missing from TBLLDCLDETAILS is still kept.
            ' This branch selects no columns from that table.
            lcSql = lcSql & " AND TBLUTISPECIFICSA.NCOMMONCLIENTNUMBER = TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)"
            lcSql = lcSql & " AND TBLUTISPECIFICSA.CSAFLAG='Y'"
            ' Account types 1, 3, 5 and 7 are handled by this branch, and 2, 4 and 6 by the
            ' second. UNION also removes identical rows.
            lcSql = lcSql & " and tblclmast.naccounttype in (1,3,5,7) "
            lcSql = lcSql & " and tblclmast.cclientstatus <> 'D'"
            ' The dates must be text in dd/mm/yyyy form. Because the opening timestamp is cut to
            ' its day, an account opened late on the To date still falls inside the range.
            lcSql = lcSql & " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcSql = lcSql & " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lcSql = lcSql & lcReportcondition(0)
            ' The second branch must list the same columns in the same order for the UNION to be
            ' valid.
            lcSql = lcSql & " Union Select TBLCLMAST.CCLIENTCODE,TBLUTISPECIFICSA.CSAFLAG,TBLUTISPECIFICSA.NSASCORE,"
            lcSql = lcSql & " to_date(to_char(TBLUTISPECIFICSA.DDATEOFSA,'dd/mm/yyyy'), 'dd/mm/yyyy') as DDATEOFSA,TBLUTISPECIFICSA.COVERRRIDESA,TBLUTISPECIFICSA.CAPPROVERPSID,"
            lcSql = lcSql & " TBLUTISPECIFICSA.CAPPROVERNAME,TBLUTISPECIFICSA.CAPPROVERDESIGN,TBLUTISPECIFICSA.NFINALSASCORE,"
            lcSql = lcSql & " TBLUTISPECIFICSA.CSAMODE,TBLUTISPECIFICSA.CREFNUM,TBLUTISPECIFICSA.CSAREFDEALERNAME,"
            lcSql = lcSql & " to_date(to_char(TBLUTISPECIFICSA.DATEOFSAREFCALL,'dd/mm/yyyy'), 'dd/mm/yyyy') as DATEOFSAREFCALL,trim(TBLUTISPECIFICSA.CTIMEOFSACALL) as CTIMEOFSACALL,       "
            lcSql = lcSql & " to_date(to_char(TBLUTISPECIFICSA.DCURRENTMODIFIEDDT,'dd/mm/yyyy'), 'dd/mm/yyyy') as DCURRENTMODIFIEDDT,to_date(to_char(TBLUTISPECIFICSA.DLASTMODIFIEDDT,'dd/mm/yyyy'), 'dd/mm/yyyy') as DLASTMODIFIEDDT,  "
            lcSql = lcSql & " TBLUTISPECIFICSA.CADMINPSID,TBLUTISPECIFICSA.CADMINNAME,TBLUTISPECIFICSA.CADMINDESIGN,TBLUTISPECIFICSA.CADMINCHANNEL,TBLUTISPECIFICSA.NNOOFMODIFICATION"
            lcSql = lcSql & " FROM TBLUTISPECIFICSA, TBLCLMAST"
            lcSql = lcSql & " WHERE TBLUTISPECIFICSA.NCOMMONCLIENTNUMBER = TBLCLMAST.NCOMMONCLIENTNUMBER"
            lcSql = lcSql & " AND TBLUTISPECIFICSA.CSAFLAG='Y'"
            lcSql = lcSql & " and tblclmast.naccounttype in (2,4,6) "
            lcSql = lcSql & " and tblclmast.cclientstatus <> 'D'"
            lcSql = lcSql & " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcSql = lcSql & " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            ' The second branch takes the second part of the report condition, so the caller can
            ' filter the two account-type groups differently.
            lcSql = lcSql & lcReportcondition(1)
            lodata = New DataTable
            ' The SQL text and credentials are passed to LD_DataTable with the shared lcErrormsg.
            ' The result may be Nothing, which the next test handles.
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbDataFound = True
            ' A Nothing result and an empty table are treated alike: the same message is shown and
            ' the outcome is marked as not found.
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbDataFound = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbDataFound = False
            End If
            If lbDataFound = False Then
                ' Only "Screen" output gets a placeholder. Other options return whatever
                ' LD_DataTable gave, empty or Nothing.
                If p_cOutputoption = "Screen" Then
                    lcSql = ""
                    lcSql = ""
                    ' The placeholder carries the same column names as the real query, so a grid
                    ' bound to them still finds its columns.
                    lcSql = lcSql & " Select '' as CCLIENTCODE,'' as CSAFLAG,'' as NSASCORE,"
                    lcSql = lcSql & " '' as DDATEOFSA,'' as COVERRRIDESA,'' as CAPPROVERPSID,"
                    lcSql = lcSql & " '' as CAPPROVERNAME,'' as CAPPROVERDESIGN,'' as NFINALSASCORE,"
                    lcSql = lcSql & " '' as CSAMODE,'' as CREFNUM,'' as CSAREFDEALERNAME,"
                    lcSql = lcSql & " '' as DATEOFSAREFCALL,'' as CTIMEOFSACALL,       "
                    lcSql = lcSql & " '' as DCURRENTMODIFIEDDT,'' as DLASTMODIFIEDDT,'' as NNOOFMODIFICATION,   "
                    lcSql = lcSql & " '' as CADMINPSID,'' as CADMINNAME,'' as CADMINDESIGN,'' as CADMINCHANNEL"
                    ' Selecting from dual yields exactly one row.
                    lcSql = lcSql & " from dual"
                    lodata = New DataTable
                    lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            ' Stays False when the placeholder is returned, so callers can tell blank output apart
            ' from real data.
            p_bRecordfound = lbDataFound
            Return lodata
        Catch ex As Exception
            ' Errors are passed to CatchOperations. Exit Try then skips the Return, so the
            ' function ends returning Nothing and p_bRecordfound is left unchanged.
            CatchOperations(ex, Me)
            Exit Try
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Returns one row per KRA/CKYC detail record with the holder's name and PAN, status and error
    ''' descriptions, and export details, filtered by client and account-open date.
    ''' </summary>
    Public Function ComRptutiKRA(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcSql As String = ""
        Dim lcWhereClause As String = ""
        Dim lbDataFound As Boolean = False
        Try
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcWhereClause = lcWhereClause + " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcWhereClause = lcWhereClause + "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcWhereClause = lcWhereClause + " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcWhereClause = lcWhereClause + "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        lcWhereClause = lcWhereClause & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcWhereClause = lcWhereClause + " In " + p_cUdsstr.Trim
                    End If
                End If
            End If
            ' Only the first part is used in the SQL, but index 1 is still written, so
            ' p_cReportcond needs a "|" here too.
            Dim lcReportcondition As String() = p_cReportcond.Split("|")
            lcReportcondition(0) = lcReportcondition(0) + lcWhereClause
            lcReportcondition(1) = lcReportcondition(1) + lcWhereClause
            lcSql = ""
            ' Quoted aliases with spaces become the column names of the returned table. A doubled
            ' quote in the VB literal produces one quote in the SQL.
            lcSql = lcSql & "  Select TBLCLMAST.CCLIENTCODE                 as ""Client Code"","
            ' The name source depends on account type and holder number. For example, type 3 with
            ' holder 2 gives the trimmed first, middle and last names from TBLCDSLCLSTHOLDER
            ' joined by single spaces.
            lcSql = lcSql & "        (case "
            lcSql = lcSql & " 	 when TBLCLMAST.Naccounttype in (2,3) then"
            lcSql = lcSql & " 	       (case"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=1 then tblclmast.cclientname "
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=2 then trim(tblcdslclstholder.cshfirstname)||' '||trim(tblcdslclstholder.cshmiddlename)|| ' '||trim(tblcdslclstholder.cshlastname) "
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=3 then trim(tblcdslclstholder.cthfirstname)||' '||trim(tblcdslclstholder.cthmiddlename)||' '||trim(tblcdslclstholder.cthlastname)             "
            lcSql = lcSql & " 	     end )"
            ' For types 4 and 5, second and third holders contribute only their first-name column.
            lcSql = lcSql & " 	 when TBLCLMAST.Naccounttype in (4,5) then    "
            lcSql = lcSql & " 	      (case"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=1 then tblclmast.cclientname "
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=2 then tblnsdlclstholder.cshfirstname"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=3 then tblnsdlclstholder.cthfirstname         "
            lcSql = lcSql & " 	     end )"
            ' Any other account type takes second and third holder names from the LD holder
            ' tables. A holder number outside 1 to 3 leaves the name NULL.
            lcSql = lcSql & " 	 else   "
            lcSql = lcSql & " 	      (case"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=1 then tblclmast.cclientname "
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=2 then tblldclshdet.cnameofsh"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=3 then tblldclthdet.cnameofth        "
            lcSql = lcSql & " 	     end )"
            lcSql = lcSql & " 	  end )  as ""Client Name"","
            lcSql = lcSql & "        tblccmkracldetails.nholder as ""Holder No"","
            lcSql = lcSql & "        tblldcldetails.cowncode as ""Back Office Code"","
            ' The PAN follows the same account-type and holder choice as the name. Holder 1 always
            ' comes from TBLCLDETAILS.
            lcSql = lcSql & "        (case "
            lcSql = lcSql & " 	 when TBLCLMAST.Naccounttype in (2,3) then"
            lcSql = lcSql & " 	       (case"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=1 then tblcldetails.cpannumber"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=2 then tblcdslclstholder.cshitpannumber"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=3 then tblcdslclstholder.cthitpannumber          "
            lcSql = lcSql & " 	     end )"
            lcSql = lcSql & " 	 when TBLCLMAST.Naccounttype in (4,5) then    "
            lcSql = lcSql & " 	      (case"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=1 then tblcldetails.cpannumber"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=2 then tblnsdlclstholder.cshitpannumber"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=3 then tblnsdlclstholder.cthitpannumber         "
            lcSql = lcSql & " 	     end )"
            lcSql = lcSql & " 	 else    "
            lcSql = lcSql & " 	      (case"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=1 then tblcldetails.cpannumber"
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=2 then tblldclshdet.cpannumber "
            lcSql = lcSql & " 	    when tblccmkracldetails.nholder=3 then tblldclthdet.cpannumber "
            lcSql = lcSql & " 	     end )"
            lcSql = lcSql & " 	  end ) as ""PAN"","
            lcSql = lcSql & "        TBLCCMKRACLDETAILS.DAPPLICATIONDATE   as ""Application Date"",TBLCLMAST.Ckraupdateflag              as ""CVL/NDML KRA Export Flag"","
            lcSql = lcSql & "        tblccmkracldetails.DKRAACKDATE                 as ""CVL/NDML KRA ACK Date"",TBLCLMAST.CKRAACKNO                   as ""NDML KRA ACK No"","
            ' TBLKRASTATUS appears twice so the original and the modified CVL status codes each
            ' get their own description.
            lcSql = lcSql & "        TBLKRASTATUS.CSTATUSDESC              as ""CVL Status Description"",TBLKRASTATUS1.CSTATUSDESC as ""CVLModifiedStatusDescription"",TBLKRAERRORS.CERRORDESC               as ""CVL Error"","
            lcSql = lcSql & "        tblccmkracldetails.cckycupdateflag       as ""CKYC Export Flag"",tblccmkracldetails.Dckycexportdate             as ""CKYC Export Date"","
            lcSql = lcSql & "        tblccmkracldetails.nckycreferenceno   as ""CKYC Export Ref No"",tblccmkracldetails.cckycresponserefno as ""CKYC Response Ref No"","
            lcSql = lcSql & "        tblccmkracldetails.CCKYCREMARK        as ""CKYC Remark"",tblccmkracldetails.cckycno            as ""CKYC No"","
            lcSql = lcSql & "        tblclmast.dfirsttransmitdate as ""Transmit Date"","
            ' DECODE maps the account type to a label. Type 7 and any unlisted value fall through
            ' to the last label.
            lcSql = lcSql & "        DECODE(TBLCLMAST.NACCOUNTTYPE, 1, 'TRADING CLIENT', 2, 'CDSL CLIENT', "
            lcSql = lcSql & "        3, 'CDSL AND TRADING CLIENT',4, 'NSDL CLIENT',5, 'NSDL AND TRADING CLIENT',6, 'CDSL AND NSDL CLIENT', 'TRADING,CDSL,NSDL CLIENT') "
            lcSql = lcSql & "        AS ""Account Type"""
            lcSql = lcSql & "   FROM TBLCCMKRACLDETAILS,"
            lcSql = lcSql & "        TBLCLMAST,"
            lcSql = lcSql & "        TBLLDCLDETAILS,"
            lcSql = lcSql & "        TBLCLDETAILS,"
            lcSql = lcSql & "        TBLKRASTATUS,"
            ' The alias lets the second copy of the status table join on ccvlmodifykrastatus
            ' independently of the first.
            lcSql = lcSql & "        TBLKRASTATUS TBLKRASTATUS1,"
            lcSql = lcSql & "        TBLKRAERRORS,"
            lcSql = lcSql & "        TBLLDCLSHDET,"
            lcSql = lcSql & "        TBLLDCLTHDET,"
            lcSql = lcSql & "        TBLCDSLCLSTHOLDER,"
            lcSql = lcSql & "        TBLNSDLCLSTHOLDER"
            ' TBLCLMAST and TBLCLDETAILS use inner joins, so a detail record without both is
            ' dropped. Every other table is outer-joined with (+), so a missing lookup gives NULL
            ' columns instead of losing the row.
            lcSql = lcSql & "  WHERE TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER ="
            lcSql = lcSql & "        TBLCLMAST.NCOMMONCLIENTNUMBER"
            lcSql = lcSql & "    AND TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER ="
            lcSql = lcSql & "        TBLLDCLDETAILS.NCOMMONCLIENTNUMBER(+)"
            lcSql = lcSql & "    AND TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER ="
            lcSql = lcSql & "        TBLCLDETAILS.NCOMMONCLIENTNUMBER"
            lcSql = lcSql & "    AND tblccmkracldetails.CCVLKRASTATUS = TBLKRASTATUS.CSTATUSCODE(+)"
            lcSql = lcSql & "    AND tblccmkracldetails.ccvlmodifykrastatus = TBLKRASTATUS1.CSTATUSCODE(+)"
            lcSql = lcSql & "    AND tblccmkracldetails.CKRAERRORCODE = TBLKRAERRORS.CERRORCODE(+)"
            lcSql = lcSql & "    and TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER=TBLLDCLSHDET.NCOMMONCLIENTNUMBER(+)"
            lcSql = lcSql & "    and TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER=TBLLDCLTHDET.NCOMMONCLIENTNUMBER(+)"
            lcSql = lcSql & "    and TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER=TBLCDSLCLSTHOLDER.NCOMMONCLIENTNUMBER(+)"
            lcSql = lcSql & "    and TBLCCMKRACLDETAILS.NCOMMONCLIENTNUMBER=TBLNSDLCLSTHOLDER.NCOMMONCLIENTNUMBER(+)"
            ' Unlike the SA report, there is no flag or account-type filter here. Only deleted
            ' clients and the date range are excluded before the report condition.
            lcSql = lcSql & "    and tblclmast.cclientstatus <> 'D'"
            lcSql = lcSql & " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcSql = lcSql & " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lcSql = lcSql & lcReportcondition(0)
            ' Sorting uses the quoted aliases, so rows for one client appear together in holder
            ' order.
            lcSql = lcSql & " order by ""Client Code"",""Holder No"""
            lodata = New DataTable
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbDataFound = True
            ' Same empty-result handling as the SA report: a message, then the outcome is marked
            ' as not found.
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbDataFound = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbDataFound = False
            End If
            If lbDataFound = False Then
                If p_cOutputoption = "Screen" Then
                    lcSql = ""
                    lcSql = ""
                    ' The one-row blank placeholder from dual carries seven columns.
                    lcSql = lcSql & " Select ' ' as CCLIENTCODE,' ' as CCLIENTNAME,' ' as CPANNUMBER,' ' as DAPPLICATIONDATE,"
                    lcSql = lcSql & " ' ' as DKRAACKDATE,' ' as CKRAACKNO, ' ' as CSTATUSDESC  "
                    lcSql = lcSql & " from dual"
                    lodata = New DataTable
                    lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            ' False when only the placeholder or no table was returned.
            p_bRecordfound = lbDataFound
            Return lodata
        Catch ex As Exception
            ' As in the SA report, an error ends the function without a Return, so Nothing is
            ' returned.
            CatchOperations(ex, Me)
            Exit Try
        Finally
        End Try
    End Function
End Class
