' Builds Oracle SQL report queries that count client accounts per branch, run each one through
' GetDataTable and hand back the result inside a DataSet. Each public report method follows the
' same path: it rebuilds lcsql from scratch, adds an optional date-range filter when p_EntireDate
' is 0, takes the firm from gcdefaultfirm, executes the text, and adds the resulting table to the
' shared modataset. Region and branch names come from tables reached over the cmldlink database
' link, while client data is read from local tables. modataset is created once per instance and is
' never cleared, so calling several report methods on one object stacks their tables into the same
' DataSet.
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client

Public Class clsMISquery
    ''' <summary>
    ''' lcsql, lodata and modataset hold state shared by every report method; lcsql is reset at the
    ''' start of each method, but modataset keeps every table added so far, so a second call returns
    ''' a DataSet whose earlier tables are still present.
    ''' </summary>
    Dim lcsql As String = ""
    Dim lodata As New DataTable
    Dim modataset As New DataSet

    Private mcquery As String = String.Empty
    Private mctablelist As String = String.Empty
    Private mcconditionlist As String = String.Empty
    Public p_condition As String = ""

    ''' <summary>
    ''' Doubles each single quote so a user-supplied date string stays inside its SQL literal, e.g.
    ''' ab'c becomes ab''c; it is applied to the date parameters only, not to gcdefaultfirm.
    ''' </summary>
    Private Function QuoteSql(ByVal p_value As String) As String
        Return Replace(p_value, "'", "''")
    End Function

    ''' <summary>
    ''' Counts accounts per branch for clients whose first transmit date falls in the chosen range,
    ''' then labels each branch with its region and name; the result has the columns Region, Branch
    ''' Code, Branch Name and Total A/c.
    ''' </summary>
    Public Function comrptAccActivation(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet
        lcsql = ""
        lcsql = lcsql & " with tblbranchdet as                                                                 "
        ' The CTE counts non-null cowncode values per branch over clients joined by common client
        ' number across the three tables, with the details and bank rows also matched on firm
        ' number.
        lcsql = lcsql & " (select count(tblldcldetails.cowncode) as ncount,tblldcldpbank.cbranchcode           "
        lcsql = lcsql & " from tblclmast,tblldcldetails,tblldcldpbank                                          "
        lcsql = lcsql & " where tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber               "
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber                  "
        lcsql = lcsql & " and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber                             "
        ' In Oracle, trimming an all-blank string gives null, so branch codes made only of spaces
        ' are excluded along with real nulls.
        lcsql = lcsql & " and trim(tblldcldpbank.cbranchcode) is not null                                      "
        ' Any p_EntireDate other than 0 skips the range and counts all dates; when 0, both
        ' p_FromDate and p_ToDate must be dd/mm/yyyy text or to_date raises an error at run time.
        If p_EntireDate = 0 Then
            ' Converting the date to text and back drops its time part, so a row stamped
            ' 15/03/2020 17:45 compares as 15/03/2020 and is still included when p_ToDate is
            ' '15/03/2020'.
            lcsql = lcsql & " and (to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & QuoteSql(p_FromDate) & "','dd/mm/yyyy') "
            lcsql = lcsql & " and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & QuoteSql(p_ToDate) & "','dd/mm/yyyy') ) "
        End If
        lcsql = lcsql & " group by tblldcldpbank.cbranchcode                                                    "
        lcsql = lcsql & " )                                                                                     "
        lcsql = lcsql & " select tblregionmaster.croname as ""Region"",branch.branchcode as ""Branch Code"",    "
        lcsql = lcsql & " branch.branchname as ""Branch Name"" , nvl(tblbranchdet.ncount,0) as ""Total A/c""    "
        ' Region and branch tables are read over the cmldlink database link and joined to the
        ' local CTE.
        lcsql = lcsql & " from ldbo.tblregionmaster@cmldlink,branch@cmldlink,tblbranchdet                       "

        lcsql = lcsql & " where branch.crocode=tblregionmaster.crocode                                          "
        lcsql = lcsql & " and tblregionmaster.cfirmnumber=branch.firmnumber                                     "
        ' This is an inner join to the CTE, so a branch with no matching clients gets no row at
        ' all rather than a zero; the nvl on the count therefore only guards the column.
        lcsql = lcsql & " and branch.branchcode =tblbranchdet.cbranchcode                                       "
        ' The firm number is inserted as a literal after trimming; it limits branches to one firm,
        ' and the region must share that firm through the join above.
        lcsql = lcsql & " and branch.firmnumber='" & gcdefaultfirm.Trim() & "'"
        ' Rows are sorted by region name alone, so the order of branches within one region is left
        ' to the database.
        lcsql = lcsql & " order by tblregionmaster.croname  "

        ' The fresh table is appended to modataset, which is also what the method returns.
        lodata = GetDataTable(lcsql)
        modataset.Tables.Add(lodata)

        Return modataset

    End Function

    ''' <summary>
    ''' Same report as comrptAccActivation but split by team leader, giving one row per branch and
    ''' team leader pair with an extra Team Leader Code column.
    ''' </summary>
    Public Function comrptAccActivFOS(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet
        lcsql = ""
        lcsql = lcsql & "  with tblbranchdet as                                                                                                             "
        lcsql = lcsql & "  (select count(tblldcldetails.cowncode) as ncount,tblldcldpbank.cbranchcode,tblldcldetails.cteamleadercode                        "
        lcsql = lcsql & "  from tblclmast,tblldcldetails,tblldcldpbank                                                                                      "
        lcsql = lcsql & "  where tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber                                                           "
        lcsql = lcsql & "  and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber                                                              "
        lcsql = lcsql & "  and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber                                                                         "
        lcsql = lcsql & "  and trim(tblldcldpbank.cbranchcode) is not null                                                                                  "
        ' Clients whose team leader code is null or blank are left out, so a branch's rows here
        ' can add up to fewer accounts than the branch total in comrptAccActivation.
        lcsql = lcsql & " and trim(tblldcldetails.cteamleadercode) is not null                                                                             "
        If p_EntireDate = 0 Then
            lcsql = lcsql & " and (to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & QuoteSql(p_FromDate) & "','dd/mm/yyyy') "
            lcsql = lcsql & " and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & QuoteSql(p_ToDate) & "','dd/mm/yyyy') ) "
        End If
        ' Grouping on both columns means a branch with three team leaders yields three rows in the
        ' output.
        lcsql = lcsql & "  group by tblldcldpbank.cbranchcode,tblldcldetails.cteamleadercode                                                                "
        lcsql = lcsql & "  )                                                                                                                                "
        lcsql = lcsql & "  select tblregionmaster.croname as ""Region"",branch.branchcode as ""Branch Code"",                                                   "
        lcsql = lcsql & "  branch.branchname as ""Branch Name"" ,tblbranchdet.cteamleadercode as ""Team Leader Code"",                                          "
        lcsql = lcsql & "  nvl(tblbranchdet.ncount,0) as ""Total A/c""                                                                                        "
        lcsql = lcsql & "  from ldbo.tblregionmaster@cmldlink,branch@cmldlink,tblbranchdet                                                                  "
        lcsql = lcsql & "  where branch.crocode=tblregionmaster.crocode                                                                                     "
        lcsql = lcsql & "   and tblregionmaster.cfirmnumber=branch.firmnumber                                                                                "
        ' Join is on branch code only, so each branch row repeats once per team leader found for
        ' it in the CTE.
        lcsql = lcsql & "   and branch.branchcode =tblbranchdet.cbranchcode                                                                                  "
        lcsql = lcsql & "   and branch.firmnumber='" & gcdefaultfirm.Trim() & "'"
        lcsql = lcsql & " order by tblregionmaster.croname  "

        lodata = GetDataTable(lcsql)
        modataset.Tables.Add(lodata)

        Return modataset

    End Function



    ''' <summary>
    ''' Counts accounts per branch for clients that also have rows in tblsipclientdet, filtering on
    ''' dperiodfrom from that table instead of the first transmit date.
    ''' </summary>
    Public Function comrptSIPDetails(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet
        lcsql = ""
        lcsql = lcsql & " with tblbranchdet as                                                                   "
        lcsql = lcsql & " (select count(tblldcldetails.cowncode) as ncount,tblldcldpbank.cbranchcode             "
        lcsql = lcsql & " from tblclmast,tblldcldetails,tblldcldpbank,tblsipclientdet                            "
        lcsql = lcsql & " where tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber                 "
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber                    "
        lcsql = lcsql & " and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber                               "
        lcsql = lcsql & " and trim(tblldcldpbank.cbranchcode) is not null                                        "
        ' A client with several tblsipclientdet rows joins once per row, so that client adds that
        ' many to the branch count.
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblsipclientdet.ncommonclientnumber  "
        If p_EntireDate = 0 Then
            ' The user range uses the same dd/mm/yyyy text round trip, which discards the time of
            ' day on dperiodfrom.
            lcsql = lcsql & " and (to_date(to_char(tblsipclientdet.dperiodfrom,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & QuoteSql(p_FromDate) & "','dd/mm/yyyy') "
            lcsql = lcsql & " and to_date(to_char(tblsipclientdet.dperiodfrom,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & QuoteSql(p_ToDate) & "','dd/mm/yyyy') ) "
        End If
        ' These two fixed bounds are always applied, even when p_EntireDate is not 0, so the
        ' effective window is the overlap with the user range; for example From 01/01/2015 To
        ' 31/12/2019 yields 01/01/2016 to 01/08/2018.
        lcsql = lcsql & " and tblsipclientdet.dperiodfrom>=to_Date('01/01/2016','dd/MM/yyyy')                    "
        lcsql = lcsql & " and  tblsipclientdet.dperiodfrom<=to_Date('01/08/2018','dd/MM/yyyy')                   "
        lcsql = lcsql & " group by tblldcldpbank.cbranchcode                                                     "
        lcsql = lcsql & " )                                                                                      "
        lcsql = lcsql & " select tblregionmaster.croname as ""Region"",branch.branchcode as ""Branch Code"",     "
        lcsql = lcsql & " branch.branchname as ""Branch Name"" , nvl(tblbranchdet.ncount,0) as ""Total A/c""     "
        lcsql = lcsql & " from ldbo.tblregionmaster@cmldlink,branch@cmldlink,tblbranchdet                        "
        lcsql = lcsql & " where branch.crocode=tblregionmaster.crocode                                           "
        lcsql = lcsql & " and tblregionmaster.cfirmnumber=branch.firmnumber                                      "
        ' As in the other reports, the inner join drops branches with no qualifying clients.
        lcsql = lcsql & " and branch.branchcode =tblbranchdet.cbranchcode                                        "
        lcsql = lcsql & " and branch.firmnumber='" & gcdefaultfirm.Trim() & "'"
        lcsql = lcsql & " order by tblregionmaster.croname                                                       "

        lodata = GetDataTable(lcsql)
        modataset.Tables.Add(lodata)

        Return modataset

    End Function

    ''' <summary>
    ''' Builds five per-branch counts with the same date filter in each and outputs four of them
    ''' side by side for every branch that has at least one client in range.
    ''' </summary>
    Public Function comrptOtherMIS(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet
        lcsql = ""
        ' tblbranchdet is not shown in the final columns; its inner join only decides which
        ' branches appear.
        lcsql = lcsql & " with tblbranchdet as                                                                                                             "
        lcsql = lcsql & " (select count(tblldcldetails.cowncode) as ncount,tblldcldpbank.cbranchcode                                                       "
        lcsql = lcsql & " from tblclmast,tblldcldetails,tblldcldpbank                                                                                      "
        lcsql = lcsql & " where tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber                                                           "
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber                                                              "
        lcsql = lcsql & " and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber                                                                         "
        ' The date block below must be added to every CTE separately, since each CTE carries its
        ' own copy of the filter.
        lcsql = lcsql & " and trim(tblldcldpbank.cbranchcode) is not null"
        If p_EntireDate = 0 Then
            lcsql = lcsql & " and (to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & QuoteSql(p_FromDate) & "','dd/mm/yyyy') "
            lcsql = lcsql & " and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & QuoteSql(p_ToDate) & "','dd/mm/yyyy') ) "
        End If
        lcsql = lcsql & " group by tblldcldpbank.cbranchcode                                                                                               "
        lcsql = lcsql & " ),                                                                                                                               "
        ' Counts clients whose bank row has nibtmobile equal to 1.
        lcsql = lcsql & " tblibtmobile as                                                                                                                  "
        lcsql = lcsql & " (select count(tblldcldetails.cowncode) as ncount,tblldcldpbank.cbranchcode                                                       "
        lcsql = lcsql & " from tblclmast,tblldcldetails,tblldcldpbank                                                                                      "
        lcsql = lcsql & " where tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber                                                           "
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber                                                              "
        lcsql = lcsql & " and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber                                                                         "
        lcsql = lcsql & " and trim(tblldcldpbank.cbranchcode) is not null                                                                                  "
        If p_EntireDate = 0 Then
            lcsql = lcsql & " and (to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & QuoteSql(p_FromDate) & "','dd/mm/yyyy') "
            lcsql = lcsql & " and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & QuoteSql(p_ToDate) & "','dd/mm/yyyy') ) "
        End If
        ' This condition comes after the optional date block so it applies whether or not the
        ' range is used.
        lcsql = lcsql & " and tblldcldpbank.nibtmobile=1                                                                                                   "
        lcsql = lcsql & " group by tblldcldpbank.cbranchcode                                                                                               "
        lcsql = lcsql & " ),                                                                                                                               "
        ' Counts clients whose detail row has cinternettradingclient set to 'Y'.
        lcsql = lcsql & " tblinttrading as                                                                                                                 "
        lcsql = lcsql & " (select count(tblldcldetails.cowncode) as ncount,tblldcldpbank.cbranchcode                                                       "
        lcsql = lcsql & " from tblclmast,tblldcldetails,tblldcldpbank                                                                                      "
        lcsql = lcsql & " where tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber                                                           "
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber                                                              "
        lcsql = lcsql & " and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber                                                                         "
        lcsql = lcsql & " and trim(tblldcldpbank.cbranchcode) is not null                                                                                  "
        If p_EntireDate = 0 Then
            lcsql = lcsql & " and (to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & QuoteSql(p_FromDate) & "','dd/mm/yyyy') "
            lcsql = lcsql & " and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & QuoteSql(p_ToDate) & "','dd/mm/yyyy') ) "
        End If
        lcsql = lcsql & " and tblldcldetails.cinternettradingclient='Y'                                                                                    "
        lcsql = lcsql & " group by tblldcldpbank.cbranchcode                                                                                               "
        lcsql = lcsql & " ),                                                                                                                               "
        ' Counts clients with a margin trading flag of 'Y' in tblstockspecific.
        lcsql = lcsql & " tblmargintrading as                                                                                                              "
        lcsql = lcsql & " (select count(tblldcldetails.cowncode) as ncount,tblldcldpbank.cbranchcode                                                       "
        lcsql = lcsql & " from tblclmast,tblldcldetails,tblldcldpbank,tblstockspecific                                                                     "
        lcsql = lcsql & " where tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber                                                           "
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber                                                              "
        lcsql = lcsql & " and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber                                                                         "
        ' The (+) makes tblstockspecific the optional side, but the later flag test has no (+), so
        ' only clients with a matching row whose flag is 'Y' are counted.
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblstockspecific.ncommonclientnumber(+)                                                        "
        lcsql = lcsql & " and trim(tblldcldpbank.cbranchcode) is not null                                                                                  "
        If p_EntireDate = 0 Then
            lcsql = lcsql & " and (to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & QuoteSql(p_FromDate) & "','dd/mm/yyyy') "
            lcsql = lcsql & " and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & QuoteSql(p_ToDate) & "','dd/mm/yyyy') ) "
        End If
        lcsql = lcsql & " and tblstockspecific.cmargintradingflag='Y'                                                                                      "
        lcsql = lcsql & " group by tblldcldpbank.cbranchcode                                                                                               "
        lcsql = lcsql & " ),                                                                                                                               "
        ' Counts clients enabled on the NSEF or BSED exchange in tblldclsegment.
        lcsql = lcsql & " tblfnosegment as                                                                                                                 "
        lcsql = lcsql & " (select count(tblldcldetails.cowncode) as ncount,tblldcldpbank.cbranchcode                                                       "
        lcsql = lcsql & " from tblclmast,tblldcldetails,tblldcldpbank,                                                                                     "
        ' The inline view takes distinct client numbers first, so a client flagged on both
        ' exchanges joins once instead of twice.
        lcsql = lcsql & " (select distinct ncommonclientnumber from tblldclsegment where cexchange in ('NSEF','BSED')                                      "
        lcsql = lcsql & "  and cflag='Y') tblldclsegment                                                                                                   "
        lcsql = lcsql & " where tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber                                                           "
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblldcldpbank.ncommonclientnumber                                                              "
        lcsql = lcsql & " and tblldcldetails.cfirmnumber=tblldcldpbank.cfirmnumber                                                                         "
        lcsql = lcsql & " and tblclmast.ncommonclientnumber=tblldclsegment.ncommonclientnumber                                                             "
        lcsql = lcsql & " and trim(tblldcldpbank.cbranchcode) is not null                                                                                  "
        If p_EntireDate = 0 Then
            lcsql = lcsql & " and (to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & QuoteSql(p_FromDate) & "','dd/mm/yyyy') "
            lcsql = lcsql & " and to_date(to_char(tblclmast.dfirsttransmitdate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & QuoteSql(p_ToDate) & "','dd/mm/yyyy') ) "
        End If
        lcsql = lcsql & " group by tblldcldpbank.cbranchcode                                                                                               "
        lcsql = lcsql & " )                                                                                                                                "
        ' Each count column uses nvl so a branch lacking rows in a given CTE shows 0 instead of
        ' null.
        lcsql = lcsql & " select tblregionmaster.croname as ""Region"",branch.branchcode as ""Branch Code"",                                                   "
        lcsql = lcsql & " branch.branchname as ""Branch Name"" ,                                                                                             "
        lcsql = lcsql & " nvl(tblibtmobile.ncount,0) as ""Mobile Trading A/c"",                                                                              "
        lcsql = lcsql & " nvl(tblinttrading.ncount,0) as ""Internet Trading A/c"",                                                                           "
        lcsql = lcsql & " nvl(tblmargintrading.ncount,0) as ""Margin Trading A/c"",                                                                          "
        lcsql = lcsql & " nvl(tblfnosegment.ncount,0) as ""FNO Broking A/c""                                                                                 "
        ' All five CTEs are listed here; only tblbranchdet is joined without (+).
        lcsql = lcsql & " from ldbo.tblregionmaster@cmldlink,branch@cmldlink,tblbranchdet,tblibtmobile,tblinttrading,tblmargintrading,tblfnosegment        "
        lcsql = lcsql & " where branch.crocode=tblregionmaster.crocode                                                                                     "
        lcsql = lcsql & " and tblregionmaster.cfirmnumber=branch.firmnumber                                                                                "
        lcsql = lcsql & " and branch.branchcode =tblbranchdet.cbranchcode                                                                                  "
        ' The (+) outer joins keep a branch even when one of these four CTEs has no row for it,
        ' e.g. a branch with internet trading clients but no mobile ones still appears, with
        ' Mobile Trading A/c 0.
        lcsql = lcsql & " and branch.branchcode =tblibtmobile.cbranchcode(+)                                                                               "
        lcsql = lcsql & " and branch.branchcode =tblinttrading.cbranchcode(+)                                                                              "
        lcsql = lcsql & " and branch.branchcode =tblmargintrading.cbranchcode(+)                                                                           "
        lcsql = lcsql & " and branch.branchcode =tblfnosegment.cbranchcode(+)                                                                              "
        lcsql = lcsql & " and branch.firmnumber='" & gcdefaultfirm.Trim() & "'"
        lcsql = lcsql & " order by tblregionmaster.croname"

        ' The query result goes into the same shared modataset as the other reports before being
        ' returned.
        lodata = GetDataTable(lcsql)
        modataset.Tables.Add(lodata)

        Return modataset

    End Function

End Class
