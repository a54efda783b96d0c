' Holds shared connection settings (IP, Port, Username, Password, mode, server id and a config
' collection) that callers must fill before calling the remote-file functions, which read them at
' each call rather than taking them as arguments. GetFileList and DeleteFileFTP route each call to
' one of several paths: a web service when the machine mode is Single and the server id is "68",
' SFTP through Renci or Chilkat when the IP names SFTP, and plain FTP through FtpWebRequest
' otherwise. AppendFileFTP always uses plain FTP. Option Compare Text makes every = and <> on
' strings here case-insensitive, but not .NET methods such as Contains or IndexOf.
Option Compare Text

Imports WindowsApplication1
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports Oracle.ManagedDataAccess.Client
Imports Chilkat
Imports System.Security.Cryptography
Imports System.IO
Imports CCMService.Common

Namespace Global.A
Partial Module AllFunction

    ''' <summary>
    ''' Together with serverID, decides whether GetFileList and DeleteFileFTP use the web service
    ''' path instead of talking to the server directly.
    ''' </summary>
    Public flagMachinceMode As MachinceMode
    Public SysErrorFilePath As String
    Public IP As String
    Public Username As String
    Public Password As String
    Public Port As String
    ''' <summary>
    ''' A VB Collection is 1-based, so ConfigCollection(16) is the sixteenth item; it must hold at
    ''' least sixteen items before either routing check runs, or the access throws and the caller
    ''' gets Nothing or False.
    ''' </summary>
    Public ConfigCollection As Collection
    Public serverID As String

    ''' <summary>
    ''' Returns the matching names as an ArrayList, or Nothing when IP is blank, a connection fails
    ''' or anything throws, so callers must check for Nothing before using the result.
    ''' </summary>
    Public Function GetFileList(ByVal pathFolder As String, ByVal extText As String, Optional ByVal strSearch As String = "") As ArrayList


        Dim oscFTPServer As SFtp = Nothing
        Dim arrFile As New ArrayList

        Try
            If AllFunction.IP = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Vui lòng nhập IP cho Căn thứ HRM", "Cảnh báo")
                Return Nothing

            End If

            Dim result As Boolean = False

            ' Only the Single mode together with server id "68" selects the service path; every
            ' other combination talks to the server from here.
            If AllFunction.flagMachinceMode = MachinceMode.Single Then
                If AllFunction.serverID = "68" Then
                    result = True
                End If
            End If

            If result Then
                Dim client As New System.Net.WebClient()
                Dim strPort As String = ""

                Dim encryptedIP As String = WindowsApplication1.CryptingEngine.Encrypt(AllFunction.IP)
                Dim encryptedPath As String = WindowsApplication1.CryptingEngine.Encrypt(AllFunction.Port)
                Dim encryptedUsername As String = WindowsApplication1.CryptingEngine.Encrypt(AllFunction.Username)
                Dim encryptedPassword As String = WindowsApplication1.CryptingEngine.Encrypt(AllFunction.Password)

                ' Each "+" becomes its percent-encoded form %2b, so the encrypted values keep
                ' their plus signs if they are carried in a URL.
                encryptedIP = encryptedIP.Replace("+", "%2b")
                encryptedPath = encryptedPath.Replace("+", "%2b")
                encryptedUsername = encryptedUsername.Replace("+", "%2b")
                encryptedPassword = encryptedPassword.Replace("+", "%2b")

                arrFile = ServiceManager.FtpService.GetFTPFileList(pathFolder, extText, encryptedIP, encryptedPath, encryptedUsername, encryptedPassword, strSearch)

                Return arrFile
            Else
                If AllFunction.IP.Contains("sftp://") Then
                    ' Port is a String compared with numbers, so VB converts it; a non-numeric
                    ' Port throws here and the Catch returns Nothing.
                    If (AllFunction.ConfigCollection(16) = "SFTP_MODE_1" Or AllFunction.ConfigCollection(16) = "SFTP_MODE_2" Or AllFunction.ConfigCollection(16) = "SFTP_MODE_3" Or AllFunction.ConfigCollection(16) = "SFTP_MODE_4") And
                    (AllFunction.Port = 23 Or AllFunction.Port = 998 Or AllFunction.Port = 22) Then
                        Dim client As New Renci.SshNet.SftpClient(AllFunction.IP.Substring(7), Convert.ToInt32(AllFunction.Port), AllFunction.Username.Trim(), AllFunction.Password.Trim())
                        client.Connect()
                        client.Disconnect()

                    Else
                        ' Item1 of the result is the Chilkat session and Item2 is the success
                        ' flag; a failed connection returns Nothing before any listing.
                        Dim result1 = ConnectToFTP(AllFunction.IP, CInt(AllFunction.Port), AllFunction.Username, AllFunction.Password)
                        If Not result1.Item2 Then
                            Return Nothing
                        End If

                        oscFTPServer = result1.Item1
                        ' The directory must be opened to get a handle before ReadDir can list it.
                        Dim handle As String = oscFTPServer.OpenDir(pathFolder)
                        Dim curdirListing As SFtpDir = oscFTPServer.ReadDir(handle)

                        Dim sb As New System.Text.StringBuilder
                        Dim filenames As New List(Of String)

                        For i As Integer = 0 To curdirListing.NumFilesAndDirs - 1
                            Dim file__1 As String = curdirListing.GetFilename(i)
                            sb.Append(file__1 & vbCrLf)
                            filenames.Add(file__1)
                        Next
                        Dim filteredList As New List(Of String)
                        ' Contains keeps any name holding extText anywhere, not only at its end,
                        ' and the match is case-sensitive.
                        filteredList = filenames.Where(Function(x) x.Contains(extText)).ToList

                        filenames = Nothing
                        arrFile.AddRange(filteredList)
                    End If
                Else
                    Dim request As System.Net.FtpWebRequest
                    If AllFunction.Port.Trim() = "" Or AllFunction.Port = "21" Then
                        request = System.Net.WebRequest.Create(AllFunction.IP)
                    Else
                        request = System.Net.WebRequest.Create(Trim(AllFunction.IP).TrimEnd("/"c) & ":" & AllFunction.Port.Trim() & "/")
                    End If
                    request.Credentials = New System.Net.NetworkCredential(AllFunction.Username, AllFunction.Password)
                    request.Method = System.Net.WebRequestMethods.Ftp.ListDirectory
                    request.Proxy = Nothing
                    Dim response As System.Net.FtpWebResponse = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)
                    Dim stream As IO.Stream = response.GetResponseStream()
                    Dim reader As New IO.StreamReader(stream)
                    Dim strData As String = reader.ReadToEnd()
                    reader.Close()
                    response.Close()
                    Dim pos As Integer
                    Dim strName As String
                    If pathFolder = "PREFIX_1" Then
                        While strData <> ""
                            ' InStr returns a 1-based position, so the match begins at 0-based
                            ' index pos-1.
                            pos = InStr(1, strData, extText, CompareMethod.Text)
                            If pos = 0 Then
                                Exit While
                            End If
                            ' Takes the 13 characters before the match plus 4 from it. For
                            ' example, with ".txt" at pos 20 the match spans indexes 19 to 22 and
                            ' the window spans indexes 6 to 22. A match fewer than 13 characters
                            ' from the start makes Substring throw, which ends the whole listing
                            ' with Nothing.
                            strName = strData.Substring(pos - 14, 17)
                            If strName.IndexOf(pathFolder) = 0 Then
                                arrFile.Add(strData.Substring(pos - 14, 17))
                            End If
                            ' Drops everything up to index pos+3 (the four matched characters and
                            ' one more) so the next InStr finds the next entry.
                            strData = strData.Substring(pos + 4)
                        End While
                    ElseIf pathFolder = "M" Or pathFolder.Substring(0, 1) = "M" Then
                        While strData <> ""
                            pos = InStr(1, strData, extText, CompareMethod.Text)
                            If pos = 0 Then
                                Exit While
                            End If
                            ' The prefix check and the kept name use the same 20 characters: 16
                            ' before the match and 4 from it.
                            strName = strData.Substring(pos - 17, 20)
                            If strName.IndexOf(pathFolder) = 0 Then
                                arrFile.Add(strData.Substring(pos - 17, 20))
                            End If
                            strData = strData.Substring(pos + 4)
                        End While
                    ElseIf pathFolder = "CD" Or pathFolder.Substring(0, 2) = "CD" Then
                        While strData <> ""
                            If strSearch.ToString().Trim() <> "" Then
                                pos = InStr(1, strData, extText, CompareMethod.Text)
                                If pos = 0 Then
                                    Exit While
                                End If
                                ' strSearch must start a 29-character window beginning 23
                                ' characters before the match, while the name added is the
                                ' 29-character window beginning 25 characters before it.
                                strName = strData.Substring(pos - 24, 29)
                                If strName.IndexOf(strSearch) = 0 Then
                                    arrFile.Add(strData.Substring(pos - 26, 29))
                                End If
                                strData = strData.Substring(pos + 4)
                            Else
                                pos = InStr(1, strData, extText, CompareMethod.Text)
                                If pos = 0 Then
                                    Exit While
                                End If
                                ' Without strSearch, four widths from 23 to 26 characters are
                                ' tried (19 to 22 characters before the match plus 4), so names of
                                ' different lengths ending in extText are each found. A name is
                                ' added once for every width whose window starts with pathFolder.
                                strName = strData.Substring(pos - 20, 23)
                                If strName.IndexOf(pathFolder) = 0 Then
                                    arrFile.Add(strData.Substring(pos - 20, 23))
                                End If
                                strName = strData.Substring(pos - 21, 24)
                                If strName.IndexOf(pathFolder) = 0 Then
                                    arrFile.Add(strData.Substring(pos - 21, 24))
                                End If
                                strName = strData.Substring(pos - 22, 25)
                                If strName.IndexOf(pathFolder) = 0 Then
                                    arrFile.Add(strData.Substring(pos - 22, 25))
                                End If
                                strName = strData.Substring(pos - 23, 26)
                                If strName.IndexOf(pathFolder) = 0 Then
                                    arrFile.Add(strData.Substring(pos - 23, 26))
                                End If
                                strData = strData.Substring(pos + 4)
                            End If
                        End While
                    ElseIf pathFolder = "PREFIX_4" Then
                        While strData <> ""
                            pos = InStr(1, strData, extText, CompareMethod.Text)
                            If pos = 0 Then
                                Exit While
                            End If
                            ' Uses the widest 26-character window: 22 characters before the match
                            ' plus 4 from it.
                            strName = strData.Substring(pos - 23, 26)
                            If strName.IndexOf(pathFolder) = 0 Then arrFile.Add(strData.Substring(pos - 23, 26))
                            strData = strData.Substring(pos + 4)
                        End While
                    Else
                        While strData <> ""
                            pos = InStr(1, strData, extText, CompareMethod.Text)
                            If pos = 0 Then
                                Exit While
                            End If
                            strName = strData.Substring(pos - 14, 17)
                            If strName.IndexOf(pathFolder) = 0 Then
                                arrFile.Add(strData.Substring(pos - 14, 17))
                            End If
                            strData = strData.Substring(pos + 4)
                        End While
                    End If
                End If

            End If

        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
            Return Nothing
        Finally
            ' Finally runs on every exit, the early Returns included, so any Chilkat session
            ' opened above is always disconnected and disposed.
            If oscFTPServer IsNot Nothing Then
                oscFTPServer.Disconnect()
                oscFTPServer.Dispose()
            End If

        End Try

        ' Reached only when the Try block falls through; the early Returns and the Catch skip this
        ' count.
        Logger.WriteLog(LogCategory.Info, "Tổng số file là: " & arrFile.Count.ToString)

        Return arrFile

    End Function

    ''' <summary>
    ''' Returns True when the file is removed. It returns False on a blank IP, on a failed
    ''' connection, on any caught error and on the branch that sends nothing.
    ''' </summary>
    Public Function DeleteFileFTP(ByVal pathFile As String) As Boolean
        Try
            If AllFunction.IP = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Vui lòng nhập IP cho Căn thứ HRM", "Cảnh báo")
                Return Nothing
            End If

            Dim result As Boolean = False
            If AllFunction.flagMachinceMode = MachinceMode.Single Then
                If AllFunction.serverID = "68" Then
                    result = True
                    ' On the service path the function reports success at once and contacts no
                    ' server.
                    DeleteFileFTP = True
                    Return DeleteFileFTP
                End If
            End If


            ' Option Compare Text makes this match "sftp" in any case; an IP shorter than four
            ' characters throws, and the outer Catch returns False.
            If Trim(AllFunction.IP).Substring(0, 4) = "SFTP" Then
                Try
                    If (AllFunction.ConfigCollection(16) = "SFTP_MODE_1" Or AllFunction.ConfigCollection(16) = "SFTP_MODE_2" Or AllFunction.ConfigCollection(16) = "SFTP_MODE_3" Or AllFunction.ConfigCollection(16) = "SFTP_MODE_4") And
                    (AllFunction.Port = 23 Or AllFunction.Port = 998 Or AllFunction.Port = 22) Then
                        ' The replacement is written back to the shared Password field, so it
                        ' stays in effect for every later call.
                        AllFunction.Password = AllFunction.Password.Replace("^_^", "&amp;")
                        Dim client As New Renci.SshNet.SftpClient(AllFunction.IP.Substring(7), Convert.ToInt32(AllFunction.Port), AllFunction.Username.Trim(), AllFunction.Password.Trim())
                        client.Connect()
                        ' Only the file name is sent, so the file is deleted relative to the SFTP
                        ' session's current directory.
                        client.DeleteFile(IO.Path.GetFileName(pathFile))
                        client.Disconnect()
                    Else
                        Dim result1 = ConnectToFTP(AllFunction.IP, CInt(AllFunction.Port), AllFunction.Username, AllFunction.Password)
                        If Not result1.Item2 Then
                            Return False
                        End If
                        Dim oscFTPServer As SFtp
                        oscFTPServer = result1.Item1
                        ' Keeps the text after the last "/"; with no "/", LastIndexOf gives -1, so
                        ' the start is 0 and the whole string is kept. For example, "in/a.txt"
                        ' becomes "a.txt".
                        pathFile = pathFile.Substring(pathFile.LastIndexOf("/") + 1)
                        Return oscFTPServer.RemoveFile(pathFile)
                    End If

                Catch ex As Exception
                    ' After logging, control reaches Return DeleteFileFTP, which is still False.
                    WriteErrorLog(ex, Nothing)
                End Try

            Else
                ' For this config value no request is sent, and the function falls through to
                ' return False.
                If AllFunction.ConfigCollection(16) <> "NewBlade_Mainhorse_MultiMachince" Then
                    ' pathFile must be a full FTP URI here, since it alone chooses the server and
                    ' the file.
                    Dim request As System.Net.FtpWebRequest = System.Net.WebRequest.Create(pathFile)
                    request.Credentials = New System.Net.NetworkCredential(AllFunction.Username, AllFunction.Password)
                    request.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
                    request.Proxy = Nothing
                    ' FIRST THE REQUEST IS SENT THROUGH
                    ' A RESPONSE WILL BE RECEIVED
                    Dim response As System.Net.FtpWebResponse = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)

                    ' DECLARE A STREAM OBJECT
                    Dim stream As IO.Stream = response.GetResponseStream()
                    stream.Close()
                    response.Close()
                    Return True
                End If
            End If
            ' The implicit return variable is set only on the service path, so in every other case
            ' that reaches here it is still False.
            Return DeleteFileFTP
        Catch ex As System.Net.WebException
            ' A WebException from the server carries the FTP response; its status text becomes the
            ' message of a new exception that is thrown and caught at once, so the log records the
            ' server's text with the original exception inside it.
            Dim ftpResponse As System.Net.FtpWebResponse = TryCast(ex.Response, System.Net.FtpWebResponse)
            If ftpResponse IsNot Nothing Then
                Dim statusCode As System.Net.FtpStatusCode = ftpResponse.StatusCode
                Dim statusDescription As String = ftpResponse.StatusDescription.ToString
                Try
                    Throw New Exception(statusDescription, ex)
                Catch temp As Exception
                    WriteErrorLog(temp, Nothing)
                    Logger.WriteLog(LogCategory.Info, "temp.ToString: " & temp.ToString)
                End Try
            End If
            Return False
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Sends an FTP AppendFile request for pathFile, which must be a full URI, and writes nothing
    ''' to the request stream. It returns True when the server answers; on a blank IP or any error
    ''' it returns False, since the Catch has no Return.
    ''' </summary>
    Public Function AppendFileFTP(ByVal pathFile As String) As Boolean
        Try
            If AllFunction.IP = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Vui lòng nhập IP cho Căn thứ HRM", "Cảnh báo")
                Return Nothing
            End If
            Dim request As System.Net.FtpWebRequest = System.Net.WebRequest.Create(pathFile)
            request.Credentials = New System.Net.NetworkCredential(AllFunction.Username, AllFunction.Password)
            request.Method = System.Net.WebRequestMethods.Ftp.AppendFile
            request.Proxy = Nothing
            ' FIRST THE REQUEST IS SENT THROUGH
            ' A RESPONSE WILL BE RECEIVED
            Dim response As System.Net.FtpWebResponse = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)

            ' DECLARE A STREAM OBJECT
            Dim stream As IO.Stream = response.GetResponseStream()
            stream.Close()
            response.Close()
            Return True
        Catch ex As Exception
            Dim posx As Integer = 0
            ' Looks for "line" in the stack trace, using a one-second regex timeout, to pull out a
            ' line number for ErrorLogger.
            If Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, "line", Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                ' The number is read only when "line" is not at the very start of the trace.
                If Val(Text.RegularExpressions.Regex.Match(ex.StackTrace, "line", Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    posx = ex.StackTrace.Substring(Text.RegularExpressions.Regex.Match(ex.StackTrace, "line", Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If
            ErrorLogger.WriteError(posx, ex.Message + " at:" + pathFile, "AppendFileFTP", System.Reflection.MethodBase.GetCurrentMethod().Name, SysErrorFilePath, Nothing)
        End Try
    End Function
    ''' <summary>
    ''' Returns True when the registered data providers include OleDb or SqlClient, and False
    ''' otherwise, since value starts as False.
    ''' </summary>
    Private Function CheckDLLExits() As Boolean
        Dim value As Boolean
        'Lấy tất cả tên của .NET Data Provider cho SQL
        Dim table As DataTable = Data.Common.DbProviderFactories.GetFactoryClasses()
        'Kiểm tra trong table có dll SqlClient và OleDb hay chưa
        For i As Integer = 0 To table.Rows.Count - 1

            ' Option Compare Text makes these name comparisons case-insensitive.
            If (table.Rows(i)("InvariantName") = "System.Data.OleDb" Or table.Rows(i)("InvariantName") = "System.Data.SqlClient") Then

                value = True
                Exit For
            End If
        Next

        CheckDLLExits = value
    End Function

End Module
End Namespace
