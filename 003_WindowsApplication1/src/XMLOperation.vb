' Serializes objects to XML with XmlSerializer and reads them back, either locally or through an
' FTP server. Each public read and write first calls SetFileName, which sets the shared FileName
' property and creates its folder, and the later steps use that path. CreateFileDisclaimer makes
' sure the FTP directory exists, writes a temporary file, uploads it and deletes the local copy.
' ReadFileDisclaimer downloads into a DisclaimerSetup folder under the application base before
' deserializing. Failures are reported through fbShowErrorInfo and returned as False or an error
' flag rather than rethrown.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Net

Public Class XMLOperation
    ''' <summary>
    ''' Each call to SetFileName overwrites this value, so it always reflects the most recent
    ''' operation.
    ''' </summary>
    Public Property FileName() As String = String.Empty
    ''' <summary>
    ''' Nothing selects Configure.xml in the application base directory. The parent folder is
    ''' created if it is missing, so later writes do not fail for lack of a folder.
    ''' </summary>
    Private Sub SetFileName(Optional ByVal pcFileFullName As String = Nothing)
        Dim loFile As System.IO.FileInfo = Nothing

        Try
            If pcFileFullName IsNot Nothing Then
                FileName = pcFileFullName
            Else
                FileName = AppDomain.CurrentDomain.BaseDirectory & "Configure.xml"
            End If

            loFile = New System.IO.FileInfo(FileName)
            If Not loFile.Directory.Exists Then
                loFile.Directory.Create()
            End If
        Finally
            loFile = Nothing
        End Try

    End Sub

    ''' <summary>
    ''' save to server
    ''' </summary>
    ''' <typeparam name="T"></typeparam>
    ''' <param name="ValToSerialize"></param>
    ''' <param name="pcFilePath"></param>
    ''' <returns></returns>
    Public Function CreateFileDisclaimer(Of T)(ByVal ValToSerialize As T, ByVal pcDirectoryUri As String, ByVal Optional pcFilePath As String = Nothing) As Boolean
        Try
            ' With no explicit path, the temporary file is Configure.xml in the system temp
            ' folder, not the default that SetFileName would pick.
            SetFileName(If(pcFilePath, IO.Path.Combine(IO.Path.GetTempPath(), "Configure.xml")))


            Dim loTupleReturn As Tuple(Of Boolean, Boolean) = CheckFtpDirectoryExists(pcDirectoryUri)

            'loTupleReturn.Item1 Directory is exists
            'loTupleReturn.Item2 has error

            If loTupleReturn.Item2 Then Return False
            ' A listing error stops here. A missing directory is created first, and a failed
            ' creation also returns False.
            If Not loTupleReturn.Item1 Then
                'Create Directory
                If Not CreateFtpDirectory(pcDirectoryUri) Then Return False

            End If


            'Upload File to FTP Server
            Dim loXmlSerializer As New XmlSerializer(GetType(T))
            ' The Using block writes and closes the file before its attributes change and before
            ' the upload.
            Dim loSw As New IO.StreamWriter(FileName)

            Using loSw
                loXmlSerializer.Serialize(loSw, ValToSerialize)
            End Using


            ''Set to read only
            Dim loFilInfo As New System.IO.FileInfo(FileName)
            ' Assigning Attributes replaces all existing flags with ReadOnly alone.
            loFilInfo.Attributes = IO.FileAttributes.ReadOnly

            loFilInfo = Nothing
            ' The upload result becomes the method's result; the Finally block still removes the
            ' local copy.
            Return fbUploadFileToFTPServer(FileName, pcDirectoryUri, Nothing, Nothing, CInt(gnFileOperationTimeoutInSecond), Nothing)

        Catch ex As Exception
            fbShowErrorInfo(ex, Nothing)
            Return False
        Finally
            'Delete Object
            If CheckFileExists(FileName) Then
                ' The read-only flag must be cleared first, because File.Delete fails on a
                ' read-only file.
                IO.File.SetAttributes(FileName, IO.FileAttributes.Normal)
                IO.File.Delete(FileName)
            End If
        End Try
    End Function

    ''' <summary>
    ''' Writes to the given path and leaves the file read-only and hidden. Returns False if any step
    ''' throws.
    ''' </summary>
    Public Function CreateFile(Of T)(ByVal ValToSerialize As T, pcFileFullName As String) As Boolean
        Try
            SetFileName(pcFileFullName)
            Dim loFilInfo As New System.IO.FileInfo(FileName)

            Dim loXmlSerializer As New XmlSerializer(GetType(T))
            ' An existing file has its flags cleared, because StreamWriter cannot overwrite a
            ' read-only or hidden file.
            If loFilInfo.Exists Then
                loFilInfo.IsReadOnly = False
                loFilInfo.Attributes = IO.FileAttributes.Normal
            End If
            Using loSw As New IO.StreamWriter(FileName)
                loXmlSerializer.Serialize(loSw, ValToSerialize)
            End Using


            ''Set to read only
            loFilInfo.IsReadOnly = True
            ' This replaces the flags with exactly ReadOnly and Hidden, so any other attributes
            ' are dropped.
            loFilInfo.Attributes = IO.FileAttributes.ReadOnly Or IO.FileAttributes.Hidden
            loFilInfo = Nothing
        Catch ex As Exception
            fbShowErrorInfo(ex, Nothing)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' DeserializeVal is assigned only after the download succeeds and the file is found.
    ''' </summary>
    Public Function ReadFileDisclaimer(Of T)(ByRef DeserializeVal As T, Optional pcFileName As String = "UserSecurity.Xml") As Boolean
        Try
            Dim lcCurrentFDirectory As String = System.AppDomain.CurrentDomain.BaseDirectory
            SetFileName(lcCurrentFDirectory + "\DisclaimerSetup\" & pcFileName)

            ' If the download fails or the file is absent, the method returns False and
            ' DeserializeVal is left unchanged.
            If Not fbDownloadFileFromFTPServer(lcCurrentFDirectory, "DisclaimerSetup\" & pcFileName) Then Return False

            If Not CheckFileExists(FileName) Then
                Return False
            End If

            'Afterward create & save
            Dim loXmlSerializer As New XmlSerializer(GetType(T))
            Using loReader As IO.FileStream = New IO.FileStream(FileName, IO.FileMode.Open)
                DeserializeVal = CType(loXmlSerializer.Deserialize(loReader), T)
            End Using

        Catch ex As Exception
            fbShowErrorInfo(ex, Nothing)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads a local XML file into DeserializeVal. If the file is missing, the method returns False
    ''' and leaves the value as it was.
    ''' </summary>
    Public Function ReadFile(Of T)(ByRef DeserializeVal As T, pcFileFullName As String) As Boolean
        Try
            SetFileName(pcFileFullName)

            If Not CheckFileExists(FileName) Then Return False


            'Afterward create & save
            Dim loXmlSerializer As New XmlSerializer(GetType(T))

            ' Read-only access lets this open files that CreateFile marked read-only.
            Using loReader As New FileStream(FileName, FileMode.Open, IO.FileAccess.Read)
                DeserializeVal = CType(loXmlSerializer.Deserialize(loReader), T)
            End Using


        Catch ex As Exception
            fbShowErrorInfo(ex, Nothing)
            Return False
        End Try
        Return True
    End Function

    Public Function CheckFileExists(pcFilePath As String) As Boolean
        Return File.Exists(pcFilePath)
    End Function

    Public Function CreateFtpDirectory(ByVal pcDirectoryUri As String, Optional pcFtpUserId As String = "", Optional pcFtpPwd As String = "") As Boolean
        ' An empty user id or password falls back to gcFtpUserName or gcFtpPassword;
        ' CheckFtpDirectoryExists does the same.
        Dim lcFtpUserId As String = CStr(IIf(pcFtpUserId.Equals(String.Empty), gcFtpUserName, pcFtpUserId))
        Dim lcFtpPwd As String = CStr(IIf(pcFtpPwd.Equals(String.Empty), gcFtpPassword, pcFtpPwd))
        Dim ftpRequest As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create(pcDirectoryUri), System.Net.FtpWebRequest)
        ftpRequest.Credentials = New NetworkCredential(lcFtpUserId, lcFtpPwd)
        ' Passive mode, binary transfer, no keep-alive and no proxy, the same settings
        ' CheckFtpDirectoryExists uses.
        ftpRequest.UsePassive = True
        ftpRequest.UseBinary = True
        ftpRequest.KeepAlive = False
        ftpRequest.Proxy = Nothing

        Try
            ftpRequest.Method = System.Net.WebRequestMethods.Ftp.MakeDirectory
            Dim response As System.Net.WebResponse = ftpRequest.GetResponse()
            response.Close()
        Catch ex As System.Net.WebException
            Dim exResponse As System.Net.FtpWebResponse = TryCast(ex.Response, System.Net.FtpWebResponse)
            ' The server's status text is preferred over the generic message. It is wrapped in a
            ' new exception, with the original as inner, so that fbShowErrorInfo shows it.
            Dim exStatusDescription As String = If(exResponse IsNot Nothing, exResponse.StatusDescription, ex.Message)

            Try
                Throw New Exception(exStatusDescription, ex)
            Catch exNew As Exception
                fbShowErrorInfo(exNew, Nothing)
            End Try
            Return False
        Catch ex As Exception
            fbShowErrorInfo(ex, Nothing)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Returns (exists, hasError). A successful listing gives (True, False).
    ''' ActionNotTakenFileUnavailable (FTP 550) gives (False, False). Any other failure is reported
    ''' and gives (False, True).
    ''' </summary>
    Public Function CheckFtpDirectoryExists(ByVal pcDirectoryUri As String, Optional pcFtpUserId As String = "", Optional pcFtpPwd As String = "") As Tuple(Of Boolean, Boolean)
        Dim lcFtpUserId As String = CStr(IIf(pcFtpUserId.Equals(String.Empty), gcFtpUserName, pcFtpUserId))
        Dim lcFtpPwd As String = CStr(IIf(pcFtpPwd.Equals(String.Empty), gcFtpPassword, pcFtpPwd))
        Dim ftpRequest As System.Net.FtpWebRequest = CType(System.Net.WebRequest.Create(pcDirectoryUri), System.Net.FtpWebRequest)
        ftpRequest.Credentials = New NetworkCredential(lcFtpUserId, lcFtpPwd)
        ftpRequest.UsePassive = True
        ftpRequest.UseBinary = True
        ftpRequest.KeepAlive = False
        ftpRequest.Proxy = Nothing

        Try
            ftpRequest.Method = System.Net.WebRequestMethods.Ftp.ListDirectory

            Using response As System.Net.FtpWebResponse = TryCast(ftpRequest.GetResponse(), System.Net.FtpWebResponse)

                Using reader As StreamReader = New StreamReader(response.GetResponseStream())
                    ' The listing body is read only to complete the request; its contents are not
                    ' used.
                    reader.ReadToEnd()
                End Using
            End Using

            Return New Tuple(Of Boolean, Boolean)(True, False)


        Catch ex As System.Net.WebException
            Dim exResponse As System.Net.FtpWebResponse = TryCast(ex.Response, System.Net.FtpWebResponse)
            ' Only this status counts as a missing directory; every other FTP or network error
            ' counts as a failure.
            If exResponse IsNot Nothing AndAlso exResponse.StatusCode.Equals(Net.FtpStatusCode.ActionNotTakenFileUnavailable) Then
                Return New Tuple(Of Boolean, Boolean)(False, False)
            End If

            Dim exStatusDescription As String = If(exResponse IsNot Nothing, exResponse.StatusDescription, ex.Message)

            Try
                Throw New Exception(exStatusDescription, ex)
            Catch exNew As Exception
                fbShowErrorInfo(exNew, Nothing)
                Return New Tuple(Of Boolean, Boolean)(False, True)
            End Try

        Catch ex As Exception
            fbShowErrorInfo(ex, Nothing)
            Return New Tuple(Of Boolean, Boolean)(False, True)
        End Try
    End Function

    ''' <summary>
    ''' FileName stays empty until a method calls SetFileName.
    ''' </summary>
    Public Sub New()
    End Sub
End Class
