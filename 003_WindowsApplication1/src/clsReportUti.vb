' Builds and runs two Oracle report queries over client master data, and returns the result as a
' DataTable. The first method lists clients with rejection dates in a date range, and the second
' lists clients whose tblutispecific form status is 'O' with a status date in that range. Each
' method follows the same sequence: escape the inputs, build an optional client filter, split the
' caller's extra conditions, and glue together a UNION of two SELECTs over the same columns. It
' then runs the SQL through LD_DataTable and records success in p_bRecordfound. Option Compare
' Text makes every string test below case-insensitive, so "screen", "CODE" or "AND" match too.
Option Compare Text
Imports Oracle.ManagedDataAccess.Types
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Partial Public Class clsReport
    ''' <summary>
    ''' Returns one row per client that has a tblutispecificrej date between p_cFromDate and
    ''' p_cTodate, or Nothing, or a single blank row when nothing matches. Only p_cFromDate,
    ''' p_cTodate, the client selection arguments, p_cReportcond, p_cOutputoption and the three
    ''' connection arguments affect the result. The caller should read p_bRecordfound after the call
    ''' to know whether the rows are real.
    ''' </summary>
    Public Function ComRptUti7(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, _
                                         ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, _
                                         ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, _
                                         ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim lostr() As String

        Dim lcstring As String = ""
        Dim lccondition As String = ""
        Dim llRecordfound As Boolean = False

        ' Doubling single quotes keeps the dates inside their SQL literals, for example O'X
        ' becomes O''X. The dates must be text in dd/mm/yyyy form, because the SQL parses them
        ' with that mask.
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")

        ' A zero p_nEntireClient narrows the report to part of the client list. Any other value
        ' leaves lccondition empty, so all clients pass.
        If p_nEntireClient = 0 Then
            If p_cClientSelection = "Alphabet" Then
                ' Both bounds must be non-blank. If either is blank, no name filter is added. The
                ' range includes both ends, so From "A" and To "C" keeps "A" and "C" but not "Cz",
                ' which sorts after "C".
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lccondition = lccondition & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lccondition = lccondition & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Code" Then
                ' Same inclusive range as the name filter, applied to cclientcode and compared as
                ' strings, so code "10" sorts before "9".
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lccondition = lccondition & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lccondition = lccondition & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Uds" Then
                ' p_cUdsstr is placed verbatim after " In ", so it must already be a parenthesised
                ' SQL list such as ('A1','B2'). A blank or "and" p_cUdscond keeps the listed
                ' codes. Any other value, for example "or", produces "cclientcode not  In
                ' ('A1','B2')" and excludes them.
                If p_cUdsstr.Trim <> "" Then
                    lccondition = lccondition & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    lccondition = lccondition & " In " & p_cUdsstr.Trim
                End If
            End If
        End If

        ' p_cReportcond must contain at least one "|". Part 0 is appended to the first SELECT and
        ' part 1 to the second. An empty or bar-free string yields one element, and lostr(1) then
        ' throws. Parts after the second are ignored. The client filter goes on both parts so the
        ' two halves of the UNION select the same clients.
        lostr = p_cReportcond.Split("|")
        lostr(0) = lostr(0) & lccondition
        lostr(1) = lostr(1) & lccondition

        ' The first SELECT covers account types 1, 3, 5 and 7. Its column names and order must
        ' match the second SELECT and the blank fallback row, because UNION pairs columns by
        ' position.
        lcstring = " select to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cAcdate,"
        lcstring = lcstring & " tblclmast.cclientcode as cFormno,"
        ' Oracle translate maps '-' to a space and drops % ~ ! , and the double quote, because the
        ' replacement list has only one character. "A-B, C" therefore becomes "A B C".
        lcstring = lcstring & " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientname,"
        ' getmaskstr returns SQL text for the e-mail column, keyed by "EMAIL". Its result is
        ' inserted directly before the alias, so it must be a valid column expression.
        lcstring = lcstring & getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as cEmailId,"
        ' For type 2 the branch code comes from tblcdslcldetails, for type 4 from
        ' tblnsdlcldetails, and for every other type from tblldcldpbank. In this half, types 1, 3,
        ' 5 and 7 all resolve to tblldcldpbank.
        lcstring = lcstring & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,"
        lcstring = lcstring & " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
        ' Shows the date from transaction 3 if present, else transaction 2, else transaction 1. A
        ' client with rows 1 and 2 therefore shows the date of row 2.
        lcstring = lcstring & " decode(tblutispecificrejC.Drrdate,null,decode(tblutispecificrejb.Drrdate,null,TO_CHAR(tblutispecificreja.Drrdate,'DD/MM/YYYY'),TO_CHAR(tblutispecificrejb.Drrdate,'DD/MM/YYYY')),TO_CHAR(tblutispecificrejc.Drrdate,'DD/MM/YYYY')) as cRejdate1,"
        lcstring = lcstring & " tblutispecific.CAGENTCODE as cTraineecode, "
        lcstring = lcstring & " tblutispecific.CEMPLOYEECODE as cSmcode, "
        lcstring = lcstring & getmaskstr("PAN", "tblClDetails.cPANNumber") & " as cPan "
        ' tblutispecificrej is joined three times under the aliases A, B and C, one per
        ' NTRANSACTIONNO 1, 2 and 3. This puts each rejection date in its own column on the same
        ' client row. tblldclchqprdet and tblldcldpbank are inner joins, and both are tied to it
        ' by cfirmnumber.
        lcstring = lcstring & " From tblclmast,tblcldetails,tblldcldetails,tblcdslcldetails,tblnsdlcldetails,tblldcldpbank,"
        lcstring = lcstring & " tblutispecific,tblutispecificrej tblutispecificrejA,tblutispecificrej tblutispecificrejB,tblutispecificrej tblutispecificrejC,tblldclchqprdet "
        lcstring = lcstring & " Where tblclmast.ncommonclientnumber = tblutispecificrejA.ncommonclientnumber(+) "
        lcstring = lcstring & " and tblutispecificrejA.NTRANSACTIONNO=1 "
        lcstring = lcstring & " And tblclmast.ncommonclientnumber = tblutispecificrejB.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblutispecificrejb.NTRANSACTIONNO(+)=2 "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber = tblutispecificrejC.ncommonclientnumber(+) "
        lcstring = lcstring & " and tblutispecificrejc.NTRANSACTIONNO(+)=3 "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblldclchqprdet.ncommonclientnumber "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcstring = lcstring & " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcstring = lcstring & " and tblclmast.cclientstatus<>'D' "
        lcstring = lcstring & " and tblclmast.naccounttype in (1,3,5,7) "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblutispecific.ncommonclientnumber(+)"

        ' A client passes if any one of its three rejection dates lies in the range, ends
        ' included. The to_char/to_date round trip drops the time of day, so a date stamped late
        ' on the To day still counts. lostr(0) follows the closing bracket, so its text must begin
        ' with a connector such as " and ".
        lcstring = lcstring & " and ((tblutispecificrejA.Drrdate is not null and ( to_date(to_char(tblutispecificrejA.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and  to_date(to_char(tblutispecificrejA.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') ) )"
        lcstring = lcstring & "   or (tblutispecificrejb.Drrdate is not null and ( to_date(to_char(tblutispecificrejb.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and  to_date(to_char(tblutispecificrejb.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy')))"
        lcstring = lcstring & "   or (tblutispecificrejc.Drrdate is not null and ( to_date(to_char(tblutispecificrejc.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and  to_date(to_char(tblutispecificrejc.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy'))))" & lostr(0)

        ' The second SELECT covers account types 2, 4 and 6. Here tblldcldpbank is an outer join
        ' and tblldclchqprdet is absent, so clients without those rows still appear. UNION also
        ' drops rows that are exact duplicates across or within the halves.
        lcstring = lcstring & " union select to_char(tblclmast.DACCOUNTOPENDON,'dd/mm/yyyy') as cAcdate,"
        lcstring = lcstring & " tblclmast.cclientcode as cFormno,"
        lcstring = lcstring & " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientname,"
        lcstring = lcstring & getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as cEmailId,"
        lcstring = lcstring & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,"
        lcstring = lcstring & " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
        lcstring = lcstring & " decode(tblutispecificrejC.Drrdate,null,decode(tblutispecificrejb.Drrdate,null,TO_CHAR(tblutispecificreja.Drrdate,'DD/MM/YYYY'),TO_CHAR(tblutispecificrejb.Drrdate,'DD/MM/YYYY')),TO_CHAR(tblutispecificrejc.Drrdate,'DD/MM/YYYY')) as cRejdate1,"
        lcstring = lcstring & " tblutispecific.CAGENTCODE as cTraineecode, "
        lcstring = lcstring & " tblutispecific.CEMPLOYEECODE as cSmcode, "
        lcstring = lcstring & getmaskstr("PAN", "tblClDetails.cPANNumber") & " as cPan "
        lcstring = lcstring & " From tblclmast,tblcldetails,tblcdslcldetails,tblnsdlcldetails,tblldcldpbank,"
        lcstring = lcstring & " tblutispecific,tblutispecificrej tblutispecificrejA,tblutispecificrej tblutispecificrejB,tblutispecificrej tblutispecificrejC "
        lcstring = lcstring & " Where tblclmast.ncommonclientnumber = tblutispecificrejA.ncommonclientnumber(+) "
        lcstring = lcstring & " and tblutispecificrejA.NTRANSACTIONNO=1 "
        lcstring = lcstring & " And tblclmast.ncommonclientnumber = tblutispecificrejB.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblutispecificrejb.NTRANSACTIONNO(+)=2 "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber = tblutispecificrejC.ncommonclientnumber(+) "
        lcstring = lcstring & " and tblutispecificrejc.NTRANSACTIONNO(+)=3 "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber(+) "
        lcstring = lcstring & " and tblclmast.naccounttype in (2,4,6) "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblutispecific.ncommonclientnumber(+)"
        lcstring = lcstring & " and ((tblutispecificrejA.Drrdate is not null and ( to_date(to_char(tblutispecificrejA.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and  to_date(to_char(tblutispecificrejA.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') ) )"
        lcstring = lcstring & "   or (tblutispecificrejb.Drrdate is not null and ( to_date(to_char(tblutispecificrejb.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and  to_date(to_char(tblutispecificrejb.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy')))"
        lcstring = lcstring & "   or (tblutispecificrejc.Drrdate is not null and ( to_date(to_char(tblutispecificrejc.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and  to_date(to_char(tblutispecificrejc.Drrdate,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy'))))" & lostr(1)

        ' This status test sits after lostr(1), so it applies to the second SELECT even when
        ' lostr(1) is empty. The first SELECT has the same test in its own WHERE.
        lcstring = lcstring & " and tblclmast.cclientstatus<>'D' "
        ' Ordering by the alias sorts the combined UNION result, not just the second half.
        lcstring = lcstring & " Order by cFormno"

        lodata = New DataTable
        ' LD_DataTable runs the SQL with the caller's credentials and reports problems through
        ' lcErrormsg. The code below treats a Nothing result the same as an empty table.
        lodata = LD_DataTable(lcstring, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

        ' Both a failed query and an empty result show the same message and clear the flag.
        llRecordfound = True
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        ElseIf lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        End If

        If llRecordfound = False Then

            ' Only screen output gets a substitute one-row table from dual, with the same aliases
            ' filled with spaces, so the display has one blank row with every expected column. For
            ' other output options the method returns Nothing or the empty table as it stands.
            If p_cOutputoption = "Screen" Then
                lcstring = " select ' ' as cAcdate,"
                lcstring = lcstring & " ' ' as cFormno,"
                lcstring = lcstring & " ' ' as cClientname,"
                lcstring = lcstring & " ' ' as cEmailId,"
                lcstring = lcstring & " ' ' as cBranchCode,"
                lcstring = lcstring & " ' ' as cStatus, "
                lcstring = lcstring & " ' ' as cRejdate1,"
                lcstring = lcstring & " ' ' as cTraineecode, "
                lcstring = lcstring & " ' ' as cSmcode, "
                lcstring = lcstring & " ' ' as cPan from dual "

                lodata = New DataTable
                lodata = LD_DataTable(lcstring, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)


            End If

        End If

        ' p_bRecordfound is the only signal that separates real data from the blank placeholder
        ' row, because both arrive as a table with rows.
        Me.p_bRecordfound = llRecordfound

        Return lodata

    End Function
    ''' <summary>
    ''' Returns clients whose tblutispecific row has cformstatus 'O' and a DSTATUSDATE between
    ''' p_cFromDate and p_cTodate, using the same filters, split conditions, fallback row and
    ''' p_bRecordfound handling as ComRptUti7. Only the selected columns, the joins and the date
    ''' test differ.
    ''' </summary>
    Public Function ComRptUti8(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, _
                                         ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, _
                                         ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, _
                                         ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim lostr() As String

        Dim lcstring As String = ""
        Dim lccondition As String = ""
        Dim llRecordfound As Boolean = False

        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")

        ' Builds the same client filter as ComRptUti7: a name or code range needing both bounds,
        ' or the p_cUdsstr list with "not" unless p_cUdscond is blank or "and".
        If p_nEntireClient = 0 Then
            If p_cClientSelection = "Alphabet" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lccondition = lccondition & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lccondition = lccondition & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Code" Then
                If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                    lccondition = lccondition & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                    lccondition = lccondition & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                End If
            ElseIf p_cClientSelection = "Uds" Then
                If p_cUdsstr.Trim <> "" Then
                    lccondition = lccondition & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                    lccondition = lccondition & " In " & p_cUdsstr.Trim
                End If
            End If
        End If

        ' Part 0 of p_cReportcond goes to the types 1, 3, 5, 7 SELECT and part 1 to the types 2,
        ' 4, 6 SELECT. A missing "|" makes lostr(1) throw here too.
        lostr = p_cReportcond.Split("|")
        lostr(0) = lostr(0) & lccondition
        lostr(1) = lostr(1) & lccondition

        lcstring = ""
        lcstring = " select tblclmast.cclientcode as cFormno,"
        lcstring = lcstring & " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientname, "
        lcstring = lcstring & getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as cEmailId, "
        ' Each masked column is produced by getmaskstr with its own key, "PAN" or "MOBILE", and
        ' placed before its alias.
        lcstring = lcstring & getmaskstr("PAN", "tblcldetails.cpannumber") & " as cpannumber, "
        lcstring = lcstring & getmaskstr("MOBILE", "tblcldetails.cmobilenumber") & " as cmobilenumber,"
        lcstring = lcstring & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,"
        lcstring = lcstring & " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
        ' This half yields twelve columns: the database function's output and the fixed text 'On
        ' Hold' both come out under the alias cStatus. The second SELECT repeats them in the same
        ' order so the UNION lines up.
        lcstring = lcstring & " 'On Hold' as cStatus, "
        lcstring = lcstring & " to_char(tblutispecific.DSTATUSDATE,'dd/mm/yyyy') as cStatusdt,"
        lcstring = lcstring & " tblutispecific.CAGENTCODE as cTraineecode, "
        lcstring = lcstring & " tblutispecific.CEMPLOYEECODE as cSmcode, "
        ' CREMARKS goes through the same translate as the client name, so dashes become spaces and
        ' % ~ ! , " are removed.
        lcstring = lcstring & " translate(tblutispecific.CREMARKS,'-%~!,""',' ')  as Cremark"

        ' As in the rejection report, this half inner-joins tblldcldpbank and tblldclchqprdet on
        ' the client number and matches their cfirmnumber.
        lcstring = lcstring & " From tblclmast,tblcldetails,tblldcldetails,tblcdslcldetails,tblnsdlcldetails,tblldcldpbank,"
        lcstring = lcstring & " tblutispecific,tblldclchqprdet "
        lcstring = lcstring & " Where tblclmast.ncommonclientnumber =tblcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+) "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+) "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblldclchqprdet.ncommonclientnumber "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcstring = lcstring & " and tblldcldpbank.cfirmnumber  = tblldclchqprdet.cfirmnumber "
        lcstring = lcstring & " and tblclmast.cclientstatus<>'D' "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblutispecific.ncommonclientnumber(+)"
        ' Only rows whose tblutispecific status code is 'O' are kept, and this half has no
        ' date-table aliases.
        lcstring = lcstring & " and tblutispecific.cformstatus='O' "

        lcstring = lcstring & " and tblclmast.naccounttype in (1,3,5,7) "

        ' The time of day in DSTATUSDATE is dropped before comparing, so any status set on the
        ' From or To day is included. Rows with no status date never match.
        lcstring = lcstring & " and ((tblutispecific.DSTATUSDATE  is not null and ( to_date(to_char(tblutispecific.DSTATUSDATE ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and  to_date(to_char(tblutispecific.DSTATUSDATE ,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') ) ))" & lostr(0)

        ' The types 2, 4, 6 half outer-joins tblldcldpbank and omits tblldclchqprdet, as in
        ' ComRptUti7.
        lcstring = lcstring & " union select tblclmast.cclientcode as cFormno,"
        lcstring = lcstring & " translate(tblclmast.cclientname,'-%~!,""',' ') as cClientname,"
        lcstring = lcstring & getmaskstr("EMAIL", "tblcldetails.CEMAILADDRESS") & " as cEmailId, "
        lcstring = lcstring & getmaskstr("PAN", "tblcldetails.cpannumber") & " as cpannumber, "
        lcstring = lcstring & getmaskstr("MOBILE", "tblcldetails.cmobilenumber") & " as cmobilenumber,"
        lcstring = lcstring & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,"
        lcstring = lcstring & " zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as cStatus, "
        lcstring = lcstring & " 'On Hold' as cStatus, "
        lcstring = lcstring & " to_char(tblutispecific.DSTATUSDATE,'dd/mm/yyyy') as cStatusdt,"
        lcstring = lcstring & " tblutispecific.CAGENTCODE as cTraineecode, "
        lcstring = lcstring & " tblutispecific.CEMPLOYEECODE as cSmcode, "
        lcstring = lcstring & " translate(tblutispecific.CREMARKS,'-%~!,""',' ')  as Cremark"
        lcstring = lcstring & " From tblclmast,tblcldetails,tblcdslcldetails,tblnsdlcldetails,tblldcldpbank,"
        lcstring = lcstring & " tblutispecific "
        lcstring = lcstring & " Where tblclmast.ncommonclientnumber =tblcldetails.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+) "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+) "
        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber(+) "

        lcstring = lcstring & " and tblclmast.ncommonclientnumber =tblutispecific.ncommonclientnumber(+)"
        lcstring = lcstring & " and tblutispecific.cformstatus='O' "

        lcstring = lcstring & " and tblclmast.naccounttype in (2,4,6) "

        lcstring = lcstring & " and ((tblutispecific.DSTATUSDATE  is not null and ( to_date(to_char(tblutispecific.DSTATUSDATE ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') and  to_date(to_char(tblutispecific.DSTATUSDATE ,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & p_cTodate & "','dd/mm/yyyy') ) ))" & lostr(1)

        ' Applies the 'D' status exclusion to the second SELECT after lostr(1), before the ORDER
        ' BY that sorts the whole UNION by cFormno.
        lcstring = lcstring & " and tblclmast.cclientstatus<>'D' "
        lcstring = lcstring & " Order by cFormno"

        lodata = New DataTable
        ' Runs through LD_DataTable with the caller's credentials. A Nothing or empty result is
        ' handled below exactly as in ComRptUti7.
        lodata = LD_DataTable(lcstring, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)


        llRecordfound = True
        If lodata Is Nothing Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        ElseIf lodata.Rows.Count <= 0 Then
            XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            llRecordfound = False
        End If

        If llRecordfound = False Then

            ' The blank row repeats the eleven column aliases with a single cStatus, and is built
            ' only for screen output.
            If p_cOutputoption = "Screen" Then
                lcstring = " select ' ' as cFormno,"
                lcstring = lcstring & " ' ' as cClientname,"
                lcstring = lcstring & " ' ' as cEmailId,"
                lcstring = lcstring & " ' ' as cpannumber,"
                lcstring = lcstring & " ' ' as cmobilenumber,"
                lcstring = lcstring & " ' ' as cBranchCode,"
                lcstring = lcstring & " ' ' as cStatus, "
                lcstring = lcstring & " ' ' as cStatusdt,"
                lcstring = lcstring & " ' ' as cTraineecode, "
                lcstring = lcstring & " ' ' as cSmcode, "
                lcstring = lcstring & " ' '  as Cremark from dual "

                lodata = New DataTable
                lodata = LD_DataTable(lcstring, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)


            End If

        End If

        ' p_bRecordfound is set false whenever the real query returned nothing, even when the
        ' blank placeholder row is returned.
        Me.p_bRecordfound = llRecordfound

        Return lodata

    End Function


End Class
