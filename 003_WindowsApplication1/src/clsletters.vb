' Builds the data set behind a client letter by running three Oracle queries, one for client
' details, one for depository and bank accounts, and one for brokerage and segment rows, then
' packing the results into one DataSet. The three queries share a single filter string built once
' from the client range, report condition and transmit-date window. Results land in lodataset in a
' fixed order (client, DP/bank, brokerage), and the first two are linked on a client-firm key.
' lodataset, p_bRecordfound and lcErrormsg are not declared in the method, so they are shared
' state that outlives a call. Option Compare Text makes every string comparison here
' case-insensitive, so "code" matches "Code".
Option Compare Text
Imports [Overrides] = System.ComponentModel.Design
Imports WindowsApplication1.DBEncrDecr
Imports WindowsApplication1.generalmodule
Imports System.DateTime
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Partial Public Class clsletter
    ''' <summary>
    ''' Holds the client-detail query result, which also becomes the dataset's first table; as a
    ''' class field its value persists between calls.
    ''' </summary>
    Dim lodata As DataTable
    ''' <summary>
    ''' Holds the DP/bank union result, which becomes the dataset's second table; it is replaced by
    ''' a one-row placeholder when the error message check fails.
    ''' </summary>
    Dim lodataother As DataTable
    ''' <summary>
    ''' Set True once a client row set is fetched and False on the two early exits; each time it
    ''' changes, its value is copied to p_bRecordfound so callers can tell whether real data came
    ''' back.
    ''' </summary>
    Dim lbrecfound As Boolean


    ''' <summary>
    ''' Returns lodataset with Tabel1 (clients), Tabel2 (DP/bank rows) and a third, unnamed
    ''' brokerage table, with Tabel2 related to Tabel1 by CUNIQUECODE. On no data it returns only
    ''' one table and skips the naming and relation, so callers should check p_bRecordfound first.
    ''' On an exception it returns Nothing after CatchOperations.
    ''' </summary>
    Public Function EvlaLia_Wellet(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataSet
        Dim lcSqlStrin As String = ""
        Dim lcClientCondition As String = ""
        lcClientCondition = ""
        Try
            ' Any value other than 0 skips the range and UDS filters, but the report condition,
            ' status, date and firm filters below still apply.
            If p_nEntireClient = 0 Then
                ' Example: selection "Alphabet" with bounds A and M gives " and (
                ' tblclmast.cclientname  >= 'A' and  tblclmast.cclientname <= 'M' ) ", an
                ' inclusive range; a quote in a bound is doubled so O'Neil becomes 'O''Neil'.
                If p_cClientSelection = "Alphabet" Then
                    ' Both bounds must be non-blank or no range is added, so a one-sided range is
                    ' ignored. VB And evaluates both sides, so a Nothing bound throws and lands in
                    ' the Catch.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcClientCondition = lcClientCondition & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lcClientCondition = lcClientCondition & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcClientCondition = lcClientCondition & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lcClientCondition = lcClientCondition & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    ' The UDS list is appended as-is after " In ", so it must already be a
                    ' parenthesized SQL list or subquery.
                    If p_cUdsstr.Trim <> "" Then
                        ' A blank or "and" condition gives an inclusion test ("cclientcode In
                        ' ..."); any other value gives an exclusion ("cclientcode not In ...").
                        lcClientCondition = lcClientCondition & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcClientCondition = lcClientCondition & " In " & p_cUdsstr.Trim

                    End If
                End If
            End If

            ' Pipes become spaces, so "|and|x=1" turns into " and x=1". The condition is appended
            ' directly after other predicates, so it must start with its own "and".
            lcClientCondition += p_cReportcond.Replace("|", " ")
            ' This string is appended to every query below, so each of them must include tblclmast
            ' and tblldcldetails, and must be able to resolve dfirsttransmitdate.
            lcClientCondition = lcClientCondition & " and tblclmast.cclientstatus = 'T'"

            ' Round-tripping the column through to_char/to_date drops the time of day, so the
            ' window is inclusive on whole days; both bounds must be text in dd/mm/yyyy form or
            ' to_date fails.
            lcClientCondition = lcClientCondition & " and (to_date(to_char(dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcClientCondition = lcClientCondition & " and to_date(to_char(dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "

            ' Rows whose firm number is a single space are dropped. A null firm number from the
            ' outer join also fails a != test in SQL, so clients with no tblldcldetails row are
            ' excluded as well.
            lcClientCondition = lcClientCondition & " and tblldcldetails.cfirmnumber!=' ' "
            ' Only when company setting 16 equals "0025" are clients restricted to those with a
            ' null modified date.
            If gCompanyinfo(16) = "0025" Then lcClientCondition = lcClientCondition & " and trim(tblclmast.dmodifieddate) is null "

            lcSqlStrin = ""
            ' cuniquecode concatenates the client number text and the firm number (client 1234
            ' with firm 01 gives 123401). It is the parent key of the relation added at the end,
            ' so the same formula must be kept in the DP/bank query.
            lcSqlStrin = "select tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,tblldcldetails.cfirmnumber,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
            lcSqlStrin = lcSqlStrin & " tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"
            lcSqlStrin = lcSqlStrin & " tblcldetails.cclientstate,tblcldetails.cclientpin,tblcldetails.cclientcountry,tblcldetails.cemailaddress,ldbo.tblfirmcreation.cfirmname as cfirmname,"
            lcSqlStrin = lcSqlStrin & " tblcldetails.cstdisdcode, tblcldetails.cmobilenumber, tblcldetails.cofficenumber, tblcldetails.cfaxnumber, tblcldetails.cpannumber, tblcldetails.ddateofbirth,"
            lcSqlStrin = lcSqlStrin & " tblcldetails.ccorrosaddress1, tblcldetails.ccorrosaddress2, tblcldetails.ccorrosaddress3, tblcldetails.ccorroscountry, tblcldetails.ccorrosstate,"
            lcSqlStrin = lcSqlStrin & " tblcldetails.ccorroscity, tblcldetails.ccorrospin, tblcldetails.cresnumber, tblclmast.ccommonbranchcode, tblclmast.dtransmitdate,"
            ' The depository label comes from the account type: 3 gives CDSL, 5 gives NSDL,
            ' anything else a blank.
            lcSqlStrin = lcSqlStrin & " nvl(tblldcldetails.CDEALERCODE,' ') as cdealercode,nvl(tblldcldetails.cowncode,' ') as cowncode ,nvl(tblcdslcldetails.CCLIENTBOID,' ') as ccdslboid,tblcdslcldetails.NDPID as ccdsldpid,nvl(tblnsdlcldetails.CCLIENTBOID,' ') as cnsdlboid ,nvl(tblnsdlcldetails.CDPID,' ') as cnsdldpid,tblclmast.NACCOUNTTYPE,DECODE(tblclmast.NACCOUNTTYPE,'3','CDSL','5','NSDL',' ') AS CDEPOSITORY ,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID, "
            lcSqlStrin = lcSqlStrin & " nvl(tblintroducer.cintroducername,' ') as cintroducername,tblldcldetails.cterminalid as cterminalid,"
            ' The risk label maps scores 1 to 6 to fixed texts and anything else to a blank. A
            ' client whose scores are 2 and 4 gets '4-Moderately Aggressive' because the derived
            ' table keeps the per-client maximum.
            lcSqlStrin = lcSqlStrin & " decode(tblutisadetail.nsascore,"
            lcSqlStrin = lcSqlStrin & "   1,	'1-Risk Averse',2,	'2-Conservative',3,	'3-Moderate',"
            lcSqlStrin = lcSqlStrin & "   4,	'4-Moderately Aggressive',5,	'5-Aggressive',6,	'6-Very Aggressive',' ') "
            lcSqlStrin = lcSqlStrin & "   as criskprofile"
            ' The tables are comma-joined with Oracle (+) outer joins in the where clause; names
            ' with @cmldlink are read through that database link.
            lcSqlStrin = lcSqlStrin & " from tblclmast,tblcldetails,tblldcldetails,tblnsdlcldetails,tblcdslcldetails,tblintroducer,ldbo.tblfirmcreation@cmldlink,  "
            lcSqlStrin = lcSqlStrin & " (select ncommonclientnumber, max(tblutispecificsa.nsascore) as nsascore from tblutispecificsa         "
            lcSqlStrin = lcSqlStrin & " group by tblutispecificsa.ncommonclientnumber"
            ' An extra row with client number 0 and score 0 is added to the score list; real
            ' clients match only their own rows, and clients with no scores get a null score
            ' through the outer join and so a blank label.
            lcSqlStrin = lcSqlStrin & " union all select 0 as  ncommonclientnumber , 0 as nsascore from dual) tblutisadetail"
            lcSqlStrin = lcSqlStrin & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            lcSqlStrin = lcSqlStrin & " and tblcldetails.NCOMMONCLIENTNUMBER=tblnsdlcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin = lcSqlStrin & " and tblcldetails.NCOMMONCLIENTNUMBER=tblcdslcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin = lcSqlStrin & " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin = lcSqlStrin & " and tblclmast.NCOMMONCLIENTNUMBER=tblutisadetail.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin = lcSqlStrin & " and tblldcldetails.cintroducercode=tblintroducer.cintroducercode(+) "
            lcSqlStrin = lcSqlStrin & " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lcSqlStrin = lcSqlStrin & lcClientCondition
            ' Sorting by own code fixes the order in which client letters appear.
            lcSqlStrin = lcSqlStrin & " order by cowncode"
            lodata = New DataTable
            ' The new DataTable is immediately replaced by LD_DataTable's result, which can be
            ' Nothing; the next check handles that case.
            lodata = LD_DataTable(lcSqlStrin, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            lbrecfound = True
            ' With no table, an empty DataTable is added so the returned dataset still has a table
            ' at index 0, but no relation or table names are set.
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
                p_bRecordfound = lbrecfound
                lodataset.Tables.Add(New DataTable)
                Return lodataset
            End If
            ' With zero rows, the empty result itself is returned as the only table, again without
            ' the DP/bank and brokerage tables.
            If lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
                p_bRecordfound = lbrecfound
                lodataset.Tables.Add(lodata)
                Return lodataset
            End If
            If lbrecfound = False Then
                If p_cOutputoption = "Screen" Then
                    lcSqlStrin = "select ' ' as NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as CCLIENTNAME, "
                    lcSqlStrin = lcSqlStrin & " ' ' as CPANNUMBER,' ' as CEMAILADDRESS,' ' as CCLIENTADDRESS1, "
                    lcSqlStrin = lcSqlStrin & " ' ' as CCLIENTADDRESS2,' ' as CCLIENTADDRESS3,' ' as CCLIENTCOUNTRY , "
                    lcSqlStrin = lcSqlStrin & " ' ' as CCLIENTSTATE,' ' as CCLIENTCITY ,' ' as CCLIENTPIN  , "
                    lcSqlStrin = lcSqlStrin & " ' ' as CCORROSADDRESS1,' ' as CCORROSADDRESS2 ,' ' as CCORROSADDRESS3 , "
                    lcSqlStrin = lcSqlStrin & " ' ' as CCORROSCOUNTRY,' ' as CCORROSSTATE ,'  ' as CCORROSCITY, "
                    lcSqlStrin = lcSqlStrin & " ' ' as CCORROSPIN,' ' as CPREFIX  ,' ' as CRESNUMBER, "
                    lcSqlStrin = lcSqlStrin & " ' ' as DACCOUNTOPENDON,' ' as CCOMMONBRANCHCODE  ,' ' as cresnumber,' '  as cdealercode,' ' as cowncode  ,' ' as  CEMAILADDRESS ,' ' as ccdslboid,' ' as cnsdlboid ,0 as NACCOUNTTYPE,' ' as CTERMINALID, "
                    lcSqlStrin = lcSqlStrin & " ' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as cBANKACCOUNTTYPE , "
                    lcSqlStrin = lcSqlStrin & " ' ' as cintroducername from dual "
                    lodata = New DataTable
                    lodata = LD_DataTable(lcSqlStrin, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            p_bRecordfound = lbrecfound

            ' This is table index 0; the later naming and relation depend on it being added first.
            lodataset.Tables.Add(lodata)


            lcSqlStrin = ""
            ' These optimizer hints only ask Oracle for hash joins; they change the plan, not the
            ' rows returned.
            lcSqlStrin += " select /*+ use_hash(tblldcldpdetails) use_hash(ldbo.tbldepositorymaster@cmldlink) "
            lcSqlStrin += " use_hash(tblclmast) use_hash(tblcldetails) use_hash(tblldclchqprdet) use_hash(tblldcldetails)"
            lcSqlStrin += " use_hash(ldbo.tblfirmcreation@cmldlink) */"
            ' The column list and order must match across all three union branches, since union
            ' all pairs columns by position.
            lcSqlStrin += " tblldcldpdetails.ncommonclientnumber,tblclmast.cclientcode,tblldcldetails.cfirmnumber,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode,ldbo.tblfirmcreation.cfirmname as cfirmname, "
            lcSqlStrin += " trim(tblldcldpdetails.cdpid) as cdpid,trim(tblldcldpdetails.cdpcode) as cdpcode,trim(tblldcldpdetails.cexchangecode) as cexchangecode,"
            lcSqlStrin += " trim(ldbo.tbldepositorymaster.cdepositoryname) as cdepositoryname , tblldcldpdetails.cmarginbenifit,tblldcldpdetails.CPOAGIVEN , "
            ' In Oracle '' is null, so bank columns in this branch come back null, while
            ' blank-text columns are a single space.
            lcSqlStrin += " '' as CBANKNAME  ,'' as CBANKACCOUNTNUMBER,'' as CBANKADDRESS,'' as cBANKACCOUNTTYPE,'B' as cstatus,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID,nvl(tblldcldetails.cowncode,' ') as cowncode, "
            lcSqlStrin += " '' as  CBANKMICRCODE, '' as  CIFSCCODE"
            lcSqlStrin += " from tblldcldpdetails,ldbo.tbldepositorymaster@cmldlink,tblclmast,tblcldetails,tblldclchqprdet,tblldcldetails,ldbo.tblfirmcreation@cmldlink  "
            lcSqlStrin += " Where tblldcldpdetails.cdpid = ldbo.tbldepositorymaster.cdpcode"
            lcSqlStrin += " and tblldclchqprdet.cfirmnumber=ldbo.tbldepositorymaster.cfirmnumber"
            lcSqlStrin += " and tblldclchqprdet.ncommonclientnumber=tblldcldpdetails.ncommonclientnumber"
            lcSqlStrin += " and tblldcldpdetails.ncommonclientnumber=tblclmast.ncommonclientnumber"
            lcSqlStrin += " and tblclmast.NCOMMONCLIENTNUMBER=tblcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin += " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin += " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lcSqlStrin += " and tblldcldpdetails.cfirmnumber=tblldcldetails.cfirmnumber"
            ' Branch 'B' takes depository rows that are not beneficiary accounts; branch 'M' below
            ' takes beneficiary accounts without margin benefit.
            lcSqlStrin += " and tblldcldpdetails.cbenaccount='N' "
            ' For company setting "0026" the two depository branches keep only default DP rows.
            If gCompanyinfo(16) = "0026" Then lcSqlStrin += " and tblldcldpdetails.cdefault ='Y' "

            ' Each branch needs its own copy of the filter because conditions do not carry across
            ' union all.
            lcSqlStrin += lcClientCondition

            lcSqlStrin += " union all "
            ' DISTINCT collapses the duplicates produced when a client joins to several
            ' bank-detail rows with the same values.
            lcSqlStrin += " select DISTINCT tblldcldpbank.ncommonclientnumber,tblclmast.cclientcode,tblldcldetails.cfirmnumber,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode,ldbo.tblfirmcreation.cfirmname as cfirmname, "
            lcSqlStrin += " ' ' as cdpid,' ' as cdpcode,' ' as cexchangecode,"
            lcSqlStrin += " ' ' as cdepositoryname , ' ' as cmarginbenifit,' ' as CPOAGIVEN, "
            ' The bank address is city and pincode joined by a space; account type 1 is Saving, 2
            ' Current, 3 Others, and any other code gives null because the decode has no default.
            lcSqlStrin += " tblldclbankdetails.CBANKNAME  ,tblldclbankdetails.CBANKACCOUNTNUMBER, TRIM(BANK.CITY)||' '||TRIM(BANK.PINCODE) as CBANKADDRESS,decode(tblldclbankdetails.NBANKACCOUNTTYPE,1,'Saving ',2,'Current',3,'Others') as cBANKACCOUNTTYPE,'A' as cstatus,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID,nvl(tblldcldetails.cowncode,' ') as cowncode,"
            lcSqlStrin += "  tblldclbankdetails.cbankmicrcode as CBANKMICRCODE, tblldclbankdetails.cifsccode as CIFSCCODE"
            lcSqlStrin += " from tblldcldpbank,tblclmast,tblcldetails,tblldcldetails,ldbo.tblfirmcreation@cmldlink,BANK@CMLDLINK BANK,tblldclbankdetails  "
            lcSqlStrin += " where tblldcldpbank.ncommonclientnumber=tblclmast.ncommonclientnumber"
            lcSqlStrin += " and tblclmast.NCOMMONCLIENTNUMBER=tblcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin += " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin += " and tblclmast.NCOMMONCLIENTNUMBER = tblldclbankdetails.NCOMMONCLIENTNUMBER(+)"
            lcSqlStrin += " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lcSqlStrin += " and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber "
            ' Bank rows link to the remote bank master by bank code and firm number together.
            lcSqlStrin += " and tblldcldpbank.cbankcode = bank.oowncode"
            lcSqlStrin += " and tblldcldpbank.cfirmnumber = bank.firmnumber "
            lcSqlStrin += lcClientCondition
            lcSqlStrin += " union all "


            lcSqlStrin += " select tblldcldpdetails.ncommonclientnumber,tblclmast.cclientcode,tblldcldetails.cfirmnumber,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode,ldbo.tblfirmcreation.cfirmname as cfirmname, "
            lcSqlStrin += " trim(tblldcldpdetails.cdpid) as cdpid,trim(tblldcldpdetails.cdpcode) as cdpcode,trim(tblldcldpdetails.cexchangecode) as cexchangecode,"
            lcSqlStrin += " trim(ldbo.tbldepositorymaster.cdepositoryname) as cdepositoryname , tblldcldpdetails.cmarginbenifit,' ' as CPOAGIVEN, "
            lcSqlStrin += " '' as CBANKNAME  ,'' as CBANKACCOUNTNUMBER,'' as CBANKADDRESS,'' as cBANKACCOUNTTYPE,'M' as cstatus,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID,nvl(tblldcldetails.cowncode,' ') as cowncode , "
            lcSqlStrin += " '' as  CBANKMICRCODE, '' as  CIFSCCODE"
            lcSqlStrin += " from tblldcldpdetails,ldbo.tbldepositorymaster@cmldlink,tblclmast,tblcldetails,tblldclchqprdet,tblldcldetails,ldbo.tblfirmcreation@cmldlink  "
            lcSqlStrin += " Where tblldcldpdetails.cdpid = ldbo.tbldepositorymaster.cdpcode"
            lcSqlStrin += " and tblldclchqprdet.cfirmnumber=ldbo.tbldepositorymaster.cfirmnumber"
            lcSqlStrin += " and tblldclchqprdet.ncommonclientnumber=tblldcldpdetails.ncommonclientnumber"
            lcSqlStrin += " and tblldcldpdetails.ncommonclientnumber=tblclmast.ncommonclientnumber"
            lcSqlStrin += " and tblclmast.NCOMMONCLIENTNUMBER=tblcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin += " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSqlStrin += " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lcSqlStrin += " and tblldcldpdetails.cfirmnumber=tblldcldetails.cfirmnumber"
            ' A row whose margin benefit flag is null fails <>'Y' in SQL, so it is excluded as
            ' well.
            lcSqlStrin += " and tblldcldpdetails.cmarginbenifit<>'Y'"
            lcSqlStrin += " and tblldcldpdetails.cbenaccount='Y' "

            If gCompanyinfo(16) = "0026" Then lcSqlStrin += " and tblldcldpdetails.cdefault ='Y' "

            lcSqlStrin += lcClientCondition

            ' Only for company setting "0026" the union is sorted by status, which lists bank 'A'
            ' rows before depository 'B' and beneficiary 'M' rows; otherwise row order is left to
            ' Oracle.
            If gCompanyinfo(16) = "0026" Then lcSqlStrin += " order by cstatus "
            lodataother = New DataTable
            lodataother = LD_DataTable(lcSqlStrin, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            ' When the error message does not start with "99", the DP/bank result is replaced by a
            ' single placeholder row from DUAL. Substring(0, 2) throws if lcErrormsg has fewer
            ' than two characters, which lands in the Catch.
            If lcErrormsg.Substring(0, 2) <> "99" Then
                lcSqlStrin = ""
                ' The placeholder carries a null cuniquecode, and null child keys are not checked
                ' against the parent when the relation is added.
                lcSqlStrin = "select 0 as ncommonclientnumber,' ' as cclientcode,cast(null as varchar2(1)) as cuniquecode,"
                lcSqlStrin = lcSqlStrin & " ' ' as cdpid,' ' as cdpcode,' ' as cexchangecode,"
                lcSqlStrin = lcSqlStrin & " ' ' aS cdepositoryname , ' ' AS cmarginbenifit,' ' as CPOAGIVEN, "
                lcSqlStrin = lcSqlStrin & " ' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as  cBANKACCOUNTTYPE,'A' as cstatus"
                lcSqlStrin = lcSqlStrin & " FROM DUAL"
                lodataother = New DataTable
                ' The placeholder query passes a fixed user id instead of p_cUserId, with the
                ' caller's password and connection string.
                lodataother = LD_DataTable(lcSqlStrin, "ZENSATRO", p_cUserPassword, p_cDatabaseString, lcErrormsg)
            End If
            ' This is table index 1, the child side of the relation.
            lodataset.Tables.Add(lodataother)

            Dim lcSqlstring As String = ""
            ' For company setting "0014" the brokerage table is a single row of zeros and blanks
            ' with status 'X' in place of real brokerage data.
            If gCompanyinfo(16) = "0014" Then
                lcSqlstring = ""
                lcSqlstring = "select 0 as ncommonclientnumber,' ' as cclientcode,' ' as cfirmnumber, "
                lcSqlstring = lcSqlstring & " ' ' as cexchcode,0 as startrs,0 as endrs,0 as brokrate,' ' as brokrs,"
                lcSqlstring = lcSqlstring & " 0 as dsquare,' ' as dsqrs,0 as vsquare,' ' as vsqaurers,0 as openpos,' ' as opposrs,0 as dbrokrate,' ' as dbrokrs,"
                lcSqlstring = lcSqlstring & " 'X' as status , ' ' as CEXCHANGE,' ' as CSEGMENTACTIVATED,' ' as CFLAG, '' as DAGREEMENTDATE ,'' as DCLOSUREDATE,0 as ncontractbrok,'' as cminbothside "
                lcSqlstring = lcSqlstring & " FROM DUAL"
            Else
                lcSqlstring = ""
                ' The four branches are tagged by status: 'JB' jobbing brokerage and 'DB' delivery
                ' brokerage for the cash segment, 'DRB' jobbing brokerage for derivatives, and
                ' 'SG' activated segment rows.
                lcSqlstring += "select distinct A.ncommonclientnumber,tblclmast.cclientcode,tblldcldetails.cfirmnumber,cexchcode,startrs,endrs,brokrate,brokrs,"
                lcSqlstring += " dsquare,dsqrs,vsquare,vsqaurers,openpos,opposrs,0 as dbrokrate,' ' as dbrokrs,'JB' as status,"
                lcSqlstring += " ' ' as CEXCHANGE,' ' as CSEGMENTACTIVATED,' ' as CFLAG,'' as DAGREEMENTDATE,'' as DCLOSUREDATE,"
                lcSqlstring += " jobmast.ncontractbrok,decode(jobmast.cminbothside,'B','Both','O','One',' ') as cminbothside"
                lcSqlstring += " from tblldcljobbingbrok A, tblclmast,tblcldetails,tblldcldetails,brokdetl@cmldlink,tblldclsegment,ldbo.jobmast@cmldlink"
                lcSqlstring += " where brokdetl.brokcode = A.cjobbingbrokcode"
                lcSqlstring += " and jobmast.brokcode=brokdetl.brokcode"
                lcSqlstring += " and jobmast.firmnumber=brokdetl.firmnumber"
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=A.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=tblcldetails.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and brokdetl.firmnumber = A.cfirmnumber"
                lcSqlstring += " and brokdetl.firmnumber = tblldcldetails.cfirmnumber"
                lcSqlstring += " and tblldcldetails.NCOMMONCLIENTNUMBER=tblldclsegment.NCOMMONCLIENTNUMBER"
                lcSqlstring += " and tblldcldetails.cfirmnumber=tblldclsegment.cfirmnumber"
                ' Only slabs whose validity date equals the client's latest across all of that
                ' client's jobbing rows are kept. A row with an earlier date is dropped even if it
                ' belongs to another exchange or firm.
                lcSqlstring += " and A.dvalidupto=(select max(dvalidupto) from tblldcljobbingbrok where ncommonclientnumber=A.ncommonclientnumber)"
                lcSqlstring += " and tblldcldetails.NCOMMONCLIENTNUMBER =tblldclsegment.NCOMMONCLIENTNUMBER"
                lcSqlstring += " and tblldcldetails.cfirmnumber = tblldclsegment.cfirmnumber"
                lcSqlstring += " and A.cexchcode = tblldclsegment.cexchange"
                lcSqlstring += " and tblldclsegment.cflag='Y'"
                lcSqlstring += " and trim(tblldclsegment.csegmentactivated)='Cash Segment'"
                ' Rows are kept only for these book types; trim makes padded values still match.
                lcSqlstring += " and trim(A.cbooktype) in ('DEPOSITORY','ODD LOT','NORMAL','DEPOSITORY (O)','FUTURES','OPTIONS','OPTIONS STOCK','OPTIONS INDEX' )"
                lcSqlstring += lcClientCondition
                lcSqlstring += " union all  "
                lcSqlstring += " select distinct B.ncommonclientnumber,tblclmast.cclientcode,tblldcldetails.cfirmnumber,cexchcode,startrs,endrs,brokrate,brokrs,0 as dsquare,"
                lcSqlstring += " ' ' as dsqrs,0 as vsquare,' ' as vsqaurers,0 as openpos,' ' as opposrs,dbrokrate,dbrokrs,'DB' as status,"
                lcSqlstring += " ' ' as CEXCHANGE,' ' as CSEGMENTACTIVATED,' ' as CFLAG,'' as DAGREEMENTDATE,'' as DCLOSUREDATE,0 as ncontractbrok,'' as cminbothside"
                lcSqlstring += " from tblldcldeliverybrok B, tblclmast,tblcldetails,tblldcldetails ,DELDETL@cmldlink,tblldclsegment"
                lcSqlstring += " where DELDETL.brokcode = B.cdeliverybrokcode"
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=B.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=tblcldetails.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and DELDETL.firmnumber = B.cfirmnumber"
                lcSqlstring += " and DELDETL.firmnumber = tblldcldetails.cfirmnumber"
                ' Delivery slabs use the same latest-validity rule, measured over the client's
                ' delivery rows.
                lcSqlstring += " and B.dvalidupto=(select max(dvalidupto) from tblldcldeliverybrok where ncommonclientnumber=B.ncommonclientnumber)"
                lcSqlstring += " and tblldcldetails.NCOMMONCLIENTNUMBER =tblldclsegment.NCOMMONCLIENTNUMBER"
                lcSqlstring += " and tblldcldetails.cfirmnumber = tblldclsegment.cfirmnumber"
                lcSqlstring += " and B.cexchcode = tblldclsegment.cexchange"
                lcSqlstring += " and tblldclsegment.cflag='Y'"
                lcSqlstring += " and trim(tblldclsegment.csegmentactivated)='Cash Segment'"
                lcSqlstring += " and trim(B.cbooktype) in ('DEPOSITORY','ODD LOT','NORMAL','DEPOSITORY (O)','FUTURES' ,'OPTIONS','OPTIONS STOCK','OPTIONS INDEX')"
                lcSqlstring += lcClientCondition
                lcSqlstring += " union all"
                ' The exchange column shows the exchange and group code joined by a space.
                lcSqlstring += " select distinct C.ncommonclientnumber,tblclmast.cclientcode,tblldcldetails.cfirmnumber,trim(cexchcode)||' '||trim(cgroupcode) as cexchcode,"
                ' When contract brokerage is non-zero, every slab column is replaced by '' (null
                ' in Oracle). For example, contract brokerage 5 blanks startrs through opposrs,
                ' while 0 or null shows the slab values.
                lcSqlstring += " decode(nvl(jobmast.ncontractbrok,0),0,startrs,'') as startrs, decode(nvl(jobmast.ncontractbrok,0),0,endrs,'') as endrs,decode(nvl(jobmast.ncontractbrok,0),0,brokrate,'') as brokrate , decode(nvl(jobmast.ncontractbrok,0),0,brokrs,'') as  brokrs , decode(nvl(jobmast.ncontractbrok,0),0,dsquare,'') as   dsquare, "
                lcSqlstring += " decode(nvl(jobmast.ncontractbrok,0),0,dsqrs,'') as dsqrs,decode(nvl(jobmast.ncontractbrok,0),0,vsquare,'') as vsquare ,decode(nvl(jobmast.ncontractbrok,0),0,vsqaurers,'') as  vsqaurers,decode(nvl(jobmast.ncontractbrok,0),0,openpos,'') as  openpos,decode(nvl(jobmast.ncontractbrok,0),0,opposrs,'') as  opposrs,0 as dbrokrate,' ' as dbrokrs,'DRB' as status,"
                lcSqlstring += " ' ' as CEXCHANGE,' ' as CSEGMENTACTIVATED,' ' as CFLAG,'' as DAGREEMENTDATE,'' as DCLOSUREDATE,"
                lcSqlstring += " jobmast.ncontractbrok,decode(jobmast.cminbothside,'B','Both','O','One',' ') as cminbothside"
                lcSqlstring += " from tblldcljobbingbrok C, tblclmast,tblcldetails,tblldcldetails, brokdetl@cmldlink,tblldclsegment,ldbo.jobmast@cmldlink"
                lcSqlstring += " where brokdetl.brokcode = C.cjobbingbrokcode"
                lcSqlstring += " and jobmast.brokcode=brokdetl.brokcode"
                lcSqlstring += " and jobmast.firmnumber=brokdetl.firmnumber"
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=C.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=tblcldetails.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and brokdetl.firmnumber = C.cfirmnumber"
                lcSqlstring += " and brokdetl.firmnumber = tblldcldetails.cfirmnumber"
                lcSqlstring += " and C.dvalidupto=(select max(dvalidupto) from tblldcljobbingbrok where ncommonclientnumber=C.ncommonclientnumber)"
                lcSqlstring += " and tblldcldetails.NCOMMONCLIENTNUMBER =tblldclsegment.NCOMMONCLIENTNUMBER"
                lcSqlstring += " and tblldcldetails.cfirmnumber = tblldclsegment.cfirmnumber"
                lcSqlstring += " and C.cexchcode = tblldclsegment.cexchange"
                lcSqlstring += " and tblldclsegment.cflag='Y'"
                ' This branch is the derivatives counterpart of 'JB', matched on the 'Derivatives
                ' Segment' activation.
                lcSqlstring += " and trim(tblldclsegment.csegmentactivated)='Derivatives Segment'"
                lcSqlstring += " and trim(C.cbooktype) in ('DEPOSITORY','ODD LOT','NORMAL','DEPOSITORY (O)','FUTURES' ,'OPTIONS','OPTIONS STOCK','OPTIONS INDEX')"
                lcSqlstring += lcClientCondition
                lcSqlstring += " union all"
                lcSqlstring += " select distinct tblLDClSegment.ncommonclientnumber,tblclmast.cclientcode,tblldcldetails.cfirmnumber,"
                lcSqlstring += " ' ' as cexchcode,0 as startrs,0 as endrs,0 as brokrate,' ' as brokrs,"
                lcSqlstring += " 0 as dsquare,' ' as dsqrs,0 as vsquare,' ' as vsqaurers,0 as openpos,' ' as opposrs,0 as dbrokrate,' ' as dbrokrs,"
                ' Agreement and closure dates are returned as dd/mm/yyyy text so they fit the text
                ' columns of the other branches.
                lcSqlstring += " 'SG' as status , CEXCHANGE,CSEGMENTACTIVATED,CFLAG, to_char(DAGREEMENTDATE,'dd/mm/yyyy') as DAGREEMENTDATE , to_char(DCLOSUREDATE,'dd/mm/yyyy') as DCLOSUREDATE,0 as ncontractbrok,'' as cminbothside"
                lcSqlstring += " from tblLDClSegment,tblclmast,tblldcldetails"
                lcSqlstring += " where tblclmast.ncommonclientnumber = tblLDClSegment.NCOMMONCLIENTNUMBER(+) "
                lcSqlstring += " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
                ' This equality on a column from the outer-joined segment table drops clients with
                ' no segment row, even though the (+) joins are written as outer.
                lcSqlstring += " and tblLDClSegment.cfirmnumber=tblldcldetails.cfirmnumber "
                lcSqlstring += " and tblLDClSegment.CFLAG='Y' "
                lcSqlstring += lcClientCondition
                ' Slabs are grouped by exchange and listed in ascending start amount within each
                ' exchange.
                lcSqlstring += " order by cexchcode,startrs"
            End If
            Dim lodatabrokset As DataTable
            lodatabrokset = New DataTable
            lodatabrokset = LD_DataTable(lcSqlstring, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            ' This is table index 2; it keeps its default name and takes no part in the relation.
            lodataset.Tables.Add(lodatabrokset)

            ' Naming by index matches the order of the Add calls only when lodataset starts with
            ' no tables.
            lodataset.Tables(0).TableName = "Tabel1"
            lodataset.Tables(1).TableName = "Tabel2"

            ' With default constraints, this throws if CUNIQUECODE repeats in Tabel1 or if a
            ' Tabel2 key has no parent, and the Catch then takes over.
            lodataset.Relations.Add("relation1", lodataset.Tables("Tabel1").Columns("CUNIQUECODE"), lodataset.Tables("Tabel2").Columns("CUNIQUECODE"))

            ' Runs only on the success path, after the dataset is fully built.
            SetWorkingSet()
            Return lodataset
        Catch ex As Exception
            ' The exception goes to CatchOperations with Nothing as its second argument, and the
            ' function then returns Nothing.
            CatchOperations(ex, Nothing)
        End Try

    End Function


End Class
