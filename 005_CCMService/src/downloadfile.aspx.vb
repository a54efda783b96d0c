' Page that reads FTP connection details and a file location from the request, decrypts the
' connection fields, logs each value, and passes them to DataService.FtpDownloadFile. The two
' flags arrive as integer strings. They become Booleans for logging and are turned back into 1 or
' 0 for the call. Any exception ends processing, and its message is written to the page.
Imports CCMService.Common

Public Class downloadfile
    Inherits System.Web.UI.Page

    Protected WithEvents form1 As System.Web.UI.HtmlControls.HtmlForm

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Logger.WriteLog(LogCategory.Debug, "")
        Try
            Dim lstrHostName As String = Request("")
            Dim lstrPort As String = Request("")
            Dim lstrUserId As String = Request("")
            Dim lstrPassword As String = Request("")
            ' "1" or any other nonzero number gives True and "0" gives False. A missing value
            ' converts to 0 and so gives False. Non-numeric text throws a FormatException, which
            ' the handler below catches.
            Dim lblnUsePassive As Boolean = Convert.ToBoolean(Convert.ToInt32(Request("")))
            Dim lblnKeepAlive As Boolean = Convert.ToBoolean(Convert.ToInt32(Request("")))
            Dim lstrExtraPath As String = Request("")
            Dim lstrOption As String = Request("")
            Dim lstrFileName As String
            Dim lstrFilePath As String = Request("")
            lstrFileName = Request("")
            ' Only the host, port, user id and password arrive encrypted; the extra path, option,
            ' file path and file name are used as sent.
            lstrHostName = CommonCryptoEngine.Decrypt(lstrHostName, "")
            lstrPort = CommonCryptoEngine.Decrypt(lstrPort, "")
            lstrUserId = CommonCryptoEngine.Decrypt(lstrUserId, "")
            lstrPassword = CommonCryptoEngine.Decrypt(lstrPassword, "")
            Logger.WriteLog(LogCategory.Debug, "" & lstrExtraPath)
            Logger.WriteLog(LogCategory.Debug, "" & lstrHostName)
            Logger.WriteLog(LogCategory.Debug, "" & lstrPort)
            Logger.WriteLog(LogCategory.Debug, "" & lstrUserId)
            ' The password never reaches the log; a fixed mask is written in its place.
            Logger.WriteLog(LogCategory.Debug, "" & "********")
            Logger.WriteLog(LogCategory.Debug, "" & CStr(lblnUsePassive))
            Logger.WriteLog(LogCategory.Debug, "" & CStr(lblnKeepAlive))
            Logger.WriteLog(LogCategory.Debug, "" & lstrFilePath)
            Logger.WriteLog(LogCategory.Debug, "" & lstrFileName)
            Using lobjService As New DataService()
                ' The flags are mapped back to 1 or 0 with IIf, and the service is disposed when
                ' the Using block ends.
                Dim lblnResult As Boolean = lobjService.FtpDownloadFile(lstrFilePath, lstrHostName, lstrFileName, lstrPort, lstrUserId, lstrPassword, IIf(lblnUsePassive, 1, 0), IIf(lblnKeepAlive, 1, 0), lstrExtraPath, False)
            End Using
        Catch ex As Exception
            Logger.WriteLog(LogCategory.Debug, "" & ex.Message)
            ' Decryption, conversion and service errors all end up here, and only the message text
            ' is returned to the caller.
            Response.Write(ex.Message)
        End Try
    End Sub
End Class
