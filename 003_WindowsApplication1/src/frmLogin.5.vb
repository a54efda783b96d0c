' Builds a batch of login queries for the user name typed into ctxtUser and runs them in one
' g_db.ExecuteCommand call. Each query joins goDBPassMgr text with the trimmed name, whose single
' quotes are doubled. When the session pass type matches the CCM type, a fresh salt from
' fn_NewSalt is appended and the text is encrypted before it is queued. The result pairs the
' DataSet with a message string, or Nothing with the error text. Option Compare Text makes the =
' string tests here ignore case.
Option Compare Text

Imports CCMService.Common
Imports CCMService.Common.CommonCryptoEngine
Imports DevExpress.XtraEditors

Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reused for each query in turn, so after a call it holds only the last query built.
    ''' </summary>
    Private sSql As String
    Private sSalt As String

    Private Function fn_GetData() As Tuple(Of DataSet, String)
        Dim Params As New ArrayList
        Try
            ' The name is upper-cased and quotes are doubled so that, for example, O'Neil becomes
            ' O''NEIL and stays inside the quoted literal.
            sSql = goDBPassMgr.PKI_USER & UCase(RTrim(ctxtUser.Text.Trim)).Replace("'", "''") & goDBPassMgr.USER_ACTIVE
            If gs_session_passType = goDBPassMgr.PASS_TYPE_CCM Then
                ' Each query draws its own salt, so the encrypted text differs even when the query
                ' text is the same.
                sSalt = fn_NewSalt()
                sSql &= goDBPassMgr.ALL_SALT & sSalt
                Logger.WriteLog(LogCategory.Debug, "Encrypt field=" & sSql)
                sSql = EncryptSql(sSql, "frmLogin:getData")
                Logger.WriteLog(LogCategory.Debug, "Encrypted result=" & sSql)
            End If
            ' Queries go into Params in the order they are built, and ExecuteCommand receives them
            ' in that order.
            Params.Add(sSql)
            If g_SysParam(16) = "" Or g_SysParam(16) = "" Or g_SysParam(16) = "" Then
                sSql = goDBPassMgr.CHIPS_PASS_WORD & UCase(Trim(ctxtUser.Text.Trim)).Replace("'", "''") & goDBPassMgr.CHIPS_PASS_WORD_ACTIVE
            Else
                sSql = goDBPassMgr.NT_PASS_WORD & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & goDBPassMgr.USER_ACTIVE
            End If
            If gs_session_passType = goDBPassMgr.PASS_TYPE_CCM Then
                sSalt = fn_NewSalt()
                sSql &= goDBPassMgr.ALL_SALT & sSalt
                Logger.WriteLog(LogCategory.Debug, "Encrypt field=" & sSql)
                sSql = EncryptSql(sSql, "frmLogin:getData")
                Logger.WriteLog(LogCategory.Debug, "Encrypted result=" & sSql)
            End If
            Params.Add(sSql)

            sSql = goDBPassMgr.TMP_LDAP_INFO
            If gs_session_passType = goDBPassMgr.PASS_TYPE_CCM Then
                sSalt = fn_NewSalt()
                sSql &= goDBPassMgr.ALL_SALT & sSalt
                Logger.WriteLog(LogCategory.Debug, "Encrypt field=" & sSql)
                sSql = EncryptSql(sSql, "frmLogin:getData")
                Logger.WriteLog(LogCategory.Debug, "Encrypted result=" & sSql)
            End If
            Params.Add(sSql)

            If g_SysParam(16) = "" Then
                ' Unlike the queries above, this one keeps the name's original case.
                sSql = goDBPassMgr.TMP_LDAP_INFO_WHERE & ctxtUser.Text.Trim.Replace("'", "''") & goDBPassMgr.USER_ACTIVE
                If gs_session_passType = goDBPassMgr.PASS_TYPE_CCM Then
                    sSalt = fn_NewSalt()
                    sSql &= goDBPassMgr.ALL_SALT & sSalt
                    Logger.WriteLog(LogCategory.Debug, "Encrypt field=" & sSql)
                    sSql = EncryptSql(sSql, "frmLogin:getData")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted result=" & sSql)
                End If
                Params.Add(sSql)
            End If

            If g_SysParam(16) = "" Then
                sSql = ""
                If gs_session_passType = goDBPassMgr.PASS_TYPE_CCM Then
                    sSalt = fn_NewSalt()
                    sSql &= goDBPassMgr.ALL_SALT & sSalt
                    Logger.WriteLog(LogCategory.Debug, "Encrypt field=" & sSql)
                    sSql = EncryptSql(sSql, "frmLogin:getData")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted result=" & sSql)
                End If
                Params.Add(sSql)
            End If

            Dim sStr As String = String.Empty
            ' sStr starts empty and is returned as the second item next to the DataSet.
            Return New Tuple(Of DataSet, String)(g_db.ExecuteCommand(Params, sStr), sStr)

        Catch ex As Exception
            HandleError(ex, Me)

            ' Callers must check Item1 for Nothing, since a failure returns no DataSet.
            Return New Tuple(Of DataSet, String)(Nothing, ex.Message)

        Finally
            Params = Nothing
        End Try
    End Function

    Private Shared Function fn_NewSalt() As String
        Dim abBuf(3) As Byte
        Using oRng As New System.Security.Cryptography.RNGCryptoServiceProvider()
            oRng.GetBytes(abBuf)
        End Using
        ' The top 24 bits of four random bytes are divided by 2^24, giving a value in [0, 1);
        ' 8388608 gives "0.5". CStr uses the current culture's decimal separator.
        Return CStr(CSng((BitConverter.ToUInt32(abBuf, 0) >> 8) / 16777216.0))
    End Function


End Class
