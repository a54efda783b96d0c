' Builds and runs a series of Oracle queries that collect client-modification requests and the
' details each request changed, and returns them together in one DataSet for a report. One
' condition string is assembled first from the client range, the menu choice and the modification
' date range. That string is then appended to the main request query and to every detail query, so
' all tables describe the same set of requests. The main table lists each request with current
' values marked 'NEW', plus 'OLD' rows holding earlier address or e-mail values. Twenty-two detail
' tables follow, one per kind of change, each carrying ntrannumber and nreqtype so its rows can be
' matched to the main rows. Option Compare Text makes the string tests in this file
' case-insensitive, so "code" selects the Code branch and "AND" counts as "and".
Option Compare Text
Imports System.Windows.Forms
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.FileIO
Imports Microsoft.VisualBasic
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Partial Public Class clsletter
    ''' <summary>
    ''' Returns lodataset, a dataset held by the class rather than created here, so tables are
    ''' appended to whatever it already holds. Tables are added in a fixed order: the request list
    ''' first, then holder names, bank, DP, address, contact, POA, third party, segment, nominee,
    ''' guardian, dtLdClose, dormant, exposure, SMS, e-contract, online, PAN, dtDpClose, ID proof,
    ''' DP nominee, DP guardian and authorization. Each table's position in Tables follows this
    ''' order, so inserting, removing or moving a query shifts the index of every later table. The
    ''' date arguments must be dd/mm/yyyy strings, because that is the format given to to_date.
    ''' </summary>
    Function DalvezoPCR_ModifyLet(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, p_nEntireClient As Integer, _
                           ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal P_filter As String) As DataSet
        ' lcReportcond collects extra where-clause text in which every piece starts with " and",
        ' so it can follow any existing condition. The same text is appended to the main query and
        ' to all detail queries below.
        Dim lcSql As String = ""
        Dim lcReportcond As String = ""
        ' lcFiltercond holds the caller-supplied filter. Only the main request query uses it; the
        ' detail queries get lcReportcond alone.
        Dim lcFiltercond As String = ""
        ' Each of these tables is filled by its own query and added to the dataset right after
        ' that query runs, in the order the queries appear below.
        Dim dtHolderName, dtBank, dtDp, dtAddress, dtContact, dtPoa, dtThirdParty, dtSegment, dtNominee, dtGuardian, dtLdClose, dtDormant, dtExposure, dtSms, dtEContract, dtOnline, dtPan, dtDpClose, dtIdProof, dtDpNominee, dtDpGuardian, dtAuthorization As DataTable
        Try
            ' Client-range limits apply only when p_nEntireClient is 0. Any other value reports
            ' all clients and ignores p_cClientSelection, the From/To values and the Uds fields.
            If p_nEntireClient = 0 Then


                ' A selection value that matches none of the three cases adds no client limit,
                ' just as a non-zero p_nEntireClient does.
                Select Case p_cClientSelection

                    Case "Alphabet"
                        ' A limit is added only when both ends are non-blank; if either end is
                        ' blank, all names pass. Single quotes are doubled, so an input such as
                        ' A'B becomes 'A''B' inside the SQL literal. The test is string order in
                        ' the database, so From "A" and To "C" admits names starting with B and
                        ' the exact name "C", but not "CA", which sorts after "C".
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            lcReportcond = lcReportcond & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                            lcReportcond = lcReportcond & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                        End If

                    Case "Code"
                        ' Codes are compared as strings, not numbers, so From "100" and To "200"
                        ' also admits "1000": it is at least "100", and its first character "1"
                        ' sorts before "2". Both ends must be non-blank for the limit to apply,
                        ' and quotes are doubled as in the name case.
                        If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                            lcReportcond = lcReportcond & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                            lcReportcond = lcReportcond & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                        End If

                    Case "Uds"
                        ' p_cUdsstr is appended as it stands after " In ", so it must already be a
                        ' parenthesised list of quoted codes. A blank or "and" p_cUdscond keeps
                        ' only the listed codes. Any other value, for example "or", builds " and
                        ' tblclmast.cclientcode not  In (list)" and excludes them.
                        If p_cUdsstr.Trim <> "" Then
                            lcReportcond = lcReportcond & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                            lcReportcond = lcReportcond & " In " & p_cUdsstr.Trim
                        End If
                End Select

            End If

            ' Menu index 22 limits the report to requests with status T, and 23 to status E or R,
            ' the two statuses that the decode in the select turns into rejection texts. Any other
            ' menu index adds no status limit.
            If p_nMenuindex = 22 Then
                lcReportcond = lcReportcond & " and tblclupdaterequest.cstatusflag in ('T')"
            ElseIf p_nMenuindex = 23 Then
                lcReportcond = lcReportcond & " and tblclupdaterequest.cstatusflag in ('E','R')"
            End If


            ' Both sides pass through to_char and back to_date, which drops the time of day from
            ' dmoddate. A request modified late on the To day therefore still passes the upper
            ' bound. Both ends of the range are inclusive, and quotes in the date strings are
            ' doubled like the other inputs.
            lcReportcond = lcReportcond & " and (to_date(to_char(tblclupdaterequest.dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcReportcond = lcReportcond & " and to_date(to_char(tblclupdaterequest.dmoddate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            ' A non-blank P_filter replaces p_cReportcond. Otherwise every "|" in p_cReportcond
            ' becomes a space, so "and|x=1" gives "and x=1". Because the result is placed directly
            ' after other conditions, it needs to begin with a connector such as and.
            lcFiltercond = If(P_filter.Trim <> "", P_filter, p_cReportcond.Replace("|", " "))
            lcSql = ""
            ' First branch of the main query: current client data, marked 'NEW', for every request
            ' type except 13, 19, 20 and 21. Its column list fixes the names and order for the
            ' whole union, because union all matches the later branches' columns by position.
            lcSql = lcSql & " Select tblclupdaterequest.NTRANNUMBER,tblclupdaterequest.NCOMMONCLIENTNUMBER,tblclupdaterequest.nreqtype,'NEW' as cstatus,tblclupdate.cpcrrequestno as CPCRNO ,"
            lcSql = lcSql & " tblclmast.CCLIENTCODE,tblldcldetails.cfirmnumber,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
            lcSql = lcSql & " tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"
            lcSql = lcSql & " tblcldetails.cclientstate,tblcldetails.cclientpin,tblcldetails.cclientcountry,tblcldetails.cemailaddress,ldbo.tblfirmcreation.cfirmname as cfirmname,"
            lcSql = lcSql & " tblcldetails.cstdisdcode, tblcldetails.cmobilenumber, tblcldetails.cofficenumber, tblcldetails.cfaxnumber, tblcldetails.cpannumber, tblcldetails.ddateofbirth,"
            lcSql = lcSql & " tblcldetails.ccorrosaddress1, tblcldetails.ccorrosaddress2, tblcldetails.ccorrosaddress3, tblcldetails.ccorroscountry, tblcldetails.ccorrosstate,"
            lcSql = lcSql & " tblcldetails.ccorroscity, tblcldetails.ccorrospin, tblcldetails.cresnumber, tblclmast.ccommonbranchcode, tblclmast.dtransmitdate,"
            ' nvl turns missing values from the outer-joined tables into a single space, so the
            ' report shows blanks instead of nulls. ccdsldpid and cterminalid in its second, plain
            ' form have no such default and can come back null.
            lcSql = lcSql & " nvl(tblldcldetails.CDEALERCODE,' ') as cdealercode,nvl(tblldcldetails.cowncode,' ') as cowncode ,nvl(tblcdslcldetails.CCLIENTBOID,' ') as ccdslboid,tblcdslcldetails.NDPID as ccdsldpid,nvl(tblnsdlcldetails.CCLIENTBOID,' ') as cnsdlboid ,nvl(tblnsdlcldetails.CDPID,' ') as cnsdldpid,tblclmast.NACCOUNTTYPE,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID, "
            lcSql = lcSql & " nvl(tblintroducer.cintroducername,' ') as cintroducername,tblldcldetails.cterminalid as cterminalid,"
            ' decode maps status E to the physical-document text and R to the scan text. Any other
            ' status, including T, becomes a single space.
            lcSql = lcSql & " decode(tblclupdaterequest.cstatusflag,'E','Physical document Rejection','R','Scan Rejection',' ') as crejecttype,tblclupdaterequest.crejectionreason as crejectionreason"
            ' The @cmldlink suffix is an Oracle database link, so tblfirmcreation is read from the
            ' database that link points to while the other tables are read locally.
            lcSql = lcSql & " from tblclmast,tblcldetails,tblldcldetails,tblnsdlcldetails,tblcdslcldetails,tblintroducer,ldbo.tblfirmcreation@cmldlink,tblclupdaterequest,tblclupdate  "
            lcSql = lcSql & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            lcSql = lcSql & " and tblldcldetails.cfirmnumber = tblclupdaterequest.cfirmnumber "
            ' (+) is Oracle's outer-join marker. A client row is kept even without NSDL, CDSL,
            ' tblldcldetails, introducer or firm rows, and those columns then read as null before
            ' nvl.
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblnsdlcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblcdslcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSql = lcSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSql = lcSql & " and tblldcldetails.cintroducercode=tblintroducer.cintroducercode(+) "
            lcSql = lcSql & " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblclupdaterequest.NCOMMONCLIENTNUMBER "
            lcSql = lcSql & " and tblclupdate.NTRANNUMBER=tblclupdaterequest.NTRANNUMBER "
            ' Request types 13, 19, 20 and 21 never appear as 'NEW' rows here. Type 3 and type 4
            ' requests can also appear again as 'OLD' rows from the branches below.
            lcSql = lcSql & " and tblclupdaterequest.nreqtype not in (13,19,20,21) "
            lcSql = lcSql & lcReportcond & lcFiltercond
            ' Second branch: for address-change requests (type 3), the previous address values
            ' come from tblcldetailsaudit. They are aliased to the first branch's column names so
            ' that each column lines up by position. distinct drops repeated rows that the audit
            ' joins can produce.
            lcSql = lcSql & " Union all select distinct tblclupdaterequest.NTRANNUMBER,tblclupdaterequest.NCOMMONCLIENTNUMBER,tblclupdaterequest.nreqtype,'OLD' as cstatus,tblclupdate.cpcrrequestno as CPCRNO ,"
            lcSql = lcSql & " tblclmast.CCLIENTCODE,tblldcldetails.cfirmnumber,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
            lcSql = lcSql & " tblcldetailsaudit.oldCCLIENTADDRESS1 as CCLIENTADDRESS1,tblcldetailsaudit.OLDCCLIENTADDRESS2 as CCLIENTADDRESS2,tblcldetailsaudit.OLDCCLIENTADDRESS3 as CCLIENTADDRESS3,"
            lcSql = lcSql & " tblcldetailsaudit.oldcclientstate as cclientstate,tblcldetailsaudit.oldcclientpin as cclientpin,tblcldetailsaudit.oldcclientcountry as cclientcountry,tblcldetails.cemailaddress,ldbo.tblfirmcreation.cfirmname as cfirmname,"
            lcSql = lcSql & " tblcldetails.cstdisdcode, tblcldetails.cmobilenumber, tblcldetails.cofficenumber, tblcldetails.cfaxnumber, tblcldetails.cpannumber, tblcldetails.ddateofbirth,"
            lcSql = lcSql & " tblcldetailsaudit.oldccorrosaddress1 as ccorrosaddress1, tblcldetailsaudit.oldccorrosaddress2 as ccorrosaddress2, tblcldetailsaudit.oldccorrosaddress3 as ccorrosaddress3, tblcldetailsaudit.oldccorroscountry as ccorroscountry, tblcldetailsaudit.oldccorrosstate as ccorrosstate,"
            lcSql = lcSql & " tblcldetailsaudit.oldccorroscity as ccorroscity, tblcldetailsaudit.oldccorrospin as ccorrospin, tblcldetails.cresnumber, tblclmast.ccommonbranchcode, tblclmast.dtransmitdate,"
            lcSql = lcSql & " nvl(tblldcldetails.CDEALERCODE,' ') as cdealercode,nvl(tblldcldetails.cowncode,' ') as cowncode ,nvl(tblcdslcldetails.CCLIENTBOID,' ') as ccdslboid,tblcdslcldetails.NDPID as ccdsldpid,nvl(tblnsdlcldetails.CCLIENTBOID,' ') as cnsdlboid ,nvl(tblnsdlcldetails.CDPID,' ') as cnsdldpid,tblclmast.NACCOUNTTYPE,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID, "
            lcSql = lcSql & " nvl(tblintroducer.cintroducername,' ') as cintroducername,tblldcldetails.cterminalid as cterminalid,"
            lcSql = lcSql & " decode(tblclupdaterequest.cstatusflag,'E','Physical document Rejection','R','Scan Rejection',' ') as crejecttype,tblclupdaterequest.crejectionreason as crejectionreason"
            lcSql = lcSql & " from tblclmast,tblcldetails,tblcldetailsaudit,tblldcldetails,tblnsdlcldetails,tblcdslcldetails,tblintroducer,ldbo.tblfirmcreation@cmldlink,tblclupdaterequest,tblclupdate,tblclupdateaudit  "
            lcSql = lcSql & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblnsdlcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblcdslcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSql = lcSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSql = lcSql & " and tblldcldetails.cintroducercode=tblintroducer.cintroducercode(+) "
            lcSql = lcSql & " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblclupdaterequest.NCOMMONCLIENTNUMBER "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblcldetailsaudit.NCOMMONCLIENTNUMBER "
            lcSql = lcSql & " and tblclupdate.NTRANNUMBER=tblclupdaterequest.NTRANNUMBER "
            ' Audit rows are paired only where the request audit and the detail audit carry the
            ' same dmoddate and the request audit's new status is V. A request whose timestamps do
            ' not match gives no 'OLD' row.
            lcSql = lcSql & " and tblclupdaterequest.NTRANNUMBER=tblclupdateaudit.NTRANNUMBER "
            lcSql = lcSql & " and tblclupdateaudit.newcstatusflag(+)='V' "
            lcSql = lcSql & " and tblclupdateaudit.dmoddate = tblcldetailsaudit.dmoddate "
            lcSql = lcSql & " and tblclupdaterequest.nreqtype =3 "
            lcSql = lcSql & lcReportcond & lcFiltercond
            ' Third branch: for contact-change requests (type 4), the old e-mail address comes
            ' from the audit. Only audit rows where the old and new e-mail differ after trimming
            ' are used. All other columns hold current values.
            lcSql = lcSql & " Union all Select distinct tblclupdaterequest.NTRANNUMBER,tblclupdaterequest.NCOMMONCLIENTNUMBER,tblclupdaterequest.nreqtype,'OLD' as cstatus,tblclupdate.cpcrrequestno as CPCRNO,"
            lcSql = lcSql & " tblclmast.CCLIENTCODE,tblldcldetails.cfirmnumber,TRIM(to_char(tblldcldetails.ncommonclientnumber))||trim(tblldcldetails.cfirmnumber) as cuniquecode,trim(tblcldetails.CPREFIX)||'  ' || trim(tblclmast.CCLIENTNAME) as CCLIENTNAME, "
            lcSql = lcSql & " tblcldetails.CCLIENTADDRESS1,tblcldetails.CCLIENTADDRESS2,tblcldetails.CCLIENTADDRESS3,"
            lcSql = lcSql & " tblcldetails.cclientstate,tblcldetails.cclientpin,tblcldetails.cclientcountry,tblcldetailsaudit.oldcemailaddress as cemailaddress,ldbo.tblfirmcreation.cfirmname as cfirmname,"
            lcSql = lcSql & " tblcldetails.cstdisdcode, tblcldetails.cmobilenumber, tblcldetails.cofficenumber, tblcldetails.cfaxnumber, tblcldetails.cpannumber, tblcldetails.ddateofbirth,"
            lcSql = lcSql & " tblcldetails.ccorrosaddress1, tblcldetails.ccorrosaddress2, tblcldetails.ccorrosaddress3, tblcldetails.ccorroscountry, tblcldetails.ccorrosstate,"
            lcSql = lcSql & " tblcldetails.ccorroscity, tblcldetails.ccorrospin, tblcldetails.cresnumber, tblclmast.ccommonbranchcode, tblclmast.dtransmitdate,"
            lcSql = lcSql & " nvl(tblldcldetails.CDEALERCODE,' ') as cdealercode,nvl(tblldcldetails.cowncode,' ') as cowncode ,nvl(tblcdslcldetails.CCLIENTBOID,' ') as ccdslboid,tblcdslcldetails.NDPID as ccdsldpid,nvl(tblnsdlcldetails.CCLIENTBOID,' ') as cnsdlboid ,nvl(tblnsdlcldetails.CDPID,' ') as cnsdldpid,tblclmast.NACCOUNTTYPE,nvl(tblldcldetails.CTERMINALID,' ') as CTERMINALID, "
            lcSql = lcSql & " nvl(tblintroducer.cintroducername,' ') as cintroducername,tblldcldetails.cterminalid as cterminalid,"
            lcSql = lcSql & " decode(tblclupdaterequest.cstatusflag,'E','Physical document Rejection','R','Scan Rejection',' ') as crejecttype,tblclupdaterequest.crejectionreason as crejectionreason"
            lcSql = lcSql & " from tblclmast,tblcldetails,tblcldetailsaudit,tblldcldetails,tblnsdlcldetails,tblcdslcldetails,tblintroducer,ldbo.tblfirmcreation@cmldlink,tblclupdaterequest,tblclupdate ,tblclupdateaudit "
            lcSql = lcSql & " where tblcldetails.NCOMMONCLIENTNUMBER=tblclmast.NCOMMONCLIENTNUMBER "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblnsdlcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblcdslcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSql = lcSql & " and tblclmast.NCOMMONCLIENTNUMBER=tblldcldetails.NCOMMONCLIENTNUMBER(+) "
            lcSql = lcSql & " and tblldcldetails.cintroducercode=tblintroducer.cintroducercode(+) "
            lcSql = lcSql & " and tblldcldetails.cfirmnumber=tblfirmcreation.cuserfirmcode(+) "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblclupdaterequest.NCOMMONCLIENTNUMBER "
            lcSql = lcSql & " and tblcldetails.NCOMMONCLIENTNUMBER=tblcldetailsaudit.NCOMMONCLIENTNUMBER "
            lcSql = lcSql & " and tblclupdate.NTRANNUMBER=tblclupdaterequest.NTRANNUMBER "
            lcSql = lcSql & " and tblclupdaterequest.NTRANNUMBER=tblclupdateaudit.NTRANNUMBER "
            lcSql = lcSql & " and tblclupdateaudit.newcstatusflag(+)='V'  "
            lcSql = lcSql & " and tblclupdateaudit.dmoddate = tblcldetailsaudit.dmoddate "
            ' When both the old and new e-mail are null, the comparison is not true, so such audit
            ' rows are left out.
            lcSql = lcSql & " and trim(tblcldetailsaudit.oldcemailaddress) <> trim(tblcldetailsaudit.newcemailaddress) "
            lcSql = lcSql & " and tblclupdaterequest.nreqtype =4 "
            lcSql = lcSql & lcReportcond
            ' This is the same choice that built lcFiltercond, written out inline for this branch.
            ' All three branches therefore get the same filter text.
            If P_filter.Trim <> "" Then
                lcSql = lcSql & P_filter
            Else
                lcSql = lcSql & p_cReportcond.Replace("|", " ")
            End If

            ' order by 1,3 sorts the whole union by NTRANNUMBER and then by nreqtype, so a
            ' request's 'NEW' and 'OLD' rows end up next to each other. Which of the two comes
            ' first is not fixed by this order.
            lcSql = lcSql & "  order by 1,3  "

            lodata = New DataTable
            ' ModDataCall.LD_DataTable runs the query with the caller's credentials and connection
            ' string. Its result replaces the DataTable created on the line before.
            lodata = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)


            ' lbrecfound and p_bRecordfound are class members rather than locals. p_bRecordfound
            ' is how the caller learns whether any request rows were found.
            lbrecfound = True

            ' A Nothing result shows a message, sets the flags to False, adds a blank table and
            ' returns before any detail query runs.
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
                p_bRecordfound = lbrecfound
                lodataset.Tables.Add(New DataTable)
                Return lodataset
            End If

            ' With zero rows, the empty result table itself is added and the method returns. This
            ' call then contributes only one table, and none of the detail tables.
            If lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZensaTro Error")
                lbrecfound = False
                p_bRecordfound = lbrecfound
                lodataset.Tables.Add(lodata)
                Return lodataset
            End If

            If Not lbrecfound Then
                If p_cOutputoption = "Screen" Then
                    lcSql = "select ' ' as NCOMMONCLIENTNUMBER,' ' as CCLIENTCODE,' ' as CCLIENTNAME, "
                    lcSql = lcSql & " ' ' as CPANNUMBER,' ' as CEMAILADDRESS,' ' as CCLIENTADDRESS1, "
                    lcSql = lcSql & " ' ' as CCLIENTADDRESS2,' ' as CCLIENTADDRESS3,' ' as CCLIENTCOUNTRY , "
                    lcSql = lcSql & " ' ' as CCLIENTSTATE,' ' as CCLIENTCITY ,' ' as CCLIENTPIN  , "
                    lcSql = lcSql & " ' ' as CCORROSADDRESS1,' ' as CCORROSADDRESS2 ,' ' as CCORROSADDRESS3 , "
                    lcSql = lcSql & " ' ' as CCORROSCOUNTRY,' ' as CCORROSSTATE ,'  ' as CCORROSCITY, "
                    lcSql = lcSql & " ' ' as CCORROSPIN,' ' as CPREFIX  ,' ' as CRESNUMBER, "
                    lcSql = lcSql & " ' ' as DACCOUNTOPENDON,' ' as CCOMMONBRANCHCODE  ,' ' as cresnumber,' '  as cdealercode,' ' as cowncode  ,' ' as  CEMAILADDRESS ,' ' as ccdslboid,' ' as cnsdlboid ,0 as NACCOUNTTYPE,' ' as CTERMINALID, "
                    lcSql = lcSql & " ' ' as CBANKNAME  ,' ' as CBANKACCOUNTNUMBER,' ' as cBANKACCOUNTTYPE , "
                    lcSql = lcSql & " ' ' as cintroducername from dual "
                    lodata = New DataTable
                    lodata = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
                End If
            End If
            ' The request list becomes the first table this call adds. Every detail table added
            ' after it is matched to its rows through ntrannumber.
            p_bRecordfound = lbrecfound
            lodataset.Tables.Add(lodata)


            lcSql = ""
            ' Holder-name changes for type 15 requests come from three union-all branches, one
            ' each for the first, second and third holder. A branch contributes a row only when
            ' that holder's name-change flag is 'Y'. A request that changed only the second
            ' holder's name therefore yields a single 'Second' row.
            lcSql = lcSql & " select cldetail.ntrannumber ,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " 'First' as ""Holder"","
            lcSql = lcSql & " cldetail.cfhfirstname as ""FirstName"",cldetail.cfhmiddilename  as ""MiddleName"",cldetail.cfhlastname as ""LastName"""
            lcSql = lcSql & " from tblcldetailsupdated cldetail"
            ' The inner join on client number, firm number and transaction number ties each
            ' updated-detail row to its own request. Updated rows from other transactions of the
            ' same client are not picked up.
            lcSql = lcSql & " inner join tblclupdaterequest on cldetail.ncommonclientnumber ="
            lcSql = lcSql & " tblclupdaterequest.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cfirmnumber = tblclupdaterequest.cfirmnumber"
            lcSql = lcSql & " and cldetail.ntrannumber = tblclupdaterequest.ntrannumber"
            lcSql = lcSql & " where cldetail.cfhnamechangeflag = 'Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=15"
            ' lcReportcond is appended to each branch separately, because every branch has its own
            ' where clause and the condition must hold in all three.
            lcSql = lcSql & lcReportcond
            lcSql = lcSql & " Union all"
            lcSql = lcSql & " select cldetail.ntrannumber ,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " 'Second' as ""Holder"","
            lcSql = lcSql & " cldetail.cshfirstname as ""FirstName"",cldetail.cshmiddilename  as ""MiddleName"",cldetail.cshlastname as ""LastName"""
            lcSql = lcSql & " from tblcldetailsupdated cldetail"
            lcSql = lcSql & " inner join tblclupdaterequest on cldetail.ncommonclientnumber ="
            lcSql = lcSql & " tblclupdaterequest.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cfirmnumber = tblclupdaterequest.cfirmnumber"
            lcSql = lcSql & " and cldetail.ntrannumber = tblclupdaterequest.ntrannumber"
            lcSql = lcSql & " where cldetail.cshnamechangeflag = 'Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=15"
            lcSql = lcSql & lcReportcond
            lcSql = lcSql & " Union all"
            lcSql = lcSql & " select cldetail.ntrannumber ,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " 'Third' as ""Holder"","
            lcSql = lcSql & " cldetail.cthfirstname as ""FirstName"",cldetail.cthmiddilename  as ""MiddleName"",cldetail.cthlastname as ""LastName"""
            lcSql = lcSql & " from tblcldetailsupdated cldetail"
            lcSql = lcSql & " inner join tblclupdaterequest on cldetail.ncommonclientnumber ="
            lcSql = lcSql & " tblclupdaterequest.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cfirmnumber = tblclupdaterequest.cfirmnumber"
            lcSql = lcSql & " and cldetail.ntrannumber = tblclupdaterequest.ntrannumber"
            lcSql = lcSql & " where cldetail.cthnamechangeflag = 'Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=15"
            lcSql = lcSql & lcReportcond
            dtHolderName = New DataTable
            dtHolderName = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtHolderName)


            lcSql = ""
            ' Bank details for type 1 requests, limited to rows marked as new (cnewrec 'Y'). The
            ' account type shows 1 as 'Saving ', 2 as 'Current' and any other value, including
            ' null, as 'Others'. Document flags stored as '1' show Y, and anything else shows N.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " tblclbankupdated.cbankcode as ""BankCode"", tblclbankupdated.cbankname as ""BankName"", tblclbankupdated.cbankaccountnumber as ""BankA/cNo"","
            lcSql = lcSql & " decode(tblclbankupdated.nbankaccounttype,1,'Saving ',2,'Current','Others') as ""BankA/cType"", tblclbankupdated.cbranchcode as ""BranchCode"", tblclbankupdated.cbankmicrcode as ""BankMicrCode"","
            lcSql = lcSql & " decode(tblclbankupdated.ccancelchqleaf,'1','Y','N') as ""CancelChqLeaf"", decode(tblclbankupdated.cbankstatement,'1','Y','N') as ""BankStatement"" , "
            lcSql = lcSql & " decode(tblclbankupdated.cpassbook,'1','Y','N') as ""PassBook"" "
            lcSql = lcSql & " from tblclupdaterequest, tblclbankupdated "
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblclbankupdated.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=tblclbankupdated.ncommonclientnumber"
            lcSql = lcSql & " and tblclbankupdated.cnewrec='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=1"
            lcSql = lcSql & lcReportcond
            ' Within one transaction, rows are ordered by cdefaultflag descending. The column is
            ' used only for sorting and is not part of the select list.
            lcSql = lcSql & " order by ntrannumber asc,cdefaultflag desc"
            dtBank = New DataTable
            dtBank = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtBank)

            lcSql = ""
            ' DP details for type 2 requests, limited to new rows. They use the same '1'-to-Y
            ' decoding and the same transaction and cdefaultflag ordering as the bank query.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " tblcldpupdated.cdpcode as ""DP Code"",tblcldpupdated.cdpid as ""DP ID"",decode(tblcldpupdated.cdpclientmast,'1','Y','N') as ""DpClientMaster"","
            lcSql = lcSql & " decode(tblcldpupdated.choldingstatement,'1','Y','N') as ""HoldingStmt."",decode(tblcldpupdated.ctranstatement,'1','Y','N') as ""TransactionStmt."""
            lcSql = lcSql & " from tblclupdaterequest, tblcldpupdated "
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblcldpupdated.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=tblcldpupdated.ncommonclientnumber"
            lcSql = lcSql & " and tblcldpupdated.cnewrec='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=2"
            lcSql = lcSql & lcReportcond
            lcSql = lcSql & " order by ntrannumber asc,cdefaultflag desc"
            dtDp = New DataTable
            dtDp = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtDp)

            lcSql = ""
            ' Address changes for type 3 requests come in two branches, correspondence and
            ' permanent, and each branch is included only when its own address flag is 'Y'. The
            ' join to tblccmkraaddressproof is an inner join, so an address whose proof code has
            ' no match there is left out.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " 'Corrospondence' as ""AddressType"" ,tblcladdress.ccorrosaddress1 as ""Address1"","
            lcSql = lcSql & " tblcladdress.ccorrosaddress2 as ""Address2"",tblcladdress.ccorrosaddress3 as ""Address3"","
            lcSql = lcSql & " tblcladdress.ccorroscountry  as ""Country"",tblcladdress.ccorrosstate  as ""State"","
            lcSql = lcSql & " tblcladdress.ccorroscity  as ""City"",tblcladdress.ccorrospin  as ""PinCode"","
            lcSql = lcSql & " tblccmkraaddressproof.caddressproofdesc as ""ProofName"",tblcladdress.ccorrosproofrefid  as ""ProofId"","
            lcSql = lcSql & " tblcladdress.dcorrosproofdate  as ""ProofDtOfIssue"",tblcladdress.dcorrosexpirydate   as ""ProofDtOfExpiry"" "
            lcSql = lcSql & " from tblcladdressupdated tblcladdress,tblclupdaterequest,tblccmkraaddressproof "
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblcladdress.ntrannumber"
            lcSql = lcSql & " and tblccmkraaddressproof.caddressproofcode = tblcladdress.ccorrosproofcode"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=tblcladdress.ncommonclientnumber"
            lcSql = lcSql & " and tblcladdress.ccorrosaddressflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=3"
            lcSql = lcSql & lcReportcond
            ' The permanent branch mirrors the correspondence branch, using the perm columns and
            ' cpermproofcode. One type 3 request can therefore produce one row, two rows or none.
            lcSql = lcSql & " Union all select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " 'Permanent' as ""AddressType"",tblcladdress.cpermaddress1 as ""Address1"","
            lcSql = lcSql & " tblcladdress.cpermaddress2 as ""Address2"",tblcladdress.cpermaddress3 as ""Address3"","
            lcSql = lcSql & " tblcladdress.cpermcountry  as ""Country"",tblcladdress.cpermstate  as ""State"","
            lcSql = lcSql & " tblcladdress.cpermcity  as ""City"",tblcladdress.cpermpin  as ""PinCode"","
            lcSql = lcSql & " tblccmkraaddressproof.caddressproofdesc as ""ProofName"",tblcladdress.cpermproofrefid  as ""ProofId"","
            lcSql = lcSql & " tblcladdress.dpermproofdate  as ""ProofDtOfIssue"",tblcladdress.dpermexpirydate   as ""ProofDtOfExpiry"" "
            lcSql = lcSql & " from tblcladdressupdated tblcladdress,tblclupdaterequest,tblccmkraaddressproof "
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblcladdress.ntrannumber"
            lcSql = lcSql & " and tblccmkraaddressproof.caddressproofcode = tblcladdress.cpermproofcode"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=tblcladdress.ncommonclientnumber"
            lcSql = lcSql & " and tblcladdress.cpermaddressflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=3"
            lcSql = lcSql & lcReportcond
            dtAddress = New DataTable
            dtAddress = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtAddress)

            lcSql = ""
            ' Contact numbers and e-mail addresses for type 4 requests whose ccontactupdate flag
            ' is 'Y', read from the same updated-address table as the address query.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " tblcladdress.cmobilenumber as ""MobileNo"",tblcladdress.cofficenumber as ""OfficeNo"",tblcladdress.cresnumber as ""ResNo"","
            lcSql = lcSql & " tblcladdress.cfaxnumber as ""FaxNo"",tblcladdress.cemailaddress as ""EmailId"","
            ' cemailaddresscc is unqualified. It resolves only because tblclupdaterequest, the
            ' other table in the from list, has no column of that name.
            lcSql = lcSql & " cemailaddresscc as ""EmailIdCc"",tblcladdress.cmobilenumber1 as ""OtherMobileNo"""
            lcSql = lcSql & " from tblcladdressupdated tblcladdress,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = tblcladdress.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=tblcladdress.ncommonclientnumber"
            lcSql = lcSql & " and tblcladdress.ccontactupdate='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=4"
            lcSql = lcSql & lcReportcond
            dtContact = New DataTable
            dtContact = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtContact)


            lcSql = ""
            ' POA rows for type 5 requests. There is no change-flag test, so every updated POA row
            ' of the transaction is listed, one per holder and POA id.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.nholder as ""Holder"",cldetail.cmasterpoaid as ""PoaId"",cldetail.dcreationdate as ""ActivationDt"","
            lcSql = lcSql & " cldetail.ddeactivationdate as ""DeActivationDt"",cldetail.cstatusflag as ""StatusFlag"",cldetail.cpoatype as ""PoaType"""
            lcSql = lcSql & " from tblclpoaupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=5"
            lcSql = lcSql & lcReportcond
            dtPoa = New DataTable
            dtPoa = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtPoa)

            lcSql = ""
            ' Third-party authorisation details for type 6 requests, included only where
            ' cthirdpartyauth is 'Y'.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.cthirdpartyname as ""ThirdPartyName"","
            lcSql = lcSql & " cldetail.cthirdpartymobile   as ""ThirdPartyMobile"",cldetail.cthirdpartyphone as ""ThirdPartyPhone"","
            lcSql = lcSql & " cldetail.cthirdpartyrelation as ""ThirdPartyRelation"",cldetail.cthirdpartypan as ""ThirdPartyPan"""
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cthirdpartyauth='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=6"
            lcSql = lcSql & lcReportcond
            dtThirdParty = New DataTable
            dtThirdParty = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtThirdParty)

            lcSql = ""
            ' Segment changes for type 8 requests. A segment is listed only where the segment
            ' audit shows a changed flag on the same calendar day as a V-status request audit;
            ' trunc removes the time of day from both dates. listagg joins the exchanges of one
            ' transaction, segment and flag into a sorted, comma-separated list, so exchanges B
            ' and A with flag '1' give one row with "A,B" and Activated "Yes".
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,cldetail.csegmentactivated   as ""SegmentType"","
            lcSql = lcSql & " listagg(cldetail.cexchange,',')  within group (order by cexchange) as  ""Exchange"","
            lcSql = lcSql & " decode(cldetail.cflag,'1','Yes','No')   as ""Activated"""
            lcSql = lcSql & " from tblclsegmentupdated cldetail,tblclupdaterequest,tblclupdateaudit,tblldclsegmentaudit"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=8"
            lcSql = lcSql & " and tblclupdaterequest.ntrannumber=tblclupdateaudit.ntrannumber"
            lcSql = lcSql & " and tblclupdateaudit.newcstatusflag(+)='V'"
            lcSql = lcSql & " and tblclupdateaudit.ncommonclientnumber=tblldclsegmentaudit.ncommonclientnumber"
            lcSql = lcSql & " and tblclupdaterequest.cfirmnumber=tblldclsegmentaudit.cfirmnumber"
            lcSql = lcSql & " and trunc(tblclupdateaudit.dmoddate)=trunc(tblldclsegmentaudit.dmoddate)"
            lcSql = lcSql & " and cldetail.cexchange=tblldclsegmentaudit.oldcexchange"
            lcSql = lcSql & " and cldetail.csegmentactivated=tblldclsegmentaudit.oldcsegmentactivated"
            lcSql = lcSql & " and trim(tblldclsegmentaudit.oldcflag)!=trim(tblldclsegmentaudit.newcflag)"
            lcSql = lcSql & lcReportcond
            ' The group by must list every non-aggregated column in the select. Adding a column to
            ' the select without adding it here makes the query fail.
            lcSql = lcSql & " group by tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,cldetail.csegmentactivated,cldetail.cflag              "
            dtSegment = New DataTable
            dtSegment = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtSegment)

            lcSql = ""
            ' Nominee details for type 12 requests where cnomineeflag is 'Y'. to_char turns the
            ' numeric pincode into text, and nminorflag 1 shows as Y.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.cnomineename as ""Name"",cldetail.cnmrelationship as ""Relation"","
            lcSql = lcSql & " cldetail.cnmpannumber as ""PanNo"",cldetail.dnmdateofbirth as ""DOB"","
            lcSql = lcSql & " cldetail.cnmaddress1  as ""Add1"",cldetail.cnmaddress2   as ""Add2"","
            lcSql = lcSql & " cldetail.cnmaddress3  as ""Add3"",cldetail.cnmcity       as ""City"","
            lcSql = lcSql & " cldetail.cnmstate     as ""State"",to_char(cldetail.nnmpincode)   as ""PinCode"","
            lcSql = lcSql & " cldetail.cnmcountry   as ""Country"",cldetail.cnmtelephone1 as ""ResNo"","
            lcSql = lcSql & " cldetail.cnmfaxnumber as ""FaxNo"",cldetail.cnmmobile     as ""MobileNo"","
            lcSql = lcSql & " cldetail.cnomineeemail  as ""Email"",decode(cldetail.nminorflag,1,'Y','N')  as ""IsMinor"""
            lcSql = lcSql & " from tblclnomineeupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cnomineeflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=12"
            lcSql = lcSql & lcReportcond
            dtNominee = New DataTable
            dtNominee = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtNominee)

            ' Guardian details come from the same nominee table and request type as the query
            ' above, but are filtered on cguardianflag. One type 12 request can therefore give
            ' rows in both tables.
            lcSql = ""
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.cguardianname as ""Name"",cldetail.cgurrelationship as ""Relation"","
            lcSql = lcSql & " cldetail.cgurpannumber as ""PanNo"",cldetail.dgurdateofbirth as ""DOB"","
            lcSql = lcSql & " cldetail.cguraddress1  as ""Add1"",cldetail.cguraddress2   as ""Add2"","
            lcSql = lcSql & " cldetail.cguraddress3  as ""Add3"",cldetail.cgurcity       as ""City"","
            lcSql = lcSql & " cldetail.cgurstate     as ""State"",to_char(cldetail.ngurpincode)   as ""PinCode"","
            lcSql = lcSql & " cldetail.cgurcountry   as ""Country"",cldetail.cgurtelephone1 as ""ResNo"","
            lcSql = lcSql & " cldetail.cgurfaxnumber as ""FaxNo"",cldetail.cgurmobile     as ""MobileNo"""
            lcSql = lcSql & " from tblclnomineeupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cguardianflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=12"
            lcSql = lcSql & lcReportcond
            dtGuardian = New DataTable
            dtGuardian = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtGuardian)

            lcSql = ""
            ' Closing date for type 7 requests whose cldaccloseflag is 'Y'.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.dldacclosingdate as ""Closing Date"""
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cldaccloseflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=7"
            lcSql = lcSql & lcReportcond
            dtLdClose = New DataTable
            dtLdClose = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtLdClose)

            lcSql = ""
            ' Client status for type 9 requests whose cdormantacflag is 'Y'.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.cclientstatus as ""Client status"""
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cdormantacflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=9"
            lcSql = lcSql & lcReportcond
            dtDormant = New DataTable
            dtDormant = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtDormant)

            lcSql = ""
            ' Exposure-scheme flags for type 10 requests whose cexpschemeflag is 'Y'. Each numeric
            ' flag shows Y only when it equals 1.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " decode(cldetail.NHIGHMULTIPLIER,1,'Y','N')  as ""IsHighMultiplier"",decode(cldetail.NMARGINPLUS,1,'Y','N')  as ""IsMarginPlus"",decode(cldetail.NPTSTCLIENT,1,'Y','N') as ""IsPTSTClient""  "
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cexpschemeflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=10"
            lcSql = lcSql & lcReportcond
            dtExposure = New DataTable
            dtExposure = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtExposure)

            lcSql = ""
            ' UCC service setting for type 11 requests whose csmsactflag is 'Y'.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.cuccservicerequired  as ""UCCServiceRequired"" "
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.csmsactflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=11"
            lcSql = lcSql & lcReportcond
            dtSms = New DataTable
            dtSms = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtSms)

            lcSql = ""
            ' E-contract setting for type 14 requests whose cecontractflag is 'Y'. neconfirmation
            ' 1 shows as Y.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " decode(cldetail.neconfirmation,1,'Y','N')  as ""E-contractFlag"" "
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cecontractflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=14"
            lcSql = lcSql & lcReportcond
            dtEContract = New DataTable
            dtEContract = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtEContract)


            lcSql = ""
            ' Online access flags for type 16 requests whose conlinedietflag is 'Y'. Each of the
            ' four numeric flags shows Y only when it equals 1.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " decode(cldetail.NIBTDIET,1,'Y','N') as ""IBTDiet"", decode(cldetail.NIBTWEBPORTAL,1,'Y','N') as ""IBTWebPortal"", "
            lcSql = lcSql & " decode(cldetail.NIBTMOBILE,1,'Y','N') as ""IBTMobile"",decode(cldetail.NIBTABLET,1,'Y','N')  as ""IBTTablet""  "
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.conlinedietflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=16"
            lcSql = lcSql & lcReportcond
            dtOnline = New DataTable
            dtOnline = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtOnline)

            lcSql = ""
            ' New PAN for type 17 requests whose cpanupdationflag is 'Y'.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.cpannumber as ""PAN"""
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cpanupdationflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=17"
            lcSql = lcSql & lcReportcond
            dtPan = New DataTable
            dtPan = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtPan)

            lcSql = ""
            ' DP closing date for type 18 requests whose cdpaccloseflag is 'Y'.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.ddpacclosingdate as ""Closing Date"""
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cdpaccloseflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=18"
            lcSql = lcSql & lcReportcond
            dtDpClose = New DataTable
            dtDpClose = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtDpClose)

            lcSql = ""
            ' ID-proof details for type 19 requests. There is no change-flag test. The (+) outer
            ' join keeps a request whose proof type has no match in tblccmkraidproof, with null
            ' proof descriptions.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " tblccmkraidproof.cidproofdesc as ""Proof Type"","
            lcSql = lcSql & " tblccmkraidproof.cidproofdesc as ""Proof ID"","
            lcSql = lcSql & " cldetail.CPROOFPLACEOFISSUE as ""Place of Issue"","
            lcSql = lcSql & " cldetail.DPROOFDATEOFISSUE as ""Date of Issue"","
            lcSql = lcSql & " cldetail.DPROOFDATEOFEXPIRY as ""Date of Expiry"""
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest,tblccmkraidproof"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.CPROOFTYPE=tblccmkraidproof.cidproofcode(+)"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=19"
            lcSql = lcSql & lcReportcond
            dtIdProof = New DataTable
            dtIdProof = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtIdProof)

            lcSql = ""
            ' DP nominee details for type 20 requests where cdpnomineeflag is 'Y'. They use the
            ' same column aliases as the trading nominee table, so both can share one layout.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.cdpnomineename as ""Name"",cldetail.cdpnmrelationship as ""Relation"","
            lcSql = lcSql & " cldetail.cdpnmpannumber as ""PanNo"",cldetail.dnmdateofbirth as ""DOB"","
            lcSql = lcSql & " cldetail.cdpnmaddress1  as ""Add1"",cldetail.cdpnmaddress2   as ""Add2"","
            lcSql = lcSql & " cldetail.cdpnmaddress3  as ""Add3"",cldetail.cdpnmcity       as ""City"","
            lcSql = lcSql & " cldetail.cdpnmstate     as ""State"",to_char(cldetail.nnmpincode)   as ""PinCode"","
            lcSql = lcSql & " cldetail.cdpnmcountry   as ""Country"",cldetail.cdpnmtelephone1 as ""ResNo"","
            lcSql = lcSql & " cldetail.cdpnmfaxnumber as ""FaxNo"",cldetail.cdpnmmobile     as ""MobileNo"","
            lcSql = lcSql & " cldetail.cdpnomineeemail  as ""Email"",decode(cldetail.nminorflag,1,'Y','N')  as ""IsMinor"""
            lcSql = lcSql & " from tblclnomineeupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cdpnomineeflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=20"
            lcSql = lcSql & lcReportcond
            dtDpNominee = New DataTable
            dtDpNominee = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtDpNominee)

            lcSql = ""
            ' DP guardian details share the table and request type with the DP nominee query,
            ' filtered on cdpguardianflag instead.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cldetail.cdpguardianname as ""Name"",cldetail.cdpgurrelationship as ""Relation"","
            lcSql = lcSql & " cldetail.cdpgurpannumber as ""PanNo"",cldetail.dgurdateofbirth as ""DOB"","
            lcSql = lcSql & " cldetail.cdpguraddress1  as ""Add1"",cldetail.cdpguraddress2   as ""Add2"","
            lcSql = lcSql & " cldetail.cdpguraddress3  as ""Add3"",cldetail.cdpgurcity       as ""City"","
            lcSql = lcSql & " cldetail.cdpgurstate     as ""State"",to_char(cldetail.ngurpincode)   as ""PinCode"","
            lcSql = lcSql & " cldetail.cdpgurcountry   as ""Country"",cldetail.cdpgurtelephone1 as ""ResNo"","
            lcSql = lcSql & " cldetail.cdpgurfaxnumber as ""FaxNo"",cldetail.cdpgurmobile     as ""MobileNo"""
            lcSql = lcSql & " from tblclnomineeupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cdpguardianflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=20"
            lcSql = lcSql & lcReportcond
            dtDpGuardian = New DataTable
            dtDpGuardian = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtDpGuardian)

            lcSql = ""
            ' Authorisation type for type 21 requests whose cauthorisationchangeflag is 'Y'.
            ' cauthorizationtype is unqualified and is read from whichever of the two tables holds
            ' that column.
            lcSql = lcSql & " select tblclupdaterequest.ntrannumber,tblclupdaterequest.nreqtype,"
            lcSql = lcSql & " cauthorizationtype  as ""Authorization Type"" "
            lcSql = lcSql & " from tblcldetailsupdated cldetail,tblclupdaterequest"
            lcSql = lcSql & " where tblclupdaterequest.ntrannumber = cldetail.ntrannumber"
            lcSql = lcSql & " and tblclupdaterequest.ncommonclientnumber=cldetail.ncommonclientnumber"
            lcSql = lcSql & " and cldetail.cauthorisationchangeflag='Y'"
            lcSql = lcSql & " and tblclupdaterequest.nreqtype=21"
            lcSql = lcSql & lcReportcond
            dtAuthorization = New DataTable
            dtAuthorization = ModDataCall.LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lodataset.Tables.Add(dtAuthorization)

            ' Reached only after all tables have been added. Neither early return nor the
            ' exception path calls it.
            generalmodule.SetWorkingSet()

            ' The returned dataset is the class member itself. Later use of lodataset elsewhere in
            ' the class sees the same tables.
            Return lodataset

        Catch ex As Exception
            ' On any exception the handler runs and the function then ends without a Return, so
            ' the caller receives Nothing. Any tables added before the failure stay in lodataset.
            generalmodule.CatchOperations(ex, Nothing)

        End Try
    End Function

End Class
