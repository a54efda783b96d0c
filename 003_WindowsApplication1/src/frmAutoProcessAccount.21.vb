' Sends an account's pending KRA data files to a remote KRA web service and gathers the replies
' into a result message. DACVLProcess reads the account's process rows and, for each row, runs a
' stored procedure that names an XML file. It moves that file from the server folder to the local
' folder and posts it to either an Okra client (queue "Kyc") or a CVL PAN inquiry client (any
' other queue). Each reply is loaded into a DataSet whose first table decides what is appended to
' the message and, for process vetting id 1, which account id is returned. Shared globals carry
' the credentials, pause flags, paths and the random key used in URL queries, and Option Compare
' Text makes every string comparison here case-insensitive.
Option Compare Text
#Region "Imports"

Imports Oracle.ManagedDataAccess.Client
Imports System.ServiceModel
Imports BtnClickCountCheck
Imports System.Data.SqlClient
Imports System.Xml
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.IO

Imports System.Xml.Linq
Imports System.Text
Imports DevExpress.XtraReports.UI
Imports Renci.SshNet
Imports System.Net.Sockets
Imports System.Net
Imports ClientLevel
Imports CCMService.Common

#End Region

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Private: DACVL Process "

    ''' <summary>
    ''' Returns (success, message, account id), where success is True only when some row set a
    ''' non-blank account id. The function returns Nothing when it stops for a pause or when
    ''' gAccEnabled is already True on entry, because neither path reaches a Return.
    ''' </summary>
    Private Function DACVLProcess(ByVal QueueName As String, ByVal strConnection As OracleConnection, ByVal AccountID As String, ByVal ProcessID As Integer) As Tuple(Of Boolean, String, String)
        Dim pvResponseXML As String = String.Empty
        Dim pvReturnFromKRAWebService As String = String.Empty
        Dim pvUserID As String = String.Empty
        Dim pvpassword As String = String.Empty
        Dim pvPosCode As String = String.Empty
        Dim pvAuthkey As String = String.Empty

        Dim mProcessID As Integer
        Dim pvAccountID As String = String.Empty

        Try

            ' Picks the credential set by queue; since comparisons ignore case, "KYC" or "kyc"
            ' also take the Kyc credentials.
            If QueueName = "Kyc" Then
                pvUserID = KycUserID
                pvpassword = KycPassword
                pvPosCode = KycPosCode
                pvAuthkey = KycPassKey
            Else
                pvUserID = DaUserID
                pvpassword = DaPassword
                pvPosCode = DaPosCode
                pvAuthkey = DaPassKey
            End If

            Dim pvRowAccountID As String = String.Empty
            Dim dtAccountDetail As New DataTable
            Dim pvQuery As Object
            Dim dsXMLMasterDetail As New DataSet
            Dim dtAccountDetailNew As New DataTable
            Dim pvResultMsg As String = String.Empty

            ' These settings are process-wide, so every later ServicePointManager connection in
            ' the application also uses TLS 1.2 or 1.3 and sends Expect: 100-continue.
            Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
            Net.ServicePointManager.Expect100Continue = True

            ' The query result must carry account_id and PROCESS_VETTING_ID columns, which are
            ' read per row below.
            pvQuery = App_DataEntry.getAutoProcessAccount(ProcessCode_TaskManagerDet, 17, "", "", AccountID, "", "", ProcessID, "", "", "", ProcessCode_CommonCode)

            dtAccountDetail = GetData(pvQuery, strConnection, ProcessCode_CommonCode)

            ' When the pause condition holds, gAccEnabled is set so that later calls skip
            ' processing too, and Exit Function returns Nothing rather than a Tuple.
            If gConfigValues(16) = "" And gAutoProcessStop = gAutoProcessValue.pause Then
                gAccEnabled = True

                Dim alerttype = MsgBox("", MsgBoxStyle.OkOnly)
                Exit Function
            End If

            If gAccEnabled = False Then

                ' Zero rows ends in the failure tuple at the bottom of this If.
                If dtAccountDetail.Rows.Count > 0 Then
                    For intRow As Integer = 0 To dtAccountDetail.Rows.Count - 1

                        pvRowAccountID = dtAccountDetail.Rows(intRow)("account_id")
                        ' pvAccountID and pvResultMsg live outside the loop, so results accumulate
                        ' across rows and a later row with process vetting id 1 overwrites an
                        ' earlier account id.
                        mProcessID = dtAccountDetail.Rows(intRow)("PROCESS_VETTING_ID")
                        Dim pa_Datafield As New ArrayList
                        ' ExecuteProcedure reads these values by position; for the Kyc queue the
                        ' row's account id is an extra element, so every later value shifts one
                        ' place.
                        With pa_Datafield
                            .Add("")
                            .Add("CVLKRA" & "/" & gLoginUserID)
                            .Add("Data Integrator")
                            .Add("")
                            .Add("")
                            If QueueName = "Kyc" Then
                                .Add("" & pvRowAccountID)
                            End If
                            .Add("" & 0)
                            .Add("" & AccountID & "<<")
                            .Add("")
                            .Add("")
                            .Add("")
                            .Add("")
                            .Add("")
                            .Add("" & mProcessID)
                            .Add("")
                        End With

                        Dim pvProcResult As String
                        If QueueName = "Kyc" Then
                            pvProcResult = ExecuteProcedure("", pa_Datafield, PrimaryStation, gStationUser, gSessionInfo(0), 1, strConnection)
                        Else
                            pvProcResult = ExecuteProcedure("", pa_Datafield, PrimaryStation, gStationUser, gSessionInfo(0), 1, strConnection)
                        End If

                        ' The first two characters of the procedure result are compared with a
                        ' fixed prefix, and any other prefix returns failure with the full result
                        ' text, stopping all remaining rows. A result shorter than two characters
                        ' makes Substring throw into the outer Catch.
                        If pvProcResult.Substring(0, 2) <> "" Then
                            Return New Tuple(Of Boolean, String, String)(False, "" & pvProcResult, String.Empty)
                        End If

                        Dim pvFileCount As Integer = 0
                        Dim pvFileName As String
                        Dim pvServerPath As String
                        Dim pvServerFile As String
                        Dim pvLocalFile As String
                        Dim pvStartPos As Integer
                        Dim pvLength As Integer

                        ' The file name sits between the first marker and the next one, and the
                        ' count follows the second marker. For a marker at 5 and the next at 17,
                        ' pvLength is 12, the name is Mid from 6 for 11 characters (6 to 16), and
                        ' the count is read from 18; Val yields 0 when no number is found there.
                        pvStartPos = InStr(pvProcResult, "", CompareMethod.Text)
                        pvLength = InStr(pvStartPos + 1, pvProcResult, "", CompareMethod.Text) - pvStartPos
                        pvFileName = Trim(Mid(pvProcResult, pvStartPos + 1, pvLength - 1))
                        pvFileCount = CInt(Val(Trim(Mid(pvProcResult, pvStartPos + pvLength + 1))))

                        ' Without a client folder, the trimmed server path is used as is;
                        ' otherwise trailing slashes are removed before the client folder is
                        ' appended.
                        If gClientFolder.Trim = String.Empty Or gClientFolder = "" Then
                            pvServerPath = Trim(gServerPath)
                        Else
                            pvServerPath = Trim(gServerPath).TrimEnd("/"c) & "" & gClientFolder.Trim & ""
                        End If
                        pvServerFile = pvServerPath & pvFileName
                        pvLocalFile = gLocalPath & "" & pvFileName

                        ' Copying is skipped when the server and local paths name the same file
                        ' ignoring case. The server copy is deleted only if the copy succeeded,
                        ' because AndAlso does not call DeleteServerFile otherwise.
                        If UCase(pvServerFile) <> UCase(pvLocalFile) Then
                            Dim blnCopied As Boolean = CopyServerFile(pvServerFile, pvLocalFile)
                            Dim blnDeleted As Boolean = blnCopied AndAlso DeleteServerFile(pvServerFile)
                        End If

                        If QueueName = "Kyc" Then
                            Dim okraService As Object
                            Dim dtURL As DataTable
                            Dim pvOkraURL As String
                            Dim pvURLQuery As String = String.Empty
                            ' Either branch looks up the service URL. When ProcessCode_CommonCode
                            ' is 1, the query gets the shared gRandomKey from Rnd appended, is
                            ' logged, and is then encrypted before GetDataTable runs it.
                            If KraEnvironment = "" Then
                                pvURLQuery = ""
                                If ProcessCode_CommonCode = 1 Then
                                    gRandomKey = CStr(Rnd())
                                    pvURLQuery = pvURLQuery & "" & gRandomKey
                                    Logger.WriteLog(LogCategory.Debug, "" & pvURLQuery)
                                    pvURLQuery = CommonCryptoEngine.EncryptSql(pvURLQuery, "YOUR_SQL_ENCRYPTION_KEY")
                                End If
                                dtURL = GetDataTable(pvURLQuery, ProcessCode_CommonCode)
                                ' If no URL row comes back, pvOkraURL stays Nothing, New Uri then
                                ' throws, and the outer Catch returns that message as a failure.
                                If dtURL IsNot Nothing Then
                                    If dtURL.Rows.Count > 0 Then pvOkraURL = Trim(CStr(dtURL.Rows(0)("")))
                                End If
                            Else
                                pvURLQuery = ""
                                If ProcessCode_CommonCode = 1 Then
                                    gRandomKey = CStr(Rnd())
                                    pvURLQuery = pvURLQuery & "" & gRandomKey
                                    Logger.WriteLog(LogCategory.Debug, "" & pvURLQuery)
                                    pvURLQuery = CommonCryptoEngine.EncryptSql(pvURLQuery, "YOUR_SQL_ENCRYPTION_KEY")
                                End If
                                dtURL = GetDataTable(pvURLQuery, ProcessCode_CommonCode)
                                If dtURL IsNot Nothing Then
                                    If dtURL.Rows.Count > 0 Then pvOkraURL = Trim(CStr(dtURL.Rows(0)("")))
                                End If
                            End If

                            ' okraService is typed Object, so these calls are late-bound and
                            ' resolved at run time. GeneratePassword turns the stored password
                            ' into the one SubmitKraRequest expects.
                            okraService = New ZENSATRO.OkraServiceImplClient(GetServiceBinding(), New EndpointAddress(New Uri(pvOkraURL)))
                            pvReturnFromKRAWebService = okraService.GeneratePassword(pvpassword, pvAuthkey)

                            Dim pvFileData As Byte() = File.ReadAllBytes(pvLocalFile)
                            ' The service takes signed bytes, so each byte above 127 is shifted
                            ' into the SByte range: 200 becomes 200 - 256 = -56, while 100 stays
                            ' 100. The reverse mapping below turns -56 back into 200.
                            Dim pvRequestData As SByte() = Array.ConvertAll(Of Byte, SByte)(pvFileData, Function(b) CSByte(If(b > 127, CInt(b) - 256, CInt(b))))
                            Dim pvResponseData As SByte() = okraService.SubmitKraRequest(pvRequestData, pvUserID, pvReturnFromKRAWebService, pvAuthkey, pvPosCode)
                            ' The client is closed once the reply is in hand; the remaining work
                            ' only parses the reply.
                            okraService.Close()
                            Dim pvResponseBytes As Byte() = Array.ConvertAll(Of SByte, Byte)(pvResponseData, Function(s) CByte(If(s < 0, CInt(s) + 256, CInt(s))))
                            ' The reply bytes are decoded as UTF-8.
                            Dim pvResponseText As String = Encoding.UTF8.GetString(pvResponseBytes)
                            ' The reply text is cleaned by a chain of replacements so that the
                            ' DataSet can read the result as XML.
                            pvResponseXML = pvResponseText.Replace("", "").Replace("", "").Replace("", "").Replace("", "").Replace("", "<<")
                            Logger.WriteLog(LogCategory.Debug, "" & pvResponseXML)

                            Dim srResponse As New StringReader(pvResponseXML)
                            dsXMLMasterDetail.Clear()
                            dtAccountDetailNew.Clear()
                            ' ReadXml infers tables from the reply's structure, and only the first
                            ' inferred table is examined below.
                            dsXMLMasterDetail.ReadXml(srResponse)
                            dtAccountDetailNew = dsXMLMasterDetail.Tables(0)

                            ' With a RESULT column, a matching fixed value counts as success and,
                            ' for process vetting id 1, returns the caller's AccountID; any other
                            ' value is appended to the message with the process id. Without that
                            ' column, the first row's field is appended and, for id 1, supplies
                            ' the returned account id.
                            If dtAccountDetailNew.Columns.Contains("RESULT") Then
                                If dtAccountDetailNew.Rows(0)("RESULT").ToString.Trim = "" Then
                                    If mProcessID = 1 Then pvAccountID = AccountID
                                Else
                                    pvResultMsg = pvResultMsg & vbNewLine & vbTab & "        " & mProcessID & "" & dtAccountDetailNew.Rows(0)("RESULT") & ""
                                End If
                            Else
                                pvResultMsg = pvResultMsg & vbNewLine & vbTab & "        " & mProcessID & "" & dtAccountDetailNew.Rows(0)("")
                                If mProcessID = 1 Then pvAccountID = CStr(dtAccountDetailNew.Rows(0)(""))
                            End If
                        Else
                            Dim data As Object
                            Dim kraService As Object
                            Dim dtURL As DataTable
                            Dim pvCvlURL As String
                            Dim pvURLQuery As String = String.Empty
                            ' Same URL lookup as the Kyc branch, including the random key and
                            ' encryption when ProcessCode_CommonCode is 1.
                            If KraEnvironment = "" Then
                                pvURLQuery = ""
                                If ProcessCode_CommonCode = 1 Then
                                    gRandomKey = CStr(Rnd())
                                    pvURLQuery = pvURLQuery & "" & gRandomKey
                                    Logger.WriteLog(LogCategory.Debug, "" & pvURLQuery)
                                    pvURLQuery = CommonCryptoEngine.EncryptSql(pvURLQuery, "YOUR_SQL_ENCRYPTION_KEY")
                                End If
                                dtURL = GetDataTable(pvURLQuery, ProcessCode_CommonCode)
                                If dtURL IsNot Nothing Then
                                    ' IIf evaluates both of its arguments, so the URL cell is read
                                    ' and trimmed twice whatever the outcome.
                                    If dtURL.Rows.Count > 0 Then pvCvlURL = IIf(Trim(CStr(dtURL.Rows(0)(""))) = String.Empty, "", Trim(CStr(dtURL.Rows(0)(""))))
                                End If
                                kraService = New ldccmkracvl.CVLPanInquiryClient(GetServiceBinding(), New EndpointAddress(New Uri(pvCvlURL)))
                                data = New ldccmkracvl.CVLKRAWebApi
                            Else
                                pvURLQuery = ""
                                If ProcessCode_CommonCode = 1 Then
                                    gRandomKey = CStr(Rnd())
                                    pvURLQuery = pvURLQuery & "" & gRandomKey
                                    Logger.WriteLog(LogCategory.Debug, "" & pvURLQuery)
                                    pvURLQuery = CommonCryptoEngine.EncryptSql(pvURLQuery, "YOUR_SQL_ENCRYPTION_KEY")
                                End If
                                dtURL = GetDataTable(pvURLQuery, ProcessCode_CommonCode)
                                If dtURL IsNot Nothing Then
                                    If dtURL.Rows.Count > 0 Then pvCvlURL = IIf(Trim(CStr(dtURL.Rows(0)(""))) = String.Empty, "", Trim(CStr(dtURL.Rows(0)(""))))
                                End If
                                kraService = New ldccmkracvl.CVLPanInquiryClient(GetServiceBinding(), New EndpointAddress(New Uri(pvCvlURL)))
                                data = New ldccmkracvl.CVLKRAWebApi
                            End If

                            ' The raw password and pass key are sent first to obtain a generated
                            ' password. PASSWORD is overwritten with that generated value below,
                            ' before the inquiry.
                            data.PASSWORD = pvpassword
                            data.PASSKEY = pvAuthkey

                            Dim Kra_WebService As Boolean
                            Dim Kra_WebService_Alt As Boolean
                            Dim pvPanVerifyResult As XElement
                            Dim pvPanVerifyResultXMLNode As XmlNode
                            Dim pvPanVerifyResultXMLElement As XmlElement
                            Dim pvKRAXML As String
                            Dim pvTextReader As XmlTextReader
                            Dim pvMsg As String

                            Try
                                ' kraService is late-bound, so the reply type is only checked on
                                ' assignment; here it must convert to XElement.
                                pvPanVerifyResult = kraService.GetPassword(data)
                                pvReturnFromKRAWebService = pvPanVerifyResult.Value
                            Catch ex As Exception
                                ' Two exact exception messages (compared ignoring case) switch to
                                ' an alternate path that calls GetPassword again and reads the
                                ' reply as an XmlNode or XmlElement. Any other exception ends the
                                ' function with failure and that message.
                                If ex.Message = "Invocation of this operation failed. Either there are no CVL KRA servers active or they are not responding." Then
                                    Kra_WebService = True

                                ElseIf ex.Message = "An error has occurred. Please try again later." Then
                                    Kra_WebService_Alt = True
                                Else
                                    Return New Tuple(Of Boolean, String, String)(False, ex.Message, String.Empty)
                                End If
                            End Try

                            If Kra_WebService = True Then
                                pvPanVerifyResultXMLNode = kraService.GetPassword(data)

                                pvReturnFromKRAWebService = pvPanVerifyResultXMLNode.InnerText

                            ElseIf Kra_WebService_Alt Then
                                pvPanVerifyResultXMLElement = kraService.GetPassword(data)

                                pvReturnFromKRAWebService = pvPanVerifyResultXMLElement.InnerText

                            End If

                            ' The locally copied file from the procedure step is sent as text,
                            ' together with the user id, POS code, generated password and pass
                            ' key.
                            pvKRAXML = System.IO.File.ReadAllText(pvLocalFile)
                            '=== pass xml file and user credentials
                            data.KraxmlString = pvKRAXML
                            data.USERID = pvUserID
                            data.POSCODE = pvPosCode
                            data.PASSWORD = pvReturnFromKRAWebService
                            data.PASSKEY = pvAuthkey

                            ' The inquiry follows the same flag chosen for GetPassword, so both
                            ' calls on a given row expect the same reply type.
                            If Kra_WebService = True Then
                                pvPanVerifyResultXMLNode = kraService.CVLPanInquiry(data)

                                ' The reply's outer XML is read as an element fragment, and
                                ' XmlResolver is set to Nothing so that no external resources are
                                ' fetched while parsing.
                                pvTextReader = New XmlTextReader(pvPanVerifyResultXMLNode.OuterXml, XmlNodeType.Element, Nothing)
                                pvTextReader.XmlResolver = Nothing
                                dsXMLMasterDetail.Clear()
                                dtAccountDetailNew.Clear()
                                dsXMLMasterDetail.ReadXml(pvTextReader)
                                dtAccountDetailNew = dsXMLMasterDetail.Tables(0)

                            ElseIf Kra_WebService_Alt Then

                                pvPanVerifyResultXMLElement = kraService.CVLPanInquiry(data)

                                pvTextReader = New XmlTextReader(pvPanVerifyResultXMLElement.OuterXml, XmlNodeType.Element, Nothing)
                                pvTextReader.XmlResolver = Nothing
                                dsXMLMasterDetail.Clear()
                                dtAccountDetailNew.Clear()
                                Dim pvReadMode As XmlReadMode = dsXMLMasterDetail.ReadXml(pvTextReader)
                                dtAccountDetailNew = dsXMLMasterDetail.Tables(0)

                            Else

                                pvPanVerifyResult = kraService.CVLPanInquiry(data)

                                ' On the default path, the XElement reply is converted into a
                                ' DataSet with a root named "root".
                                dsXMLMasterDetail = XElementToDataSet(pvPanVerifyResult, "root")
                                dtAccountDetailNew = dsXMLMasterDetail.Tables(0)
                            End If

                            ' Closing happens only when every step above succeeded; an exception
                            ' jumps to the outer Catch without this call.
                            kraService.Close()

                            ' The whole reply DataSet is logged as XML at debug level.
                            pvMsg = dsXMLMasterDetail.GetXml
                            Logger.WriteLog(LogCategory.Debug, "Msg " & pvMsg)

                            ' A first table named RESULT means the reply is a result message,
                            ' which is appended with the process id.
                            If dtAccountDetailNew.TableName = "RESULT" Then
                                pvResultMsg = pvResultMsg & vbNewLine & vbTab & "        " & mProcessID & "" & dtAccountDetailNew.Rows(0)("") & ""
                            Else
                                ' A non-blank Error_Msg is wrapped into a text and passed to
                                ' GetData. If that returns a row, its Msgs value is appended;
                                ' otherwise the raw Error_Msg is appended.
                                If dtAccountDetailNew.Rows(0)("Error_Msg").ToString.Trim <> "" Then
                                    pvQuery = "Error in Data Integrator >>" & dtAccountDetailNew.Rows(0)("Error_Msg").ToString.Trim & "<<"
                                    Dim dtResult As DataTable = GetData(pvQuery, strConnection, Nothing)
                                    If dtResult IsNot Nothing AndAlso dtResult.Rows.Count > 0 Then
                                        Dim objMsg As Object = dtResult.Rows(0)("Msgs")
                                        pvResultMsg = pvResultMsg & vbNewLine & vbTab & "        " & mProcessID & "" & objMsg
                                    Else
                                        pvResultMsg = pvResultMsg & vbNewLine & vbTab & "        " & mProcessID & "" & dtAccountDetailNew.Rows(0)("Error_Msg")
                                    End If
                                End If
                                ' For process vetting id 1, the returned account id comes from the
                                ' reply even when an error message was also appended.
                                If mProcessID = 1 Then pvAccountID = CStr(dtAccountDetailNew.Rows(0)(""))
                            End If
                        End If
                    Next

                    ' Success requires a non-blank account id from some row; the accumulated
                    ' message is returned either way.
                    If pvAccountID.Trim <> "" Then Return New Tuple(Of Boolean, String, String)(True, pvResultMsg, pvAccountID)
                    Return New Tuple(Of Boolean, String, String)(False, pvResultMsg, pvAccountID)
                Else
                    ' No process rows for the account returns failure with an empty account id.
                    Return New Tuple(Of Boolean, String, String)(False, "", String.Empty)
                End If

            End If

        Catch ex As Exception
            ' Any exception not handled above, such as a missing URL, a missing column or a short
            ' procedure result, returns failure with its message.
            Return New Tuple(Of Boolean, String, String)(False, ex.Message, String.Empty)
        End Try
    End Function

#End Region


End Class
