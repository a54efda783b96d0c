' Exports an ERT document for a MOId. A stored procedure writes the export file, which is fetched
' over FTP into the temp zip folder. The file is filled with the attachment bytes read from
' CCM_ERT_ATTACHMENT, signed as a detached PKCS#7 signature and posted to a submission API. A
' SUCCESS reply stores the returned ackNo through a second procedure. The class-level fields hold
' the data source, user, API key, certificate password and FTP location that the export reads,
' while DoZip separately packs one file into an archive with the Chilkat Zip component.
Imports System.Text
Imports CCMService.Common
Imports CCMService.DAL
Imports CCMService.Entity
Imports Chilkat
Imports Oracle.ManagedDataAccess.Client
Imports System.ServiceModel
Imports Renci.SshNet
Imports System.IO
Imports System.Text.Json
Imports TORVEDOR.TORVEDORClass
Imports System.Security.Cryptography
Imports System.IO.Compression
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports System.Web.Script.Serialization
Imports CCMService.Common.CommonCryptoEngine
Imports System.Configuration

''' <summary>
''' DataService
''' </summary>
''' <remarks></remarks>
Partial Public Class DataService
    Implements IDataService

#Region "Global Variable"
    ''' <summary>
    ''' Shared across this partial class: ExecuteErtExportNew reads these for procedure parameters,
    ''' FTP paths, the API key and the certificate password, so they must be set before it runs.
    ''' </summary>
    Dim _gDataSourceType As String
    Dim _gUser As String
    Dim _gUserId As String
    Dim _gApiKey As String
    Dim _gCertPassword As String
    Dim _gFtpPath As String
    Dim _gFtpFolder As String

