' Stand-in for Chilkat.SFtp (Chilkat's library is not served): the members the program calls, handing on to
' SSH.NET's SftpClient. Connect takes the host and port, AuthenticatePw opens the session with the password.
Imports Renci.SshNet

Namespace Chilkat

    Public Class SFtp
        Inherits ChilkatObject
        Implements IDisposable

        Private _host As String
        Private _port As Integer
        Private _client As SftpClient
        Private ReadOnly _openDirs As New Dictionary(Of String, String)

        Public Property ConnectTimeoutMs As Integer = 30000
        Public Property IdleTimeoutMs As Integer = 0

        Public Function Connect(hostname As String, port As Integer) As Boolean
            _host = hostname
            _port = port
            Return Attempt(Sub() If String.IsNullOrEmpty(hostname) Then Throw New ArgumentException("No host given"))
        End Function

        Public Function AuthenticatePw(login As String, password As String) As Boolean
            Return Attempt(Sub()
                               Dim info As New PasswordConnectionInfo(_host, _port, login, password)
                               info.Timeout = TimeSpan.FromMilliseconds(ConnectTimeoutMs)
                               _client = New SftpClient(info)
                               If IdleTimeoutMs > 0 Then _client.OperationTimeout = TimeSpan.FromMilliseconds(IdleTimeoutMs)
                               _client.Connect()
                           End Sub)
        End Function

        Public Function InitializeSftp() As Boolean
            Return Attempt(Sub() If _client Is Nothing OrElse Not _client.IsConnected Then Throw New InvalidOperationException("Not connected"))
        End Function

        Public Function UploadFileByName(remoteFilePath As String, localFilePath As String) As Boolean
            Return Attempt(Sub()
                               Using local As FileStream = File.OpenRead(localFilePath)
                                   _client.UploadFile(local, remoteFilePath, True)
                               End Using
                           End Sub)
        End Function

        Public Function DownloadFileByName(remoteFilePath As String, localFilePath As String) As Boolean
            Return Attempt(Sub()
                               Using local As FileStream = File.Create(localFilePath)
                                   _client.DownloadFile(remoteFilePath, local)
                               End Using
                           End Sub)
        End Function

        Public Function GetFileSizeStr(pathOrHandle As String, followLinks As Boolean, isHandle As Boolean) As String
            Dim size As String = Nothing
            Attempt(Sub() size = _client.GetAttributes(pathOrHandle).Size.ToString())
            Return size
        End Function

        Public Function GetFileLastModified(pathOrHandle As String, followLinks As Boolean, isHandle As Boolean) As Date
            Dim modified As Date
            Attempt(Sub() modified = _client.GetLastWriteTime(pathOrHandle))
            Return modified
        End Function

        Public Function OpenDir(dirPath As String) As String
            Dim handle As String = Nothing
            If Attempt(Sub() If Not _client.Exists(dirPath) Then Throw New DirectoryNotFoundException(dirPath)) Then
                handle = Guid.NewGuid().ToString("N")
                _openDirs(handle) = dirPath
            End If
            Return handle
        End Function

        Public Function ReadDir(handle As String) As SFtpDir
            Dim listing As SFtpDir = Nothing
            Attempt(Sub()
                        Dim names As New List(Of String)
                        For Each entry In _client.ListDirectory(_openDirs(handle))
                            If entry.Name <> "." AndAlso entry.Name <> ".." Then names.Add(entry.Name)
                        Next
                        listing = New SFtpDir(names)
                    End Sub)
            Return listing
        End Function

        Public Function RemoveFile(filePath As String) As Boolean
            Return Attempt(Sub() _client.DeleteFile(filePath))
        End Function

        Public Sub Disconnect()
            If _client IsNot Nothing AndAlso _client.IsConnected Then _client.Disconnect()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If _client IsNot Nothing Then _client.Dispose()
            _client = Nothing
        End Sub

    End Class

    ' Stand-in for Chilkat.SFtpDir: the names that SFtp.ReadDir found in a remote directory.
    Public Class SFtpDir

        Private ReadOnly _names As List(Of String)

        Friend Sub New(names As List(Of String))
            _names = names
        End Sub

        Public ReadOnly Property NumFilesAndDirs As Integer
            Get
                Return _names.Count
            End Get
        End Property

        Public Function GetFilename(index As Integer) As String
            Return _names(index)
        End Function

    End Class

End Namespace
