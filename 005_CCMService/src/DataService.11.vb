' Pushes a batch file produced by a stored procedure to an external ACU gateway, and records a
' successful hand-off in Oracle. CallBackEMP runs the upload-complete procedure and takes an .enc
' file name and a numeric count from its reply. When the remote path differs from the local one it
' fetches the file into a local folder, then zips it. It then makes three POSTs to one gateway
' URL: the base64 zip, an authorize call, and a session_token call that carries the token from the
' authorize reply. Each step goes on only when the reply's app_code equals
' Constant.TransferMadeSuccessS102, and each outcome comes back as a (Boolean, String) tuple.
' GetMerchantServerPath separately pulls the text that follows an E201 marker out of a message.
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Text.Json
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common

Partial Public Class DataService
    Implements IDataService

    ''' <summary>
    ''' Sent to the callback procedure as pParam_UploadDirectory.
    ''' </summary>
    Private strFTPDirURL As String
    ''' <summary>
    ''' Used only for ExecuteProcedure_Async; the EMV_FILE_SYNCUP insert uses the connection passed
    ''' to CallBackEMP instead.
    ''' </summary>
    Private strConnString As String
    ''' <summary>
    ''' Sent to the callback procedure as pParam_ProductType.
    ''' </summary>
    Private _strPMTWebGUID As String
    ''' <summary>
    ''' Remote root under which the .enc file is looked up; it is trimmed before use.
    ''' </summary>
    Private acuRoot As String
    ''' <summary>
    ''' Optional subfolder under acuRoot; empty, whitespace or the literal text "null" means no
    ''' subfolder. If it is Nothing, ToString throws and CallBackEMP fails through its outer Catch.
    ''' </summary>
    Private pmtGroupWebCode As String

#Region "EMP"
    ''' <summary>
    ''' Returns a one-item tuple holding the text that starts ten characters after the first
    ''' occurrence of Constant.TransferGetFailedE201, or an empty string when the marker is absent.
    ''' Example: with the marker at index 5 the result is Message.Substring(15). A message too short
    ''' for that offset throws, is logged, and results stays unassigned.
    ''' </summary>
    Private Function GetMerchantServerPath(ByVal Message As String) As System.Tuple(Of String)
        Dim results As System.Tuple(Of String)

        Try
            Dim message_ = New Tuple(Of String)(String.Empty)
            Dim value = String.Empty
            If (Message.Contains(Constant.TransferGetFailedE201)) Then
                value = Message.Substring(Message.IndexOf(Constant.TransferGetFailedE201) + 10)
            End If

            message_ = New Tuple(Of String)(value)

            results = message_

        Catch ex As Exception
            writeLogR(LogCategory.Error_Level, ex.Message)

        End Try

        Return results

    End Function

    ''' <summary>
    ''' Runs the callback procedure, prepares the zip and drives the three gateway calls in order.
    ''' Every failure, thrown or reported, yields False with a message. True comes back only after
    ''' the third call succeeds and the sync-up row has been inserted.
    ''' </summary>
    Private Function CallBackEMP(ByVal conn As OracleConnection, ByVal ACUBatchID As String, ByVal BatchID As Integer, ByVal MerchantServerPath As String) As System.Tuple(Of Boolean, String)
        Try
            'to ensure XX.zip is created after completion of XX.enc
            Threading.Thread.Sleep(9000)
            writeLogR(LogCategory.Info, "Start EMP Callback - " + ACUBatchID)
            Dim bd As String = Date.Today.ToString("yyyy-MM-dd")
            writeLogR(LogCategory.Info, "pParam_UploadType - " + MerchantServerPath)
            writeLogR(LogCategory.Info, "pParam_ProductType - " + Me._strPMTWebGUID)
            writeLogR(LogCategory.Info, "pParam_UploadDirectory - " + Me.strFTPDirURL)
            writeLogR(LogCategory.Info, "pParam_BatchID - " & BatchID)
            writeLogR(LogCategory.Info, "pParam_BusinessDate - " + bd)

            ' The first item is a bare flag with no value; the rest are name=value pairs. The
            ' business date and the search date both get today's date in yyyy-MM-dd form.
            Dim ArrayProc As New ArrayList
            With ArrayProc
                .Add("pParam_UploadComplete")
                .Add("pParam_MerchantServerPath=" + MerchantServerPath)
                .Add("pParam_ProductType=" + Me._strPMTWebGUID)
                .Add("pParam_UploadDirectory=" + Me.strFTPDirURL)
                .Add("pParam_BatchID=" & BatchID)
                .Add("pParam_BusinessDate=" + bd)
                .Add("pParam_model_SearchDate=" + bd)
            End With

            Dim resultEMP As String = ""
            ' On success the reply starts with "E0" and holds both "$"-separated and
            ' Constant.CrLfComma-separated fields, which are read below.
            resultEMP = ExecuteProcedure_Async(Constant.ProcNameTransferCallBackZip, ArrayProc, 1L, strConnString, True)
            'we are done here. the file has been consolidated by ACU
            writeLogR(LogCategory.Info, "EMP CallBack MerchantServerPath: " + resultEMP.Trim())

            ' Any other prefix ends the call with the error tuple. A reply shorter than two
            ' characters makes Substring throw, which the outer Catch handles.
            If resultEMP.Substring(0, 2) <> "E0" Then
                writeLogR(LogCategory.Info, "EMP CallBack Error " + resultEMP.Trim())
                Return New Tuple(Of Boolean, String)(False, "Error: " + MerchantServerPath)
            Else
                writeLogR(LogCategory.Info, "EMP CallBack ok: " + resultEMP.Trim())
                'OK, the file has been created
                'extract file header
                Dim files As String = resultEMP
                Dim fileParts As String() = files.Split("$")
                ' Second "$" field; it is stored later as the filename column.
                Dim ACUGeneratedFileName As String = fileParts(1)
                Dim strSplit() As String
                ' Numeric suffix of the generated name: "batch_42.enc" splits to "42.enc", then
                ' gives 42. It becomes the last URL segment and the file_extension column. A
                ' non-numeric suffix throws into the outer Catch.
                Dim CountID As Integer = Integer.Parse(ACUGeneratedFileName.Split("_").Last().Replace(".enc", ""))
                Dim ACUNewPath As String = ""
                Dim Expfilename As String = ""
                strSplit = Split(resultEMP, Constant.CrLfComma)
                ' Second field after splitting on Constant.CrLfComma; this .enc name builds both
                ' the remote and the local path.
                Dim encfilename As String = strSplit(1).ToString.Trim
                Dim rootdir As String = ""
                ' Example: acuRoot " /out/ " with code "G7" gives "/out/G7/". Without a code the
                ' trimmed acuRoot is used as is, so any trailing separator must come from acuRoot
                ' itself.
                If (pmtGroupWebCode.ToString.Trim = "" Or pmtGroupWebCode = "null") Then
                    rootdir = Trim(acuRoot)
                Else
                    rootdir = Trim(acuRoot).TrimEnd("/") + "/" + pmtGroupWebCode.ToString.Trim + "/"
                End If
                writeLogR(LogCategory.Info, "root dir - " & CountID)
                Expfilename = rootdir + encfilename
                ' The local copy goes into the folder named by the ACUDIRLOCALPATH app setting,
                ' joined with a backslash.
                ACUNewPath = System.Configuration.ConfigurationManager.AppSettings("ACUDIRLOCALPATH") + "\" + encfilename
                writeLogR(LogCategory.Info, Expfilename)
                writeLogR(LogCategory.Info, ACUNewPath)

                Dim newFile As String = ""
                Try
                    'COPY ENC FILE FROM SRC (ACU PATH) TO CMS UNZIPZFOLDER PATH

                    If UCase(Expfilename) <> UCase(ACUNewPath) Then
                        ' The comparison ignores case, so a remote path that already names the
                        ' local file is not downloaded onto itself. If the file is still absent
                        ' locally, CreateEntryFromFile throws and the Catch below returns the
                        ' error tuple.
                        Dim blnCopy As Boolean = FtpDownloadExpFile(Expfilename, ACUNewPath)
                    End If

                    'create ZIP FILE, ZIP FILE is the filename without extension(.enc) please change only the extension
                    newFile = Path.ChangeExtension(ACUNewPath, ".zip")

                    ' Create mode fails if the zip already exists, so a zip left by an earlier
                    ' run for the same file is removed first. The entry is
                    ' stored under the bare file name, with no folder.
                    If File.Exists(newFile) Then File.Delete(newFile)
                    Using archive As ZipArchive = System.IO.Compression.ZipFile.Open(newFile, ZipArchiveMode.Create)
                        archive.CreateEntryFromFile(ACUNewPath, Path.GetFileName(ACUNewPath))
                    End Using
                    writeLogR(LogCategory.Info, "Done Zipping")

                Catch ex As Exception
                    ' A download or zip failure stops the call here, before the gateway is
                    ' contacted.
                    writeLogR(LogCategory.Info, "Call Zip Error " + ex.Message + ex.StackTrace)
                    Return New Tuple(Of Boolean, String)(False, "Error: " + MerchantServerPath)
                End Try

                writeLogR(LogCategory.Info, "Starting - Web Service - Countings")

                Dim ACU_URL As String = ""
                Dim ACU_SUBSCRIPTION_KEY As String = ""
                Dim ACU_CONTENT_TYPE As String = ""
                Dim ACU_TXN_TYPE As String = ""
                Dim ACU_HEADER_AUTH As String = ""

                'A. Authenticate
                'send file to ACU outbound
                writeLogR(LogCategory.Info, "Start ACU credentials from CMS DB")
                ' The URL, subscription key, content type, first transaction type and auth header
                ' all come from appSettings.
                ACU_URL = System.Configuration.ConfigurationManager.AppSettings("ACU_URL")
                ACU_SUBSCRIPTION_KEY = System.Configuration.ConfigurationManager.AppSettings("ACU_SUBSCRIPTION_KEY")
                ACU_CONTENT_TYPE = System.Configuration.ConfigurationManager.AppSettings("ACU_CONTENT_TYPE")
                ACU_TXN_TYPE = System.Configuration.ConfigurationManager.AppSettings("ACU_TXN_TYPE")
                ACU_HEADER_AUTH = System.Configuration.ConfigurationManager.AppSettings("ACU_HEADER_AUTH")
                ' ServicePointManager is process-wide, so this protocol choice applies to later
                ' connections anywhere in the process, not just these calls.
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
                writeLogR(LogCategory.Info, "End ACU credentials from CMS DB")

                '1. send authorize transaction
                '2. send file content
                '3. end authorize transaction
                Using http As System.Net.WebClient = New System.Net.WebClient()
                ' Each of the three requests uses a fresh WebClient with the same four headers;
                ' only x-gwco-txn-type changes, and the last request also adds the session token.
                http.Headers.Add("Content-Type", ACU_CONTENT_TYPE)
                http.Headers.Add("x-gwco-created-auth-sc", ACU_HEADER_AUTH)
                http.Headers.Add("x-gwco-subscription-key", ACU_SUBSCRIPTION_KEY)
                http.Headers.Add("x-gwco-txn-type", ACU_TXN_TYPE)
                http.Headers.Set("x-gwco-created-auth-sc", ACU_HEADER_AUTH)
                writeLogR(LogCategory.Info, "Posting - " + Expfilename)
                ' Example: an ACU_URL ending in "/api/" with CountID 42 gives a URL ending in
                ' "/api/42". All three POSTs go to this URL.
                Dim strUrl As String = ACU_URL.TrimEnd("/") + "/" + CStr(CountID)
                writeLogR(LogCategory.Info, "Filename" + strUrl)
                ' The whole zip is read into memory and sent as one base64 string. On an error
                ' status WebClient throws, and the outer Catch turns that into the error tuple.
                Dim responseStr As String = http.UploadString(strUrl, "POST", Convert.ToBase64String(File.ReadAllBytes(newFile)))
                writeLogR(LogCategory.Info, responseStr)

                Dim response As String = responseStr
                Dim document As JsonDocument = JsonDocument.Parse(response)
                Dim root As JsonElement = document.RootElement

                ' GetProperty throws if app_code or resp_out is missing from the reply, and the
                ' outer Catch handles that.
                Dim appCode As String = root.GetProperty("app_code").GetString()
                Dim respOut As String = root.GetProperty("resp_out").GetString()
                document.Dispose()

                'there is no response_code here
                writeLogR(LogCategory.Info, "ending Post")
                ' Only this exact code goes on to the authorize step; any other code returns
                ' resp_out with False.
                If appCode = Constant.TransferMadeSuccessS102 Then
                    'Success
                    'authorize transactions
                    responseStr = ""
                    document = Nothing
                    root = Nothing

                    ' Second step: an empty body sent with transaction type "authorize".
                    ACU_TXN_TYPE = "authorize"
                    Using http2 As System.Net.WebClient = New System.Net.WebClient()
                    http2.Headers.Add("Content-Type", ACU_CONTENT_TYPE)
                    http2.Headers.Add("x-gwco-created-auth-sc", ACU_HEADER_AUTH)
                    http2.Headers.Add("x-gwco-subscription-key", ACU_SUBSCRIPTION_KEY)
                    http2.Headers.Add("x-gwco-txn-type", ACU_TXN_TYPE)
                    http2.Headers.Set("x-gwco-created-auth-sc", ACU_HEADER_AUTH)
                    writeLogR(LogCategory.Info, "Posting")
                    writeLogR(LogCategory.Info, "Filename" + strUrl)
                    Dim responseStr2 = http2.UploadString(strUrl, "POST", "")
                    writeLogR(LogCategory.Info, responseStr2)

                    response = responseStr2
                    document = JsonDocument.Parse(response)
                    root = document.RootElement

                    ' This reply must carry error_code and error_desc even on success, or
                    ' GetProperty throws.
                    Dim app_code2 As String = root.GetProperty("app_code").GetString()
                    Dim error_code2 As String = root.GetProperty("error_code").GetString()
                    Dim error_desc2 As String = root.GetProperty("error_desc").GetString()
                    writeLogR(LogCategory.Info, "app_code - " + app_code2)
                    writeLogR(LogCategory.Info, "error_code - " + error_code2)

                    writeLogR(LogCategory.Info, "error_desc - " + error_desc2)

                    ' Only a success code here leads to the token step; otherwise error_desc from
                    ' this reply is returned with False.
                    If app_code2 = Constant.TransferMadeSuccessS102 Then

                        Dim session_token As String = Nothing
                        Using http3 As New System.Net.WebClient
                            ACU_TXN_TYPE = "session_token"

                            ' The token has to be read before the next line disposes the document,
                            ' because a JsonElement cannot be used once its document is disposed.
                            session_token = root.GetProperty("data").GetProperty("session_token").GetString()
                            document.Dispose()
                            http3.Headers.Add("Content-Type", ACU_CONTENT_TYPE)
                            http3.Headers.Add("x-gwco-created-auth-sc", ACU_HEADER_AUTH)
                            http3.Headers.Add("x-gwco-subscription-key", ACU_SUBSCRIPTION_KEY)
                            http3.Headers.Add("x-gwco-txn-type", ACU_TXN_TYPE)
                            http3.Headers.Set("x-gwco-created-auth-sc", ACU_HEADER_AUTH)
                            ' Third step: transaction type "session_token" plus the token taken
                            ' from the authorize reply.
                            http3.Headers.Add("x-gwco-session-token", session_token)

                            writeLogR(LogCategory.Info, "Filename" + strUrl)
                            Dim responseStr3 = http3.UploadString(strUrl, "POST", "")
                            writeLogR(LogCategory.Info, responseStr3)

                            response = responseStr3
                            document = JsonDocument.Parse(response)
                            root = document.RootElement

                            Dim app_code3 As String = root.GetProperty("app_code").GetString()
                            Dim error_code3 As String = root.GetProperty("error_code").GetString()
                            Dim error_desc3 As String = root.GetProperty("error_desc").GetString()
                            document.Dispose()
                            writeLogR(LogCategory.Info, "app_code - " + app_code3 + " " + error_code3)
                            writeLogR(LogCategory.Info, "response " + error_desc3)

                            If app_code3 = Constant.TransferMadeSuccessS102 Then
                                'success P102, ACU is processing, session token is still active
                                writeLogR(LogCategory.Info, "sending success to emv_file_syncup")

                                Dim query As String = ""
                                query =
                                     "insert into EMV_FILE_SYNCUP (batchid, filename, exp_filename, file_extension, zfile_extension, response_string, file_status,date_done)
                                     values (:batchid, :filename, :exp_filename, :file_extension, :zfile_extension, :response_string, :file_status,:date_done)"

                                ' The insert runs on the caller's conn, which must already be
                                ' open, since ADO.NET commands need an open connection. It is the
                                ' only database write in this method.
                                Using command As New OracleCommand(query, conn)
                                    command.Parameters.Add("batchid", OracleDbType.Int32).Value = BatchID
                                    ' The columns take the name from the procedure reply, the
                                    ' local .enc path and CountID. They also take the third
                                    ' reply's error_desc, error_code and raw text.
                                    command.Parameters.Add("filename", OracleDbType.NVarchar2).Value = ACUGeneratedFileName
                                    command.Parameters.Add("exp_filename", OracleDbType.NVarchar2).Value = ACUNewPath
                                    command.Parameters.Add("file_extension", OracleDbType.Int32).Value = CountID
                                    command.Parameters.Add("zfile_extension", OracleDbType.NVarchar2).Value = error_desc3
                                    command.Parameters.Add("response_string", OracleDbType.NVarchar2).Value = error_code3
                                    command.Parameters.Add("file_status", OracleDbType.NVarchar2).Value = responseStr3
                                    ' Local server time at the moment of the insert.
                                    command.Parameters.Add("date_done", OracleDbType.Date).Value = DateTime.Now

                                    Dim result As Integer = command.ExecuteNonQuery()
                                End Using

                                ' On success the message text is the gateway's error_desc from the
                                ' third reply.
                                Return New Tuple(Of Boolean, String)(True, error_desc3)

                            Else

                                Return New Tuple(Of Boolean, String)(False, error_desc3)

                            End If
                        End Using
                    Else
                        'E-101 - ACU Rejected the file
                        document.Dispose()
                        Return New Tuple(Of Boolean, String)(False, error_desc2)
                    End If
                    End Using

                Else
                    'E-100, ACU Rejected the transaction
                    Return New Tuple(Of Boolean, String)(False, respOut)
                End If
                End Using
            End If
        Catch ex As Exception
            ' After logging, a False tuple is returned, as on the other error paths.
            writeLogR(LogCategory.Error_Level, "Call Callback Error " + ex.Message + ex.StackTrace)
            ' The outer Catch covers network, JSON, number parsing and database errors from any
            ' step, plus the short-reply Substring case.
            Return New Tuple(Of Boolean, String)(False, "Error: " + MerchantServerPath)
        End Try

    End Function
#End Region

End Class
