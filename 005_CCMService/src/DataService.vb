' Runs the service's data operations: Oracle stored procedures, procedure results exported as zip
' files, unzipping, FTP uploads and reading one line from a web address. Procedure calls mostly
' run on AuthenticateClient's login connection, and the temp-table variants hand their work to
' ZipFileOperation after an optional decryption pass that depends on a value in application state.
' DpFetch turns a zipped query result into a DataTable, and GetDataTable and fnGetFirm build on
' it. FtptransferUploadFolder checks the path and then hands off to Ftptransfer, which deletes the
' local file once it has been sent. The methods dereference AuthenticateClient, in their catch
' blocks too, so it must be non-null before any of them runs.
Imports System.IO
Imports System.Net
Imports System.Runtime.CompilerServices
Imports System.ServiceModel
Imports System.Web.Script.Services
Imports System.Xml.Serialization
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.DAL
Imports CCMService.Entity
Imports Oracle.ManagedDataAccess.Client
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Configuration


Public Partial Class DataService
    Implements IDataService

    ''' <summary>
    ''' Shared by both temp-table methods and overwritten on every call, so its value reflects only
    ''' the most recent request.
    ''' </summary>
    Private ckbrowquery As String
    Private AuthenticateClient As AuthenticateClient

    Public Function ChangePassword(NewPassword As String) As Boolean Implements IDataService.ChangePassword
        Try
            Return AuthenticateClient.LoginRef.LoginConnection.LD_ChangePassword(NewPassword)
        Catch ex As Exception
            Common.ServiceError.CatchOperations(ex, AuthenticateClient.RequestDetails)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' ldConn is opened from pConnString and disposed when the Using block ends, but the procedure
    ''' itself runs on the login connection. On failure the error is logged and Nothing is returned.
    ''' </summary>
    Public Function ExecuteProcedure(ByVal spName As String, ByVal paramList As ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String) As String Implements IDataService.ExecuteProcedure
        Try
            Using ldConn As New OracleConnection
            Dim conObject = open_connection(ldConn, pConnString)
            Return AuthenticateClient.LoginRef.LoginConnection.LD_ExecProcedure(spName, paramList, pcalledFrom)
            End Using
        Catch ex As Exception
            WriteLog(LogCategory.Err, ex.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' The connection opened here is passed into the procedure call and is never disposed in this
    ''' method. On failure the result is String.Empty, not Nothing.
    ''' </summary>
    Public Function ExecuteProcedure_Async(ByVal spName As String, ByVal paramList As ArrayList, ByVal pcalledFrom As Long, ByVal pConnString As String, Optional pCalledfromaspx As Boolean = False) As String Implements IDataService.ExecuteProcedure_Async
        Try
            Dim lcconnection As New OracleConnection
            Dim conObject = open_connection(lcconnection, pConnString)
            ' Calls flagged as coming from an aspx page go through gcconnection instead of the
            ' authenticated login connection.
            If pCalledfromaspx Then
                Return gcconnection.LD_ExecProcedureAsync_new(spName, paramList, pcalledFrom, lcconnection)
            End If
            Return AuthenticateClient.LoginRef.LoginConnection.LD_ExecProcedureAsync_new(spName, paramList, pcalledFrom, lcconnection)
        Catch ex As Exception
            Common.ServiceError.CatchOperations(ex, AuthenticateClient.RequestDetails)
            Return String.Empty
        End Try
    End Function
    Public Function ExecuteProcedureTemp(ByVal spName As String, ByVal paramList As ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As ArrayList, ByRef pcErrorMsg As String, pConnString As String) As Entity.ZipFileDetail Implements IDataService.ExecuteProcedureTemp
        ' Resolved before the Try so the catch block can still build a fallback ZipFileDetail from
        ' Item3. An exception thrown here leaves the method unhandled.
        Dim pdirectory_user = GetUserName(Nothing)
        Try

            Using ldConn As New OracleConnection
            Dim conObject = open_connection(ldConn, pConnString)
            ' Reads the application-state entry named by ApplicationKeys.vBackEndConnString on
            ' every call.
            ckbrowquery = Web.HttpContext.Current.Application.Get(CCMService.Data.vBackEndConnString)


            ' Entries are decrypted only when that entry equals the looked-up value; otherwise
            ' they reach the zip step unchanged.
            If (ckbrowquery = lcshcollsefrcode(17129)) Then
                For Iterator As Long = 0 To pTempTables.Count - 1
                    Dim pStringValue As String = pTempTables(Iterator)
                    pStringValue = CCMService.Common.CommonCryptoEngine.DecryptSql(pStringValue, lcshcollsefrcode(75985))
                    Dim ptake As String = ""
                    ' Each entry is decrypted and then cut at a separator, and only the first
                    ' segment is kept. The entry is replaced in the caller's ArrayList. If the
                    ' separator is absent, Split returns the whole text, so the entry keeps its
                    ' full decrypted value.
                    Dim plcSql As String() = Split(pStringValue, lcshcollsefrcode(76036))
                    ptake = String.Concat(plcSql(0))

                    pTempTables(Iterator) = ptake
                    ptake = ""
                Next
            End If

            Using zipped As New ZipFileOperation()
                Return zipped.ProcedureTempToZip(spName, paramList, pcalledFrom, pTempTables, pdirectory_user.Item2, pdirectory_user.Item3, pcErrorMsg,
                                             AuthenticateClient.RequestDetails)
            End Using
            End Using


        Catch ex As Exception
            Common.ServiceError.CatchOperations(ex, AuthenticateClient.RequestDetails)

            ' The fallback detail carries only the user value from Item3, so callers get an empty
            ' result rather than an exception.
            Return New ZipFileDetail(pdirectory_user.Item3)
        End Try
    End Function
    Public Function ExecuteProcedureTemp_Async(ByVal spName As String, ByVal paramList As ArrayList, ByVal pcalledFrom As Long, ByVal pTempTables As ArrayList, ByRef pcErrorMsg As String, pConnString As String) As Entity.ZipFileDetail Implements IDataService.ExecuteProcedureTemp_Async
        Dim pdirectory_user = GetUserName(Nothing)
        Try

            ' Unlike the synchronous variant, this connection is not wrapped in Using. It is
            ' handed to ProcedureTempToZip_Async and not disposed here.
            Dim ldConn As New OracleConnection
            Dim conObject = open_connection(ldConn, pConnString)
            ckbrowquery = Web.HttpContext.Current.Application.Get(CCMService.Data.vBackEndConnString)
            If (ckbrowquery = lcshcollsefrcode(17129)) Then
                For Iterator As Long = 0 To pTempTables.Count - 1
                    Dim pStringValue As String = pTempTables(Iterator)
                    pStringValue = CCMService.Common.CommonCryptoEngine.DecryptSql(pStringValue, lcshcollsefrcode(75985))
                    Dim ptake As String = ""
                    Dim plcSql As String() = Split(pStringValue, lcshcollsefrcode(76036))
                    ptake = String.Concat(plcSql(0))

                    pTempTables(Iterator) = ptake
                    ptake = ""
                Next
            End If
            Using zipped As New ZipFileOperation()
                Return zipped.ProcedureTempToZip_Async(spName, paramList, pcalledFrom, pTempTables, pdirectory_user.Item2, pdirectory_user.Item3, pcErrorMsg, AuthenticateClient.RequestDetails, ldConn)
            End Using
        Catch ex As Exception
            Common.ServiceError.CatchOperations(ex, AuthenticateClient.RequestDetails)
            Return New ZipFileDetail(pdirectory_user.Item3)
        End Try
    End Function
    Public Function UnzipFile(ByVal filepath As String, ByVal filename As String) As Boolean Implements IDataService.UnzipFile
        ' The filepath argument is always replaced by the configured folder, so the caller's value
        ' is ignored.
        filepath = ConfigurationManager.AppSettings(lcshcollsefrcode(76177))
        Using mUnzipper As New ZipFileOperation
            Return mUnzipper.ZiptoUnzip(filename, filepath)
        End Using
    End Function
    ''' <summary>The operation of the service: its callers may send only a file of the upload folder (the service's own calls send from their working folders).</summary>
    Public Function FtptransferUploadFolder(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As Boolean Implements IDataService.Ftptransfer
        Try
            Dim lcbasedir As String = Path.GetFullPath(ConfigurationManager.AppSettings(lcshcollsefrcode(76177))).TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
            ' Drops one leading character, matching the step Ftptransfer applies, so the checked
            ' path is the one that gets sent. An empty filename makes Substring throw, which leads
            ' to False.
            Dim lcname As String = If(filename.ToString().Substring(0, 1) = lcshcollsefrcode(76319), filename.ToString().Substring(1), filename)
            ' An empty filepath falls back to the base folder. GetFullPath resolves any ".."
            ' segments before the check.
            Dim lcfullpath As String = Path.GetFullPath(Trim(If(filepath.Trim = String.Empty, lcbasedir, filepath)) & lcshcollsefrcode(76319) & Trim(lcname))
            If Not lcfullpath.StartsWith(lcbasedir, StringComparison.OrdinalIgnoreCase) Then
                WriteLog(LogCategory.Err, "File not in upload folder: " & lcfullpath)
                Return False
            End If
        Catch ex As Exception
            WriteLog(LogCategory.Err, ex.Message)
            Return False
        End Try
        ' The original, unnormalised arguments are passed on, and Ftptransfer repeats its own
        ' trimming and fallback.
        Return Ftptransfer(pcHostname, pcFTPUserID, pcFTPUserpassword, pcFTPportnumber, filepath, filename)
    End Function
    ''' <summary>
    ''' Builds an FTP URL from host, optional port and filename, and writes the whole local file in
    ''' one request. It returns True only after the write and the local delete both succeed; any
    ''' exception gives False. The attribute stops the JIT from inlining or optimising this method.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoOptimization Or MethodImplOptions.NoInlining)> Public Function Ftptransfer(ByVal pcHostname As String, ByVal pcFTPUserID As String, ByVal pcFTPUserpassword As String, ByVal pcFTPportnumber As String, ByVal filepath As String, ByVal filename As String) As Boolean

        Dim lcflag As Boolean = False
        Dim pfilrequest As String = ""
        Try
            If filepath.Trim = String.Empty Then
                filepath = ConfigurationManager.AppSettings(lcshcollsefrcode(76177))
            End If

            ' Exit Function returns the default Boolean, False, and nothing is sent.
            If pcHostname = "" Then
                WriteLog(LogCategory.Err, lcshcollsefrcode(76202))
                Exit Function
            End If

            If filename.ToString().Substring(0, 1) = lcshcollsefrcode(76319) Then
                filename = filename.ToString().Substring(1)
            End If

            Dim lcftpconnection As FtpWebRequest
            ' Without a port, the filename is appended straight to the host, so the host must
            ' already end with its own separator. With a port, the host's trailing "/" is removed
            ' and the port is inserted between two fixed fragments.
            If pcFTPportnumber.Trim = "" Or pcFTPportnumber = lcshcollsefrcode(16192) Then
                lcftpconnection = WebRequest.Create(Trim(pcHostname) & Trim(filename))
                pfilrequest = Trim(pcHostname) & Trim(filename)
            Else
                ' pfilrequest repeats the URL only so the error log can show it.
                lcftpconnection = WebRequest.Create(Trim(pcHostname).TrimEnd("/"c) & lcshcollsefrcode(76322) & pcFTPportnumber.Trim & lcshcollsefrcode(76325) & Trim(filename))

                pfilrequest = Trim(pcHostname).TrimEnd("/"c) & lcshcollsefrcode(76322) & pcFTPportnumber.Trim & lcshcollsefrcode(76325) & Trim(filename)
            End If
            lcftpconnection.Credentials = New NetworkCredential(pcFTPUserID, pcFTPUserpassword)
            lcftpconnection.Method = lcshcollsefrcode(76328)
            ' Passive mode makes the client open the data connection, and KeepAlive False closes
            ' the control connection after this request.
            lcftpconnection.UsePassive = True
            lcftpconnection.KeepAlive = False
            lcftpconnection.Proxy = Nothing
            ' Copy the contents of the file to the request stream.
            Dim lcexists As Boolean = System.IO.File.Exists(Trim(filepath) & lcshcollsefrcode(76319) & Trim(filename))
            ' The whole file is loaded into memory. A missing file throws here, before anything is
            ' sent or deleted.
            Dim bytes() As Byte = System.IO.File.ReadAllBytes(Trim(filepath) & lcshcollsefrcode(76319) & Trim(filename))
            Dim lcftpstream As Stream = lcftpconnection.GetRequestStream()
            lcftpstream.Write(bytes, 0, bytes.Length)
            lcftpstream.Close()
            lcftpstream.Dispose()
            ' lcflag is set once the bytes are written; no server response is read.
            lcftpconnection.Abort()
            lcflag = True
            ' The local file is removed only on this path. If Kill throws, the catch returns False
            ' even though the bytes were already written.
            If lcflag = True Then
                'Delete the uploaded file from the directory
                Kill(Trim(filepath) & lcshcollsefrcode(76319) & Trim(filename))

            End If
            Return lcflag
        Catch ex As Exception

            WriteLog(LogCategory.Err, ex.Message & lcshcollsefrcode(76337) & Trim(filepath) & lcshcollsefrcode(76319) & Trim(filename) & lcshcollsefrcode(76370) & pfilrequest)
            Return False
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Fetches the zipped query result and unpacks it into a DataTable. The GetDataTable overload
    ''' must leave at least two characters in pcErrorMsg, because this method has no handler for
    ''' Substring failing. A message whose first two characters differ from the looked-up code is
    ''' logged and gives Nothing.
    ''' </summary>
    Friend Function DpFetch(ByVal lcsql As String, ByRef pcErrorMsg As String) As DataTable

        Dim listDT As Entity.ZipFileDetail = GetDataTable(lcsql, pcErrorMsg)
        If pcErrorMsg.Substring(0, 2) <> lcshcollsefrcode(76431) Then
            WriteLog(LogCategory.Err, pcErrorMsg)
            Return Nothing
        End If
        Dim lcds As DataTable = Nothing
        Using fs As New ZipFileOperation_Client()
            lcds = fs.ZipFileAsDataTable(listDT)


        End Using

        Return lcds



    End Function


    ''' <summary>
    ''' The error text goes to a temporary, so callers see failure only as Nothing.
    ''' </summary>
    Public Function GetDataTable(ByVal lcSql As String) As DataTable
        Return DpFetch(lcSql, String.Empty)
    End Function

    Public Function fnGetFirm(ByVal vbFirmNo As String) As Boolean
        Dim SqlStr As String = ""
        ' Single quotes in the firm number are doubled before it is placed in the SQL text, so A'B
        ' becomes A''B. The result is True only when at least one row comes back.
        SqlStr = lcshcollsefrcode(76436) & Replace(vbFirmNo, "'", "''") & lcshcollsefrcode(76555)
        Dim dt As DataTable = GetDataTable(SqlStr)
        If IsNothing(dt) = False AndAlso dt.Rows.Count() > 0 Then
            Return True
        End If
        Return False
    End Function

    Public Function fnGetDpId(ByVal vbFirmNo As String) As Boolean
        Dim SqlStr As String = ""
        SqlStr = lcshcollsefrcode(76558) & vbFirmNo & lcshcollsefrcode(15905)

        Return True
    End Function
    Public Function fngetwebresponse(ByVal lcurl As String) As String Implements IDataService.fngetwebresponse
        Try
            Dim lcresval As String = ""
            Using lcclient As New System.Net.WebClient
            Dim lcstream As Stream
            WriteLog(LogCategory.Err, "Before Hit url:" & lcurl)
            Dim lcuri As Uri = Nothing
            ' Only absolute http or https addresses are fetched; anything else is logged and
            ' returns "".
            If Not Uri.TryCreate(lcurl, UriKind.Absolute, lcuri) OrElse
               (lcuri.Scheme <> Uri.UriSchemeHttp AndAlso lcuri.Scheme <> Uri.UriSchemeHttps) Then
                WriteLog(LogCategory.Err, "response hit url:" & lcurl)
                Return ""
            End If
            lcstream = lcclient.OpenRead(lcuri)

            Using lcsr As New StreamReader(lcstream)
            ' Only the first line of the response is returned. An empty body leaves lcresval as
            ' Nothing, which is passed back as is.
            lcresval = lcsr.ReadLine()
            End Using
            End Using
            WriteLog(LogCategory.Err, "After Hit response:" & lcresval)
            Return lcresval
        Catch ex As Exception
            WriteLog(LogCategory.Err, ex.Message & "response hit url:" & lcurl)
            Return ""
        Finally

        End Try
    End Function
End Class
