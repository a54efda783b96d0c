' Runs a client verification transfer: it looks up a status value, counts matching rows, calls the
' stored procedure P_CLIENT_VERIFY and parses a file name and count out of the procedure's
' pipe-delimited reply. It then moves that file from the FTP area into g_LocalPath, copies it into
' a subfolder named after it and uploads both copies under SRC. Next it runs a download, copy,
' upload and remote-delete cycle for every name GetFileList returns, then reads the server date
' and runs a final query built from the parsed name and FTP settings. IsUnderFolder checks every
' local path built from a server-supplied name before use. Option Compare Text makes each string =
' and <> here, such as the "USER2" and "OK" checks, ignore case.
Option Compare Text

Imports System.IO
Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Steps run strictly in order, because each stage reads values the previous one leaves in
    ''' ls_FileStatus, ProcResult, m_CharFile, m_FileName and the local folders.
    ''' </summary>
    Private Sub TransmitVerifyFile()
        Dim strFileName As String = ""
        Dim sSql As String = ""
        Dim strSql As String = ""
        Dim ls_FileStatus As String = Nothing
        Dim gdtFileName_tmp As DataTable
        Dim usrList_tmp As ArrayList
        Dim firstIndex, separator, secondIndex, DrCount As Integer
        Dim chari, charfile, strfilefol, strMsg, strRAR, strInfoPath, strrarFile, strInfoFile, strTmpFile, strrarFilePath As String
        Dim ftpReq As System.Net.WebRequest
        Dim ncfile As String
        Dim usrList_tmp1 As ArrayList
        Dim strSysDate As String

        ' Each row overwrites ls_FileStatus, so only the last row's result reaches the later
        ' queries; with no rows it stays Nothing, which concatenation treats as an empty string.
        For ii As Integer = 0 To gdtFileName.Rows.Count - 1
            strFileName = ""

            strFileName = "" & gdtFileName.Rows(ii)("").ToString & ""

            ' When 有加密 is 1, a Rnd() salt is appended after "||" before EncryptSql, so the same
            ' query encrypts differently on each call; GetRecord receives the same flag.
            If 有加密 = 1 Then
                gs_Salt = CStr(Rnd())
                strFileName = strFileName & "||" & gs_Salt

                Logger.WriteLog(LogCategory.PrintLog, "Select密码为:" & strFileName)
                strFileName = CCMService.Common.CommonCryptoEngine.EncryptSql(strFileName, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.PrintLog, "加密为:" & strFileName)
            End If

            ls_FileStatus = c_OracleCommon.GetRecord(strFileName, 有加密)

        Next

        ' The two branches build differently shaped statements, but both end with ls_FileStatus
        ' inside a closing quote.
        If gs_Menu_SubID = "USER2" Then
            strFileName = ""
            strFileName = ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & "" & ls_FileStatus & "'"
        Else
            strFileName = ""
            strFileName = ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & ""
            strFileName = strFileName & "" & ls_FileStatus & "'"
            strFileName = strFileName & ""
        End If

        gdtFileName_tmp = New DataTable
        gdtFileName_tmp = New DataTable

        If 有加密 = 1 Then
            gs_Salt = CStr(Rnd())
            strFileName = strFileName & "||" & gs_Salt

            Logger.WriteLog(LogCategory.PrintLog, "Select密码为:" & strFileName)
            strFileName = CCMService.Common.CommonCryptoEngine.EncryptSql(strFileName, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.PrintLog, "加密为:" & strFileName)
        End If

        ' After this call the code reads sSql as a status: it must start with "OK", otherwise the
        ' text from its fourth character on is shown.
        gdtFileName_tmp = gc_OracleCommon.GetDataTable(strFileName, gc_DbUser, gc_DbPass, gs_DataBaseLink(0), sSql, 有加密)

        If sSql.Substring(0, 2) <> "OK" Then
            Dim result As DialogResult = XtraMessageBox.Show(Me, sSql.Substring(3), "系统提示 - [" & Me.Text, MessageBoxButtons.OK)
        Else
            ' Entries are positional procedure arguments, twelve in all, so adding or reordering
            ' them changes what P_CLIENT_VERIFY receives.
            usrList_tmp = New ArrayList
            With usrList_tmp
                .Add("")
                .Add("" & ls_FileStatus)
                .Add("")
                .Add("")
                ' A database user of six or more characters is cut to its first six, e.g.
                ' "ABCDEFGH" becomes "ABCDEF"; a shorter name is passed whole and a blank one is
                ' passed trimmed.
                If gc_DbUser.Trim <> "" Then
                    If Not (gc_DbUser.Trim.Length < 6) Then
                        .Add("" & gc_DbUser.Substring(0, 6))
                    Else
                        .Add("" & gc_DbUser)
                    End If
                Else
                    .Add("" & gc_DbUser.Trim)
                End If
                .Add("")
                .Add("" & gs_UserName)
                .Add("")
                .Add("")
                .Add("")
                ' Passes the row count returned by the earlier query.
                .Add("" & gdtFileName_tmp.Rows.Count)
                .Add("")
            End With

            Try
                ' A failure here shows the message and leaves before any file is touched.
                ProcResult = gc_OracleCommon.ImpExecProcCommand("P_CLIENT_VERIFY", usrList_tmp, gc_DbUser, gc_DbPass, gs_DataBaseLink(0), 1)
            Catch ex As Exception
                ErrMessage = ex.Message
                XtraMessageBox.Show(Me, ex.Message, "系统提示 - [" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End Try

            DrCount = 0
            chari = ""
            charfile = ""

            ' The reply is read as fields between '|' marks: for "X|abc.rar|5|", firstIndex is 2,
            ' separator 8 and secondIndex 2, giving m_CharFile "abc.rar" and chari "5".
            firstIndex = InStr(ProcResult, "|", CompareMethod.Text)

            separator = InStr(firstIndex + 1, ProcResult, "|", CompareMethod.Text) - firstIndex

            secondIndex = InStr(firstIndex + separator + 1, ProcResult, "|", CompareMethod.Text) - (firstIndex + separator)

            chari = Trim(Mid(ProcResult, firstIndex + separator + 1, secondIndex - 1))

            m_CharFile = Trim(Mid(ProcResult, firstIndex + 1, separator - 1))

            ' Val gives 0 for non-numeric text; DrCount is overwritten by the second parse below.
            DrCount = Val(Trim(chari))

            '------------获取文件名

            firstIndex = InStr(ProcResult, "FILE:", CompareMethod.Text)

            ' The same three-step parse restarts at the position where "FILE:" is found; charfile
            ' takes the text from the character after that position up to the next '|'.
            separator = InStr(firstIndex + 1, ProcResult, "|", CompareMethod.Text) - firstIndex

            secondIndex = InStr(firstIndex + separator + 1, ProcResult, "|", CompareMethod.Text) - (firstIndex + separator)

            chari = Trim(Mid(ProcResult, firstIndex + separator + 1, secondIndex - 1))

            charfile = Trim(Mid(ProcResult, firstIndex + 1, separator - 1))

            DrCount = Val(Trim(chari))

            ' A blank or "NA" port leaves the FTP root as the delete path; otherwise the port
            ' value is added as a path segment after removing any trailing '/' from the root.
            If gc_FtpPort.Trim = "" Or gc_FtpPort = "NA" Then
                FileDelPath = Trim(gc_FtpRoot)
            Else
                FileDelPath = Trim(gc_FtpRoot).TrimEnd("/"c) & "/" & gc_FtpPort.Trim & ""
            End If

            strRAR = g_LocalPath & ""

            If Directory.Exists(strRAR) = False Then
                Dim dirDirectory As DirectoryInfo = Directory.CreateDirectory(strRAR)
            End If

            ' The dialog's file name is preset to the parsed name, so the empty-name check below
            ' leaves when the procedure returned no file name.
            With frmMenu
                .Cmdlg.Title = "客户端参数信息数据接收"
                .Cmdlg.InitialDirectory = g_LocalPath    '指定默认目录
                .Cmdlg.FileName = m_CharFile   '指定默认文件名
                .Cmdlg.CheckFileExists = False ' 不必须已经有同名文件
                .Cmdlg.CheckPathExists = True
            End With

            If frmMenu.Cmdlg.FileName = "" Then
                Exit Sub
            End If

            ' SafeFileName keeps only the name part, with no directory.
            m_FileName = frmMenu.Cmdlg.SafeFileName

            strInfoPath = g_LocalPath & "" & m_FileName

            If Directory.Exists(strInfoPath) = False Then
                Dim dirDirectory As DirectoryInfo = Directory.CreateDirectory(strInfoPath)
            End If

            RemoteFile = FileDelPath & m_CharFile

            LocalFile = g_LocalPath & "\" & m_CharFile

            ' Stops when the server-supplied name resolves outside g_LocalPath, e.g. "..\x" would
            ' land in the parent folder.
            If Not IsUnderFolder(g_LocalPath & "\", LocalFile) Then
                Exit Sub
            End If

            If m_FileName = "" Then
                Exit Sub
            End If

            ' The remote copy is deleted only after a successful download, so a failed transfer
            ' leaves the source on the server.
            If UCase(RemoteFile) <> UCase(LocalFile) Then
                bChanged = True
                Dim bDownload As Boolean = FtpDownload(RemoteFile, LocalFile)
                If bDownload Then
                    Dim bDelete As Boolean = FtpDelete(RemoteFile)
                End If
            End If

            strrarFile = g_LocalPath & "\" & m_FileName
            strInfoFile = g_LocalPath & "" & m_FileName & "\" & m_FileName
            strTmpFile = m_FileName & ""
            strrarFilePath = g_LocalPath & "" & strTmpFile

            ' Both copies read g_LocalPath\m_FileName and overwrite existing targets, so a
            ' repeated run does not fail on leftovers.
            File.Copy(strrarFile, strInfoFile, True)

            File.Copy(strrarFile, strrarFilePath, True)

            ' GetResponse throws when the FTP file is missing or the login fails, which stops the
            ' method before any upload.
            ftpReq = System.Net.WebRequest.Create(gc_FtpRoot & "" & m_FileName)
            ftpReq.Method = System.Net.WebRequestMethods.Ftp.DownloadFile
            ftpReq.Credentials = New System.Net.NetworkCredential(gc_FtpUser, gc_FtpPass)

            Using ftpResp As System.Net.FtpWebResponse = ftpReq.GetResponse()
                Dim ftpRespPath As System.Net.WebResponse = ftpReq.GetResponse()
            End Using

            ' The subfolder copy goes to SRC\<name>\ and the plain copy to SRC\.
            FtpUpload(strInfoFile, gc_FtpRoot, Nothing, Nothing, gc_FtpPort, "SRC\" & m_FileName & "\")

            Dim bUpload As Boolean = FtpUpload(strrarFilePath, gc_FtpRoot, Nothing, Nothing, gc_FtpPort, "SRC\")

            ' m_FileName is reused by the loops below, so the original name is kept here for the
            ' upload folder.
            ncfile = m_FileName

            If gc_RarUnZipType = "USER2" Then
                ' File.Copy without overwrite throws if a "_tmp" copy is left from an earlier run.
                File.Copy(LocalFile, LocalFile & "_tmp")
                UnzipFile(LocalFile)

                strMsg = "" + m_CharFile + "" + LocalFile + ""
            Else
                strMsg = "" + m_CharFile + "" + LocalFile
            End If

            Dim result1 As DialogResult = XtraMessageBox.Show(Me, strMsg, "系统提示 - [" & Me.Text)

            ' Cuts the file name off the end of LocalFile, e.g. "C:\L\abc.rar" minus "abc.rar"
            ' gives "C:\L\"; this holds only while LocalFile ends with m_FileName.
            strfilefol = Mid(LocalFile, 1, Len(LocalFile) - Len(m_FileName))

            RemoteFile = FileDelPath & ""
            LocalFile = strfilefol & ""

            usrList_tmp1 = GetFileList("", "", "")

            Dim strQuery As String
            Dim strCopyFile As String
            Dim downloadedFiles As New ArrayList

            ' Each listed name is checked against all three folders; a name that escapes any of
            ' them, or fails to download, is skipped.
            For jj As Integer = 0 To usrList_tmp1.Count - 1
                m_FileName = usrList_tmp1(jj).ToString

                RemoteFile = FileDelPath + m_FileName
                LocalFile = strfilefol + m_FileName

                strQuery = g_LocalPath & "\" & m_FileName

                strCopyFile = strInfoPath & "\" & m_FileName

                If Not IsUnderFolder(strfilefol, LocalFile) OrElse _
                   Not IsUnderFolder(g_LocalPath & "\", strQuery) OrElse _
                   Not IsUnderFolder(strInfoPath & "\", strCopyFile) Then
                    Continue For
                End If

                If Not FtpDownload(RemoteFile, LocalFile) Then
                    Continue For
                End If

                ' CopyFile without overwrite throws if the target already exists in the subfolder.
                My.Computer.FileSystem.CopyFile(strQuery, strCopyFile)
                downloadedFiles.Add(m_FileName)

            Next

            ' Every listed name is uploaded, including skipped ones, so this loop may try files
            ' that were not copied this run.
            For kk As Integer = 0 To usrList_tmp1.Count - 1
                m_FileName = usrList_tmp1(kk).ToString

                RemoteFile = FileDelPath + m_FileName
                Dim strUpFile As String = strInfoPath & "\" & m_FileName

                If Not IsUnderFolder(strInfoPath & "\", strUpFile) Then
                    Continue For
                End If

                Dim bUploaded As Boolean = FtpUpload(strUpFile, gc_FtpRoot, Nothing, Nothing, gc_FtpPort, "SRC\" & ncfile & "\")

                ' A remote file is deleted only if this run downloaded it and its upload
                ' succeeded.
                If bUploaded AndAlso downloadedFiles.Contains(m_FileName) Then
                    Dim bDeleted As Boolean = FtpDelete(RemoteFile)
                End If

            Next

            Dim result2 As DialogResult = XtraMessageBox.Show(Me, "" & strfilefol, "系统提示 - [" & Me.Text)

            strFileName = ""
            ' Reads the database server's current date for the final statement.
            strFileName = "select getdate()"

            If 有加密 = 1 Then
                gs_Salt = CStr(Rnd())
                strFileName = strFileName & "||" & gs_Salt

                Logger.WriteLog(LogCategory.PrintLog, "Select密码为:" & strFileName)
                strFileName = CCMService.Common.CommonCryptoEngine.EncryptSql(strFileName, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.PrintLog, "加密为:" & strFileName)
            End If

            strSysDate = c_OracleCommon.GetRecord(strFileName, 有加密)

            strSql = String.Empty
            strSql = strSql & ""
            strSql = strSql & "" & charfile & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & "" & Mid(gc_FtpRoot, 7, 11) & "" & gc_FtpPort & "" & gc_FtpUser & "" & gc_FtpPass & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & "" & charfile & ""
            strSql = strSql & "" & charfile & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & "" & charfile.Trim & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & "" & ls_FileStatus & "" & charfile.Trim & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & "" & charfile.Trim & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & "" & charfile.Trim & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & "" & charfile.Trim & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & "" & strSysDate & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & ""
            strSql = strSql & "" & charfile & ""
            strSql = strSql & ""

            ' The plain text of this statement is masked in the log because it carries the FTP
            ' user and password.
            If 有加密 = 1 Then
                gs_Salt = CStr(Rnd())
                strSql = strSql & "||" & gs_Salt

                Logger.WriteLog(LogCategory.PrintLog, "Select密码为:" & "******")
                strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.PrintLog, "加密为:" & strSql)
            End If

            Dim dtResult As DataTable = gc_OracleCommon.GetDataTable(strSql, gc_DbUser, gc_DbPass, gs_DataBaseLink(0), sSql, 有加密)
        End If
    End Sub

    ''' <summary>
    ''' Returns True when candidate, after resolving "." and "..", lies inside baseFolder; an empty
    ''' baseFolder means the current directory.
    ''' </summary>
    Private Function IsUnderFolder(ByVal baseFolder As String, ByVal candidate As String) As Boolean
        Dim baseFull As String = Path.GetFullPath(If(String.IsNullOrEmpty(baseFolder), ".", baseFolder))
        ' Exactly one trailing separator is forced, so base "C:\L" accepts "C:\L\a" but rejects
        ' "C:\Lx\a".
        baseFull = baseFull.TrimEnd(Path.DirectorySeparatorChar, Path.AltDirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim candidateFull As String = Path.GetFullPath(candidate)
        ' Path comparison ignores case, matching Windows file system behaviour.
        Return candidateFull.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase)
    End Function

End Class
