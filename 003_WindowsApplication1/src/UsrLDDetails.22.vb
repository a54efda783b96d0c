' Two Validating handlers check an employee code typed into the introducer or team leader box
' against tkempmaster for the selected firm. Each builds a query from the code and the firm's
' EditValue, then passes it to clsValidate.GetRecord. A non-empty result fills the matching name
' box. An empty result warns, clears the code and cancels validation. Option Compare Text makes
' the string comparisons here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.ComponentModel

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ctxtldintroducercode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldintroducercode.Validating

        Dim clsval As New clsValidate
        Dim strsql As String = String.Empty
        Dim strresult As String = String.Empty
        Try
            ' With no project code, every check is skipped and any value is accepted.
            If gLoginUser.ProjectCode = "" Then
                Exit Sub
            End If

            ' An empty code is always accepted and clears the name, so a box reset below passes
            ' its next validation.
            If ctxtldintroducercode.Text = "" Then
                ctxtldintroducername.Text = ""
                Exit Sub
            End If

            strsql = String.Empty
            strsql += gCCEDataSource & gCCMCoreUsername
            ' Single quotes are doubled, so O'Neil is sent as 'O''Neil'.
            strsql += "select EMPNAME from tkempmaster where empcode = '" & ctxtldintroducercode.Text.Replace("'", "''") & "' "
            strsql += " and companycode = '" & leldfirmname.EditValue.ToString().Trim().Replace("'", "''") & "' "

            ' When gSqlEncryption is 1, a random number from Rnd is appended as a further and
            ' condition, and the plain statement is logged before encryption. GetRecord receives
            ' the same flag.
            If gSqlEncryption = 1 Then
                CCMLogo = Rnd()
                strsql = strsql & " and " & CCMLogo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " & strsql)
                strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            End If

            strresult = clsval.GetRecord(strsql, CInt(gSqlEncryption))
            If strresult <> "" Then
                ctxtldintroducername.Text = strresult
            Else
                Dim iresult As New DialogResult
                iresult = XtraMessageBox.Show("Introducer Code Does Not Exists..", "Warning!!")
                ctxtldintroducercode.Text = ""
                ctxtldintroducercode.Focus()
                ' Cancelling keeps focus in the cleared box. Since its text is now empty, the next
                ' Validating takes the empty-code branch and lets focus leave.
                e.Cancel = True
            End If
            clsval = Nothing
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldteamleadercode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtldteamleadercode.Validating

        Dim clsval As New clsValidate
        Dim strsql As String = String.Empty
        Dim strresult As String = String.Empty
        Try
            If gLoginUser.ProjectCode = "" Then
                Exit Sub
            End If

            If ctxtldteamleadercode.Text = "" Then
                ctxtldteamleadername.Text = ""
                Exit Sub
            End If

            strsql = String.Empty
            strsql += gCCEDataSource & gCCMCoreUsername
            strsql += "select EMPNAME from tkempmaster where empcode = '" & ctxtldteamleadercode.Text.Replace("'", "''") & "' "
            strsql += " and companycode = '" & leldfirmname.EditValue.ToString().Trim().Replace("'", "''") & "' "

            If gSqlEncryption = 1 Then
                CCMLogo = Rnd()
                strsql = strsql & " and " & CCMLogo
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Query, "SQL : " & strsql)
                strsql = CCMService.Common.CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
            End If

            ' The query differs from the introducer one only in which box supplies the code.
            strresult = clsval.GetRecord(strsql, CInt(gSqlEncryption))
            If strresult <> "" Then
                ctxtldteamleadername.Text = strresult
            Else
                Dim iresult As New DialogResult
                iresult = XtraMessageBox.Show("Auditor Code Does Not Exists..", "Warning!!")
                ctxtldteamleadercode.Text = ""
                ctxtldteamleadercode.Focus()
                e.Cancel = True
            End If
            clsval = Nothing
        Catch ex As Exception
            ErrorHandler(ex, Nothing)
        End Try
    End Sub
End Class
