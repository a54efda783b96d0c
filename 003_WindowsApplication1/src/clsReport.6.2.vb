' Builds three report queries against the client database and returns each result as a DataTable.
' The first lists clients whose mobile number or email address is held by more than one client
' record, the second lists form inventory, and the third lists power-of-attorney details. Each
' method adds the caller's filters to a SELECT, runs it through LD_DataTable into the class field
' lodata, and reports through the class field p_bRecordfound whether rows came back. Option
' Compare Text makes this file's VB string tests case-insensitive, so "mobile", "code" or "screen"
' match just as the capitalised words do.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports System.Math
Imports Oracle.ManagedDataAccess.Client
Imports System.Data.OleDb
Imports DevExpress.XtraLayout.Customization
Imports DevExpress.XtraPdfViewer
Imports DevExpress.XtraReports.UI
Imports DevExpress.Xpo.DB
Imports DevExpress.Xpo.DB.Exceptions
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraSpreadsheet
Imports System.Text.RegularExpressions
Imports System.IO.Directory
Imports iTextSharp
Imports DevExpress.XtraCharts
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Tutorials
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraSplashScreen
Imports System.Windows
Imports System.Web.UI.WebControls
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraScheduler.Drawing
Imports System.Threading.Thread
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit.Fields
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands
Partial Public Class clsReport


