' Fills DevExpress lookup editors on the KRA details control with code lists from GetData, and
' does so when each editor's window handle is created. One handler serves the five
' identification-type lookups and another serves the fifteen country lookups. Each handler builds
' a SQL criteria string from strNonDecryptedList plus fixed filters on TRANSACTIONS/KRA setup
' rows. When strGlobalEK matches a marker value, a random setup clause is appended and the
' criteria is encrypted before GetData receives it along with strGlobalEK. Option Compare Text
' makes that marker test case-insensitive, and both handlers pass any exception to HandleError.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports Oracle.ManagedDataAccess.Client
Imports WindowsApplication1.UsrTransactionsMDI
Imports System.Drawing
Imports TORVEDOR.DB
Imports DevExpress.XtraEditors.Repository
Imports WindowsApplication1.ReportUtil
Imports WindowsApplication1.UtilityModules
Imports TORVEDOR

Partial Public Class UsrKRADetailsMOD
    Inherits XtraUserControl

#Region "Field Events"
    ''' <summary>
    ''' sender is typed Object, so the Properties calls are late-bound and act on whichever lookup
    ''' editor raised the event.
    ''' </summary>
    Private Sub leIdentificationType_HandleCreated(ByVal sender As Object, e As EventArgs) Handles leIdentificationType.HandleCreated, leshIdentificationType.HandleCreated, lethIdentificationType.HandleCreated, leckpoaIdentificationType.HandleCreated, leckgurIdentificationType.HandleCreated
        Dim strCriteria As String = ""
        Dim msginfo As String = ""

        Try
            With sender
                ' Because of this guard, a later handle creation on an editor that already has
                ' data does not add its two columns a second time.
                If .Properties.DataSource Is Nothing Then
                    ' The filters keep only codes starting with IT, drop IT000 and the Drivers
                    ' License type, and sort by description.
                    strCriteria = strNonDecryptedList
                    strCriteria += " and baseTable.systemcode='TRANSACTIONS' and baseTable.userscode='KRA' and baseTable.idtype not in('Drivers License')"
                    strCriteria += " and baseTable.CODE like 'IT%'"
                    strCriteria += " and UPPER(baseTable.code) not in ('IT000')"
                    strCriteria += " order by baseTable.description ASC"

                    If strGlobalEK = "4RND1!" Then
                        ' Rnd returns a Single in the range 0 to 1, and it is turned into text
                        ' when appended to the setup clause.
                        strSetupGlobalEK = Rnd()
                        strCriteria = strCriteria & " or setup=" & strSetupGlobalEK
                        Logger.WriteLog(LogCategory.TRACE, "idtype strCriteria=" & strCriteria)
                        ' The criteria is written to the trace log both before and after
                        ' encryption.
                        strCriteria = CommonCryptoEngine.EncryptSql(strCriteria, "<SQL-ENCRYPTION-KEY>")
                        Logger.WriteLog(LogCategory.TRACE, "idtype strCriteria=" & strCriteria)
                    End If

                    ' The first lookup table name is used, and the editor binds to the table's
                    ' DefaultView.
                    .Properties.DataSource = GetData(strCriteria, gstrDataSource, gstrDBSchema, gstrLookupTables(0), msginfo, strGlobalEK).DefaultView
                    .Properties.Columns.Add(New LookUpColumnInfo("description", 10, "Description"))
                    .Properties.Columns.Add(New LookUpColumnInfo("code", 10, "Code"))
                    .Properties.DisplayMember = "description"
                    .Properties.ValueMember = "code"
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' Column 0 is the description column added above, so the dropdown lists only
                    ' codes while the editor still displays the description.
                    .Properties.Columns(0).Visible = False
                End If
            End With
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try

    End Sub

    Private Sub leCountryofIncorporation_HandleCreated(ByVal sender As Object, e As EventArgs) Handles leCountryofIncorporation.HandleCreated, leCountryofResidence.HandleCreated, leTINIssuingCountry.HandleCreated, leshCountryofIncorporation.HandleCreated, leshCountryofResidence.HandleCreated, leshTINIssuingCountry.HandleCreated, lethCountryofIncorporation.HandleCreated, lethCountryofResidence.HandleCreated, lethTINIssuingCountry.HandleCreated, leckpoaCountryofIncorporation.HandleCreated, leckpoaCountryofResidence.HandleCreated, leckpoaTINIssuingCountry.HandleCreated, leckgurCountryofIncorporation.HandleCreated, leckgurCountryofResidence.HandleCreated, leckgurTINIssuingCountry.HandleCreated
        Dim strCriteria As String = ""
        Dim msginfo As String = ""

        ' Because the source is cleared here, the If below is always entered, and the country
        ' lookups reload on every handle creation.
        sender.Properties.DataSource = Nothing
        Try
            If sender.Properties.DataSource Is Nothing Then
                strCriteria += strNonDecryptedList
                ' The indicator is compared with the literal text gstrCountriesTable, not with a
                ' variable's value, and rows without subcode1 are excluded.
                strCriteria += " and baseTable.systemcode='TRANSACTIONS' and baseTable.userscode='KRA' and baseTable.indicator='gstrCountriesTable' and baseTable.subcode1 is not null"

                If strGlobalEK = "4RND1!" Then
                    strSetupGlobalEK = Rnd()
                    strCriteria = strCriteria & " or setup=" & strSetupGlobalEK
                    Logger.WriteLog(LogCategory.TRACE, "idtype strCriteria=" & strCriteria)
                    strCriteria = CommonCryptoEngine.EncryptSql(strCriteria, "<SQL-ENCRYPTION-KEY>")
                    Logger.WriteLog(LogCategory.TRACE, "idtype strCriteria=" & strCriteria)
                End If

                With sender
                    .Properties.DataSource = GetData(strCriteria, gstrDataSource, gstrDBSchema, gstrLookupTables(0), msginfo, strGlobalEK).DefaultView
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    ' The columns are cleared first so that reloading does not duplicate them.
                    .Properties.Columns.Clear()
                    .Properties.Columns.Add(New LookUpColumnInfo("description", 20, "Description"))
                    .Properties.Columns.Add(New LookUpColumnInfo("code", 20, "Code"))
                    .Properties.ValueMember = "code"
                    .Properties.DisplayMember = "description"
                    .Properties.Columns("description").Visible = False
                    .Properties.ShowFooter = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' With the text editor hidden, the user picks a value through the dropdown,
                    ' and Space closes it.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
