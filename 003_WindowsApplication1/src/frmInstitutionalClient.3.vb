' Looks up one institutional client by code through the web-service data call, then fills and
' locks the form's client fields from the first matching row. The lookup's identity is kept in
' intldId and strldClientCode for later use by the form, and the account type goes to
' glngaccounttype. After filling, it runs the branch filter and then sets the status from the
' stored id and firm name.
Option Compare Text

Imports TorveDor
Imports CommonFramework
Imports System.Data.SqlClient
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService
Imports CCMClient
Imports CCMTags
Imports CCMService.Entity
Imports CCMService.WebServiceCall
Imports DevExpress.XtraEditors

Partial Public Class frmInstitutionalClient
    Inherits DevExpress.XtraEditors.XtraForm

    Dim intldId As Integer
    Dim strldClientCode As String

    Private Sub sUserInitIA(ByVal strClientCode As String)
        Dim strQry As String = ""
        Dim strMsg As String = ""
        Dim dtr As New DataTable
        Try
            strQry = ""
            strQry = strQry & Tag.CLIENT.CN_LDID & Tag.CLIENT.C_STATUS
            strQry = strQry & Tag.INTERNAL_ACLIENTID
            strQry = strQry & Template.Client.CLIENT_LDCLIENTNAME
            strQry = strQry & Template.Client.CLIENT_BRANCH_CODE
            strQry = strQry & Tag.ACCOUNT_TYPE
            strQry = strQry & Tag.CLIENT.CN_LDCODE
            strQry = strQry & Template.Client.CLIENT_LDCOMMONCODE
            strQry = strQry & Tag.CLIENTCOMPANY.CN_FIRMNAME
            ' The client code has each single quote doubled before being embedded, and only rows
            ' of the institutional-client account type match.
            strQry = strQry & Tag.FROM_CLIENT_TABLE & Tag.CLIENT.CN_LDCODE & " = '" & Replace(strClientCode, "'", "''") & "' and " & Tag.ACCOUNT_TYPE & "=" & CommonConstant.ClientAccountType.INSTCLIENT & ""

            If gDatabaseType = DatabaseType.Oracle Then
                strQry = strQry & GetQuerySuffix("", "")
            End If
            ' In SQL debug mode a random key is appended and the query is logged both before and
            ' after EncryptSql.
            If gblnDebugSql = "1" Then
                gstrRandomKey = CStr(Rnd())
                strQry = strQry & "" & gstrRandomKey
                CCMService.Common.Logger.WriteLog(Common.LogCategory.DatabaseLayer, "" & strQry)
                strQry = CommonCryptoEngine.EncryptSql(strQry, "1")
                CCMService.Common.Logger.WriteLog(Common.LogCategory.DatabaseLayer, "" & strQry)
            End If
            dtr = WeServices.GetDataResultCall(strQry, gstrSessionID, gstrCredential, gintMenu(0), strMsg, gblnDebugSql)
            ' With no matching row nothing is changed, so the fields and stored ids keep their
            ' earlier values.
            If dtr.Rows.Count > 0 Then
                strldClientCode = strClientCode
                ' A null or non-numeric id makes CInt throw, which the Catch below logs.
                intldId = CInt(dtr.Rows(0).Item(Tag.CLIENT.CN_LDID).ToString)
                CtxtldClientcode.Text = dtr.Rows(0).Item(Tag.INTERNAL_ACLIENTID).ToString
                ctxtldClientname.Text = dtr.Rows(0).Item(Template.Client.CLIENT_LDCLIENTNAME).ToString
                leldAcType.EditValue = dtr.Rows(0).Item(Tag.ACCOUNT_TYPE)
                ' The loaded identity fields are disabled so they cannot be edited afterwards.
                CtxtldClientcode.Enabled = False
                ctxtldClientname.Enabled = False
                leldAcType.Enabled = False
                glngaccounttype = CLng(dtr.Rows(0).Item(Tag.ACCOUNT_TYPE))
                ctxtLDcode.Text = Trim(dtr.Rows(0).Item(Template.Client.CLIENT_LDCOMMONCODE).ToString)
                leldfirmname.EditValue = dtr.Rows(0)(Tag.CLIENTCOMPANY.CN_FIRMNAME)
                sBranchwiseFilterIA()
                SetStatusIA(intldId, leldfirmname.EditValue.ToString)
            End If
        Catch ex As Exception
            ' Errors are only logged, not rethrown, so the form may stay partly filled.
            LogError(ex, Me)
        End Try
    End Sub
End Class
