' Fills the country and risk-category lookup editors on this control the first time each editor's
' window handle is created. One handler serves fifteen country editors and the other serves five
' risk-category editors, reaching each editor through the late-bound sender so every editor gets
' its own data view and column setup. Both build SQL with a leading empty row and load it through
' DBEngine.GetDataTable using the shared FixedItems connection settings. In web-service mode they
' first tag and encrypt the SQL, overwriting the shared FixedItems.RandomToken. Errors are logged,
' not raised.
Imports System.Math
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports LdSchil
Imports System.Environment
Imports <xmlns:ns="BSE_FINVU_CKYCAPIVERIFICATION.xsd">
Imports DevExpress.Tutorials

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leCountryofIncorporation_HandleCreated(sender As Object, e As EventArgs) Handles leCountryofIncorporation.HandleCreated, leCountryofResidence.HandleCreated, leTINIssuingCountry.HandleCreated, leshCountryofIncorporation.HandleCreated, leshCountryofResidence.HandleCreated, leshTINIssuingCountry.HandleCreated, lethCountryofIncorporation.HandleCreated, lethCountryofResidence.HandleCreated, lethTINIssuingCountry.HandleCreated, leckpoaCountryofIncorporation.HandleCreated, leckpoaCountryofResidence.HandleCreated, leckpoaTINIssuingCountry.HandleCreated, leckgurCountryofIncorporation.HandleCreated, leckgurCountryofResidence.HandleCreated, leckgurTINIssuingCountry.HandleCreated
        Dim strSqlString As String = ""
        Dim strError As String = ""
        Try
            ' The DataSource check keeps a recreated handle from querying again and from adding
            ' the two columns a second time, which would duplicate them in the popup.
            If sender.Properties.DataSource Is Nothing Then
                ' The first row is an empty name and code with ORG '0', giving the list a blank
                ' choice.
                strSqlString &= "SELECT '' ""COUNTRY_NAME"", '' ""COUNTRY_CODE"", '0' ""ORG"", '' ""COUNTRY_NAME_64"" FROM DUAL "
                strSqlString &= " UNION "
                If FixedItems.UseWebService = 1 Then
                    ' Rnd returns a Single from 0 up to but not including 1, so the token is its
                    ' string form; it is stored on FixedItems, where every handler taking this
                    ' path overwrites it.
                    FixedItems.RandomToken = CStr(Rnd())
                    ' The token goes after the separator, and the combined text is logged before
                    ' encryption, so the log holds the unencrypted SQL.
                    strSqlString = strSqlString & "<separator>" & FixedItems.RandomToken
                    Logger.WriteLog(LogCategory.Information, "<log prefix>" & strSqlString)
                    strSqlString = CommonCryptoEngine.EncryptSql(strSqlString, "<ENCRYPTION_KEY>")
                End If
                With sender
                    ' The DefaultView of the returned table becomes the list; strError is passed
                    ' by reference to GetDataTable.
                    .Properties.DataSource = DBEngine.GetDataTable(strSqlString, FixedItems.ConnectionString, FixedItems.ProviderName, FixedItems.DatabaseNames(0), strError, FixedItems.UseWebService).DefaultView
                    ' Space is set as the key that closes the popup.
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_CODE", 20, "<code caption>"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_NAME", 20, "<country caption>"))
                    .Properties.DisplayMember = "COUNTRY_NAME"
                    .Properties.ValueMember = "COUNTRY_CODE"
                    ' COUNTRY_CODE stays the stored value but is hidden, so with the header off
                    ' the popup shows only names.
                    .Properties.Columns("COUNTRY_CODE").Visible = False
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With the text box hidden, the user cannot type into the editor and picks a
                    ' value from the list.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' If the failure happens before DataSource is assigned, it stays Nothing and the next
            ' handle creation tries the whole setup again.
            FixedItems.WriteLog(ex, Nothing)
        End Try
    End Sub

    Private Sub leRiskCategory_HandleCreated(sender As Object, e As EventArgs) Handles leRiskCategory.HandleCreated, leshRiskCategory.HandleCreated, lethRiskCategory.HandleCreated, leckpoaRiskCategory.HandleCreated, leckgurRiskCategory.HandleCreated
        Dim strSqlString As String = ""
        Dim strError As String = ""
        Try
            With sender
                ' As with the country lists, a lookup that already has data is not queried again.
                If .Properties.DataSource Is Nothing Then
                    ' The blank row carries VALUE '0'; UNION also drops any duplicate category
                    ' rows.
                    strSqlString = "SELECT  '' ""RISK_CATEGORY"", '0' ""VALUE"" FROM DUAL "
                    strSqlString &= "UNION SELECT ""RISK_CATEGORY"", ""VALUE"" FROM ""T_CCM_CMN_PRI_RISK_CATEGORY"" "
                    ' Only categories whose IS_FLAG_C is 1 are listed after the blank row.
                    strSqlString &= " WHERE ""IS_FLAG_C"" = 1"
                    If FixedItems.UseWebService = 1 Then
                        FixedItems.RandomToken = CStr(Rnd())
                        strSqlString = strSqlString & "<separator>" & FixedItems.RandomToken
                        Logger.WriteLog(LogCategory.Information, "<log prefix>" & strSqlString)
                        strSqlString = CommonCryptoEngine.EncryptSql(strSqlString, "<ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = DBEngine.GetDataTable(strSqlString, FixedItems.ConnectionString, FixedItems.ProviderName, FixedItems.DatabaseNames(0), strError, FixedItems.UseWebService).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("VALUE", 10, "<value caption>"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RISK_CATEGORY", 10, "Name"))
                    .Properties.ValueMember = "VALUE"
                    .Properties.DisplayMember = "RISK_CATEGORY"
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' Columns(0) is VALUE, the first column added above, so the popup shows only
                    ' the category name.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            FixedItems.WriteLog(ex, Nothing)
        End Try
    End Sub

End Class
