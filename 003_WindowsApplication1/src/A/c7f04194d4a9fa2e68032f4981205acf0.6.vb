' Shared helpers for a WinForms client built on DevExpress controls: binding a lookup editor to a
' DataTable, testing text against regular expressions from the indexed lookup
' ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b, passing exceptions to
' ErrorReporter with mcLoginUserName, writing a confirmation text file, adding a count footer to a
' grid, and downloading one file from a remote server. The download chooses SFTP through Chilkat
' or plain FTP through FtpWebRequest by inspecting the server name. When the caller omits
' connection details, it uses the shared RemoteFtpServer, RemoteFtpUser and RemoteFtpPassword
' values, so those must already be filled. Option Compare Text makes this module's = string
' comparisons case-insensitive.
Option Compare Text

Imports WindowsApplication1
Imports CCMService.Common
Imports DevExpress.XtraEditors

Namespace Global.A

Partial Module c7f04194d4a9fa2e68032f4981205acf0

    ''' <summary>
    ''' The editor is late-bound as Object, so the Properties members are resolved at run time. The
    ''' table needs at least one column, because the fallback branch reads Columns(0). With two or
    ''' more columns, the given indices are used unchecked, so an index past the last column throws.
    ''' </summary>
    Sub BindLookUpEditToTable(ByRef lookUpEdit As Object, ByVal table As DataTable, Optional ByVal displayColumnIndex As Integer = 0, Optional ByVal valueColumnIndex As Integer = 1)
        lookUpEdit.Properties.DataSource = table

        ' A one-column table binds that column as both display and value, so the shown text is
        ' also the selected value.
        If table.Columns.Count >= 2 Then
            lookUpEdit.Properties.DisplayMember = table.Columns(displayColumnIndex).ColumnName
            lookUpEdit.Properties.ValueMember = table.Columns(valueColumnIndex).ColumnName
        Else
            lookUpEdit.Properties.DisplayMember = table.Columns(0).ColumnName
            lookUpEdit.Properties.ValueMember = table.Columns(0).ColumnName
        End If
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text counts as valid and skips the pattern. Otherwise the result is
    ''' whether the lookup pattern matches anywhere in the text, since Regex.Match is not anchored
    ''' unless the pattern itself is. The one-second timeout makes a runaway pattern throw
    ''' RegexMatchTimeoutException instead of hanging.
    ''' </summary>
    Function c2d3a4f87333b2d34f784efff9f4ac626(ByVal text As String) As Boolean
        If text.Trim = String.Empty Then Return True

        Dim pattern As String = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67601)
        Dim result As System.Text.RegularExpressions.Match

        result = System.Text.RegularExpressions.Regex.Match(text, pattern, System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1))

        Return result.Success
    End Function

    ''' <summary>
    ''' Works the same way as c2d3a4f87333b2d34f784efff9f4ac626 with a different lookup pattern:
    ''' blank text passes, and the one-second timeout bounds the match.
    ''' </summary>
    Function c78dd9f8527f7974ab09b83473b2dd416(ByVal text As String) As Boolean
        If text.Trim = String.Empty Then Return True

        Dim pattern As String = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1248916)
        Dim result As System.Text.RegularExpressions.Match

        result = System.Text.RegularExpressions.Regex.Match(text, pattern, System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1))

        Return result.Success
    End Function


    ''' <summary>
    ''' The frames of an exception's stack trace run from the throw site at index 0 to the method
    ''' that caught it. Taking the last frame therefore reports the catching method and its line.
    ''' </summary>
    Public Sub LogExceptionForModule(ByVal ex As Exception, ByVal moduleName As String)
        Dim trace As New System.Diagnostics.StackTrace(ex, True)
        Dim lastFrameIndex As Integer
        Dim methodName As String
        Dim lineNumber As Integer

        lastFrameIndex = trace.FrameCount - 1
        methodName = trace.GetFrame(trace.FrameCount - 1).GetMethod().Name
        ' GetFileLineNumber returns 0 when no debug symbols are available, so the reported line
        ' may be 0.
        lineNumber = trace.GetFrame(trace.FrameCount - 1).GetFileLineNumber()

        Dim logged As Boolean
        logged = ErrorReporter.ReportErrorDetails(lineNumber, ex.Message, moduleName, methodName, mcLoginUserName, Nothing)

    End Sub

    ''' <summary>
    '''    Write data into a text file.
    ''' </summary>
    Sub WriteOutputConfirmFile(ByVal docNo As String, ByVal items As ArrayList)

        ' Write the document number and the items to "OutputConfirm.txt".
        Dim line As String = ""
        ' Passing False for append means each call replaces the previous file instead of adding to
        ' it. The file is written in the system default ANSI encoding.
        Dim writer_ As New System.IO.StreamWriter(LocalWorkFolder + "OutputConfirm.txt", False,
                                                  System.Text.Encoding.Default)

        line = ""
        ' The first item is appended straight after docNo with no separator, and every item is
        ' followed by " | ". For example, docNo "D1" with items "a" and "b" gives "Doc. No: D1a |
        ' b | ".
        line &= "Doc. No: " + docNo
        For i = 0 To items.Count - 1
            line &= items.Item(i).ToString + " | "
        Next

        writer_.WriteLine(line)
        ' A dashed rule follows the single data line as a visual terminator.
        writer_.WriteLine("----------------------------------------------------------------------------------------------------------------------------")

        ' Close the stream.
        writer_.Close()
    End Sub

    Sub ShowGridCountFooter(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView)
        Try
            With view
                ' The footer must be visible for the summary set on the first column to show.
                view.OptionsView.ShowFooter = True
                view.Columns(0).Width = 100
                ' Count counts rows regardless of the column's values; the second argument is the
                ' display format taken from the lookup.
                view.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6595771))
            End With
        Catch ex As Exception
            ' line stays 0 unless the stack-trace pattern is found after the start of the trace.
            Dim line As Integer
            If System.Text.RegularExpressions.Regex.IsMatch(ex.StackTrace, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68461), System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)) Then
                If Val(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68461), System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index) > 0 Then
                    ' The text starting six characters past the match position is assigned to the
                    ' Integer line through implicit conversion, so it relies on that text
                    ' converting to a number.
                    line = ex.StackTrace.Substring(System.Text.RegularExpressions.Regex.Match(ex.StackTrace, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(68461), System.Text.RegularExpressions.RegexOptions.None, TimeSpan.FromSeconds(1)).Index + 6)
                End If
            End If

            Dim logged As Boolean
            ' Module and method names for the report come from the lookup rather than from the
            ' exception.
            logged = ErrorReporter.ReportErrorDetails(line, ex.Message, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6587679),
                                                                                        ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6594234), mcLoginUserName, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Download file from file server using sFtp method (Chilkat) or Ftp method.
    ''' </summary>
    ''' <param name="fullLocalPath">Full local file with path &amp; filename (ex: C:\SomeFile.xxx)</param>
    ''' <param name="serverName">Server or IP</param>
    ''' <param name="userName">Username utk masuk ke server FTP it</param>
    ''' <param name="password">Password utk masuk ke server FTP it</param>
    ''' <param name="port">Port server kepada Sever ex: (21/2222)</param>
    Function DownloadServerFile(ByVal fullLocalPath As String,
                                                Optional ByVal serverName As String = Nothing,
                                                Optional ByVal userName As String = Nothing,
                                                Optional ByVal password As String = Nothing,
                                                Optional ByVal port As Integer = -1,
                                                Optional ByVal subFolder As String = Nothing,
                                                Optional ByVal useDefaultUrl As Boolean = True) As Boolean

        Dim fileInfo As New System.IO.FileInfo(fullLocalPath)
        Dim url As String = String.Empty
        Dim ftpServer As String
        Dim ftpUser As String
        Dim ftpPassword As String

        ' Each of server, user and password falls back independently to its shared value only when
        ' it is Nothing. An empty string is used as given.
        If serverName Is Nothing Then
            ftpServer = RemoteFtpServer.TrimEnd(New Char() {"/"}) 'Current ON global (via LOGIN)
        Else
            ftpServer = serverName.TrimEnd(New Char() {"/"})
        End If

        If userName Is Nothing Then
            ftpUser = RemoteFtpUser
        Else
            ftpUser = userName
        End If

        If password Is Nothing Then
            ftpPassword = RemoteFtpPassword
        Else
            ftpPassword = password
        End If

        ' IIf evaluates both arms, and the unset marker -1 becomes "21". For example, port 2222
        ' gives "2222" and the default -1 gives "21".
        Dim portText = CStr(IIf(port <> -1, port.ToString, 21))

        ''Karena cause by proses create sub directory kita cleared subdir ini supaya directory tepat
        Dim subDir As String = String.Empty

        If subFolder IsNot Nothing Then
            ' Slashes are stripped from both ends so the URL format can add its own separators.
            ' For example, "/in/data/" becomes "in/data".
            subDir = subFolder.TrimEnd(New Char() {"/"}).TrimStart(New Char() {"/"})
        End If

        ' String.Contains is case-sensitive even under Option Compare Text, so the server name is
        ' upper-cased before the protocol check.
        If ftpServer.ToUpper.Contains(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3785230)) Then
            Dim sftp As Chilkat.SFtp = Nothing
            Try
                Dim connection = ConnectSftpServer(ftpServer, CInt(portText), ftpUser, ftpPassword)
                ' ConnectSftpServer returns the client and a success flag. On failure sftp is
                ' still Nothing, so the Finally block has nothing to disconnect.
                If connection.Item2 = False Then Return False

                sftp = connection.Item1

                Dim remotePath As String = String.Empty
                If subFolder IsNot Nothing Then
                    remotePath = String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6593242), subDir, fileInfo.Name)

                Else
                    remotePath = String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63876), fileInfo.Name)
                End If

                Dim localPath As String = fullLocalPath

                Logger.WriteLog(LogCategory.[Info], ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6595810) & remotePath)
                Logger.WriteLog(LogCategory.[Info], ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6595871) & localPath)

                ' On a failed download, Chilkat's LastErrorText is shown to the user before
                ' returning False.
                Dim downloaded As Boolean = sftp.DownloadFileByName(remotePath, localPath)
                If downloaded = False Then
                    Dim result = XtraMessageBox.Show(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6592418) & sftp.LastErrorText, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6592294))
                    Return False
                End If
            Catch ex As Exception
                ReportException(ex, Nothing)
                Return False
            Finally
                ' Finally runs on every exit from the Try, including the early Return statements,
                ' so the connection is always closed and disposed once it exists.
                If sftp IsNot Nothing Then
                    sftp.Disconnect()
                    sftp.Dispose()
                End If
            End Try
        Else

            If subFolder IsNot Nothing Then

                If useDefaultUrl Then
                    ' The URL format depends on three things: whether a subfolder was given,
                    ' useDefaultUrl, and whether the server name contains the lookup marker. When
                    ' useDefaultUrl is False, the port text is also compared with a lookup value.
                    url = CStr(IIf(ftpServer.ToUpper.Contains(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61142)), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61151), ftpServer, portText, subDir, fileInfo.Name), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61182), ftpServer, portText, subDir, fileInfo.Name)))
                Else
                    If portText = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1546151) Then
                        url = CStr(IIf(ftpServer.ToUpper.Contains(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61142)), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6595930), ftpServer, portText, subDir, fileInfo.Name), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6595953), ftpServer, portText, subDir, fileInfo.Name)))
                    Else
                        url = CStr(IIf(ftpServer.ToUpper.Contains(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61142)), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61151), ftpServer, portText, subDir, fileInfo.Name), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61182), ftpServer, portText, subDir, fileInfo.Name)))
                    End If
                End If
            Else
                If useDefaultUrl Then
                    url = CStr(IIf(ftpServer.ToUpper.Contains(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61142)), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61225), ftpServer, portText, fileInfo.Name), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61248), ftpServer, portText, fileInfo.Name)))
                Else
                    url = CStr(IIf(ftpServer.ToUpper.Contains(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61142)), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6595988), ftpServer, portText, fileInfo.Name), String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596003), ftpServer, portText, fileInfo.Name)))
                End If
            End If

            Logger.WriteLog(LogCategory.[Info], ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596030) & url)

            'Test pertama Valid folder lokal utk Download
            Try
                ' The local folder is checked before contacting the server, so a missing folder
                ' fails without any network traffic.
                If fileInfo.Directory.Exists = False Then
                    ShowMessageDialog(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596061) & fileInfo.Directory.FullName & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6596090), Nothing, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)

                    Return False
                End If

                Dim request As System.Net.FtpWebRequest = DirectCast(System.Net.WebRequest.Create(url), System.Net.FtpWebRequest)
                request.Credentials = New System.Net.NetworkCredential(ftpUser, ftpPassword)
                ' The FTP command comes from the lookup. Proxy is set to Nothing so the request
                ' goes directly to the server instead of through the system default proxy.
                request.Method = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4833830)
                request.Proxy = Nothing

                Using response As System.Net.FtpWebResponse = DirectCast(request.GetResponse(), System.Net.FtpWebResponse)
                    Using responseStream As System.IO.Stream = response.GetResponseStream()
                        ' FileMode.Create truncates an existing file at this path, so a download
                        ' that fails partway leaves a partial file.
                        Using fileStream As New System.IO.FileStream(fullLocalPath, System.IO.FileMode.Create, System.IO.FileAccess.ReadWrite)

                            Dim buffer(2047) As Byte
                            Dim bytesRead As Integer = 0

                            ' The loop copies in 2048-byte chunks until Read returns 0 at end of
                            ' stream. The last pass writes zero bytes, which has no effect.
                            Do
                                bytesRead = responseStream.Read(buffer, 0, buffer.Length)
                                fileStream.Write(buffer, 0, bytesRead)
                            Loop While bytesRead <> 0

                            responseStream.Close()
                            fileStream.Flush()
                            fileStream.Close()
                            response.Close()
                        End Using
                    End Using
                End Using
            Catch webEx As System.Net.WebException
                ' When the server replied, its FTP status description replaces the generic
                ' WebException message.
                Dim errorResponse As System.Net.FtpWebResponse = TryCast(webEx.Response, System.Net.FtpWebResponse)
                Dim statusCode As System.Net.FtpStatusCode
                Dim statusDescription As String = webEx.Message
                If errorResponse IsNot Nothing Then
                    statusCode = errorResponse.StatusCode
                    statusDescription = errorResponse.StatusDescription.ToString()
                End If

                ' Throwing and catching the wrapper gives it a stack trace and keeps the original
                ' WebException as InnerException for ReportException.
                Try
                    Throw New Exception(statusDescription, webEx)
                Catch ex As Exception
                    ReportException(ex, Nothing)
                End Try

                Return False
            Catch ex As Exception
                ReportException(ex, Nothing)

                Return False
            End Try
        End If

        ' This line is reached only when the SFTP or FTP transfer finished without taking any of
        ' the False returns above.
        Return True

    End Function


End Module

End Namespace
