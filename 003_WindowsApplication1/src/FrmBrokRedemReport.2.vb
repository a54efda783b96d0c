' Shows requests to change a client's delivery and jobbing brokerage rates for a chosen
' request-date range, with each request's approval status, and exports that list. The refresh
' handler builds an Oracle query from the two date pickers, runs it through
' ModDataCall.LD_DataTable, binds the result to the grid and then sets captions and widths. The
' export handler reads the grid's bound table, so a refresh must run first. Option Compare Text
' makes the string comparisons here case-insensitive, including the product-name check and the
' "99" status check.
Option Compare Text
Imports DevExpress.XtraSpreadsheet
Imports System.IO
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Docs
Imports DevExpress.XtraEditors
Public Class FrmBrokRedemReport
    Sub New()

        ' This call is required by the designer.
        If Application.ProductName.Trim = "CCMClientMaster" Then
            gcUserId = "zensatro"
            gcUserPass = "<password>"
            gcDataString(0) = "192.168.0.4/zensatro"
            gcDataString(1) = "0002"
            gcDataString(2) = ""
            gcClmastOption = "MasterInfo"

            gcdefaultfirm = "MAG-000001"
            gcLocalOutPutFolder = Application.StartupPath & "\cmoutput"
            gcOutputfolder = "e:/cmoutput"
        End If


        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Private Sub FrmBrokRedemReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Both pickers default to today, so a refresh without changes lists only today's
            ' requests.
            ddpFromdate.DateTime = Now.Date
            ddpTodate.DateTime = Now.Date
            ddpFromdate.Focus()
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub
    
    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnrefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        Try

            Dim dtexp As New DataTable
            Dim strSql As String = String.Empty
            Dim strError As String = String.Empty
            strSql = ""
            strSql = strSql & "        Select tblldcldetails.crocode,"
            strSql = strSql & "               tblldcldpbank.cbranchcode,"
            strSql = strSql & "               tblbranchmaster.branchname as cbranchname,"
            strSql = strSql & "               tblldcldetails.cterminalid,"
            strSql = strSql & "               tblclmast.cclientname,"
            strSql = strSql & "               tblstockbrokcldetails.ndeliverycurrentbrok,"
            strSql = strSql & "               tblstockbrokcldetails.ndeliveryProposedbrok,"
            strSql = strSql & "               tblstockbrokcldetails.nJobbingcurrentbrok,"
            strSql = strSql & "               tblstockbrokcldetails.nJobbingProposedbrok,"
            strSql = strSql & "               Trunc(tblstockbrokcldetails.dpostdate) as drequestdate ,"
            strSql = strSql & "               Trunc(tblstockbrokcldetails.dampassdate) as dampassdate,"
            strSql = strSql & "               Trunc(tblstockbrokcldetails.dRmpassdate) as dRmpassdate,"
            strSql = strSql & "               Trunc(tblstockbrokcldetails.dChpassdate) as dChpassdate,"
            strSql = strSql & "               tblstockbrokcldetails.nlastfyturnover,"
            strSql = strSql & "               tblstockbrokcldetails.nlastfybrokerage,"
            strSql = strSql & "               tblstockbrokcldetails.ncurrentfyturnover,"
            strSql = strSql & "               tblstockbrokcldetails.ncurrentfybrokerage,"

            strSql = strSql & "            Case"
            ' The first WHEN that matches wins, so the AM level is tested before RM and RM before
            ' CH. For example, a request with cAmUser filled, cRmUser null and neither flag set
            ' reads 'Pending At RM Level'. Nvl makes null and blank users count as the same
            ' unapproved state.
            strSql = strSql & "            When Nvl(tblstockbrokcldetails.cAmUser, ' ') = ' ' and Nvl(cStatusFlag,' ') <> 'Y' AND   Nvl(cReject,' ') <> 'Y' Then"
            strSql = strSql & "            'Pending At AM Level'"
            strSql = strSql & "            When Nvl(tblstockbrokcldetails.cRmUser, ' ') = ' ' and Nvl(cStatusFlag,' ') <> 'Y' AND   Nvl(cReject,' ') <> 'Y' Then"
            strSql = strSql & "            'Pending At RM Level'"
            strSql = strSql & "            When Nvl(tblstockbrokcldetails.cChUser, ' ') = ' ' and Nvl(cStatusFlag,' ') <> 'Y' AND   Nvl(cReject,' ') <> 'Y' Then"
            strSql = strSql & "            'Pending At CH Level'"
            strSql = strSql & "            When cStatusFlag = 'Y' AND  Nvl(cReject,' ') <> 'Y' Then"
            strSql = strSql & "            'Success'"
            ' Each earlier branch requires cReject other than 'Y', so a rejected request falls
            ' through to this branch whatever its approval users hold.
            strSql = strSql & "            When Nvl(cReject,' ') = 'Y' Then"
            strSql = strSql & "            'Rejected'"
            strSql = strSql & "            Else"
            strSql = strSql & "            ' ' "
            strSql = strSql & "            End as cPendingLevel"

            strSql = strSql & "          From tblstockbrokcldetails,"
            strSql = strSql & "               tblclmast,"
            strSql = strSql & "               tblldcldetails,"
            strSql = strSql & "               tblldcldpbank,"
            strSql = strSql & "               ldbo.branchho@cmldlink tblbranchmaster"
            ' The dates are written as dd/MM/yyyy and parsed back with the same mask, so the text
            ' always matches To_Date. Trunc drops the time of day, so a request made late on the
            ' To date is still included.
            strSql = strSql & "         Where Trunc(tblstockbrokcldetails.drequestdate) >= To_Date('" & ddpFromdate.DateTime.ToString("dd/MM/yyyy") & "','dd/MM/yyyy')"
            strSql = strSql & "           and Trunc(tblstockbrokcldetails.drequestdate) <= To_Date('" & ddpTodate.DateTime.ToString("dd/MM/yyyy") & "','dd/MM/yyyy')"
            strSql = strSql & "           and tblstockbrokcldetails.ncommonclientnumber ="
            strSql = strSql & "               tblclmast.ncommonclientnumber"
            strSql = strSql & "           and tblstockbrokcldetails.ncommonclientnumber ="
            strSql = strSql & "               tblldcldetails.ncommonclientnumber"
            strSql = strSql & "           and tblstockbrokcldetails.ncommonclientnumber ="
            strSql = strSql & "               tblldcldpbank.ncommonclientnumber"
            ' The (+) makes the branch-master join outer, so a request whose branch code has no
            ' match still appears, with an empty branch name. The other three joins are inner, so
            ' a client missing from any of those tables drops out of the report.
            strSql = strSql & "            and tblstockbrokcldetails.cbranchcode =  tblbranchmaster.BranchCode(+)"

            If gLoginType = LoginType.Branch Then
                ' The branch restriction goes in before Order By so that it becomes part of the
                ' WHERE clause. Head-office logins skip it and see every branch.
                strSql = strSql & Branchfilter("tblclmast.Ccommonbranchcode", "CCOMMONBRANCHCODE")
            End If

            strSql = strSql & "           Order By Trunc(tblstockbrokcldetails.drequestdate) , tblldcldetails.cterminalid "
            dtexp = New DataTable
            ' strError comes back with a two-character status prefix; "99" means success, and
            ' anything else carries a message after the prefix.
            dtexp = ModDataCall.LD_DataTable(strSql, gcUserId, gcUserPass, gcDataString(0), strError)

            If strError.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(strError.Substring(2), Me.Text)
                Exit Sub
            End If

            ' The grid is bound before the empty check, so a refresh that finds nothing clears the
            ' rows left by the previous run.
            GrConMain.DataSource = dtexp
            If dtexp.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("No Data for File Generation")
                Exit Sub
            End If

            ' The grid's columns are looked up by their upper-case names because Oracle returns
            ' the unquoted column aliases in upper case.
            GrVwMain.Columns("CROCODE").Caption = "Region"
            GrVwMain.Columns("CBRANCHCODE").Caption = "Branch Code"
            GrVwMain.Columns("CBRANCHNAME").Caption = "Branch Name"
            GrVwMain.Columns("CTERMINALID").Caption = "UCC"
            GrVwMain.Columns("CCLIENTNAME").Caption = "Client Name"
            GrVwMain.Columns("NDELIVERYCURRENTBROK").Caption = "Old Delivery Rate"
            GrVwMain.Columns("NJOBBINGCURRENTBROK").Caption = "Old Jobbing Rate"
            GrVwMain.Columns("NDELIVERYPROPOSEDBROK").Caption = "New Delivery Rate "
            GrVwMain.Columns("NJOBBINGPROPOSEDBROK").Caption = "New Jobbing Rate"
            GrVwMain.Columns("DREQUESTDATE").Caption = "Execution Date"
            GrVwMain.Columns("DAMPASSDATE").Caption = "AM Approval Date"
            GrVwMain.Columns("DRMPASSDATE").Caption = "RM Approval Date"
            GrVwMain.Columns("DCHPASSDATE").Caption = "CH Approval Date"
            GrVwMain.Columns("NLASTFYTURNOVER").Caption = "Last Fin.Year Turnover"
            GrVwMain.Columns("NLASTFYBROKERAGE").Caption = "Last Fin.Year Brokerage"
            GrVwMain.Columns("NCURRENTFYTURNOVER").Caption = "Currect Fin.Year Turnover"
            GrVwMain.Columns("NCURRENTFYBROKERAGE").Caption = "Currect Fin.Year Brokerage"
            GrVwMain.Columns("CPENDINGLEVEL").Caption = "Status "

            GrVwMain.Columns("CROCODE").Width = 51
            GrVwMain.Columns("CBRANCHCODE").Width = 62
            GrVwMain.Columns("CBRANCHNAME").Width = 113
            GrVwMain.Columns("CTERMINALID").Width = 60
            GrVwMain.Columns("CCLIENTNAME").Width = 183
            GrVwMain.Columns("NDELIVERYCURRENTBROK").Width = 87
            GrVwMain.Columns("NJOBBINGCURRENTBROK").Width = 77
            GrVwMain.Columns("NDELIVERYPROPOSEDBROK").Width = 75
            GrVwMain.Columns("NJOBBINGPROPOSEDBROK").Width = 75
            GrVwMain.Columns("DREQUESTDATE").Width = 75
            GrVwMain.Columns("DAMPASSDATE").Width = 75
            GrVwMain.Columns("DRMPASSDATE").Width = 75
            GrVwMain.Columns("DCHPASSDATE").Width = 75
            GrVwMain.Columns("NLASTFYTURNOVER").Width = 75
            GrVwMain.Columns("NLASTFYBROKERAGE").Width = 75
            GrVwMain.Columns("NCURRENTFYTURNOVER").Width = 75
            GrVwMain.Columns("NCURRENTFYBROKERAGE").Width = 75
            GrVwMain.Columns("CPENDINGLEVEL").Width = 150

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    Private Sub btnExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExcel.Click
        ' RowCount is read from the grid view, so nothing can be exported until a refresh has
        ' returned rows.
        If GrVwMain.RowCount = 0 Then
            XtraMessageBox.Show("Nothing to Export")
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Export Data", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Try
                Dim dtexp As New DataTable
                ' The spreadsheet path takes the whole bound table, while the CSV path below takes
                ' the grid view.
                dtexp = GrConMain.DataSource
                ' Above 60000 rows, the data goes to a pipe-delimited file instead of the
                ' spreadsheet viewer. Exit Sub keeps the spreadsheet step from running afterwards.
                If GrVwMain.RowCount > 60000 Then
                    Dim filename As String = ""
                    ' If the user cancels the dialog, an empty file name is passed on unchanged.
                    filename = ShowSaveFileDialog("BROK REDUCTION REPORT")
                    Call convertgridtocsv(Me.GrVwMain, filename, "|")
                    Exit Sub
                End If
                FrmSpreadSheet.ShowDocument(dtexp, Me, True, Nothing, Nothing, False, True, False)

            Catch ex As Exception
                CatchOperations(ex, Me)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Returns the chosen path when the user confirms, otherwise an empty string. The dialog starts
    ''' with "*.csv" as the file name.
    ''' </summary>
    Private Function ShowSaveFileDialog(ByVal title As String) As String
        Dim UploadFile As New SaveFileDialog
        UploadFile.Filter = "*.csv|"
        UploadFile.FileName = "*.csv"
        If UploadFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return UploadFile.FileName
        Else
            Return ""
        End If
    End Function
End Class
