' Builds Oracle SELECT text for client audit and renewal reports, runs it through LD_DataTable
' with the caller's credentials, and returns the resulting DataTable. Each function joins a fixed
' column list, with dates pre-formatted and quoted aliases that become the DataTable column names,
' and adds a date-range clause only when p_CheckState is "0". CIPClientDetails picks one of five
' query shapes by matching p_cCondition against fixed labels. Both functions end the same way:
' they store the table in lodata, set p_bRecordfound, and show a "Data Not Available" box when
' nothing came back, so callers should check p_bRecordfound before using the table. Option Compare
' Text makes every = string comparison here case-insensitive, so "0" and the condition labels
' match regardless of case.
Option Compare Text
Imports WindowsApplication1.DataModule
Imports WindowsApplication1.ModDataCall
Imports System.Data
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports System.Drawing.Printing
Partial Public Class clsReport

    ''' <summary>
    ''' Returns each change recorded in tblclcdddetailsaudit as paired Old/New columns, one row per
    ''' audit entry, joined to the client's code in tblclmast. The result depends on the date pair,
    ''' p_CheckState and the three connection values.
    ''' </summary>
    Function CDDClientAuditRpt(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String,
                               ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String,
                               ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String,
                               ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String,
                               ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable
        Dim lcQuery As String = ""
        Dim lcMessage As String = ""

        Dim lbRecordFound As Boolean = False
        lcQuery = ""
        ' Doubling each single quote stops a quote inside the date text from closing the SQL
        ' literal it is spliced into below. The text is then read by to_date with the 'dd/mm/yyyy'
        ' mask.
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")


        ' Every fragment starts with spaces so that joined pieces never run two tokens together.
        ' The doubled quotes become SQL double-quoted aliases, which keep their spaces and case
        ' and become the DataTable column names exactly as written.
        lcQuery += "  select tblclmast.cclientcode   as ""Client Code"" ,"
        lcQuery += "  tblclcdddetailsaudit.oldcpannumber  as ""Old PAN Number"","
        lcQuery += "  tblclcdddetailsaudit.newcpannumber  as ""New PAN Number"","
        lcQuery += "  tblclcdddetailsaudit.oldctype  as ""Old Type"","
        lcQuery += "  tblclcdddetailsaudit.newctype  as ""New Type"","
        lcQuery += "  tblclcdddetailsaudit.oldcentitycode  as ""Old Entity Code"","
        lcQuery += "  tblclcdddetailsaudit.newcentitycode  as ""New Entity Code"","
        lcQuery += "  tblclcdddetailsaudit.olddcddopendate  as ""Old CDD Open Date"","
        lcQuery += "  tblclcdddetailsaudit.newdcddopendate  as ""New CDD Open Date"","
        lcQuery += "  tblclcdddetailsaudit.oldcclientcode  as ""Old Client Code"","
        lcQuery += "  tblclcdddetailsaudit.newcclientcode  as ""New Client Code"","
        lcQuery += "  tblclcdddetailsaudit.oldcclientname  as ""Old Client Name"","
        lcQuery += "  tblclcdddetailsaudit.newcclientname  as ""New Client Name"","
        lcQuery += "  tblclcdddetailsaudit.oldcclientstatus  as ""Old Client Status"","
        lcQuery += "  tblclcdddetailsaudit.newcclientstatus  as ""New Client Status"","
        ' HH in an Oracle mask is the 12-hour clock, so the AM token is what separates morning
        ' from afternoon: 2:30 PM renders as 02:30:00 PM. These columns come back as strings, so
        ' they order by characters, day first, not by date.
        lcQuery += "  to_char(tblclcdddetailsaudit.olddaccountopendon,'dd/MM/yyyy HH:MI:SS AM') as ""Old Account Open On"","
        lcQuery += "  to_char(tblclcdddetailsaudit.newdaccountopendon,'dd/MM/yyyy HH:MI:SS AM') as ""New Account Open On"","
        lcQuery += "  tblclcdddetailsaudit.oldcuccclientcategory  as ""Old UCC Client Category"","
        lcQuery += "  tblclcdddetailsaudit.newcuccclientcategory  as ""New UCC Client Category"","
        lcQuery += "  tblclcdddetailsaudit.oldcbranchname  as ""Old Branch Name"","
        lcQuery += "  tblclcdddetailsaudit.newcbranchname  as ""New Branch Name"","
        lcQuery += "  to_char(tblclcdddetailsaudit.olddreviewdate,'dd/MM/yyyy HH:MI:SS AM') as ""Old Review Date"","
        lcQuery += "  to_char(tblclcdddetailsaudit.newdreviewdate,'dd/MM/yyyy HH:MI:SS AM') as ""New Review Date"","
        lcQuery += "  to_char(tblclcdddetailsaudit.olddnextreviewdate,'dd/MM/yyyy HH:MI:SS AM') as ""Old Next Review Date"","
        lcQuery += "  to_char(tblclcdddetailsaudit.newdnextreviewdate,'dd/MM/yyyy HH:MI:SS AM') as ""New Next Review Date"","
        lcQuery += "  tblclcdddetailsaudit.oldcrisktype  as ""Old Risk Type"","
        lcQuery += "  tblclcdddetailsaudit.newcrisktype  as ""New Risk Type"","
        lcQuery += "  tblclcdddetailsaudit.oldcpepflag  as ""Old PEP Flag"","
        lcQuery += "  tblclcdddetailsaudit.newcpepflag  as ""New PEP Flag"","
        lcQuery += "  tblclcdddetailsaudit.oldcpeppan  as ""Old PEP Pan"","
        lcQuery += "  tblclcdddetailsaudit.newcpeppan  as ""New PEP Pan"","
        lcQuery += "  tblclcdddetailsaudit.oldcriskreason1  as ""Old Risk Reason 1"","
        lcQuery += "  tblclcdddetailsaudit.newcriskreason1  as ""New Risk Reason 1"","
        lcQuery += "  tblclcdddetailsaudit.oldcsarremark  as ""Old SA Remark"","
        lcQuery += "  tblclcdddetailsaudit.newcsarremark  as ""New SA Remark"","
        lcQuery += "  tblclcdddetailsaudit.oldcdeticaremark  as ""Old Detica Remark"","
        lcQuery += "  tblclcdddetailsaudit.newcdeticaremark  as ""New Detica Remark"","
        lcQuery += "  tblclcdddetailsaudit.oldncurrentaum  as ""Old Current Aum"","
        lcQuery += "  tblclcdddetailsaudit.newncurrentaum  as ""New Current Aum"","
        lcQuery += "  tblclcdddetailsaudit.oldcreviewedby  as ""Old Review By"","
        lcQuery += "  tblclcdddetailsaudit.newcreviewedby  as ""New Review By"","
        lcQuery += "  tblclcdddetailsaudit.oldcapprovedby  as ""Old Approved By"","
        lcQuery += "  tblclcdddetailsaudit.newcapprovedby  as ""New Approved By"","
        lcQuery += "  tblclcdddetailsaudit.oldcapprovedesignation  as ""Old Approve Designtaion"","
        lcQuery += "  tblclcdddetailsaudit.newcapprovedesignation  as ""New Approve Designtaion"","
        lcQuery += "  to_char(tblclcdddetailsaudit.olddapprovaldate,'dd/MM/yyyy HH:MI:SS AM') as ""Old Approval Date"","
        lcQuery += "  to_char(tblclcdddetailsaudit.newdapprovaldate,'dd/MM/yyyy HH:MI:SS AM') as ""New Approval Date"","

        lcQuery += "  tblclcdddetailsaudit.oldccategorychangepanflag as ""Old Category Change PAN Flag"","
        lcQuery += "  tblclcdddetailsaudit.newccategorychangepanflag as ""New Category Change PAN Flag"","

        lcQuery += "  tblclcdddetailsaudit.oldccategorychangepan as ""Old Category Change PAN"","
        lcQuery += "  tblclcdddetailsaudit.newccategorychangepan as ""New Category Change PAN"","

        lcQuery += "  tblclcdddetailsaudit.oldcoldrisktype  as ""Old Previous Risk Type"","
        lcQuery += "  tblclcdddetailsaudit.newcoldrisktype  as ""New Previous Risk Type"","
        lcQuery += "  to_char(tblclcdddetailsaudit.olddchangesdate,'dd/MM/yyyy HH:MI:SS AM') as ""Old Changes Date"","
        lcQuery += "  to_char(tblclcdddetailsaudit.newdchangesdate,'dd/MM/yyyy HH:MI:SS AM') as ""New Changes Date"","
        lcQuery += "  tblclcdddetailsaudit.oldcdocumentsubmitted  as ""Old Document Submitted"","
        lcQuery += "  tblclcdddetailsaudit.newcdocumentsubmitted  as ""New Document Submitted"","
        lcQuery += "  to_char(tblclcdddetailsaudit.dmoddate,'dd/MM/yyyy HH:MI:SS AM') as ""Modified Date"","
        lcQuery += "  tblclcdddetailsaudit.cusername as ""User Name"","
        ' The last select item has no trailing comma, so any column added after it needs one
        ' placed on this line.
        lcQuery += "  tblclcdddetailsaudit.cmachineip as ""Machine IP"""
        ' Comma-separated tables with the join in the WHERE clause form an inner join: audit rows
        ' whose ncommonclientnumber has no tblclmast row are not returned.
        lcQuery += "  from tblclcdddetailsaudit, tblclmast"
        lcQuery += "  Where tblclmast.ncommonclientnumber = tblclcdddetailsaudit.ncommonclientnumber  "

        ' Any value other than "0" skips the date clause and returns the whole joined audit set.
        ' The range is tested on newdaccountopendon, the account-open date after the change, not
        ' on dmoddate.
        If p_CheckState = "0" Then
            ' Converting to text and back drops the time of day, so both ends are inclusive whole
            ' days. A row stamped 2:30 PM on the To day passes, whereas comparing the raw column
            ' against that day's midnight would drop it.
            lcQuery += "  and (to_date(to_char(tblclcdddetailsaudit.newdaccountopendon, 'dd/mm/yyyy'),"
            lcQuery += "  'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
            lcQuery += "  to_date(to_char(tblclcdddetailsaudit.newdaccountopendon, 'dd/mm/yyyy'),"
            lcQuery += "  'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy') )"
        End If
        lodata = New DataTable()
        ' lodata, lcErrormsg and p_bRecordfound are not declared in this method, so the table and
        ' the flag also stay in those outer variables after return, and each call overwrites them.
        lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        lbRecordFound = True
        ' Nothing is tested before Rows because reading Rows on a Nothing table would throw. A
        ' failed load and an empty result both end with the same modal message and a False flag.
        If lodata Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordFound = False
        ElseIf lodata.Rows.Count <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordFound = False
        End If
        ' The table is returned even when it has no rows, so this flag is the signal callers
        ' should test. When LD_DataTable gave Nothing, the return value is Nothing as well.
        p_bRecordfound = lbRecordFound
        Return lodata
    End Function


    ''' <summary>
    ''' Chooses one of five queries by a case-insensitive equality match of p_cCondition against the
    ''' labels below. The three renewal/overdue shapes share the same age and validity columns and
    ''' differ in their day window and their NDPMS rule. History report reads the SA audit table,
    ''' and CIP Report adds branch and status columns from the LD tables.
    ''' </summary>
    Function CIPClientDetails(ByVal p_nMenuindex As Integer, ByVal p_cFilename As String, ByVal p_cOutputoption As String, ByVal p_cFromDate As String,
                                  ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, ByVal p_cClientSelection As String, ByVal p_cClientFrom As String,
                                  ByVal p_cClientTo As String, ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String,
                                  ByRef p_option As String, ByVal p_cCondition As String, ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String,
                                  ByVal p_CheckState As String, ByVal p_cUserId As String, ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim lcQuery As String = ""
        Dim lcMessage As String = ""
        Dim lbRecordFound As Boolean = False
        lcQuery = ""
        p_cFromDate = Replace(p_cFromDate, "'", "''")
        p_cTodate = Replace(p_cTodate, "'", "''")


        ' A p_cCondition that matches none of the five labels leaves lcQuery empty, and that empty
        ' text is still passed to LD_DataTable below.
        If p_cCondition = "Renewal (30 days)" Then

            ' trim on a date yields text, and a null date trims to null, which nvl turns into a
            ' single space. So a client with no dmodifieddate reports its account-open date as KYC
            ' Recd Date; otherwise the modified date is shown.
            lcQuery += "  select case when nvl(trim(tblclmast.dmodifieddate),' ')= ' ' then "
            lcQuery += "  to_char(tblclmast.daccountopendon, 'dd/MM/yyyy') "
            lcQuery += "  else to_char(tblclmast.dmodifieddate, 'dd/MM/yyyy') end as ""KYC Recd Date"", "
            lcQuery += "  to_char(tblclmast.daccountopendon,'dd/MM/yyyy') as ""Account Open Date"","
            lcQuery += "  tblldcldetails.cowncode as ""Client Code"","
            lcQuery += "  tblutispecificsa.csaflag as ""SA Flag: Y/N "","
            lcQuery += "  to_char(tblutispecificsa.ddateofsa,'dd/MM/yyyy') as ""Date of SA"","
            lcQuery += "  tblutispecificsa.nsascore as ""Prior SA Score"","
            ' Unlike the other date columns, this one is not passed through to_char, so it reaches
            ' the DataTable as a date value rather than dd/MM/yyyy text.
            lcQuery += "  tblutispecificsa.ddateofsanew as ""Next Renewal date"","
            lcQuery += "  tblutispecificsa.cadminpsid as ""SA administered by RM (PSID)"","
            lcQuery += "  tblutispecificsa.cadminname as ""SA administered by RM (name)"","
            lcQuery += "  tblcldetails.ddateofbirth as ""Date of Birth"","
            ' Years is the count of months lived divided by 12 and truncated: with 790.4 months
            ' between birth and now, it gives 65.
            lcQuery += "  trunc(months_between(sysdate,ddateofbirth) / 12) as ""Years"", "
            ' Months is what remains after whole years: 790.4 - 65*12 = 10.4, truncated to 10.
            lcQuery += "  trunc(months_between(sysdate,ddateofbirth) - (trunc(months_between(sysdate,ddateofbirth) / 12) * 12)) as ""Months"","
            ' Days counts from the last whole-month anniversary to today. add_months moves the
            ' birth date forward 790 months, and the gap to trunc(sysdate) is rounded, giving a
            ' value from 0 up to about 30.
            lcQuery += "  round(trunc(sysdate) - add_months(ddateofbirth, trunc(months_between(sysdate,ddateofbirth)))) as ""Days"", "
            ' The flag turns 'Y' only once the client has reached 65 full years, so it agrees with
            ' the Years column.
            lcQuery += "  case when months_between(sysdate,to_date(to_char(ddateofbirth, 'dd/mm/yyyy'),'dd/mm/yyyy')) / 12 < 65 then 'N' ELSE 'Y' END AS ""SR Citizen Flag"" ,"
            ' Validity is the number of whole days from today to the next renewal: due tomorrow
            ' gives 1, due today gives 0, and due a week ago gives -7.
            lcQuery += "  trunc(tblutispecificsa.ddateofsanew) -  trunc(sysdate) AS ""Validity (days)"","
            ' Overdue is 'Yes' only for a negative validity. A renewal due today (0) shows 'No'. A
            ' missing next renewal date makes the difference null, which nvl turns into 0, so it
            ' also shows 'No'.
            lcQuery += "  (case when nvl(trunc(tblutispecificsa.ddateofsanew)-trunc(sysdate), 0) >= 0 then 'No' else 'Yes' END) as ""Overdue flag"""
            ' All five tables are inner-joined on ncommonclientnumber, so a client lacking a row
            ' in any of them, tblldcluserdefind included, is left out of this report.
            lcQuery += "  from tblclmast,tblcldetails,tblldcldetails,tblutispecificsa,tblldcluserdefind"
            lcQuery += "  where tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber"
            lcQuery += "  and tblclmast.ncommonclientnumber = tblldcluserdefind.ncommonclientnumber"
            lcQuery += "  and tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber"
            lcQuery += "  and tblclmast.ncommonclientnumber=tblutispecificsa.ncommonclientnumber"
            ' The window is 1 to 30 days ahead. Renewals due today are excluded here and appear
            ' instead in the Overdue Report, whose test is <= 0.
            lcQuery += "  and trunc(tblutispecificsa.ddateofsanew) - trunc(sysdate)  between 1 and 30"
            ' A <> comparison against a null cxuserdefined1 is not true, so clients with no value
            ' in that column drop out along with the 'NDPMS' ones.
            lcQuery += "  and tblldcluserdefind.cxuserdefined1 <> 'NDPMS'"
            ' trim turns the date into text, so this keeps only clients that have a dtransmitdate
            ' at all.
            lcQuery += "  and trim(tblclmast.dtransmitdate) is not null "
            ' With the range on, ddateofsanew must fall inside both the 1–30 day window and the
            ' From–To days. A From–To span lying entirely beyond the next 30 days therefore
            ' returns no rows.
            If p_CheckState = "0" Then
                lcQuery += "  and (to_date(to_char(tblutispecificsa.ddateofsanew, 'dd/mm/yyyy'),"
                lcQuery += "  'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
                lcQuery += "  to_date(to_char(tblutispecificsa.ddateofsanew, 'dd/mm/yyyy'),"
                lcQuery += "  'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy') )"
            End If
        Else
            ' This branch has the same columns as the 30-day branch minus Account Open Date. It
            ' uses a 90-day window and keeps only 'NDPMS' clients instead of excluding them.
            If p_cCondition = "Renewal (90 days)- PMS" Then

                lcQuery += "  select case when nvl(trim(tblclmast.dmodifieddate),' ')= ' ' then "
                lcQuery += "  to_char(tblclmast.daccountopendon, 'dd/MM/yyyy') "
                lcQuery += "  else to_char(tblclmast.dmodifieddate, 'dd/MM/yyyy') end as ""KYC Recd Date"", "
                lcQuery += "  tblldcldetails.cowncode as ""Client Code"","
                lcQuery += "  tblutispecificsa.csaflag as ""SA Flag: Y/N "","
                lcQuery += "  to_char(tblutispecificsa.ddateofsa,'dd/MM/yyyy') as ""Date of SA"","
                lcQuery += "  tblutispecificsa.nsascore as ""Prior SA Score"","
                lcQuery += "  tblutispecificsa.ddateofsanew as ""Next Renewal date"","
                lcQuery += "  tblutispecificsa.cadminpsid as ""SA administered by RM (PSID)"","
                lcQuery += "  tblutispecificsa.cadminname as ""SA administered by RM (name)"","
                lcQuery += "  tblcldetails.ddateofbirth as ""Date of Birth"","
                lcQuery += "  trunc(months_between(sysdate,ddateofbirth) / 12) as ""Years"", "
                lcQuery += "  trunc(months_between(sysdate,ddateofbirth) - (trunc(months_between(sysdate,ddateofbirth) / 12) * 12)) as ""Months"","
                lcQuery += "  round(trunc(sysdate) - add_months(ddateofbirth, trunc(months_between(sysdate,ddateofbirth)))) as ""Days"", "
                lcQuery += "  case when months_between(sysdate,to_date(to_char(ddateofbirth, 'dd/mm/yyyy'),'dd/mm/yyyy')) / 12 < 65 then 'N' ELSE 'Y' END ""SR Citizen Flag"","
                lcQuery += "  trunc(tblutispecificsa.ddateofsanew) -  trunc(sysdate) AS ""Validity (days)"","
                lcQuery += "  (case when nvl(trunc(tblutispecificsa.ddateofsanew)-trunc(sysdate), 0) >= 0 then 'No' else 'Yes' END) as ""Overdue flag"""
                lcQuery += "  from tblclmast,tblcldetails,tblldcldetails,tblutispecificsa,tblldcluserdefind"
                lcQuery += "  where tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber"
                lcQuery += "    and tblclmast.ncommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)"
                lcQuery += "    and tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber"
                lcQuery += "    and tblclmast.ncommonclientnumber=tblutispecificsa.ncommonclientnumber"
                ' The window is 1 to 90 days ahead, so a renewal 45 days out qualifies here but
                ' not in the 30-day report.
                lcQuery += "    and trunc(tblutispecificsa.ddateofsanew)-trunc(sysdate) between 1 and 90"
                ' Only clients whose cxuserdefined1 equals 'NDPMS' are kept, so this report and
                ' the 30-day one never list the same client.
                lcQuery += "    and tblldcluserdefind.cxuserdefined1 = 'NDPMS'"
                lcQuery += "  and trim(tblclmast.dtransmitdate) is not null "
                If p_CheckState = "0" Then
                    lcQuery += "  and (to_date(to_char(tblutispecificsa.ddateofsanew, 'dd/mm/yyyy'),"
                    lcQuery += "  'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
                    lcQuery += "  to_date(to_char(tblutispecificsa.ddateofsanew, 'dd/mm/yyyy'),"
                    lcQuery += "  'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy') )"
                End If
            Else
                ' Overdue Report has no tblldcluserdefind join, so 'NDPMS' clients and all others
                ' both appear. It also has no lower bound: any renewal date today or earlier
                ' qualifies.
                If p_cCondition = "Overdue Report" Then

                    lcQuery += "  select case when nvl(trim(tblclmast.dmodifieddate),' ')= ' ' then "
                    lcQuery += "  to_char(tblclmast.daccountopendon, 'dd/MM/yyyy') "
                    lcQuery += "  else to_char(tblclmast.dmodifieddate, 'dd/MM/yyyy') end as ""KYC Recd Date"", "
                    lcQuery += "  tblldcldetails.cowncode as ""Client Code"","
                    lcQuery += "  tblutispecificsa.csaflag as ""SA Flag: Y/N "","
                    lcQuery += "  to_char(tblutispecificsa.ddateofsa,'dd/MM/yyyy') as ""Date of SA"","
                    lcQuery += "  tblutispecificsa.nsascore as ""Prior SA Score"","
                    lcQuery += "  tblutispecificsa.ddateofsanew as ""Next Renewal date"","
                    lcQuery += "  tblutispecificsa.cadminpsid as ""SA administered by RM (PSID)"","
                    lcQuery += "  tblutispecificsa.cadminname as ""SA administered by RM (name)"","
                    lcQuery += "  tblcldetails.ddateofbirth as ""Date of Birth"","
                    lcQuery += "  trunc(months_between(sysdate,ddateofbirth) / 12) as ""Years"", "
                    lcQuery += "  trunc(months_between(sysdate,ddateofbirth) - (trunc(months_between(sysdate,ddateofbirth) / 12) * 12)) as ""Months"","
                    lcQuery += "  round(trunc(sysdate) - add_months(ddateofbirth, trunc(months_between(sysdate,ddateofbirth)))) as ""Days"", "
                    lcQuery += "  case when months_between(sysdate,to_date(to_char(ddateofbirth, 'dd/mm/yyyy'),'dd/mm/yyyy')) / 12 < 65 then 'N' ELSE 'Y' END AS ""SR Citizen Flag"" ,"
                    lcQuery += "  trunc(tblutispecificsa.ddateofsanew) -  trunc(sysdate) AS ""Validity (days)"","
                    lcQuery += "  (case when nvl(trunc(tblutispecificsa.ddateofsanew)-trunc(sysdate), 0) >= 0 then 'No' else 'Yes' END) as ""Overdue flag"""
                    lcQuery += "  from tblclmast,tblcldetails,tblldcldetails,tblutispecificsa"
                    lcQuery += "  where tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber"
                    lcQuery += "    and tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber"
                    lcQuery += "    and tblclmast.ncommonclientnumber=tblutispecificsa.ncommonclientnumber"
                    ' <= 0 includes renewals due today, which the Overdue flag still shows as 'No'
                    ' because a validity of 0 is not negative.
                    lcQuery += "    and trunc(tblutispecificsa.ddateofsanew)-trunc(sysdate) <= 0"
                    lcQuery += "  and trim(tblclmast.dtransmitdate) is not null "
                    If p_CheckState = "0" Then
                        lcQuery += "  and (to_date(to_char(tblutispecificsa.ddateofsanew, 'dd/mm/yyyy'),"
                        lcQuery += "  'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
                        lcQuery += "  to_date(to_char(tblutispecificsa.ddateofsanew, 'dd/mm/yyyy'),"
                        lcQuery += "  'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy') )"
                    End If
                Else
                    ' History report reads the SA audit table, one row per recorded change with
                    ' old and new values side by side, instead of the current SA state.
                    If p_cCondition = "History report" Then

                        lcQuery += "  select tblldcldetails.cowncode as ""Client Code"","
                        lcQuery += "         tblauditutispecificsa.coldsaflag as ""Old SA Flag"","
                        lcQuery += "         tblauditutispecificsa.cnewsaflag as ""New SA Flag"","
                        lcQuery += "         tblauditutispecificsa.noldsascore as ""Old SA Score"","
                        lcQuery += "         tblauditutispecificsa.nnewsascore as ""New SA Score"","
                        lcQuery += "         to_char(tblauditutispecificsa.dolddateofsa,'dd/MM/yyyy') as ""Old SA date"","
                        lcQuery += "         to_char(tblauditutispecificsa.dnewdateofsa,'dd/MM/yyyy') as ""New SA date"","
                        lcQuery += "         to_char(tblauditutispecificsa.oldddateofsanew,'dd/MM/yyyy') as ""Old Next SA date "","
                        lcQuery += "         to_char(tblauditutispecificsa.newddateofsanew,'dd/MM/yyyy') as ""New Next SA date"","
                        lcQuery += "         tblauditutispecificsa.coldadminpsid as ""Old SA admin by (PSID)"","
                        lcQuery += "         tblauditutispecificsa.cnewadminpsid as ""New SA admin by (PSID)"","
                        lcQuery += "         tblauditutispecificsa.coldadminname as ""Old SA admin by (name)"","
                        lcQuery += "         tblauditutispecificsa.cnewadminname as ""New SA admin by (name)"""
                        lcQuery += "    from tblauditutispecificsa,tblldcldetails,tblclmast "
                        ' (+) puts tblldcldetails on the optional side, so an audit row with no
                        ' tblldcldetails match is still returned, with a null Client Code.
                        lcQuery += "    where tblauditutispecificsa.ncommonclientnumber=tblldcldetails.ncommonclientnumber(+)"
                        lcQuery += "       and tblauditutispecificsa.ncommonclientnumber = tblclmast.ncommonclientnumber(+)"
                        ' Only clients whose trimmed cclientstatus is 'T' are kept; trim lets a
                        ' padded value still match.
                        lcQuery += "       and trim(tblclmast.cclientstatus)='T'"
                        If p_CheckState = "0" Then
                            ' Here the range applies to dmoddate on the audit row, so From/To
                            ' select the changes made in that span rather than renewal dates.
                            lcQuery += "  and (to_date(to_char(tblauditutispecificsa.dmoddate, 'dd/mm/yyyy'),"
                            lcQuery += "  'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
                            lcQuery += "  to_date(to_char(tblauditutispecificsa.dmoddate, 'dd/mm/yyyy'),"
                            lcQuery += "  'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy') )"
                        End If
                    Else
                        ' CIP Report adds the PAN number, the branch code from tblldcldpbank
                        ' beside the one in tblutispecificsa, and the status from tblldclcostinfo.
                        ' It has no renewal window, so it lists every client with rows in
                        ' tblcldetails and tblutispecificsa and a transmit date.
                        If p_cCondition = "CIP Report" Then

                            lcQuery += "  select case when nvl(trim(tblclmast.dmodifieddate),' ')= ' ' then "
                            lcQuery += "  to_char(tblclmast.daccountopendon, 'dd/MM/yyyy') "
                            lcQuery += "  else to_char(tblclmast.dmodifieddate, 'dd/MM/yyyy') end as ""KYC Recd Date"", "
                            lcQuery += "  tblldcldetails.cowncode as ""Client Code"","
                            lcQuery += "  tblutispecificsa.Cpannumber as ""Pan Number"" ,"
                            lcQuery += "  tblutispecificsa.csaflag as ""SA Flag: Y/N "","
                            lcQuery += "  to_char(tblutispecificsa.ddateofsa,'dd/MM/yyyy') as ""Date of SA"","
                            lcQuery += "  tblutispecificsa.nsascore as ""SA Score"","
                            lcQuery += "  tblutispecificsa.ddateofsanew as ""Next Renewal date"","
                            lcQuery += "  tblutispecificsa.cadminpsid as ""SA administered by RM (PSID)"","
                            lcQuery += "  tblutispecificsa.cadminname as ""SA administered by RM (name)"","
                            lcQuery += "  tblcldetails.ddateofbirth as ""Date of Birth"","
                            lcQuery += "  trunc(months_between(sysdate,ddateofbirth) / 12) as ""Years"", "
                            lcQuery += "  trunc(months_between(sysdate,ddateofbirth) - (trunc(months_between(sysdate,ddateofbirth) / 12) * 12)) as ""Months"","
                            lcQuery += "  round(trunc(sysdate) - add_months(ddateofbirth, trunc(months_between(sysdate,ddateofbirth)))) as ""Days"", "
                            lcQuery += "  case when months_between(sysdate,to_date(to_char(ddateofbirth, 'dd/mm/yyyy'),'dd/mm/yyyy')) / 12 < 65 then 'N' ELSE 'Y' END AS ""SR Citizen Flag"" ,"
                            lcQuery += "  trunc(tblutispecificsa.ddateofsanew) -  trunc(sysdate) AS ""Validity (days)"","
                            lcQuery += "  (case when nvl(trunc(tblutispecificsa.ddateofsanew)-trunc(sysdate), 0) >= 0 then 'No' else 'Yes' END) as ""Overdue flag"","
                            lcQuery += "  tblldcldpbank.cbranchcode as ""Old Branch Code LD"", "
                            lcQuery += "  tblutispecificsa.cbranchcode as ""New Branch Code SA"" ,"
                            lcQuery += "  tblldclcostinfo.cstatus as ""LD STATUS"" "
                            lcQuery += "  from tblclmast,tblcldetails,tblldcldetails,tblutispecificsa , tblldclcostinfo , tblldcldpbank"
                            lcQuery += "  where tblclmast.ncommonclientnumber=tblcldetails.ncommonclientnumber"
                            ' The (+) joins keep clients that lack rows in tblldcldetails,
                            ' tblldclcostinfo or tblldcldpbank, returning nulls in those columns.
                            ' A client with several rows in one of these tables repeats once per
                            ' row.
                            lcQuery += "    and tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber(+)"
                            lcQuery += "    and tblclmast.ncommonclientnumber=tblldclcostinfo.ncommonclientnumber(+)"
                            lcQuery += "    and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber(+)"
                            ' tblutispecificsa is joined without (+), so clients with no SA row
                            ' never appear here.
                            lcQuery += "    and tblclmast.ncommonclientnumber=tblutispecificsa.ncommonclientnumber "
                            lcQuery += "    and trim(tblclmast.dtransmitdate) is not null "
                            If p_CheckState = "0" Then
                                ' The range is on tblclmast.DMODIFIEDDATE. When the range is on, a
                                ' client whose modified date is null fails both comparisons and is
                                ' dropped, even though its KYC Recd Date would have fallen back to
                                ' the account-open date.
                                lcQuery += "  and (to_date(to_char(tblclmast.DMODIFIEDDATE, 'dd/mm/yyyy'),"
                                lcQuery += "  'dd/mm/yyyy') >= to_date('" & p_cFromDate & "', 'dd/mm/yyyy') and"
                                lcQuery += "  to_date(to_char(tblclmast.DMODIFIEDDATE, 'dd/mm/yyyy'),"
                                lcQuery += "  'dd/mm/yyyy') <= to_date('" & p_cTodate & "', 'dd/mm/yyyy') )"
                            End If

                        End If
                    End If
                End If
            End If
        End If


        lodata = New DataTable()

        ' Whichever branch ran, the query goes to LD_DataTable with the caller's credentials. The
        ' returned table and the flag are stored in the same outer variables the audit report
        ' uses.
        lodata = LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        lbRecordFound = True
        ' Nothing is checked before Rows here too, for the same reason as in the audit report. The
        ' same modal message box is raised from this method, so it expects to run where a dialog
        ' can be shown.
        If lodata Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordFound = False
        ElseIf lodata.Rows.Count <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordFound = False
        End If
        ' The flag is set on every path, so a True left by an earlier call never carries over into
        ' a failed or empty run.
        p_bRecordfound = lbRecordFound
        Return lodata
    End Function



End Class
