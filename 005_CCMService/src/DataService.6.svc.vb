' Fetches a generated tax document file for one CMSS id and packages it for printing or archiving.
' GenerateArchiveFile first asks the database for a page count. It passes that count, with the
' branch code, document type and id, to a stored procedure whose pipe-separated reply names the
' output file. It then copies that file (and, for print work, its index file) from the FTP folder
' into the archive folder and calls FTPDeleteFile on the remote copies. For print work it zips the
' file, or the file unpacked from it by RunExtractApplication when ArchiveMode is "Y", together
' with its index, and hands the zip to CreateSSPrintWorkFile; otherwise it hands the file name to
' CreateArchiveFileSS. Failures come back as a False tuple carrying a message instead of an
' exception.
Imports System.IO
Imports System.IO.Compression
Imports System.Configuration
Imports System.Threading
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common
Imports CCMService.Entity

'NOTE: You can use the "Rename" command on the context menu to change the class name "DataService" in code, svc and config file together.
'NOTE: In order to launch WCF Test Client for testing this service, please select DataService.svc or DataService.svc.vb at the Solution Explorer and start debugging.

Partial Public Class DataService
    Implements IDataService

#Region "Private Member"

    ''' <summary>
    ''' Login passed to every database call in GenerateArchiveFile.
    ''' </summary>
    Private USER_LOGIN As String
    ''' <summary>
    ''' Sent to the procedure as a_doc_type and written to the log.
    ''' </summary>
    Private DocumentType As String
    ''' <summary>
    ''' FTP folder that holds the generated file and its index; combined with FtpSubFolder to form
    ''' the remote path.
    ''' </summary>
    Private FtpRootPath As String
    ''' <summary>
    ''' Optional subfolder under FtpRootPath; a blank value or "P:NULL" means the root itself is
    ''' used.
    ''' </summary>
    Private FtpSubFolder As String
    ''' <summary>
    ''' Only the exact value "Y" makes print work unpack the downloaded file before zipping; any
    ''' other value zips it as it is.
    ''' </summary>
    Private ArchiveMode As String
    ''' <summary>
    ''' Full path of the external extractor executable run by RunExtractApplication.
    ''' </summary>
    Private FilePath_7ZipApplication As String
#End Region

    ''' <summary>
    ''' The returned tuple is (success, message); every failure branch returns False with a text
    ''' naming the failing step, and any exception not caught earlier ends in the outer Catch, which
    ''' does the same.
    ''' </summary>
    Private Function GenerateArchiveFile(
        connection As OracleConnection,
        sU_ID As String,
        iCMSS_V_ID As Integer,
        sCMSS_ID As String,
        bIsCreateSSPrintWorkFileOnly As Boolean,
        sCCMS_V_ID As String
    ) As Tuple(Of Boolean, String)
        Dim dt As DataTable
        Try
            WriteLog(LogCategory.Query, "GenerateArchiveFile() - " + sU_ID)

            ' Working folder for print packaging; CreateDirectory also creates any missing parent
            ' folders.
            Dim sWorkingFilePath As String =
                ConfigurationManager.AppSettings("FilePath_ArchiveFile") + "SSPrintWorkFile"

            If Directory.Exists(sWorkingFilePath) = False Then
                Dim di As DirectoryInfo = Directory.CreateDirectory(sWorkingFilePath)
            End If

            ' Single quotes in sCMSS_ID are doubled so the id stays inside the SQL string literal.
            Dim sSQL As String = "Select FN_GENARCHIVEFILES_SELECT('" + Replace(sCMSS_ID, "'", "''")

            RandomNum = Rnd()

            ' RandomNum follows "--", so it sits in a SQL line comment: it changes the statement
            ' text on each call but not the result.
            sSQL = sSQL + "') As PAGE from dual --" + RandomNum

            Logger.WriteLog(LogCategory.Query, "GenerateArchiveFile() - SQL : " + sSQL)

            ' The statement is logged in plain form first and only then encrypted for
            ' GetDataTable_Auto.
            sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")

            Dim dtPage As DataTable = GetDataTable_Auto(sSQL, USER_LOGIN)

            ' An empty result throws here and is reported through the outer Catch.
            Dim iPage As Integer = dtPage.Rows(0)("PAGE")

            Dim paramList As New ArrayList
            Dim StrRet As String

            ' Parameters are "name=>value" strings; the page count from the query above becomes
            ' a_page, and a_out_file, a_status and a_result are sent empty.
            With paramList
                .Add("a_report_code=>SS_P_TAXATION_DOC_SUMMARY")
                .Add("a_lookup_ref=>CCMS_PRINTING")
                .Add("a_file_type=>PDF")
                .Add("a_page=>" + CStr(iPage))
                .Add("a_print_flag=>N")
                .Add("a_sort=>1")
                ' A branch code of six or more characters after trimming is cut to six characters
                ' taken from the start of BranchCode; shorter or blank codes are sent trimmed.
                If BranchCode.Trim() <> "" Then
                    If Not (BranchCode.Trim().Length < 6) Then
                        .Add("a_brn_code=>" + BranchCode.Substring(0, 6))
                    Else
                        .Add("a_brn_code=>" + BranchCode.Trim())
                    End If
                Else
                    .Add("a_brn_code=>" + BranchCode.Trim())
                End If
                .Add("a_cmss_id=>" + sCMSS_ID)
                .Add("a_out_file=>")
                .Add("a_doc_type=>" + DocumentType)
                .Add("a_copy=>0")
                .Add("a_zip=>Y")
                .Add("a_status=>")
                .Add("a_commit=>" + CStr(1))
                .Add("a_result=>")
            End With

            StrRet = ""

            WriteLog(LogCategory.Normal, "GenerateArchiveFile() - CMSS_ID : " + sCMSS_ID)
            WriteLog(LogCategory.Normal, "GenerateArchiveFile() - F_GetRowNumberForFormPSBBxxxxSS")
            WriteLog(LogCategory.Normal, "GenerateArchiveFile() - Parameter")
            WriteLog(LogCategory.Normal, "GenerateArchiveFile() - BRN_CODE : " + BranchCode.Trim())
            WriteLog(LogCategory.Normal, "GenerateArchiveFile() - DOC_TYPE : " + DocumentType)
            WriteLog(LogCategory.Normal, "GenerateArchiveFile() - U_ID : " + sU_ID)

            StrRet = ExecuteProcedure_Async("F_GetRowNumberForFormPSBBxxxxSS", paramList, 1, USER_LOGIN, True)

            ' A reply not starting with "P:" is a failure; a reply shorter than two characters
            ' makes Substring throw, which also ends as False via the outer Catch.
            If StrRet.Substring(0, 2) <> "P:" Then
                WriteLog(LogCategory.Normal, "GenerateArchiveFile() - F_GetRowNumberForFormPSBBxxxxSS Error - " + StrRet)
                Return New Tuple(Of Boolean, String)(False, "GenerateArchiveFile() - F_GetRowNumberForFormPSBBxxxxSS Error - " + StrRet)
            End If

            Dim iCount As Integer = 0
            Dim sComAccId As String = ""
            Dim sSeqNo As String = ""
            Dim sIndexFileName As String = ""
            Dim Pos1, Pos2, Len1 As Integer
            Dim sFileName As String

            ' Field 1 of the reply lies between the first and second "|", field 2 between the
            ' second and third. E.g. "P:OK|ABC_12|X99|": Pos1=5, Pos2=7, Len1=4, so sComAccId =
            ' "X99".
            Pos1 = InStr(StrRet, "|")
            Pos2 = InStr(Pos1 + 1, StrRet, "|") - Pos1
            Len1 = InStr(Pos1 + Pos2 + 1, StrRet, "|") - (Pos1 + Pos2)
            sComAccId = Trim(Mid(StrRet, Pos1 + Pos2 + 1, Len1 - 1))
            ' A literal "P:NULL" in the second field means the procedure found nothing to print.
            If sComAccId = "P:NULL" Then
                WriteLog(LogCategory.Normal, "GenerateArchiveFile() - F_GetRowNumberForFormPSBBxxxxSS Error - P:NULL")
                Return New Tuple(Of Boolean, String)(False, "GenerateArchiveFile() - F_GetRowNumberForFormPSBBxxxxSS Error - P:NULL")
            End If

            ' Same reply as above gives Mid(StrRet, 6, 6) = "ABC_12".
            sFileName = Trim(Mid(StrRet, Pos1 + 1, Pos2 - 1))

            If bIsCreateSSPrintWorkFileOnly = True Then
                ' The text after the first "_" is the sequence number, zero-padded to five digits:
                ' "ABC_12" gives "I00012_SS_PRINT_INDEX.txt". With no "_", IndexOf returns -1 and
                ' the whole name is used.
                sSeqNo = sFileName.Substring(sFileName.IndexOf("_") + 1)
                sIndexFileName = "I" + sSeqNo.PadLeft(5, "0"c) + "_SS_PRINT_INDEX.txt"
            Else
                sIndexFileName = "I" + sU_ID.Trim() + "_SS_INDEX.txt"
            End If

            Dim sFtpPath As String = String.Empty
            Dim sFromFile As String = String.Empty
            Dim sToFile As String = String.Empty

            If FtpSubFolder.Trim() = "" Or FtpSubFolder = "P:NULL" Then
                sFtpPath = Trim(FtpRootPath)
            Else
                ' Trailing slashes on the root are dropped before the subfolder is added, so root
                ' "/out/" with subfolder "A" gives "/out/A/".
                sFtpPath = Trim(FtpRootPath).TrimEnd("/"c) + "/" + FtpSubFolder.Trim() + "/"
            End If

            sFromFile = sFtpPath + sFileName
            sToFile = ConfigurationManager.AppSettings("FilePath_ArchiveFile") + "\" + sFileName

            Try
                ' Paths equal apart from letter case mean the file is already in place, so neither
                ' download nor remote delete happens.
                If UCase(sFromFile) <> UCase(sToFile) Then
                    WriteLog(LogCategory.Query, "GenerateArchiveFile() - File : " + sFromFile + " copy to " + sToFile)
                    Dim bIsCopy1 As Boolean = FtpDownloadExpFile(sFromFile, sToFile)
                    If Not bIsCopy1 Then
                        WriteLog(LogCategory.Normal, "GenerateArchiveFile() - FtpDownloadExpFile() - " + sFileName + " - Download Error")
                        Return New Tuple(Of Boolean, String)(False,
                                                             "GenerateArchiveFile() - FtpDownloadExpFile() - " + sFileName + " - Download Error")
                    End If

                    ' The delete result is not checked; the local copy is already in place by
                    ' then.
                    Dim bIsFtpDeleteFileCCMS As Boolean = FTPDeleteFile(sFromFile)
                End If
            Catch ex As Exception
                WriteLog(LogCategory.Normal, "GenerateArchiveFile() - FtpDownloadExpFile() - " + sFileName + " - Download Error")
                Return New Tuple(Of Boolean, String)(False,
                                                     "GenerateArchiveFile() - FtpDownloadExpFile() - " + sFileName + " - Download Error")
            End Try

            Dim oResult As Tuple(Of Boolean, String)

            ' Only print work fetches the index file and builds a zip; the other path goes
            ' straight to CreateArchiveFileSS.
            If bIsCreateSSPrintWorkFileOnly = True Then
                Try
                    Dim sIndexFromFile As String = sFtpPath + sIndexFileName
                    Dim sIndexToFile As String = ConfigurationManager.AppSettings("FilePath_ArchiveFile") + "\" + sIndexFileName

                    If UCase(sIndexFromFile) <> UCase(sIndexToFile) Then
                        WriteLog(LogCategory.Query, "GenerateArchiveFile() - Index File : " + sIndexFromFile + " copy to " + sIndexToFile)
                        Dim bIsCopy2 As Boolean = FtpDownloadExpFile(sIndexFromFile, sIndexToFile)
                        If Not bIsCopy2 Then
                            Return New Tuple(Of Boolean, String)(False,
                                                                 "GenerateArchiveFile() - FtpDownloadExpFile() Index - " + sIndexFileName + " - Download Error")
                        End If

                        Dim bIsFtpDeleteIndexFile As Boolean = FTPDeleteFile(sIndexFromFile)
                    End If
                Catch ex As Exception
                    Return New Tuple(Of Boolean, String)(False,
                                                         "GenerateArchiveFile() - FtpDownloadExpFile() Index - " + sIndexFileName + " - Download Error")
                End Try

                Dim sExtractFileName As String = ""
                Dim sSourceFolder As String = ""
                Dim sZipFileName As String = ""
                Dim sZipFilePath As String = ""

                ' In this mode the downloaded file is treated as a package: it is unpacked in
                ' place and the extracted file, not the package, is zipped.
                If ArchiveMode = "Y" Then
                    ' This copy overwrites, so a ".bak" left over from an earlier run is
                    ' replaced.
                    File.Copy(sToFile, sToFile + ".bak", True)

                    If Not RunExtractApplication(sToFile) Then
                        WriteLog(LogCategory.Normal, "GenerateArchiveFile() - FtpDownloadExpFile() - " + sFileName + " - Extract Error")
                        Return New Tuple(Of Boolean, String)(False,
                                                             "GenerateArchiveFile() - FtpDownloadExpFile() - " + sFileName + " - Extract Error")
                    End If

                    ' RunExtractApplication waits for the extractor to exit, and this fixed 5
                    ' second pause follows before the folder is listed.
                    Thread.Sleep(5000)

                    ' Lists every file in the archive folder whose name starts with the downloaded
                    ' file's name.
                    Dim arrFiles() As String =
                        Directory.GetFiles(ConfigurationManager.AppSettings("FilePath_ArchiveFile"), sFileName + "*")

                    WriteLog(LogCategory.Query, "GenerateArchiveFile() - GetFiles : " + ConfigurationManager.AppSettings("FilePath_ArchiveFile") + " copy to " + sFileName + " Count : " + CStr(arrFiles.Count()))

                    ' The downloaded file and its ".bak" are skipped; if several other files
                    ' match, the last one listed wins.
                    For Each sFile As String In arrFiles
                        If String.Equals(Path.GetFileName(sFile), sFileName, StringComparison.OrdinalIgnoreCase) OrElse
                           String.Equals(Path.GetFileName(sFile), sFileName + ".bak", StringComparison.OrdinalIgnoreCase) Then Continue For
                        sExtractFileName = Path.GetFileName(sFile)
                    Next

                    ' No extracted file, or one that has since gone, stops the run before any
                    ' zipping.
                    If sExtractFileName = "" Or Not File.Exists(ConfigurationManager.AppSettings("FilePath_ArchiveFile") + "\" + sExtractFileName) Then
                        WriteLog(LogCategory.Normal, "GenerateArchiveFile() - Extract File Not Found : " + sExtractFileName)
                        Return New Tuple(Of Boolean, String)(False, "GenerateArchiveFile() - File Not Found : " + sExtractFileName)
                    End If

                    ' The zip takes the folder named after the extracted file, holding that file
                    ' plus the index file, from the working folder.
                    sSourceFolder = sWorkingFilePath + "\" + sExtractFileName
                    sZipFileName = sExtractFileName + ".zip"
                    sZipFilePath = sWorkingFilePath + "\" + sExtractFileName + ".zip"

                    WriteLog(LogCategory.Query, "GenerateArchiveFile() - Folder : " + sSourceFolder)
                    WriteLog(LogCategory.Query, "GenerateArchiveFile() - Zip File Name : " + sZipFileName)
                    WriteLog(LogCategory.Query, "GenerateArchiveFile() - Zip File Path : " + sZipFilePath)

                    Dim sCopyFrom As String = ConfigurationManager.AppSettings("FilePath_ArchiveFile") + "\" + sExtractFileName

                    ' Both copies below overwrite, so rerunning for the same file replaces the
                    ' earlier contents of the folder.
                    If Not Directory.Exists(sWorkingFilePath + "\" + sExtractFileName) Then Directory.CreateDirectory(sWorkingFilePath + "\" + sExtractFileName)

                    Dim sCopyTo As String = sWorkingFilePath + "\" + sExtractFileName + "\" + sExtractFileName

                    WriteLog(LogCategory.Query, "GenerateArchiveFile() - Copy From : " + sCopyFrom)
                    WriteLog(LogCategory.Query, "GenerateArchiveFile() - Copy To : " + sCopyTo)

                    File.Copy(sCopyFrom, sCopyTo, True)

                    sCopyFrom = ConfigurationManager.AppSettings("FilePath_ArchiveFile") + "\" + sIndexFileName
                    sCopyTo = sWorkingFilePath + "\" + sExtractFileName + "\" + sIndexFileName

                    WriteLog(LogCategory.Query, "GenerateArchiveFile() - Copy From : " + sCopyFrom)
                    WriteLog(LogCategory.Query, "GenerateArchiveFile() - Copy To : " + sCopyTo)

                    File.Copy(sCopyFrom, sCopyTo, True)

                    Dim oArchive As New Archive
                    ' The AddToArchive result is not checked before CreateSSPrintWorkFile is
                    ' called.
                    Dim bIsArchive As Boolean = oArchive.AddToArchive(sZipFilePath, sSourceFolder, CompressionLevel.Optimal, False)
                Else
                    ' Without extraction the downloaded file itself goes into the folder and zip,
                    ' both named after it.
                    sSourceFolder = sWorkingFilePath + "\" + sFileName
                    sZipFileName = sFileName + ".zip"
                    sZipFilePath = sWorkingFilePath + "\" + sFileName + ".zip"

                    Dim sSourceFile As String = ConfigurationManager.AppSettings("FilePath_ArchiveFile") + "\" + sFileName

                    If Not Directory.Exists(sWorkingFilePath + "\" + sFileName) Then Directory.CreateDirectory(sWorkingFilePath + "\" + sFileName)

                    Dim sTargetFile As String = sWorkingFilePath + "\" + sFileName + "\" + sFileName

                    File.Copy(sSourceFile, sTargetFile, True)
                    File.Copy(ConfigurationManager.AppSettings("FilePath_ArchiveFile") + "\" + sIndexFileName, sWorkingFilePath + "\" + sFileName + "\" + sIndexFileName, True)

                    Dim oFileArchive As New Archive
                    Dim bIsFileArchive As Boolean = oFileArchive.AddToArchive(sZipFilePath, sSourceFolder, CompressionLevel.Optimal, False)
                End If

                ' sSeqNo is the padded-free sequence text taken from the file name; the zip name
                ' and path tell CreateSSPrintWorkFile which package to use.
                oResult = CreateSSPrintWorkFile(sU_ID,
                                                sSeqNo.ToString(),
                                                sCMSS_ID,
                                                connection,
                                                sZipFileName,
                                                sZipFilePath,
                                                sCCMS_V_ID,
                                                iCMSS_V_ID)

                Return oResult
            End If

            ' Reached only when bIsCreateSSPrintWorkFileOnly is False, so the flag passed on here
            ' is always False.
            Dim response As Tuple(Of Boolean, String) =
                CreateArchiveFileSS(sU_ID,
                                    iCMSS_V_ID.ToString(),
                                    sCMSS_ID,
                                    sFileName,
                                    connection,
                                    bIsCreateSSPrintWorkFileOnly)

            Return response

        Catch ex As Exception
            ' The log line keeps the stack trace; the returned message carries only the exception
            ' text.
            WriteLog(LogCategory.Normal, "GenerateArchiveFile() - Exception - " + sU_ID + " - " + ex.Message + " - " + ex.StackTrace)
            Return New Tuple(Of Boolean, String)(False, "GenerateArchiveFile() - Exception - " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs the extractor on one file and blocks until it exits; returns False when the executable
    ''' path does not exist.
    ''' </summary>
    Private Function RunExtractApplication(ByVal psFilePath As String) As Boolean
        Try
            RunExtractApplication = True

            If Not File.Exists(FilePath_7ZipApplication) Then
                WriteLog(LogCategory.Normal, "RunExtractApplication() - Application Not Found")
                Return False
            End If

            ' Using disposes the process object after it has exited; the tool's exit code is not
            ' read.
            Using oProcess As New Process
                oProcess.StartInfo.FileName = FilePath_7ZipApplication
                ' The path is passed quoted as the only argument, so a path containing spaces
                ' reaches the tool as one argument.
                oProcess.StartInfo.Arguments = """" + psFilePath + """"
                Dim bIsStart As Boolean = oProcess.Start()
                oProcess.WaitForExit()
            End Using

            RunExtractApplication = True
        Catch ex As Exception
            WriteLog(LogCategory.Normal, "RunExtractApplication() - Exception - " + ex.Message + " - " + ex.StackTrace)
        End Try
    End Function

End Class
