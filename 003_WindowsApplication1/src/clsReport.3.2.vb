' Builds two Oracle client-account reports as SQL text, runs them and returns the rows as a
' DataTable. Each method first turns the client selection (a name range, a code range or an IN
' list) into an extra WHERE fragment. It then adds the caller's report condition and date range
' and passes the finished string, with the caller's credentials, to LD_DataTable. When nothing
' comes back, both methods show a message and, for screen output, swap in a single row of blank
' columns so a grid still gets its layout. The outcome goes to p_bRecordfound, and the returned
' table is also left in lodata. Option Compare Text makes every VB string comparison in the file
' ignore case, including the selection names, "and" and "Screen".
Option Compare Text

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors

Partial Public Class clsReport

    ''' <summary>
    ''' The report layout depends on gCompanyinfo(16). Company "0002" gets a union of two
    ''' account-type groups with rejection, franking and branch details. Every other company gets an
    ''' inward-register listing. p_cReportcond is used only in the 0002 layout, and there it must
    ''' hold two fragments separated by "|".
    ''' </summary>
    Public Function ComRptUti5(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, _
                p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, _
                p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable
        Dim lcQuery As String
        Dim lcClientstr As String
        lcClientstr = ""

        Dim lbret As Boolean
        lbret = False
        ' Single quotes are doubled so each date stays one SQL literal, and a Nothing date becomes
        ' an empty string first. Oracle parses both dates as dd/mm/yyyy, so any other format fails
        ' when the query runs.
        p_cFromDate = If(p_cFromDate, "").Replace("'", "''")
        p_cTodate = If(p_cTodate, "").Replace("'", "''")

        ' lcClientstr stays empty when p_nEntireClient is nonzero or the selection matches no
        ' case. The report then covers every client in the date range.
        If p_nEntireClient = 0 Then
            Select Case p_cClientSelection
                Case "Alphabet"
                    ' Both bounds must be non-blank, otherwise no name filter is added. With "A"
                    ' and "C" the fragment is " and ( tblclmast.cclientname >= 'A' and
                    ' tblclmast.cclientname <= 'C' ) ". The bounds are inclusive string
                    ' comparisons in the database, so a name such as "CAT", which sorts after "C",
                    ' is excluded.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcClientstr = lcClientstr & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcClientstr = lcClientstr & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                Case "Code"
                    ' Same inclusive range as above, on client code. Codes compare as strings, so
                    ' '10' sorts before '9'.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcClientstr = lcClientstr & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcClientstr = lcClientstr & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                Case "Uds"
                    ' p_cUdsstr is inserted verbatim after " In ", so it must already be a
                    ' parenthesised SQL list such as ('A1','B2'). A blank or "and" condition gives
                    ' IN. Any other value, for example "or", gives NOT IN.
                    If p_cUdsstr.Trim <> "" Then
                        lcClientstr = lcClientstr & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcClientstr = lcClientstr & " In " & p_cUdsstr.Trim
                    End If
            End Select
        End If
        Dim strsplit As String()

        If gCompanyinfo(16) = "0002" Then
            ' part 0 is appended to the first union member and part 1 to the second. The client
            ' filter is added to both parts so each member is restricted the same way. With no "|"
            ' in p_cReportcond, strsplit(1) does not exist and this throws.
            strsplit = p_cReportcond.Split("|")

            strsplit(0) = strsplit(0) + lcClientstr
            strsplit(1) = strsplit(1) + lcClientstr

            ' First member: account types 1, 3, 5 and 7. Its select list sets the column names of
            ' the whole union.
            lcQuery = " select to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as ""Acdate"","
            lcQuery = lcQuery + " tblclmast.cclientcode as ""Formno"","
            ' Oracle translate maps '-' to a space and drops %, ~, !, comma and double quote,
            ' because the target string has only one character. For example, 'A-B, C' becomes 'A B
            ' C'.
            lcQuery = lcQuery + " translate(tblclmast.cclientname,'-%~!,""',' ') as ""ClientName"", "
            lcQuery = lcQuery + getmaskstr("PAN", "tblClDetails.cPANNumber") & " as ""Panno"","
            lcQuery = lcQuery + " tblutispecific.CACCOUNTCATEGORY as ""Chcklist"","
            lcQuery = lcQuery + getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as ""EmailId"","
            lcQuery = lcQuery + " tblutispecific.CEMPLOYEECODE as ""SMcode"","
            ' A non-breaking space, chr(160), is prefixed to the employee name. SendDate and
            ' ReceiveDate get the same prefix.
            lcQuery = lcQuery + " chr(160) || tblempmaster.cempname as ""SMname"","
            lcQuery = lcQuery + " tblutispecific.CAGENTCODE  as ""Traineecode"","
            ' Types 2 and 4 would take the CDSL and NSDL branch code, and anything else takes
            ' tblldcldpbank. In this member (types 1, 3, 5, 7) the default always applies.
            lcQuery = lcQuery + " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as ""BranchCode"","
            lcQuery = lcQuery + " zensatro.fn_branchrejectstatus(tblclmast.cclientcode,tblclmast.ncommonclientnumber) as ""Frmstatus"","
            lcQuery = lcQuery + " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as ""Status"", "
            lcQuery = lcQuery + " chr(160) || to_char(tblfranking.DSENDDATE, 'dd/mm/yyyy') as ""SendDate"","
            lcQuery = lcQuery + " chr(160) || to_char(tblfranking.DRECEIVEDDATE, 'dd/mm/yyyy') as ""ReceiveDate"","
            ' Only the first 11 characters of fn_reasonstatus are kept, and the result is
            ' right-padded with spaces to exactly 11.
            lcQuery = lcQuery + " RPAD(SUBSTR(zensatro.fn_reasonstatus(tblclmast.ncommonclientnumber),1,11),11,' ') as ""StatusDate"","
            ' For form status 'R', Reason uses the comma list of rejection comments from tbltemp.
            ' Otherwise it uses the remarks, translated as above, with spaces dropped as well.
            ' Trailing commas are trimmed and the regex keeps the text after the last comma.
            ' Because listagg sorts the comments, rejections "Photo" and "Address" aggregate to
            ' "Address,Photo" and yield "Photo".
            lcQuery = lcQuery + " regexp_substr(rtrim(decode(tblutispecific.cformstatus,"
            lcQuery = lcQuery + " 'R',"
            lcQuery = lcQuery + " tbltemp.rejreason,"
            lcQuery = lcQuery + " translate(tblutispecific.CREMARKS, '-%~!,"" ', ' ')),','),'[^,]+$') as ""Reason"","
            ' drrdate is the latest rejection-return date for the client. It is converted to text
            ' implicitly before the trim and regex, so its shown format follows the session's date
            ' settings.
            lcQuery = lcQuery + " regexp_substr(rtrim(tbltemp.drrdate,','),'[^,]+$') as ""RrDate"","
            lcQuery = lcQuery + " tblutispecific.caccounttype as ""Account type"""

            lcQuery = lcQuery + " From tblclmast,tblcldetails,tblldcldetails,tblldcldpbank,tblutispecific,tblcdslcldetails,tblnsdlcldetails,tblempmaster,tblfranking,tblldclchqprdet,"
            ' tbltemp aggregates tblutispecificrej per client: all special comments joined in
            ' sorted order, plus the latest drrdate. It is outer-joined, so clients with no
            ' rejection rows still appear, with a null reason and a null return date.
            lcQuery = lcQuery + "(select  tblclmast.ncommonclientnumber as ncommonclientnumber,"
            lcQuery = lcQuery + " listagg(tblutispecificrej.cspecialcomment, ',') within group (order by tblutispecificrej.cspecialcomment) as rejreason ,"
            lcQuery = lcQuery + "  max(tblutispecificrej.drrdate) as dRrdate "
            lcQuery = lcQuery + "   From tblutispecificrej, tblclmast "
            lcQuery = lcQuery + "  Where tblclmast.ncommonclientnumber = tblutispecificrej.ncommonclientnumber "
            lcQuery = lcQuery + " group by tblclmast.ncommonclientnumber) tbltemp"
            lcQuery = lcQuery + " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
            lcQuery = lcQuery + " And tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+)"
            lcQuery = lcQuery + " And tblclmast.ncommonclientnumber =  tbltemp.ncommonclientnumber(+)"
            ' tblldclchqprdet and tblldcldpbank are joined without (+), so a client missing either
            ' row is left out of this member. The firm-number tests also require tblldcldetails
            ' and tblldcldpbank to share the cheque row's firm.
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber = tblldclchqprdet.ncommonclientnumber  "
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber "
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
            lcQuery = lcQuery + " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber "
            lcQuery = lcQuery + " and tblldcldpbank.cfirmnumber = tblldclchqprdet.cfirmnumber "
            lcQuery = lcQuery + " and tblclmast.naccounttype in (1,3,5,7) "
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber =tblfranking.ncommonclientnumber(+)"
            lcQuery = lcQuery + " and tblutispecific.cemployeecode=tblempmaster.cempcode(+)    "
            ' A client qualifies if the account was opened in the range or its latest
            ' rejection-return date falls in it. trunc and the to_char/to_date round trip drop the
            ' time, so both bounds are inclusive whole days. strsplit(0) follows the parenthesised
            ' OR, so it is ANDed with the whole test.
            lcQuery = lcQuery + " and ((trunc(tblclmast.DACCOUNTOPENDON) >= to_date('" + p_cFromDate + "','dd/mm/yyyy') and  trunc(tblclmast.DACCOUNTOPENDON)<= to_date('" + p_cTodate + "','dd/mm/yyyy') )"
            lcQuery = lcQuery + " or (to_date(to_char(tbltemp.drrdate, 'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" + p_cFromDate + "', 'dd/mm/yyyy') and "
            lcQuery = lcQuery + " to_date(to_char(tbltemp.drrdate, 'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" + p_cTodate + "', 'dd/mm/yyyy'))) " + strsplit(0)
            ' Clients with status 'D' are excluded from both members.
            lcQuery = lcQuery + " and tblclmast.cclientstatus<>'D' "
            ' For branch logins, Branchfilter restricts the common branch code. It is added before
            ' the union keyword, so it binds to this member only.
            If gLoginType = LoginType.Branch Then
                lcQuery = lcQuery + Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            ' UNION rather than UNION ALL, so duplicate rows across the two members collapse into
            ' one.
            lcQuery = lcQuery + " union select to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as ""Acdate"","
            lcQuery = lcQuery + " tblclmast.cclientcode as ""Formno"","
            lcQuery = lcQuery + " translate(tblclmast.cclientname,'-%~!,""',' ') as ""ClientName"","
            lcQuery = lcQuery + getmaskstr("PAN", "tblClDetails.cPANNumber") & " as ""Panno"","
            lcQuery = lcQuery + " tblutispecific.CACCOUNTCATEGORY as ""Chcklist"","
            lcQuery = lcQuery + getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as ""EmailId"","
            lcQuery = lcQuery + " tblutispecific.CEMPLOYEECODE as ""SMcode"","
            lcQuery = lcQuery + " chr(160) || tblempmaster.cempname as ""SMname"","
            lcQuery = lcQuery + " tblutispecific.CAGENTCODE  as ""Traineecode"","
            lcQuery = lcQuery + " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as ""BranchCode"","
            lcQuery = lcQuery + " zensatro.fn_branchrejectstatus(tblclmast.cclientcode,tblclmast.ncommonclientnumber) as ""FrmStatus"","
            lcQuery = lcQuery + "  zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as ""Status"", "
            lcQuery = lcQuery + " chr(160) || to_char(tblfranking.DSENDDATE, 'dd/mm/yyyy') as ""SendDate"","
            lcQuery = lcQuery + " chr(160) || to_char(tblfranking.DRECEIVEDDATE, 'dd/mm/yyyy') as ""ReceiveDate"","
            lcQuery = lcQuery + " RPAD(SUBSTR(zensatro.fn_reasonstatus(tblclmast.ncommonclientnumber),1,11),11,' ') as ""StatusDate"","
            lcQuery = lcQuery + " regexp_substr(rtrim(decode(tblutispecific.cformstatus,"
            lcQuery = lcQuery + " 'R',"
            lcQuery = lcQuery + " tbltemp.rejreason,"
            lcQuery = lcQuery + " translate(tblutispecific.CREMARKS, '-%~!,"" ', ' ')),','),'[^,]+$') as ""Reason"","
            lcQuery = lcQuery + " regexp_substr(rtrim(tbltemp.drrdate,','),'[^,]+$') as ""RrDate"","
            lcQuery = lcQuery + " tblutispecific.caccounttype as ""Account type"""
            ' Second member: account types 2, 4 and 6. It has no tblldcldetails or cheque-row
            ' join, and tblldcldpbank is outer-joined, so clients without a bank row are kept.
            lcQuery = lcQuery + " From tblclmast,tblcldetails,tblldcldpbank,tblutispecific,tblcdslcldetails,tblempmaster,tblfranking,tblnsdlcldetails,"
            lcQuery = lcQuery + "(select  tblclmast.ncommonclientnumber as ncommonclientnumber,"
            lcQuery = lcQuery + " listagg(tblutispecificrej.cspecialcomment, ',') within group (order by tblutispecificrej.cspecialcomment) as rejreason ,"
            lcQuery = lcQuery + "  max(tblutispecificrej.drrdate) as dRrdate "
            lcQuery = lcQuery + "   From tblutispecificrej, tblclmast "
            lcQuery = lcQuery + "  Where tblclmast.ncommonclientnumber = tblutispecificrej.ncommonclientnumber "
            lcQuery = lcQuery + " group by tblclmast.ncommonclientnumber) tbltemp"
            lcQuery = lcQuery + " Where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
            lcQuery = lcQuery + " And tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+)"
            lcQuery = lcQuery + " And tblclmast.ncommonclientnumber =  tbltemp.ncommonclientnumber(+)"
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber = tblldcldpbank.ncommonclientnumber(+) "
            lcQuery = lcQuery + " and tblclmast.naccounttype in (2,4,6) "
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
            lcQuery = lcQuery + " and tblclmast.ncommonclientnumber =tblfranking.ncommonclientnumber(+)"
            lcQuery = lcQuery + " and tblutispecific.cemployeecode=tblempmaster.cempcode(+)    "
            lcQuery = lcQuery + " and ((trunc(tblclmast.DACCOUNTOPENDON) >= to_date('" + p_cFromDate + "','dd/mm/yyyy') and  trunc(tblclmast.DACCOUNTOPENDON)<= to_date('" + p_cTodate + "','dd/mm/yyyy') )"
            lcQuery = lcQuery + " or (to_date(to_char(tbltemp.drrdate, 'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" + p_cFromDate + "', 'dd/mm/yyyy') and "
            ' strsplit(1) carries the second condition part plus the client filter for this
            ' member.
            lcQuery = lcQuery + " to_date(to_char(tbltemp.drrdate, 'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" + p_cTodate + "', 'dd/mm/yyyy')))" + strsplit(1)
            lcQuery = lcQuery + " and tblclmast.cclientstatus<>'D' "
            If gLoginType = LoginType.Branch Then
                lcQuery = lcQuery + Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
        Else
            ' Other companies get the inward-register layout. Here only the client filter is
            ' applied; p_cReportcond is not read.
            lcQuery = ""

            ' Rows come from tblclientinward entries of document type 1 that match a master client
            ' by code, with the entry date in range.
            lcQuery = lcQuery + " select tblclientinward.nserialno as ""Serial No"",tblclientinward.dentrydate as ""Entry Date"",tblclientinward.cclientcode as ""Client Code"","
            lcQuery = lcQuery + " trim(tblclientinward.cclientfirstname)||' '||trim(tblclientinward.cclientmiddlename)||' '||trim(tblclientinward.cclientlastname) as ""Client Name"","
            lcQuery = lcQuery + " tblclientinward.cbranchcode as ""Branch Code"",tblclientinward.cmaker, "
            lcQuery = lcQuery + getmaskstr("EMAIL", "tblclientinward.cemailaddress") & " as ""Email Address"", "
            lcQuery = lcQuery + getmaskstr("MOBILE", "tblclientinward.cmobilenumber") & " as ""Mobile Number"","
            ' Status codes I, A, V, T and R map to words, and any other code gives null. Status
            ' Date takes the date that fits the status. For 'R' it is the latest entry date among
            ' the client's inward rows flagged 'O'.
            lcQuery = lcQuery + " decode(trim(tblclientinward.cclientstatus),'I','In-Active','A','Active','V','Verified','T','Transmitted','R','Rejected') as ""Client Status"","
            lcQuery = lcQuery + " decode(trim(tblclientinward.cclientstatus),'I',tblclientinward.dentrydate,'A',tblclmast.daccountopendon,'V',tblclmast.dverifydate,'T',tblclmast.dtransmitdate,'R',(select max(ciw.dentrydate) from tblclientinward ciw where ciw.cioflag='O' and ciw.cclientcode=tblclientinward.cclientcode)) as ""Status Date"" "
            lcQuery = lcQuery + " from tblclientinward ,tblclmast"
            lcQuery = lcQuery + " where tblclientinward.cclientcode=tblclmast.cclientcode "
            lcQuery = lcQuery + " and tblclientinward.cdoctype=1"
            lcQuery = lcQuery + " and ( to_date(to_char(tblclientinward.dentrydate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" + p_cFromDate + "','dd/mm/yyyy') and  to_date(to_char(tblclientinward.dentrydate,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" + p_cTodate + "','dd/mm/yyyy') ) " + lcClientstr
            If gLoginType = LoginType.Branch Then
                lcQuery = lcQuery + Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            ' Adds master clients that have no tblclientinward row at all and were opened in the
            ' range. They get serial 0 and a null entry date, since Oracle treats '' as null. A
            ' union takes its names from the first select, so these aliases are ignored, but the
            ' column order must match.
            lcQuery = lcQuery + " union select 0 as nserialno,"
            lcQuery = lcQuery + " to_date('','dd/mm/yyyy') as dentrydate,tblclmast.cclientcode,tblclmast.cclientname,"
            lcQuery = lcQuery + " tblclmast.ccommonbranchcode,tblclmast.cmaker, "
            lcQuery = lcQuery + getmaskstr("EMAIL", "tblcldetails.cemailaddress") & " as cemailaddress , "
            lcQuery = lcQuery + getmaskstr("MOBILE", "tblcldetails.cmobilenumber") & " AS cmobilenumber ,"
            lcQuery = lcQuery + " decode(trim(tblclmast.cclientstatus),'I','In-Active','A','Active','V','Verified','T','Transmitted','R','Rejected') as cclientstatus,"
            ' Here 'R' and unknown statuses give a null status date.
            lcQuery = lcQuery + " decode(trim(tblclmast.cclientstatus),'I',tblclmast.daccountopendon,'A',tblclmast.daccountopendon,'V',tblclmast.dverifydate,'T',tblclmast.dtransmitdate) as cstatusdate"
            lcQuery = lcQuery + " from tblclmast, tblcldetails "
            lcQuery = lcQuery + " where tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber "
            lcQuery = lcQuery + " and tblclmast.cclientcode  not in (select tblclientinward.cclientcode from tblclientinward) "
            lcQuery = lcQuery + " and ( to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" + p_cFromDate + "','dd/mm/yyyy') and  to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" + p_cTodate + "','dd/mm/yyyy') ) " + lcClientstr
            If gLoginType = LoginType.Branch Then
                lcQuery = lcQuery + Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            ' Sorting by serial descending puts inward entries first and the serial-0 master-only
            ' rows after all positive serials.
            lcQuery = lcQuery + " order by ""Serial No"" desc"
        End If

        lodata = New DataTable
        ' The query runs with the caller's credentials. A Nothing result and a zero-row result are
        ' both treated as no data below.
        lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        lbret = True
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbret = False

        ElseIf lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbret = False

        End If
        If lbret = False Then
            ' For screen output, a one-row table of blanks from dual replaces the result, so the
            ' grid still gets named columns. Those names follow the company-0002 columns. Other
            ' output options return the Nothing or empty table as it is.
            If p_cOutputoption = "Screen" Then
                lcQuery = " select ' ' as ""Acdate"","
                lcQuery = lcQuery + " ' ' as ""Formno"","
                lcQuery = lcQuery + " ' ' as ""ClientName"","
                lcQuery = lcQuery + " ' ' as ""Panno"","
                lcQuery = lcQuery + " ' ' as ""Chcklist"","
                lcQuery = lcQuery + " ' ' as ""EmailId"","
                lcQuery = lcQuery + " ' ' as ""SMcode"","
                lcQuery = lcQuery + " ' '  as ""Traineecode"","
                lcQuery = lcQuery + " ' ' as ""BranchCode"","
                lcQuery = lcQuery + " ' ' as ""Frmstatus"","
                lcQuery = lcQuery + " ' ' as ""Status"", "
                lcQuery = lcQuery + " ' ' as ""Statusdate"","
                lcQuery = lcQuery + " ' ' as ""Reason"", ' ' as ""Rrdate"" from dual "


                lodata = New DataTable
                lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            End If
        End If

        ' p_bRecordfound stays False even when the blank placeholder row is returned, so callers
        ' can tell that the row holds no data.
        p_bRecordfound = lbret
        Return lodata


    End Function
    ''' <summary>
    ''' Produces a per-client timeline. It holds the inward date, up to three rejection and
    ''' rejection-return dates, the franking send and receive dates and the transmit date, with
    ''' blank ' ' TAT columns in between. This layout does not depend on the company setting.
    ''' </summary>
    Public Function ComRptUti6(p_cdpid As String, p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, _
              p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, _
              p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable
        Dim lcQuery As String
        Dim lcClientstr As String
        lcQuery = ""
        lcClientstr = ""

        Dim lbret As Boolean
        lbret = False
        ' Every "|" is removed so the whole condition applies to the single query. For example, '
        ' and a=1 | and b=2' becomes ' and a=1  and b=2'.
        p_cReportcond = p_cReportcond.Replace("|", "")
        ' Quotes are doubled as in ComRptUti5, and the dates must again be dd/mm/yyyy text.
        p_cFromDate = If(p_cFromDate, "").Replace("'", "''")
        p_cTodate = If(p_cTodate, "").Replace("'", "''")
        ' The same name, code and IN/NOT IN client selection as in ComRptUti5.
        If p_nEntireClient = 0 Then
            Select Case p_cClientSelection
                Case "Alphabet"
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcClientstr = lcClientstr & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcClientstr = lcClientstr & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                Case "Code"
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcClientstr = lcClientstr & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcClientstr = lcClientstr & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                Case "Uds"
                    If p_cUdsstr.Trim <> "" Then
                        lcClientstr = lcClientstr & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcClientstr = lcClientstr & " In " & p_cUdsstr.Trim
                    End If
            End Select
        End If
        ' The report condition follows the client filter, and both are appended after the closing
        ' parenthesis of the date test. Each fragment must therefore start with a connector such
        ' as "and", or be empty.
        lcClientstr += p_cReportcond
        ' cLdclient shows the own code only for transmitted ('T') clients, and a blank otherwise.
        lcQuery = " select decode(tblclmast.cclientstatus,'T',tblldcldetails.COWNCODE,' ') as cLdclient,"
        lcQuery = lcQuery + " tblldcldpdetails.cdpcode as cDpcode, "
        lcQuery = lcQuery + " tblclmast.cclientcode as cFormno, "
        lcQuery = lcQuery + " to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cInwarddate,"
        lcQuery = lcQuery + " ' ' as cInwardTat, "
        ' Three aliases of tblutispecificrej pick transaction numbers 1, 2 and 3, placing the
        ' first three rejections side by side.
        lcQuery = lcQuery + " to_char(tblutispecificrejA.Drejectiondate,'dd/mm/yyyy') as cRejdate1,"
        lcQuery = lcQuery + " ' ' as cRejected1Tat, "
        lcQuery = lcQuery + " to_char(tblutispecificrejA.Drrdate,'dd/mm/yyyy') as cRejretdate1,"
        lcQuery = lcQuery + " to_char(tblutispecificrejb.Drejectiondate,'dd/mm/yyyy') as cRejdate2,"
        lcQuery = lcQuery + " ' ' as cRejected2Tat,to_char(tblutispecificrejB.Drrdate,'dd/mm/yyyy')  as cRejretdate2,"
        lcQuery = lcQuery + " to_char(tblutispecificrejc.Drejectiondate,'dd/mm/yyyy')   as cRejdate3,"
        lcQuery = lcQuery + " ' ' as cRejected3Tat,to_char(tblutispecificrejc.Drrdate,'dd/mm/yyyy')  as cRejretdate3,"
        ' cAcopendate is taken from the transmit date, not from the account-opened date.
        lcQuery = lcQuery + " to_char(tblfranking.DSENDDATE,'dd/mm/yyyy') as cSenddate  , to_char(tblfranking.DRECEIVEDDATE,'dd/mm/yyyy') as cReceiveddate,' ' as cFrankingtat,to_char(tblclmast.DTRANSMITDATE,'dd/mm/yyyy')  as cAcopendate,' ' as cAcopentat"
        lcQuery = lcQuery + " From tblclmast,tblcldetails,tblutispecific,tblldcldpdetails,tblldcldetails,tblutispecificrej tblutispecificrejA,tblutispecificrej tblutispecificrejB,tblutispecificrej tblutispecificrejC,tblfranking"
        ' Every join is an outer join. Writing (+) on the constant tests (ntrannumber=1,
        ' Ntransactionno=1/2/3) keeps a client that lacks that row, with nulls in its columns.
        ' Without the (+) there, those tests would drop such clients.
        lcQuery = lcQuery + " Where tblclmast.ncommonclientnumber = tblldcldpdetails.ncommonclientnumber(+) "
        lcQuery = lcQuery + " and tblldcldpdetails.ntrannumber(+)=1 "
        lcQuery = lcQuery + " And tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
        lcQuery = lcQuery + " And tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber(+)"
        lcQuery = lcQuery + " And tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber(+)"
        lcQuery = lcQuery + " And tblclmast.ncommonclientnumber = tblutispecificrejA.ncommonclientnumber(+)"
        lcQuery = lcQuery + " and tblutispecificrejA.Ntransactionno(+)=1 "
        lcQuery = lcQuery + " And tblclmast.ncommonclientnumber = tblutispecificrejB.ncommonclientnumber(+)"
        lcQuery = lcQuery + " and tblutispecificrejB.Ntransactionno(+)=2 "
        lcQuery = lcQuery + " and tblclmast.ncommonclientnumber = tblutispecificrejC.ncommonclientnumber(+) "
        lcQuery = lcQuery + " and tblutispecificrejC.Ntransactionno(+)=3 "
        lcQuery = lcQuery + " and tblclmast.ncommonclientnumber =tblfranking.ncommonclientnumber(+)"
        ' Only the opened date is tested, by whole day, with both bounds inclusive.
        lcQuery = lcQuery + " and ( to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" + p_cFromDate + "','dd/mm/yyyy') and  to_date(to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" + p_cTodate + "','dd/mm/yyyy') ) " + lcClientstr
        lcQuery = lcQuery + " and tblclmast.cclientstatus<>'D' "
        ' Rows are ordered by client code, which is string order.
        lcQuery = lcQuery + " Order by tblclmast.CCLIENTCODE"
        lodata = New DataTable
        ' As in ComRptUti5, a Nothing result and a zero-row result both count as no data.
        lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        lbret = True
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbret = False

        ElseIf lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbret = False

        End If
        If lbret = False Then
            ' The screen placeholder has the same 18 column names as the real query, so the grid
            ' layout matches either way.
            If p_cOutputoption = "Screen" Then
                lcQuery = " select ' ' as cLdclient,"
                lcQuery = lcQuery + " ' ' as cDpcode, "
                lcQuery = lcQuery + " ' ' as cFormno, "
                lcQuery = lcQuery + " ' ' as cInwarddate,"
                lcQuery = lcQuery + " ' ' as cInwardTat, "
                lcQuery = lcQuery + " ' ' as cRejdate1,"
                lcQuery = lcQuery + " ' ' as cRejected1Tat, "
                lcQuery = lcQuery + " ' ' as cRejretdate1,"
                lcQuery = lcQuery + " ' ' as cRejdate2,"
                lcQuery = lcQuery + " ' ' as cRejected2Tat,' '  as cRejretdate2,"
                lcQuery = lcQuery + " ' '   as cRejdate3,"
                lcQuery = lcQuery + " ' ' as cRejected3Tat,' '  as cRejretdate3,"
                lcQuery = lcQuery + " ' ' as cSenddate  , ' ' as cReceiveddate,' ' as cFrankingtat,' '  as cAcopendate,' ' as cAcopentat from dual"

                lodata = New DataTable
                lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            End If
        End If

        ' False here also covers the case where the placeholder row is returned.
        p_bRecordfound = lbret
        Return lodata
    End Function
End Class
