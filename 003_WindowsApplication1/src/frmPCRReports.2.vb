' Builds the report grid for PCR requests and their audit trail by assembling one large Oracle SQL
' string from the form's filter controls, running it and binding the result to grvwMIS. The query
' is a UNION ALL of two branches with 36 columns in the same order: live request rows from
' tblclupdate with their clients, and audit rows from tblclupdateaudit whose old status flag is
' set but whose new flag is blank. Both branches join the same derived tables, each holding the
' latest audit event of one status per transaction. Option Compare Text makes every VB string
' comparison here case-insensitive, so a status value of "a" matches "A".
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraReports.UI

Partial Public Class frmPCRReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads chkDate, ddpFromDate, ddpTodate, lestatus, leNotStatus, ctxtPCRNoMIS, leAccountType
    ''' and leRequestType and turns them into extra WHERE conditions, applying them to each branch
    ''' of the union. The SQL is built in three stages per branch: SELECT and FROM, then the
    ''' filters, then GROUP BY. The filters must stay between the join conditions and the GROUP BY,
    ''' because appending them later would put them after GROUP BY and the statement would not
    ''' parse. On success the result goes to both the form field dt and the grid. On a bad date
    ''' range it returns early and changes nothing.
    ''' </summary>
    Private Sub frmRefreshMis()
        ' Any exception, from building the string or from the database call, lands in the single
        ' Catch at the end. Because dt and the grid are assigned only after GetDataTable returns,
        ' a failing query leaves the previously shown data in place.
        Try
            Dim lstr As String
            lstr = ""
            ' Local holder for the query result. Its initial empty table is replaced by whatever
            ' GetDataTable returns before it is used.
            Dim ldt As New DataTable

            ' The date-order check runs only when chkDate is unchecked, which is the same
            ' condition under which the plain audit-date filter is added further down.
            If chkDate.Checked = False Then
                ' DateDiff with DateInterval.Day returns 0 when both pickers hold the same date,
                ' so a single-day range is refused. One day apart gives 1 and passes. A From date
                ' later than To gives a negative number and is also refused.
                If DateDiff(DateInterval.Day, ddpFromDate.DateTime, ddpTodate.DateTime) < 1 Then
                    XtraMessageBox.Show("Start Date should be less than End Date", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Leaves before any SQL is built, so the grid and dt keep their earlier
                    ' contents after the message.
                    Exit Sub
                End If
            End If
            ' The string is reset again here, so the SQL always starts from an empty buffer on
            ' each refresh.
            lstr = ""
            ' DISTINCT together with the GROUP BY below folds the many duplicate rows produced by
            ' the outer joins to tblclupdateaudit and the audit derived tables. Every
            ' non-aggregated expression in this select list must also appear in the GROUP BY block
            ' built later. The double-quoted aliases become the grid column captions and, because
            ' the first branch of a UNION ALL names the columns, they also name the second
            ' branch's columns.
            lstr &= " select distinct tblclupdate.cformnumber as ""FormNumber"", "
            lstr &= "                 tblclupdate.ntrannumber ""TranNumber"", "
            lstr &= "                 tblclupdate.cpcrrequestno ""PCRNo"", "
            lstr &= "                 tblclrequestdesc.crequestdesc as ""RequestType"", "
            lstr &= "                 tblclupdate.csubcontactdetails ""Sub Contact Details"", "
            ' Nested DECODE chooses the call status. If the request type's cconfirm is 'Y',
            ' ccallconfirm 'C', 'F' or 'P' maps to its text, and any other ccallconfirm gives NULL
            ' because the inner DECODE has no default. If cconfirm is 'N' the result is 'NA', and
            ' any other cconfirm also gives NULL. Example: cconfirm 'Y' with ccallconfirm 'F'
            ' shows 'Call Reject'.
            lstr &= "                 decode(tblclrequestdesc.cconfirm, "
            lstr &= "                        'Y', "
            lstr &= "                        decode(tblclupdate.ccallconfirm, "
            lstr &= "                               'C', "
            lstr &= "                               'Call Confirm', "
            lstr &= "                               'F', "
            lstr &= "                               'Call Reject', "
            lstr &= "                               'P', "
            lstr &= "                               'Call Pending'), "
            lstr &= "                        'N', "
            lstr &= "                        'NA') as ""CallStatus"", "
            ' tblldcldetails is outer-joined on both client number and firm number, so a request
            ' with no row there still appears with an empty Ld Code.
            lstr &= "                 tblldcldetails.cowncode ""Ld Code"", "
            lstr &= "                 tblclmast.cclientname ""ClientName"", "
            lstr &= "                 tblclupdate.cbranchcode ""BranchCode"", "
            ' Account types 2 and 3 take the DP id from tblcdslcldetails, and every other type
            ' takes it from tblnsdlcldetails. The to_char keeps both DECODE results
            ' character-typed, since Oracle derives DECODE's return type from the first result
            ' expression. Example: naccounttype 3 shows to_char(ndpid), and naccounttype 1 shows
            ' cdpid.
            lstr &= "                 decode(tblclmast.naccounttype, "
            lstr &= "                        2, "
            lstr &= "                        to_char(tblcdslcldetails.ndpid), "
            lstr &= "                        3, "
            lstr &= "                        to_char(tblcdslcldetails.ndpid), "
            lstr &= "                        tblnsdlcldetails.cdpid) as ""DPID"", "
            ' Same account-type switch as DPID, applied to the client BO id. Types 2 and 3 read
            ' tblcdslcldetails and the rest read tblnsdlcldetails. The two tables are
            ' outer-joined, so the branch that does not apply simply yields NULL.
            lstr &= "                 decode(tblclmast.naccounttype, "
            lstr &= "                        2, "
            lstr &= "                        to_char(tblcdslcldetails.cclientboid), "
            lstr &= "                        3, "
            lstr &= "                        to_char(tblcdslcldetails.cclientboid), "
            lstr &= "                        tblnsdlcldetails.cclientboid) as ""DPCODE"", "
            lstr &= "                 tblcldetails.cmobilenumber ""MobileNo"", "
            lstr &= "                 tblcldetails.cemailaddress ""Email"", "
            ' The updated contact details come from tblcladdressupdated, outer-joined on both
            ' transaction and client number. These two columns are empty when no address-update
            ' row exists for the transaction.
            lstr &= "                 tblcladdressupdated.cmobilenumber ""Updated MobileNo"", "
            lstr &= "                 tblcladdressupdated.cemailaddress ""Updated Email"", "
            ' Each event column is built as "formatted date,user,employee name". Oracle treats
            ' NULL as an empty string in ||, so a transaction with no punch event shows just ",,"
            ' instead of NULL. The 12-hour mask with AM yields text like "05-03-YYYY 02:15:00 PM".
            lstr &= "                 to_char(tblauditPunched.dmoddate, "
            lstr &= "                         'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                 trim(tblauditPunched.cusername) || ',' || "
            lstr &= "                 trim(tblauditPunched.empname) as ""PunchedDate"", "
            ' max() is what forces the GROUP BY. tblauditScan already holds only the latest scan
            ' per transaction, and its user and name are grouping columns, so max() normally sees
            ' one date per group. The same pattern repeats for the rejected, dispatched, received,
            ' verified, physical-reject, updated and discarded columns.
            lstr &= "                 to_char(max(tblauditScan.dmoddate), "
            lstr &= "                         'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                 trim(tblauditScan.cusername) || ',' || "
            lstr &= "                 trim(tblauditScan.empname) as ""ScanDate"", "
            ' Rejection reason and remark come straight from tblauditreject, the latest 'R' entry
            ' in tblclupdaterequestaudit per transaction. Both are listed in the GROUP BY, so two
            ' latest-time rows with different reasons would give two output rows.
            lstr &= "                 tblauditreject.newcrejectionreason as ""RejectionReason"", "
            ' Unlike the other event columns, the employee name here is concatenated without trim,
            ' so any padding stored in empname appears in the text.
            lstr &= "                 to_char(max(tblauditreject.dmoddate), "
            lstr &= "                         'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                 trim(tblauditreject.Cusername) || ',' || "
            lstr &= "                 tblauditreject.empname as ""RejectedDate"", "
            lstr &= "                 tblauditreject.cnewcrejectremark as ""Rejection Remark"", "
            ' Shows only the date, with no user, of the latest request-audit change from status
            ' 'R' to 'A', taken from tblclscanrej. It is NULL when no such change exists.
            lstr &= "                 to_char(tblclscanrej.dmoddate, 'DD-MM-YYYY HH12:MI:SS AM') as ""ScanRejectedModifiedDate"", "
            ' Dispatch text from the latest 'D' entry in tblclupdateaudit per transaction,
            ' formatted the same way as the other event columns.
            lstr &= "                 to_char(max(tblauditDispatched.dmoddate), "
            lstr &= "                         'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                 trim(tblauditDispatched.cusername) || ',' || "
            lstr &= "                 trim(tblauditDispatched.empname) as ""DispatchedDate"", "
            ' Consignment number and courier name are read from the live tblclupdate row, and both
            ' are grouping columns.
            lstr &= "                 tblclupdate.cconsignmentnumber as ""Consignment number"", "
            lstr &= "                 tblclupdate.ccouriername as ""Courier name"", "
            ' Picks the receive event source by the request's creceivedstatus. 'U' uses
            ' tblauditReceivednew, the latest request-audit row where the received status went
            ' from 'N' to 'U'. Any other value, including NULL, uses tblauditReceived, the latest
            ' update-audit row with new status 'U'. creceivedstatus must be in the GROUP BY for
            ' this DECODE to be valid.
            lstr &= "                 decode(tblclupdaterequest.creceivedstatus, "
            lstr &= "                        'U', "
            lstr &= "                        to_char(max(tblauditReceivednew.dmoddate), "
            lstr &= "                                'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                        trim(tblauditReceivednew.cusername) || ',' || "
            lstr &= "                        trim(tblauditReceivednew.empname), "
            lstr &= "                        to_char(max(tblauditReceived.dmoddate), "
            lstr &= "                                'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                        trim(tblauditReceived.cusername) || ',' || "
            lstr &= "                        trim(tblauditReceived.empname)) as ""ReceivedDate"", "
            ' Verification text from the latest 'V' entry in tblclupdateaudit per transaction.
            lstr &= "                 to_char(max(tblauditVerified.dmoddate), "
            lstr &= "                         'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                 trim(tblauditVerified.cusername) || ',' || "
            lstr &= "                 trim(tblauditVerified.empname) as ""VerifiedDate"", "
            ' Physical-document rejection data comes from tblauditPhysicaldocreject, the latest
            ' 'E' entry in tblclupdaterequestaudit per transaction. It is the counterpart of the
            ' 'R' columns above.
            lstr &= "                 tblauditPhysicaldocreject.newcrejectionreason as ""PhysicalDocRejectionReason"", "
            lstr &= "                 to_char(max(tblauditPhysicaldocreject.dmoddate), "
            lstr &= "                         'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                 trim(tblauditPhysicaldocreject.Cusername) || ',' || "
            lstr &= "                 trim(tblauditPhysicaldocreject.empname) as ""PhysicalDocRejectionDate"", "
            lstr &= "                 tblauditPhysicaldocreject.cnewcrejectremark as ""PhysicalRejectRemark"", "
            lstr &= "                 to_char(tblclphysicalrej.dmoddate, "
            lstr &= "                         'DD-MM-YYYY HH12:MI:SS AM') as ""PhyDocRejectionModifiedDate"", "
            ' Update text from the latest 'T' entry in tblclupdateaudit per transaction.
            lstr &= "                 to_char(max(tblauditUpdated.dmoddate), "
            lstr &= "                         'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                 trim(tblauditUpdated.cusername) || ',' || "
            lstr &= "                 trim(tblauditUpdated.empname) as ""UpdatedDate"", "
            ' Discard text from the latest 'X' entry in tblclupdateaudit per transaction. The
            ' discard remark beside it comes from the live request row.
            lstr &= "                 to_char(max(tblauditDiscarded.dmoddate), "
            lstr &= "                         'DD-MM-YYYY HH12:MI:SS AM') || ',' || "
            lstr &= "                 trim(tblauditDiscarded.cusername) || ',' || "
            lstr &= "                 trim(tblauditDiscarded.empname) as ""DiscardDate"", "
            lstr &= "                 tblclupdaterequest.cdiscardremark as ""DiscardRemark"", "
            ' tblaccounttype is joined without (+) further down, so a client whose naccounttype
            ' has no row in tblaccounttype drops out of this branch entirely.
            lstr &= "                 tblaccounttype.caccountdesc as ""AccountType"", "
            lstr &= "                 tblclupdaterequest.cfinalremark as ""Final Remark"", "
            lstr &= "                 tblclupdate.cdelinkremark as ""Delinking Remark"" "
            ' Old-style comma joins are used. Every join condition lives in the WHERE clause,
            ' where (+) marks the optional side of an outer join, and the inline views below are
            ' named by the alias after each closing parenthesis.
            lstr &= "   from tblclupdate, "
            lstr &= "        tblclupdaterequest, "
            lstr &= "        tblclrequestdesc, "
            lstr &= "        tblldcldetails, "
            lstr &= "        tblclmast, "
            lstr &= "        tblcldetails, "
            lstr &= "        tblcladdressupdated, "
            lstr &= "        tblcdslcldetails, "
            lstr &= "        tblnsdlcldetails, "
            ' The raw audit table is joined here only so that the default date filter can test
            ' tblclupdateaudit.dmoddate. None of its columns are selected in this branch.
            lstr &= "        tblclupdateaudit, "
            lstr &= "        tblaccounttype, "
            ' Every 'A' audit row is kept, not only the latest, so a transaction punched twice
            ' gives two punch rows. Because tblauditPunched.dmoddate is a grouping column, those
            ' become two report rows.
            lstr &= "         (select ntrannumber,"
            lstr &= "           dmoddate AS dmoddate,"
            ' When the trimmed, upper-cased user name equals the literal 'CLLVL', the row's
            ' newcusername is reported instead. Otherwise cusername is used. The employee outer
            ' join still matches on the original cusername.
            lstr &= "            decode(TRIM(UPPER(tblclupdateaudit.cusername)),'CLLVL',tblclupdateaudit.newcusername,tblclupdateaudit.cusername) AS cusername , "
            lstr &= "           tblemployee.empname ,"
            lstr &= "    'A' as cstatus"
            ' tblemployee is read through the Oracle database link named after the @. The (+) on
            ' empcode keeps audit rows whose user has no employee record, and their empname is
            ' NULL.
            lstr &= "      from tblclupdateaudit, tblemployee@cmmdmlink tblemployee"
            lstr &= "     where tblclupdateaudit.newcstatusflag = 'A'"
            lstr &= "       and tblclupdateaudit.cusername = tblemployee.empcode(+)"
            ' Each derived table appends one constant row from dual with ntrannumber 0, a NULL
            ' date and blank names. That row can only join to a transaction whose ntrannumber is
            ' 0, so ordinary transactions are unaffected by it.
            lstr &= " union all"
            lstr &= " select 0 as ntrannumber,"
            lstr &= "   null as dmoddate,"
            lstr &= " ' ' as cusername,"
            lstr &= " ' ' as empname,"
            lstr &= " 'A' as cstatus"
            lstr &= " from dual) tblauditPunched,"
            ' Latest scan per transaction, found by joining back to a grouped max. If two 'S' rows
            ' share the same latest timestamp with different users, both survive and the report
            ' shows two rows for that transaction.
            lstr &= "        (select distinct tblclupdateaudit.ntrannumber, "
            lstr &= "                         tblclupdateaudit.dmoddate, "
            lstr &= "                         tblclupdateaudit.cusername, "
            lstr &= "                         tblemployee.empname , 'S' as  cstatus "
            ' The inline view temp gives one row per transaction with its newest 'S' time. The
            ' outer join back to tblclupdateaudit on both number and time recovers the user for
            ' that time.
            lstr &= "           from (select ntrannumber, max(dmoddate) as dmoddate "
            lstr &= "                   from tblclupdateaudit "
            lstr &= "                  where tblclupdateaudit.newcstatusflag = 'S' "
            lstr &= "                  group by ntrannumber) temp, "
            lstr &= "                tblclupdateaudit, "
            lstr &= "                tblemployee@cmmdmlink tblemployee "
            lstr &= "          where tblclupdateaudit.ntrannumber = temp.ntrannumber "
            lstr &= "            and tblclupdateaudit.dmoddate = temp.dmoddate "
            lstr &= "            and tblclupdateaudit.cusername = tblemployee.empcode(+) "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, "
            lstr &= "                null as dmoddate, "
            lstr &= "                ' ' as cusername, "
            lstr &= "                ' ' as empname , 'S' as  cstatus"
            lstr &= "           from dual) tblauditScan, "
            ' Same latest-per-transaction idea as the scan view, but done with an analytic max
            ' over each ntrannumber partition. The outer filter keeps rows at that maximum and
            ' DISTINCT removes exact duplicates. Example: 'D' rows at 10:00 and 11:30 for one
            ' transaction leave only the 11:30 row.
            lstr &= "        (select distinct ntrannumber, dmoddate, cusername, empname ,  'D' as  cstatus "
            lstr &= "           from (select tblclupdateaudit.ntrannumber, "
            lstr &= "                        tblclupdateaudit.dmoddate, "
            lstr &= "                        tblclupdateaudit.cusername, "
            lstr &= "                        tblemployee.empname, "
            lstr &= "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr &= "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr &= "                  where tblclupdateaudit.newcstatusflag = 'D' "
            lstr &= "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            ' Ties are not broken. Every row at the latest time for a transaction is kept, so
            ' equal timestamps from different users yield several candidate rows.
            lstr &= "          where dmoddate = maxdmoddate "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, "
            lstr &= "                null as dmoddate, "
            lstr &= "                ' ' as cusername, "
            lstr &= "                ' ' as empname , 'D' as  cstatus "
            lstr &= "           from dual) tblauditDispatched, "
            ' Verification view built the same way for status 'V'. The trailing order by 1 only
            ' sorts this inline view and has no effect on the final row order, which is set at the
            ' very end.
            lstr &= "        (select distinct ntrannumber, dmoddate, cusername, empname ,  'V' as  cstatus "
            lstr &= "           from (select tblclupdateaudit.ntrannumber, "
            lstr &= "                        tblclupdateaudit.dmoddate, "
            lstr &= "                        tblclupdateaudit.cusername, "
            lstr &= "                        tblemployee.empname, "
            lstr &= "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr &= "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr &= "                  where tblclupdateaudit.newcstatusflag = 'V' "
            lstr &= "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            lstr &= "          where dmoddate = maxdmoddate "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, "
            lstr &= "                null as dmoddate, "
            lstr &= "                ' ' as cusername, "
            lstr &= "                ' ' as empname , 'V' as  cstatus "
            lstr &= "           from dual "
            ' Sorting inside an inline view does not carry through the joins, so this ORDER BY
            ' does not affect the output. The same applies to the 'T' and 'X' views.
            lstr &= "          order by 1) tblauditVerified, "
            ' Receive events recorded in tblclupdateaudit with new status 'U'. It is used by
            ' ReceivedDate only when the request's creceivedstatus is not 'U', and by the 'U' date
            ' filter in every case.
            lstr &= "        (select distinct ntrannumber, dmoddate, cusername, empname , 'U' as  cstatus  "
            lstr &= "           from (select tblclupdateaudit.ntrannumber, "
            lstr &= "                        tblclupdateaudit.dmoddate, "
            lstr &= "                        tblclupdateaudit.cusername, "
            lstr &= "                        tblemployee.empname, "
            lstr &= "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr &= "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr &= "                  where tblclupdateaudit.newcstatusflag = 'U' "
            lstr &= "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            lstr &= "          where dmoddate = maxdmoddate "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, "
            lstr &= "                null as dmoddate, "
            lstr &= "                ' ' as cusername, "
            lstr &= "                ' ' as empname , 'U' as  cstatus "
            lstr &= "           from dual) tblauditReceived, "
            ' Reads from tblclupdaterequestaudit rather than tblclupdateaudit, and its dual row
            ' has no cstatus column. Since the view is only joined on ntrannumber, the missing
            ' column does not matter.
            lstr &= "        (select distinct ntrannumber, dmoddate, cusername, empname "
            lstr &= "           from (select tblclupdaterequestaudit.ntrannumber, "
            lstr &= "                        tblclupdaterequestaudit.dmoddate, "
            lstr &= "                        tblclupdaterequestaudit.cusername, "
            lstr &= "                        tblemployee.empname, "
            lstr &= "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr &= "                   from tblclupdaterequestaudit, "
            lstr &= "                        tblemployee@cmmdmlink tblemployee "
            ' Only transitions of the received status from 'N' to 'U' count. Rows that set 'U'
            ' from any other old value, or set it again, are ignored.
            lstr &= "                  where tblclupdaterequestaudit.cnewreceivedstatus = 'U' "
            lstr &= "                    and tblclupdaterequestaudit.coldreceivedstatus = 'N' "
            lstr &= "                    and tblclupdaterequestaudit.cusername = "
            lstr &= "                        tblemployee.empcode(+)) "
            lstr &= "          where dmoddate = maxdmoddate "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, "
            lstr &= "                null as dmoddate, "
            lstr &= "                ' ' as cusername, "
            lstr &= "                ' ' as empname "
            lstr &= "           from dual) tblauditReceivednew, "
            ' Latest 'R' row per transaction from the request audit, carrying the rejection reason
            ' and remark as well as the user. Its dual row gives blank reason and remark so the
            ' column types match across the UNION ALL.
            lstr &= "        (select distinct ntrannumber, "
            lstr &= "                         dmoddate, "
            lstr &= "                         cusername, "
            lstr &= "                         empname, "
            lstr &= "                         newcrejectionreason, "
            lstr &= "                         cnewcrejectremark , 'R' as  cstatus "
            lstr &= "           from (select tblclupdaterequestaudit.ntrannumber, "
            lstr &= "                        tblclupdaterequestaudit.dmoddate, "
            lstr &= "                        tblclupdaterequestaudit.cusername, "
            lstr &= "                        tblemployee.empname, "
            lstr &= "                        tblclupdaterequestaudit.newcrejectionreason, "
            lstr &= "                        tblclupdaterequestaudit.cnewcrejectremark, "
            lstr &= "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr &= "                   from tblclupdaterequestaudit, "
            lstr &= "                        tblemployee@cmmdmlink tblemployee "
            lstr &= "                  where tblclupdaterequestaudit.newcstatusflag = 'R' "
            lstr &= "                    and tblclupdaterequestaudit.cusername = "
            lstr &= "                        tblemployee.empcode(+)) "
            lstr &= "          where dmoddate = maxdmoddate "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, "
            lstr &= "                null as dmoddate, "
            lstr &= "                ' ' as cusername, "
            lstr &= "                ' ' as empname, "
            lstr &= "                ' ' as newcrejectionreason, "
            lstr &= "                ' ' as cnewcrejectremark , 'R' as  cstatus "
            lstr &= "           from dual) tblauditreject, "
            ' Same shape as tblauditreject, for status 'E' in the request audit. Both views share
            ' column names, so the outer query distinguishes them only by alias.
            lstr &= "        (select distinct ntrannumber, "
            lstr &= "                         dmoddate, "
            lstr &= "                         cusername, "
            lstr &= "                         empname, "
            lstr &= "                         newcrejectionreason, "
            lstr &= "                         cnewcrejectremark ,'E' as  cstatus  "
            lstr &= "           from (select tblclupdaterequestaudit.ntrannumber, "
            lstr &= "                        tblclupdaterequestaudit.dmoddate, "
            lstr &= "                        tblclupdaterequestaudit.cusername, "
            lstr &= "                        tblemployee.empname, "
            lstr &= "                        tblclupdaterequestaudit.newcrejectionreason, "
            lstr &= "                        tblclupdaterequestaudit.cnewcrejectremark, "
            lstr &= "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr &= "                   from tblclupdaterequestaudit, "
            lstr &= "                        tblemployee@cmmdmlink tblemployee "
            lstr &= "                  where tblclupdaterequestaudit.newcstatusflag = 'E' "
            lstr &= "                    and tblclupdaterequestaudit.cusername = "
            lstr &= "                        tblemployee.empcode(+)) "
            lstr &= "          where dmoddate = maxdmoddate "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, "
            lstr &= "                null as dmoddate, "
            lstr &= "                ' ' as cusername, "
            lstr &= "                ' ' as empname, "
            lstr &= "                ' ' as newcrejectionreason, "
            lstr &= "                ' ' as cnewcrejectremark , 'E' as  cstatus  "
            lstr &= "           from dual) tblauditPhysicaldocreject, "
            ' Latest 'T' row per transaction from tblclupdateaudit, which feeds UpdatedDate and
            ' the 'T' status date filter.
            lstr &= "        (select distinct ntrannumber, dmoddate, cusername, empname , 'T' as  cstatus "
            lstr &= "           from (select tblclupdateaudit.ntrannumber, "
            lstr &= "                        tblclupdateaudit.dmoddate, "
            lstr &= "                        tblclupdateaudit.cusername, "
            lstr &= "                        tblemployee.empname, "
            lstr &= "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr &= "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr &= "                  where tblclupdateaudit.newcstatusflag = 'T' "
            lstr &= "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            lstr &= "          where dmoddate = maxdmoddate "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, "
            lstr &= "                null as dmoddate, "
            lstr &= "                ' ' as cusername, "
            lstr &= "                ' ' as empname , 'T' as  cstatus "
            lstr &= "           from dual "
            lstr &= "          order by 1) tblauditUpdated, "
            ' One row per transaction with the newest time it moved from 'R' back to 'A' in the
            ' request audit. No user is carried, which is why ScanRejectedModifiedDate shows only
            ' a date.
            lstr &= "        (select ntrannumber, max(dmoddate) as dmoddate "
            lstr &= "           from tblclupdaterequestaudit "
            lstr &= "          where tblclupdaterequestaudit.oldcstatusflag = 'R' "
            lstr &= "            and tblclupdaterequestaudit.newcstatusflag = 'A' "
            lstr &= "          group by ntrannumber "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, null as dmoddate from dual) tblclscanrej, "
            ' Same as tblclscanrej, for moves from 'E' back to 'A', and it feeds
            ' PhyDocRejectionModifiedDate.
            lstr &= "        (select ntrannumber, max(dmoddate) as dmoddate "
            lstr &= "           from tblclupdaterequestaudit "
            lstr &= "          where tblclupdaterequestaudit.oldcstatusflag = 'E' "
            lstr &= "            and tblclupdaterequestaudit.newcstatusflag = 'A' "
            lstr &= "          group by ntrannumber "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, null as dmoddate from dual) tblclphysicalrej, "
            ' Latest 'X' row per transaction. It is used only for display, since the status filter
            ' below has no 'X' case.
            lstr &= "        (select distinct ntrannumber, dmoddate, cusername, empname , 'X' as  cstatus "
            lstr &= "           from (select tblclupdateaudit.ntrannumber, "
            lstr &= "                        tblclupdateaudit.dmoddate, "
            lstr &= "                        tblclupdateaudit.cusername, "
            lstr &= "                        tblemployee.empname, "
            lstr &= "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr &= "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr &= "                  where tblclupdateaudit.newcstatusflag = 'X' "
            lstr &= "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            lstr &= "          where dmoddate = maxdmoddate "
            lstr &= "         union all "
            lstr &= "         select 0 as ntrannumber, "
            lstr &= "                null as dmoddate, "
            lstr &= "                ' ' as cusername, "
            lstr &= "                ' ' as empname  , 'X' as  cstatus  "
            lstr &= "           from dual "
            lstr &= "          order by 1) tblauditDiscarded "
            ' Inner joins link the request to the client master, to the request row with the same
            ' client and transaction numbers, and to the request type. A request missing any of
            ' these does not appear in this branch.
            lstr &= "  where tblclupdate.ncommonclientnumber = tblclmast.ncommonclientnumber "
            lstr &= "    and tblclupdate.ncommonclientnumber = "
            lstr &= "        tblclupdaterequest.ncommonclientnumber "
            lstr &= "    and tblclupdate.ntrannumber = tblclupdaterequest.ntrannumber "
            ' (+) on the right side makes tblcladdressupdated optional. Both conditions carry (+),
            ' so the row must match on transaction and client number together or be treated as
            ' absent.
            lstr &= "    and tblclupdate.ntrannumber = tblcladdressupdated.ntrannumber(+) "
            lstr &= "    and tblclupdate.ncommonclientnumber = "
            lstr &= "        tblcladdressupdated.ncommonclientnumber(+) "
            ' Inner join: a request whose nreqtype has no description row is dropped from this
            ' branch. The second branch joins the same table with (+) instead.
            lstr &= "    and tblclupdaterequest.nreqtype = tblclrequestdesc.nrequestno "
            lstr &= "    and tblclupdate.ncommonclientnumber = "
            lstr &= "        tblldcldetails.ncommonclientnumber(+) "
            lstr &= "    and tblclupdate.cfirmnumber = tblldcldetails.cfirmnumber(+) "
            ' tblcldetails is joined without (+), so a client lacking a details row is excluded
            ' even though only its mobile number and email are shown.
            lstr &= "    and tblclmast.ncommonclientnumber = tblcldetails.ncommonclientnumber "
            lstr &= "    and tblclmast.ncommonclientnumber = "
            lstr &= "        tblcdslcldetails.ncommonclientnumber(+) "
            lstr &= "    and tblclmast.ncommonclientnumber = "
            lstr &= "        tblnsdlcldetails.ncommonclientnumber(+) "
            ' This outer join multiplies each request by its number of audit rows. The DISTINCT
            ' and GROUP BY fold those copies back because no tblclupdateaudit column is grouped,
            ' so only the date filter below sees the individual audit rows.
            lstr &= "    and tblclupdate.ntrannumber = tblclupdateaudit.ntrannumber(+) "
            ' Each event view is attached by transaction number with (+), so a request still
            ' appears when an event never happened, and that column then shows ",,".
            lstr &= "    and tblclupdate.ntrannumber = tblauditPunched.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblauditScan.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblauditDispatched.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblauditVerified.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblauditReceived.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblauditReceivednew.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblauditreject.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblauditPhysicaldocreject.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblauditUpdated.ntrannumber(+) "
            ' Required match with the account type table. It is needed for the AccountType column
            ' and silently filters out unknown account types.
            lstr &= "    and tblclmast.naccounttype = tblaccounttype.naccounttype "
            lstr &= "    and tblclupdate.ntrannumber = tblclscanrej.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblclphysicalrej.ntrannumber(+) "
            lstr &= "    and tblclupdate.ntrannumber = tblauditDiscarded.ntrannumber(+) "

            ' With no status chosen and chkDate unchecked, the range is tested against any audit
            ' row of the request. A request qualifies if at least one of its audit entries falls
            ' inside the range. With chkDate checked and no status, no date condition is added.
            If chkDate.Checked = False And lestatus.Text.Trim = "" Then
                ' to_date(to_char(...,'dd/mm/yyyy')) strips the time of day, so both ends are
                ' whole calendar days. Example: range 01/03 to 05/03 includes an entry at 23:59 on
                ' 05/03. Comparing without (+) also drops requests that have no audit row at all.
                lstr += "  And to_date(to_char(tblclupdateaudit.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                lstr += "  And to_date(to_char(tblclupdateaudit.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
            End If
            ' Choosing a status moves the date range onto that status's latest event. This happens
            ' whether or not chkDate is checked. Because the comparison has no (+), a request
            ' lacking that event is excluded. Example: status 'S' keeps only requests whose latest
            ' scan falls in the range.
            If lestatus.Text.Trim <> "" Then
                ' Under Option Compare Text these equality tests ignore case. Each status code
                ' selects exactly one event view, and any value other than A, S, D, V, U, R, E or
                ' T adds no date condition at all.
                If lestatus.EditValue.ToString.Trim = "A" Then
                    lstr += "  And to_date(to_char(tblauditPunched.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditPunched.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "S" Then
                    lstr += "  And to_date(to_char(tblauditScan.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditScan.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "D" Then
                    lstr += "  And to_date(to_char(tblauditDispatched.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditDispatched.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "V" Then
                    lstr += "  And to_date(to_char(tblauditVerified.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditVerified.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                ' For 'U' the filter always uses tblauditReceived, even though the ReceivedDate
                ' column may show tblauditReceivednew when creceivedstatus is 'U'.
                If lestatus.EditValue.ToString.Trim = "U" Then
                    lstr += "  And to_date(to_char(tblauditReceived.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditReceived.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                ' 'R' and 'E' filter on views built from tblclupdaterequestaudit, while the other
                ' codes use views built from tblclupdateaudit.
                If lestatus.EditValue.ToString.Trim = "R" Then
                    lstr += "  And to_date(to_char(tblauditreject.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditreject.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "E" Then
                    lstr += "  And to_date(to_char(tblauditPhysicaldocreject.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditPhysicaldocreject.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "T" Then
                    lstr += "  And to_date(to_char(tblauditUpdated.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditUpdated.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
            End If

            ' Excludes requests whose current status flag equals the single selected value, which
            ' is wrapped in quotes inside a one-item NOT IN list.
            If leNotStatus.Text.Trim <> "" Then
                lstr = lstr & "  And tblclupdate.cstatusflag not in ('" & leNotStatus.EditValue & "')"
            End If
            ' Exact match on the trimmed request number. Any apostrophe in the typed text is
            ' doubled, so input like AB'C becomes 'AB''C' and stays inside the SQL literal.
            If ctxtPCRNoMIS.Text.Trim <> "" Then
                lstr = lstr + " and trim(tblclupdate.cpcrrequestno) = '" & ctxtPCRNoMIS.Text.Trim.Replace("'", "''") + "'"
            End If
            If leAccountType.Text.Trim <> "" Then
                lstr = lstr & " and trim(tblclmast.naccounttype) = " & leAccountType.EditValue & ""
            End If
            ' Filters by the request type's description text rather than its number. Apostrophes
            ' are doubled as for the PCR number, and the text is not trimmed.
            If leRequestType.Text.Trim <> "" Then
                lstr = lstr + " and tblclrequestdesc.crequestdesc = '" & leRequestType.Text.ToString.Replace("'", "''") & "'"
            End If
            ' Oracle requires every non-aggregated select expression to appear here exactly as
            ' written, including to_char(tblcdslcldetails.ndpid). Adding a plain column to the
            ' select list without adding it here makes the query fail.
            lstr = lstr & " group by tblclupdate.cformnumber, "
            lstr = lstr & "           tblclupdate.ntrannumber, "
            lstr = lstr & "           tblclupdate.cpcrrequestno, "
            lstr = lstr & "           tblclupdate.csubcontactdetails, "
            lstr = lstr & "           tblldcldetails.cowncode, "
            lstr = lstr & "           tblclmast.cclientname, "
            lstr = lstr & "           tblclupdate.cbranchcode, "
            lstr = lstr & "           tblclmast.naccounttype, "
            ' The to_char expressions are grouped as expressions because the DPID and DPCODE
            ' DECODEs use them in that form. Grouping naccounttype lets the DECODE choose between
            ' them.
            lstr = lstr & "           to_char(tblcdslcldetails.ndpid), "
            lstr = lstr & "           tblnsdlcldetails.cdpid, "
            lstr = lstr & "           to_char(tblcdslcldetails.cclientboid), "
            lstr = lstr & "           tblnsdlcldetails.cclientboid, "
            lstr = lstr & "           tblcldetails.cmobilenumber, "
            lstr = lstr & "           tblcldetails.cemailaddress, "
            ' Grouping on the punch date is what lets repeated punch events produce separate rows.
            ' Every other event date is aggregated with max() instead.
            lstr = lstr & "           tblauditPunched.cusername, "
            lstr = lstr & "           tblauditPunched.empname, tblauditPunched.dmoddate, "
            lstr = lstr & "           tblauditScan.cusername, "
            lstr = lstr & "           tblauditScan.empname, "
            lstr = lstr & "           tblauditDispatched.cusername, "
            lstr = lstr & "           tblauditDispatched.empname, "
            lstr = lstr & "           tblauditReceived.cusername, "
            lstr = lstr & "           tblauditReceived.empname, "
            lstr = lstr & "           tblauditreject.Cusername, "
            lstr = lstr & "           tblauditreject.empname, "
            lstr = lstr & "           tblauditPhysicaldocreject.Cusername, "
            lstr = lstr & "           tblauditPhysicaldocreject.empname, "
            lstr = lstr & "           tblauditVerified.cusername, "
            lstr = lstr & "           tblauditVerified.empname, "
            lstr = lstr & "           tblauditreject.newcrejectionreason, "
            lstr = lstr & "           tblauditPhysicaldocreject.newcrejectionreason, "
            lstr = lstr & "           tblauditUpdated.cusername, "
            lstr = lstr & "           tblauditUpdated.empname, "
            lstr = lstr & "           tblaccounttype.caccountdesc, "
            lstr = lstr & "           tblclrequestdesc.crequestdesc, "
            lstr = lstr & "           tblcladdressupdated.cmobilenumber, "
            lstr = lstr & "           tblcladdressupdated.cemailaddress, "
            lstr = lstr & "           tblclscanrej.dmoddate, "
            lstr = lstr & "           tblclphysicalrej.dmoddate, "
            ' Columns such as tblclupdaterequest.ccallconfirm and cremark4 are grouped but not
            ' shown, so two rows that differ only in them stay separate and can look like
            ' duplicates in the grid.
            lstr = lstr & "           tblclupdaterequest.ccallconfirm, "
            lstr = lstr & "           tblclupdaterequest.cremark4, "
            lstr = lstr & "           tblclupdaterequest.cfinalremark, "
            lstr = lstr & "           tblclupdate.cconsignmentnumber, "
            lstr = lstr & "           tblclupdate.ccouriername, "
            lstr = lstr & "           tblclrequestdesc.cconfirm, "
            lstr = lstr & "           tblclupdate.ccallconfirm, "
            lstr = lstr & "           tblauditDiscarded.cusername, "
            lstr = lstr & "           tblauditDiscarded.empname, "
            lstr = lstr & "           tblclupdaterequest.cdiscardremark, "
            lstr = lstr & "           tblclupdate.cdelinkremark, "
            lstr = lstr & "           tblauditreject.cnewcrejectremark, "
            lstr = lstr & "           tblauditPhysicaldocreject.cnewcrejectremark, "
            ' creceivedstatus and the tblauditReceivednew user and name are needed here because
            ' the ReceivedDate DECODE uses them outside an aggregate.
            lstr = lstr & "           tblclupdaterequest.creceivedstatus, "
            lstr = lstr & "           tblauditReceivednew.cusername, "
            lstr = lstr & "           tblauditReceivednew.empname "
            ' UNION ALL keeps duplicates between branches. The second branch must return the same
            ' 36 columns in the same order with compatible types, because the result takes its
            ' names and types from the first branch.
            lstr = lstr & " union all"
            ' The second branch reports audit rows from tblclupdateaudit by themselves, reading
            ' the old-value columns recorded there rather than the live request.
            lstr += " select distinct tblclupdateaudit.cformnumber as ""FormNumber"","
            lstr += "                       tblclupdateaudit.ntrannumber ""TranNumber"","
            lstr += "                       tblclupdateaudit.cpcrrequestno ""PCRNo"","
            lstr += "                       tblclrequestdesc.crequestdesc as ""RequestType"","
            ' The old* columns hold values captured in the audit row. Sub-contact details, call
            ' confirm, branch code, consignment, courier and delink remark therefore show what the
            ' audit row recorded.
            lstr += "                       tblclupdateaudit.oldcsubcontactdetails ""Sub Contact Details"","
            lstr += "                       decode(tblclrequestdesc.cconfirm,"
            lstr += "                              'Y',"
            ' Same CallStatus mapping as the first branch, driven by the audit row's
            ' oldccallconfirm instead of the live ccallconfirm.
            lstr += "                              decode(tblclupdateaudit.oldccallconfirm,"
            lstr += "                       	      'C',"
            lstr += "                       	      'Call Confirm',"
            lstr += "                       	      'F',"
            lstr += "                       	      'Call Reject',"
            lstr += "                       	      'P',"
            lstr += "                       	      'Call Pending'),"
            lstr += "                              'N',"
            lstr += "                              'NA') as ""CallStatus"","
            lstr += "                       tblclupdateaudit.cldcode ""Ld Code"","
            ' Single-space literals fill the columns this branch has no source for. They keep the
            ' column count and order aligned with the first branch and show as blanks in the grid.
            lstr += "                       ' ' as  ""ClientName"","
            lstr += "                       tblclupdateaudit.oldcbranchcode as ""BranchCode"","
            lstr += "                       ' ' as ""DPID"","
            lstr += "                       tblclupdateaudit.cclientboid as ""DPCODE"","
            lstr += "                       ' ' as  ""MobileNo"","
            lstr += "                       ' ' as  ""Email"","
            lstr += "                       ' ' ""Updated MobileNo"","
            lstr += "                       ' ' ""Updated Email"","
            lstr += "                       to_char(tblauditPunched.dmoddate,"
            lstr += "                       	'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
            lstr += "                       trim(tblauditPunched.cusername) || ',' ||"
            lstr += "                       trim(tblauditPunched.empname) as ""PunchedDate"","
            lstr += "                       to_char(max(tblauditScan.dmoddate),"
            lstr += "                       	'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
            lstr += "                       trim(tblauditScan.cusername) || ',' ||"
            lstr += "                       trim(tblauditScan.empname) as ""ScanDate"","
            lstr += "                       tblauditreject.newcrejectionreason as ""RejectionReason"","
            lstr += "                       to_char(max(tblauditreject.dmoddate),"
            lstr += "                       	'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
            lstr += "                       trim(tblauditreject.Cusername) || ',' ||"
            lstr += "                       tblauditreject.empname as ""RejectedDate"","
            lstr += "                       tblauditreject.cnewcrejectremark as ""Rejection Remark"","
            lstr += "                       to_char(tblclscanrej.dmoddate, 'DD-MM-YYYY HH12:MI:SS AM') as ""ScanRejectedModifiedDate"","
            lstr += "                       to_char(max(tblauditDispatched.dmoddate),"
            lstr += "                       	'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
            lstr += "                       trim(tblauditDispatched.cusername) || ',' ||"
            lstr += "                       trim(tblauditDispatched.empname) as ""DispatchedDate"","
            lstr += "                       tblclupdateaudit.oldcconsignmentnumber as ""Consignment number"","
            lstr += "                       tblclupdateaudit.oldccouriername as ""Courier name"","
            ' ReceivedDate is always blank in this branch, so the receive views joined below serve
            ' only the 'U' date filter here.
            lstr += "                       ' '  as ""ReceivedDate"","
            lstr += "                       to_char(max(tblauditVerified.dmoddate),"
            lstr += "                       	'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
            lstr += "                       trim(tblauditVerified.cusername) || ',' ||"
            lstr += "                       trim(tblauditVerified.empname) as ""VerifiedDate"","
            lstr += "                       tblauditPhysicaldocreject.newcrejectionreason as ""PhysicalDocRejectionReason"","
            lstr += "                       to_char(max(tblauditPhysicaldocreject.dmoddate),"
            lstr += "                       	'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
            lstr += "                       trim(tblauditPhysicaldocreject.Cusername) || ',' ||"
            lstr += "                       trim(tblauditPhysicaldocreject.empname) as ""PhysicalDocRejectionDate"","
            lstr += "                       tblauditPhysicaldocreject.cnewcrejectremark as ""PhysicalRejectRemark"","
            lstr += "                       to_char(tblclphysicalrej.dmoddate,"
            lstr += "                       	'DD-MM-YYYY HH12:MI:SS AM') as ""PhyDocRejectionModifiedDate"","
            lstr += "                       to_char(max(tblauditUpdated.dmoddate),"
            lstr += "                       	'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
            lstr += "                       trim(tblauditUpdated.cusername) || ',' ||"
            lstr += "                       trim(tblauditUpdated.empname) as ""UpdatedDate"","
            lstr += "                       to_char(max(tblauditDiscarded.dmoddate),"
            lstr += "                       	'DD-MM-YYYY HH12:MI:SS AM') || ',' ||"
            lstr += "                       trim(tblauditDiscarded.cusername) || ',' ||"
            lstr += "                       trim(tblauditDiscarded.empname) as ""DiscardDate"","
            lstr += "                       tblclupdaterequestaudit.oldcdiscardremark as ""DiscardRemark"","
            lstr += "                       ' '  as ""AccountType"","
            lstr += "                       ' ' as ""Final Remark"","
            lstr += "                       tblclupdateaudit.oldcdelinkremark as ""Delinking Remark"""
            ' tblaccounttype is listed but never joined in this branch's WHERE, so each row pairs
            ' with every account type. DISTINCT and GROUP BY then collapse the copies except where
            ' caccountdesc differs, since it is a grouping column.
            lstr += "  from tblclupdateaudit,"
            lstr += "       tblclupdaterequestaudit,"
            lstr += "       tblclrequestdesc,"
            lstr += "       tblcladdressupdated,"
            lstr += "       tblaccounttype,"
            ' The event views are repeated verbatim from the first branch, and any change to one
            ' copy has to be made in both to keep the branches consistent.
            lstr += "         (select ntrannumber,"
            lstr += "           dmoddate AS dmoddate,"
            lstr += "            decode(TRIM(UPPER(tblclupdateaudit.cusername)),'CLLVL',tblclupdateaudit.newcusername,tblclupdateaudit.cusername) AS cusername , "
            lstr += "           tblemployee.empname ,"
            lstr += "    'A' as cstatus"
            lstr += "      from tblclupdateaudit, tblemployee@cmmdmlink tblemployee"
            lstr += "     where tblclupdateaudit.newcstatusflag = 'A'"
            lstr += "       and tblclupdateaudit.cusername = tblemployee.empcode(+)"
            lstr += " union all"
            lstr += " select 0 as ntrannumber,"
            lstr += "   null as dmoddate,"
            lstr += " ' ' as cusername,"
            lstr += " ' ' as empname,"
            lstr += " 'A' as cstatus"
            lstr += " from dual) tblauditPunched,"
            lstr += "        (select distinct tblclupdateaudit.ntrannumber, "
            lstr += "                         tblclupdateaudit.dmoddate, "
            lstr += "                         tblclupdateaudit.cusername, "
            lstr += "                         tblemployee.empname , 'S' as  cstatus "
            lstr += "           from (select ntrannumber, max(dmoddate) as dmoddate "
            lstr += "                   from tblclupdateaudit "
            lstr += "                  where tblclupdateaudit.newcstatusflag = 'S' "
            lstr += "                  group by ntrannumber) temp, "
            lstr += "                tblclupdateaudit, "
            lstr += "                tblemployee@cmmdmlink tblemployee "
            lstr += "          where tblclupdateaudit.ntrannumber = temp.ntrannumber "
            lstr += "            and tblclupdateaudit.dmoddate = temp.dmoddate "
            lstr += "            and tblclupdateaudit.cusername = tblemployee.empcode(+) "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, "
            lstr += "                null as dmoddate, "
            lstr += "                ' ' as cusername, "
            lstr += "                ' ' as empname , 'S' as  cstatus"
            lstr += "           from dual) tblauditScan, "
            lstr += "        (select distinct ntrannumber, dmoddate, cusername, empname ,  'D' as  cstatus "
            lstr += "           from (select tblclupdateaudit.ntrannumber, "
            lstr += "                        tblclupdateaudit.dmoddate, "
            lstr += "                        tblclupdateaudit.cusername, "
            lstr += "                        tblemployee.empname, "
            lstr += "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr += "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr += "                  where tblclupdateaudit.newcstatusflag = 'D' "
            lstr += "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            lstr += "          where dmoddate = maxdmoddate "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, "
            lstr += "                null as dmoddate, "
            lstr += "                ' ' as cusername, "
            lstr += "                ' ' as empname , 'D' as  cstatus "
            lstr += "           from dual) tblauditDispatched, "
            lstr += "        (select distinct ntrannumber, dmoddate, cusername, empname ,  'V' as  cstatus "
            lstr += "           from (select tblclupdateaudit.ntrannumber, "
            lstr += "                        tblclupdateaudit.dmoddate, "
            lstr += "                        tblclupdateaudit.cusername, "
            lstr += "                        tblemployee.empname, "
            lstr += "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr += "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr += "                  where tblclupdateaudit.newcstatusflag = 'V' "
            lstr += "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            lstr += "          where dmoddate = maxdmoddate "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, "
            lstr += "                null as dmoddate, "
            lstr += "                ' ' as cusername, "
            lstr += "                ' ' as empname , 'V' as  cstatus "
            lstr += "           from dual "
            lstr += "          order by 1) tblauditVerified, "
            lstr += "        (select distinct ntrannumber, dmoddate, cusername, empname , 'U' as  cstatus  "
            lstr += "           from (select tblclupdateaudit.ntrannumber, "
            lstr += "                        tblclupdateaudit.dmoddate, "
            lstr += "                        tblclupdateaudit.cusername, "
            lstr += "                        tblemployee.empname, "
            lstr += "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr += "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr += "                  where tblclupdateaudit.newcstatusflag = 'U' "
            lstr += "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            lstr += "          where dmoddate = maxdmoddate "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, "
            lstr += "                null as dmoddate, "
            lstr += "                ' ' as cusername, "
            lstr += "                ' ' as empname , 'U' as  cstatus "
            lstr += "           from dual) tblauditReceived, "
            lstr += "        (select distinct ntrannumber, dmoddate, cusername, empname "
            lstr += "           from (select tblclupdaterequestaudit.ntrannumber, "
            lstr += "                        tblclupdaterequestaudit.dmoddate, "
            lstr += "                        tblclupdaterequestaudit.cusername, "
            lstr += "                        tblemployee.empname, "
            lstr += "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr += "                   from tblclupdaterequestaudit, "
            lstr += "                        tblemployee@cmmdmlink tblemployee "
            lstr += "                  where tblclupdaterequestaudit.cnewreceivedstatus = 'U' "
            lstr += "                    and tblclupdaterequestaudit.coldreceivedstatus = 'N' "
            lstr += "                    and tblclupdaterequestaudit.cusername = "
            lstr += "                        tblemployee.empcode(+)) "
            lstr += "          where dmoddate = maxdmoddate "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, "
            lstr += "                null as dmoddate, "
            lstr += "                ' ' as cusername, "
            lstr += "                ' ' as empname "
            lstr += "           from dual) tblauditReceivednew, "
            lstr += "        (select distinct ntrannumber, "
            lstr += "                         dmoddate, "
            lstr += "                         cusername, "
            lstr += "                         empname, "
            lstr += "                         newcrejectionreason, "
            lstr += "                         cnewcrejectremark , 'R' as  cstatus "
            lstr += "           from (select tblclupdaterequestaudit.ntrannumber, "
            lstr += "                        tblclupdaterequestaudit.dmoddate, "
            lstr += "                        tblclupdaterequestaudit.cusername, "
            lstr += "                        tblemployee.empname, "
            lstr += "                        tblclupdaterequestaudit.newcrejectionreason, "
            lstr += "                        tblclupdaterequestaudit.cnewcrejectremark, "
            lstr += "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr += "                   from tblclupdaterequestaudit, "
            lstr += "                        tblemployee@cmmdmlink tblemployee "
            lstr += "                  where tblclupdaterequestaudit.newcstatusflag = 'R' "
            lstr += "                    and tblclupdaterequestaudit.cusername = "
            lstr += "                        tblemployee.empcode(+)) "
            lstr += "          where dmoddate = maxdmoddate "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, "
            lstr += "                null as dmoddate, "
            lstr += "                ' ' as cusername, "
            lstr += "                ' ' as empname, "
            lstr += "                ' ' as newcrejectionreason, "
            lstr += "                ' ' as cnewcrejectremark , 'R' as  cstatus "
            lstr += "           from dual) tblauditreject, "
            lstr += "        (select distinct ntrannumber, "
            lstr += "                         dmoddate, "
            lstr += "                         cusername, "
            lstr += "                         empname, "
            lstr += "                         newcrejectionreason, "
            lstr += "                         cnewcrejectremark ,'E' as  cstatus  "
            lstr += "           from (select tblclupdaterequestaudit.ntrannumber, "
            lstr += "                        tblclupdaterequestaudit.dmoddate, "
            lstr += "                        tblclupdaterequestaudit.cusername, "
            lstr += "                        tblemployee.empname, "
            lstr += "                        tblclupdaterequestaudit.newcrejectionreason, "
            lstr += "                        tblclupdaterequestaudit.cnewcrejectremark, "
            lstr += "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr += "                   from tblclupdaterequestaudit, "
            lstr += "                        tblemployee@cmmdmlink tblemployee "
            lstr += "                  where tblclupdaterequestaudit.newcstatusflag = 'E' "
            lstr += "                    and tblclupdaterequestaudit.cusername = "
            lstr += "                        tblemployee.empcode(+)) "
            lstr += "          where dmoddate = maxdmoddate "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, "
            lstr += "                null as dmoddate, "
            lstr += "                ' ' as cusername, "
            lstr += "                ' ' as empname, "
            lstr += "                ' ' as newcrejectionreason, "
            lstr += "                ' ' as cnewcrejectremark , 'E' as  cstatus  "
            lstr += "           from dual) tblauditPhysicaldocreject, "
            lstr += "        (select distinct ntrannumber, dmoddate, cusername, empname , 'T' as  cstatus "
            lstr += "           from (select tblclupdateaudit.ntrannumber, "
            lstr += "                        tblclupdateaudit.dmoddate, "
            lstr += "                        tblclupdateaudit.cusername, "
            lstr += "                        tblemployee.empname, "
            lstr += "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr += "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr += "                  where tblclupdateaudit.newcstatusflag = 'T' "
            lstr += "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            lstr += "          where dmoddate = maxdmoddate "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, "
            lstr += "                null as dmoddate, "
            lstr += "                ' ' as cusername, "
            lstr += "                ' ' as empname , 'T' as  cstatus "
            lstr += "           from dual "
            lstr += "          order by 1) tblauditUpdated, "
            lstr += "        (select ntrannumber, max(dmoddate) as dmoddate "
            lstr += "           from tblclupdaterequestaudit "
            lstr += "          where tblclupdaterequestaudit.oldcstatusflag = 'R' "
            lstr += "            and tblclupdaterequestaudit.newcstatusflag = 'A' "
            lstr += "          group by ntrannumber "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, null as dmoddate from dual) tblclscanrej, "
            lstr += "        (select ntrannumber, max(dmoddate) as dmoddate "
            lstr += "           from tblclupdaterequestaudit "
            lstr += "          where tblclupdaterequestaudit.oldcstatusflag = 'E' "
            lstr += "            and tblclupdaterequestaudit.newcstatusflag = 'A' "
            lstr += "          group by ntrannumber "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, null as dmoddate from dual) tblclphysicalrej, "
            lstr += "        (select distinct ntrannumber, dmoddate, cusername, empname , 'X' as  cstatus "
            lstr += "           from (select tblclupdateaudit.ntrannumber, "
            lstr += "                        tblclupdateaudit.dmoddate, "
            lstr += "                        tblclupdateaudit.cusername, "
            lstr += "                        tblemployee.empname, "
            lstr += "                        max(dmoddate) over(partition by ntrannumber) maxdmoddate "
            lstr += "                   from tblclupdateaudit, tblemployee@cmmdmlink tblemployee "
            lstr += "                  where tblclupdateaudit.newcstatusflag = 'X' "
            lstr += "                    and tblclupdateaudit.cusername = tblemployee.empcode(+)) "
            lstr += "          where dmoddate = maxdmoddate "
            lstr += "         union all "
            lstr += "         select 0 as ntrannumber, "
            lstr += "                null as dmoddate, "
            lstr += "                ' ' as cusername, "
            lstr += "                ' ' as empname  , 'X' as  cstatus  "
            lstr += "           from dual "
            lstr += "          order by 1) tblauditDiscarded "
            ' Every join in this branch carries (+) on the joined side, so every audit row that
            ' passes the flag and date conditions appears even with no matching request audit,
            ' request type or events.
            lstr += " where tblclupdateaudit.ncommonclientnumber ="
            lstr += "       tblclupdaterequestaudit.ncommonclientnumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblclupdaterequestaudit.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblcladdressupdated.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ncommonclientnumber ="
            lstr += "       tblcladdressupdated.ncommonclientnumber(+)"
            ' The request type is optional here, unlike the first branch. An audit row without a
            ' matching type shows NULL RequestType and CallStatus, unless the request type filter
            ' is used, which then requires a match.
            lstr += "   and tblclupdaterequestaudit.nreqtype = tblclrequestdesc.nrequestno(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditPunched.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditScan.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditDispatched.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditVerified.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditReceived.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditReceivednew.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditreject.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditPhysicaldocreject.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditUpdated.ntrannumber(+)"

            lstr += "   and tblclupdateaudit.ntrannumber = tblclscanrej.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblclphysicalrej.ntrannumber(+)"
            lstr += "   and tblclupdateaudit.ntrannumber = tblauditDiscarded.ntrannumber(+)"
            ' nvl with a single space turns NULL into blank before comparing. Only audit rows with
            ' a non-blank old status flag qualify.
            lstr += "   and nvl(Trim(tblclupdateaudit.oldcstatusflag),' ')!=' '"
            ' Together with the previous condition this keeps rows that recorded an old status but
            ' no new one. Example: old 'S' with new NULL qualifies, while old 'S' with new 'D'
            ' does not.
            lstr += "   and nvl(Trim(tblclupdateaudit.Newcstatusflag),' ')=' '  "


            ' Same default date rule as the first branch, tested against this audit row's own
            ' dmoddate. Each audit row is checked individually here instead of through a join.
            If chkDate.Checked = False And lestatus.Text.Trim = "" Then
                lstr += "  And to_date(to_char(tblclupdateaudit.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                lstr += "  And to_date(to_char(tblclupdateaudit.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
            End If
            ' The status filter repeats here so that both branches honour the same status and
            ' range. It uses the same event views, which are attached by the audit row's
            ' transaction number.
            If lestatus.Text.Trim <> "" Then
                If lestatus.EditValue.ToString.Trim = "A" Then
                    lstr += "  And to_date(to_char(tblauditPunched.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditPunched.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "S" Then
                    lstr += "  And to_date(to_char(tblauditScan.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditScan.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "D" Then
                    lstr += "  And to_date(to_char(tblauditDispatched.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditDispatched.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "V" Then
                    lstr += "  And to_date(to_char(tblauditVerified.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditVerified.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "U" Then
                    lstr += "  And to_date(to_char(tblauditReceived.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditReceived.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "R" Then
                    lstr += "  And to_date(to_char(tblauditreject.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditreject.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "E" Then
                    lstr += "  And to_date(to_char(tblauditPhysicaldocreject.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditPhysicaldocreject.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
                If lestatus.EditValue.ToString.Trim = "T" Then
                    lstr += "  And to_date(to_char(tblauditUpdated.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') >= To_Date('" & ddpFromDate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                    lstr += "  And to_date(to_char(tblauditUpdated.dmoddate, 'dd/mm/yyyy'), 'dd/mm/yyyy') <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/mm/yyyy')"
                End If
            End If

            If leNotStatus.Text.Trim <> "" Then
                lstr = lstr & "  And tblclupdate.cstatusflag not in ('" & leNotStatus.EditValue & "')"
            End If
            ' Matches the trimmed request number stored on the audit row, with apostrophes doubled
            ' the same way as in the first branch.
            If ctxtPCRNoMIS.Text.Trim <> "" Then
                lstr = lstr + " and trim(tblclupdateaudit.cpcrrequestno) = '" & ctxtPCRNoMIS.Text.Trim.Replace("'", "''") + "'"
            End If
            If leAccountType.Text.Trim <> "" Then
                lstr = lstr & " and trim(tblclmast.naccounttype) = " & leAccountType.EditValue & ""
            End If
            ' Compares against the outer-joined description. Because this has no (+), only audit
            ' rows with a matching request type remain once a type is chosen.
            If leRequestType.Text.Trim <> "" Then
                lstr = lstr + " and tblclrequestdesc.crequestdesc = '" & leRequestType.Text.ToString.Replace("'", "''") & "'"
            End If
            ' Grouping list for the second branch. It differs from the first because the selected
            ' columns come from tblclupdateaudit and its old values, and it also includes cldcode
            ' and cclientboid, which are selected directly.
            lstr = lstr & " group by tblclupdateaudit.cformnumber,"
            lstr = lstr & "	  tblclupdateaudit.ntrannumber,"
            lstr = lstr & "	  tblclupdateaudit.cpcrrequestno,"
            lstr = lstr & "	  tblclupdateaudit.oldcsubcontactdetails,"
            lstr = lstr & "	  tblclupdateaudit.oldcbranchcode,"
            lstr = lstr & "	  tblauditPunched.cusername,"
            lstr = lstr & "	  tblauditPunched.empname,"
            lstr = lstr & "	  tblauditPunched.dmoddate,"
            lstr = lstr & "	  tblauditScan.cusername,"
            lstr = lstr & "	  tblauditScan.empname,"
            lstr = lstr & "	  tblauditDispatched.cusername,"
            lstr = lstr & "	  tblauditDispatched.empname,"
            lstr = lstr & "	  tblauditReceived.cusername,"
            lstr = lstr & "	  tblauditReceived.empname,"
            lstr = lstr & "	  tblauditreject.Cusername,"
            lstr = lstr & "	  tblauditreject.empname,"
            lstr = lstr & "	  tblauditPhysicaldocreject.Cusername,"
            lstr = lstr & "	  tblauditPhysicaldocreject.empname,"
            lstr = lstr & "	  tblauditVerified.cusername,"
            lstr = lstr & "	  tblauditVerified.empname,"
            lstr = lstr & "	  tblauditreject.newcrejectionreason,"
            lstr = lstr & "	  tblauditPhysicaldocreject.newcrejectionreason,"
            lstr = lstr & "	  tblauditUpdated.cusername,"
            lstr = lstr & "	  tblauditUpdated.empname,"
            lstr = lstr & "	  tblaccounttype.caccountdesc,"
            lstr = lstr & "	  tblclrequestdesc.crequestdesc,"
            lstr = lstr & "	  tblcladdressupdated.cmobilenumber,"
            lstr = lstr & "	  tblcladdressupdated.cemailaddress,"
            lstr = lstr & "	  tblclscanrej.dmoddate,"
            lstr = lstr & "	  tblclphysicalrej.dmoddate,"
            lstr = lstr & "	  tblclupdaterequestaudit.oldccallconfirm,"
            lstr = lstr & "	  tblclupdateaudit.oldcconsignmentnumber,"
            lstr = lstr & "	  tblclupdateaudit.oldccouriername,"
            lstr = lstr & "	  tblclrequestdesc.cconfirm,"
            lstr = lstr & "	  tblclupdateaudit.oldccallconfirm,"
            lstr = lstr & "	  tblauditDiscarded.cusername,"
            lstr = lstr & "	  tblauditDiscarded.empname,"
            lstr = lstr & "	  tblclupdaterequestaudit.oldcdiscardremark,"
            lstr = lstr & "	  tblclupdateaudit.oldcdelinkremark,"
            lstr = lstr & "	  tblauditreject.cnewcrejectremark,"
            lstr = lstr & "	  tblauditPhysicaldocreject.cnewcrejectremark,"
            lstr = lstr & "	  tblauditReceivednew.cusername,"
            lstr = lstr & "	  tblauditReceivednew.empname,"
            lstr = lstr & "	  tblclupdateaudit.cldcode,"
            ' Grouping on tblaccounttype.caccountdesc above means the unjoined account type table
            ' can split one audit row into one row per account type description.
            lstr = lstr & "	  tblclupdateaudit.cclientboid          "
            ' The ORDER BY after the last branch applies to the whole union and refers to the
            ' quoted alias defined in the first branch, so both live and audit rows are sorted by
            ' transaction number together.
            lstr = lstr & " order by ""TranNumber"""

            ' The assembled SQL goes to GetDataTable in one call. Any database error raised there
            ' skips the assignments below and is handled by the Catch.
            ldt = GetDataTable(lstr)
            ' The same DataTable instance is kept in the form field dt as well as bound to the
            ' grid, so changes made through the grid are visible through dt.
            dt = ldt
            ' Rebinding replaces the previous result completely. Columns are generated from the
            ' DataTable, so their captions are the double-quoted aliases in the SQL.
            grConMIS.DataSource = ldt
            ' Hides the row indicator column on the left of the grid view.
            grvwMIS.OptionsView.ShowIndicator = False
            ' Common grid settings are applied after binding, so they act on the columns just
            ' created from the new DataTable.
            Call SetGridFeatures(grvwMIS)
            ' The selection mode is set after SetGridFeatures, so this cell-level selection is the
            ' value in effect even if that helper also sets a mode.
            grvwMIS.OptionsSelection.MultiSelectMode = GridMultiSelectMode.CellSelect
            ' Column widths are fitted last, after data and settings are in place, so they reflect
            ' the actual cell contents of this result.
            grvwMIS.BestFitColumns()
        Catch ex As Exception
            ' Every failure, including a date-range-related SQL error or a lost database link, is
            ' passed with this form to CatchOperations. The method then ends without rethrowing.
            CatchOperations(ex, Me)
        End Try

    End Sub


End Class
