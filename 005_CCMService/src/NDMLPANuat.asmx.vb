' Receives posted files, saves each one into the configured download folder and passes it, with
' decrypted request values and two flags, to the shared upload utility. Page_Load reads and
' decrypts the request values and logs them, then handles the files one by one; any exception ends
' the loop and its message becomes the response.
Imports System.IO
Imports System.Web
Imports CCMService.Common
Public Class Upload
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim fileName As String
        Dim listOFFiles As String
        Dim fileKey As String
        Dim file As Object
        Common.Logger.WriteLog(Common.LogCategory.Service, "upload called")
        Try
            ' Request(key) searches the query string, form, cookies and server variables in turn,
            ' so each value may arrive through any of them.
            Dim encryptUsrName As String = Request(CommonEncryptDecript.strUserName)
            Dim encryptPasword As String = Request(CommonEncryptDecript.stpasswd)
            Dim encryptmsgId As String = Request(CommonEncryptDecript.stmsgId)
            Dim encryptreqFromAddress As String = Request(CommonEncryptDecript.streqFromAddress)
            ' A missing flag converts to 0 and so to False. "1" or any other nonzero number gives
            ' True. A non-numeric value throws and ends the request in the Catch.
            Dim bmportal As Boolean = Convert.ToBoolean(Convert.ToInt32(Request(CommonEncryptDecript.isBmPortal)))
            Dim whitelisted As Boolean = Convert.ToBoolean(Convert.ToInt32(Request(CommonEncryptDecript.isWhitelisted)))
            Dim FileType As String = Request(CommonEncryptDecript.strFileType)

            encryptUsrName = CommonCryptoEngine.Decrypt(encryptUsrName)
            encryptPasword = CommonCryptoEngine.Decrypt(encryptPasword)
            encryptmsgId = CommonCryptoEngine.Decrypt(encryptmsgId)
            encryptreqFromAddress = CommonCryptoEngine.Decrypt(encryptreqFromAddress)

            Common.Logger.WriteLog(Common.LogCategory.Service, "FT: " & FileType)
            Common.Logger.WriteLog(Common.LogCategory.Service, "Username: " & encryptUsrName)
            Common.Logger.WriteLog(Common.LogCategory.Service, "Password: " & "********")
            Common.Logger.WriteLog(Common.LogCategory.Service, "MessageID: " & encryptmsgId)
            Common.Logger.WriteLog(Common.LogCategory.Service, "ReqAdd: " & encryptreqFromAddress)
            Common.Logger.WriteLog(Common.LogCategory.Service, "bmportal: " & bmportal)
            Common.Logger.WriteLog(Common.LogCategory.Service, "whitelisted: " & whitelisted)

            ' The whole loop sits inside the Try, so a failure on one file leaves every later file
            ' unsaved and unsent.
            For Each fileKey In Request.Files.AllKeys
                file = Request.Files(fileKey)
                ' GetFileName keeps only the text after the last path separator. For example, a
                ' client path C:\docs\a.zip becomes a.zip.
                fileName = Path.GetFileName(CStr(file.FileName))
                file.SaveAs(String.Format("{0}/{1}", Server.MapPath(CCMService.Common.Constaints.gstrCCMDownloadPath), fileName))
                Common.Logger.WriteLog(Common.LogCategory.Service, "File:  " & fileName)
                ' A zip is unpacked (and removed) beside it; any other file the client uploads stays as sent.
                If fileName.EndsWith(CCMService.Common.Constaints.zipExtension, StringComparison.OrdinalIgnoreCase) Then
                    Using obj As New Entity.ZipFileOperation

                        obj.ZiptoUnzip(fileName, Server.MapPath(CCMService.Common.Constaints.gstrCCMDownloadPath))
                    End Using
                End If

                listOFFiles = Server.MapPath(CCMService.Common.Constaints.gstrCCMDownloadPath)
                ' Replace removes every occurrence of the extension constant and matches case
                ' exactly, unlike the case-insensitive EndsWith test above.
                CCMService.Common.Utility.UoloadFile(listOFFiles, encryptUsrName, fileName.Replace(CCMService.Common.Constaints.zipExtension, ""), encryptPasword, encryptmsgId, encryptreqFromAddress, bmportal, whitelisted, FileType)
            Next
        Catch ex As Exception
            Common.Logger.WriteLog(Common.LogCategory.Service, "Exception uploading file:  " & ex.Message & ex.StackTrace)
            Response.Write(ex.Message)
        End Try
    End Sub

End Class
