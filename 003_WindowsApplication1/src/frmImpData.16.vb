' Opens an Oracle connection for the import form and stores it in the shared field
' gConnectionOpen4 for later use. The stored user name and password are decrypted with
' pcFieldname, then combined with p_DataString into a connection string. The Boolean result
' reports success, and p_ErrorMessage holds either an empty string or a message built from the
' failure.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.ViewInfo
Imports TORVEDOR
Imports Renci.SshNet
Partial Public Class frmImpData
    Inherits DevExpress.XtraEditors.XtraForm

    Public Function LD_Connect4(p_UserName As String, p_Password As String, p_DataString As String, _
                       ByRef p_ErrorMessage As String, pcFieldname As String) As Boolean
        Try
            ' Both values are decrypted with the same pcFieldname. The parameters are passed
            ' ByVal, so the caller's encrypted strings are left unchanged.
            p_UserName = CommonCryptoEngine.Decrypt(p_UserName, pcFieldname)
            p_Password = CommonCryptoEngine.Decrypt(p_Password, pcFieldname)
            ' With Pooling=false, closing this connection ends the database session instead of
            ' returning it to a pool.
            Dim connectString As String = "Data Source=" & p_DataString & _
                                          ";User ID=" & p_UserName & _
                                          ";Password=" & p_Password & _
                                          ";Pooling=false"

            ' Each call replaces whatever gConnectionOpen4 already held with a new connection
            ' object.
            gConnectionOpen4 = New OracleConnection(connectString)
            ' A newly constructed connection is always Closed, so Open runs on every call that
            ' reaches this point.
            If (gConnectionOpen4.State = ConnectionState.Closed) Then
                gConnectionOpen4.Open()
            End If
            ' This is reset to empty on success, so no message from an earlier failed call
            ' remains.
            p_ErrorMessage = ""
            LD_Connect4 = True
        Catch ex As OracleException
            ' Only Oracle errors are logged; the general handler below builds a message without
            ' logging.
            Logger.WriteLog(LogCategory.Exception, ex.Message)
            p_ErrorMessage = "資料庫連接錯誤!!!" & Chr(13)
            ' Known Oracle error numbers get a fixed hint after an extra line break. For example,
            ' 1017 gives the header, two line breaks, then the user name and password hint. Number
            ' 28002 and any unlisted number append the driver's own message directly after the
            ' header.
            With ex
                If .Number = 19 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "請檢查資料庫是否已設置密碼"
                ElseIf .Number = 1005 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "請檢查資料庫是否已安裝驅動不對"
                ElseIf .Number = 1014 Or .Number = 1090 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "連接字串錯誤"
                ElseIf .Number = 1017 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "請檢查用戶名和密碼是否正確"
                ElseIf .Number = 1033 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "資料庫正在初始化或正在關閉"
                ElseIf .Number = 1045 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "沒有創建會話權限，需要CREATE SESSION系統權限"
                ElseIf .Number = 1925 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "角色未啟用"
                ElseIf .Number = 12154 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "TNS:Oracle Net could not resolve the service name"
                ElseIf .Number = 12203 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "連接埠號為啟動"
                ElseIf .Number = 28000 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "帳號已居鎖定，請解鎖帳號後重新登入 ！"
                ElseIf .Number = 28001 Then
                    p_ErrorMessage = p_ErrorMessage & Chr(13) & "密碼過期或用戶要求更新密碼"
                ElseIf .Number = 28002 Then
                    p_ErrorMessage = p_ErrorMessage & .Message
                Else
                    p_ErrorMessage = p_ErrorMessage & .Message
                End If
            End With
            LD_Connect4 = False
        Catch ex As Exception
            ' Other failures, including any exception thrown during decryption, report the
            ' exception text followed by this method's name.
            p_ErrorMessage = "資料庫連接錯誤!!!" & Chr(13) & ex.Message & Chr(13) & _
                           Reflection.MethodBase.GetCurrentMethod().Name
            LD_Connect4 = False
        End Try
    End Function

End Class
