' Binds DevExpress lookup editors on this user control to database lists and fills the ISD code
' boxes when a country is chosen. FillCDSLLookup reads the active countries once into the shared
' field dt_lecdslpmscountry, and FillCDSLCombo binds each country lookup to that table's
' DefaultView, so the table must be loaded before any combo is filled. The status lookup binds
' itself when its handle is created. Leaving any country lookup with text runs a query for ISDCODE
' and writes it into that party's ISD box. Under one database-type condition, each query gets a
' Rnd nonce, stored in the global gSqlNonce, and is logged, encrypted and logged again before it
' runs. Option Compare Text makes every string comparison here case-insensitive.
Option Compare Text
Imports System.Data
Imports System.Data.OracleClient
Imports System.ComponentModel
Imports System.Net.Mime.MediaTypeNames
Imports DevExpress.XtraEditors.Controls
Imports CLSLDCCMSESSION
Imports DevExpress.XtraExport.Helpers


Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Binding happens only while DataSource is Nothing, so a recreated handle does not add a
    ''' second Status column. If the query throws, DataSource stays Nothing and a later
    ''' HandleCreated tries again.
    ''' </summary>
    Private Sub lecdslbankstatus_Handlecreated(sender As Object, e As EventArgs) Handles lecdslbankstatus.HandleCreated
        Dim chk As String = ""
        Dim oraselect As String = ""
        Try
            With sender
                If .Properties.DataSource Is Nothing Then
                    chk += ""
                    chk += ""
                    chk += ""
                    chk += ""
                    chk += ""
                    chk += ""
                    If gDatabaseType = "" Then
                        ' Rnd returns a Single in [0, 1), so the nonce is text such as
                        ' "0.7055475". The global gSqlNonce is overwritten by every query built in
                        ' this class.
                        gSqlNonce = CStr(Rnd())
                        chk = chk + "" + gSqlNonce
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + chk)
                        ' The encrypted text replaces chk and is what GetServerDataTable receives.
                        chk = CCMService.Common.CommonCryptoEngine.EncryptSql(chk, "")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + chk)
                    End If
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Status", 10, "Status"))
                    .Properties.DataSource = GetServerDataTable(chk, gServerName, gUserId, gDatabaseNames(0), oraselect, gDatabaseType).DefaultView
                    .Properties.DisplayMember = "Status"
                    ' Display and value members are the same column, so the edit value equals the
                    ' shown status text.
                    .Properties.ValueMember = "Status"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ' The error is shown and swallowed, so the control keeps loading with this lookup
            ' empty.
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    Public Sub FillCDSLLookup()
        Dim strSql As String = ""
        Dim strMsg As String = ""
        strSql = ""
        ' DISTINCT applies to the name and code pair, and the rows come back sorted by name.
        strSql = strSql + "  select distinct  CountryName,CountryCode from Master_Country where activeflag='Y'"
        strSql = strSql + " Order by CountryName"
        If gDatabaseType = "" Then
            gSqlNonce = CStr(Rnd())
            strSql = strSql + "" + gSqlNonce
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + strSql)
            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + strSql)
        End If
        ' All twelve lookups below bind to this one table's DefaultView, which is a single shared
        ' view, so a sort or filter set on it shows in every lookup. A later call replaces the
        ' field, but lookups that are already bound keep the old view.
        dt_lecdslpmscountry = GetDataTable(strSql, gDatabaseType)
        FillCDSLCombo(lecdslcorrcountry)
        FillCDSLCombo(lecdslpermanentcountry)
        FillCDSLCombo(lecdslshcountry)
        FillCDSLCombo(lecdslthcountry)
        FillCDSLCombo(lecdslguardiancountry)
        FillCDSLCombo(lecdslnomineecountry)
        FillCDSLCombo(lecdsl2ndnomcountry)
        FillCDSLCombo(lecdsl3rdnomcountry)
        FillCDSLCombo(lecdslnmguardiancountry)
        FillCDSLCombo(lecdsl2ndnmguarcountry)
        FillCDSLCombo(lecdsl3rdnmguarcountry)
        FillCDSLCombo(lepmscountry)

    End Sub

    Private Sub FillCDSLCombo(ByVal lookupName As DevExpress.XtraEditors.LookUpEdit)
        Dim chk As String = ""
        Dim oraselect As String = ""
        Try
            With lookupName
                ' Lookups that already have a source are skipped, so calling FillCDSLLookup twice
                ' adds no duplicate columns.
                If .Properties.DataSource Is Nothing Then
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CountryName", 10, "Country Name"))
                    .Properties.DataSource = dt_lecdslpmscountry.DefaultView
                    .Properties.DisplayMember = "CountryName"
                    ' The edit value is the country name, not CountryCode; the code is loaded but
                    ' not shown as a column.
                    .Properties.ValueMember = "CountryName"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' All twelve country lookups share this handler. sender is late-bound, and its Name picks
    ''' which ISD box to fill.
    ''' </summary>
    Private Sub CDSL_validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles lecdslcorrcountry.Validating, lecdslpermanentcountry.Validating, lecdslshcountry.Validating, lecdslthcountry.Validating, lecdslguardiancountry.Validating, lecdslnomineecountry.Validating _
        , lecdsl3rdnomcountry.Validating, lecdsl2ndnomcountry.Validating, lecdslnmguardiancountry.Validating, lecdsl2ndnmguarcountry.Validating, lecdsl3rdnmguarcountry.Validating, lepmscountry.Validating
        ' Late-bound on sender. The query and fill run only when the lookup's trimmed text is
        ' not empty; otherwise nothing happens.
        If sender.text.trim <> "" Then
            Dim strSql As String = ""
            Dim strMsg As String = ""
            Dim dtmstrcountry As DataTable = Nothing
            Dim strisd As String = ""
            ' Only the first returned row is used, and its ISDCODE is trimmed.
            strSql += "select CountryName,ISDCODE from Master_Country where activeflag='Y' and "
            strSql += ""
            strSql += ""
            strSql += ""
            strSql += ""
            If gDatabaseType = "" Then
                gSqlNonce = CStr(Rnd())
                strSql = strSql + "" + gSqlNonce
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + strSql)
                strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "")
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "" + strSql)
            End If
            dtmstrcountry = GetDataTable(strSql, gDatabaseType)
            ' When no row matches, strisd keeps its initial value, and that value is what gets
            ' written below.
            If dtmstrcountry.Rows.Count > 0 Then
                strisd = dtmstrcountry.Rows(0)("ISDCODE").ToString.Trim
            End If
            ' Because of Option Compare Text, these name checks ignore case.
            If sender.Name = "lecdslcorrcountry" Then
                ' A box is filled only when it is blank or holds NA in any case, such as "na". For
                ' example, a box holding "NA" takes the looked-up code, while a number the user
                ' typed is kept. Or evaluates both sides, which is harmless here.
                If ctxtcdslIsdNo1.Text.Trim = "" Or ctxtcdslIsdNo1.Text.Trim = "NA" Then
                    ctxtcdslIsdNo1.Text = strisd
                End If
            ElseIf sender.Name = "" Then
            ElseIf sender.Name = "lecdslshcountry" Then
                If ctxtshcdslisdno.Text.Trim = "" Or ctxtshcdslisdno.Text.Trim = "NA" Then
                    ctxtshcdslisdno.Text = strisd
                End If
            ElseIf sender.Name = "lecdslthcountry" Then
                If ctxtthcdslisdno.Text.Trim = "" Or ctxtthcdslisdno.Text.Trim = "NA" Then
                    ctxtthcdslisdno.Text = strisd
                End If
            ElseIf sender.Name = "lecdslguardiancountry" Then
                If ctxtcdslguardianISDno.Text.Trim = "" Or ctxtcdslguardianISDno.Text.Trim = "NA" Then
                    ctxtcdslguardianISDno.Text = strisd
                End If
            ElseIf sender.Name = "lecdslnomineecountry" Then
                If ctxtcdslnomISDno.Text.Trim = "" Or ctxtcdslnomISDno.Text.Trim = "NA" Then
                    ctxtcdslnomISDno.Text = strisd
                End If
            ElseIf sender.Name = "lecdslnmguardiancountry" Then
                ' This branch writes to the nominee guardian's ISD box.
                If ctxtcdslNomGuarIsdno1.Text.Trim = "" Or ctxtcdslNomGuarIsdno1.Text.Trim = "NA" Then
                    ctxtcdslNomGuarIsdno1.Text = strisd
                End If
            ElseIf sender.Name = "lecdsl2ndnomcountry" Then
                If ctxtcdsl2ndnomIsdno.Text.Trim = "" Or ctxtcdsl2ndnomIsdno.Text.Trim = "NA" Then
                    ctxtcdsl2ndnomIsdno.Text = strisd
                End If
            ElseIf sender.Name = "lecdsl2ndnmguarcountry" Then
                If ctxtcdsl2ndnomgurisdno.Text.Trim = "" Or ctxtcdsl2ndnomgurisdno.Text.Trim = "NA" Then
                    ctxtcdsl2ndnomgurisdno.Text = strisd
                End If
            ElseIf sender.Name = "lecdsl3rdnomcountry" Then
                If ctxtcdsl3rdnomISDno.Text.Trim = "" Or ctxtcdsl3rdnomISDno.Text.Trim = "NA" Then
                    ctxtcdsl3rdnomISDno.Text = strisd
                End If
            ElseIf sender.Name = "lecdsl3rdnmguarcountry" Then
                ' The third nominee guardian's box follows the same blank-or-NA rule as the other
                ' branches.
                If ctxtcdsl3rdnomgurISDno.Text.Trim = "" Or ctxtcdsl3rdnomgurISDno.Text.Trim = "NA" Then
                    ctxtcdsl3rdnomgurISDno.Text = strisd
                End If
            ElseIf sender.Name = "" Then
                If ctxtpmsisd.Text.Trim = "" Or ctxtpmsisd.Text.Trim = "NA" Then
                    ctxtpmsisd.Text = strisd
                End If
            End If
        End If
    End Sub

End Class
