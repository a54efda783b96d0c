' Shows a date-bounded report of transaction-history rows of types 3, 4 and 7, joined to their
' account names, in a DevExpress grid that can be exported to Excel. Loading the form sets both
' date pickers to today. Refresh builds one SQL string from the pickers and the shared connection
' settings, may encrypt it, and fills a DataTable through ClsDBManager, which is then bound to
' GrConMain and captioned. Excel export reads that bound table back. Option Compare Text makes the
' string comparisons here case-insensitive, including the product name, the "E" key and the "OK"
' status checks.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Public Class FrmBrokRedemReport

    ''' <summary>
    ''' Sets the shared connection variables (ConnType, ServerName, DatabaseInfo, timeout and
    ''' startup paths) before InitializeComponent, but only when the trimmed product name equals the
    ''' fixed value; otherwise refresh uses whatever those shared variables already hold.
    ''' </summary>
    Public Sub New()
        If Application.ProductName.Trim = "ZENSATRO" Then
            ConnType = "MSSQL"
            ServerName = ""
            DatabaseInfo(0) = "lnmsprod"
            DatabaseInfo(1) = "lnmsuser"
            DatabaseInfo(2) = ""
            ConnectionTimeOut = "180"
            SchoolName = ""
            ProgramStartUp = Application.StartupPath & "\SIM_IRIS_Universe.exe"
            ProgramExecFilePath = "\ClientLevel.exe"
        End If
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Both pickers get today's date with no time part, so a first refresh covers only the current
    ''' day.
    ''' </summary>
    Private Sub FrmBrokRedemReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ddpFromdate.DateTime = Now.Date
            ddpTodate.DateTime = Now.Date
            ddpFromdate.Focus()
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Dispose(True)
        MyBase.Close()
    End Sub

    ''' <summary>
    ''' Builds the report query, runs it through ClsDBManager.FillTable, binds the result and
    ''' formats the grid; any exception ends in LogException, leaving the grid as it stood at that
    ''' point.
    ''' </summary>
    Private Sub btnrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnrefresh.Click
        Try
            Dim dbTbl As New DataTable()
            Dim StrSql As String = String.Empty
            Dim ErrDesc As String = String.Empty

            StrSql = ""
            ' Names are built as "SHORTNAME - ACCOUNTNAME"; ISNULL on the broker and fund
            ' ACCOUNTNAME keeps a missing name from nulling the whole string, while the holder
            ' name from H has no such guard.
            StrSql += "Select convert(nvarchar(max),B.SHORTNAME) + ' - ' + "
            StrSql += "convert(nvarchar(max),ISNULL(B.ACCOUNTNAME,'')) BrokerName,"
            StrSql += "Convert(nvarchar(max),F.SHORTNAME)+ ' - ' + "
            StrSql += "Convert(nvarchar(max),isnull(F.ACCOUNTNAME,'')) FundName,"
            StrSql += "Convert(nvarchar(max),A.TRANSACTIONTYPE) TransactionType,"
            StrSql += "A.HISTTRANSACTIONID TransactionId,"
            StrSql += "A.UPDATEDDATE,"
            StrSql += "A.CREATIONDATE TransactionCreationDate,"
            StrSql += "Convert(nvarchar(max),H.SHORTNAME) + ' - ' + "
            StrSql += "convert(nvarchar(max),H.ACCOUNTNAME) as AcctName,"
            ' Type 3 takes its columns from other sources than types 4 and 7: Amount uses
            ' TRANHISTDETAILS1 and Net Amount the raw AMOUNT. For the other types Amount is AMOUNT
            ' and Net Amount is the negated TRANHISTDETAILS4, so a type 4 row holding 250 there
            ' shows -250.
            StrSql += "(case when A.TRANSACTIONTYPE =3 then A.TRANHISTDETAILS1 "
            StrSql += "else A.AMOUNT end) Amount ,"
            StrSql += "(case when A.TRANSACTIONTYPE = 3 then A.amount "
            StrSql += "else -1 *A.tranhistdetails4 end) [Net Amount],"
            StrSql += "(case when A.TRANSACTIONTYPE =3 then A.amount "
            StrSql += "else CONVERT(NVARCHAR(MAX),A.TRANHISTDETAILS1)  end) ActualAmount,"
            ' Units and UnitPrice also switch columns by type, using TRANHISTDETAILS4 and 2 for
            ' type 3 and TRANHISTDETAILS2 and 3 otherwise.
            StrSql += "(case when A.TRANSACTIONTYPE =3 then CONVERT(NVARCHAR(MAX),A.tranhistdetails4) "
            StrSql += "else A.TRANHISTDETAILS2   end) Units,"
            StrSql += "(case when A.TRANSACTIONTYPE =3 then CONVERT(NVARCHAR(MAX),A.TRANHISTDETAILS2) "
            StrSql += "else CONVERT(NVARCHAR(MAX),A.TRANHISTDETAILS3)   end) UnitPrice  "
            StrSql += ",CONVERT(NVARCHAR(MAX),A.TRANHISTDETAILS3) Price"
            StrSql += ",A.CASHACCOUNTID CashAccountId"
            StrSql += ",A.INTERNALACCOUNTID InternalAccountId"
            StrSql += ",A.ACCOUNTID AccountId"
            StrSql += ",A.OFFICEID OfficeId"
            StrSql += ",Convert(nvarchar(max),F.SHORTNAME) FundCode "
            ' Inner joins to B (cash account) and H (account) in the same office drop rows whose
            ' accounts are absent. F is left-joined, so rows without an internal account still
            ' appear, with a null FundName and FundCode.
            StrSql += "from TRANSACTIONHISTORY A "
            StrSql += "inner join ACCOUNT B "
            StrSql += "on B.ACCOUNTID = A.CASHACCOUNTID "
            StrSql += "and  B.OFFICEID = A.OFFICEID "
            StrSql += "inner join account H "
            StrSql += "on  h.accountid = a.accountid "
            StrSql += "and A.officeid = H.officeid "
            StrSql += "left outer join ACCOUNT F "
            StrSql += "on F.ACCOUNTID = A.INTERNALACCOUNTID "
            StrSql += "and F.OFFICEID = A.OFFICEID "
            ' The range is half-open: from the start of the from-date up to, but excluding, the
            ' day after the to-date. From day 1 to day 3 gives >= day 1 and < day 4, so all of day
            ' 3 is included.
            StrSql += "where  A.UPDATEDDATE >= '" & ddpFromdate.DateTime.ToString("yyyyMMdd") & "'"
            StrSql += " and A.UPDATEDDATE  < '" & ddpTodate.DateTime.Date.AddDays(1).ToString("yyyyMMdd") & "'"
            StrSql += " "
            StrSql += " and A.TRANSACTIONTYPE in (3,4,7)"
            StrSql += " "
            StrSql += " and A.CASHACCOUNTID is not null"
            StrSql += " "
            StrSql += " and A.ACCOUNTID is not null"
            StrSql += " and A.OFFICEID is not null"
            ' Only broker-role users get the extra office restriction on B.OFFICEID, and its text
            ' comes from GetOfficeFilter.
            If OFFICETYPEID = RoleNameList.BROKER Then
                StrSql += GetOfficeFilter(" and B.OFFICEID", "officecode")
            End If
            StrSql += " order by A.UPDATEDDATE asc"
            ' When the key is "E", a random number is appended to the SQL and kept in CorRefNo,
            ' the plain text is logged, and the encrypted text replaces StrSql; the same key goes
            ' to FillTable.
            If CorSearchEnableKey = "E" Then
                CorRefNo = CStr(Rnd())
                StrSql += " " + CorRefNo
                Logger.WriteLog(LogCategory.Debug, "Report CorRefNo : " + StrSql)
                StrSql = CommonCryptoEngine.EncryptSql(StrSql, "YOUR_SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Debug, "Report StrSql Encrypted : " + StrSql)
            End If
            dbTbl = New DataTable
            dbTbl = ClsDBManager.FillTable(StrSql, ConnType, ServerName, DatabaseInfo(0), ErrDesc, CorSearchEnableKey)
            ' FillTable reports its status through ErrDesc with an "OK" prefix on success.
            ' Otherwise the text after the first two characters is shown and the grid is not
            ' rebound.
            If ErrDesc.Substring(0, 2) <> "OK" Then
                Dim xMessage = XtraMessageBox.Show(ErrDesc.Substring(2), Me.Text)
                Exit Sub
            End If
            ' Binding comes before the empty check, so an empty result still clears the previous
            ' rows from the grid.
            GrConMain.DataSource = dbTbl
            If dbTbl.Rows.Count = 0 Then
                Dim xMessage = XtraMessageBox.Show("No Data Found")
                Exit Sub
            End If

            ' Columns are found by the aliases in the SELECT. If an alias changes there but not
            ' here, formatting stops at that line and the exception goes to LogException.
            GrVwMain.Columns("BrokerName").Caption = "Broker Name"
            GrVwMain.Columns("FundName").Caption = "Fund Name"
            GrVwMain.Columns("TransactionType").Caption = "Transaction Type"
            GrVwMain.Columns("TransactionId").Caption = "Trans.ID"
            GrVwMain.Columns("UPDATEDDATE").Caption = "Updated Date"
            GrVwMain.Columns("TransactionCreationDate").Caption = "Creation Date"
            GrVwMain.Columns("AcctName").Caption = "Account Name"
            GrVwMain.Columns("Amount").Caption = "Amount"
            GrVwMain.Columns("Net Amount").Caption = "Net Amount"
            GrVwMain.Columns("ActualAmount").Caption = "Actual Amount"
            GrVwMain.Columns("Units").Caption = "Units"
            GrVwMain.Columns("UnitPrice").Caption = "Unit Price"
            GrVwMain.Columns("Price").Caption = "Price"
            GrVwMain.Columns("CashAccountId").Caption = "Cash Account ID"
            GrVwMain.Columns("InternalAccountId").Caption = "Internal Account ID"
            GrVwMain.Columns("AccountId").Caption = "Account ID"
            GrVwMain.Columns("OfficeId").Caption = "Office ID"
            GrVwMain.Columns("FundCode").Caption = "Fund Code"

            GrVwMain.Columns("BrokerName").Width = 51
            GrVwMain.Columns("FundName").Width = 62
            GrVwMain.Columns("TransactionType").Width = 113
            GrVwMain.Columns("TransactionId").Width = 60
            GrVwMain.Columns("UPDATEDDATE").Width = 183
            GrVwMain.Columns("TransactionCreationDate").Width = 87
            GrVwMain.Columns("AcctName").Width = 77
            GrVwMain.Columns("Amount").Width = 75
            GrVwMain.Columns("Net Amount").Width = 75
            GrVwMain.Columns("ActualAmount").Width = 75
            GrVwMain.Columns("Units").Width = 75
            GrVwMain.Columns("UnitPrice").Width = 75
            GrVwMain.Columns("Price").Width = 75
            GrVwMain.Columns("CashAccountId").Width = 75
            GrVwMain.Columns("InternalAccountId").Width = 75
            GrVwMain.Columns("AccountId").Width = 75
            GrVwMain.Columns("OfficeId").Width = 75
            GrVwMain.Columns("FundCode").Width = 150
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub btnExcel_Click(sender As Object, e As EventArgs) Handles btnExcel.Click
        ' Checks the view's row count, so an unrun or empty report never reaches the export paths.
        If GrVwMain.RowCount = 0 Then
            Dim xMessage = XtraMessageBox.Show("No data to export.")
            Exit Sub
        End If
        If XtraMessageBox.Show("Do you want to export to Excel?", "CCM " + Me.Text, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Try
                Dim dt As DataTable = New DataTable
                dt = GrConMain.DataSource
                ' Above 60000 rows, the grid view is written to a path the user picks through
                ' LoadExcelForm. Otherwise the whole bound DataTable goes to
                ' ClsVariousActns.ExportToExcel.
                If GrVwMain.RowCount > 60000 Then
                    Dim savefile As String = ""
                    ' SelectFile returns an empty string when the dialog is not confirmed with OK.
                    savefile = SelectFile("Select File Location")
                    Dim isSaved As Boolean = LoadExcelForm(GrVwMain, savefile, "Broker Redemption Details")
                Else
                    ClsVariousActns.ExportToExcel(dt, Me, True, Nothing, Nothing, False, True, False)
                End If

            Catch ex As Exception
                LogException(ex, Me)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows a save dialog with an .xlsx filter and a default name of "Excel", and returns the
    ''' chosen full path or an empty string.
    ''' </summary>
    Private Function SelectFile(title As String) As String
        ' Create an instance of the SaveFileDialog component.
        Dim saveFileDialog As SaveFileDialog = New SaveFileDialog()
        saveFileDialog.Filter = "xslx date (.xlsx)|*.xlsx"
        saveFileDialog.FileName = "Excel"
        ' Call the ShowDialog method to show the dialog box.
        Dim userClickedOK As DialogResult = saveFileDialog.ShowDialog()
        If userClickedOK = System.Windows.Forms.DialogResult.OK Then
            Return saveFileDialog.FileName
        Else
            Return ""
        End If
    End Function

End Class
