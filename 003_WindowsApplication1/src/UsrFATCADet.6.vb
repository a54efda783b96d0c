' Fills DevExpress lookup editors with parameter lists from the database when each control's
' handle is created, rather than at form load. The two handlers follow the same steps: one serves
' twelve tax-residence lookups from a tax-residence table, and the other serves four nationality
' lookups from a common-parameter table filtered by domain. Each handler does nothing for the
' AddDedup sub-type or when the control already has a data source. When SQL encryption is on, the
' query gets a fresh random token appended, is logged and is then encrypted before
' clsShared.SQLToDataSet runs it. Exceptions go to Common.HandleError instead of leaving the
' event.
Option Compare Text
Imports CCMService.Common
Imports CCMService.Repository
Imports CCMService.Entity
Imports CCMService.Object.Purpose
Imports CCMService.Object.Fatca
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Tutorials
Imports CCMService
Imports CCMService.Interface
Imports System.Drawing
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraEditors.Repository
Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "CFATCA SH"
    Private Sub leFatcaSHTaxResidence1_HandleCreated(sender As Object, e As System.EventArgs) Handles leFatcaSHTaxResidence1.HandleCreated, _
            leFatcaSHTaxResidence2.HandleCreated, leFatcaSHTaxResidence3.HandleCreated, leFatcaSHTaxResidence4.HandleCreated, _
            leFatcaTHTaxResidence1.HandleCreated, leFatcaTHTaxResidence2.HandleCreated, leFatcaTHTaxResidence3.HandleCreated, _
            leFatcaTHTaxResidence4.HandleCreated, leFatcaTaxResidence1.HandleCreated, leFatcaTaxResidence2.HandleCreated, _
            leFatcaTaxResidence3.HandleCreated, leFatcaTaxResidence4.HandleCreated
        ' In AddDedup mode the lookups are left unbound, and no query runs.
        If Common.strSubType = ModelDataSubType.AddDedup Then
            Exit Sub
        End If
        Dim strLookup As String = ""
        Dim strLabel As String = ""

        Try
            ' sender is an Object, so Properties resolves late at run time. Because of this guard,
            ' a handle that is created again does not query the database again or add the two
            ' columns a second time.
            If sender.Properties.DataSource Is Nothing Then
                'lookup control sendiri.properties.DataSource = Nothing
                strLookup = "select a.id,a.description from ccm_parameter.cst_sh_tax_residence a "
                strLookup &= "where a.enabled = 1 order by upper(a.description) asc"
                With sender
                    If Common.strEncryptSql = 1 Then
                        ' Rnd returns a Single in [0, 1), so each encrypted query carries a
                        ' different token, which is also kept in Common.strSqlToken.
                        Common.strSqlToken = CStr(Rnd())
                        strLookup = strLookup & "<SQL_TOKEN_SEPARATOR>" & Common.strSqlToken
                        ' The logged text is the plain query with its token, captured before
                        ' encryption replaces it.
                        Logger.WriteLog(LogCategory.Debug, "<SQL_LOG_PREFIX>" & strLookup)
                        strLookup = CommonCryptoEngine.EncryptSql(strLookup, "<SQL_ENCRYPTION_KEY>")
                    End If
                    ' strLabel is passed empty, and strEncryptSql tells SQLToDataSet whether the
                    ' text it receives is encrypted.
                    .Properties.DataSource = clsShared.SQLToDataSet(strLookup, Common.strDbUser, Common.strDbPassword, Common.arrDbSource(0), strLabel, Common.strEncryptSql).DefaultView
                    .Properties.AllowDropDownWhenReadOnly = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    ' The Space key is the keyboard shortcut for opening the list.
                    .Properties.ShortcutKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 20, ""))
                    .Properties.Columns.Add(New LookUpColumnInfo("ID", 20, ""))
                    .Properties.DisplayMember = "DESCRIPTION"
                    .Properties.ValueMember = "ID"
                    ' The stored value is the hidden ID, and the user sees only DESCRIPTION.
                    .Properties.Columns("ID").Visible = False
                    ' Text cannot be typed into the box, so a value can only come from a list row.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If

        Catch ex As Exception
            ' The lookup may be left without a data source, and a later handle creation will then
            ' retry the query.
            Common.HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub lefatcaSHNationality_HandleCreated(sender As Object, e As System.EventArgs) Handles lefatcaTHNationality.HandleCreated, lefatcaSHNationality.HandleCreated, lefatcaGuarNationality.HandleCreated, lefatcaPOANationality.HandleCreated
        If Common.strSubType = ModelDataSubType.AddDedup Then
            Exit Sub
        End If
        Dim strLookup As String = ""
        Dim strLabel As String = ""

        Try
            If sender.Properties.DataSource Is Nothing Then
                'lookup control sendiri.properties.DataSource = Nothing
                strLookup = "select a.id,a.description from CCM_PARAMETER.CST_COMMON a " & _
                                            "where a.fid_ep_domain = 15 and a.enabled = 1  order by upper(a.description) asc"
                With sender
                    If Common.strEncryptSql = 1 Then
                        Common.strSqlToken = CStr(Rnd())
                        strLookup = strLookup & "<SQL_TOKEN_SEPARATOR>" & Common.strSqlToken
                        Logger.WriteLog(LogCategory.Debug, "<SQL_LOG_PREFIX>" & strLookup)
                        strLookup = CommonCryptoEngine.EncryptSql(strLookup, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = clsShared.SQLToDataSet(strLookup, Common.strDbUser, Common.strDbPassword, Common.arrDbSource(0), strLabel, Common.strEncryptSql).DefaultView
                    .Properties.AllowDropDownWhenReadOnly = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.ShortcutKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' ID is added before DESCRIPTION here, the reverse of the tax-residence
                    ' handler, but the visible result is the same because ID is hidden.
                    .Properties.Columns.Add(New LookUpColumnInfo("ID", 20, ""))
                    .Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 20, ""))
                    .Properties.DisplayMember = "DESCRIPTION"
                    .Properties.ValueMember = "ID"
                    .Properties.Columns("ID").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If

        Catch ex As Exception
            Common.HandleError(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
