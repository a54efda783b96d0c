' Shared helpers for a DevExpress desktop client: locking a GridView against user sorting,
' filtering and grouping, simple date validation, and moving files to and from a remote server
' over FTP, SFTP or the application's web service. The FTP helpers take their connection settings
' from module-level globals (host, port, user id, password). A host that looks like SFTP is
' handled through Chilkat SFtp sessions from CreateSFTP, whose tuple carries the session in Item1
' and a success flag in Item2; any other host goes through FtpWebRequest. Failures are shown
' through CatchOperations or Errormanager.DisplayError and reach callers as False or Nothing.
' Option Compare Text makes the = and Select Case string comparisons below case-insensitive.
Option Compare Text
Imports System.IO
Imports System.Data
Imports System.Data.OleDb
Imports System.ComponentModel

Imports CCMService.Entity
Imports CCMService.Authentication.ServiceAuthenticationService
Imports CCMService.Common
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors
Imports System.Web.UI
Imports System.Web.UI.Page
Imports System.Net

Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraEditors.Controls
Imports System.Security
Partial Module generalmodule

    ''' <summary>
    ''' Resets a grid to its unfiltered, unsorted order and then stops the user from sorting,
    ''' filtering or grouping it again.
    ''' </summary>
    Public Sub DisableGridFeatures(ByVal grvwmain As GridView)
        Try
            With grvwmain
                .ActiveFilter.Clear()
                .ClearSorting()
                .OptionsView.ShowAutoFilterRow = False
                .OptionsCustomization.AllowSort = False
                .OptionsCustomization.AllowFilter = False
                .OptionsCustomization.AllowGroup = False
            End With

        Catch ex As Exception
            Dim lnErrno As Integer = 0
            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnErrno = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If
            Errormanager.DisplayError(lnErrno, ex.Message, "General Module", "DisableGridFeatures", gcUserId, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True unless the selected check fails; an lcOption other than "Compare" or "Check"
    ''' performs no validation and also returns True.
    ''' </summary>
    Public Function checkdate(ByRef lcOption As String, ByRef lcfirstdate As Date, ByRef lcseconddate As Date, Optional ByVal lccalledfrom As String = "") As Boolean
        Dim lbvalid As Boolean = True
        ' When the first date's text matches one of these blank forms, it is treated as not
        ' entered and accepted without calling clsValidate.
        If lcfirstdate.ToString().Trim = "" Or lcfirstdate.ToString = "  /  /    " Or lcfirstdate.ToString = "12:00:00 AM" Then
            Return lbvalid
        End If

        Dim lobjValidate As New clsValidate
        Select Case lcOption
            Case "Compare"
                ' Datecompare receives lccalledfrom as well as both dates.
                If lobjValidate.Datecompare(lcfirstdate, lcseconddate, lccalledfrom) = False Then lbvalid = False
            Case "Check"
                ' Only the first date is validated here; lcseconddate is ignored.
                If lobjValidate.Validatedate(lcfirstdate) = False Then lbvalid = False
        End Select

        checkdate = lbvalid
        lobjValidate = Nothing
    End Function


    ''' <summary>
    ''' Returns True regardless of its arguments, because neither argument is read.
    ''' </summary>
    Public Function checkaddressline1(ByRef lcaddress1 As String, ByRef lcholder As String) As Boolean


        Dim lbvalid As Boolean = True

        checkaddressline1 = lbvalid
    End Function

    ''' <summary>
    ''' Fetches one remote file into the local folder filepath, choosing the web service, SFTP or
    ''' plain FTP from the login type and host setting, and returns False on any failure.
    ''' </summary>
    Public Function FtpDownload(ByVal filepath As String, ByVal filename As String) As Boolean
        Try
            ' Branch logins with web upload enabled never touch FTP directly: the service pulls
            ' the file, and the client then fetches it over HTTP.
            If gLoginType = LoginType.Branch And gcwebfileupload = "Y" Then
                Dim obj As New Net.WebClient
                Dim buserauth As String = ""
                ' The service decrypts the FTP host, port, user and password, as its own FtpDownload encrypts them.
                FtpDownload = ServiceEndpoint.CCMServiceClient.FtpDownloadFile(filepath, CommonCryptoEngine.Encrypt(gcHostname), filename, CommonCryptoEngine.Encrypt(gcFTPportnumber), CommonCryptoEngine.Encrypt(gcFTPUserID), CommonCryptoEngine.Encrypt(gcFTPUserpassword), IIf(gbUsePassive, 1, 0), IIf(gbkeepalive, 1, 0), buserauth)

                ' The download URL is the service address with "DataService.svc" removed plus
                ' "Download/" and the file name, for example ".../DataService.svc" gives
                ' ".../Download/report.txt".
                obj.DownloadFile(ServiceEndpoint.CCMServiceUri.Replace("DataService.svc", "") + "Download/" + filename, filepath + "/" + filename)
                ' The result is set to True once the HTTP download completes without throwing,
                ' replacing the service call's return value.
                FtpDownload = True
            Else
                Dim lcStr As String = String.Empty
                Dim lbln As Boolean = False
                Dim lobj As Chilkat.SFtp
                Dim lcfilestr As String = String.Empty

                ' The local folder must already exist, because neither transfer path creates it.
                If System.IO.Directory.Exists(filepath) = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("This Filepath " & filepath & "Does Not Exist.Please Check")
                    FtpDownload = False
                    Exit Function
                End If

                If gcHostname = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("FTP Port Number is not set. Enter it from Parameter option", "ZENSATRO: FTPDownload")
                    FtpDownload = False
                    Exit Function
                ElseIf gcHostname.ToUpper.Contains("SFTP") Then
                    Dim objsftpRes = CreateSFTP(gcHostname, gcFTPportnumber, gcFTPUserID, gcFTPUserpassword)
                    If objsftpRes.Item2 = False Then
                        FtpDownload = False
                        Exit Function
                    End If
                    lobj = objsftpRes.Item1

                    ' The remote path is just the file name, so it is resolved against the SFTP
                    ' session's starting directory.
                    Dim lcsftppath As String = filename
                    Dim lclocalfile As String = System.IO.Path.Combine(filepath, filename)

                    Logger.WriteLog(LogCategory.Info, "lcRemoteFilePath :- " & lcsftppath)
                    Logger.WriteLog(LogCategory.Info, "lcLocalFilePath :- " & lclocalfile)

                    lbln = lobj.DownloadFileByName(lcsftppath, lclocalfile)
                    If lbln = False Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("FtpDownload " & lobj.LastErrorText, "ZENSATRO-SFTP Transfer")
                        FtpDownload = False
                        Exit Function
                    End If
                    FtpDownload = True
                Else
                    Dim lcTemp As String = ""

                    If gcFTPportnumber.Trim = "" Or gcFTPportnumber = "0" Then
                        lcTemp = Trim(gcHostname)
                    Else
                        lcTemp = Trim(gcHostname).TrimEnd("/") + ":" + gcFTPportnumber.Trim + "/"
                    End If

                    Dim lcReq As System.Net.FtpWebRequest = System.Net.WebRequest.Create(lcTemp + filename)

                    ' Credentials are attached only when both user id and password are non-blank;
                    ' otherwise the request uses FtpWebRequest's default anonymous logon.
                    If gcFTPUserID.Trim <> "" And gcFTPUserpassword.Trim <> "" Then
                        lcReq.Credentials = New System.Net.NetworkCredential(gcFTPUserID, gcFTPUserpassword)
                    End If

                    lcReq.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
                    lcReq.Proxy = Nothing

                    Dim lcresp As System.Net.FtpWebResponse = lcReq.GetResponse
                    Dim respstram As IO.Stream = lcresp.GetResponseStream()

                    ' FileMode.Create overwrites any existing local file of the same name.
                    Dim fs As IO.FileStream = New IO.FileStream(filepath + "\" + filename, IO.FileMode.Create, IO.FileAccess.ReadWrite)
                    Dim buffer As Byte() = New Byte(2047) {}
                    Dim byteread As Integer = 0

                    ' Copies the response in 2 KB chunks; the final Read returns 0, which writes
                    ' nothing and ends the loop.
                    Do
                        byteread = respstram.Read(buffer, 0, buffer.Length)
                        fs.Write(buffer, 0, byteread)

                    Loop While (byteread <> 0)
                    respstram.Close()
                    fs.Flush()
                    fs.Close()
                    lcresp.Close()
                    Return True
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Splits the target path into its folder and file name and downloads that name from the server
    ''' into that folder.
    ''' </summary>
    Public Function FtpDownloadExpFile(ByVal lcSourceFile As String, ByVal lcTargerFile As String) As Boolean

        Dim fileToProcess As New FileInfo(lcTargerFile)
        FtpDownload(fileToProcess.Directory.FullName, fileToProcess.Name)

    End Function

    ''' <summary>
    ''' Returns the remote file names matching the extension and option prefix, or Nothing when the
    ''' host is blank or any step fails; callers must tell Nothing apart from an empty list.
    ''' </summary>
    Public Function GetFTPFileList(ByVal lcoption As String, ByVal lcfileextension As String) As System.Collections.ArrayList
        Dim lobj As Chilkat.SFtp
        Try
            Dim lpfeDirectories As System.Collections.ArrayList = New System.Collections.ArrayList
            Dim lcFileStr As String

            If gcHostname = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("FTP Port Number is not set. Enter it from Parameter option", "ZENSATRO: GetFTPfileList")
                Return Nothing
            ElseIf gcHostname.Contains("sftp") Then
                Dim objsftpRes = CreateSFTP(gcHostname, gcFTPportnumber, gcFTPUserID, gcFTPUserpassword)
                If objsftpRes.Item2 = False Then
                    Return Nothing
                End If
                lobj = objsftpRes.Item1
                ' Lists the session's current directory; subdirectory entries are included in the
                ' names read.
                Dim lchandle As String = lobj.OpenDir(".")
                Dim lodir As Chilkat.SFtpDir = lobj.ReadDir(lchandle)
                Logger.WriteLog(LogCategory.Info, "lodir.NumFilesAndDirs :- " + lodir.NumFilesAndDirs.ToString)
                Dim strb As New System.Text.StringBuilder
                Dim lcfnames As List(Of String) = New List(Of String)
                For i As Integer = 0 To lodir.NumFilesAndDirs - 1 Step 1
                    Dim lcfilename As String = lodir.GetFilename(i)
                    strb.Append(lcfilename + vbCrLf)
                    lcfnames.Add(lcfilename)
                Next
                Logger.WriteLog(LogCategory.Info, "lcFilestr :- " + strb.ToString)

                Dim lcfilelist As List(Of String) = New List(Of String)
                ' The extension filter is an ordinal Contains on the uppercased name, so
                ' lcfileextension must be uppercase to match; lcoption plays no part on the SFTP
                ' path.
                lcfilelist = lcfnames.Where(Function(l) l.ToUpper().Contains(lcfileextension)).ToList
                lcfnames = Nothing
                lpfeDirectories.AddRange(lcfilelist)
                Logger.WriteLog(LogCategory.Info, "lofile :- " + lpfeDirectories.Count.ToString)
            Else
                Dim lcrequrst As System.Net.FtpWebRequest

                If gcFTPportnumber.Trim = "" Or gcFTPportnumber = "0" Then
                    lcrequrst = System.Net.WebRequest.Create(gcHostname)
                Else
                    lcrequrst = System.Net.WebRequest.Create(Trim(gcHostname).TrimEnd("/"c) + ":" + gcFTPportnumber.Trim + "/")
                End If

                lcrequrst.Credentials = New Net.NetworkCredential(gcFTPUserID, gcFTPUserpassword)
                lcrequrst.Method = System.Net.WebRequestMethods.Ftp.ListDirectory
                lcrequrst.Proxy = Nothing

                ' ListDirectory returns the bare names as one text block, which the loops below
                ' slice by fixed lengths around each extension match.
                Dim lcresp As System.Net.FtpWebResponse = lcrequrst.GetResponse

                Dim loStream As Stream = lcresp.GetResponseStream()

                Dim loreadstrm As StreamReader = New StreamReader(loStream)

                lcFileStr = loreadstrm.ReadToEnd()
                loreadstrm.Close()
                lcresp.Close()


                ' Each branch finds the next extension with 1-based InStr and cuts a fixed-length
                ' name ending four characters into the match. For "b", Substring(lnIndex - 24, 27)
                ' takes the 23 characters before the extension plus its first four, for a
                ' 27-character name such as a 23-character stem and ".csv".
                If lcoption = "b" Then
                    Do While lcFileStr <> ""

                        Dim lnIndex As Integer = InStr(1, lcFileStr, lcfileextension, CompareMethod.Text)

                        If lnIndex = 0 Then
                            Exit Do
                        End If
                        ' A match fewer than 23 characters into the remaining text makes Substring
                        ' throw, which the Catch turns into a Nothing result.
                        Dim lcfile As String = lcFileStr.Substring(lnIndex - 24, 27)

                        If lcoption = "b" Then
                            ' Keeps the name only when it starts with the option text;
                            ' String.IndexOf ignores Option Compare Text, so the prefix is
                            ' case-sensitive.
                            If lcfile.IndexOf(lcoption) = 0 Then
                                lpfeDirectories.Add((lcFileStr.Substring(lnIndex - 24, 27)))
                            End If
                        End If
                        ' Resumes the search five characters past the match start, skipping the
                        ' four-character extension and the character after it.
                        lcFileStr = lcFileStr.Substring(lnIndex + 4)
                    Loop
                ElseIf lcoption = "IN" Then
                    Do While lcFileStr <> ""

                        Dim lnIndex As Integer = InStr(1, lcFileStr, lcfileextension, CompareMethod.Text)

                        If lnIndex = 0 Then
                            Exit Do
                        End If
                        ' "IN" names are 29 characters long: 25 before the extension plus its four
                        ' characters.
                        Dim lcfile As String = lcFileStr.Substring(lnIndex - 26, 29)

                        If lcfile.IndexOf(lcoption) = 0 Then
                            lpfeDirectories.Add((lcFileStr.Substring(lnIndex - 26, 29)))
                        End If
                        lcFileStr = lcFileStr.Substring(lnIndex + 4)
                    Loop
                ElseIf lcoption = "JV" Then
                    Do While lcFileStr <> ""

                        Dim lnIndex As Integer = InStr(1, lcFileStr, lcfileextension, CompareMethod.Text)

                        If lnIndex = 0 Then
                            Exit Do
                        End If
                        ' "JV" names are 26 characters long: 22 before the extension plus its four
                        ' characters.
                        Dim lcfile As String = lcFileStr.Substring(lnIndex - 23, 26)
                        If lcfile.IndexOf(lcoption) = 0 Then
                            lpfeDirectories.Add((lcFileStr.Substring(lnIndex - 23, 26)))
                        End If
                        lcFileStr = lcFileStr.Substring(lnIndex + 4)
                    Loop
                Else
                    Do While lcFileStr <> ""

                        Dim lnIndex As Integer = InStr(1, lcFileStr, lcfileextension, CompareMethod.Text)

                        If lnIndex = 0 Then
                            Exit Do
                        End If
                        ' Any other option expects 17-character names: 13 before the extension
                        ' plus its four characters.
                        Dim lcfile As String = lcFileStr.Substring(lnIndex - 14, 17)
                        If lcfile.IndexOf(lcoption) = 0 Then
                            lpfeDirectories.Add((lcFileStr.Substring(lnIndex - 14, 17)))
                        End If
                        lcFileStr = lcFileStr.Substring(lnIndex + 4)
                    Loop
                End If
            End If
            Logger.WriteLog(LogCategory.Info, "lofile at end :- " + lpfeDirectories.Count.ToString)
            GetFTPFileList = lpfeDirectories
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return Nothing
        Finally
            ' Only the SFTP path assigns lobj, so only that session is disconnected and released
            ' here, on success and failure alike.
            If Not lobj Is Nothing Then
                lobj.Disconnect()
                lobj.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Removes one remote file and returns True on success; a blank host or any failure yields
    ''' False.
    ''' </summary>
    Public Function FTPDeleteFile(ByVal lcfilename As String) As Boolean
        Try
            If gcHostname = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("FTP Port Number is not set. Enter it from Parameter option", "ZENSATRO: FTPDelete")
                Exit Function
            End If
            Logger.WriteLog(LogCategory.Info, "Ftp_Delete File Name :- " + lcfilename)
            ' The host's first four characters decide SFTP; a host shorter than four characters
            ' makes Substring throw, ending in the outer Catch with False.
            If Trim(gcHostname).Substring(0, 4).ToLower = "sftp" Then
                Try
                    Dim lobjsftp = CreateSFTP(gcHostname, gcFTPportnumber, gcFTPUserID, gcFTPUserpassword)
                    If lobjsftp.Item2 = False Then
                        FTPDeleteFile = False
                        Exit Function
                    End If
                    Dim lobj As Chilkat.SFtp = lobjsftp.Item1

                    Dim lnIndex As Integer = lcfilename.LastIndexOf("/")

                    lcfilename = lcfilename.Substring(lnIndex + 1)
                    FTPDeleteFile = lobj.RemoveFile(lcfilename)
                    Exit Function
                Catch ex As Exception
                    ' After logging, control falls out of the Try with the result never assigned,
                    ' so the function returns False.
                    CatchOperations(ex, Nothing)
                End Try
            Else
                Dim lctpreq As System.Net.FtpWebRequest = System.Net.WebRequest.Create(lcfilename)
                lctpreq.Credentials = New System.Net.NetworkCredential(gcFTPUserID, gcFTPUserpassword)
                lctpreq.Method = System.Net.WebRequestMethods.Ftp.DeleteFile
                lctpreq.Proxy = Nothing

                Dim lcResp As System.Net.FtpWebResponse = lctpreq.GetResponse()
                Dim lcStream As System.IO.Stream = lcResp.GetResponseStream()

                lcStream.Close()
                lcResp.Close()

                FTPDeleteFile = True
                Exit Function
            End If

        Catch ex As System.Net.WebException
            ' When the server answered, its status text is thrown and caught as a new exception
            ' wrapping the original, so CatchOperations reports the server's own message.
            Dim response As System.Net.FtpWebResponse = TryCast(ex.Response, System.Net.FtpWebResponse)
            If response IsNot Nothing Then
                Dim status As System.Net.FtpStatusCode = response.StatusCode
                Dim description As String = response.StatusDescription.ToString()
                Try
                    Throw New Exception(description, ex)
                Catch e1 As Exception
                    CatchOperations(e1, Nothing)
                End Try
            Else
                CatchOperations(ex, Nothing)
            End If
            FTPDeleteFile = False
        Catch ex2 As Exception
            CatchOperations(ex2, Nothing)
            FTPDeleteFile = False
        End Try
    End Function

    ''' <summary>
    ''' Tests whether a remote file exists by asking the server for its size: any answer returns
    ''' True, and any failure, including a missing file, is reported and returns False.
    ''' </summary>
    Public Function FTPcheckfile(ByVal lcfilename As String) As Boolean


        Try

            If gcHostname = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("FTP Port Number is not set. Enter it from Parameter option", "ZENSATRO: FTPTransfer")
                Exit Function
            End If

            Dim lctpreq As System.Net.FtpWebRequest = System.Net.WebRequest.Create(lcfilename)
            lctpreq.Credentials = New System.Net.NetworkCredential(gcFTPUserID, gcFTPUserpassword)
            lctpreq.Method = System.Net.WebRequestMethods.Ftp.GetFileSize
            lctpreq.Proxy = Nothing

            Dim lcResp As System.Net.FtpWebResponse = lctpreq.GetResponse()
            Dim lcStream As System.IO.Stream = lcResp.GetResponseStream()

            lcStream.Close()
            lcResp.Close()

            FTPcheckfile = True

            Return FTPcheckfile

        Catch ex As Exception
            Dim lnerrno As Integer = 0

            If Regex.IsMatch(ex.StackTrace, ":line") Then
                If Val(Regex.Match(ex.StackTrace, ":line").Index) > 0 Then
                    lnerrno = CInt(Val(Regex.Match(ex.StackTrace, ":line (\d+)").Groups(1).Value))
                End If
            End If

            ' The file name is appended to the message so the report shows which file was being
            ' checked.
            Errormanager.DisplayError(lnerrno, ex.Message + " " + lcfilename, "generalmodule", System.Reflection.MethodBase.GetCurrentMethod().Name, gcUserId, Nothing)

        End Try
    End Function

    ''' <summary>
    ''' Returns True when the machine's registered ADO.NET providers include either the Oracle Data
    ''' Provider for .NET or the ODBC provider.
    ''' </summary>
    Private Function ODPExists() As Boolean
        Dim dtProviders As DataTable = System.Data.Common.DbProviderFactories.GetFactoryClasses()
        For idx As Integer = 0 To dtProviders.Rows.Count - 1
            ' The Name values are compared under Option Compare Text, so a provider name differing
            ' only in case still matches.
            If dtProviders.Rows(idx)("Name") = "Oracle Data Provider for .NET" Or dtProviders.Rows(idx)("Name") = "Odbc Data Provider" Then
                Return True
            End If
        Next
        Return False
    End Function
End Module
