' Builds and runs an Oracle SQL query that lists client accounts opened within a date range, with
' their branch and sourcing codes. The query can be narrowed by client name range, client code
' range or a supplied code list, and extra caller conditions are added separately to each half of
' a UNION. Rows come back through LD_DataTable into lodata. When nothing is found, a message is
' shown and, for screen output only, a single blank row from dual is loaded instead. The outcome
' is recorded in p_bRecordfound. Option Compare Text makes the string tests below
' case-insensitive, so "screen", "AND" or "code" match too.
Option Compare Text
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid
Imports DevExpress.XtraTreeList
Imports System.Web.Mail
Imports System.Data.DataTable
Imports System.Data.SqlClient
Imports DevExpress.Pdf
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Partial Public Class clsReport



    ''' <summary>
    ''' Reads p_cFromDate and p_cTodate as dd/mm/yyyy text. p_cReportcond holds two condition
    ''' fragments separated by "|". The returned table may be Nothing or empty when no rows are
    ''' found and output is not "Screen".
    ''' </summary>
    Public Function ComRptUti9(ByVal p_cdpid As String, ByVal p_nMenuindex As Int32, ByVal p_cFilename As String, ByVal p_cOutputoption As String, _
                               ByVal p_cFromDate As String, ByVal p_cTodate As String, ByVal p_nEntireClient As Integer, _
                               ByVal p_cClientSelection As String, ByVal p_cClientFrom As String, ByVal p_cClientTo As String, _
                               ByVal p_cUdsstr As String, ByVal p_cUdscond As String, ByVal p_cReportcond As String, _
                               ByVal p_cLocalOutput As String, ByVal p_cServeroutput As String, ByVal p_cUserId As String, _
                               ByVal p_cUserPassword As String, ByVal p_cDatabaseString As String) As DataTable

        Dim lcStr As String = ""
        Dim lcclient As String = ""
        Dim lbRecordfound As Boolean
        Dim lcReportcondarr() As String
        lbRecordfound = False
        ' The client filter is built only when p_nEntireClient is 0. Any other value leaves
        ' lcclient empty, so all clients are reported.
        If p_nEntireClient = 0 Then
            Select Case p_cClientSelection

                Case "Alphabet"
                    ' The range applies only when both bounds are non-blank. The bounds are
                    ' inclusive, and single quotes are doubled so a name such as O'Neil stays
                    ' inside its SQL literal.
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcclient = lcclient & " and ( tblclmast.cclientname  >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lcclient = lcclient & "  tblclmast.cclientname <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                Case "Code"
                    If p_cClientFrom.Trim <> "" And p_cClientTo.Trim <> "" Then
                        lcclient = lcclient & " and ( tblclmast.cclientcode >= '" & Replace(p_cClientFrom, "'", "''") & "' and "
                        lcclient = lcclient & "  tblclmast.cclientcode <= '" & Replace(p_cClientTo, "'", "''") & "' ) "
                    End If
                Case "Uds"
                    If p_cUdsstr.Trim <> "" Then
                        ' A blank or "and" p_cUdscond gives IN, and any other value gives NOT IN.
                        ' p_cUdsstr is appended verbatim and must already be a parenthesised list.
                        ' For example, "('C1','C2')" yields " and tblclmast.cclientcode  In
                        ' ('C1','C2')".
                        lcclient = lcclient & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcclient = lcclient & " In " & p_cUdsstr.Trim
                    End If

            End Select
        End If
        ' p_cReportcond must contain at least one "|", or reading index 1 throws. For example, "
        ' and a=1| and b=2" splits into two parts, and lcclient is appended to each so both UNION
        ' halves filter the same clients.
        lcReportcondarr = p_cReportcond.Split("|")
        lcReportcondarr(0) = lcReportcondarr(0) & lcclient
        lcReportcondarr(1) = lcReportcondarr(1) & lcclient

        ' The first UNION half covers account types 1, 3, 5 and 7. It inner-joins the DP bank and
        ' cheque detail rows on firm number, so a client missing either row is dropped.
        lcStr = " select ' ' as cInwardno,tblclmast.cclientcode as cFormno,' ' as cEDD ,' '  as cSDD,"
        lcStr = lcStr & " to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy') as cInwarddate,' ' as cUsttype,"
        lcStr = lcStr & " tblutispecific.CAGENTCODE as cTraineecode, "
        lcStr = lcStr & " tblutispecific.CEMPLOYEECODE as cSmcode, "
        ' decode takes the branch from CDSL details for type 2, NSDL details for type 4, and DP
        ' bank for every other type. In this half the types are 1, 3, 5 and 7, so it always
        ' resolves to DP bank.
        lcStr = lcStr & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,"
        lcStr = lcStr & " ' ' as cRmcode,"
        lcStr = lcStr & " tblutispecific.CPROMOCODE  as cPromocode,"
        lcStr = lcStr & " tblutispecific.CCHANNELPARTNERS as cChannelpartners, "
        lcStr = lcStr & " ' ' as cActype, "
        lcStr = lcStr & " ' ' as cSource, "
        lcStr = lcStr & " tblutispecific.CLEADCODE as cLeadCode, "
        lcStr = lcStr & " tblutispecific.CCHANNELCODE as cChannelcode, "
        lcStr = lcStr & " tblutispecific.CSCHEMECODE as cSchemecode, "
        lcStr = lcStr & " tblutispecific.CPROFILE  as CProfile,"
        lcStr = lcStr & " tblutispecific.CSCBSOURCINGNAME as cScbsourcingname, "
        lcStr = lcStr & " tblutispecific.CSCBSOURCINGCODE as cScbsourcingcode, "
        lcStr = lcStr & " tblutispecific.CRMCODE as cRmcode, "
        lcStr = lcStr & " tblutispecific.CSOCODE as cSocode "
        lcStr = lcStr & " From tblclmast,tblcldetails,tblldcldetails,tblcdslcldetails,tblnsdlcldetails,tblldcldpbank,"
        lcStr = lcStr & " tblutispecific,tblldclchqprdet "
        lcStr = lcStr & " Where tblclmast.ncommonclientnumber =tblcldetails.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber "
        lcStr = lcStr & " and tblclmast.ncommonclientnumber =tblldclchqprdet.ncommonclientnumber "
        lcStr = lcStr & " and tblclmast.ncommonclientnumber = tblldcldetails.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblldcldetails.cfirmnumber=tblldclchqprdet.cfirmnumber    "
        lcStr = lcStr & " and tblldcldpbank.cfirmnumber=tblldclchqprdet.cfirmnumber "
        lcStr = lcStr & " and tblclmast.naccounttype in (1,3,5,7)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber =tblutispecific.ncommonclientnumber(+)"
        ' The round trip through to_char and to_date strips the time of day, so an account opened
        ' at any hour on the To date still passes. The caller's first condition fragment follows
        ' directly and should begin with " and".
        lcStr = lcStr & " and ((tblclmast.DACCOUNTOPENDON  is not null and ( to_date(to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and " & " to_date(to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) ))" & lcReportcondarr(0)
        lcStr = lcStr & " and tblclmast.cclientstatus<>'D' "
        ' The second half covers account types 2, 4 and 6, with an outer join to DP bank and no
        ' cheque join. UNION drops duplicate rows, and the result columns take their names from
        ' the first select, so the EDD and SDD aliases here do not change them.
        lcStr = lcStr & " union select ' ' as cInwardno,tblclmast.cclientcode as cFormno,' ' as EDD ,' '  as SDD,"
        lcStr = lcStr & " to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy') as cInwarddate,' ' as cUsttype,"
        lcStr = lcStr & " tblutispecific.CAGENTCODE as cTraineecode, "
        lcStr = lcStr & " tblutispecific.CEMPLOYEECODE as cSmcode, "
        lcStr = lcStr & " decode(tblclmast.naccounttype,2,tblcdslcldetails.cBranchCode,4,tblnsdlcldetails.cbranchcode,tblldcldpbank.cBranchCode) as cBranchCode,"
        lcStr = lcStr & " ' ' as cRmcode,"
        lcStr = lcStr & " tblutispecific.CPROMOCODE  as cPromocode,"
        lcStr = lcStr & " tblutispecific.CCHANNELPARTNERS as cChannelpartners, "
        lcStr = lcStr & " ' ' as cActype, "
        lcStr = lcStr & " ' ' as cSource, "
        lcStr = lcStr & " tblutispecific.CLEADCODE as cLeadCode, "
        lcStr = lcStr & " tblutispecific.CCHANNELCODE as cChannelcode, "
        lcStr = lcStr & " tblutispecific.CSCHEMECODE as cSchemecode, "
        lcStr = lcStr & " tblutispecific.CPROFILE  as cProfile,"
        lcStr = lcStr & " tblutispecific.CSCBSOURCINGNAME as cScbsourcingname, "
        lcStr = lcStr & " tblutispecific.CSCBSOURCINGCODE as cScbsourcingcode, "
        lcStr = lcStr & " tblutispecific.CRMCODE as cRmcode, "
        lcStr = lcStr & " tblutispecific.CSOCODE as CSocode "
        lcStr = lcStr & " From tblclmast,tblcldetails,tblcdslcldetails,tblnsdlcldetails,tblldcldpbank,"
        lcStr = lcStr & " tblutispecific "
        lcStr = lcStr & " Where tblclmast.ncommonclientnumber =tblcldetails.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber =tblcdslcldetails.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber =tblnsdlcldetails.ncommonclientnumber(+)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber =tblldcldpbank.ncommonclientnumber(+) "
        lcStr = lcStr & " and tblclmast.naccounttype in (2,4,6)"
        lcStr = lcStr & " and tblclmast.ncommonclientnumber =tblutispecific.ncommonclientnumber(+)"
        ' This half receives the second fragment of p_cReportcond, together with the same date and
        ' client filters.
        lcStr = lcStr & " and ((tblclmast.DACCOUNTOPENDON  is not null and ( to_date(to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') and " & " to_date(to_char(tblclmast.DACCOUNTOPENDON ,'dd/mm/yyyy'),'dd/mm/yyyy')<= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) ))" & lcReportcondarr(1)
        lcStr = lcStr & " and tblclmast.cclientstatus<>'D' "
        ' ORDER BY applies to the combined UNION and relies on the cFormno alias from the first
        ' select.
        lcStr = lcStr & " Order by cFormno"

        lodata = New DataTable
        ' LD_DataTable runs the query with the supplied credentials and writes any error text into
        ' lcErrormsg. The DataTable created just above is replaced by its result.
        lodata = LD_DataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

        ' A Nothing result and a zero-row result are treated the same way: the message box is
        ' shown and the record flag is cleared.
        lbRecordfound = True
        If lodata Is Nothing Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordfound = False
        ElseIf lodata.Rows.Count <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Data Not Available", "ZENSATRO")
            lbRecordfound = False
        End If
        If lbRecordfound = False Then
            ' Only "Screen" output receives a placeholder. It selects one row of blanks from dual
            ' under the same aliases, so a bound grid or report still finds its columns. Other
            ' output options return the empty or Nothing result as it is.
            If p_cOutputoption = "Screen" Then


                lcStr = " select ' ' as cInwardno,' ' as cFormno,' ' as cEDD ,' '  as cSDD,"
                lcStr = lcStr & " ' ' as cInwarddate,' ' as cUsttype,"
                lcStr = lcStr & " ' ' as cTraineecode, "
                lcStr = lcStr & " ' ' as cSmcode, "
                lcStr = lcStr & " ' ' as cBranchCode,"
                lcStr = lcStr & " ' ' as cRmcode,"
                lcStr = lcStr & " ' '  as cPromocode,"
                lcStr = lcStr & " ' ' as cChannelpartners, "
                lcStr = lcStr & " ' ' as cActype, "
                lcStr = lcStr & " ' ' as cSource, "
                lcStr = lcStr & " ' ' as cLeadCode, "
                lcStr = lcStr & " ' ' as cChannelcode, "
                lcStr = lcStr & " ' ' as cSchemecode, "
                lcStr = lcStr & " ' '  as CProfile,"
                lcStr = lcStr & " ' ' as cScbsourcingname, "
                lcStr = lcStr & " ' ' as cScbsourcingcode, "
                lcStr = lcStr & " ' ' as cRmcode, "
                lcStr = lcStr & " ' ' as cSocode  from dual "

                lodata = New DataTable
                lodata = LD_DataTable(lcStr, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)


            End If
        End If

        ' Callers should test p_bRecordfound rather than the row count, because the screen
        ' placeholder has one row while the flag stays False.
        p_bRecordfound = lbRecordfound
        Return lodata
    End Function

End Class
