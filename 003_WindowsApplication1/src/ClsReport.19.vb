' Builds Oracle SQL for two client reports, runs it through LD_DataTable with the caller's
' credentials and returns the resulting DataTable. Each function first sets the shared
' p_bRecordfound flag to False and keeps the query result in the shared lodata field. It sets the
' flag to True only when a non-empty table came back; otherwise it shows a "Data Not Available"
' message. Callers should read p_bRecordfound after the call to tell an empty result from a filled
' one. Option Compare Text makes the VB comparison of the report option case-insensitive; it has
' no effect on comparisons inside the SQL.
Option Compare Text

Imports System.Data.OleDb
Imports System.Drawing
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraNavBar
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity.ZENSATRO.Report
Imports CCMService.Reports
Imports System.ServiceModel
Imports System.Web.Services
Imports CCMService.Utility
Imports System.Security.Authentication
Imports CCMService.Authentication
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports

Partial Public Class clsReport

#Region "StateChargesReport"

    ''' <summary>
    ''' Lists clients whose state changed within the date range and who have no GST number. The
    ''' first branch finds changes into p_State and reports the old state; any other p_ReportOption
    ''' finds changes out of p_State and reports the new state. Column values are upper-cased and
    ''' trimmed before being compared with p_State, so p_State must be passed in upper case without
    ''' padding to match.
    ''' </summary>
    Public Function StateChargesReport(p_cFromDate As String, p_cTodate As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String, ByVal p_ReportOption As String, ByVal p_State As String) As DataTable
        Dim l_bRecordFound As Boolean = False
        Dim lcSql As String
        Try
            ' The flag is cleared before any work, so an exception thrown later leaves it False.
            p_bRecordfound = l_bRecordFound

            lcSql = ""
            ' Under Option Compare Text this matches the option text in any letter case; every
            ' other value, including Nothing, goes to the Else branch.
            If p_ReportOption = "State Changed to Kerala" Then
                lcSql = lcSql & "select distinct tbldata.ncommonclientnumber,tblldcldetails.cowncode,Firm,coldstate as oldstate"
                lcSql = lcSql & " from tblldcldetails,tblcldetails,("
                ' This subquery covers correspondence-state changes. nvl(...,' ') turns a null
                ' state into a single space, so a change from no state to p_State still counts as
                ' a difference.
                lcSql = lcSql & "                   select tblldcldetails.ncommonclientnumber,tblldcldetails.cfirmnumber as Firm,upper(Trim(tblcldetailsaudit.oldccorrosstate)) as coldstate,"
                lcSql = lcSql & "                   tblcldetailsaudit.dmoddate"
                lcSql = lcSql & "                   from tblldcldetails,tblcldetailsaudit"
                lcSql = lcSql & "                   where tblldcldetails.ncommonclientnumber=tblcldetailsaudit.ncommonclientnumber"
                lcSql = lcSql & "                         and (nvl(upper(Trim(tblcldetailsaudit.oldccorrosstate)),' ')!=nvl(upper(Trim(tblcldetailsaudit.newccorrosstate)),' ')"
                lcSql = lcSql & "                         and nvl(upper(Trim(tblcldetailsaudit.newccorrosstate)),' ')='" & Replace(p_State, "'", "''") & "')"
                lcSql = lcSql & " union all"
                ' This subquery covers client-state changes. They count only when the client's
                ' current correspondence state is blank, so a client who has a correspondence
                ' state is reported through it alone.
                lcSql = lcSql & " select tblldcldetails.ncommonclientnumber,tblldcldetails.cfirmnumber as Firm,upper(Trim(tblcldetailsaudit.oldcclientstate)) as coldstate,"
                lcSql = lcSql & "        tblcldetailsaudit.dmoddate"
                lcSql = lcSql & " from tblldcldetails,tblcldetailsaudit,tblcldetails"
                lcSql = lcSql & " where tblldcldetails.ncommonclientnumber=tblcldetailsaudit.ncommonclientnumber"
                lcSql = lcSql & "        and tblldcldetails.ncommonclientnumber=tblcldetails.ncommonclientnumber"
                lcSql = lcSql & "        and (nvl(upper(Trim(tblcldetailsaudit.oldcclientstate)),' ')!=nvl(upper(Trim(tblcldetailsaudit.newcclientstate)),' ')"
                lcSql = lcSql & "        and nvl(upper(Trim(tblcldetailsaudit.newcclientstate)),' ')='" & Replace(p_State, "'", "''") & "')"
                lcSql = lcSql & "        and nvl(upper(Trim(tblcldetails.ccorrosstate)),' ')=' '"
                lcSql = lcSql & " union all"
                ' This subquery covers branch moves from the bank audit, taking old and new states
                ' from the branch table over the database link. The (+) outer joins keep audit
                ' rows whose branch has no match. Example: no old branch row and a new branch in
                ' p_State gives old state ' ', which differs from p_State, so the row is included.
                lcSql = lcSql & " select tblclmast.ncommonclientnumber,tblldcldpbankaudit.cfirmnumber as Firm,upper(Trim(tbloldbranch.cstate)) as coldstate,"
                lcSql = lcSql & "        tblldcldpbankaudit.dmoddate"
                lcSql = lcSql & " from tblclmast,tblldcldpbankaudit,branch@cmldlink tbloldbranch,branch@cmldlink tblnewbranch,tblldcldpbank,branch@cmldlink tblbranch"
                lcSql = lcSql & " where tblclmast.ncommonclientnumber=tblldcldpbankaudit.ncommonclientnumber"
                lcSql = lcSql & "       and tblldcldpbankaudit.cfirmnumber=tbloldbranch.firmnumber(+)"
                lcSql = lcSql & "       and tblldcldpbankaudit.cfirmnumber=tblnewbranch.firmnumber(+)"
                lcSql = lcSql & "       and tblldcldpbankaudit.oldcbranchcode=tbloldbranch.branchcode(+)"
                lcSql = lcSql & "       and tblldcldpbankaudit.newcbranchcode=tblnewbranch.branchcode(+)"
                lcSql = lcSql & "       and nvl(upper(Trim(tblldcldpbankaudit.oldcbranchcode)),' ')!=nvl(upper(Trim(tblldcldpbankaudit.newcbranchcode)),' ')"
                lcSql = lcSql & "       and nvl(upper(Trim( tbloldbranch.cstate)),' ')!='" & Replace(p_State, "'", "''") & "'"
                ' The union all keeps duplicate rows. The outer select distinct collapses them to
                ' one row per client number, own code, firm and state.
                lcSql = lcSql & "       and nvl(upper(Trim( tblnewbranch.cstate)),' ')='" & Replace(p_State, "'", "''") & "') tbldata,tblldcldpbank,branch@cmldlink tblbranch"
                lcSql = lcSql & " where tblldcldetails.ncommonclientnumber=tbldata.ncommonclientnumber"
                lcSql = lcSql & "       and tblldcldetails.ncommonclientnumber=tblcldetails.ncommonclientnumber"
                ' Only clients whose GST number is null or blank are reported.
                lcSql = lcSql & "       and nvl(trim(tblcldetails.cgstno),' ')=' '"
                ' The to_char/to_date round trip drops the time of day, so both bounds are whole
                ' days and inclusive. Example: a change at 15:30 on the to-date still passes. Both
                ' dates must be passed as dd/mm/yyyy.
                lcSql = lcSql & "       and to_date(to_char(tbldata.dmoddate,'dd/MM/yyyy'),'dd/MM/yyyy') >=to_date('" + Replace(p_cFromDate, "'", "''") + "', 'dd/mm/yyyy')"
                lcSql = lcSql & "       and to_date(to_char(tbldata.dmoddate,'dd/MM/yyyy'),'dd/MM/yyyy') <=to_date('" + Replace(p_cTodate, "'", "''") + "', 'dd/mm/yyyy')"
                ' Inner joins to the current bank record and its branch drop clients with no bank
                ' record matching the firm, or whose branch code has no branch row.
                lcSql = lcSql & "       and tblldcldetails.ncommonclientnumber=tblldcldpbank.ncommonclientnumber"
                lcSql = lcSql & "       and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber"
                lcSql = lcSql & "       and tblldcldpbank.cfirmnumber=tblbranch.firmnumber"
                lcSql = lcSql & "       and tblldcldpbank.cbranchcode=tblbranch.branchcode"
            Else
                ' In this branch every subquery filters on the old state equal to p_State. The
                ' state column holds the state that was moved to.
                lcSql = lcSql & "select distinct tbldata.ncommonclientnumber,tblldcldetails.cowncode,Firm,cnewstate as newstate"
                lcSql = lcSql & " from tblldcldetails,tblcldetails,"
                lcSql = lcSql & " (select tblldcldetails.ncommonclientnumber,tblldcldetails.cfirmnumber as Firm,upper(Trim(tblcldetailsaudit.newccorrosstate)) as cnewstate,"
                lcSql = lcSql & "         tblcldetailsaudit.dmoddate"
                lcSql = lcSql & "  from tblldcldetails,tblcldetailsaudit"
                lcSql = lcSql & "  where tblldcldetails.ncommonclientnumber=tblcldetailsaudit.ncommonclientnumber"
                lcSql = lcSql & "        and (nvl(upper(Trim(tblcldetailsaudit.oldccorrosstate)),' ')!=nvl(upper(Trim(tblcldetailsaudit.newccorrosstate)),' ')"
                lcSql = lcSql & "        and nvl(upper(Trim(tblcldetailsaudit.oldccorrosstate)),' ')='" + Replace(p_State, "'", "''") + "')"
                lcSql = lcSql & "  union all"
                lcSql = lcSql & "  select tblldcldetails.ncommonclientnumber,tblldcldetails.cfirmnumber as Firm,upper(Trim(tblcldetailsaudit.newcclientstate)) as cnewstate,"
                lcSql = lcSql & "         tblcldetailsaudit.dmoddate"
                lcSql = lcSql & "  from tblldcldetails,tblcldetailsaudit,tblcldetails"
                lcSql = lcSql & "  where tblldcldetails.ncommonclientnumber=tblcldetailsaudit.ncommonclientnumber"
                lcSql = lcSql & "        and tblldcldetails.ncommonclientnumber=tblcldetails.ncommonclientnumber"
                lcSql = lcSql & "        and (nvl(upper(Trim(tblcldetailsaudit.oldcclientstate)),' ')!=nvl(upper(Trim(tblcldetailsaudit.newcclientstate)),' ')"
                lcSql = lcSql & "        and nvl(upper(Trim(tblcldetailsaudit.oldcclientstate)),' ')='" + Replace(p_State, "'", "''") + "')"
                lcSql = lcSql & "        and nvl(upper(Trim(tblcldetails.ccorrosstate)),' ')=' ' "
                lcSql = lcSql & "  union all"
                lcSql = lcSql & "  select tblclmast.ncommonclientnumber,tblldcldpbankaudit.cfirmnumber as Firm,upper(Trim(tblnewbranch.cstate)) as cnewstate,"
                lcSql = lcSql & "  tblldcldpbankaudit.dmoddate"
                lcSql = lcSql & "  from tblclmast,tblldcldpbankaudit,branch@cmldlink tbloldbranch,branch@cmldlink tblnewbranch"
                lcSql = lcSql & "  where tblclmast.ncommonclientnumber=tblldcldpbankaudit.ncommonclientnumber"
                ' In this branch the old-branch join on firm number is an inner join, so audit
                ' rows need a branch row for their firm.
                lcSql = lcSql & "        and tblldcldpbankaudit.cfirmnumber=tbloldbranch.firmnumber"
                lcSql = lcSql & "        and tblldcldpbankaudit.cfirmnumber=tblnewbranch.firmnumber(+)"
                lcSql = lcSql & "        and tblldcldpbankaudit.oldcbranchcode=tbloldbranch.branchcode(+)"
                lcSql = lcSql & "        and tblldcldpbankaudit.newcbranchcode=tblnewbranch.branchcode(+)"
                lcSql = lcSql & "        and nvl(upper(Trim(tblldcldpbankaudit.oldcbranchcode)),' ')!=nvl(upper(Trim(tblldcldpbankaudit.newcbranchcode)),' ')"
                lcSql = lcSql & "        and nvl(upper(Trim( tbloldbranch.cstate)),' ')='" + Replace(p_State, "'", "''") + "'"
                ' A missing new branch state becomes ' ' through nvl, which differs from p_State,
                ' so such moves count as leaving p_State.
                lcSql = lcSql & "        and nvl(upper(Trim( tblnewbranch.cstate)),' ')!='" + Replace(p_State, "'", "''") + "') tbldata,tblldcldpbank,branch@cmldlink tblbranch"
                lcSql = lcSql & " where tblldcldetails.ncommonclientnumber=tbldata.ncommonclientnumber"
                lcSql = lcSql & "       and tblldcldetails.ncommonclientnumber=tblcldetails.ncommonclientnumber"
                lcSql = lcSql & "       and nvl(trim(tblcldetails.cgstno),' ')=' '"
                lcSql = lcSql & "       and to_date(to_char(tbldata.dmoddate,'dd/MM/yyyy'),'dd/MM/yyyy') >=to_date('" + Replace(p_cFromDate, "'", "''") + "', 'dd/mm/yyyy')"
                lcSql = lcSql & "       and to_date(to_char(tbldata.dmoddate,'dd/MM/yyyy'),'dd/MM/yyyy') <=to_date('" + Replace(p_cTodate, "'", "''") + "', 'dd/mm/yyyy')"
                lcSql = lcSql & "       and tblldcldetails.ncommonclientnumber=tblldcldpbank.ncommonclientnumber"
                lcSql = lcSql & "       and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber"
                lcSql = lcSql & "       and tblldcldpbank.cfirmnumber=tblbranch.firmnumber"
                lcSql = lcSql & "       and tblldcldpbank.cbranchcode=tblbranch.branchcode"
            End If

            ' The empty table created here is replaced by the query result on the next line.
            lodata = New DataTable
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            ' The flag is assumed True and then cleared by either of the checks below.
            l_bRecordFound = True

            ' A Nothing result shows the message, leaves the flag False and is returned as
            ' Nothing.
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                l_bRecordFound = False
            End If

            ' A table with no rows is still returned, but the flag is False and the message is
            ' shown.
            If lodata IsNot Nothing AndAlso lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                l_bRecordFound = False
            End If

            p_bRecordfound = l_bRecordFound
            Return lodata
        Catch ex As Exception
            ' After CatchOperations the function ends without a Return, so the caller gets Nothing
            ' and p_bRecordfound stays False.
            CatchOperations(ex, Me)
        End Try
    End Function

#End Region

#Region "Pan Verification Report"

    ''' <summary>
    ''' Lists PAN verification records whose verify date falls within the range, with descriptions
    ''' of their return and status codes looked up. It uses the same flag, message and error
    ''' handling as StateChargesReport.
    ''' </summary>
    Public Function PanVerifyReport(p_cFromDate As String, p_cTodate As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable
        Dim l_bRecordFound As Boolean = False
        Dim lcSql As String
        Try
            p_bRecordfound = l_bRecordFound

            lcSql = ""

            ' Quoted aliases keep the spaces and letter case of the column headings. The name
            ' parts are joined with single spaces, and Oracle's || treats a null as empty, so a
            ' missing middle name leaves two spaces. The SQL text returned by getmaskstr is
            ' spliced in as the expression for the Pan Number column.
            lcSql = lcSql & "select tblpanverifydet.cpantitle as ""Title"",tblpanverifydet.cfirstname || ' ' || " &
            " tblpanverifydet.cmiddlename || ' ' || tblpanverifydet.clastname as ""Client Name""," &
            getmaskstr("PAN", "tblpanverifydet.cpannumber") & " as ""Pan Number""," &
            "        tblpanreturncodelookup.cdescription as ""Return Code""," &
            "tblpanstatuscodelookup.cdescription as""Status""," &
            "tblpanverifydet.cnameoncard ""Client Name as on Card""" &
            "        ,to_char(tblpanverifydet.dlastupdatedate,'dd/MM/yyyy') ""Last Updated Date""," &
            "to_char(tblpanverifydet.dverifydate,'dd/MM/yyyy') ""Verified Date"" from tblpanverifydet,tblpanreturncodelookup," &
            "tblpanstatuscodelookup where to_date(to_char(tblpanverifydet.dverifydate,'dd/MM/yyyy')," &
            "'dd/MM/yyyy') >=to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/mm/yyyy')"
            ' As in StateChargesReport, dropping the time of day makes the verify-date range whole
            ' days on both ends.
            lcSql = lcSql & "       and to_date(to_char(tblpanverifydet.dverifydate,'dd/MM/yyyy'),'dd/MM/yyyy') <=to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/mm/yyyy')"
            ' Plain joins to both lookup tables drop any record whose return or status code has no
            ' lookup row.
            lcSql = lcSql & "       and tblpanverifydet.creturncode = tblpanreturncodelookup.creturncode and tblpanverifydet.cstatuscode=tblpanstatuscodelookup.cstatuscode"

            lodata = New DataTable
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            ' The same pattern applies: True here, then cleared for a Nothing or empty result.
            l_bRecordFound = True

            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                l_bRecordFound = False
            End If

            If lodata IsNot Nothing AndAlso lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                l_bRecordFound = False
            End If

            p_bRecordfound = l_bRecordFound
            Return lodata
        Catch ex As Exception
            ' An exception likewise yields Nothing with the flag still False.
            CatchOperations(ex, Me)
        End Try
    End Function

#End Region

End Class
