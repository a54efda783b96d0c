' Uploads a scanned document to a depository, either by FTP using connection details read from
' that depository's DP_Dtls table or, when no row is found, by copying it into the depository's
' local folder. FileTransferToDP picks the route, Ftp_Transfer builds the FTP address through
' CCMFTPProp and sends the bytes, and FieldValDepository maps the Depository value to a name, path
' or query. Ftp_Transfer1 is a separate upload that falls back to application-wide FTP settings
' for any argument left out. Every failure is reported through ShowMessage or ShowError and turned
' into a False result rather than thrown. Option Compare Text makes the string "=" tests below
' case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports System.IO
Imports System.Data
Imports System.Net
Imports CCMDPBase
Imports DevExpress.XtraEditors

Public Class CCMFileTransfer

    ''' <summary>
    ''' Returns True only when the file reached the depository. The source file must exist. The
    ''' first row of the DP_Dtls query decides the route: if it holds FTP details, an FTP upload is
    ''' done; if the query gives no rows, the offline folder copy is done instead.
    ''' </summary>
    Public Function FileTransferToDP(pcFilePath As String, moFrm As XtraForm, Optional ByVal pDpName As CCMDPBase.Depository = Depository.LD, Optional pFtpExtraPath As String = Nothing) As Boolean
        Dim pcDPFilePath As String
        Dim moFileInfo As New FileInfo(pcFilePath)
        If moFileInfo.Exists = False Then
            ShowMessage("Selected Scan file does not exists.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, moFrm)
            Return False
        End If

        Dim lcFTPHostName As String = String.Empty
        Dim lnftpPortNo As Integer = -1
        Dim lcftpUserName As String = String.Empty
        Dim lcftpPwd As String = String.Empty

        ' For a Depository value other than LD, CDSL or NSDL, FieldValDepository returns Nothing,
        ' so no query text is produced here.
        Dim lcDB_table As String = CCMTableDP(pDpName)

        Try
            If ProjectCode = "CYBROS" Then
                AppMR = Rnd()
                lcDB_table = lcDB_table + " where itrim(MR) = '" + AppMR

                Logger.WriteLog(LogCategory.Information, "Inside ftp transfer after Update where condition" + lcDB_table)
                lcDB_table = CommonCryptoEngine.EncryptSql(lcDB_table, "SQL_ENCRYPTION_KEY")
                Logger.WriteLog(LogCategory.Information, "Inside ftp transfer after Update where condition" + lcDB_table)
            End If

            Dim lodt As DataTable = GetDataTable(lcDB_table, ProjectCode)
            If lodt IsNot Nothing AndAlso lodt.Rows.Count <> 0 Then
                lcFTPHostName = lodt.Rows(0)("FtpIPAddress").ToString().Trim()
                lcftpUserName = lodt.Rows(0)("FtpUN").ToString().Trim()
                lcftpPwd = lodt.Rows(0)("FtpPwd").ToString().Trim()
                ' Without an ftpport column the port stays at -1. CCMFTPProp then leaves the port
                ' out of the address, so the FTP default applies.
                If lodt.Columns.Contains("ftpport") Then
                    lnftpPortNo = CInt(lodt.Rows(0)("ftpport"))
                End If

                ' The database route ends here. A failed upload returns False at once, and the
                ' local folder is never tried as a fallback.
                If Ftp_Transfer(pcFilePath, lcFTPHostName, lcftpUserName, lcftpPwd, lnftpPortNo) = False Then Return False
            Else 'For DP server (Offline Call)
                Dim lcDirInfo As New DirectoryInfo(CCMDPPath(pDpName))
                If lcDirInfo.Exists = False Then
                    ShowMessage(CCMDPName(pDpName) + " path does not exists ---> " + CCMDPPath(pDpName) + "." + vbCrLf + "Document Upload can not be proceeded.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, moFrm)
                    Return False
                End If

                pcDPFilePath = CCMDPPath(pDpName) + "\" + moFileInfo.Name
                ' File.Copy without the overwrite flag throws if the target already exists.
                ' Deleting first lets a rescan replace an older file of the same name.
                If IO.File.Exists(pcDPFilePath) Then
                    IO.File.Delete(pcDPFilePath)
                End If
                IO.File.Copy(moFileInfo.FullName, CCMDPPath(pDpName) + "\" + moFileInfo.Name)
            End If
        Catch ex As Exception
            ShowError(ex, Nothing)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Returns the upload result. When the application host setting begins with "TEST", the upload
    ''' goes to UploadFileToFTP. Otherwise FtpWebRequest is used directly.
    ''' </summary>
    Public Function Ftp_Transfer(pfilepath As String, pftpHostName As String, pftpUserName As String, pftpPwd As String, pftpPortNo As Integer) As Boolean
        Dim lcftp As String
        Dim lofile As New FileInfo(pfilepath)
        ' Only the TEST branch assigns this value. The other branch always returns from inside its
        ' Try block.
        Dim x As Boolean = False

        If Strings.Left(Trim(AppftpHostName), 4) = "TEST" Then 'For Testing Purpose
            x = UploadFileToFTP(pfilepath, Trim(lofile.Name), CInt(Val(pftpPortNo)), pftpHostName, pftpUserName, pftpPwd)
        Else

            lcftp = String.Format("{0}{1}", CCMFTPProp(pftpHostName, pftpPortNo), lofile.Name)
            Try
                Dim reqFTP As FtpWebRequest
                reqFTP = CType(FtpWebRequest.Create(lcftp), FtpWebRequest)

                reqFTP.Credentials = New NetworkCredential(pftpUserName, pftpPwd)
                reqFTP.Method = WebRequestMethods.Ftp.UploadFile

                reqFTP.UsePassive = AppftpUsePassive
                reqFTP.KeepAlive = AppftpKeepAlive
                reqFTP.Proxy = Nothing
                reqFTP.EnableSsl = pftpHostName.ToUpper().Contains("FTPS://")

                ' The whole file is read into memory and written to the request stream in one
                ' call.
                Dim buffer As Byte() = File.ReadAllBytes(pfilepath)
                Using str As IO.Stream = reqFTP.GetRequestStream()
                    str.Write(buffer, 0, buffer.Length)
                End Using

                Return True

            Catch w As WebException
                ' When the server answered, its status line replaces the generic WebException
                ' message. The original exception is kept as the inner exception.
                Dim ftpResponse = TryCast(w.Response, FtpWebResponse)
                Dim statusDescription As String = w.Message
                If ftpResponse IsNot Nothing Then
                    Dim statusCode = ftpResponse.StatusCode
                    statusDescription = ftpResponse.StatusDescription.ToString()
                End If

                ' The wrapper is thrown and caught at once so that ShowError receives a thrown
                ' exception carrying the server's text.
                Try
                    Throw New Exception(statusDescription, w)
                Catch ex As Exception
                    ShowError(ex, Nothing)
                End Try
                Return False
            Catch ex As Exception
                ShowError(ex, Nothing)
                Return False
            End Try
        End If

        Return x
    End Function

    ''' <summary>
    ''' Each connection argument left as Nothing, or a port of -1, is taken from the
    ''' application-wide FTP settings or the default port 21. Unlike Ftp_Transfer, the ftps scheme
    ''' is kept in the address, and pFtpExtraPath adds a folder between the port and the file name.
    ''' </summary>
    Public Function Ftp_Transfer1(pfilepath As String, Optional pftpHostName As String = Nothing, Optional pftpUserName As String = Nothing,
                              Optional pftpPwd As String = Nothing, Optional pftpPortNo As Integer = -1, Optional pFtpExtraPath As String = Nothing) As Boolean
        Dim lcftp As String
        Dim lofile As New FileInfo(pfilepath)

        lcftp = String.Empty

        Dim lcftpHostName As String
        If pftpHostName Is Nothing Then
            lcftpHostName = AppftpHostName.TrimEnd("/")
        Else
            lcftpHostName = pftpHostName.TrimEnd("/")
        End If

        Dim lcftpUserName As String = String.Empty
        If pftpUserName Is Nothing Then
            lcftpUserName = AppftpUserName
        Else
            lcftpUserName = pftpUserName
        End If

        Dim lcftpPwd As String = String.Empty
        If pftpPwd Is Nothing Then
            lcftpPwd = AppftpPwd
        Else
            lcftpPwd = pftpPwd
        End If

        ' IIf evaluates both branches and returns Object, so the 21 reaches the String variable as
        ' "21".
        Dim lcftpPortNo As String = IIf(pftpPortNo <> -1, pftpPortNo.ToString(), 21)

        Dim pFtpExtraPath1 = If(pFtpExtraPath IsNot Nothing, pFtpExtraPath.TrimEnd("/").TrimStart("/"), Nothing)

        If pFtpExtraPath IsNot Nothing Then
            lcftp = IIf(lcftpHostName.ToUpper().Contains("FTPS://"),
                            String.Format("{0}:{1}/{2}/{3}", lcftpHostName, lcftpPortNo, pFtpExtraPath1, lofile.Name),
                            String.Format("ftp://{0}:{1}/{2}/{3}", lcftpHostName, lcftpPortNo, pFtpExtraPath1, lofile.Name))
        Else
            lcftp = IIf(lcftpHostName.ToUpper().Contains("FTPS://"),
                            String.Format("{0}:{1}/{2}", lcftpHostName, lcftpPortNo, lofile.Name),
                            String.Format("ftp://{0}:{1}/{2}", lcftpHostName, lcftpPortNo, lofile.Name))
        End If

        Try
            Dim reqFTP As FtpWebRequest
            reqFTP = CType(FtpWebRequest.Create(lcftp), FtpWebRequest)

            reqFTP.Credentials = New NetworkCredential(lcftpUserName, lcftpPwd)
            reqFTP.Method = WebRequestMethods.Ftp.UploadFile

            reqFTP.UsePassive = AppftpUsePassive
            reqFTP.KeepAlive = AppftpKeepAlive
            reqFTP.Proxy = Nothing

            Dim buffer As Byte() = File.ReadAllBytes(pfilepath)
            Using str As IO.Stream = reqFTP.GetRequestStream()
                str.Write(buffer, 0, buffer.Length)
            End Using

            Return True

        Catch w As WebException
            Dim ftpResponse = TryCast(w.Response, FtpWebResponse)
            Dim statusDescription As String = w.Message
            If ftpResponse IsNot Nothing Then
                Dim statusCode = ftpResponse.StatusCode
                statusDescription = ftpResponse.StatusDescription.ToString()
            End If

            Try
                Throw New Exception(statusDescription, w)
            Catch ex As Exception
                ShowError(ex, Nothing)
            End Try
            Return False
        Catch ex As Exception
            ShowError(ex, Nothing)
            Return False
        End Try
    End Function

    Private Function CCMDPName(pDpName As CCMDPBase.Depository) As String
        Return FieldValDepository(pDpName, "LD", "CDSL", "NSDL")
    End Function
    Private Function CCMDPPath(pDpName As CCMDPBase.Depository) As String
        ' The CDSL and NSDL paths end with a backslash after their scan folder, but the LD path is
        ' used as stored.
        Return FieldValDepository(pDpName, LDdppath, CDSLdppath & "\" & CDSLscfolder & "\", NSDLdppath & "\" & NSDLscfolder & "\")
    End Function
    Private Function CCMTableDP(pDpName As CCMDPBase.Depository) As String
        Return FieldValDepository(pDpName, "select ftpipaddress, ftpun, ftppwd, ftpport from LDDB.DP_Dtls",
                                      "select ftpipaddress, ftpun, ftppwd, ftpport from CDSLDB.DP_Dtls",
                                      "select ftpipaddress, ftpun, ftppwd, ftpport from NSDLDB.DP_Dtls")
    End Function

    ''' <summary>
    ''' Picks one of three values by depository. Any other Depository value yields Nothing.
    ''' </summary>
    Private Function FieldValDepository(pDpName As CCMDPBase.Depository, pLDValue As Object, pCDSLValue As Object, pNSDLValue As Object) As Object
        Dim loValue As Object = Nothing
        If pDpName.Equals(Depository.LD) Then
            loValue = pLDValue
        ElseIf pDpName.Equals(Depository.CDSL) Then
            loValue = pCDSLValue
        ElseIf pDpName.Equals(Depository.NSDL) Then
            loValue = pNSDLValue
        End If
        Return loValue
    End Function

    Private Function CCMFTPProp(pftpHostName As String, Optional pftpPortNo As Integer = -1) As String
        Dim lcftpHostName As String = String.Empty
        Dim lcftpPortNo As String = String.Empty

        ' Only one trailing slash is removed. An empty host would make LastIndexOf return -1,
        ' which never equals Length - 1, so it passes through unchanged.
        If pftpHostName.LastIndexOf("/") = pftpHostName.Length - 1 Then
            lcftpHostName = pftpHostName.Substring(0, pftpHostName.Length - 1)
        Else
            lcftpHostName = pftpHostName
        End If

        If pftpHostName.ToUpper().Contains("FTPS://") Then
            lcftpHostName = Strings.Replace(lcftpHostName, "ftps://", "ftp://", 1, 1, CompareMethod.Text)
        Else
            lcftpHostName = String.Format("{0}{1}", "ftp://", lcftpHostName)
        End If

        If pftpPortNo <> -1 Then
            lcftpHostName = lcftpHostName + ":" + CStr(pftpPortNo) + "/"
        Else
            lcftpHostName = lcftpHostName + "/"
        End If
        Return lcftpHostName
    End Function


End Class
