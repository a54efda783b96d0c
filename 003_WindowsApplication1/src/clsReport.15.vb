' Builds one of two Oracle-style SQL reports, chosen by p_cCondition, and runs it through
' ModDataCall.LD_DataTable with the caller's credentials and database string. The rows land in
' lodata, and a found/not-found flag lands in p_bRecordfound. Both are declared outside this
' method, so other code in the class can read them after the call. Because of Option Compare Text,
' string tests such as p_cCondition = "UID Auth Status" ignore case.
Option Compare Text

Imports ADODB
Imports DevExpress.XtraNavBar
Imports System.IO
Imports System.Data.OleDb
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Printing
Imports System.Drawing
Imports System.Drawing.Printing

Imports System.Data
Imports System.Drawing.Imaging
Imports System.Web
Imports DevExpress.Data
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrintingLinks
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports System.Math
Imports System.Object
Imports System.Runtime.InteropServices
Imports System.Runtime.CompilerServices
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTab

Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraScheduler.Localization

Partial Public Class clsReport

#Region "UIDlReports"

    ''' <summary>
    ''' Returns the fetched table, or whatever LD_DataTable gave back when nothing was found. Many
    ''' of the parameters are accepted but never read here.
    ''' </summary>
    Public Function UtiUIDAuthDetailsRpt(p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String,
                                           p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, ByRef p_option As String, p_cCondition As String, p_cLocalOutput As String,
                                           p_cServeroutput As String, p_CheckState As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable

        Dim lcQuery As String = ""
        Dim lcDataname As String = ""
        Dim lnRecfound As Boolean = False

        ' A condition that matches neither branch leaves lcQuery empty, and that empty string is
        ' still passed to LD_DataTable.
        If p_cCondition = "UID Auth Status" Then
            lcQuery = ""
            lcQuery = lcQuery & " select tbluidauthdet.cuid as ""Unique ID"","
            lcQuery = lcQuery & " tbluidauthdet.cauthflag as ""Auth Status"", "
            lcQuery = lcQuery & " tbluidauthdet.cauthreason as ""Auth Reason"","
            lcQuery = lcQuery & " to_char(tbluidauthdet.dstatusdate,'dd/MM/yyyy') as ""Status Date"","
            lcQuery = lcQuery & " vwcldetails.cclientcode as ""Client Code"","
            lcQuery = lcQuery & " vwcldetails.cname as ""Name"","
            lcQuery = lcQuery & " vwcldetails.cClientid as ""LD Client ID"","
            lcQuery = lcQuery & " vwcldetails.cDematID as ""Demat ID"","
            lcQuery = lcQuery & " vwcldetails.cLevel as ""Level"","
            lcQuery = lcQuery & " vwcldetails.cpannumber as ""PAN"","
            ' In Oracle, trimming an all-blank string gives null. So a blank gender in the client
            ' view falls back to the code stored with the auth record.
            lcQuery = lcQuery & " nvl(trim(vwcldetails.cgendercode),tbluidauthdet.cgendercode) as ""Gender Code"","
            lcQuery = lcQuery & " to_char(vwcldetails.ddateofbirth,'dd/MM/yyyy') as ""Birth Date"","
            lcQuery = lcQuery & " tbluidauthdet.coption as ""Upload Option"" "
            lcQuery = lcQuery & " from tbluidauthdet, vwcldetails "
            ' Trimming ignores padding. A null or blank UID on either side joins to nothing.
            lcQuery = lcQuery & " where trim(tbluidauthdet.cuid)=trim(vwcldetails.uidno) "
            ' Only the value "0" applies the date window; any other state returns every date. The
            ' dates must arrive as dd/mm/yyyy, and embedded quotes are doubled so they stay inside
            ' the SQL literal.
            If p_CheckState = "0" Then
                ' Converting the stamp to text and back drops the time of day, so whole days are
                ' compared. With From and To both set to the same day, a status stamped late that
                ' day still passes.
                lcQuery = lcQuery & "  and (to_date(to_char(tbluidauthdet.dstatusdate, 'dd/mm/yyyy'),"
                lcQuery = lcQuery & "  'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/mm/yyyy') and"
                lcQuery = lcQuery & "  to_date(to_char(tbluidauthdet.dstatusdate, 'dd/mm/yyyy'),"
                lcQuery = lcQuery & "  'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/mm/yyyy') )"
            End If
            ' The second branch adds clients with no auth record, marked 'N' with blank reason,
            ' date and option. The date window above does not filter these rows.
            lcQuery = lcQuery & "  union all"
            lcQuery = lcQuery & "  select vwcldetails.uidno as ""Unique ID"","
            lcQuery = lcQuery & "  'N' as ""Auth Status"","
            lcQuery = lcQuery & "  ' ' as ""Auth Reason"","
            lcQuery = lcQuery & "  '' as ""Status Date"","
            lcQuery = lcQuery & "  vwcldetails.cclientcode as ""Client Code"","
            lcQuery = lcQuery & "  vwcldetails.cname as ""Name"","
            lcQuery = lcQuery & "  vwcldetails.cClientid as ""LD Client ID"","
            lcQuery = lcQuery & "  vwcldetails.cDematID as ""Demat ID"","
            lcQuery = lcQuery & "  vwcldetails.cLevel as ""Level"","
            lcQuery = lcQuery & "  vwcldetails.cpannumber as ""PAN"","
            lcQuery = lcQuery & " nvl(trim(vwcldetails.cgendercode),' ') as ""Gender Code"","
            lcQuery = lcQuery & " to_char(vwcldetails.ddateofbirth, 'dd/MM/yyyy') as ""Birth Date"","
            lcQuery = lcQuery & " '' as ""Upload Option"" "
            lcQuery = lcQuery & " from vwcldetails"
            ' The subquery skips null UIDs because one null in a NOT IN list makes the test
            ' unknown for every row, which would empty this branch. Clients whose own UID is null
            ' are dropped here as well.
            lcQuery = lcQuery & " where trim(vwcldetails.uidno) not in (select trim(tbluidauthdet.cuid) from tbluidauthdet where trim(tbluidauthdet.cuid) is not null)            "
            ' Sorting by the aliases of the first select covers the rows of both union branches.
            lcQuery = lcQuery & " order by ""Unique ID"", ""Level"""
        ElseIf p_cCondition = "UID Bulk Update" Then
            lcQuery = ""
            lcQuery = lcQuery & " select cfilename as ""File Name"", "
            lcQuery = lcQuery & " dimportdate as ""Import Date"", "
            lcQuery = lcQuery & " cpannumber as ""PAN"", "
            lcQuery = lcQuery & " ncommonclientnumber as ""Common Cl No"", "
            lcQuery = lcQuery & " cclientcode as ""Client Code"", "
            lcQuery = lcQuery & " ctradingid as ""Trading ID"", "
            lcQuery = lcQuery & " cdematid as ""Demat ID"", "
            lcQuery = lcQuery & " clevel as ""Level"", "
            lcQuery = lcQuery & " cuidinccm as ""UID In CCM"", "
            lcQuery = lcQuery & " cuidinfile as ""UID In File"", "
            lcQuery = lcQuery & " cimportstatus as ""Import Status"", "
            lcQuery = lcQuery & " cremark as ""Remark"""
            lcQuery = lcQuery & " from tblbulkuidimport"
            ' Applies the same whole-day window as the auth report, this time on the import date.
            If p_CheckState = "0" Then
                lcQuery = lcQuery & "  where (to_date(to_char(tblbulkuidimport.dimportdate, 'dd/mm/yyyy'),"
                lcQuery = lcQuery & "  'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "', 'dd/mm/yyyy') and"
                lcQuery = lcQuery & "  to_date(to_char(tblbulkuidimport.dimportdate, 'dd/mm/yyyy'),"
                lcQuery = lcQuery & "  'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "', 'dd/mm/yyyy') )"
            End If
            lcQuery = lcQuery & "   order by cfilename "
        End If

        lodata = New DataTable
        lodata = ModDataCall.LD_DataTable(lcQuery, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
        ' The flag starts true and is cleared, after a "Data Not Available" message, when the call
        ' returns Nothing or a table with no rows.
        lnRecfound = True

        If lodata Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lnRecfound = False
        ElseIf lodata.Rows.Count <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lnRecfound = False
        End If

        ' The flag is stored before returning so callers can tell an empty result from a filled
        ' one.
        p_bRecordfound = lnRecfound
        Return lodata
    End Function

#End Region

End Class
