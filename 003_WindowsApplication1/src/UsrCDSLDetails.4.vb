' Fills four kinds of DevExpress lookup editors on the CDSL details control when each editor's
' window handle is created: annual-income rows filtered by product code, billing frequencies, CDSL
' clearing-member registrations and a currency list. Each handler builds an SQL string, and when
' CommonConstants.G_ENCRYPTION is 1 it appends a random SQL comment, logs the text and encrypts
' it. It then binds the DefaultView of the table returned by CCMWINAPP.FillDatasetDelvry and sets
' the display column, value column and search behaviour. Exceptions go to
' CommonConstants.HandleException instead of propagating. Option Compare Text makes the string
' tests here, such as BrokerType and G_CLIENTINFO(16), case-insensitive.
Option Compare Text
Option Explicit On
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports System.Data.OleDb
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Repository
Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' ctrl is late-bound, so any object passed must expose a DevExpress-style Properties with
    ''' DataSource, Columns, DisplayMember and ValueMember. DataSource is cleared first, so the Is
    ''' Nothing test always passes and every call requeries and rebinds. Nothing is assigned to the
    ''' function result.
    ''' </summary>
    Public Function loadcdslannualincome(ByVal strproductcode As String, ByVal ctrl As Object) As Object
        Dim pstrSQLQuery As String
        Dim pstrErrMsg As String

        pstrSQLQuery = ""
        pstrErrMsg = ""

        Try
            With ctrl
                .Properties.DataSource = Nothing
                If .Properties.DataSource Is Nothing Then
                    ' The CASE maps product code S to STD and B to BASIC, and any other code to
                    ' CLASSIC. ANNUAL_INCOME and AVERAGE_DAILY_BALANCE come back as empty-string
                    ' columns.
                    pstrSQLQuery += vbCrLf + "Select case when CCM_CDSL_PRODUCT='S' then 'STD'"
                    pstrSQLQuery += vbCrLf + "when ccm_cdsl_product = 'B' then 'BASIC' ELSE 'CLASSIC' END product,''ANNUAL_INCOME,''AVERAGE_DAILY_BALANCE"
                    pstrSQLQuery += vbCrLf + "from cms_company_mast"
                    ' Single quotes are doubled so the code sits inside a SQL literal. For
                    ' example, S yields ccm_cdsl_product = 'S', and O'K yields 'O''K'.
                    pstrSQLQuery = pstrSQLQuery + vbCrLf + "where ccm_cdsl_product = '" + Replace(strproductcode, "'", "''") + "'"
                    If CommonConstants.G_ENCRYPTION = 1 Then
                        ' The random value is written as a trailing SQL comment, so the plaintext
                        ' differs between calls without changing the query's result. The log entry
                        ' is written before encryption, so it holds the readable SQL.
                        CommonConstants.G_NEWID = Rnd()
                        pstrSQLQuery += ControlChars.NewLine + "--" + CommonConstants.G_NEWID
                        Logger.WriteLog(LogCategory.Major, "Encrypted SQLQuery : " + pstrSQLQuery)
                        pstrSQLQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(pstrSQLQuery, "<DATABASE_A>")
                    End If
                    ' The same encryption flag that chose whether to encrypt is handed to the
                    ' fetch. The first entry of G_DBLIST is the database targeted.
                    .Properties.DataSource = CCMWINAPP.FillDatasetDelvry(pstrSQLQuery, CommonConstants.G_CONNSTR, CommonConstants.G_CLIENT, CommonConstants.G_DBLIST(0), pstrErrMsg, CommonConstants.G_ENCRYPTION).DefaultView
                    ' Columns are added only when none exist, so repeat calls on the same editor
                    ' reuse them instead of stacking duplicates.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("ANNUAL_INCOME", 10, "Annual Income"))
                        Dim colIndex As Object = .Properties.Columns.Add(New LookUpColumnInfo("PRODUCT", 6, "Product"))
                    End If
                    ' PRODUCT holds the mapped label (STD, BASIC or CLASSIC) and becomes the
                    ' stored value while staying hidden. ANNUAL_INCOME supplies the text shown.
                    .Properties.Columns("PRODUCT").Visible = False
                    .Properties.DisplayMember = "ANNUAL_INCOME"
                    .Properties.ValueMember = "PRODUCT"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch errs As Exception
            ' The editor is left with no data source here, because DataSource was cleared before
            ' the failing step.
            CommonConstants.HandleException(errs, Nothing)
        End Try
    End Function

    ''' <summary>
    ''' One handler serves three editors, and sender is the one whose handle was just created. The
    ''' product text is read at that moment, so later edits to ntxtcdslproduct need another call.
    ''' For an MF broker, code 5 is used: the filter becomes ccm_cdsl_product = '5' and the CASE
    ''' labels those rows CLASSIC.
    ''' </summary>
    Friend Sub lecdslaicode_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslaicode.HandleCreated, lecdslthaicode.HandleCreated, lecdslshaicode.HandleCreated
        Dim ln_cdslproduct As String = ""
        If CommonConstants.G_BROKER.BrokerType = "MF" Then
            ln_cdslproduct = "5"
        Else
            ln_cdslproduct = ntxtcdslproduct.Text.ToString().Trim
        End If
        loadcdslannualincome(ln_cdslproduct, sender)
    End Sub

    Private Sub lecdslbillingfrequency_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslbillingfrequency.HandleCreated
        Dim pstrSQLQuery As String = ""
        Dim pstrErrMsg As String = ""

        Try
            With lecdslbillingfrequency
                ' The guard means a recreated handle with data already bound skips loading, so the
                ' columns below are added only once.
                If .Properties.DataSource Is Nothing Then
                    ' The Or evaluates both comparisons. For client info value 1 or 41, a PMD row
                    ' is unioned in from dual. UNION also drops duplicate code/text pairs.
                    If CommonConstants.G_CLIENTINFO(16) = "1" Or CommonConstants.G_CLIENTINFO(16) = "41" Then
                        pstrSQLQuery += vbCrLf + "Select a.param_code billing_frq, a.param_text billing_frq_text"
                        pstrSQLQuery += vbCrLf + "from cms_param_list a"
                        pstrSQLQuery += vbCrLf + "where a.param_type in('BILLING_FREQUENCY')"
                        pstrSQLQuery += vbCrLf + "union Select 'PMD' billing_frq, 'Per Month Depletion' billing_frq_text from dual"
                    Else
                        pstrSQLQuery += vbCrLf + "Select a.param_code billing_frq, a.param_text billing_frq_text"
                        pstrSQLQuery += vbCrLf + "from cms_param_list a"
                        pstrSQLQuery += vbCrLf + "where a.param_type in('BILLING_FREQUENCY')"
                    End If
                    If CommonConstants.G_ENCRYPTION = 1 Then
                        CommonConstants.G_NEWID = Rnd()
                        pstrSQLQuery += ControlChars.NewLine + "--" + CommonConstants.G_NEWID
                        Logger.WriteLog(LogCategory.Major, "Encrypted SQLQuery : " + pstrSQLQuery)
                        pstrSQLQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(pstrSQLQuery, "<DATABASE_B>")
                    End If
                    .Properties.DataSource = CCMWINAPP.FillDatasetDelvry(pstrSQLQuery, CommonConstants.G_CONNSTR, CommonConstants.G_CLIENT, CommonConstants.G_DBLIST(0), pstrErrMsg, CommonConstants.G_ENCRYPTION).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("BILLING_FRQ_TEXT", 10, "Billing Frequency"))
                    ' BILLING_FRQ is stored as the value but hidden, so users pick by description.
                    Dim colIndex As Integer = .Properties.Columns.Add(New LookUpColumnInfo("BILLING_FRQ", 10, "Billing Frequency Code"))
                    .Properties.Columns("BILLING_FRQ").Visible = False
                    .Properties.DisplayMember = "BILLING_FRQ_TEXT"
                    .Properties.ValueMember = "BILLING_FRQ"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch errs As System.Exception
            CommonConstants.HandleException(errs, Nothing)
        End Try
    End Sub

    Private Sub lecdslclearingmemberexchid_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslclearingmemberexchid.HandleCreated
        Dim pstrSQLQuery As String = ""
        Dim pstrErrMsg As String = ""

        Try
            With lecdslclearingmemberexchid
                If .Properties.DataSource Is Nothing Then
                    pstrSQLQuery = ""
                    ' REG_SR is aliased NO and cdsl_dp_id is fetched, but neither gets a lookup
                    ' column below.
                    pstrSQLQuery += vbCrLf + "SELECT REG_SR NO, REG_NO,REG_NAME,cdsl_dp_id "
                    pstrSQLQuery += vbCrLf + "FROM CMS_DEPOSITORY_EXCHANGE"
                    pstrSQLQuery += vbCrLf + "where depository='CDSL'"
                    ' nvl turns a null status into NA, so rows with no status are kept and only
                    ' status D is excluded.
                    pstrSQLQuery += vbCrLf + "and nvl(status,'NA')<>'D'"
                    If CommonConstants.G_ENCRYPTION = 1 Then
                        CommonConstants.G_NEWID = Rnd()
                        pstrSQLQuery += ControlChars.NewLine + "--" + CommonConstants.G_NEWID
                        Logger.WriteLog(LogCategory.Major, "Encrypted SQLQuery : " + pstrSQLQuery)
                        pstrSQLQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(pstrSQLQuery, "<DATABASE_A>")
                    End If

                    .Properties.DataSource = Nothing
                    .Properties.DataSource = CCMWINAPP.FillDatasetDelvry(pstrSQLQuery, CommonConstants.G_CONNSTR, CommonConstants.G_CLIENT, CommonConstants.G_DBLIST(0), pstrErrMsg, CommonConstants.G_ENCRYPTION).DefaultView

                    ' REG_NO is added first, so it sits at index 0 in the Columns collection.
                    Dim colIndex As Integer = .Properties.Columns.Add(New LookUpColumnInfo("REG_NO", 10, "DP/CL ID"))
                    .Properties.Columns.Add(New LookUpColumnInfo("REG_NAME", 10, "DP/CL Name"))
                    .Properties.DisplayMember = "REG_NAME"
                    .Properties.ValueMember = "REG_NO"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Index 0 is REG_NO, so the ID column is hidden while it remains the value
                    ' member and REG_NAME is shown.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch errs As System.Exception
            CommonConstants.HandleException(errs, Nothing)
        End Try
    End Sub

    Private Sub lecdslcurrency_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lecdslcurrency.HandleCreated
        Dim pstrSQLQuery As String = ""
        Dim pstrErrMsg As String = ""

        Try
            With lecdslcurrency
                If .Properties.DataSource Is Nothing Then
                    pstrSQLQuery += vbCrLf + "select bank_cash_code, bank_cash_name"
                    pstrSQLQuery += vbCrLf + "from finvision_bank_cash_mast"
                    ' Only the USD row is fetched, so the lookup offers a single currency.
                    pstrSQLQuery += vbCrLf + "where bank_cash_code='USD'"
                    If CommonConstants.G_ENCRYPTION = 1 Then
                        CommonConstants.G_NEWID = Rnd()
                        pstrSQLQuery += ControlChars.NewLine + "--" + CommonConstants.G_NEWID
                        Logger.WriteLog(LogCategory.Major, "Encrypted SQLQuery : " + pstrSQLQuery)
                        pstrSQLQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(pstrSQLQuery, "<DATABASE_B>")
                    End If

                    .Properties.DataSource = CCMWINAPP.FillDatasetDelvry(pstrSQLQuery, CommonConstants.G_CONNSTR, CommonConstants.G_CLIENT, CommonConstants.G_DBLIST(0), pstrErrMsg, CommonConstants.G_ENCRYPTION).DefaultView

                    Dim colIndex As Integer = .Properties.Columns.Add(New LookUpColumnInfo("BANK_CASH_NAME", 10, "Currency"))
                    .Properties.Columns.Add(New LookUpColumnInfo("BANK_CASH_CODE", 10, "Currency Code"))
                    .Properties.Columns("BANK_CASH_CODE").Visible = False
                    .Properties.DisplayMember = "BANK_CASH_NAME"
                    .Properties.ValueMember = "BANK_CASH_CODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' This stops the popup from opening when the edit box itself is clicked.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                End If
            End With
        Catch errs As System.Exception
            CommonConstants.HandleException(errs, Nothing)
        End Try
    End Sub
End Class
