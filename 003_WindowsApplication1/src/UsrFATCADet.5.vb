' Fills FATCA lookup editors from code tables the first time each control's window handle is
' created, and skips this in filter mode. Each handler builds a SELECT, tags and encrypts it when
' On_Vpd_Sql is 1, runs it through DBQuery, and binds the DefaultView of the result. The editor is
' then set to show descriptions while storing codes. The handlers share subFormMode, On_Vpd_Sql,
' VpdSqlToken and the DB connection settings.
Option Compare Text
Imports DevExpress.Utils
Imports CCMService.Common
Imports CCMService
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraBars
Imports System.ComponentModel
Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves three corporate-service editors, and all of them read the same code list;
    ''' sender is a late-bound Object, so Properties is resolved at run time.
    ''' </summary>
    Private Sub leFatcaCorporateService_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaSHCorporateService.HandleCreated, leFatcaTHCorporateService.HandleCreated, leFatcaCorporateService.HandleCreated
        ' Option Compare Text makes this comparison ignore case, so "filter" also skips loading.
        If subFormMode = "FILTER" Then Exit Sub
        Dim mSql As String = ""
        Dim mErr As String = ""
        Try
            Dim mLe As Object = sender
            ' The editor loads only while DataSource is Nothing, so a recreated handle does not
            ' query again or add duplicate columns.
            If mLe.Properties.DataSource Is Nothing Then
                mSql += "SELECT 'Select' ""Selection"", "
                mSql += "a.cds ""Code"", a.cds_desc ""Description"" "
                mSql += "FROM ccm_codes_sht_lists a "
                mSql += "WHERE a.cdsh = 'ZENSATRO_LOV_FATCA_CORP_SRVCE' and a.d_upd is null"
                ' The random value follows "--", so it becomes a trailing SQL comment; the same
                ' flag is passed on to DBQuery.
                If On_Vpd_Sql = 1 Then
                    VpdSqlToken = CStr(Rnd())
                    mSql = mSql & "--" & VpdSqlToken
                    Logger.WriteLog(LogCategory.Debug, "VPD SQL: " & mSql)
                    mSql = CommonCryptoEngine.EncryptSql(mSql, "ENCRYPTION_KEY_PLACEHOLDER")
                End If
                ' mErr receives any error text from DBQuery, but nothing here reads it.
                mLe.Properties.DataSource = DBQuery(mSql, DBUser, DBPassword, DBSource(0), mErr, On_Vpd_Sql).DefaultView
                mLe.Properties.ShowPopupShadow = False
                mLe.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                mLe.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                mLe.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                ' Code is added so ValueMember can bind to it and is then hidden, so EditValue
                ' holds the code while the user sees the description.
                mLe.Properties.Columns.Add(New LookUpColumnInfo("Description", 8, "Description"))
                mLe.Properties.Columns.Add(New LookUpColumnInfo("Code", 8, "Code"))
                mLe.Properties.DisplayMember = "Description"
                mLe.Properties.ValueMember = "Code"
                mLe.Properties.Columns("Code").Visible = False
                mLe.Properties.TextEditStyle = TextEditStyles.DisableTextEditor
            End If
            mLe = Nothing
        Catch ex As Exception
            ' Exceptions go to CommonFormError and are not rethrown, so a failed load does not
            ' escape the event.
            CommonFormError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This is the same pattern for the single country-of-birth editor, with wider columns.
    ''' </summary>
    Private Sub leFatcaCountryofBirth_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaCountryofBirth.HandleCreated

        If subFormMode = "FILTER" Then Exit Sub
        Dim mSql As String = ""
        Dim mErr As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                mSql = "SELECT 'Select' ""Selection"", a.ctr_code ""Code"", a.ctr_desc ""Country Name"" FROM ccm_countrys a where a.d_upd is null"
                Dim mLe As Object = sender
                If On_Vpd_Sql = 1 Then
                    VpdSqlToken = CStr(Rnd())
                    mSql = mSql & "--" & VpdSqlToken
                    Logger.WriteLog(LogCategory.Debug, "VPD SQL: " & mSql)
                    mSql = CommonCryptoEngine.EncryptSql(mSql, "ENCRYPTION_KEY_PLACEHOLDER")
                End If
                mLe.Properties.DataSource = DBQuery(mSql, DBUser, DBPassword, DBSource(0), mErr, On_Vpd_Sql).DefaultView
                mLe.Properties.ShowPopupShadow = False
                mLe.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                mLe.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                mLe.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                mLe.Properties.Columns.Add(New LookUpColumnInfo("Country Name", 20, "Country Name"))
                mLe.Properties.Columns.Add(New LookUpColumnInfo("Code", 20, "Code"))
                mLe.Properties.DisplayMember = "Country Name"
                mLe.Properties.ValueMember = "Code"
                mLe.Properties.Columns("Code").Visible = False
                mLe.Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                mLe = Nothing
            End If
        Catch ex As Exception
            CommonFormError(ex, Nothing)
        End Try
    End Sub
End Class