#End Region

    ''' <summary>
    ''' Returns (True, "") only when the API answers SUCCESS and the acknowledgement update returns
    ''' OK; every other path returns False with a message, and unexpected exceptions are logged and
    ''' wrapped by the outer Catch.
    ''' </summary>
    Private Function ExecuteErtExportNew(ByVal OracleConnection As OracleConnection, ByVal MOId As String, ByVal SeqNum As Integer, ByVal filePath As String) As Tuple(Of Boolean, String)
        Dim lcInnerError As String
        Try

            WriteLog(LogCategory.Debug, "***************************************************************")
            WriteLog(LogCategory.Debug, "ExecuteErtExportNew Start with MOId:" + MOId)

            ' Parameters are passed as name:value strings; v_Empty_Row_Cnt uses & because its
            ' value is numeric.
            Dim SqlParam As New ArrayList

            With SqlParam
                .Add("v_Export_Mode:ERT")
                .Add("v_File_Path:" + filePath)
                .Add("v_DataSource_Type:" + _gDataSourceType)
                .Add("v_User_Id:" + _gUserId)
                .Add("v_Empty_Row_Cnt:" & 1)
                .Add("v_MOId_String:" + MOId)
                .Add("return_error:")
            End With

            Dim rtn As String = ""
            rtn = ExecuteProcedure_Async("CCM_INV_ERT_TRN_PROC", SqlParam, 1, _gUser, True)

            ' Any reply not starting with OK is treated as a failure and returned in full after
            ' the prefix text.
            If (rtn.Substring(0, 2) <> "OK") Then
                WriteLog(LogCategory.Debug, "ExecuteErtExportNew Error:" + rtn)
                Return New Tuple(Of Boolean, String)(False, "The procedure returned an error: " + rtn)
            End If

            ' The success reply carries the file name after the first tilde, e.g.
            ' "OK~ERT_100.json" gives "ERT_100.json".
            Dim lcParts() As String = Split(rtn, "~")
            Dim lcFileName As String = lcParts(1).ToString().Trim()
            Dim lcRemotePath As String = String.Empty
            Dim lcRemoteFile As String = String.Empty
            Dim lcLocalFile As String = String.Empty

            ' A blank or "/" folder uses the FTP path as is; otherwise path "/exp/" and folder
            ' "ert" become "/exp/ert/", the trailing slash being trimmed first so it is not
            ' doubled.
            If _gFtpFolder.ToString().Trim() = "" Or _gFtpFolder = "/" Then
                lcRemotePath = Trim(_gFtpPath)
            Else
                lcRemotePath = Trim(_gFtpPath).TrimEnd("/"c) + "/" + _gFtpFolder.ToString().Trim() + "/"
            End If

            lcRemoteFile = lcRemotePath + lcFileName
            lcLocalFile = ConfigurationManager.AppSettings("CCM_TEMPZIP_PATH") + "\" + lcFileName

            Try
                ' The download is skipped when the remote and local paths match ignoring case, so
                ' a file already at the local path is read in place.
                If UCase(lcRemoteFile) <> UCase(lcLocalFile) Then FtpDownloadExpFile(lcRemoteFile, lcLocalFile)
            Catch ex As Exception
                WriteLog(LogCategory.Debug, "ExecuteErtExportNew. Export file download failed.")
                Return New Tuple(Of Boolean, String)(False, "Unable to download the export file.")
            End Try

            ' The export file is a JSON template whose ##FILE_DATA## marker is replaced below.
            Dim lcJson As String = File.ReadAllText(lcLocalFile).ToString()
            Dim dtAttachment As New DataTable
            Dim lcSql As String = "SELECT ERT_FILE_DATA FROM CCM_ERT_ATTACHMENT WHERE SEQ_NUM = " & SeqNum
            ' A random number is appended as an SQL line comment, so the query text differs on
            ' each call while the query itself is unchanged; the text is then encrypted before
            ' GetDataTable_Auto runs it.
            RandomNum = CStr(Rnd())
            lcSql = lcSql + " --" + RandomNum
            Logger.WriteLog(LogCategory.Debug, "ExecuteErtExportNew Sql:" + lcSql)
            lcSql = CommonCryptoEngine.EncryptSql(lcSql, "SQL_KEY_PLACEHOLDER")
            dtAttachment = GetDataTable_Auto(lcSql, _gUser)

            ' Only the first row is used; an empty byte array clears the marker, while no row at
            ' all aborts the export.
            If dtAttachment.Rows.Count > 0 Then
                Dim lbFileData As Byte() = CType(dtAttachment.Rows(0)("ERT_FILE_DATA"), Byte())
                If lbFileData.Length > 0 Then
                    Dim lcBase64 As String = Convert.ToBase64String(lbFileData)
                    lcJson = lcJson.Replace("##FILE_DATA##", lcBase64)
                Else
                    lcJson = lcJson.Replace("##FILE_DATA##", "")
                End If
            Else
                WriteLog(LogCategory.Debug, "ExecuteErtExportNew. No attachment data found.")
                Return New Tuple(Of Boolean, String)(False, "No attachment data found.")
            End If

            Dim lcDocType As String = "ERT"
            Dim lcFilePath As String = filePath
            Dim loRandom As New Random
            Dim lcNumber As String = ""
            Dim lnIndex As Integer

            ' Builds a ten-digit request id such as REQ4071823562.
            For lnIndex = 0 To 9
                lcNumber += loRandom.Next(0, 9).ToString()
            Next

            Dim lcRequestId As String = "REQ" + lcNumber
            Dim lcTimeStamp As String = DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ss.fffffff")
            ' Keeps the first 20 characters, "yyyy-MM-ddTHH:mm:ss.", and appends "000Z", so the
            ' fraction is always .000 and sub-second time is dropped.
            lcTimeStamp = lcTimeStamp.Substring(0, 20) + "000Z"
            ' The signed string joins the API key, document type, file path, request id, timestamp
            ' and the filled payload, so changing any of these after signing breaks the match with
            ' the signature.
            Dim lcSignData As String = _gApiKey + "|DocumentType:" + lcDocType + "|FilePath:" + lcFilePath + "|RequestId:" + lcRequestId + "|TimeStamp:" + lcTimeStamp + "|Payload:" + lcJson
            Dim lcSignature As String = String.Empty
            Dim lcCertFile As String = String.Empty

            Try
                Dim lbData As Byte() = Encoding.UTF8.GetBytes(lcSignData)
                WriteLog(LogCategory.Debug, "ExecuteErtExportNew. Signing payload with certificate.")
                lcCertFile = ConfigurationManager.AppSettings("CCM_CERT_PATH") + "ErtSign.pfx"
                WriteLog(LogCategory.Debug, "ExecuteErtExportNew. Certificate file:" + lcCertFile)
                Using loCert As New X509Certificate2(lcCertFile, _gCertPassword, X509KeyStorageFlags.Exportable)
                Dim loContent As New ContentInfo(lbData)
                ' True makes the signature detached: Encode returns only the signature, and the
                ' payload travels separately in the request body.
                Dim loSignedCms As New SignedCms(loContent, True)
                Dim loSigner As New CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, loCert)
                loSignedCms.ComputeSignature(loSigner, False)
                lbData = loSignedCms.Encode()
                lcSignature = Convert.ToBase64String(lbData)
                End Using
            Catch ex As Exception
                If ex.InnerException IsNot Nothing Then lcInnerError += ex.InnerException.Message.ToString()
                WriteLog(LogCategory.Debug, "ExecuteErtExportNew. Signing failed with certificate:" + lcCertFile + " " + ex.Message + " " + lcInnerError)
                ' A signing failure is logged but not fatal; the request is still sent, with an
                ' empty signature at the end of the token.
                lcSignature = ""
            End Try

            ' Token fields are pipe-joined in the same order as the signed string, without the API
            ' key and payload, with the Base64 signature last.
            Dim lcToken As String = lcDocType + "|" + lcFilePath + "|" + lcRequestId + "|" + lcTimeStamp + "|" + lcSignature
            WriteLog(LogCategory.Debug, "ExecuteErtExportNew. Calling the submission API.")
            ' The reply is wrapped in brackets so JsonStringToDataTable reads a single JSON object
            ' as an array; a reply starting with E marks a CallUrl error, and the text after "[E"
            ' is returned.
            Dim lcResponse As String = "[" + CallUrl(_gApiKey, "", lcJson, "/submitErtDocument", lcToken) + "]"

            If lcResponse.Substring(0, 2) = "[E" Then
                Return New Tuple(Of Boolean, String)(False, lcResponse.Substring(2))
            End If

            Dim dtResponse As New DataTable
            Try
                dtResponse = JsonStringToDataTable(lcResponse)
                If dtResponse.Rows.Count > 0 Then
                    ' status, ackNo and message are read from the first row; a missing column
                    ' throws, and the Catch below returns the raw response.
                    Dim lcStatus As String = CStr(dtResponse.Rows(0)("status"))
                    If lcStatus = "SUCCESS" Then
                        Dim lcAckNo As String = CStr(dtResponse.Rows(0)("ackNo"))
                        Dim UpdParam As New ArrayList
                        With UpdParam
                            .Add("v_Export_Mode:ERT")
                            .Add("v_SEQ_NUM:" & SeqNum)
                            .Add("v_File_Path:" + filePath)
                            .Add("v_Ack_No:" + lcAckNo)
                            .Add("o_Error_Msg:")
                        End With
                        ' Records the acknowledgement number against the attachment's SEQ_NUM; a
                        ' non-OK reply fails the export even though the API accepted the document.
                        Dim lcUpdRtn As String = ExecuteProcedure_Async("CCM_ERT_ACK_UPD_PRC", UpdParam, 1, _gUser, True)
                        If lcUpdRtn.Substring(0, 2) <> "OK" Then
                            Return New Tuple(Of Boolean, String)(False, lcUpdRtn.Substring(2))
                        End If
                        Return New Tuple(Of Boolean, String)(True, "")
                    End If
                    Dim lcMessage As String = CStr(dtResponse.Rows(0)("message"))
                    Return New Tuple(Of Boolean, String)(False, lcMessage)
                End If
                Return New Tuple(Of Boolean, String)(False, lcResponse)
            Catch ex As Exception
                Return New Tuple(Of Boolean, String)(False, lcResponse)
            End Try

        Catch ex As Exception
            ' Logs the MOId with the stack trace; the caller only receives the exception message.
            WriteLog(LogCategory.Error, "ExecuteErtExportNew Error with MOId:" + MOId + " " + ex.Message + " " + ex.StackTrace)
            Return New Tuple(Of Boolean, String)(False, "The procedure returned an error: " + ex.Message)
        End Try

    End Function

    ''' <summary>
    ''' Returns False when an exception is thrown or the archive is not written.
    ''' </summary>
    Public Function DoZip(filenameToZip As String, ByRef ZipFileName As String) As Boolean

        Try

            ' The archive is written to ZipFileName, with TempDir taken from the same
            ' CCM_TEMPZIP_PATH setting used for export downloads.
            Using zip1 As Zip = New Zip()
                zip1.FileName = ZipFileName
                Dim success As Boolean = zip1.UnlockComponent("Anything for 30-day trial")
                zip1.TempDir = ConfigurationManager.AppSettings("CCM_TEMPZIP_PATH")

                ' filenameToZip is resolved relative to the process's current directory.
                zip1.AppendFromDir = Environment.CurrentDirectory
                Dim ok As Boolean = zip1.AppendOneFileOrDir(filenameToZip, False)

                Dim bok As Boolean = zip1.WriteZipAndClose()
                zip1.Dispose()
                ' Both the append and the write must succeed; if either fails, False is returned,
                ' as it is for any exception.
                If Not ok OrElse Not bok Then Return False
            End Using

            Return True
        Catch ex As Exception
            WriteLog(LogCategory.Error, "DoZip Error:" + ex.Message + " " + ex.StackTrace)
            Return False

        End Try

    End Function

End Class
