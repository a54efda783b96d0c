' Sets up the lookup editors and reason-code boxes on a CDSL details control. As each lookup's
' handle is created, it is bound to a table fetched by a query built from Literal fragments plus
' GetSrchEsop; it shows DESCRIPTION and stores EsopName. Reason-code boxes are checked through
' cdslentrywindow.ValidateEntry when they are validated. Pressing F2 opens frmCommonSearch with
' wherecls set to "EsopName" and copies the first pipe-separated field back into the box. Every
' handler sends errors to WriteErrorLog instead of rethrowing them.
Option Compare Text

Imports System.ComponentModel
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrCDSLDetailsMod
    Inherits XtraUserControl

    ''' <summary>
    ''' Runs once for each of the seven lookups as its window handle is created, so each one loads
    ''' its own copy of the table. Because sender is typed Object, Properties is resolved late at
    ''' run time.
    ''' </summary>
    Private Sub Cdsl_Load(sender As Object, e As EventArgs) Handles lecdsl2nmstatus.HandleCreated, lecdsl2ndnmguarstatus.HandleCreated, lecdsl3rdnmguarstatus.HandleCreated, lecdsl3rdnmstatus.HandleCreated, lecdslnmguarstatus.HandleCreated, lecdslnomstatus.HandleCreated, lecdslguarstatus.HandleCreated
        Dim strSql As String = ""
        Dim strwhere As String = ""
        Try
            strSql = Literal.CDSL
            strSql = strSql + Literal.Constants
            strSql = strSql + Literal.CDSLAuth

            strSql += GetSrchEsop()

            ' With no logged station, a random cdcreatestation filter is appended and the whole
            ' query goes through EncryptSql before it is fetched. Otherwise the plain query is
            ' passed to GetDataTable.
            If gcLoggedStation = "" Then
                gcRandomStation = CStr(Rnd())
                strSql = strSql + " and cdcreatestation=" + gcRandomStation
                Logger.WriteLog(LogCategory.Debug, "unsecure log" + strSql)
                strSql = CommonCryptoEngine.EncryptSql(strSql, "select")
                Logger.WriteLog(LogCategory.Debug, "encrypt log" + strSql)
            End If

            sender.Properties.DataSource = GetDataTable(strSql, gcLoggedStation)
            sender.Properties.BeepOnError = False
            sender.Properties.SearchMode = SearchMode.AutoComplete
            sender.Properties.ShowDropDown = ShowDropDown.Never
            sender.Properties.KeyShortcut = New DevExpress.Utils.KeyShortcut(Keys.Space)
            ' This guard stops the columns from being added twice if a handle is created again.
            If sender.Properties.Columns.Count = 0 Then
                sender.Properties.Columns.Add(New LookUpColumnInfo("EsopName", 20, "Code"))
                sender.Properties.Columns.Add(New LookUpColumnInfo("DESCRIPTION", 100, "Reason"))
            End If
            sender.Properties.DisplayMember = "DESCRIPTION"
            sender.Properties.ValueMember = "EsopName"
            ' EsopName stays the value member while hidden, so EditValue holds the code and the
            ' user sees only the description.
            sender.Properties.Columns("EsopName").Visible = False

            sender.Properties.TextEditStyle = TextEditStyles.HideTextEditor
        Catch ex As Exception
            Dim en As Exception = ex
            WriteErrorLog(en, Nothing)
        End Try
    End Sub
    Private Sub excdsl2ndholder1_EditValueChanged(sender As Object, e As CancelEventArgs) Handles ctxtcdslReasoncode.Validating, ctxtcdsl2ndnomReasoncode.Validating, ctxtcdsl2ndnmguarReasoncode.Validating, ctxtcdsl3rdnmguarReasoncode.Validating, ctxtcdsl3rdnomReasoncode.Validating, ctxtcdslnmguarReasoncode.Validating, ctxtcdslnomReasoncode.Validating, ctxtcdslthReasoncode.Validating, ctxtcdslshReasoncode.Validating, ctxtcdslguarReasoncode.Validating
        Try
            ' A blank entry passes validation without any check.
            If sender.Text.ToString().Trim = "" Then Exit Sub
            Dim form As frmcdslholdermove = cdslentrywindow
            If Not form.ValidateEntry("add_holder", sender.Text, "", "", "") Then
                ' Setting Cancel keeps focus in the box until ValidateEntry accepts the text.
                e.Cancel = True
                Exit Sub
            End If
        Catch ex As Exception
            Dim en As Exception = ex
            WriteErrorLog(en, Nothing)
        End Try
    End Sub
    Private Sub excdsl2ndholder1_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtcdslthReasoncode.KeyDown, ctxtcdslnomReasoncode.KeyDown, ctxtcdsl3rdnomReasoncode.KeyDown, ctxtcdsl3rdnmguarReasoncode.KeyDown, ctxtcdsl2ndnmguarReasoncode.KeyDown, ctxtcdsl2ndnomReasoncode.KeyDown, ctxtcdslshReasoncode.KeyDown, ctxtcdslnmguarReasoncode.KeyDown, ctxtcdslguarReasoncode.KeyDown, ctxtcdslReasoncode.KeyDown
        Dim frmCommonSearch As New WindowsApplication1.frmCommonSearch()
        Try
            ' The search is offered only after cdslentrywindow has an application number.
            If cdslentrywindow.cntmpappnofromlist = "" Then Exit Sub
            If e.KeyCode = Keys.F2 Then
                wherecls = "EsopName"
                frmCommonSearch.ShowDialog(Me)
                ' wherecls is cleared once the dialog closes, so later searches are not filtered
                ' by it.
                wherecls = ""
                If Not frmCommonSearch.pcSearchRetString = "" Then
                    Dim src = Split(frmCommonSearch.pcSearchRetString, "|", -1, CompareMethod.Text)
                    ' For example, a return string of "E01|Some reason" sets EditValue to "E01".
                    sender.EditValue = src(0).ToString
                End If
            End If
        Catch ex As Exception
            Dim en As Exception = ex
            WriteErrorLog(en, Nothing)
        Finally
            ' The search form is disposed even on the early exit or after an error.
            frmCommonSearch.Dispose()
        End Try
    End Sub

End Class
