' Builds one Oracle SQL statement from a report name, runs it with the caller's credentials
' through LD_DataTable and returns the rows as a DataTable. p_cCondition picks the branch: two UCC
' listings, two audit trails of client modification requests, three cheque, receipt and journal
' reconciliations that read tables across the cmldlink database link, and a stamp-duty listing for
' any other name. Option Compare Text makes the tests on those names ignore letter case. Date
' ranges are applied only when p_CheckState is "0", and the dates arrive as dd/mm/yyyy strings
' spliced into the SQL. After the query runs, an empty or missing result shows a message box, and
' p_bRecordfound, which lives outside the method, tells callers whether rows came back.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports DevExpress.XtraReports.UI
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports DevExpress.Export.Xl
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraEditors


Partial Public Class clsReport

    ''' <summary>
    ''' Of the parameters, the method reads p_cCondition, p_CheckState, p_cFromDate, p_cTodate,
    ''' p_modifynoString and the three connection values. The dates must be dd/mm/yyyy text or
    ''' Oracle's to_date raises an error, which ends up in the Catch block. p_modifynoString is used
    ''' only by the client-wise audit branch and must not be Nothing there, because .Trim is called
    ''' on it. When an exception is handled, execution reaches End Function without a Return, so the
    ''' caller receives Nothing.
    ''' </summary>
    Public Function StockHoldingRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String,   _
                                       ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cAccountType As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String, ByVal p_modifynoString As String) As DataTable

        ' Each branch resets this to an empty string before appending, so only the text of the
        ' selected branch reaches LD_DataTable.
        Dim lcQuery As String = ""
        Dim lcCdsCodes As String = ""
        ' Set to True once the query has run and cleared again when the result is Nothing or has
        ' no rows; its final value is copied into p_bRecordfound.
        Dim llRecordFound As Boolean = False

        ' Errors from building the query are caught here as well as errors from running it. For
        ' example, gcFinancialyear.Substring(0, 4) throws when that string is shorter than four
        ' characters, and .Trim throws on a Nothing p_modifynoString.
        Try
            ' Doubling each single quote keeps a date string inside its SQL literal, since both
            ' dates are later wrapped in '...'. The IsNot Nothing guard avoids calling Replace on
            ' Nothing. p_modifynoString gets the same doubling where it is used; no other
            ' parameter is spliced into the SQL.
            If p_cFromDate IsNot Nothing Then p_cFromDate = p_cFromDate.Replace("'", "''")
            If p_cTodate IsNot Nothing Then p_cTodate = p_cTodate.Replace("'", "''")

            ' With Option Compare Text, a differently cased name such as "bse ucc report" still
            ' selects this branch. The three tables are inner-joined on ncommonclientnumber, so a
            ' client lacking a row in either details table is left out. Only clients whose export
            ' flag column holds 'Y' are listed.
            If p_cCondition = "BSE UCC Report" Then
                lcQuery = ""
                lcQuery &= " select tblclmast.cclientname as ""Client Name"","
                lcQuery &= "        tblldcldetails.CTERMINALID  as ""UCC code"","
                lcQuery &= "        tblcldetails.cpannumber as ""Pan Number"","
                lcQuery &= "        tblcldetails.cmobilenumber as ""Mobile Number"","
                lcQuery &= "        tblcldetails.cemailaddress as ""Email Address"" "
                lcQuery &= "    from tblclmast,tblcldetails,tblldcldetails"
                lcQuery &= "  where tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber"
                lcQuery &= "    and tblcldetails.ncommonclientnumber=tblldcldetails.ncommonclientnumber"
                lcQuery &= "    and tblldcldetails.cbseuccexport='Y'"
                ' Any value other than "0" skips the date range entirely, and every flagged client
                ' is listed whatever its account-open date.
                If p_CheckState = "0" Then
                    ' Round-tripping daccountopendon through to_char and to_date with 'dd/mm/yyyy'
                    ' drops its time part, so both bounds are inclusive whole days. An account
                    ' opened late in the evening of the to-date still matches, because it compares
                    ' as that day's midnight.
                    lcQuery &= " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') "
                    lcQuery &= " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & p_cTodate & "','dd/mm/yyyy') ) "
                End If




            ElseIf p_cCondition = "NSE UCC Report" Then
                ' Same columns, joins and date filter as the previous branch, but it tests the
                ' other export flag column; a column change in one usually belongs in both. The
                ' first column here has no AS keyword, which Oracle accepts for a column alias.
                lcQuery = ""
                lcQuery &= " select tblclmast.cclientname ""Client Name"","
                lcQuery &= " tblldcldetails.CTERMINALID  as ""UCC code"","
                lcQuery &= " tblcldetails.cpannumber as ""Pan Number"","
                lcQuery &= " tblcldetails.cmobilenumber as ""Mobile Number"","
                lcQuery &= " tblcldetails.cemailaddress as ""Email Address"" "
                lcQuery &= " from tblclmast,tblcldetails,tblldcldetails"
                lcQuery &= " where tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber"
                lcQuery &= " and tblcldetails.ncommonclientnumber=tblldcldetails.ncommonclientnumber"
                lcQuery &= " and tblldcldetails.cnseuccexport='Y'"
                ' As in the previous branch, the range applies only when p_CheckState is "0" and
                ' compares whole days of daccountopendon.
                If p_CheckState = "0" Then
                    lcQuery &= " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & p_cFromDate & "','dd/mm/yyyy') "
                    lcQuery &= " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & p_cTodate & "','dd/mm/yyyy') ) "
                End If

            ElseIf p_cCondition = "Client Wise Audit Report" Then

                ' Lists the status history of modification requests for one terminal id, given in
                ' p_modifynoString. Two SELECTs are joined with UNION ALL inside an outer SELECT
                ' so that one ORDER BY can sort both halves by their shared "Audit Date" alias.
                lcQuery = ""

                ' The wrapping SELECT * is what lets the ORDER BY at the end refer to the quoted
                ' alias "Audit Date" produced by both inner halves.
                lcQuery = lcQuery & " select * "
                lcQuery = lcQuery & "   from ( "
                ' The first half takes only the entry from tblclupdateaudit where the status went
                ' from a single blank to 'A'. The two rejection columns are constant spaces
                ' because this half has no rejection data. UNION ALL needs the same number and
                ' order of columns as the second half, so adding a column here means adding one
                ' there too.
                lcQuery = lcQuery & "   select distinct tblaudit.cpcrrequestno as ""PCRNo"", "
                lcQuery = lcQuery & "                         tblldcldetails.cterminalid as ""UCC Code"", "
                lcQuery = lcQuery & "                         to_char(tblaudit.dmoddate, "
                lcQuery = lcQuery & "                                 'DD-MM-YYYY HH12:MI:SS AM') as ""Audit Date"", "
                lcQuery = lcQuery & "                         tblaudit.cmachineip as ""Audit IP"", "
                lcQuery = lcQuery & "                         tblclrequestdesc.crequestdesc as ""Request Type"","
                ' decode maps each one-letter flag to a label, and any flag not listed falls to
                ' 'UnKnown'; for example 'S' becomes 'Scan Verified' and 'Z' becomes 'UnKnown'.
                ' The same list appears in the second half and in the modification audit branch,
                ' where 'C' and 'F' are added and 'X' reads 'Discard', so label changes must be
                ' made in each place.
                lcQuery = lcQuery & "                         decode(tblaudit.newcstatusflag, "
                lcQuery = lcQuery & "                                'A', "
                lcQuery = lcQuery & "                                'Punched', "
                lcQuery = lcQuery & "                                'R', "
                lcQuery = lcQuery & "                                'Rejected', "
                lcQuery = lcQuery & "                                'S', "
                lcQuery = lcQuery & "                                'Scan Verified', "
                lcQuery = lcQuery & "                                'D', "
                lcQuery = lcQuery & "                                'Dispatch', "
                lcQuery = lcQuery & "                                'U', "
                lcQuery = lcQuery & "                                'Received', "
                lcQuery = lcQuery & "                                'V', "
                lcQuery = lcQuery & "                                'Verified At H.O.', "
                lcQuery = lcQuery & "                                'E', "
                lcQuery = lcQuery & "                                'Physical Doc Rejected', "
                lcQuery = lcQuery & "                                'T', "
                lcQuery = lcQuery & "                                'Updated in LD/DP', "
                lcQuery = lcQuery & "                                'B', "
                lcQuery = lcQuery & "                                'Verified At Branch', "
                lcQuery = lcQuery & "                                'X', "
                lcQuery = lcQuery & "                                'Discarded', "
                lcQuery = lcQuery & "                                'UnKnown') as ""Status"", "

                lcQuery = lcQuery & "                         ' ' as ""Rejection Reason"", "
                lcQuery = lcQuery & "                         ' ' as ""Reject Remark"", "
                lcQuery = lcQuery & "                         tblaudit.cusername as ""EmpCode"" "
                ' tblclupdateaudit is aliased tblaudit, and tblclupdaterequestaudit is joined
                ' through tblclupdate by ntrannumber to reach the request description in
                ' tblclrequestdesc. DISTINCT collapses the repeated combinations produced when a
                ' transaction has several rows in either audit table.
                lcQuery = lcQuery & "           from tblclupdateaudit tblaudit,tblclupdaterequestaudit,tblclrequestdesc, "
                lcQuery = lcQuery & "                tblclupdate, "
                lcQuery = lcQuery & "                tblldcldetails "
                ' The generic old-differs-from-new test is narrowed further down to the
                ' blank-to-'A' change, so this half yields the punching entry only.
                lcQuery = lcQuery & "          where tblaudit.oldcstatusflag <> tblaudit.newcstatusflag "
                lcQuery = lcQuery & "            and tblaudit.ntrannumber = tblclupdate.ntrannumber "
                lcQuery = lcQuery & "            and tblclupdaterequestaudit.ntrannumber = tblclupdate.ntrannumber "
                lcQuery = lcQuery & "            and tblclupdaterequestaudit.nreqtype = tblclrequestdesc.nrequestno"
                ' The (+) makes tblldcldetails the optional side, but the cterminalid comparison
                ' after it carries no (+). A transaction therefore appears only when a detail row
                ' with exactly that terminal id exists.
                lcQuery = lcQuery & "            and tblclupdate.ncommonclientnumber = "
                lcQuery = lcQuery & "                tblldcldetails.ncommonclientnumber(+) "
                ' Both sides are trimmed, the column in SQL and the parameter in VB, so padding on
                ' either side does not stop a match. Quotes in the parameter are doubled so the
                ' value stays inside its literal.
                lcQuery = lcQuery & "            and trim(tblldcldetails.cterminalid) = '" & p_modifynoString.Trim.Replace("'", "''") & "' "
                lcQuery = lcQuery & "            and tblaudit.newcstatusflag = 'A' "
                lcQuery = lcQuery & "            and tblaudit.oldcstatusflag = ' ' "
                lcQuery = lcQuery & "         union all "
                ' The second half reads every status change recorded in tblclupdaterequestaudit,
                ' which is also aliased tblaudit here. It takes PCRNo from tblclupdate instead of
                ' the audit row, and it fills the rejection columns for rejected statuses.
                lcQuery = lcQuery & "         select distinct tblclupdate.cpcrrequestno as ""PCRNo"", "
                lcQuery = lcQuery & "                         tblldcldetails.cterminalid as ""UCC Code"", "
                lcQuery = lcQuery & "                         to_char(tblaudit.dmoddate, "
                lcQuery = lcQuery & "                                 'DD-MM-YYYY HH12:MI:SS AM') as ""Audit Date"", "
                lcQuery = lcQuery & "                         tblaudit.cmachineip as ""Audit IP"", "
                lcQuery = lcQuery & "                         tblclrequestdesc.crequestdesc as ""Request Type"","
                lcQuery = lcQuery & "                         decode(tblaudit.newcstatusflag, "
                lcQuery = lcQuery & "                                'A', "
                lcQuery = lcQuery & "                                'Punched', "
                lcQuery = lcQuery & "                                'R', "
                lcQuery = lcQuery & "                                'Rejected', "
                lcQuery = lcQuery & "                                'S', "
                lcQuery = lcQuery & "                                'Scan Verified', "
                lcQuery = lcQuery & "                                'D', "
                lcQuery = lcQuery & "                                'Dispatch', "
                lcQuery = lcQuery & "                                'U', "
                lcQuery = lcQuery & "                                'Received', "
                lcQuery = lcQuery & "                                'V', "
                lcQuery = lcQuery & "                                'Verified At H.O.', "
                lcQuery = lcQuery & "                                'E', "
                lcQuery = lcQuery & "                                'Physical Doc Rejected', "
                lcQuery = lcQuery & "                                'B', "
                lcQuery = lcQuery & "                                'Verified At Branch', "
                lcQuery = lcQuery & "                                'T', "
                lcQuery = lcQuery & "                                'Updated in LD/DP', "
                lcQuery = lcQuery & "                                'X', "
                lcQuery = lcQuery & "                                'Discarded', "
                lcQuery = lcQuery & "                                'UnKnown') as ""Status"", "
                ' The rejection reason is shown only when the new flag is 'R' or 'E'; any other
                ' flag, such as 'V', gives a single space. The remark column below follows the
                ' same rule.
                lcQuery = lcQuery & "                         decode(tblaudit.newcstatusflag, "
                lcQuery = lcQuery & "                                'R', "
                lcQuery = lcQuery & "                                tblaudit.newcrejectionreason, "
                lcQuery = lcQuery & "                                'E', "
                lcQuery = lcQuery & "                                tblaudit.newcrejectionreason, "
                lcQuery = lcQuery & "                                ' ') as ""Rejection Reason"", "
                lcQuery = lcQuery & "                         decode(tblaudit.newcstatusflag, "
                lcQuery = lcQuery & "                                'R', "
                lcQuery = lcQuery & "                                tblaudit.cnewcrejectremark, "
                lcQuery = lcQuery & "                                'E', "
                lcQuery = lcQuery & "                                tblaudit.cnewcrejectremark, "
                lcQuery = lcQuery & "                                ' ') as ""Reject Remark"", "
                lcQuery = lcQuery & "                         tblaudit.cusername as ""EmpCode"" "
                ' tblclupdaterequestaudit appears twice, once as tblaudit and once under its own
                ' name. Each is matched to tblclupdate by ntrannumber, so n audit rows times m
                ' request rows are produced before DISTINCT removes identical ones.
                lcQuery = lcQuery & "           from tblclupdaterequestaudit tblaudit,tblclupdaterequestaudit,tblclrequestdesc, "
                lcQuery = lcQuery & "                tblclupdate, "
                lcQuery = lcQuery & "                tblldcldetails "
                lcQuery = lcQuery & "          where tblaudit.oldcstatusflag <> tblaudit.newcstatusflag "
                lcQuery = lcQuery & "            and tblaudit.ntrannumber = tblclupdate.ntrannumber "
                lcQuery = lcQuery & "            and tblclupdaterequestaudit.ntrannumber = tblclupdate.ntrannumber "
                lcQuery = lcQuery & "            and tblclupdaterequestaudit.nreqtype = tblclrequestdesc.nrequestno"
                lcQuery = lcQuery & "            and tblclupdate.ncommonclientnumber = "
                lcQuery = lcQuery & "                tblldcldetails.ncommonclientnumber(+) "
                ' The terminal-id filter is repeated in this half because each side of the UNION
                ' ALL is filtered on its own.
                lcQuery = lcQuery & "            and trim(tblldcldetails.cterminalid) = '" & p_modifynoString.Trim.Replace("'", "''") & "' "
                lcQuery = lcQuery & "       ) "
                ' "Audit Date" is text that starts with the day, so sorting it as text would be
                ' wrong. For example, '05-01-…' would sort before '20-12-…' of the previous year.
                ' Converting it back with the same mask sorts by real date and time, and the AM/PM
                ' part keeps the times within a day in order.
                lcQuery = lcQuery & "  order by to_date(""Audit Date"", 'DD-MM-YYYY HH12:MI:SS AM')  "

            ElseIf p_cCondition = "Modification Audit Report" Then


                ' Gives one row per modification transaction in tblclupdate with its current
                ' status from tblclupdaterequest. For each stage (punched, verified at branch,
                ' verified at head office, updated, rejected, discarded) it adds the latest
                ' timestamp and the user, taken from inline views over the audit tables.
                lcQuery = ""
                lcQuery = lcQuery & "     select distinct tblclupdate.ntrannumber ""TranNumber"","
                lcQuery = lcQuery & "               tblclupdate.nserialno ""Inward No"" ,"
                lcQuery = lcQuery & "                tblclupdate.cpcrrequestno ""Modify Number"","
                lcQuery = lcQuery & "                tblclrequestdesc.crequestdesc as ""RequestType"","
                lcQuery = lcQuery & "               tblldcldetails.CTERMINALID  as ""UCC code"","
                lcQuery = lcQuery & "               tblclmast.cclientname ""ClientName"","
                lcQuery = lcQuery & "                tblclupdate.cbranchcode ""BranchCode"" ,"
                ' The status comes from the request's current CSTATUSFLAG, not from an audit row,
                ' so it shows where the request stands now.
                lcQuery = lcQuery & "       decode(tblclupdaterequest.CSTATUSFLAG, "
                lcQuery = lcQuery & "              'A', "
                lcQuery = lcQuery & "              'Punched', "
                lcQuery = lcQuery & "              'R', "
                lcQuery = lcQuery & "              'Rejected', "
                lcQuery = lcQuery & "              'S', "
                lcQuery = lcQuery & "              'Scan Verified', "
                lcQuery = lcQuery & "              'D', "
                lcQuery = lcQuery & "              'Dispatch', "
                lcQuery = lcQuery & "              'U', "
                lcQuery = lcQuery & "              'Received', "
                lcQuery = lcQuery & "              'V', "
                lcQuery = lcQuery & "              'Verified At H.O.', "
                lcQuery = lcQuery & "              'E', "
                lcQuery = lcQuery & "              'Physical Doc Rejected', "
                lcQuery = lcQuery & "              'T', "
                lcQuery = lcQuery & "              'Updated in LD/DP', "
                lcQuery = lcQuery & "              'C', "
                lcQuery = lcQuery & "              'Call Confirm', "
                lcQuery = lcQuery & " 'B', "
                lcQuery = lcQuery & "'Verified At Branch' ,"
                lcQuery = lcQuery & "               'F' ,"
                lcQuery = lcQuery & "               'Call Reject',"
                lcQuery = lcQuery & "'X','Discard',"
                lcQuery = lcQuery & "              'UnKnown') as ""Status"", "
                ' Each stage column is 'DD-MM-YYYY HH12:MI:SS AM,user'. When the stage view has no
                ' row for the transaction, the outer join supplies nulls. Oracle concatenates null
                ' as empty text, so the column then shows just ','.
                lcQuery = lcQuery & "                to_char(max(tblauditPunched.dmoddate),"
                lcQuery = lcQuery & "                        'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
                lcQuery = lcQuery & "                trim(tblauditPunched.cusername) as ""PunchedDate"","

                lcQuery = lcQuery & "                to_char(max(tblauditVerifiedatbranch.dmoddate),"
                lcQuery = lcQuery & "                        'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
                lcQuery = lcQuery & "                trim(tblauditVerifiedatbranch.cusername) as ""VerifiedDateAtBranch"","

                lcQuery = lcQuery & "                to_char(max(tblauditVerified.dmoddate),"
                lcQuery = lcQuery & "                        'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
                lcQuery = lcQuery & "                trim(tblauditVerified.cusername) as ""VerifiedDateAtHO"","
                lcQuery = lcQuery & "                to_char(max(tblauditUpdated.dmoddate),"
                lcQuery = lcQuery & "                        'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
                lcQuery = lcQuery & "                trim(tblauditUpdated.cusername)  as ""UpdatedDate"","
                lcQuery = lcQuery & "                                to_char(max(tblauditreject.dmoddate),"
                lcQuery = lcQuery & "                        'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
                lcQuery = lcQuery & "                trim(tblauditreject.Cusername)  as ""RejectedDate"","
                ' The reject remark comes from the latest 'R' row chosen by the tblauditreject
                ' view, and it is also listed in the GROUP BY.
                lcQuery = lcQuery & "                tblauditreject.cnewcrejectremark as ""Rejection Remark"","
                lcQuery = lcQuery & "                to_char(max(tblauditDiscarded.dmoddate),"
                lcQuery = lcQuery & "                        'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
                lcQuery = lcQuery & "                trim(tblauditDiscarded.cusername)  as ""DiscardDate"","
                ' The discard remark is read from the request row itself, not from the discard
                ' audit view.
                lcQuery = lcQuery & "                tblclupdaterequest.cdiscardremark as ""DiscardRemark"""

                lcQuery = lcQuery & "  from tblclupdate,"
                lcQuery = lcQuery & "       tblclupdaterequest,"
                lcQuery = lcQuery & "       tblclrequestdesc,"
                lcQuery = lcQuery & "       tblldcldetails,"
                lcQuery = lcQuery & "       tblclmast,"
                ' tblclupdateaudit is joined directly and outer-joined by ntrannumber, mainly so
                ' that the date range below can test its dmoddate. It repeats each transaction
                ' once per audit entry, and DISTINCT with the GROUP BY folds those repeats away.
                lcQuery = lcQuery & "       tblcldetails,  tblclupdateaudit,"
                lcQuery = lcQuery & "       tblaccounttype,"
                ' Punched stage: the latest 'A' timestamp per transaction and user, among entries
                ' whose old flag is blank or null. A constant row with ntrannumber 0 and a null
                ' date is appended from dual; only a transaction numbered 0 can join to it.
                lcQuery = lcQuery & "       (select ntrannumber,"
                lcQuery = lcQuery & "               max(dmoddate) as dmoddate,"
                lcQuery = lcQuery & "               tblclupdateaudit.cusername, 'A' as cstatus"

                lcQuery = lcQuery & "          from tblclupdateaudit"
                ' In Oracle, trimming an all-space string yields null, so this test passes both a
                ' single-blank old flag and a null one.
                lcQuery = lcQuery & "         where Trim(tblclupdateaudit.oldcstatusflag) Is null"
                lcQuery = lcQuery & "           and tblclupdateaudit.newcstatusflag = 'A'"
                lcQuery = lcQuery & "         group by ntrannumber, cusername"
                lcQuery = lcQuery & "        union all"
                lcQuery = lcQuery & "        select 0 as ntrannumber,"
                lcQuery = lcQuery & "               null as dmoddate,"
                lcQuery = lcQuery & "               ' ' as cusername,"
                lcQuery = lcQuery & "               'A' as cstatus"
                lcQuery = lcQuery & "          from dual) tblauditPunched,"

                ' Verified-at-branch stage: only the 'B' rows at the latest 'B' timestamp of each
                ' transaction are kept. For example, entries at 10:00 by one user and 11:00 by
                ' another leave only the 11:00 row. If two users share the latest timestamp, both
                ' rows remain and the transaction is split into two groups.
                lcQuery = lcQuery & "       (select distinct ntrannumber, dmoddate, cusername ,'B' as cstatus"
                lcQuery = lcQuery & "          from (select tblclupdateaudit.ntrannumber,"
                lcQuery = lcQuery & "                       tblclupdateaudit.dmoddate,"
                lcQuery = lcQuery & "                       tblclupdateaudit.cusername,"
                ' The analytic MAX over a partition by ntrannumber puts the transaction's newest
                ' timestamp on every row without collapsing the rows, so the outer WHERE can pick
                ' the matching ones.
                lcQuery = lcQuery & "                       max(dmoddate) over(partition by ntrannumber) maxdmoddate"

                lcQuery = lcQuery & "                  from tblclupdateaudit"
                lcQuery = lcQuery & "                 where tblclupdateaudit.newcstatusflag = 'B'"
                lcQuery = lcQuery & "                   )"
                lcQuery = lcQuery & "         where dmoddate = maxdmoddate"
                lcQuery = lcQuery & "        union all"
                lcQuery = lcQuery & "        select 0 as ntrannumber,"
                lcQuery = lcQuery & "               null as dmoddate,"
                lcQuery = lcQuery & "               ' ' as cusername,"
                lcQuery = lcQuery & "              'B' as cstatus"
                lcQuery = lcQuery & "          from dual"
                ' This ORDER BY only orders the inline view by ntrannumber; the final row order
                ' comes from the outer query's ORDER BY.
                lcQuery = lcQuery & "         order by 1) tblauditVerifiedatbranch,"

                ' Verified-at-head-office stage, built the same way as the branch view but over
                ' 'V' rows.
                lcQuery = lcQuery & "       (select distinct ntrannumber, dmoddate, cusername ,'V' as cstatus"
                lcQuery = lcQuery & "          from (select tblclupdateaudit.ntrannumber,"
                lcQuery = lcQuery & "                       tblclupdateaudit.dmoddate,"
                lcQuery = lcQuery & "                       tblclupdateaudit.cusername,"
                lcQuery = lcQuery & "                       max(dmoddate) over(partition by ntrannumber) maxdmoddate"

                lcQuery = lcQuery & "                  from tblclupdateaudit"
                lcQuery = lcQuery & "                 where tblclupdateaudit.newcstatusflag = 'V'"
                lcQuery = lcQuery & "                   )"
                lcQuery = lcQuery & "         where dmoddate = maxdmoddate"
                lcQuery = lcQuery & "        union all"
                lcQuery = lcQuery & "        select 0 as ntrannumber,"
                lcQuery = lcQuery & "               null as dmoddate,"
                lcQuery = lcQuery & "               ' ' as cusername,"
                lcQuery = lcQuery & "              'V' as cstatus"
                lcQuery = lcQuery & "          from dual"
                lcQuery = lcQuery & "         order by 1) tblauditVerified,"
                ' Reject stage reads tblclupdaterequestaudit instead of tblclupdateaudit, and it
                ' also carries the reason and remark of the latest 'R' row per transaction.
                lcQuery = lcQuery & "       (select distinct ntrannumber,"
                lcQuery = lcQuery & "                        dmoddate,"
                lcQuery = lcQuery & "                        cusername,"
                lcQuery = lcQuery & "                        newcrejectionreason,"
                lcQuery = lcQuery & "                        cnewcrejectremark, 'R' as cstatus"
                lcQuery = lcQuery & "          from (select tblclupdaterequestaudit.ntrannumber,"
                lcQuery = lcQuery & "                       tblclupdaterequestaudit.dmoddate,"
                lcQuery = lcQuery & "                       tblclupdaterequestaudit.cusername,"
                lcQuery = lcQuery & "                       tblclupdaterequestaudit.newcrejectionreason,"
                lcQuery = lcQuery & "                       tblclupdaterequestaudit.cnewcrejectremark,"
                lcQuery = lcQuery & "                       max(dmoddate) over(partition by ntrannumber) maxdmoddate"

                lcQuery = lcQuery & "                  from tblclupdaterequestaudit"
                lcQuery = lcQuery & "                 where tblclupdaterequestaudit.newcstatusflag = 'R'"
                lcQuery = lcQuery & "                   )"
                lcQuery = lcQuery & "         where dmoddate = maxdmoddate"
                lcQuery = lcQuery & "        union all"
                lcQuery = lcQuery & "        select 0 as ntrannumber,"
                lcQuery = lcQuery & "               null as dmoddate,"
                lcQuery = lcQuery & "               ' ' as cusername,"
                lcQuery = lcQuery & "               ' ' as newcrejectionreason,"
                ' Blank reason and remark in the dual row keep the column count equal to the first
                ' part of the UNION ALL.
                lcQuery = lcQuery & "               ' ' as cnewcrejectremark , 'R' as cstatus"
                lcQuery = lcQuery & "          from dual) tblauditreject,"


                ' Updated stage, built like the other stage views, keeping the latest 'T' row of
                ' each transaction.
                lcQuery = lcQuery & "       (select distinct ntrannumber, dmoddate, cusername ,'T' as cstatus"
                lcQuery = lcQuery & "          from (select tblclupdateaudit.ntrannumber,"
                lcQuery = lcQuery & "                       tblclupdateaudit.dmoddate,"
                lcQuery = lcQuery & "                       tblclupdateaudit.cusername,"
                lcQuery = lcQuery & "                       max(dmoddate) over(partition by ntrannumber) maxdmoddate"
                lcQuery = lcQuery & "                  from tblclupdateaudit"
                lcQuery = lcQuery & "                 where tblclupdateaudit.newcstatusflag = 'T')"
                lcQuery = lcQuery & "         where dmoddate = maxdmoddate"
                lcQuery = lcQuery & "        union all"
                lcQuery = lcQuery & "        select 0 as ntrannumber,"
                lcQuery = lcQuery & "               null as dmoddate,"
                lcQuery = lcQuery & "               ' ' as cusername,"
                lcQuery = lcQuery & "               'T' as cstatus"
                lcQuery = lcQuery & "          from dual"
                lcQuery = lcQuery & "         order by 1) tblauditUpdated,"

                ' Discard stage over 'X' rows; the inner SELECT has an extra cstatus column that
                ' the outer SELECT does not pass on.
                lcQuery = lcQuery & "     (select distinct ntrannumber, dmoddate, cusername , 'X' as cstatus"
                lcQuery = lcQuery & "          from (select tblclupdateaudit.ntrannumber,"
                lcQuery = lcQuery & "                       tblclupdateaudit.dmoddate,"
                lcQuery = lcQuery & "                       tblclupdateaudit.cusername"
                lcQuery = lcQuery & "                       ,'X' as cstatus,"
                lcQuery = lcQuery & "                       max(dmoddate) over(partition by ntrannumber) maxdmoddate"

                lcQuery = lcQuery & "                  from tblclupdateaudit"
                lcQuery = lcQuery & "                 where tblclupdateaudit.newcstatusflag = 'X'"
                lcQuery = lcQuery & "                )"
                lcQuery = lcQuery & "         where dmoddate = maxdmoddate"
                lcQuery = lcQuery & "        union all"
                lcQuery = lcQuery & "        select 0 as ntrannumber,"
                lcQuery = lcQuery & "               null as dmoddate,"
                lcQuery = lcQuery & "               ' ' as cusername,"
                lcQuery = lcQuery & "              'X' as cstatus"
                lcQuery = lcQuery & "          from dual"
                lcQuery = lcQuery & "        order by 1) tblauditDiscarded"
                ' Client master, request, request description, client details and account type are
                ' inner joins, so a transaction missing any of them is dropped. Every (+) join on
                ' a stage view or tblldcldetails keeps the transaction even when that side has no
                ' row.
                lcQuery = lcQuery & " where tblclupdate.ncommonclientnumber = tblclmast.ncommonclientnumber"
                lcQuery = lcQuery & "   and tblclupdate.ncommonclientnumber = tblclupdaterequest.ncommonclientnumber"
                lcQuery = lcQuery & "   and tblclupdate.ntrannumber = tblclupdaterequest.ntrannumber"
                lcQuery = lcQuery & "   and tblclupdaterequest.nreqtype = tblclrequestdesc.nrequestno"
                ' The terminal details are matched on both client number and firm number, each
                ' marked (+), so a client without details for that firm still appears with an
                ' empty UCC code.
                lcQuery = lcQuery & "   and tblclupdate.ncommonclientnumber =tblldcldetails.ncommonclientnumber(+)"
                lcQuery = lcQuery & "   and tblclupdate.cfirmnumber = tblldcldetails.cfirmnumber(+)"
                lcQuery = lcQuery & "   and tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber"
                lcQuery = lcQuery & "  and tblclupdate.ntrannumber = tblclupdateaudit.ntrannumber(+)"
                lcQuery = lcQuery & "   and tblclupdate.ntrannumber = tblauditPunched.ntrannumber(+)"
                lcQuery = lcQuery & "   and tblclupdate.ntrannumber = tblauditVerifiedatbranch.ntrannumber(+)"
                lcQuery = lcQuery & "   and tblclupdate.ntrannumber = tblauditVerified.ntrannumber(+)"
                lcQuery = lcQuery & "   and tblclupdate.ntrannumber = tblauditreject.ntrannumber(+)"
                lcQuery = lcQuery & "   and tblclupdate.ntrannumber = tblauditUpdated.ntrannumber(+)"

                ' Inner join on account type: a client whose naccounttype has no tblaccounttype
                ' row is left out, even though no column from that table is selected.
                lcQuery = lcQuery & "   and tblclmast.naccounttype = tblaccounttype.naccounttype"
                lcQuery = lcQuery & "   and tblclupdate.ntrannumber = tblauditDiscarded.ntrannumber(+)"

                ' The condition tests the outer-joined tblclupdateaudit without (+), so with the
                ' filter on, only transactions having at least one audit entry inside the range
                ' are reported.
                If p_CheckState = "0" Then
                    ' dmoddate keeps its time here, while the other branches strip it. The upper
                    ' bound is the day after the to-date, so an entry at 10:00 on the to-date falls inside the range.
                    lcQuery = lcQuery & "   And tblclupdateaudit.dmoddate  >= to_date('" & p_cFromDate & "','dd/mm/yyyy') "
                    lcQuery = lcQuery & "   And tblclupdateaudit.dmoddate < to_date('" & p_cTodate & "','dd/mm/yyyy') + 1 "

                End If


                ' Every selected column that is not inside MAX must be listed here, so any new
                ' plain column in the SELECT must be added as well. Grouping by each stage's
                ' cusername means the MAX is taken per user, not across users.
                lcQuery = lcQuery & " group by  tblclupdate.nserialno,"
                lcQuery = lcQuery & "          tblclupdate.ntrannumber,"
                lcQuery = lcQuery & "          tblclupdate.cpcrrequestno,"
                lcQuery = lcQuery & "           tblldcldetails.CTERMINALID,"
                lcQuery = lcQuery & "          tblclmast.cclientname,"
                lcQuery = lcQuery & "          tblclupdate.cbranchcode,"
                lcQuery = lcQuery & "          tblclmast.naccounttype,"
                lcQuery = lcQuery & "        tblauditPunched.cusername,"
                lcQuery = lcQuery & "         tblauditreject.Cusername,"
                lcQuery = lcQuery & "         tblauditVerifiedatbranch.cusername,"
                lcQuery = lcQuery & "         tblauditVerified.cusername,"
                lcQuery = lcQuery & "         tblauditUpdated.cusername,"
                lcQuery = lcQuery & "         tblaccounttype.caccountdesc,"
                lcQuery = lcQuery & "         tblclrequestdesc.crequestdesc,"
                lcQuery = lcQuery & "         tblauditDiscarded.cusername,"
                lcQuery = lcQuery & "         tblclupdaterequest.cdiscardremark,"
                lcQuery = lcQuery & "         tblclupdate.cdelinkremark,"
                lcQuery = lcQuery & "         tblauditreject.cnewcrejectremark,"
                lcQuery = lcQuery & "     tblclupdaterequest.CSTATUSFLAG "
                ' Rows come out in ascending transaction number.
                lcQuery = lcQuery & " order by tblclupdate.ntrannumber"
            ElseIf p_cCondition = "Bounce Entries But JV Created Report" Then

                ' Finds bank entries with a positive amount, a real cheque number and a JV or
                ' receipt number, matched to receipt and journal rows read over the cmldlink link.
                ' The match uses the client reference embedded in their fourth description fields,
                ' and the receipts are limited to those with a positive bankreco.
                lcQuery = ""
                lcQuery = lcQuery & " select tblclmast.cclientcode as ""Reference No"","
                lcQuery = lcQuery & " tblldcldetails.cowncode as ""UCC Code"","
                lcQuery = lcQuery & " tblutispecificbank.cdescription as ""Description"","
                lcQuery = lcQuery & " trim(tblutispecificbank.cbankname) as ""Bank Name"","
                lcQuery = lcQuery & " tblutispecificbank.cchequenumber as ""Cheque Number"","
                lcQuery = lcQuery & " tblutispecificbank.dchequedate as ""Cheque Date"","
                lcQuery = lcQuery & " tblutispecificbank.namount as ""Amount"","
                lcQuery = lcQuery & " tblclmast.dtransmitdate as ""Transmit Date"","
                lcQuery = lcQuery & " tblutispecificbank.cjvnumber as ""JV Number"","
                lcQuery = lcQuery & " tblutispecificbank.crecieptno as ""Reciept No"""
                lcQuery = lcQuery & " from tblutispecificbank, tblldcldetails,tblclmast,cashrepa@cmldlink   cashrepa,cashrpmain@cmldlink cashrpmain,journdc@cmldlink journdc"
                lcQuery = lcQuery & " where tblutispecificbank.ncommonclientnumber = tblclmast.ncommonclientnumber"
                lcQuery = lcQuery & " and tblutispecificbank.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
                ' nvl(trim(x), ' ') != ' ' means "not null and not all spaces": null or blank
                ' values become ' ' and fail the test. At least one of the JV number or receipt
                ' number must pass.
                lcQuery = lcQuery & " and (nvl(trim(tblutispecificbank.cjvnumber), ' ') != ' ' or nvl(trim(tblutispecificbank.crecieptno), ' ') != ' ')"
                ' With AND, the cheque number must be non-blank and also not exactly '0' after
                ' trimming; null, '   ' and '0' are all excluded.
                lcQuery = lcQuery & " and (nvl(trim(tblutispecificbank.cchequenumber), ' ') != ' ' and nvl(trim(tblutispecificbank.cchequenumber), '0') != '0')"
                lcQuery = lcQuery & " and tblutispecificbank.namount > 0"
                ' instr(...) > 1 requires '$:' to exist and not to start the text, since instr
                ' returns 0 when the marker is absent.
                lcQuery = lcQuery & " and instr(cashrepa.cbdesc4, '$:')>1"
                lcQuery = lcQuery & " and cashrepa.cbnumber=cashrpmain.cbnumber"
                ' The client reference is the text between '$:' and the first ']'. For cbdesc4 =
                ' 'X$:AB12]', '$' is at 2 and ']' at 8, so the start is 2 + 2 = 4 and the length
                ' is 8 - 4 = 4, giving 'AB12'. If ']' is missing, the length is negative, substr
                ' returns null and no client matches.
                lcQuery = lcQuery & " and substr(cashrepa.cbdesc4,"
                lcQuery = lcQuery & " (instr(cashrepa.cbdesc4, '$:') + 2),"
                lcQuery = lcQuery & " (instr(cashrepa.cbdesc4, ']') -"
                lcQuery = lcQuery & " (instr(cashrepa.cbdesc4, '$:') + 2)))=trim(tblclmast.cclientcode)"
                ' The journal's jvdesc4 is parsed the same way and must name the same client code.
                lcQuery = lcQuery & " and instr(journdc.jvdesc4, '$:')>1"
                lcQuery = lcQuery & " and substr(journdc.jvdesc4,"
                lcQuery = lcQuery & " (instr(journdc.jvdesc4, '$:') + 2),"
                lcQuery = lcQuery & " (instr(journdc.jvdesc4, ']') -"
                lcQuery = lcQuery & " (instr(journdc.jvdesc4, '$:') + 2))) =trim(tblclmast.cclientcode)             "
                lcQuery = lcQuery & " and cashrpmain.bankreco>0"
                lcQuery = lcQuery & " and cashrpmain.nAutovouchernumber=-1         "
                lcQuery = lcQuery & " and tblutispecificbank.crecieptno=cashrepa.cbnumber"
                lcQuery = lcQuery & " and tblutispecificbank.cjvnumber=journdc.jvnumber"
                ' journdc is also matched without (+) on jvnumber and financial year, so only rows
                ' with a journal entry are returned, and this test then requires its debit to
                ' equal namount.
                lcQuery = lcQuery & " and namount=journdc.jvdebit(+) "
                lcQuery = lcQuery & " and cashrepa.NFINANCIALYEAR = cashrpmain.NFINANCIALYEAR "
                lcQuery = lcQuery & " and cashrepa.NFINANCIALYEAR = journdc.NFINANCIALYEAR "
                ' The first four characters of gcFinancialyear are spliced in unquoted, so Oracle
                ' compares them as a number with NFINANCIALYEAR; the receipt, receipt-main and
                ' journal rows must all carry that year.
                lcQuery = lcQuery & " and cashrepa.NFINANCIALYEAR = " & gcFinancialyear.Substring(0, 4) & ""
            ElseIf p_cCondition = "Cheque not cleared from more than 1 month Report" Then
                ' Lists receipts whose bankreco is 0 and whose receipt date is before p_cTodate,
                ' with no journal requirement. This branch ignores p_CheckState and p_cFromDate,
                ' and its to-date test is applied unconditionally.
                lcQuery = ""
                lcQuery = lcQuery & " select tblclmast.cclientcode as ""Reference No"","
                lcQuery = lcQuery & " tblldcldetails.cowncode as ""UCC Code"","
                lcQuery = lcQuery & " tblldcldetails.cterminalid as ""Terminal code"","

                lcQuery = lcQuery & " tblutispecificbank.cdescription as ""description"","
                lcQuery = lcQuery & " trim(tblutispecificbank.cbankname) as ""Bank Name"","
                lcQuery = lcQuery & " tblutispecificbank.cchequenumber as ""Cheque Number"","
                lcQuery = lcQuery & " tblutispecificbank.dchequedate as ""Cheque Date"","
                lcQuery = lcQuery & " tblutispecificbank.namount as ""Amount"","
                lcQuery = lcQuery & " tblclmast.dtransmitdate as ""Transmit Date"","
                lcQuery = lcQuery & " tblutispecificbank.cjvnumber as ""JV Number"","
                lcQuery = lcQuery & " tblutispecificbank.crecieptno as ""Reciept No"""
                lcQuery = lcQuery & " from tblutispecificbank,tblldcldetails,tblclmast,cashrepa@cmldlink   cashrepa,cashrpmain@cmldlink cashrpmain"
                lcQuery = lcQuery & " where tblutispecificbank.ncommonclientnumber = tblclmast.ncommonclientnumber"
                lcQuery = lcQuery & " and tblutispecificbank.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
                lcQuery = lcQuery & " and nvl(trim(tblutispecificbank.crecieptno), ' ') != ' '"
                ' Unlike the AND form, this OR passes a cheque number that passes either test. A
                ' null gives ' ' and '0', so both tests fail and the row is excluded. A value of
                ' '0' passes the first test and is kept.
                lcQuery = lcQuery & " and (nvl(trim(tblutispecificbank.cchequenumber), ' ') != ' ' or nvl(trim(tblutispecificbank.cchequenumber), '0') != '0')"
                lcQuery = lcQuery & " and tblutispecificbank.namount > 0"
                lcQuery = lcQuery & " and instr(cashrepa.cbdesc4, '$:') > 1"
                lcQuery = lcQuery & " and cashrepa.cbnumber = cashrpmain.cbnumber"
                lcQuery = lcQuery & " and substr(cashrepa.cbdesc4,"
                lcQuery = lcQuery & " (instr(cashrepa.cbdesc4, '$:') + 2),"
                lcQuery = lcQuery & " (instr(cashrepa.cbdesc4, ']') -"
                lcQuery = lcQuery & " (instr(cashrepa.cbdesc4, '$:') + 2))) ="
                lcQuery = lcQuery & " Trim(tblclmast.cclientcode)"
                ' bankreco = 0 here versus > 0 in the bounce branch is what separates these two
                ' reconciliation reports.
                lcQuery = lcQuery & " and cashrpmain.bankreco = 0"
                lcQuery = lcQuery & " and tblutispecificbank.crecieptno = cashrepa.cbnumber"
                ' cbdate keeps any time part and the bound is midnight of the to-date with a
                ' strict <, so a receipt dated on the to-date itself is excluded.
                lcQuery = lcQuery & " and cashrpmain.cbdate < to_date('" & p_cTodate & "','dd/mm/yyyy') "
                lcQuery = lcQuery & " and cashrepa.NFINANCIALYEAR = cashrpmain.NFINANCIALYEAR "
                lcQuery = lcQuery & " and cashrepa.NFINANCIALYEAR = " & gcFinancialyear.Substring(0, 4) & ""

            ElseIf p_cCondition = "All Match Mismatch LD and ZENSATRO" Then

                ' Uses a WITH clause. M1 holds local bank entries, M2 holds receipts, and M3 holds
                ' journal entries, both from the link with the client reference parsed out of the
                ' description. M4 holds M1 rows with no journal reference at all. The final SELECT
                ' outer-joins every M1 row to the others, so unmatched entries still appear with
                ' empty link columns.
                lcQuery = ""
                lcQuery = lcQuery & " with M1 as"
                lcQuery = lcQuery & "            (select tblclmast.cclientcode as creferenceno,"
                lcQuery = lcQuery & "            tblldcldetails.cowncode as cUCCCode,"
                lcQuery = lcQuery & "            tblutispecificbank.cdescription,"
                lcQuery = lcQuery & "            trim(tblutispecificbank.cbankname) as cbankname,"
                lcQuery = lcQuery & "            tblutispecificbank.cchequenumber,"
                lcQuery = lcQuery & "            tblutispecificbank.dchequedate,"
                lcQuery = lcQuery & "            tblutispecificbank.namount,"
                lcQuery = lcQuery & "            tblclmast.dtransmitdate,"
                lcQuery = lcQuery & "            tblutispecificbank.cjvnumber,"
                lcQuery = lcQuery & "            tblutispecificbank.crecieptno"
                lcQuery = lcQuery & "            from tblutispecificbank, tblldcldetails, tblclmast"
                lcQuery = lcQuery & "            where tblutispecificbank.ncommonclientnumber = tblclmast.ncommonclientnumber"
                lcQuery = lcQuery & "            and tblutispecificbank.ncommonclientnumber = tblldcldetails.ncommonclientnumber"
                lcQuery = lcQuery & "            and (nvl(trim(tblutispecificbank.cjvnumber), ' ') != ' ' or nvl(trim(tblutispecificbank.crecieptno), ' ') != ' ')"
                ' Same OR form of the cheque test as the uncleared-cheque branch, so a '0' cheque
                ' number passes here.
                lcQuery = lcQuery & "            and (nvl(trim(tblutispecificbank.cchequenumber), ' ') != ' ' or nvl(trim(tblutispecificbank.cchequenumber), '0') != '0')"
                lcQuery = lcQuery & "            and tblutispecificbank.namount > 0),"

                lcQuery = lcQuery & " M2 as  "
                lcQuery = lcQuery & "            (select substr(cashrepa.cbdesc4,"
                lcQuery = lcQuery & "            (instr(cashrepa.cbdesc4, '$:') + 2),"
                lcQuery = lcQuery & "            (instr(cashrepa.cbdesc4, ']') -"
                lcQuery = lcQuery & "            (instr(cashrepa.cbdesc4, '$:') + 2))) as creferenceno,"
                lcQuery = lcQuery & "            cashrepa.cbnumber,"
                lcQuery = lcQuery & "            cashrepa.cheque,"
                lcQuery = lcQuery & "            cashrpmain.bankreco"
                ' Columns are qualified with the plain table names because these remote tables get
                ' no aliases in this FROM list.
                lcQuery = lcQuery & "            from   cashrepa@cmldlink, cashrpmain@cmldlink"
                lcQuery = lcQuery & "            where  cashrepa.NFINANCIALYEAR = cashrpmain.NFINANCIALYEAR  "
                lcQuery = lcQuery & "            and cashrepa.NFINANCIALYEAR = " & gcFinancialyear.Substring(0, 4) & ""
                lcQuery = lcQuery & "            and instr(cashrepa.cbdesc4, '$:') > 1"
                lcQuery = lcQuery & "            and cashrepa.cbnumber = cashrpmain.cbnumber),"

                lcQuery = lcQuery & " M3 as  "
                lcQuery = lcQuery & "            (select substr(journdc.jvdesc4,"
                lcQuery = lcQuery & "            (instr(journdc.jvdesc4, '$:') + 2),"
                lcQuery = lcQuery & "            (instr(journdc.jvdesc4, ']') -"
                lcQuery = lcQuery & "            (instr(journdc.jvdesc4, '$:') + 2))) as creferenceno,"
                ' A null journal number becomes a single space; coalesce(jvdate, null) returns
                ' jvdate unchanged.
                lcQuery = lcQuery & "            coalesce(journdc.jvnumber, ' ') as cldjvnumber,"
                lcQuery = lcQuery & "            coalesce(journdc.jvdebit, 0) as jvdebit,"
                lcQuery = lcQuery & "            coalesce(jvdate, null) as jvdate"
                lcQuery = lcQuery & "            from journdc@cmldlink"
                lcQuery = lcQuery & "            where journdc.NFINANCIALYEAR = " & gcFinancialyear.Substring(0, 4) & ""
                lcQuery = lcQuery & "           and instr(journdc.jvdesc4, '$:') > 1), "

                lcQuery = lcQuery & " M4 as  "
                lcQuery = lcQuery & "            (select M1.* from M1"
                lcQuery = lcQuery & "            where Not exists"
                ' NOT EXISTS keeps M1 rows whose reference matches no M3 reference. This
                ' comparison is untrimmed, while the final join trims M1.creferenceno, so padded
                ' references can behave differently in the two places.
                lcQuery = lcQuery & "                (select M3.* from M3 where M1.creferenceno = M3.creferenceno))"

                ' DISTINCT folds the repeats that arise when one M1 row matches several receipt or
                ' journal rows. M4 is joined by reference, but none of its columns are selected.
                lcQuery = lcQuery & "                select distinct M1.*,"
                lcQuery = lcQuery & "                M3.cldjvnumber as cldjvnumber,"
                lcQuery = lcQuery & "                M2.cbnumber as cldreceiptno,"
                lcQuery = lcQuery & "                M2.bankreco,"
                lcQuery = lcQuery & "                nvl(m2.cheque, ' ') as cldchqnumber,"
                lcQuery = lcQuery & "                coalesce(M3.jvdate, null) as jvdate"
                lcQuery = lcQuery & "                from M1, M2, M3, M4 "
                lcQuery = lcQuery & "                where trim(M1.creferenceno) = M2.creferenceno(+)"
                lcQuery = lcQuery & "                and trim(M1.creferenceno) = M3.creferenceno(+)"
                lcQuery = lcQuery & "                and trim(M1.creferenceno) = M4.creferenceno(+)"
                ' A journal row is attached only when its debit equals the bank amount; otherwise
                ' the M3 columns for that row come back null.
                lcQuery = lcQuery & "                and M1.namount = M3.jvdebit(+)"
                ' ORDER BY 1 sorts by the first selected column, M1's creferenceno.
                lcQuery = lcQuery & "  order by 1"

            Else
                ' Any p_cCondition that matches none of the names above lands here, including a
                ' misspelled one. It is a stamp-duty listing built as two halves joined by UNION
                ' ALL: new-account inwards (cdoctype = 1) whose client is not in the POA-updated
                ' modification set, and other inwards whose serial number is in that set.
                lcQuery = ""
                lcQuery = lcQuery & " select distinct branchho.CSTATE            AS ""State"","
                lcQuery = lcQuery & "		TBLLDCLDPBANK.CBRANCHCODE  as ""Branch Code"","
                lcQuery = lcQuery & "		TBLLDCLDETAILS.CTERMINALID as ""Terminal Code"","
                lcQuery = lcQuery & "		tblclientinward.nserialno  as ""Serial No"","
                lcQuery = lcQuery & "		TBLUTISPECIFICBANK.NAMOUNT as ""Amount"","
                lcQuery = lcQuery & " 	    tblstockspecific.dstampdutyexpdate as ""Stamp Duty Exp Date"","
                lcQuery = lcQuery & " 	    tblstockspecific.dstampdutyimpdate as ""Stamp Duty Imp Date"""
                lcQuery = lcQuery & "  from tblclmast,"
                lcQuery = lcQuery & "       tblclientinward,"
                lcQuery = lcQuery & "       TBLCLDETAILS,"
                lcQuery = lcQuery & "       TBLLDCLDETAILS,"
                lcQuery = lcQuery & "       TBLLDCLDPBANK,"
                lcQuery = lcQuery & "       TBLUTISPECIFICBANK,"
                lcQuery = lcQuery & "       tblldcldpdetails,"
                lcQuery = lcQuery & "       LDBO.branchho@cmldlink branchho,"
                lcQuery = lcQuery & "       tblstockspecific"
                lcQuery = lcQuery & " where tblclmast.cclientcode = tblclientinward.cclientcode"
                lcQuery = lcQuery & "   and tblclmast.NCOMMONCLIENTNUMBER = TBLCLDETAILS.NCOMMONCLIENTNUMBER"
                lcQuery = lcQuery & "   and TBLCLDETAILS.NCOMMONCLIENTNUMBER ="
                lcQuery = lcQuery & "       TBLLDCLDETAILS.NCOMMONCLIENTNUMBER"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.NCOMMONCLIENTNUMBER ="
                lcQuery = lcQuery & "       TBLLDCLDPBANK.NCOMMONCLIENTNUMBER"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.NCOMMONCLIENTNUMBER ="
                lcQuery = lcQuery & "       TBLUTISPECIFICBANK.NCOMMONCLIENTNUMBER"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.NCOMMONCLIENTNUMBER ="
                lcQuery = lcQuery & "       tblldcldpdetails.ncommonclientnumber"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.Cfirmnumber = tblldcldpdetails.cfirmnumber"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.Cfirmnumber = TBLLDCLDPBANK.Cfirmnumber"
                lcQuery = lcQuery & "   AND TBLLDCLDETAILS.Cfirmnumber = branchho.firmnumber"
                lcQuery = lcQuery & "   AND TBLLDCLDPBANK.CBRANCHCODE = branchho.BRANCHCODE"
                ' Branches whose state is one of the two listed names are excluded. The branch
                ' table is read over the cmldlink link and matched on both firm number and branch
                ' code.
                lcQuery = lcQuery & "   and branchho.CSTATE not in ('MAHARASHTRA', 'PUNJAB')"
                lcQuery = lcQuery & "   and tblldcldpdetails.cpoagiven = 'Y'"
                lcQuery = lcQuery & "   and TBLUTISPECIFICBANK.CDESCRIPTION = 'Stamp Duty'"
                lcQuery = lcQuery & "   and tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber"
                ' Only stamp-duty rows whose update flag is still 'N' qualify, with POA given and
                ' a 'Stamp Duty' description.
                lcQuery = lcQuery & "   and tblstockspecific.CSTAMPDUTYUPDATEFLAG = 'N'"
                ' A row qualifies when either its transmit date or its modified date falls in the
                ' inclusive whole-day range. For example, a client transmitted before the range
                ' but modified inside it is listed.
                If p_CheckState = "0" Then
                    ' The outer "((" here and the closing "))" below keep the OR inside one
                    ' parenthesised condition, so the AND clauses that follow still apply to both
                    ' dates.
                    lcQuery = lcQuery & " and ((to_date(to_char(tblclmast.dtransmitdate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
                    lcQuery = lcQuery & " and to_date(to_char(tblclmast.dtransmitdate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy')) or"
                    lcQuery = lcQuery & " (to_date(to_char(tblclmast.dmodifieddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
                    lcQuery = lcQuery & " and to_date(to_char(tblclmast.dmodifieddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy')))"
                End If
                lcQuery = lcQuery & "    and TBLUTISPECIFICBANK.NAMOUNT>0"
                lcQuery = lcQuery & "   and tblclientinward.cdoctype=1"
                ' NOT IN removes clients with any POA-updated modification. If that subquery ever
                ' returns a null cclientcode, NOT IN matches nothing and this half returns no
                ' rows.
                lcQuery = lcQuery & "   and tblclientinward.cclientcode not in"
                lcQuery = lcQuery & "   (select distinct tblclupdate.cclientcode from tblclupdate,tblsslchkentry,tblcldpupdated"
                lcQuery = lcQuery & "    where tblclupdate.ncommonclientnumber=tblsslchkentry.ncommonclientnumber"
                lcQuery = lcQuery & "    and tblclupdate.ntrannumber=tblsslchkentry.ntrannumber"
                lcQuery = lcQuery & "    and tblclupdate.ncommonclientnumber=tblcldpupdated.ncommonclientnumber"
                lcQuery = lcQuery & "    and tblclupdate.ntrannumber=tblcldpupdated.ntrannumber"
                lcQuery = lcQuery & "    and tblcldpupdated.cpoagiven='Y'"
                lcQuery = lcQuery & "    )"
                ' UNION ALL keeps rows from both halves without removing duplicates between them;
                ' each half applies only its own DISTINCT.
                lcQuery = lcQuery & "    union all"
                ' The second half repeats the first half's columns and filters, so both must be
                ' kept in step for the UNION ALL column list to match.
                lcQuery = lcQuery & "    select distinct branchho.CSTATE            AS ""State"","
                lcQuery = lcQuery & "           TBLLDCLDPBANK.CBRANCHCODE  as ""Branch Code"","
                lcQuery = lcQuery & "           TBLLDCLDETAILS.CTERMINALID as ""Terminal Code"","
                lcQuery = lcQuery & "           tblclientinward.nserialno  as ""Serial No"","
                lcQuery = lcQuery & "           TBLUTISPECIFICBANK.NAMOUNT as ""Amount"","
                lcQuery = lcQuery & " 	       tblstockspecific.dstampdutyexpdate as ""Stamp Duty Exp Date"","
                lcQuery = lcQuery & " 	       tblstockspecific.dstampdutyimpdate as ""Stamp Duty Imp Date"""
                lcQuery = lcQuery & "  from tblclmast,"
                lcQuery = lcQuery & "       tblclientinward,"
                lcQuery = lcQuery & "       TBLCLDETAILS,"
                lcQuery = lcQuery & "       TBLLDCLDETAILS,"
                lcQuery = lcQuery & "       TBLLDCLDPBANK,"
                lcQuery = lcQuery & "       TBLUTISPECIFICBANK,"
                lcQuery = lcQuery & "       tblldcldpdetails,"
                lcQuery = lcQuery & "       LDBO.branchho@cmldlink branchho,"
                lcQuery = lcQuery & "       tblstockspecific"
                lcQuery = lcQuery & " where tblclmast.cclientcode = tblclientinward.cclientcode"
                lcQuery = lcQuery & "   and tblclmast.NCOMMONCLIENTNUMBER = TBLCLDETAILS.NCOMMONCLIENTNUMBER"
                lcQuery = lcQuery & "   and TBLCLDETAILS.NCOMMONCLIENTNUMBER ="
                lcQuery = lcQuery & "       TBLLDCLDETAILS.NCOMMONCLIENTNUMBER"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.NCOMMONCLIENTNUMBER ="
                lcQuery = lcQuery & "       TBLLDCLDPBANK.NCOMMONCLIENTNUMBER"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.NCOMMONCLIENTNUMBER ="
                lcQuery = lcQuery & "       TBLUTISPECIFICBANK.NCOMMONCLIENTNUMBER"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.NCOMMONCLIENTNUMBER ="
                lcQuery = lcQuery & "       tblldcldpdetails.ncommonclientnumber"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.Cfirmnumber = tblldcldpdetails.cfirmnumber"
                lcQuery = lcQuery & "   and TBLLDCLDETAILS.Cfirmnumber = TBLLDCLDPBANK.Cfirmnumber"
                lcQuery = lcQuery & "   AND TBLLDCLDETAILS.Cfirmnumber = branchho.firmnumber"
                lcQuery = lcQuery & "   AND TBLLDCLDPBANK.CBRANCHCODE = branchho.BRANCHCODE"
                lcQuery = lcQuery & "   and branchho.CSTATE not in ('MAHARASHTRA', 'PUNJAB')"
                lcQuery = lcQuery & "   and tblldcldpdetails.cpoagiven = 'Y'"
                lcQuery = lcQuery & "   and TBLUTISPECIFICBANK.CDESCRIPTION = 'Stamp Duty'"
                lcQuery = lcQuery & "   and tblclmast.ncommonclientnumber = tblstockspecific.ncommonclientnumber"
                lcQuery = lcQuery & "   and tblstockspecific.CSTAMPDUTYUPDATEFLAG = 'N'"
                ' The same either-date range as the first half, switched on by the same
                ' p_CheckState test.
                If p_CheckState = "0" Then
                    lcQuery = lcQuery & " and ((to_date(to_char(tblclmast.dtransmitdate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
                    lcQuery = lcQuery & " and to_date(to_char(tblclmast.dtransmitdate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy')) or"
                    lcQuery = lcQuery & " (to_date(to_char(tblclmast.dmodifieddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy')"
                    lcQuery = lcQuery & " and to_date(to_char(tblclmast.dmodifieddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy')))"
                End If
                lcQuery = lcQuery & "    and TBLUTISPECIFICBANK.NAMOUNT>0"
                ' Here only non-new-account inwards count, and they must be serial numbers that
                ' appear in the POA-updated modification set.
                lcQuery = lcQuery & "   and tblclientinward.cdoctype<>1"
                lcQuery = lcQuery & "   and tblclientinward.nserialno  in"
                lcQuery = lcQuery & "   (select distinct nserialno from tblclupdate,tblsslchkentry,tblcldpupdated"
                lcQuery = lcQuery & "    where tblclupdate.ncommonclientnumber=tblsslchkentry.ncommonclientnumber"
                lcQuery = lcQuery & "    and tblclupdate.ntrannumber=tblsslchkentry.ntrannumber"
                lcQuery = lcQuery & "    and tblclupdate.ncommonclientnumber=tblcldpupdated.ncommonclientnumber"
                lcQuery = lcQuery & "    and tblclupdate.ntrannumber=tblcldpupdated.ntrannumber"
                lcQuery = lcQuery & "    and tblcldpupdated.cpoagiven='Y'"
                lcQuery = lcQuery & "    )"

            End If

            ' Whatever LD_DataTable returns, including Nothing, replaces this new table. lodata is
            ' not declared in this method, so the result stays on that shared variable after the
            ' call.
            lodata = New DataTable()
            ' Runs the finished query with the caller's user id, password and connection string;
            ' lcErrormsg, which is also declared outside this method, is passed along.
            lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            ' The method assumes success, then clears the flag in either failure case below.
            llRecordFound = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                llRecordFound = False
            End If
            ' AndAlso stops Rows from being read on Nothing. Since the first check already handled
            ' Nothing, at most one message is shown.
            If lodata IsNot Nothing AndAlso lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                llRecordFound = False
            End If
            ' p_bRecordfound is not declared in this method, so callers read it afterwards to
            ' learn whether rows came back; it is not updated when an exception occurs.
            p_bRecordfound = llRecordFound
            ' A zero-row table is still returned, so callers should check p_bRecordfound or
            ' Rows.Count and not rely on Nothing alone.
            Return lodata


        Catch ex As Exception
            ' CatchOperations receives the exception and this instance. After it returns, the
            ' function ends without a Return and gives Nothing, and p_bRecordfound keeps whatever
            ' value it held before the call.
            CatchOperations(ex, Me)
        Finally

        End Try

    End Function


End Class
