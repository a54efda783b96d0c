' Builds and runs two Oracle reports for a chosen date range of account-opening dates, each a
' UNION of two SELECTs: one for account types 1, 3, 5 and 7, and one for types 2, 4 and 6. Each
' method first turns the client-selection arguments into an extra WHERE fragment and appends it to
' both halves of the caller's pipe-separated report condition. It then runs the query through
' LD_DataTable and records the outcome in p_bRecordfound. With no rows and "Screen" output, it
' returns a one-row blank table with the same columns instead. Option Compare Text makes literal
' comparisons such as "Alphabet", "Uds" and "and" case-insensitive.
Option Compare Text

Partial Public Class clsReport
    ''' <summary>
    ''' Returns one row per client whose bank detail description starts with "Value Pac", with
    ''' scheme, cheque and status columns, ordered by client code; the lodata member holds the
    ''' result and lcErrormsg is passed through to LD_DataTable.
    ''' </summary>
    Public Function ComRptUti11(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcquery, lcCondition As String
        lcquery = ""
        lcCondition = ""
        ' Stays False until a query has returned rows; it is copied into p_bRecordfound at the
        ' end.
        Dim llRecordfound As Boolean = False
        Dim arrsplitstr() As String
        '------Entire Client------
        If p_nEntireClient = 0 Then
            ' Both bounds must be non-blank after trimming, or no range filter is added; the range
            ' is inclusive at both ends.
            If p_cClientSelection = "Alphabet" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    ' Replace doubles each single quote so the bound stays one SQL string literal,
                    ' e.g. O'Neil becomes 'O''Neil'.
                    lcCondition = lcCondition + " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lcCondition = lcCondition & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Code" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lcCondition = lcCondition + " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lcCondition = lcCondition & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Uds" Then
                If p_cUdsstr.Trim <> "" Then
                    ' A blank or "and" p_cUdscond gives a plain IN; any other value gives NOT IN.
                    ' p_cUdsstr is pasted in as is, so it must already be a parenthesised list,
                    ' e.g. "('C1','C2')" with an empty condition yields " and
                    ' tblclmast.cclientcode  In ('C1','C2')".
                    lcCondition = lcCondition & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    lcCondition = lcCondition + " In " + p_cUdsstr.Trim
                End If
            End If
        End If

        ' p_cReportcond must contain at least one "|", otherwise arrsplitstr(1) does not exist and
        ' the next lines throw. Part 0 goes to the first SELECT and part 1 to the second, so " and
        ' a=1| and b=2" filters each half differently.
        arrsplitstr = p_cReportcond.Split("|")
        ' Both parts get the same client filter, so the union applies it to every account type.
        ' Each part must begin with " and" because it is appended straight after the date range.
        arrsplitstr(0) = arrsplitstr(0) + lcCondition
        arrsplitstr(1) = arrsplitstr(1) + lcCondition
        ' translate maps "-" to a space and drops % ~ ! , and the double quote, since the target
        ' list is shorter, e.g. "A-B,C" becomes "A BC". In VB the doubled quote stands for one
        ' double quote character in the SQL.
        lcquery = "select to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cInwarddate , tblclmast.cclientcode  as cClientId,translate(tblclmast.CCLIENTNAME,'-%~!,""',' ') as cClientname, "
        ' Account type 2 takes the branch code from tblcdslcldetails, 4 from tblnsdlcldetails, and
        ' any other type from tblldcldpbank. In this half only types 1, 3, 5 and 7 reach it, so
        ' the last source is used.
        lcquery = lcquery & "decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,tblutispecific.CEMPLOYEECODE as cSmcode ,tblutispecific.CAGENTCODE as cTraineecode, "
        lcquery = lcquery & " translate(tblproduct.cproductname,'-%~!,""',' ') as cSchemecode,"
        lcquery = lcquery & " translate(tblSUBproduct.CSUBPRODUCTNAME,'-%~!,""',' ') as cSchemename, "
        lcquery = lcquery & " to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cSchemedate,"
        lcquery = lcquery & " zensatro.fn_transmitdate(tblclmast.ncommonclientnumber) as cSchemetype,translate(tblutispecificbank.CBANKNAME,'-%~!,""',' ') as cBankname,tblutispecificbank.CCHEQUENUMBER as  cChequenumber,"
        lcquery = lcquery & " tblutispecificbank.NAMOUNT as nAmount,to_char(tblutispecificbank.DCHEQUEDATE,'dd/mm/yyyy') as  cChequedate, "
        lcquery = lcquery & " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
        ' Cuts the function result to its first 11 characters and right-pads it with spaces, so
        ' the column is always exactly 11 characters wide.
        lcquery = lcquery & " RPAD(SUBSTR(zensatro.fn_reasonstatus(tblclmast.ncommonclientnumber),1,11),11,' ') as cStatusdate,"
        lcquery = lcquery & " decode(tblclmast.cclientstatus,'T',tblldcldetails.COWNCODE,' ') as cLdclient ,' ' as cdpbranch"
        ' tblbankmaster is read over the cmcdsllink database link; the WHERE clause below refers
        ' to it by its bare table name.
        lcquery = lcquery + " from tblclmast,tblcldetails,tblutispecific,tblutispecificbank,dpcdsl.tblbankmaster@cmcdsllink,tblproduct,tblSUBproduct,tblldcldpbank,tblldcldetails,tblcdslcldetails,tblnsdlcldetails,tblldclchqprdet "
        lcquery = lcquery + " where tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber "
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber "
        ' Oracle (+) makes these outer joins, so a missing product or sub-product leaves the name
        ' columns null instead of dropping the row.
        lcquery = lcquery & " and tblutispecific.cproductcode=tblproduct.cproductcode(+) "
        lcquery = lcquery & " AND tblutispecific.csubproductcode = TBLSUBPRODUCT.csubproductcode(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblutispecificbank.ncommonclientnumber "
        lcquery = lcquery & " and tblutispecificbank.CBANKMICRCODE=tblbankmaster.cdpbankmicrcode (+)"
        ' These joins have no (+), so rows need a matching tblldcldpbank and tblldclchqprdet
        ' record with the same firm number; tblldcldetails is likewise tied to that firm number by
        ' the equality below.
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber "
        lcquery = lcquery & " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber "
        lcquery = lcquery & " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcquery = lcquery + " and tblclmast.naccounttype in (1,3,5,7) "
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+) "
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
        lcquery = lcquery & " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber "
        ' Only bank rows whose description starts with "Value Pac" qualify, in both halves of the
        ' union.
        lcquery = lcquery + " and tblutispecificbank.cdescription like 'Value Pac%' "
        lcquery = lcquery + " and trim(tblutispecific.cproductcode) != ' ' "
        ' Converting the open date to text and back drops the time of day, so an account opened in
        ' the afternoon of the To date still compares equal to that date and is included. Both
        ' dates must be passed as dd/mm/yyyy.
        lcquery = lcquery & " and ( to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and " & _
                           " to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " & arrsplitstr(0)
        lcquery = lcquery + " and tblclmast.cclientstatus<>'D' "

        ' UNION removes rows that are identical across both halves. The second SELECT must list
        ' the same number of columns, in the same order and of compatible types, as the first.
        lcquery = lcquery & " Union select to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cInwarddate , tblclmast.cclientcode  as cClientId,translate(tblclmast.CCLIENTNAME,'-%~!,""',' ') as cClientname, "
        lcquery = lcquery & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,tblutispecific.CEMPLOYEECODE as cSmcode ,tblutispecific.CAGENTCODE as cTraineecode, "
        lcquery = lcquery & " translate(tblproduct.cproductname,'-%~!,""',' ') as cSchemecode,"
        lcquery = lcquery & " translate(tblSUBproduct.CSUBPRODUCTNAME,'-%~!,""',' ') as cSchemename, "
        lcquery = lcquery & " to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cSchemedate,"
        lcquery = lcquery & " zensatro.fn_transmitdate(tblclmast.ncommonclientnumber) as cSchemetype,translate(tblutispecificbank.CBANKNAME,'-%~!,""',' ') as cBankname,tblutispecificbank.CCHEQUENUMBER as cChequenumber,"
        lcquery = lcquery & " tblutispecificbank.NAMOUNT as nAmount,to_char(tblutispecificbank.DCHEQUEDATE,'dd/mm/yyyy') as cChequedate, "
        lcquery = lcquery & " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
        lcquery = lcquery & " RPAD(SUBSTR(zensatro.fn_reasonstatus(tblclmast.ncommonclientnumber),1,11),11,' ') as cStatusdate,"
        lcquery = lcquery & " decode(tblclmast.cclientstatus,'T',tblldcldetails.COWNCODE,' ') as cLdclient, ' ' as cdpbranch "
        ' This half leaves out tblldclchqprdet and joins tblldcldpbank with (+), so these account
        ' types are not required to have DP bank or cheque-print rows.
        lcquery = lcquery + " from tblclmast,tblcldetails,tblutispecific,tblutispecificbank,dpcdsl.tblbankmaster@cmcdsllink,tblproduct,tblSUBproduct,tblldcldpbank,tblldcldetails,tblcdslcldetails,tblnsdlcldetails "
        lcquery = lcquery + " where tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber "
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber "
        lcquery = lcquery & " and tblutispecific.cproductcode=tblproduct.cproductcode(+) "
        lcquery = lcquery & " AND tblutispecific.csubproductcode = TBLSUBPRODUCT.csubproductcode(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblutispecificbank.ncommonclientnumber "
        lcquery = lcquery & " and tblutispecificbank.CBANKMICRCODE=tblbankmaster.cdpbankmicrcode (+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber(+) "
        lcquery = lcquery + " and tblclmast.naccounttype in (2,4,6) "
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+) "
        lcquery = lcquery + " and tblutispecificbank.cdescription like 'Value Pac%' "
        lcquery = lcquery + " and trim(tblutispecific.cproductcode) != ' ' "
        lcquery = lcquery & " and ( to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and " & _
                           " to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) " & arrsplitstr(1)


        lcquery = lcquery + " and tblclmast.cclientstatus<>'D' "
        ' ORDER BY applies to the whole union and sorts by the column alias from the first SELECT.
        lcquery = lcquery + " Order by cClientId "
        lodata = New DataTable
        ' Replaces the empty DataTable just created; the result is Nothing or has no rows when
        ' there is nothing to report.
        lodata = LD_DataTable(lcquery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        llRecordfound = True
        ' Both the Nothing case and the zero-row case show the same message and mark the report as
        ' empty.
        If lodata Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        ElseIf lodata.Rows.Count <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        End If
        If llRecordfound = False Then
            ' Only screen output gets the placeholder: one row selected from dual with the same
            ' column names, blank text and a zero amount, so the screen still receives the
            ' report's columns. For other outputs the empty or Nothing result is returned
            ' unchanged.
            If p_cOutputoption = "Screen" Then
                lcquery = "select ' ' as cInwarddate , ' '  as cClientId,' ' as cClientname, "
                lcquery = lcquery & "' ' as cBranchCode,' ' as cSmcode ,' ' as cTraineecode, "
                lcquery = lcquery & " ' ' as cSchemecode,"
                lcquery = lcquery & " ' ' as cSchemename, "
                lcquery = lcquery & " ' ' as cSchemedate,"
                lcquery = lcquery & " ' ' as cSchemetype,' ' as cBankname,' ' as  cChequenumber,"
                lcquery = lcquery & " 0 as nAmount,' ' as  cChequedate, "
                lcquery = lcquery & " ' ' as cStatus, "
                lcquery = lcquery & " ' ' as cStatusdate,"
                lcquery = lcquery & " ' ' as cLdclient ,' ' as cdpbranch"
                lcquery = lcquery + " from dual "
                lodata = New DataTable
                lodata = LD_DataTable(lcquery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            End If
        End If
        ' Callers read this member to tell real data from the placeholder row, since both come
        ' back as a table for screen output.
        p_bRecordfound = llRecordfound
        Return lodata
    End Function
    ''' <summary>
    ''' Same filtering, flag and placeholder flow as ComRptUti11, but returns client, branch and UTI
    ''' detail codes ordered by client code (aliased cFormno), without the "Value Pac" bank
    ''' restriction.
    ''' </summary>
    Public Function ComRptUti12(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcquery, lcCondition As String
        lcquery = ""
        lcCondition = ""
        Dim llRecordfound As Boolean = False
        Dim arrsplitstr() As String
        '------Entire Client------
        If p_nEntireClient = 0 Then
            If p_cClientSelection = "Alphabet" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lcCondition = lcCondition + " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lcCondition = lcCondition & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Code" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lcCondition = lcCondition + " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lcCondition = lcCondition & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Uds" Then
                If p_cUdsstr.Trim <> "" Then
                    lcCondition = lcCondition & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    lcCondition = lcCondition + " In " + p_cUdsstr.Trim
                End If
            End If
        End If
        ' The same rule applies: a "|" is required, and each part should start with " and".
        arrsplitstr = p_cReportcond.Split("|")
        arrsplitstr(0) = arrsplitstr(0) + lcCondition
        arrsplitstr(1) = arrsplitstr(1) + lcCondition

        ' cCompany and cRmcodeno are always a single space here, and the 11-character
        ' status-reason column is aliased dAcopendate.
        lcquery = " select to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy') as cInwarddate,tblclmast.cclientcode as cFormno,"
        lcquery = lcquery & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,"
        ' Branch name follows the same decode as the branch code: type 2 reads the CDSL branch
        ' master, 4 the NSDL branch master, and any other type reads BRANCHHO, each over its own
        ' database link.
        lcquery = lcquery & " decode(tblclmast.naccounttype,2,dpcdsl.TBLBRANCHMASTER.CBRANCHNAME,4,dpnsdl.TBLBRANCHMASTER.CBRANCHNAME,BRANCHHO.BRANCHNAME) as cBranchname,"
        lcquery = lcquery & " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientname,"
        lcquery = lcquery & " ' ' as cCompany,' ' as cRmcodeno,"
        lcquery = lcquery & " tblutispecific.CAGENTCODE as cTraineecode, "
        lcquery = lcquery & " tblutispecific.CCHANNELCODE as cChannelcode, "
        lcquery = lcquery & " tblutispecific.CSCBSOURCINGNAME as cScbsourcingname, "
        lcquery = lcquery & " tblutispecific.CSCBSOURCINGCODE as cScbsourcingcode, "
        lcquery = lcquery & " tblutispecific.CRMCODE as cRmcode, "
        lcquery = lcquery & " tblutispecific.CSOCODE as cSocode, "
        lcquery = lcquery & " tblutispecific.cleadcode as cleadcode ,tblutispecific.cpromocode as cpromocode, "
        lcquery = lcquery & " tblutispecific.cschemecode as cschemecode ,tblutispecific.cschemetype as cschemetype, "
        lcquery = lcquery & " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
        lcquery = lcquery & " RPAD(SUBSTR(zensatro.fn_reasonstatus(tblclmast.ncommonclientnumber),1,11),11,' ')  as dAcopendate "
        lcquery = lcquery + " From tblclmast,tblcldetails,tblldcldetails,tblcdslcldetails,tblnsdlcldetails,tblldcldpbank,"
        lcquery = lcquery + " tblutispecific,dpcdsl.TBLBRANCHMASTER@cmcdsllink,dpnsdl.TBLBRANCHMASTER@cmnsdllink,tblldclchqprdet ,ldbo.BRANCHHO@cmldlink"
        ' tblcldetails and tblutispecific are outer-joined, so clients without those rows still
        ' appear with null detail columns.
        lcquery = lcquery + " Where tblclmast.ncommonclientnumber =tblcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblcdslcldetails.cbranchcode  = dpcdsl.TBLBRANCHMASTER.cbranchcode(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblnsdlcldetails.cbranchcode  = dpnsdl.TBLBRANCHMASTER.cbranchcode(+)"
        ' Without (+), each row in this half needs matching tblldclchqprdet and tblldcldpbank
        ' records on a shared firm number.
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblldclchqprdet.ncommonclientnumber "
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber "
        lcquery = lcquery + " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcquery = lcquery + " and tblldcldpbank.cfirmnumber= tblldclchqprdet.cfirmnumber "
        lcquery = lcquery + " and tblclmast.naccounttype in (1,3,5,7) "
        lcquery = lcquery + " and tblclmast.cclientstatus<>'D' "
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblutispecific.ncommonclientnumber(+)"
        ' BRANCHHO is matched on both branch code and firm number; a missing branch leaves
        ' cBranchname null instead of dropping the row.
        lcquery = lcquery + " and tblldcldpbank.cbranchcode=branchho.BRANCHCODE(+)"
        lcquery = lcquery + " and tblldcldpbank.cfirmnumber=branchho.firmnumber(+)    "
        ' Rows with no open date are excluded explicitly; the to_char/to_date round trip again
        ' compares whole days only.
        lcquery = lcquery + " and ((tblclmast.DACCOUNTOPENDON  is not null and ( to_date(to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and " & _
                                      " to_date(to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) ))" & arrsplitstr(0)

        ' The union's result columns take their names from the first SELECT, so this half's last
        ' column comes back under dAcopendate.
        lcquery = lcquery & " union select to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy') as cInwarddate,tblclmast.cclientcode as cFormno,"
        lcquery = lcquery & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,"
        lcquery = lcquery & " decode(tblclmast.naccounttype,2,dpcdsl.TBLBRANCHMASTER.CBRANCHNAME,4,dpnsdl.TBLBRANCHMASTER.CBRANCHNAME,BRANCHHO.BRANCHNAME) as cBranchname,"
        lcquery = lcquery & " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientname,"
        lcquery = lcquery & " ' ' as cCompany,' ' as cRmcodeno,"
        lcquery = lcquery & " tblutispecific.CAGENTCODE as cTraineecode, "
        lcquery = lcquery & " tblutispecific.CCHANNELCODE as cChannelcode, "
        lcquery = lcquery & " tblutispecific.CSCBSOURCINGNAME as cScbsourcingname, "
        lcquery = lcquery & " tblutispecific.CSCBSOURCINGCODE as cScbsourcingcode, "
        lcquery = lcquery & " tblutispecific.CRMCODE as cRmcode, "
        lcquery = lcquery & " tblutispecific.CSOCODE as CSocode, "
        lcquery = lcquery & " tblutispecific.cleadcode as cleadcode ,tblutispecific.cpromocode as cpromocode, "
        lcquery = lcquery & " tblutispecific.cschemecode as cschemecode ,tblutispecific.cschemetype as cschemetype, "
        lcquery = lcquery & " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
        lcquery = lcquery & " RPAD(SUBSTR(zensatro.fn_reasonstatus(tblclmast.ncommonclientnumber),1,11),11,' ') as cAcopendate "
        ' The second half reads neither tblldcldetails nor tblldclchqprdet, and outer-joins
        ' tblldcldpbank, so types 2, 4 and 6 need no DP bank record.
        lcquery = lcquery + " From tblclmast,tblcldetails,tblcdslcldetails,tblnsdlcldetails,tblldcldpbank,"
        lcquery = lcquery + " tblutispecific,dpcdsl.TBLBRANCHMASTER@cmcdsllink,dpnsdl.TBLBRANCHMASTER@cmnsdllink,ldbo.BRANCHHO@cmldlink "
        lcquery = lcquery + " Where tblclmast.ncommonclientnumber =tblcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblcdslcldetails.cbranchcode  = dpcdsl.TBLBRANCHMASTER.cbranchcode(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblnsdlcldetails.cbranchcode  = dpnsdl.TBLBRANCHMASTER.cbranchcode(+)"
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber(+) "
        lcquery = lcquery + " and tblclmast.naccounttype in (2,4,6) "
        lcquery = lcquery + " and tblclmast.ncommonclientnumber =tblutispecific.ncommonclientnumber(+)"
        lcquery = lcquery + " and tblldcldpbank.cbranchcode=branchho.BRANCHCODE(+)"
        lcquery = lcquery + " and tblldcldpbank.cfirmnumber=branchho.firmnumber(+)    "
        lcquery = lcquery + " and ((tblclmast.DACCOUNTOPENDON  is not null and ( to_date(to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and " & _
                                      " to_date(to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) ))" & arrsplitstr(1)
        lcquery = lcquery + " and tblclmast.cclientstatus<>'D' "
        ' Sorts the combined result by the client code alias defined in the first SELECT.
        lcquery = lcquery + " Order by cFormno"
        lodata = New DataTable
        lodata = LD_DataTable(lcquery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        llRecordfound = True
        If lodata Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        ElseIf lodata.Rows.Count <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        End If
        ' With no data, screen output again gets a one-row blank table from dual whose columns
        ' match the first SELECT's names; other outputs keep the empty or Nothing result.
        If llRecordfound = False Then
            If p_cOutputoption = "Screen" Then
                lcquery = " select ' ' as cInwarddate,' ' as cFormno,"
                lcquery = lcquery & " ' ' as cBranchCode,"
                lcquery = lcquery & " ' ' as cBranchname,"
                lcquery = lcquery & " ' ' as cClientname,"
                lcquery = lcquery & " ' ' as cCompany,' ' as cRmcodeno,"
                lcquery = lcquery & " ' ' as cTraineecode, "
                lcquery = lcquery & " ' 'as cChannelcode, "
                lcquery = lcquery & " ' ' as cScbsourcingname, "
                lcquery = lcquery & " ' ' as cScbsourcingcode, "
                lcquery = lcquery & " ' ' as cRmcode, "
                lcquery = lcquery & " ' ' as cSocode, "
                lcquery = lcquery & " ' ' as cleadcode , ' ' as cpromocode, "
                lcquery = lcquery & " ' ' as cschemecode ,' ' as cschemetype, "
                lcquery = lcquery & " ' ' as cStatus, "
                lcquery = lcquery & " ' '  as dAcopendate "
                lcquery = lcquery + " From dual "
                lodata = New DataTable
                lodata = LD_DataTable(lcquery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            End If
        End If
        ' As in ComRptUti11, the flag is set before returning so the caller can tell a placeholder
        ' row from real data.
        p_bRecordfound = llRecordfound
        Return lodata
    End Function
End Class