#Region "Mobile/Email Duplicate"
    ''' <summary>
    ''' Returns clients sharing a mobile number when p_option is "Mobile", and clients sharing an
    ''' email address otherwise. Unlike the other two methods it has no Try block, so a Nothing
    ''' p_cReportcond or a failure while building the query reaches the caller.
    ''' </summary>
    Public Function ComRptDuplicate(ByVal p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, ByRef p_option As String, p_cCondition As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable

        Dim lcSql As String = ""
        Dim lcWhere As String = ""
        Dim p_bResult As Boolean


        ' p_bResult is copied into the class field p_bRecordfound at the end, and callers read
        ' that field to learn whether rows were found.
        p_bResult = False
        Dim oDS As New DataTable
        Dim cDepositoryname As String
        Dim cDepositoryLogo As String

        cDepositoryname = ""
        cDepositoryLogo = ""


        ' The to_char/to_date round trip drops the time of day, so an account opened in the
        ' afternoon of the To date still counts as that day and is included. Both dates must be
        ' dd/mm/yyyy text, and single quotes are doubled so they stay inside the SQL literal.
        lcWhere += " and ( to_date(to_char(DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
        lcWhere += " and to_date(to_char(DACCOUNTOPENDON,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "

        ' Pipe separators are removed, so a condition in "and a=1|and b=2" form is appended as one
        ' text; every part must begin with "and" because it follows the date filter.
        p_cReportcond = p_cReportcond.Replace("|", "")

        lcWhere += p_cReportcond

        ' Any value other than "Mobile" (in any letter case) takes the email branch.
        If p_option = "Mobile" Then
            ' A non-blank p_cCondition narrows the report to one number, compared against the
            ' trimmed stored value.
            If Not Trim(p_cCondition) = "" Then
                lcWhere &= " and trim(tblCldetails.cMobilenumber)='" & p_cCondition.Trim.Replace("'", "''") & "'"
            End If
            lcSql = ""
            lcSql &= " Select tblClmast.cClientcode as ""ClientCode"","
            lcSql &= " tblClmast.cClientname as ""ClientName"","
            lcSql &= " tblCldetails.cMobilenumber as ""MobileNumber"","
            lcSql &= " tblldclDpbank.cBranchCode as ""BranchCode"","
            lcSql &= " tblldCldetails.cOwncode as ""BackOfficeId"","
            ' The CASE has no ELSE, so any status other than A, I, V or T shows as null; 'D' rows
            ' are excluded by the WHERE clause anyway.
            lcSql &= " Case tblClmast.cClientstatus "
            lcSql &= " When 'A' Then 'Active'"
            lcSql &= " When 'I' Then 'Inward'"
            lcSql &= " When 'V' Then 'Verified'"
            lcSql &= " When 'T' Then 'Transmitted'"
            lcSql &= " End as ""ClientStatus"","
            lcSql &= " tblnsdlcldetails.cmobilenumberfamilyflag as ""MobileNoFamflag"","
            lcSql &= " tblcdslclflagdetails.cmobilefamily as ""MobileFamily"","
            lcSql &= " tblcldetails.cmobileverifyflag as ""Mobile Verify Flag"","
            lcSql &= " tblldclcostinfo.cstatus as Status,"
            lcSql &= " tblldCldetails.cmobilefamily ""LD Mobile Family"","
            lcSql &= " tblldcldetails.cmobileauthperson ""Mobile Authorization Person"""
            ' This column depends on the company setting at index 16 of gCompanyinfo; the table at
            ' the FROM step, its join and its GROUP BY column are added under the same test, and
            ' all four must change together or the SQL becomes invalid.
            If gCompanyinfo(16) = "0029" Then
                lcSql &= " ,tblldcluserdefind.cxuserdefined30 as ""Common Mobile Nos"""
            End If
            lcSql &= " from tblClmast tblClmast,"
            lcSql &= " tblCldetails tblCldetails,"
            lcSql &= " tblnsdlcldetails tblnsdlcldetails,"
            lcSql &= " tblcdslclflagdetails tblcdslclflagdetails,"
            lcSql &= " tblldclDpbank tblldclDpbank,tblldCldetails tblldCldetails ,"
            ' Inline view A holds every mobile number that occurs on more than one tblCldetails
            ' row. It counts all rows of that table before the status, date and branch filters
            ' run, so a client can be listed even when the other holder of the number is filtered
            ' out.
            lcSql &= " (Select tblCldetails.cMobilenumber as cMobilenumber, Count(*) "
            lcSql &= " From tblCldetails tblCldetails"
            lcSql &= " Group by tblCldetails.cMobilenumber Having Count(*) > 1) A,"
            lcSql &= " tblldclcostinfo"
            If gCompanyinfo(16) = "0029" Then
                lcSql &= ",tblldcluserdefind"
            End If
            ' The (+) marks are Oracle outer joins that keep the client when a detail table has no
            ' matching row.
            lcSql &= " Where tblClmast.nCommonclientnumber = tblCldetails.nCommonclientnumber(+)"
            lcSql &= " and tblClmast.nCommonclientnumber = tblldclDpbank.nCommonclientnumber(+)"
            lcSql &= " and tblClmast.nCommonclientnumber = tblldCldetails.nCommonclientnumber(+)"
            ' The join to A has no (+), so only clients with a repeated number remain; a null
            ' number never equals anything and is never listed.
            lcSql &= " and tblcldetails.cMobilenumber=a.cMobilenumber "
            lcSql &= " and tblClmast.nCommonclientnumber= tblnsdlcldetails.ncommonclientnumber(+)"
            lcSql &= " and tblClmast.nCommonclientnumber= tblcdslclflagdetails.ncommonclientnumber(+)"
            lcSql &= " and tblclmast.cclientstatus<>'D' "
            lcSql &= " and tblClmast.nCommonclientnumber = tblldclcostinfo.ncommonclientnumber(+)"
            If gCompanyinfo(16) = "0029" Then
                lcSql &= " and tblClmast.nCommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)"
            End If
            lcSql += lcWhere
            ' Branch logins get the Branchfilter text inserted between the WHERE conditions and
            ' GROUP BY, so that text has to be a condition fragment.
            If gLoginType = LoginType.Branch Then
                lcSql &= Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            ' The GROUP BY lists the selected columns and there are no aggregates, so it merges
            ' identical rows that the outer joins would otherwise repeat.
            lcSql &= " Group by tblClmast.cClientcode,tblClmast.cClientname,tblCldetails.cMobilenumber, "
            lcSql &= " tblldclDpbank.Cbranchcode,tblldCldetails.cOwncode,"
            lcSql &= " tblClmast.cClientstatus,tblnsdlcldetails.ncommonclientnumber,tblcdslclflagdetails.ncommonclientnumber,"
            lcSql &= " cmobilenumberfamilyflag,tblcdslclflagdetails.cmobilefamily, tblcldetails.cmobileverifyflag ,tblldclcostinfo.cstatus,tblldCldetails.cmobilefamily,tblldcldetails.cmobileauthperson"
            If gCompanyinfo(16) = "0029" Then
                lcSql &= ",tblldcluserdefind.cxuserdefined30"
            End If
            ' Sorting by number and then name puts all holders of one number next to each other.
            lcSql &= " Order by tblCldetails.cMobilenumber,tblClmast.cClientname "
            ' lodata is class-level state shared by all three methods; LD_DataTable replaces it
            ' and reports any error through lcErrormsg.
            lodata = New DataTable
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            ' A Nothing result or a result with zero rows shows a message box and clears the flag,
            ' but the table is still returned as it is.
            p_bResult = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                p_bResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                p_bResult = False
            End If

        Else
            Dim loDs As New DataTable
            Dim lcSQl1 As String
            Dim lcWhere1 As String
            lcSQl1 = ""
            lcWhere1 = ""
            ' The email filter is added to lcWhere after the date and report conditions, and the
            ' stored address is trimmed before the comparison.
            If Not Trim(p_cCondition) = "" Then
                lcWhere = lcWhere & " and trim(tblCldetails.cEmailaddress)='" & p_cCondition.Trim.Replace("'", "''") & "'"
            End If
            lcSql = ""
            lcSql &= " Select tblClmast.cClientcode as ""ClientCode"","
            lcSql &= " tblClmast.cClientname as ""ClientName"","
            lcSql &= " tblCldetails.cEmailaddress as ""EmailAddress"","
            lcSql &= " tblldclDpbank.cBranchCode as ""BranchCode"","
            lcSql &= " tblldCldetails.cOwncode as ""BackOfficeId"","
            lcSql &= " Case tblClmast.cClientstatus "
            lcSql &= " When 'A' Then 'Active'"
            lcSql &= " When 'I' Then 'Inward'"
            lcSql &= " When 'V' Then 'Verified'"
            lcSql &= " When 'T' Then 'Transmitted'"
            lcSql &= " End as ""ClientStatus"","
            lcSql &= " tblnsdlcldetails.cemailidfamilyflag as ""Family Flag"","
            lcSql &= " tblcdslclflagdetails.cemailfamily as ""Family Email"","
            lcSql &= " tblcldetails.cemailverifyflag as ""Email Verify Flag"""
            ' The leading comma in this fragment continues the column list that ends on the
            ' previous line without one.
            lcSql &= " ,tblldclcostinfo.cstatus as ""Status"","
            lcSql &= " tblldCldetails.Cemailfamily ""LD Mobile Family"","
            lcSql &= " tblldcldetails.cemailauthperson ""Email Authorization Person"""
            If gCompanyinfo(16) = "0029" Then
                lcSql &= " ,tblldcluserdefind.cxuserdefined29 as ""Common Email ID"""
            End If

            lcSql &= " from tblClmast tblClmast,"
            lcSql &= " tblCldetails tblCldetails,"
            lcSql &= " tblldclDpbank tblldclDpbank,tblldCldetails tblldCldetails,tblcdslclflagdetails,tblnsdlcldetails,"
            ' Inline view a holds the addresses used more than once. Its ORDER BY has no effect on
            ' the final order, which comes from the outer ORDER BY.
            lcSql &= " (Select tblCldetails.cEmailaddress as cEmailaddress, Count(*) "
            lcSql &= " From tblCldetails tblCldetails"
            lcSql &= " Group by tblCldetails.cEmailaddress Having Count(*) > 1"
            lcSql &= " Order by tblCldetails.cEmailaddress) a ,tblldclcostinfo"
            If gCompanyinfo(16) = "0029" Then
                lcSql &= " ,tblldcluserdefind"
            End If
            lcSql &= " Where tblClmast.nCommonclientnumber = tblCldetails.nCommonclientnumber(+)"
            lcSql &= " and tblClmast.nCommonclientnumber = tblldclDpbank.nCommonclientnumber(+)"
            lcSql &= " and tblClmast.nCommonclientnumber = tblldCldetails.nCommonclientnumber(+)"
            lcSql &= " and tblClmast.nCommonclientnumber = tblcdslclflagdetails.nCommonclientnumber(+)"
            lcSql &= " and tblClmast.nCommonclientnumber = tblnsdlcldetails.nCommonclientnumber(+)"
            ' This inner join keeps only repeated addresses. A null address fails the equality
            ' test, so a client without an email address never appears, even though nulls are
            ' grouped together inside the view.
            lcSql &= " and tblCldetails.cEmailaddress= a.cEmailaddress "
            lcSql &= " and tblclmast.cclientstatus<>'D' "
            lcSql &= " and tblClmast.nCommonclientnumber = tblldclcostinfo.ncommonclientnumber(+)"
            If gCompanyinfo(16) = "0029" Then
                lcSql &= " and tblClmast.nCommonclientnumber = tblldcluserdefind.ncommonclientnumber(+)"
            End If
            lcSql += lcWhere

            If gLoginType = LoginType.Branch Then
                lcSql &= Branchfilter("TBLCLMAST.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If
            ' As in the mobile branch, grouping on every selected column collapses duplicate join
            ' rows.
            lcSql &= " Group by tblClmast.cClientcode,tblClmast.cClientname, "
            lcSql &= " tblCldetails.cEmailaddress,tblldclDpbank.Cbranchcode,tblldCldetails.cOwncode,"
            lcSql &= " tblClmast.cClientstatus ,cemailidfamilyflag,tblcdslclflagdetails.cemailfamily,"
            lcSql &= " tblcldetails.cemailverifyflag,tblldclcostinfo.cstatus,tblldCldetails.Cemailfamily,tblldcldetails.cemailauthperson"
            If gCompanyinfo(16) = "0029" Then
                lcSql &= " ,tblldcluserdefind.cxuserdefined29"
            End If
            lcSql &= " Order by tblCldetails.cEmailaddress,tblClmast.cClientname "
            lodata = New DataTable
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

            p_bResult = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                p_bResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                p_bResult = False
            End If
        End If

        ' p_bRecordfound is set on both branches before return, and the returned table may be
        ' Nothing when the query gives no table.
        p_bRecordfound = p_bResult

        Return lodata
    End Function
#End Region

#Region "Inventory"
    ''' <summary>
    ''' Lists inventory forms entered in the date range: unused forms with blank client columns,
    ''' followed by used forms together with the client whose code equals the form number.
    ''' </summary>
    Public Function ComRptInventory(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable

        Dim lcSql As String = ""
        Dim lcWhere As String = ""
        Dim lcSegmentstr As String
        Dim p_bResult As Boolean


        p_bResult = False
        ' Here a Nothing report condition is allowed; its pipes are removed so that every part is
        ' appended as plain text.
        If Not p_cReportcond Is Nothing Then
            p_cReportcond = p_cReportcond.Replace("|", "")
        End If

        lcSegmentstr = ""
        Try

            ' A p_nEntireClient of 0 turns on the client filter, and each range applies only when
            ' both ends are non-blank. Both ends are inclusive, with the database comparing the
            ' text: From "A" To "C" keeps "Bala", but drops "Charles" because it sorts after "C".
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                        lcWhere = lcWhere & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcWhere = lcWhere & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                        lcWhere = lcWhere & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcWhere = lcWhere & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If Not p_cUdsstr.Trim = "" Then
                        ' p_cUdsstr is placed after IN without any quoting, so it must already be
                        ' a bracketed list such as ('C1','C2'). A blank p_cUdscond or "and" gives
                        ' IN, and any other value, "or" for example, gives NOT IN.
                        lcWhere = lcWhere & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcWhere = lcWhere & " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            ' The report condition is placed before the date filter in lcWhere, and the same
            ' lcWhere is appended to both halves of the union, so every filter applies to unused
            ' and used forms alike.
            lcWhere += p_cReportcond
            lcWhere &= " and (to_date(to_char(dentrydate,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcWhere &= " and to_date(to_char(dentrydate,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "

            ' The unused half selects empty strings for the client columns but still outer-joins
            ' tblclmast. A client name or code range in lcWhere therefore compares null for an
            ' unused form with no matching client, and that form is dropped.
            lcSql = ""
            lcSql &= " select tblinventory.nserialno as ""Serial No"",to_date(to_char( tblinventory.dentrydate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as ""Entry Date"" ,"
            lcSql &= " tblaccounttype.caccountdesc as ""Account Desc"",tblinventory.cformnumber as ""Form Number"","
            lcSql &= " tblinventory.cbranchcode as ""Branch Code"",tblinventory.cformstatus as ""Form Status"","
            lcSql &= " '' as ""Client Code"" ,'' as ""Client Name"","
            lcSql &= " tblinventory.cremarks as ""Remarks"",tblinventory.cformseries as ""Form Series"","
            lcSql &= " to_date(to_char( tblinventory.dformusedon, 'dd/mm/yyyy'), 'dd/mm/yyyy') as ""form Used On"""
            lcSql &= " from tblinventory,tblaccounttype,tblclmast"
            lcSql &= " where tblinventory.naccounttype=tblaccounttype.naccounttype"
            lcSql &= " and tblinventory.cformstatus='UNUSED'"
            lcSql &= " and tblinventory.cformnumber=tblclmast.cclientcode(+)"
            lcSql += lcWhere
            ' UNION ALL keeps every row from both halves. The two SELECTs must keep the same 11
            ' columns in the same order and of compatible types.
            lcSql &= " union all"
            lcSql &= " select tblinventory.nserialno as ""Serial No"",to_date(to_char( tblinventory.dentrydate,'dd/mm/yyyy'), 'dd/mm/yyyy') as ""Entry Date"" ,"
            lcSql &= " tblaccounttype.caccountdesc as ""Account Desc"",tblinventory.cformnumber as ""Form Number"","
            lcSql &= " tblinventory.cbranchcode as ""Branch Code"",tblinventory.cformstatus as ""Form Status"","
            lcSql &= " tblclmast.cclientcode as ""Client Code"",tblclmast.cclientname as ""Client Name"","
            lcSql &= " tblinventory.cremarks as ""Remarks"",tblinventory.cformseries as ""Form Series"","
            lcSql &= " to_date(to_char( tblinventory.dformusedon, 'dd/mm/yyyy'), 'dd/mm/yyyy') as ""form Used On"""
            lcSql &= " from tblinventory,tblaccounttype,tblclmast"
            lcSql &= " where tblinventory.naccounttype=tblaccounttype.naccounttype"
            lcSql &= " and tblinventory.cformstatus='USED'"
            ' This join has no (+), so a used form whose number matches no client code is left out
            ' of the report.
            lcSql &= " and tblinventory.cformnumber=tblclmast.cclientcode"
            lcSql += lcWhere

            lodata = New DataTable
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            p_bResult = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                p_bResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                p_bResult = False
            End If
            ' On no data with Screen output, a one-row table of empty strings is returned so the
            ' viewer still has something to bind. Its column names are the raw field names, not
            ' the report captions, and p_bRecordfound stays False.
            If p_bResult = False Then
                If p_cOutputoption = "Screen" Then

                    lcSql = ""
                    lcSql &= " select '' as nserialno,'' as dentrydate ,"
                    lcSql &= " '' as caccountdesc,'' as cformnumber,"
                    lcSql &= " '' as cbranchcode,'' as cformstatus,"
                    lcSql &= " '' as cclientcode,'' as cclientname,"
                    lcSql &= " '' as cremarks,'' as cformseries,"
                    lcSql &= " '' as dformusedon"
                    lcSql &= " from dual"
                    lodata = New DataTable()
                    lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

                End If
            End If
            p_bRecordfound = p_bResult
            ' Assigning to the function name sets the return value.
            ComRptInventory = lodata
        Catch ex As Exception
            ' On any exception CatchOperations receives the error and this form. The function then
            ' returns Nothing and leaves p_bRecordfound at its earlier value.
            CatchOperations(ex, Me)
            Exit Function
        End Try
    End Function


#End Region

#Region "POA"

    ''' <summary>
    ''' Lists clients whose tblutispecific row has cpoacheck 'Y' and whose account was opened in the
    ''' date range. One SELECT covers account types 1, 3, 5 and 7 and a second covers 2, 4 and 6, so
    ''' a client of any other type appears in neither.
    ''' </summary>
    Public Function ComRptutiPOA(ByVal p_cdpid As String, ByVal p_nMenuindex As Integer, p_cFilename As String, p_cOutputoption As String, p_cFromDate As String, p_cTodate As String, p_nEntireClient As Integer, p_cClientSelection As String, p_cClientFrom As String, p_cClientTo As String, p_cUdsstr As String, p_cUdscond As String, p_cReportcond As String, p_cLocalOutput As String, p_cServeroutput As String, p_cUserId As String, p_cUserPassword As String, p_cDatabaseString As String) As DataTable

        Dim lcSql As String = ""
        Dim lcWhere As String = ""
        Dim p_bResult As Boolean

        p_bResult = False

        Dim lcWhereArr As String()
        Try
            If p_nEntireClient = 0 Then
                If p_cClientSelection = "Alphabet" Then
                    If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                        lcWhere = lcWhere & " and ( tblclmast.cclientname  >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcWhere = lcWhere & "  tblclmast.cclientname <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Code" Then
                    If Not p_cClientFrom.Trim = "" And Not p_cClientTo.Trim = "" Then
                        lcWhere = lcWhere & " and ( tblclmast.cclientcode >= '" & p_cClientFrom.Replace("'", "''") & "' and "
                        lcWhere = lcWhere & "  tblclmast.cclientcode <= '" & p_cClientTo.Replace("'", "''") & "' ) "
                    End If
                ElseIf p_cClientSelection = "Uds" Then
                    If Not p_cUdsstr.Trim = "" Then
                        lcWhere = lcWhere & IIf(p_cUdscond.Trim = "", " and tblclmast.cclientcode ", IIf(p_cUdscond.Trim = "and", " and tblclmast.cclientcode ", " and  tblclmast.cclientcode not "))
                        lcWhere = lcWhere & " In " & p_cUdsstr.Trim
                    End If
                End If
            End If
            ' p_cReportcond must contain a "|": the text before it filters the first SELECT and
            ' the text after it filters the second, as in "and x=1|and y=2". Without a pipe
            ' lcWhereArr(1) does not exist, and a Nothing condition fails on Split; either error
            ' goes to the Catch block.
            lcWhereArr = p_cReportcond.Split("|"c)


            ' The client range filter is appended to both parts, so it applies to both
            ' account-type groups.
            lcWhereArr(0) += lcWhere
            lcWhereArr(1) += lcWhere


            lcSql = ""
            lcSql &= " select tblclmast.cclientcode as ""clientcode"",'Full' as ""PoaType"",to_date(to_char(tblutispecific.dpoadate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as ""PoaDate"",tblutispecific.cpoaname as ""PoaName"",to_date(to_char(tblutispecific.dpoadob, 'dd/mm/yyyy'), 'dd/mm/yyyy') as ""PoaDob"","
            lcSql &= " tblutispecific.cpoapan as ""PoaPan"",tblutispecific.cpoaaddress1 as ""PoaAddress1"",tblutispecific.cpoaaddress2 as ""PoaAddress2"",tblutispecific.cpoaaddress3 as ""PoaAddress3"",tblutispecific.cpoamobile as ""PoaMobile"",tblutispecific.cpoacontact as ""PoaContact"","
            lcSql &= " tblutispecific.cpoaemailid as ""PoaEmailId"",tblutispecific.cpoarelation as ""PoaRelation"","
            lcSql &= " tblutispecific.npoaisdnumber as ""PoaISDNumber"",tblutispecific.npoastdnumber as ""POASTDNumber"",tblutispecific.cpoacity as ""POACity"",tblutispecific.cpoastate as ""POAState"","
            ' FormStatus is computed for each row by a database function that takes the client's
            ' common number.
            lcSql &= " tblutispecific.cpoacountry as ""POACountry"",tblutispecific.cpoabirthplace as ""POABirthPlace"",zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as ""FormStatus"","
            ' Only this half outer-joins tblldcldetails for the own code; the second half returns
            ' a single space in that column.
            lcSql &= " tblutispecific.dstatusdate as ""StatusDate"",tblldcldetails.cowncode as ""OwnCode"",tblcdslcldetails.cclientboid as ""CDSLClientBoid"",tblnsdlcldetails.cclientboid as ""NSDLClientBoid"""
            lcSql &= " from tblclmast,tblutispecific,tblldcldetails,tblcdslcldetails,tblnsdlcldetails"
            lcSql &= " where tblclmast.ncommonclientnumber=tblutispecific.ncommonclientnumber"
            lcSql &= " and tblclmast.ncommonclientnumber=tblldcldetails.ncommonclientnumber(+)"
            lcSql &= " and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+)   "
            lcSql &= " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)   "
            lcSql &= " and tblutispecific.cpoacheck='Y'"
            lcSql &= " and tblclmast.naccounttype in (1,3,5,7) "
            lcSql &= " and tblclmast.cclientstatus <> 'D'"
            lcSql &= " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcSql &= " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lcSql += lcWhereArr(0)
            ' UNION, unlike UNION ALL, drops rows that are identical across the two halves. The
            ' result takes its column names from the first SELECT, so the different spellings of
            ' the aliases here are ignored, and the 24 columns must line up by position.
            lcSql &= " Union select tblclmast.cclientcode as ""clientcode"",'Full' as ""PoaType"",to_date(to_char(tblutispecific.dpoadate, 'dd/mm/yyyy'), 'dd/mm/yyyy') as ""PoaDate"",tblutispecific.cpoaname as ""PoaName"",to_date(to_char(tblutispecific.dpoadob, 'dd/mm/yyyy'), 'dd/mm/yyyy') as ""PoaDob"","
            lcSql &= " tblutispecific.cpoapan as ""PoaPan"",tblutispecific.cpoaaddress1 as ""PoaAddress1"",tblutispecific.cpoaaddress2 as ""PoaAddress2"",tblutispecific.cpoaaddress3 as ""PoaAddress3"",tblutispecific.cpoamobile as ""PoaMobile"",tblutispecific.cpoacontact as ""Poacontact"","
            lcSql &= " tblutispecific.cpoaemailid as ""PoaEmailId"",tblutispecific.cpoarelation as ""PoaRelation"","
            lcSql &= " tblutispecific.npoaisdnumber  as ""PoaISDNumber"",tblutispecific.npoastdnumber  as ""POASTDNumber"",tblutispecific.cpoacity as ""POACity"",tblutispecific.cpoastate as ""POAState"","
            lcSql &= " tblutispecific.cpoacountry as ""PoaCountry"",tblutispecific.cpoabirthplace as ""PoaBirthPlace"",zensatro.fn_utiformstatus(tblclmast.ncommonclientnumber) as ""formstatus"","
            lcSql &= " tblutispecific.dstatusdate as ""StatusDate"",' ' as ""OwnCode"",tblcdslcldetails.cclientboid as ""CDSLClientBoid"",tblnsdlcldetails.cclientboid as ""NSDLClientBoid"""

            ' The join to tblaccounttype has no (+), so a client whose account type has no row
            ' there is left out of this half.
            lcSql &= " from tblclmast,tblaccounttype,tblutispecific,tblcdslcldetails,tblnsdlcldetails"
            lcSql &= " where tblclmast.ncommonclientnumber = tblutispecific.ncommonclientnumber "
            lcSql &= " and tblclmast.naccounttype = tblaccounttype.naccounttype"
            lcSql &= " and tblclmast.ncommonclientnumber = tblcdslcldetails.ncommonclientnumber(+)   "
            lcSql &= " and tblclmast.ncommonclientnumber = tblnsdlcldetails.ncommonclientnumber(+)   "
            lcSql &= " and tblutispecific.cpoacheck='Y'"
            lcSql &= " and tblclmast.naccounttype in (2,4,6) "
            lcSql &= " and (to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') >= to_date('" & Replace(p_cFromDate, "'", "''") & "','dd/mm/yyyy') "
            lcSql &= " and to_date(to_char(tblclmast.daccountopendon,'dd/mm/yyyy'),'dd/mm/yyyy') <= to_date('" & Replace(p_cTodate, "'", "''") & "','dd/mm/yyyy') ) "
            lcSql &= " and tblclmast.cclientstatus <> 'D'"
            ' The second part of the split report condition, followed by the client range filter,
            ' closes the second SELECT.
            lcSql += lcWhereArr(1)

            lodata = New DataTable
            lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)
            p_bResult = True
            If lodata Is Nothing Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                p_bResult = False
            ElseIf lodata.Rows.Count <= 0 Then
                XtraMessageBox.Show("Data Not Available", "ZENSATRO")
                p_bResult = False
            End If
            ' As in the inventory report, Screen output with no data receives one placeholder row.
            ' It has 12 empty columns, fewer than the real query returns.
            If p_bResult = False Then
                If p_cOutputoption = "Screen" Then

                    lcSql = ""
                    lcSql &= " select '' as ""clientcode"",'' as ""PoaType"",'' as ""PoaDate"",'' as ""PoaName"",'' as ""PoaDob"","
                    lcSql &= " '' as ""PoaPan"",'' as ""PoaAddress1"",'' as ""PoaAddress2"" ,'' as ""PoaAddress3"",'' as ""PoaMobile"","
                    lcSql &= " '' as ""cpoaEmailId"",'' as ""PoaRelation"""

                    lcSql &= " from dual"
                    lodata = New DataTable()
                    lodata = LD_DataTable(lcSql, p_cUserId, p_cUserPassword, p_cDatabaseString, lcErrormsg)

                End If
            End If

            ' The flag is set only when no exception occurred, and callers read it after the call.
            p_bRecordfound = p_bResult

            ComRptutiPOA = lodata
        Catch ex As Exception
            ' An exception, including a report condition without a pipe, is passed to
            ' CatchOperations, and the function returns Nothing.
            CatchOperations(ex, Me)
            Exit Function
        End Try
    End Function
#End Region

End Class
