' Builds and runs one Oracle query that lists clients whose bank details changed between two
' dates, and returns the rows as a DataTable for a letter or report. Client range, code-list and
' report conditions are first gathered into a WHERE suffix. A select list (gcGenquery, kept in
' shared state unless mbsetting is set) is then joined to an inline view that unions three
' bank-detail audit sources. The query runs through LD_DataTable, and the outcome is recorded in
' p_bRecordfound. With Text comparison on, tests such as "Alphabet", "Screen" or "and" ignore
' case.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraEditors
Imports System.Data
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native


Partial Public Class clsletter
    Public Function Modification_Bank(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As Data.DataTable
        Dim lcSQLStri As String = ""
        Dim lccriteria As String = ""
        Try
            ' Client filters apply only when p_nEntireClient is 0; any other value skips straight
            ' to the report condition, so every client is considered.
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    ' Both bounds must be non-blank, or no range is added. Doubling single quotes
                    ' keeps a name such as O'Brien inside the SQL literal. The bounds are
                    ' inclusive and compared as strings.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lccriteria = lccriteria + " and ( tblclmast.cclientname  >= '" + Replace(p_cClientFrom, "'", "''") + "' and "
                        lccriteria = lccriteria + "  tblclmast.cclientname <= '" + Replace(p_cClientTo, "'", "''") + "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lccriteria = lccriteria + " and ( tblclmast.cclientcode >= '" + Replace(p_cClientFrom, "'", "''") + "' and "
                        lccriteria = lccriteria + "  tblclmast.cclientcode <= '" + Replace(p_cClientTo, "'", "''") + "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If p_cUdsstr.Trim <> "" Then
                        ' An empty p_cUdscond or "and" yields "cclientcode In"; any other value,
                        ' e.g. "or", yields "cclientcode not In".
                        lccriteria = lccriteria & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        ' p_cUdsstr is appended as given, so it must already be a parenthesised
                        ' list such as ('A1','B2').
                        lccriteria = lccriteria + " In " + p_cUdsstr.Trim
                    End If
                End If
            End If
            ' Pipes in the report condition become spaces, e.g. "|and|x=1" turns into " and x=1".
            ' The condition must therefore start with its own connective, because it follows the
            ' client criteria directly.
            lccriteria = lccriteria + p_cReportcond.Replace("|", " ")
            ' When mbsetting is True, the gcGenquery already held is reused unchanged. It must end
            ' with a trailing comma, as the built version does, because the tbltemp columns are
            ' appended right after it.
            If mbsetting = False Then
                gcGenquery = ""
                gcGenquery = "select tblcldetails.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,tblclmast.CCLIENTNAME, "
                gcGenquery = gcGenquery + "tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"
                gcGenquery = gcGenquery + "tblcldetails.cclientstate,tblcldetails.cclientcountry,tblcldetails.cemailaddress,tblfirmcreation.cfirmname,tblldcldetails.cfirmnumber,"
            End If
            lcSQLStri = ""
            lcSQLStri = lcSQLStri + gcGenquery

            ' These columns come from the inline view tbltemp defined below. Their names follow
            ' the first union branch.
            lcSQLStri = lcSQLStri + " trim(tbltemp.oldcbankname) as oldcbankname,trim(tbltemp.newcbankname) as newcbankname,"
            lcSQLStri = lcSQLStri + " trim(tbltemp.oldcbankaccountnumber) as oldcbankaccountnumber,trim(tbltemp.newcbankaccountnumber) as newcbankaccountnumber,trim(tbltemp.oldnaccounttype) as oldnaccounttype ,trim(tbltemp.newnaccounttype) as newnaccounttype,"
            lcSQLStri = lcSQLStri + " trim(tbltemp.oldcbankmicrcode) as oldcbankmicrcode,trim(tbltemp.newcbankmicrcode) as newcbankmicrcode,trim(tbltemp.oldcifsccode) as oldcifsccode,trim(tbltemp.newcifsccode) as newcifsccode,'MB' as CSMSTYPE6"
            lcSQLStri = lcSQLStri + " from tblclmast,tblldcldetails,tblcldetails,ldbo.tblfirmcreation@cmldlink,"
            ' The first branch reads tblldclbankdetailsaudit for account types 1, 3, 5 and 7.
            ' Types 3, 5 and 7 also appear in the later branches, so one client can contribute
            ' rows from several sources.
            lcSQLStri = lcSQLStri + " (select tblclmast.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE,trim(tblldclbankdetailsaudit.oldcbankname) as oldcbankname,trim(tblldclbankdetailsaudit.newcbankname) as newcbankname,"
            ' Codes 1/11, 2/12 and 3/13 map to Savings, Current and Others. Any other code gives
            ' null.
            lcSQLStri = lcSQLStri + " tblldclbankdetailsaudit.oldcbankaccountnumber,tblldclbankdetailsaudit.newcbankaccountnumber,decode(tblldclbankdetailsaudit.oldnbankaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as oldnaccounttype,"
            lcSQLStri = lcSQLStri + " decode(tblldclbankdetailsaudit.newnbankaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as newnaccounttype,tblldclbankdetailsaudit.oldcbankmicrcode,tblldclbankdetailsaudit.newcbankmicrcode,tblldclbankdetailsaudit.oldcifsccode,"
            ' oldcbankdetails and newcbankdetails join the trimmed fields into one string each, so
            ' the outer filter can drop audit rows where nothing actually changed.
            lcSQLStri = lcSQLStri + " tblldclbankdetailsaudit.newcifsccode,(trim(tblldclbankdetailsaudit.oldcbankname)||trim(tblldclbankdetailsaudit.oldcbankaccountnumber)||trim(oldnbankaccounttype)||trim(oldcbankmicrcode)||trim(oldcifsccode)) as oldcbankdetails,"
            lcSQLStri = lcSQLStri + " (trim(tblldclbankdetailsaudit.newcbankname)||trim(tblldclbankdetailsaudit.newcbankaccountnumber)||trim(newnbankaccounttype)||trim(newcbankmicrcode)||trim(newcifsccode)) as newcbankdetails"
            lcSQLStri = lcSQLStri + " from tblclmast,tblldclbankdetailsaudit"
            lcSQLStri = lcSQLStri + " where tblclmast.ncommonclientnumber =tblldclbankdetailsaudit.ncommonclientnumber"
            lcSQLStri = lcSQLStri + " and tblclmast.naccounttype in (1,3,5,7) "
            ' Dmoddate is cut to its day, so both ends are inclusive whole days; a change late on
            ' the to-date still counts. Both date strings must be in dd/mm/yyyy form.
            lcSQLStri = lcSQLStri + " and (to_date(to_char(tblldclbankdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" + Replace(p_cFromDate, "'", "''") + "','dd/mm/yyyy')"
            lcSQLStri = lcSQLStri + " and to_date(to_char(tblldclbankdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" + Replace(p_cTodate, "'", "''") + "','dd/mm/yyyy') ) "

            lcSQLStri = lcSQLStri + " union all  "

            ' Column order must match the first branch exactly. The aliases here, such as
            ' oldcaccountnumber, do not matter because UNION ALL takes its names from the first
            ' branch.
            lcSQLStri = lcSQLStri + " select tblclmast.NCOMMONCLIENTNUMBER,tblclmast.CCLIENTCODE, trim(tblmastera.cdpbankname) as oldcbankname,"
            lcSQLStri = lcSQLStri + " trim(tblmasterb.cdpbankname) as newcbankname,tblcdslclbkdetailsaudit.oldcdividendbankaccountnumber as oldcaccountnumber,tblcdslclbkdetailsaudit.newcdividendbankaccountnumber as newcaccountnumber,"
            lcSQLStri = lcSQLStri + " decode(trim(tblcdslclbkdetailsaudit.oldndividendbankaccounttype),1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as oldnaccounttype,decode(trim(tblcdslclbkdetailsaudit.newndividendbankaccounttype),1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as newnaccounttype,"
            lcSQLStri = lcSQLStri + " tblcdslclbkdetailsaudit.oldcdividendbankcode as oldcbankmicrcode,tblcdslclbkdetailsaudit.newcdividendbankcode as newcbankmicrcode,"
            lcSQLStri = lcSQLStri + " tblcdslclbkdetailsaudit.oldcdividendbankbranch as oldcifsccode,tblcdslclbkdetailsaudit.newcdividendbankbranch as newcifsccode,"
            lcSQLStri = lcSQLStri + " (trim(tblmastera.cdpbankname)||trim(oldcdividendbankaccountnumber)||trim(oldndividendbankaccounttype)||trim(oldcbankmicrcode)||trim(oldcdividendbankbranch)) as oldcbankdetails,"
            lcSQLStri = lcSQLStri + " (trim(tblmasterb.cdpbankname)||trim(newcdividendbankaccountnumber)||trim(newndividendbankaccounttype)||trim(newcbankmicrcode)||trim(newcdividendbankbranch)) as newcbankdetails"
            ' The bank master is joined twice: tblmastera resolves the old bank name and
            ' tblmasterb the new one. Each is matched on both MICR code and branch, so an audit
            ' row whose old or new pair has no master entry yields no row.
            lcSQLStri = lcSQLStri + " from tblclmast,tblcdslclbkdetailsaudit,dpcdsl.tblbankmaster@cmcdsllink tblmastera,dpcdsl.tblbankmaster@cmcdsllink tblmasterb"
            lcSQLStri = lcSQLStri + " where tblcdslclbkdetailsaudit.oldcdividendbankcode =tblmastera.cdpbankmicrcode"
            lcSQLStri = lcSQLStri + " and tblcdslclbkdetailsaudit.newcdividendbankcode =tblmasterb.cdpbankmicrcode"
            lcSQLStri = lcSQLStri + "  and tblcdslclbkdetailsaudit.oldcdividendbankbranch =tblmastera.cdpbranch"
            lcSQLStri = lcSQLStri + "  and tblcdslclbkdetailsaudit.newcdividendbankbranch =tblmasterb.cdpbranch"
            lcSQLStri = lcSQLStri + " and tblclmast.ncommonclientnumber =tblcdslclbkdetailsaudit.ncommonclientnumber"
            ' This branch covers account types 2, 3, 6 and 7.
            lcSQLStri = lcSQLStri + " and tblclmast.naccounttype in (2,3,6,7)"
            lcSQLStri = lcSQLStri + " and (to_date(to_char(tblcdslclbkdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" + Replace(p_cFromDate, "'", "''") + "','dd/mm/yyyy')"
            lcSQLStri = lcSQLStri + " and to_date(to_char(tblcdslclbkdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" + Replace(p_cTodate, "'", "''") + "','dd/mm/yyyy') ) "

            lcSQLStri = lcSQLStri + " Union All"
            ' The third branch reads tblnsdlclbkdetailsaudit for account types 4, 5, 6 and 7. Its
            ' names and MICR/IFSC fields are taken directly, without a master lookup.
            lcSQLStri = lcSQLStri + " select tblclmast.NCOMMONCLIENTNUMBER,"
            lcSQLStri = lcSQLStri + " tblclmast.cclientcode,tblnsdlclbkdetailsaudit.oldcbankname,tblnsdlclbkdetailsaudit.newcbankname,"
            lcSQLStri = lcSQLStri + " tblnsdlclbkdetailsaudit.oldcaccountnumber,tblnsdlclbkdetailsaudit.newcaccountnumber,"
            lcSQLStri = lcSQLStri + " decode(tblnsdlclbkdetailsaudit.oldnaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as oldnaccounttype,decode(tblnsdlclbkdetailsaudit.newnaccounttype,1,'Savings',11,'Savings',2 ,'Current',12,'Current',3,'Others',13,'Others') as newnaccounttype,"
            lcSQLStri = lcSQLStri + " tblnsdlclbkdetailsaudit.oldcbankmicrcode,tblnsdlclbkdetailsaudit.newcbankmicrcode,tblnsdlclbkdetailsaudit.oldcifsccode,tblnsdlclbkdetailsaudit.newcifsccode,(trim(oldcbankname)||trim(oldcaccountnumber)||trim(oldnaccounttype)||trim(oldcbankmicrcode)||trim(oldcifsccode)) as oldcbankdetails,"
            lcSQLStri = lcSQLStri + " (trim(newcbankname)||trim(newcaccountnumber)||trim(newnaccounttype)||trim(newcbankmicrcode)||trim(newcifsccode)) as newcbankdetails"
            lcSQLStri = lcSQLStri + " from tblclmast,tblnsdlclbkdetailsaudit"
            lcSQLStri = lcSQLStri + " where tblclmast.ncommonclientnumber =tblnsdlclbkdetailsaudit.ncommonclientnumber"
            lcSQLStri = lcSQLStri + " and tblclmast.naccounttype in (4, 5,6,7)"
            lcSQLStri = lcSQLStri + " and (to_date(to_char(tblnsdlclbkdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" + Replace(p_cFromDate, "'", "''") + "','dd/mm/yyyy')"
            lcSQLStri = lcSQLStri + " and to_date(to_char(tblnsdlclbkdetailsaudit.Dmoddate, 'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" + Replace(p_cTodate, "'", "''") + "','dd/mm/yyyy') ) ) tbltemp"
            ' The (+) marks Oracle outer joins on tbltemp, tblldcldetails and the firm table.
            lcSQLStri = lcSQLStri + " where tblclmast.ncommonclientnumber=tbltemp.ncommonclientnumber(+)"
            lcSQLStri = lcSQLStri + " and tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            lcSQLStri = lcSQLStri + " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSQLStri = lcSQLStri + " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            ' A client with no audit row in range has null details here. Comparing null with != is
            ' not true, so such clients are left out as well as rows with unchanged details.
            lcSQLStri = lcSQLStri + " and oldcbankdetails!=newcbankdetails "
            ' Only clients with a non-null modified date on the master row are kept.
            lcSQLStri = lcSQLStri + " and trim(tblclmast.dmodifieddate) is not null "
            ' The client and report criteria collected above are appended last, so each fragment
            ' must begin with "and".
            lcSQLStri = lcSQLStri + lccriteria
            lodata = New DataTable
            ' lodata, lbrecfound and lcErrormsg are not declared in this method, so their values
            ' outlive the call. A failed query is treated the same as an empty one below.
            lodata = LD_DataTable(lcSQLStri, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbrecfound = True
            ' The same message appears whether the result is Nothing or has zero rows.
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
            End If
            If lbrecfound = False Then
                ' For "Screen" output only, a one-row table of blank columns is returned from dual
                ' in place of an empty result. For other output options, lodata stays Nothing or
                ' empty.
                If p_cOutputoption = "Screen" Then
                    lcSQLStri = "select ' ' as NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as CCLIENTNAME, "
                    lcSQLStri = lcSQLStri + "' ' as CPANNUMBER,' ' as CEMAILADDRESS,' ' as CCLIENTADDRESS1, "
                    lcSQLStri = lcSQLStri + "' ' as CCLIENTADDRESS2,' ' as CCLIENTADDRESS3,' ' as CCLIENTCOUNTRY , "
                    lcSQLStri = lcSQLStri + "' ' as CCLIENTSTATE,' ' as CCLIENTCITY ,' ' as CCLIENTPIN  , "
                    lcSQLStri = lcSQLStri + "' ' as CCORROSADDRESS1,' ' as CCORROSADDRESS2 ,' ' as CCORROSADDRESS3 , "
                    lcSQLStri = lcSQLStri + "' ' as CCORROSCOUNTRY,' ' as CCORROSSTATE ,'  ' as CCORROSCITY, "
                    lcSQLStri = lcSQLStri + "' ' as CCORROSPIN,' ' as CPREFIX  ,' ' as CRESNUMBER, "
                    lcSQLStri = lcSQLStri + "' ' as DACCOUNTOPENDON,' ' as CCOMMONBRANCHCODE  ,' ' as cresnumber,' '  as cdealercode,' ' as cowncode  ,' ' as  CEMAILADDRESS ,' ' as ccdslboid,' ' as cnsdlboid ,0 as NACCOUNTTYPE,' ' as CTERMINALID, "
                    lcSQLStri = lcSQLStri + "' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as cBANKACCOUNTTYPE , "
                    lcSQLStri = lcSQLStri + "' ' as cintroducername from dual "
                    lodata = New DataTable
                    lodata = LD_DataTable(lcSQLStri, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            ' Callers can read p_bRecordfound to tell real data from the blank placeholder row.
            Me.p_bRecordfound = lbrecfound
            Return lodata
        Catch ex As Exception
            ' After CatchOperations the function ends without a Return, so it yields Nothing, and
            ' p_bRecordfound keeps its earlier value.
            CatchOperations(ex, Nothing)
        End Try
    End Function
End Class
