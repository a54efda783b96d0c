' Deletes one remote file whose location and credentials come from the class fields rather than
' from the argument. When user starts with "sftp" the file is removed through a Chilkat SFTP
' session built by CreateSFTP. Otherwise an FtpWebRequest sends an FTP delete to sourceFile as a
' full URI. Every failure is logged and returned as False rather than thrown.
Imports System.IO
Imports System.Net
Imports Oracle.ManagedDataAccess.Client
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports CCMService.Common
Imports System.Web
Imports System.Web.Script.Serialization
Imports CCMService.Entity
Imports TORVEDOR

Partial Public Class DataService
    Implements IDataService

#Region "Field Variables"
    ''' <summary>
    ''' Remote path or URI of the file to delete; the SFTP branch shortens it in place to its bare
    ''' file name, so later calls see the shortened value.
    ''' </summary>
    Private sourceFile As String
    Private user As String
    Private pwd As String
    Private domain As String
    Private docAddress As String
#End Region

#Region "Private Methods"
    Private Function deleteFile(ByVal filePath As String) As Boolean ' delete an existing file from sFtp or ftp
        Try
            ' An empty user means no folder is configured, so nothing is attempted.
            If user = "" Then
                WriteLog(LogCategory.EXCEPTION, "Can't delete file, Folder not available")
                Return False
            Else
                WriteLog(LogCategory.DEBUG, "Will delete " + sourceFile)
                ' Throws when the trimmed user has fewer than four characters, and the outer
                ' handler turns that into False.
                If Trim(user).Substring(0, 4) = "sftp" Then
                    Dim sFtp As Chilkat.SFtp = Nothing
                    Try
                        ' CInt throws on a non-numeric docAddress; the inner catch logs it, and
                        ' execution then reaches the final Return False.
                        Dim isSuccess As Tuple(Of Chilkat.SFtp, Boolean) = Me.CreateSFTP(user, CInt(docAddress), domain, pwd)
                        If Not isSuccess.Item2 Then
                            Return False
                        Else
                            sFtp = isSuccess.Item1
                        End If
                        ' Keeps the text after the last slash, e.g. "/in/a.txt" becomes "a.txt";
                        ' with no slash, -1 + 1 gives 0 and the whole string stays.
                        sourceFile = sourceFile.Substring(sourceFile.LastIndexOf("/") + 1)
                        Return sFtp.RemoveFile(sourceFile)
                    Catch ex As Exception
                        WriteLog(LogCategory.EXCEPTION, "Error deleting file. Exception: " + ex.Message)
                    Finally
                        If sFtp IsNot Nothing Then
                            sFtp.Disconnect()
                            sFtp.Dispose()
                        End If
                    End Try
                Else
                    Dim req As FtpWebRequest = CType(WebRequest.Create(sourceFile), FtpWebRequest)
                    ' domain is used as the FTP user name and pwd as its password.
                    req.Credentials = New NetworkCredential(domain, pwd)
                    req.Method = WebRequestMethods.Ftp.DeleteFile
                    req.Proxy = Nothing
                    Dim response As FtpWebResponse = CType(req.GetResponse, FtpWebResponse)
                    Dim res As Stream = response.GetResponseStream
                    res.Close()
                    response.Close()
                    Return True
                End If
                Return False
            End If
        Catch ex1 As WebException
            ' A WebException with no FTP response, such as a connection failure, is logged with
            ' its own message.
            Dim response As FtpWebResponse = TryCast(ex1.Response, FtpWebResponse)
            If response Is Nothing Then
                WriteLog(LogCategory.EXCEPTION, "Error deleting file. Exception: " + ex1.Message)
                Return False
            End If
            Dim statusCode As FtpStatusCode = response.StatusCode
            Dim statusDesc As String = response.StatusDescription.ToString
            Try
                ' Wrapping the exception makes ex.Message the server's status description, so the
                ' log shows the FTP reply text.
                Throw New Exception(statusDesc, ex1)
            Catch ex As Exception
                WriteLog(LogCategory.EXCEPTION, "Error deleting file. Exception: " + ex.Message)
            End Try
            Return False
        Catch ex As Exception
            WriteLog(LogCategory.EXCEPTION, "Error deleting file. Exception: " + ex.Message)
            Return False
        End Try
    End Function
#End Region
End Class
