' Builds one of two Oracle report queries as text, runs it through LD_DataTable and returns the
' resulting DataTable. The text of p_cCondition picks the query. One query lists client inward
' entries in a date range, with rejection reasons, the latest hold, active and reject events by
' telecaller and auditor, and turnaround days. The other counts maker, checker, auditor and
' telecaller actions per user. Option Compare Text makes the VB string comparison on p_cCondition
' case-insensitive. An empty or Nothing result shows a message box and clears the found flag,
' which is copied to p_bRecordfound before the table is returned.
Option Compare Text

Imports DevExpress.Data
Imports WindowsApplication1.ModDataCall
Imports System.Math

Partial Public Class clsReport

    ''' <summary>
    ''' Of the parameters, only the two dates, p_cCondition and the user id, password and connection
    ''' string are read here. The dates are expected as dd/mm/yyyy text, because every to_date call
    ''' in both queries parses them with that mask.
    ''' </summary>
    Function TeleAuditorRpt(p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, ByRef p_option As String, p_cCondition As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As System.Data.DataTable
        Dim lbRecordfound As Boolean
        Dim lSql As String = ""
        Dim lsqlcondition As String = ""
        lbRecordfound = False
        ' Doubling single quotes keeps a quote typed into a date from closing the SQL string
        ' literal it is pasted into. Both date parameters are spliced into many places in each
        ' query.
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")
        ' The comparison follows Option Compare Text, so "telecaller / auditor report" in any
        ' letter case takes this branch. Any other text, including an empty string, falls to the
        ' per-user count query in the Else branch.
        If p_cCondition = "Telecaller / Auditor Report" Then
            lSql = ""
            ' The tblrejreason subquery turns each inward row's comma-separated rejection ids into
            ' one readable string of reason texts, keyed by nserialno.
            lSql = lSql & "	with tblrejreason as"
            lSql = lSql & "	 (select tbldata.nserialno,"
            lSql = lSql & "		 listagg(trim(tblreason.creason), ' , ') within group(order by tblreason.creason) as rejreason"
            lSql = lSql & "	    from tblreason,"
            lSql = lSql & "		 (select distinct t.nserialno,"
            ' regexp_substr with '[^,]+' and occurrence levels.column_value returns the n-th
            ' comma-free run, trimmed. For '3, 7', level 1 gives '3' and level 2 gives '7'.
            lSql = lSql & "				  trim(regexp_substr(t.crejectionid,"
            lSql = lSql & "						     '[^,]+',"
            lSql = lSql & "						     1,"
            lSql = lSql & "						     levels.column_value)) as nreasoncode"
            ' Only document type '1' rows with a non-blank rejection id and an entry day inside
            ' the range feed the reason list. Other rows get a null "Rejection Reason" through the
            ' later outer join.
            lSql = lSql & "		    from (select nserialno,"
            lSql = lSql & "				 trim(tblclientinward.crejectionid) as crejectionid"
            lSql = lSql & "			    from tblclientinward"
            lSql = lSql & "			   where Trim(tblclientinward.crejectionid) Is Not null"
            lSql = lSql & "			     and trim(cdoctype) = '1'"
            ' Formatting dentrydate to dd/mm/yyyy and parsing it back drops the time of day. An
            ' entry at 17:30 on the To day still passes the <= test against that day's midnight.
            lSql = lSql & "			     and (to_date(to_char(tblclientinward.dentrydate,"
            lSql = lSql & "						  'dd/mm/yyyy'),"
            lSql = lSql & "					  'dd/mm/yyyy') >="
            lSql = lSql & "				  to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "				  to_date(to_char(tblclientinward.dentrydate,"
            lSql = lSql & "						  'dd/mm/yyyy'),"
            lSql = lSql & "					  'dd/mm/yyyy') <="
            lSql = lSql & "				  to_date('" & p_cTodate & "', 'dd/mm/yyyy'))) t,"
            ' The level generator makes one row per id. Removing every non-comma run leaves only
            ' the commas, so the count is commas plus one. For '3,7' that is length(',') + 1 = 2,
            ' so levels 1 and 2 are produced.
            lSql = lSql & "			 table(cast(multiset"
            lSql = lSql & "				    (select level"
            lSql = lSql & "				       from dual"
            lSql = lSql & "				     connect by level <="
            lSql = lSql & "						length(regexp_replace(t.crejectionid,"
            lSql = lSql & "								      '[^,]+')) + 1) as"
            lSql = lSql & "				    sys.OdciNumberList)) levels"
            lSql = lSql & "		   order by nserialno) tbldata"
            ' The (+) makes this an Oracle outer join. An id with no tblreason row still yields a
            ' row, but with a null creason, which listagg skips. The distinct above removes ids
            ' repeated for the same serial before grouping.
            lSql = lSql & "	   where tbldata.nreasoncode = tblreason.nreasoncode(+)"
            lSql = lSql & "	   group by tbldata.nserialno)"
            ' The main select yields one row per inward entry and joined event row. The quoted
            ' aliases become the DataTable column names.
            lSql = lSql & "	select distinct tblclientinward.nserialno as ""Sr No."","
            lSql = lSql & "	       tblclientinward.cclientcode as ""Form Code"","
            lSql = lSql & "	       tblclientinward.cclientfirstname || ' ' ||"
            lSql = lSql & "	       tblclientinward.cclientmiddlename || ' ' ||"
            lSql = lSql & "	       tblclientinward.cclientlastname as ""Client Name"","
            lSql = lSql & "	       tblclientinward.cpannumber as ""PAN"","
            lSql = lSql & "	       tblclientinward.Cacspecificcode as ""LD Code"","
            ' Dates are returned as text in a 12-hour format with AM/PM. Only the TAT columns
            ' below are computed from the raw date values.
            lSql = lSql & "	       to_char(tblclientinward.dentrydate, 'dd/MM/yyyy HH:MI:SS AM') as ""Inward Entry Date"","
            lSql = lSql & "	       tblcmdocument.cdocumentdesc as ""Document Type"","
            lSql = lSql & "	       tblclientinward.cmodtype as ""Modification Type"","
            lSql = lSql & "	       tblclientinward.cmodifystatus as ""Modification Status"","
            lSql = lSql & "	       tblreceivedate.dreceivedate as ""Form Recvd Date"","
            ' ChrW(160) puts a non-breaking space into the column caption instead of an ordinary
            ' space. Matching this column by name needs that same character, and the same holds
            ' for the Auditor Hold and Auditor Reject captions.
            lSql = lSql & "	       tbltelehold.ctelholdname as ""Telecaller" & ChrW(160) & "Hold Name"","
            lSql = lSql & "	       to_char(tbltelehold.dteleholddate, 'dd/MM/yyyy HH:MI:SS AM') as ""Telecaller Hold date"","
            lSql = lSql & "	       tblteleActive.ctelactivename as ""Telecaller Active Name"","
            lSql = lSql & "	       to_char(tblteleActive.dteleActivedate, 'dd/MM/yyyy HH:MI:SS AM') as ""Telecaller Active Date"","
            lSql = lSql & "	       tblAuditorhold.cauditorholdname as ""Auditor" & ChrW(160) & "Hold Name"","
            lSql = lSql & "	       to_char(tblAuditorhold.dauditorholddate, 'dd/MM/yyyy HH:MI:SS AM') as ""Auditor Hold Date"","
            lSql = lSql & "	       tblAuditorActive.cauditoractivename as ""Auditor Active Name"","
            lSql = lSql & "	       to_char(tblAuditorActive.dauditorActivedate,"
            lSql = lSql & "		       'dd/MM/yyyy HH:MI:SS AM') as ""Auditor Active Date"","
            ' TAT is whole days from the entry day to the latest auditor Active day, with both
            ' truncated to midnight. An entry on day 1 at 23:00 and Active on day 3 at 01:00 gives
            ' 2. The value is null when no auditor Active event exists.
            lSql = lSql & "	       trunc(tblAuditorActive.dauditorActivedate) -"
            lSql = lSql & "	       trunc(tblclientinward.dentrydate) as ""TAT"","
            lSql = lSql & "	       tblclientinward.cauditorremarks as ""Auditor Remark"","
            lSql = lSql & "	       tblclientinward.ctelecollerremarks as ""Telecaller Remark"","
            ' The remaining plain columns come straight from tblclientinward. Each can be null
            ' without dropping the row.
            lSql = lSql & "	       tblrejreason.rejreason as ""Rejection Reason"","
            lSql = lSql & "	       tblclientinward.cotherrejreason as ""Telecaller Rejection Reason"","
            lSql = lSql & "	       tblclientinward.cotherreject as ""Other Rejection Reason"","
            lSql = lSql & "	       tblclientinward.cattemptremark1 as ""Attempt & Remark 1"","
            lSql = lSql & "	       tblclientinward.cattemptremark2 as ""Attempt & Remark 2"","
            lSql = lSql & "	       tblclientinward.cattemptremark3 as ""Attempt & Remark 3"","
            lSql = lSql & "	       tblclientinward.cattemptremark4 as ""Attempt & Remark 4"","
            lSql = lSql & "	       tblclientinward.cattemptremark5 as ""Attempt & Remark 5"","
            lSql = lSql & "	       tblclientinward.ceqcommformcode as ""Eq/comm Form Code"","
            lSql = lSql & "	       tblclientinward.cmaker as ""Maker ID"","
            lSql = lSql & "	       tblclientinward.cchecker as ""Checker 1"","
            lSql = lSql & "	       tblclientinward.cchecker2 as ""Checker 2"","
            lSql = lSql & "	       tblclientinward.ctransmittedby as ""Transmitted By"","
            lSql = lSql & "	       to_char(tblclientinward.daccountopendate, 'dd/MM/yyyy HH:MI:SS AM') as ""Account Open Date"","
            lSql = lSql & "	       to_char(tblclmast.dverifydate, 'dd/MM/yyyy HH:MI:SS AM') as ""Verify Date"","
            lSql = lSql & "	       to_char(tblclientinward.dtransmitdate, 'dd/MM/yyyy HH:MI:SS AM') as ""Transmit Date"","
            lSql = lSql & "	       tblclientinward.crequestno as ""Request No"","
            lSql = lSql & "	       tblclientinward.cphysicaldocreceived as ""Physical Doc Received"","
            lSql = lSql & "	       tblclientinward.cphydocrecivedby as ""Phy Doc Received By"","
            lSql = lSql & "	       to_char(tblclientinward.dphydocreceiveddate,"
            lSql = lSql & "		       'dd/MM/yyyy HH:MI:SS AM') as ""Phy Doc Recieve Date"","
            lSql = lSql & "	       tblclientinward.cphysicaldocverified as ""Physical Doc Verified"","
            lSql = lSql & "	       to_char(tblclientinward.dphydocverifieddate,"
            lSql = lSql & "		       'dd/MM/yyyy HH:MI:SS AM') as ""Phy Doc Verify Date"","
            lSql = lSql & "	       tblclientinward.cphydocverifiedby as ""Phy Doc Verified By"","
            lSql = lSql & "	       tblteleReject.cteleRejectname as ""Telecaller Reject Name"","
            lSql = lSql & "	       to_char(tblteleReject.dteleRejectdate, 'dd/MM/yyyy HH:MI:SS AM') as ""Telecaller Reject Date"","
            lSql = lSql & "	       tblAudReject.cAudRejectName as ""Auditor" & ChrW(160) & "Reject Name"","
            lSql = lSql & "	       to_char(tblAudReject.dAudRejectdate, 'dd/MM/yyyy HH:MI:SS AM') as ""Auditor Reject date"","
            ' Calling TAT adds two day gaps, each replaced by 0 when null: entry day minus latest
            ' telecaller Active day, and latest telecaller Hold day minus the receive day. The
            ' case expression then returns the absolute value of the sum. Example: entry on day 10
            ' and Active on day 12 give -2; Hold on day 9 and receive on day 8 give +1; the sum is
            ' -1, reported as 1.
            lSql = lSql & "	       (case"
            lSql = lSql & "		 when (nvl(trunc(tblclientinward.dentrydate) -"
            lSql = lSql & "			   trunc(tblteleActive.dteleActivedate),"
            lSql = lSql & "			   0) + nvl(trunc(tbltelehold.dteleholddate) -"
            lSql = lSql & "				     trunc(tblreceivedate.dreceivedatetat),"
            lSql = lSql & "				     0)) < 0 then"
            lSql = lSql & "		  (nvl(trunc(tblclientinward.dentrydate) -"
            lSql = lSql & "		       trunc(tblteleActive.dteleActivedate),"
            lSql = lSql & "		       0) + nvl(trunc(tbltelehold.dteleholddate) -"
            lSql = lSql & "				 trunc(tblreceivedate.dreceivedatetat),"
            lSql = lSql & "				 0)) * -1"
            lSql = lSql & "		 Else"
            lSql = lSql & "		  (nvl(trunc(tblclientinward.dentrydate) -"
            lSql = lSql & "		       trunc(tblteleActive.dteleActivedate),"
            lSql = lSql & "		       0) + nvl(trunc(tbltelehold.dteleholddate) -"
            lSql = lSql & "				 trunc(tblreceivedate.dreceivedatetat),"
            lSql = lSql & "				 0))"
            lSql = lSql & "	       end) as ""Calling TAT"","
            ' Physical(Auditor) TAT uses the same formula with the auditor Active and auditor Hold
            ' events, so it is also a non-negative whole number of days. When every part is
            ' missing it is 0, not null.
            lSql = lSql & "	       (case"
            lSql = lSql & "		 when (nvl(trunc(tblclientinward.dentrydate) -"
            lSql = lSql & "			   trunc(tblAuditorActive.dauditorActivedate),"
            lSql = lSql & "			   0) + nvl(trunc(tblAuditorhold.dauditorholddate) -"
            lSql = lSql & "				     trunc(tblreceivedate.dreceivedatetat),"
            lSql = lSql & "				     0)) < 0 then"
            lSql = lSql & "		  (nvl(trunc(tblclientinward.dentrydate) -"
            lSql = lSql & "		       trunc(tblAuditorActive.dauditorActivedate),"
            lSql = lSql & "		       0) + nvl(trunc(tblAuditorhold.dauditorholddate) -"
            lSql = lSql & "				 trunc(tblreceivedate.dreceivedatetat),"
            lSql = lSql & "				 0)) * -1"
            lSql = lSql & "		 Else"
            lSql = lSql & "		  (nvl(trunc(tblclientinward.dentrydate) -"
            lSql = lSql & "		       trunc(tblAuditorActive.dauditorActivedate),"
            lSql = lSql & "		       0) + nvl(trunc(tblAuditorhold.dauditorholddate) -"
            lSql = lSql & "				 trunc(tblreceivedate.dreceivedatetat),"
            lSql = lSql & "				 0))"
            lSql = lSql & "	       end) ""Physical(Auditor) TAT"""
            ' Old-style comma joins are used. The join conditions in the where clause below decide
            ' which joins are outer.
            lSql = lSql & "	  from tblclmast,"
            lSql = lSql & "	       tblcmdocument,"
            lSql = lSql & "	       tblclientinward,"
            lSql = lSql & "	       tblrejreason,"
            ' tblreceivedate holds, per serial, the latest audit time at which the send flag went
            ' from S to R and the entry method went from 2 to 3. The time is kept both as display
            ' text and as a raw date for the TAT sums.
            lSql = lSql & "	       (select tblclientinward.nserialno,"
            ' nvl swaps a null maximum for a run of spaces in the display text only. The raw
            ' dreceivedatetat column stays null in that case.
            lSql = lSql & "		       nvl(to_char(max(newdstatusdate), 'dd/MM/yyyy HH:MI:SS AM'),"
            lSql = lSql & "			   '          ') as dreceivedate,"
            lSql = lSql & "		       max(newdstatusdate) as dreceivedatetat"
            lSql = lSql & "		  from tblclientinward, tblclientinwardaudit"
            lSql = lSql & "		 where tblclientinwardaudit.nserialno = tblclientinward.nserialno"
            lSql = lSql & "		   and tblclientinwardaudit.oldcsendrecflag = 'S'"
            lSql = lSql & "		   and tblclientinwardaudit.newcsendrecflag = 'R'"
            lSql = lSql & "		   and tblclientinwardaudit.oldnentrymethod = 2"
            lSql = lSql & "		   and tblclientinwardaudit.newnentrymethod = 3"
            lSql = lSql & "		   and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') >="
            lSql = lSql & "		       to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "		       to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') <="
            lSql = lSql & "		       to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "		 group by tblclientinward.nserialno"
            lSql = lSql & "		union all"
            ' A placeholder row with serial 0 and null columns is added by union all. In the outer
            ' joins it can only match an inward row numbered 0, and the ORDER BY just sorts this
            ' derived set. The same pattern closes each event subquery below.
            lSql = lSql & "		select 0 as nserialno, null as dreceivedate, null as dreceivedatetat"
            lSql = lSql & "		  from dual"
            lSql = lSql & "		 order by nserialno) tblreceivedate,"
            ' tbltelehold keeps, per serial, the user and time of the latest audit row where the
            ' telecaller remark changed to 'Hold'. nvl with ' ' lets a change from null to a value
            ' count as a change.
            lSql = lSql & "	       (select nserialno,dteleholddate,ctelholdname from "
            lSql = lSql & "		 (select tblclientinwardaudit.nserialno,"
            lSql = lSql & "			       dmoddate as dteleholddate,"
            lSql = lSql & "			       cusername as ctelholdname,"
            ' Dense_Rank ordered by dmoddate descending gives rank 1 to the newest event. Rows
            ' tied on that same newest time all get rank 1 and all survive the nrow=1 filter,
            ' which can produce more than one joined row for that serial.
            lSql = lSql & "			       Dense_Rank() over (partition by tblclientinwardaudit.nserialno order by dmoddate desc) as nrow"
            lSql = lSql & "			  from tblclientinwardaudit, tblclientinward"
            lSql = lSql & "			 where nvl(trim(oldctelecollerremarks), ' ') <>"
            lSql = lSql & "			       nvl(trim(newctelecollerremarks), ' ')"
            lSql = lSql & "			   and newctelecollerremarks = 'Hold'"
            lSql = lSql & "			   and tblclientinwardaudit.nserialno = tblclientinward.nserialno"
            lSql = lSql & "			   and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "					'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "				to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "					'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "			   ) where nrow=1   ) tbltelehold,"
            lSql = lSql & "	       ("
            ' tblteleActive uses the same latest-event pattern for telecaller remark changes to
            ' 'Active'. Its date drives both the Calling TAT and the telecaller columns.
            lSql = lSql & "		 select nserialno,dteleActivedate,ctelactivename from "
            lSql = lSql & "		 (select tblclientinwardaudit.nserialno,"
            lSql = lSql & "		       dmoddate as dteleActivedate,"
            lSql = lSql & "		       cusername as ctelactivename,"
            lSql = lSql & "		       Dense_Rank() over (partition by tblclientinwardaudit.nserialno order by dmoddate desc) as nrow"
            lSql = lSql & "		  from tblclientinwardaudit, tblclientinward"
            lSql = lSql & "		 where nvl(trim(oldctelecollerremarks), ' ') <>"
            lSql = lSql & "		       nvl(trim(newctelecollerremarks), ' ')"
            lSql = lSql & "		   and newctelecollerremarks = 'Active'"
            lSql = lSql & "		   and tblclientinwardaudit.nserialno = tblclientinward.nserialno"
            lSql = lSql & "		   and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "			to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "		 ) where nrow=1"
            lSql = lSql & "		union all"
            lSql = lSql & "		select 0    as nserialno,"
            lSql = lSql & "		       null as dteleActivedate,"
            lSql = lSql & "		       null as ctelactivename"
            lSql = lSql & "		  from dual"
            lSql = lSql & "		 order by nserialno) tblteleActive,"
            ' tblAuditorhold and tblAuditorActive repeat the pattern for auditor remark changes to
            ' 'Hold' and 'Active'. Because these compare literal values, remarks stored with other
            ' spellings are not matched.
            lSql = lSql & "	       ( select nserialno,dauditorholddate,cauditorholdname from "
            lSql = lSql & "		 (select tblclientinwardaudit.nserialno,"
            lSql = lSql & "		       dmoddate as dauditorholddate,"
            lSql = lSql & "		       cusername as cauditorholdname,"
            lSql = lSql & "		       Dense_Rank() over (partition by tblclientinwardaudit.nserialno order by dmoddate desc) as nrow"
            lSql = lSql & "		  from tblclientinwardaudit, tblclientinward"
            lSql = lSql & "		 where nvl(trim(oldcauditorremarks), ' ') <>"
            lSql = lSql & "		       nvl(trim(newcauditorremarks), ' ')"
            lSql = lSql & "		   and newcauditorremarks = 'Hold'"
            lSql = lSql & "		   and tblclientinwardaudit.nserialno = tblclientinward.nserialno"
            lSql = lSql & "		   and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "			to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "		 ) where nrow=1"
            lSql = lSql & "		union all"
            lSql = lSql & "		select 0    as nserialno,"
            lSql = lSql & "		       null as dauditorholddate,"
            lSql = lSql & "		       null as cauditorholdname"
            lSql = lSql & "		  from dual"
            lSql = lSql & "		 order by nserialno) tblAuditorhold,"
            ' The auditor Active date here feeds TAT as well as Physical(Auditor) TAT.
            lSql = lSql & "	       (select nserialno,dauditorActivedate,cauditoractivename from"
            lSql = lSql & "		(select tblclientinwardaudit.nserialno,"
            lSql = lSql & "		       dmoddate as dauditorActivedate,"
            lSql = lSql & "		       cusername as cauditoractivename,"
            lSql = lSql & "		       Dense_Rank() over (partition by tblclientinwardaudit.nserialno order by dmoddate desc) as nrow"
            lSql = lSql & "		  from tblclientinwardaudit, tblclientinward"
            lSql = lSql & "		 where nvl(trim(oldcauditorremarks), ' ') <>"
            lSql = lSql & "		       nvl(trim(newcauditorremarks), ' ')"
            lSql = lSql & "		   and newcauditorremarks = 'Active'"
            lSql = lSql & "		   and tblclientinwardaudit.nserialno = tblclientinward.nserialno"
            lSql = lSql & "		   and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "			to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "		  ) where nrow=1"
            lSql = lSql & "		union all"
            lSql = lSql & "		select 0    as nserialno,"
            lSql = lSql & "		       null as dauditorActivedate,"
            lSql = lSql & "		       null as cauditoractivename"
            lSql = lSql & "		  from dual"
            lSql = lSql & "		 order by nserialno) tblAuditorActive,"
            ' The telecaller reject subquery accepts both 'Rejected' and 'Reject' as the new
            ' remark value.
            lSql = lSql & "	       (select nserialno,dteleRejectdate,cteleRejectname from"
            lSql = lSql & "		(select tblclientinwardaudit.nserialno,"
            lSql = lSql & "		       dmoddate as dteleRejectdate,"
            lSql = lSql & "		       cusername as cteleRejectname,"
            lSql = lSql & "		       Dense_Rank() over (partition by tblclientinwardaudit.nserialno order by dmoddate desc) as nrow"
            lSql = lSql & "		  from tblclientinwardaudit, tblclientinward"
            lSql = lSql & "		 where nvl(trim(oldctelecollerremarks), ' ') <>"
            lSql = lSql & "		       nvl(trim(newctelecollerremarks), ' ')"
            lSql = lSql & "		   and newctelecollerremarks in ('Rejected', 'Reject')"
            lSql = lSql & "		   and tblclientinwardaudit.nserialno = tblclientinward.nserialno"
            lSql = lSql & "		   and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "			to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "		 ) where nrow=1"
            lSql = lSql & "		union all"
            lSql = lSql & "		select 0    as nserialno,"
            lSql = lSql & "		       null as dteleRejectdate,"
            lSql = lSql & "		       null as cteleRejectname"
            lSql = lSql & "		  from dual"
            lSql = lSql & "		 order by nserialno) tblteleReject,"
            ' The auditor reject subquery uses the same two accepted values on the auditor remark.
            lSql = lSql & "	       ( select nserialno,dAudRejectdate,cAudRejectName from"
            lSql = lSql & "		 (select tblclientinwardaudit.nserialno,"
            lSql = lSql & "		       dmoddate as dAudRejectdate,"
            lSql = lSql & "		       cusername as cAudRejectName,"
            lSql = lSql & "		       Dense_Rank() over (partition by tblclientinwardaudit.nserialno order by dmoddate desc) as nrow"
            lSql = lSql & "		  from tblclientinwardaudit, tblclientinward"
            lSql = lSql & "		 where nvl(trim(oldcauditorremarks), ' ') <>"
            lSql = lSql & "		       nvl(trim(newcauditorremarks), ' ')"
            lSql = lSql & "		   and newcauditorremarks in ('Rejected', 'Reject')"
            lSql = lSql & "		   and tblclientinwardaudit.nserialno = tblclientinward.nserialno"
            lSql = lSql & "		   and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "			to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "				'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "		 ) where nrow=1"
            lSql = lSql & "		union all"
            lSql = lSql & "		select 0    as nserialno,"
            lSql = lSql & "		       null as dAudRejectdate,"
            lSql = lSql & "		       null as cAudRejectName"
            lSql = lSql & "		  from dual"
            lSql = lSql & "		 order by nserialno) tblAudReject"
            ' Every event table, the receive-date table, the reason table and tblclmast are
            ' outer-joined on the inward row. A missing event leaves nulls without dropping the
            ' inward entry.
            lSql = lSql & "	 where tblclientinward.nserialno = tblreceivedate.nserialno(+)"
            lSql = lSql & "	   and tblclientinward.nserialno = tbltelehold.nserialno(+)"
            lSql = lSql & "	   and tblclientinward.nserialno = tblteleActive.nserialno(+)"
            lSql = lSql & "	   and tblclientinward.nserialno = tblAuditorhold.nserialno(+)"
            lSql = lSql & "	   and tblclientinward.nserialno = tblAuditorActive.nserialno(+)"
            lSql = lSql & "	   and tblclientinward.cclientcode = tblclmast.cclientcode(+)"
            ' This join has no (+), so it is an inner join. Inward rows whose cdoctype has no
            ' matching tblcmdocument.ndocumentid are left out of the report.
            lSql = lSql & "	   and tblclientinward.cdoctype = tblcmdocument.ndocumentid"
            lSql = lSql & "	   and tblclientinward.nserialno = tblrejreason.nserialno(+)"
            lSql = lSql & "	   and tblclientinward.nserialno = tblteleReject.nserialno(+)"
            lSql = lSql & "	   and tblclientinward.nserialno = tblAudReject.nserialno(+)"
            ' The same whole-day range test on dentrydate is repeated in the outer query. Each
            ' subquery above also filters by the inward entry day, not by the event's own date.
            lSql = lSql & "	   and (to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "			'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "	       to_date(to_char(tblclientinward.dentrydate, 'dd/mm/yyyy'),"
            lSql = lSql & "			'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))           "
            lSql = lSql & "	 order by tblclientinward.nserialno"
            lodata = New DataTable
            ' The query runs under the caller's user id, password and connection string, and the
            ' result replaces lodata.
            lodata = LD_DataTable(lSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbRecordfound = True
            ' A Nothing result and a table with zero rows are handled alike: the same message is
            ' shown and the found flag is cleared. lodata is still returned either way.
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            End If
        Else
            ' Else branch: one row per operator in tbluserlevel, with counts of work done in the
            ' range under each role.
            lSql = ""
            lSql = lSql & "select tbluserlevel.coperator as ""User ID"","
            lSql = lSql & "       tblmaker.ncount        as ""Maker"","
            lSql = lSql & "       tblchecker.ncount      as ""Checker"","
            lSql = lSql & "       tblauditor.ncount      as ""Auditor"","
            lSql = lSql & "       tbltelecaller.ncount   as ""Telecaller"""
            lSql = lSql & "  from tbluserlevel,"
            ' Maker count: client codes in tblclmast per cmaker, filtered by the whole day of
            ' DACCOUNTOPENDON. count(cclientcode) skips rows whose client code is null.
            lSql = lSql & "       (select count(tblclmast.cclientcode) as ncount,"
            lSql = lSql & "	       tblclmast.cmaker as cusername"
            lSql = lSql & "	  from tblclmast"
            lSql = lSql & "	 where trim(tblclmast.cmaker) is not null"
            lSql = lSql & "	 and (to_date(to_char(TBLCLMAST.DACCOUNTOPENDON, 'dd/mm/yyyy'),"
            lSql = lSql & "			'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lSql = lSql & "		to_date(to_char(TBLCLMAST.DACCOUNTOPENDON, 'dd/mm/yyyy'),"
            lSql = lSql & "			'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "	 group by tblclmast.cmaker) tblmaker,"
            ' Checker count: client codes per cchecker, filtered by the whole day of DVERIFYDATE
            ' instead of the open date.
            lSql = lSql & "       (select count(tblclmast.cclientcode) as ncount,"
            lSql = lSql & "	       tblclmast.cchecker as cusername"
            lSql = lSql & "	  from tblclmast"
            lSql = lSql & "	 where trim(tblclmast.cchecker) is not null"
            lSql = lSql & "	 and (to_date(to_char(TBLCLMAST.DVERIFYDATE, 'dd/mm/yyyy'),"
            lSql = lSql & "			'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') "
            lSql = lSql & "	    and  to_date(to_char(TBLCLMAST.DVERIFYDATE, 'dd/mm/yyyy'),"
            lSql = lSql & "			'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "	 group by tblclmast.cchecker) tblchecker,"
            ' Auditor count: distinct serial and user pairs where the user changed the auditor
            ' remark to a non-blank value on a modification day in range. A user who changes the
            ' same serial three times counts once.
            lSql = lSql & "       (with M1 as (select distinct tblclientinwardaudit.nserialno, cusername"
            lSql = lSql & "		      from tblclientinwardaudit"
            lSql = lSql & "		     where nvl(trim(oldcauditorremarks), ' ') <> nvl(trim(newcauditorremarks), ' ')"
            ' Requiring a non-blank new remark leaves out changes that clear the remark.
            lSql = lSql & "		       and nvl(trim(newcauditorremarks), ' ') <> ' '"
            lSql = lSql & "			and (to_date(to_char(tblclientinwardaudit.Dmoddate, 'dd/mm/yyyy'),"
            lSql = lSql & "			'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') "
            lSql = lSql & "			and  to_date(to_char(tblclientinwardaudit.Dmoddate, 'dd/mm/yyyy'),"
            lSql = lSql & "			'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))"
            lSql = lSql & "		     order by cusername)"
            lSql = lSql & "	 select M1.cusername, count(cusername) as ncount"
            lSql = lSql & "	   from M1"
            lSql = lSql & "	  group by cusername) tblauditor,"
            ' Telecaller count: the same distinct-pair rule applied to telecaller remark changes.
            lSql = lSql & " (with M1 as (select distinct tblclientinwardaudit.nserialno, cusername"
            lSql = lSql & "    from tblclientinwardaudit"
            lSql = lSql & "	where nvl(trim(oldctelecollerremarks), ' ') <>  nvl(trim(newctelecollerremarks),  ' ')"
            lSql = lSql & "	 and nvl(trim(newctelecollerremarks), ' ') <> ' '"
            lSql = lSql & "	 and (to_date(to_char(tblclientinwardaudit.Dmoddate, 'dd/mm/yyyy'),"
            lSql = lSql & "		'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') "
            lSql = lSql & "		and  to_date(to_char(tblclientinwardaudit.Dmoddate, 'dd/mm/yyyy'),"
            lSql = lSql & "		'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy'))                                           "
            lSql = lSql & "	 order by cusername)                                        "
            lSql = lSql & "	       select M1.cusername, count(cusername) as ncount"
            lSql = lSql & "		   from M1"
            lSql = lSql & "		  group by cusername) tbltelecaller"
            ' All four count tables are outer-joined on the operator. A user with no activity in a
            ' role gets a null in that column, not 0. Operators missing from tbluserlevel do not
            ' appear at all.
            lSql = lSql & "		  where tbluserlevel.coperator = tblmaker.cusername(+)"
            lSql = lSql & "		    and tbluserlevel.coperator = tblchecker.cusername(+)"
            lSql = lSql & "		    and tbluserlevel.coperator = tblauditor.cusername(+)"
            lSql = lSql & " and tbluserlevel.coperator = tbltelecaller.cusername(+)"
            lodata = New DataTable
            ' This branch runs and checks its result exactly as the first branch does.
            lodata = LD_DataTable(lSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            lbRecordfound = True
            If lodata Is Nothing Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            ElseIf lodata.Rows.Count <= 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                lbRecordfound = False
            End If
        End If
        ' The flag is set to True only when a non-empty table came back. It is copied to
        ' p_bRecordfound here so it can be read after the call.
        p_bRecordfound = lbRecordfound
        ' The returned value can be Nothing or an empty table; callers should check p_bRecordfound
        ' or the row count before using it.
        Return lodata
    End Function

End Class
