Imports System.Configuration
Imports System.IO
Imports System.Net
Imports CCMService.Common
Imports CCMService.Entity
Imports Oracle.ManagedDataAccess.Client

''' <summary>
''' Members of DataService that its other pieces and IDataService call but no file holds, written from their callers.
''' </summary>
Partial Public Class DataService

    ' Module-level values the pieces set and read (DataService.13.vb: CDSL settings from GLOBALSETTINGS;
    ' DataService.7.svc.vb: depository and FTP settings of a batch; DataService.5.svc.vb: KRA settings;
    ' DataService.6.vb: the account row it reads; "e" holds the names of its settings and procedures).
    Private CDSL_UPLOAD_PATH, GC_DATASOURCE, GC_PASSWORD, GC_USERID, GC_ConnectionString, GC_OPSTR, GC_KEY, GC_USERNAME, GC_ENCKEY,
        CDSL_PROXY_HOST, CDSL_PROXY_PORT, TokenURL, Uploadurl, transfercloseurl, Downloadurl, CDSL_CLIENT_IP, CDSL_CLIENT_LOGIN,
        CDSL_CLIENT_PWD, CDSL_CLIENT_PORT As String
    Private CDSL_PROXY_REQD, IsFTPRequired As Boolean
    Private g_ModuleName, g_ProcessName, g_encrypted_db_user, g_encrypted_db_password, g_encrypted_db_hostname, g_ConnectionString,
        g_DepositoryCode, g_DepositoryParticipantCode, g_DepositoryParticipantName, g_DepositoryCode_dpid,
        g_DepositoryParticipantCode_clientid, g_DepositoryParticipantName_dpid, g_DepositoryParticipantAddress1,
        g_DepositoryParticipantAddress2, g_DepositoryParticipantAddress3, g_DepositoryParticipantCity, g_FTP_Address_cdsl,
        g_FTP_Username_cdsl, g_FTP_Password_cdsl, g_FTP_Dest_Folder_cdsl, g_CDSLFileName As String
    Private g_REJECT_AUTHORISED_YN_CDSL, g_LDCAPPROVAL_CDSL As Boolean
    Private CalledFrom, gcEnvironment, gcKRAEnvironment, gcCVLKRAUserId, gcCVLKRAPassword, gcCVLKRAPosCode, gcCVLKRAMiCode,
        gcSFTPHost, gcSFTPPort, gcSFTPUserId, gcSFTPPassword As String
    Private ReadOnly e As New AutoProcessNames
    ''' <summary>
    ''' The names AutoProcessaccount reads through "e": its two account procedures (tcModify "ARACC" runs ARACC, any
    ''' other HISARACC), the settings of its database login (user and password encrypted as Decrypt reads them, the
    ''' data source as it is), the key name GetDataTable_Auto decrypts its SQL with, and the AR code it keeps (none here).
    ''' </summary>
    Private NotInheritable Class AutoProcessNames
        Public ReadOnly msTED_Proc_Ccdc_ARACC As String = "ARACC", msTED_Proc_Ccdc_HISARACC As String = "HISARACC"
        Public ReadOnly DBUserEncrypt As String = "DBUserEncrypt", DBPasswEncrypt As String = "DBPasswEncrypt", DBNameEncrypt As String = "DBNameEncrypt"
        Public ReadOnly EncriptKey As String = "THS", lcChilkat As String = String.Empty
    End Class
    ' Results of the DAL's procedures start with "OK" on success and "ER" on failure; a flag column holds "Y".
    Private Const _COMPARE_MATCH_S As String = "OK", _COMPARE_MATCH_F As String = "ER", _COMPARE_MATCH_YES As String = "Y"
    Private strModi, systemurl, systempassword, systemdatabase, strConnectionString, strAR_CODE, p_tddm01 As String
    Private v_BACCCHARGECODE, v_BRANCHCODE, v_ITEMID, v_QUANCLAIMTEMP, v_AMTCLAIMTEMPVAT, v_AMTCLAIMTEMP, v_BRKCLAIMCODE,
        v_BKQUANCLAIMTEMP, v_BKAMTCLAIMTEMPVAT, v_BKAMTCLAIMTEMP, v_QUANCLAIM, v_QUANAPPROVED, v_AMTCLAIMVAT, v_AMTCLAIM,
        v_CUSTACCCODE, v_FR_DATE, v_TO_DATE, v_DOCUMENT, v_BRAND, v_BRANDNAME, v_REROUTETOAGENCY, v_KEYACCCODE, v_PARENTCODE,
        v_BEHALFOF, v_POLEVVENDOR, v_BONUSSCHEMEID, v_PROMOLEVEL, v_PROMOWEIGHT, v_PROMOAMOUNTVAT, v_PROMOAMOUNT, v_PROMOID,
        v_STARTDATE, v_ENDDATE, v_BONUSSCHEMETYPE, v_DISTRDISCAMTVAT, v_DISTRDISCAMT, v_BONUSSCHEMELEVEL, v_CUSTACCCODECHARGE,
        v_CUSTACCCODEVENDOR, v_TOBRANCHCODEVENDOR, v_REBATESCHEMEID, v_REBATESCHEMETYPE, v_REBATEAPPLICABILITY,
        v_REBATESCHEMEPRIORITY, v_AMTDISTRVAT, v_AMTDISTR, v_AMOUNTREBATEVAT, v_AMOUNTREBATE, v_PROMOTIONLEVEL,
        v_VENDORCOSTLEVEL, v_BASEQUANLEVEL, v_BASEWEIGHTLEVEL, v_BASEAMOUNTLEVEL, v_CYCLETRIGGERAMT, v_REBATEQUANTY,
        v_REBATEWEIGHT, v_CYCLEVALUE, v_CYCLEFROMDATE, v_CYCLETODATE, v_RESULTINC, v_RESULTREBATEAMTVAT, v_RESULTREBATEAMT,
        v_RESULTREBATEAMTUNITVAT, v_RESULTREBATEAMTUNIT, v_IMPCODE, v_NEWQUANHAVETAX, v_NEWVATRATE, v_NEWRETAILPRICE,
        v_CURRENTRETAILPRICE As Object

    ''' <summary>
    ''' Branch login check: the user's credentials (encrypted, as for CCMLogin) are tried on the given data source
    ''' through a connection of its own. On success the user's branch comes back as the client's screens read it:
    ''' the common branch the user may log in to (tblccmiesubbranch) and that branch's LD, CDSL and NSDL branch codes
    ''' and LD firm (tblcommonbrmast). Returns "OK" and the message on success, otherwise the error message.
    ''' </summary>
    Public Function ZENSATRO_LoginDet(p_UserName As String, p_Password As String, p_Datastring As String, ByRef p_LDBranch As String, ByRef p_LDCdslBranch As String, ByRef p_ldNsdlBranch As String, ByRef p_FirmNumber As String, ByRef P_Error As String) As String Implements IDataService.ZENSATRO_LoginDet
        Dim loLogin As New LoginDetails(p_UserName, p_Password) With {.DataString = p_Datastring}
        If Not loLogin.DPConnect(loLogin, P_Error) Then Return P_Error
        Using loConn As New CCMService.DAL.CCMConnection()
            If Not loConn.LD_Connect(p_UserName, p_Password, p_Datastring) Then Return loConn.gcMessage
            Using loCmd As New OracleCommand("SELECT b.cldbranchcode, b.ccdslbranchcode, b.cnsdlbranchcode, b.cldfirmcode FROM tblccmiesubbranch s, tblcommonbrmast b" &
                                             " WHERE upper(trim(s.coperator)) = (SELECT upper(username) FROM user_users) AND s.callowdplogin = 'Y'" &
                                             " AND upper(trim(b.ccommonbranchcode)) = upper(trim(s.cbranchcode))", loConn.gConnection),
                  loReader As OracleDataReader = loCmd.ExecuteReader()
                If loReader.Read() Then
                    p_LDBranch = loReader(0).ToString().Trim() : p_LDCdslBranch = loReader(1).ToString().Trim()
                    p_ldNsdlBranch = loReader(2).ToString().Trim() : p_FirmNumber = loReader(3).ToString().Trim()
                End If
            End Using
            loConn.LD_Disconnect()
        End Using
        Return "OK" & P_Error
    End Function

    ''' <summary>
    ''' Names the files of one reply: a base name (the given one, or a new GUID), the XML file and the zip file,
    ''' which share that base name so that the client finds the XML inside the zip.
    ''' </summary>
    Private Function GetFileLocation(pcFileName As String) As Tuple(Of String, String, String)
        Dim lcName As String = If(String.IsNullOrEmpty(pcFileName), Guid.NewGuid().ToString(), pcFileName)
        Return Tuple.Create(lcName, lcName & ".xml", lcName & ".zip")
    End Function

    ''' <summary>The caller's user name with the file names of GetFileLocation.</summary>
    Private Function GetUserName(pcFileName As String) As Tuple(Of String, String, String)
        Dim loFiles As Tuple(Of String, String, String) = GetFileLocation(pcFileName)
        Return Tuple.Create(authClient.RequestDetails.UserName, loFiles.Item2, loFiles.Item3)
    End Function

    ''' <summary>DataService.vb reads its strings from the program's hidden string table by offset (see Resources.StringResources).</summary>
    Private Shared Function lcshcollsefrcode(pnOffset As Integer) As String
        Return Resources.StringResources.ReadString(pnOffset)
    End Function

    ''' <summary>The hidden string that DataService.vb compares an FTP port with (offset 16192); DataService.4.vb names it ProtocolByte.</summary>
    Private Shared ReadOnly ProtocolByte As String = lcshcollsefrcode(16192)

    ''' <summary>Calls the token gateway (GET) and gives the reply body; pcAction only names the call in the log.</summary>
    Private Function KSLACallUrl(pcUrl As String, pcAction As String) As String
        WriteLog(LogCategory.Debug, "KSLA " & pcAction)
        Using loClient As New WebClient()
            Return loClient.DownloadString(pcUrl)
        End Using
    End Function

    ''' <summary>Bytes of a hex string ("0A1B..").</summary>
    Private Shared Function fromHex(pcHex As String) As Byte()
        Dim laBytes(pcHex.Length \ 2 - 1) As Byte
        For i As Integer = 0 To laBytes.Length - 1
            laBytes(i) = Convert.ToByte(pcHex.Substring(i * 2, 2), 16)
        Next
        Return laBytes
    End Function

    ''' <summary>Ends a CDSL batch run: closes its connection.</summary>
    Private Sub CloseConnection(pcFileSerial As String, poConnection As OracleConnection)
        WriteLog(LogCategory.SqlExecute, "CDSL batch " & pcFileSerial & " closed")
        If poConnection IsNot Nothing AndAlso poConnection.State <> ConnectionState.Closed Then poConnection.Close()
    End Sub

    ''' <summary>True when the downloaded file is there and not empty.</summary>
    Private Function CheckDownloadedFile(pcFile As String) As Boolean
        Return File.Exists(pcFile) AndAlso New FileInfo(pcFile).Length > 0
    End Function

    ''' <summary>Sends the batch zip to the depository's FTP folder (read into the g_FTP_ settings by UploadCDSLBatch).</summary>
    Private Function ProcessCDSLUpload(pcOption As String, pcFileSerial As String, pcDpId As String, poConnection As OracleConnection, pcZipName As String, pcZipPath As String, pcRemark As String, pnFileSerial As Integer) As Tuple(Of Boolean, String)
        WriteLog(LogCategory.SqlExecute, "CDSL upload " & pcZipName & " for " & pcDpId)
        If Ftptransfer(g_FTP_Address_cdsl & g_FTP_Dest_Folder_cdsl, g_FTP_Username_cdsl, g_FTP_Password_cdsl, "", Path.GetDirectoryName(pcZipPath), Path.GetFileName(pcZipPath)) Then
            Return Tuple.Create(True, pcZipName)
        End If
        Return Tuple.Create(False, "CDSL upload failed: " & pcZipName)
    End Function

    ''' <summary>
    ''' Runs the account procedure AutoProcessaccount chose (strModi) on its connection with the row's status and mode
    ''' (DAL parameter list: "name|direction|type|value", type 0 text); the procedure's answer comes back in p_result.
    ''' </summary>
    Private Function ProcessAR(pcStatus As String, pcModify As String) As Tuple(Of Boolean, String)
        Dim lcResult As String = ExecuteProcedure_Async(strModi, New ArrayList From {"p_result|1|0|", "p_status|0|0|" & pcStatus, "p_modify|0|0|" & pcModify}, 0, strConnectionString, True)
        Return Tuple.Create(Not String.IsNullOrEmpty(lcResult), lcResult)
    End Function

    ' The log writers the pieces call by their own names; all write to the service log.
    Private Sub WriteLog(pCategory As LogCategory, pcMessage As String)
        Logger.WriteLog(pCategory, pcMessage)
    End Sub
    Private Sub cclog(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub
    Private Sub AddServiceLog(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub
    Private Sub LogOperation(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub
    Private Sub LogDebugMessage(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub
    Private Sub logEvent(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub

    ' Members that DataService.15.vb, DataService.16.vb and DataService.22.vb use
    ''' <summary>State of one step of a service request (DataService.15.vb: SwitchReady).</summary>
    Private Enum ActionStatus
        PENDING
        FINISHED
    End Enum
    ' The steps SwitchReady runs (set per call) and the states of the check, configuration and upload actions.
    Private In_Result_Telnet1, In_Result_Telnet2, In_Result_Telnet3, Status_Check, Status_Config, Status_Upload As ActionStatus
    ' Free values SwitchReady hands to the PKG_SR procedures.
    Private SR_Value1, SR_Value2, SR_Value3, SR_Value4, SR_Value5 As String
    ' The service's settings for SwitchReady (the DMS connection, the SR folders, the FTP server it sends the request
    ' file to) and for PostRequestAsync (the API's address and the key of its replies).
    Private ReadOnly cntDMS As String = ConfigurationManager.AppSettings("cntDMS")
    Private ReadOnly SR_SourcePath As String = ConfigurationManager.AppSettings("SR_SourcePath")
    Private ReadOnly SR_TargetPath As String = ConfigurationManager.AppSettings("SR_TargetPath")
    Private ReadOnly gcHostname As String = ConfigurationManager.AppSettings("gcHostname")
    Private ReadOnly gcFTPportnumber As String = ConfigurationManager.AppSettings("gcFTPportnumber")
    Private ReadOnly gcFTPUserID As String = ConfigurationManager.AppSettings("gcFTPUserID")
    Private ReadOnly gcFTPUserpassword As String = ConfigurationManager.AppSettings("gcFTPUserpassword")
    Private ReadOnly strApiUrl As String = ConfigurationManager.AppSettings("strApiUrl")
    Private ReadOnly secretKey As String = ConfigurationManager.AppSettings("secretKey")

    ''' <summary>
    ''' Confirms that PKG_SR.UPLOAD_FILE loaded the request file of a serial ("SR_", serial, time) into SR_FILE;
    ''' otherwise gives the message that becomes the step's status.
    ''' </summary>
    Private Function CheckFileUploaded(pcSerial As String) As Tuple(Of Boolean, String)
        Using loConn As New OracleConnection(cntDMS), loCmd As New OracleCommand("SELECT COUNT(1) FROM SR_FILE WHERE FILE_NAME LIKE :p_name", loConn)
            loCmd.Parameters.Add("p_name", "SR_" & pcSerial & "%")
            loConn.Open()
            If CInt(loCmd.ExecuteScalar()) > 0 Then Return Tuple.Create(True, "")
        End Using
        Return Tuple.Create(False, "File of " & pcSerial & " is not uploaded")
    End Function

    Private Sub WriteLog1(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub
    Private Sub LogWriter(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub

    ' Members that DataService.7.vb (ProcessAccountRouting) and DataService.6.svc.vb (GenerateArchiveFile) use.
    ' mcRoutingConnectionString is the connection string ProcessAccountRouting opens and queries with (no file sets it); c8cf.. the text its sections set.
    Private mcRoutingConnectionString, c8cfd72f1dea08b4c00b9e48e21a51394 As String
    ' The routing gates and overrides: a section runs while its flag is still "N" and is skipped once it is "Y".
    Private mcSkipAccountCheck As String = "N", mcSkipInquiryCheck As String = "N", mcForceInquiryRouted As String = "N",
        mcSkipSecondInquiryCheck As String = "N", mcSkipEnquiryCheck As String = "N", mcSkipEnquiryRouteLookup As String = "N",
        mcSkipCreditCheck As String = "N", mcForceCreditRouted As String = "N", mcSkipDebitCheck As String = "N",
        mcForceDebitRouted As String = "N", mcSkipGroupCheck As String = "N"

    Private Sub WriteRoutingLog(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub

    ''' <summary>
    ''' The routing checks look the values up in CMSROUT2, the route table ProcessAccountRouting reads itself (c109 the
    ''' transaction code, 0 for any; c702 the routed value; c449 the route). A value without a route passes (its flag stays
    ''' "N"); with routes the check fails with the first route as reason and all of them as "value~route|..." (see drRoute).
    ''' </summary>
    Private Function CheckRoutes(poConn As OracleConnection, pnTxCode As Integer, ParamArray paValues() As String) As Tuple(Of Boolean, String, String)
        Dim lcFirst As String = "", lcRoutes As String = ""
        For Each lcValue As String In paValues
            Using loCmd As New OracleCommand("Select c449 FROM CMSROUT2 where c702=:value" & If(pnTxCode = 0, "", " and c109=:code"), poConn)
                loCmd.Parameters.Add("value", lcValue)
                If pnTxCode <> 0 Then loCmd.Parameters.Add("code", pnTxCode)
                Using loReader As OracleDataReader = loCmd.ExecuteReader()
                    While loReader.Read()
                        If lcFirst = "" Then lcFirst = loReader(0).ToString()
                        lcRoutes &= lcValue & "~" & loReader(0).ToString() & "|"
                    End While
                End Using
            End Using
        Next
        Return Tuple.Create(lcRoutes = "", lcFirst, lcRoutes)
    End Function
    Private Function CheckAccountRoutes(poConn As OracleConnection, pcAccount As String) As Tuple(Of Boolean, String)
        Dim loCheck = CheckRoutes(poConn, 0, pcAccount)
        Return Tuple.Create(loCheck.Item1, loCheck.Item2)
    End Function
    Private Function CheckInquiryRoutes(pcQueue As String, poConn As OracleConnection, pcAccount As String, pnTxCode As Integer) As Tuple(Of Boolean, String, String)
        Return CheckRoutes(poConn, pnTxCode, pcAccount)
    End Function
    Private Function CheckEnquiryRoutes(poConn As OracleConnection, pcAccount As String, pnTxCode As Integer, pcAba As String, pbEnquiry As Boolean, pcBsbNo As String) As Tuple(Of Boolean, String)
        ' As the enquiry lookup in ProcessAccountRouting: a 16-character BSB number is looked up by its two halves.
        Dim lcBsbNo As String = pcBsbNo.Trim
        Dim loCheck = If(lcBsbNo.Length = 16, CheckRoutes(poConn, pnTxCode, lcBsbNo.Substring(0, 8), lcBsbNo.Substring(8, 8)), CheckRoutes(poConn, pnTxCode, lcBsbNo))
        Return Tuple.Create(loCheck.Item1, loCheck.Item2)
    End Function
    Private Function CheckCreditRoutes(poConn As OracleConnection, pcAccount As String, pnTxCode As Integer, pcBsbNo As String) As Tuple(Of Boolean, String)
        Dim loCheck = CheckRoutes(poConn, pnTxCode, pcBsbNo)
        Return Tuple.Create(loCheck.Item1, loCheck.Item2)
    End Function
    Private Function CheckCreditAccountRoutes(poConn As OracleConnection, pcAccount As String, pnTxCode As Integer, pcBsbNo As String) As Tuple(Of Boolean, String)
        Dim loCheck = CheckRoutes(poConn, pnTxCode, pcAccount, pcBsbNo)
        Return Tuple.Create(loCheck.Item1, loCheck.Item2)
    End Function
    Private Function CheckDebitRoutes(poConn As OracleConnection, pcTxRef As String, pnTxCode As Integer, pcRouteFlag As String) As Tuple(Of Boolean, String, String)
        Return CheckRoutes(poConn, pnTxCode, pcTxRef)
    End Function
    Private Function CheckGroupRoutes(poConn As OracleConnection, pcAccount As String, pnTxCode As Integer, pnTxType As Integer, pcOption As String, pcTxRef As String) As Tuple(Of Boolean, String, String, String)
        Dim loCheck = CheckRoutes(poConn, pnTxCode, pcAccount, pcTxRef)
        Return Tuple.Create(loCheck.Item1, pcOption, loCheck.Item2, loCheck.Item3)
    End Function

    ''' <summary>The print work file of a batch is the zip GenerateArchiveFile built in the work folder: its name once it is there.</summary>
    Private Function CreateSSPrintWorkFile(pcUserId As String, pcSeqNo As String, pcCmssId As String, poConnection As OracleConnection, pcZipName As String, pcZipPath As String, pcCcmsVId As String, pnCmssVId As Integer) As Tuple(Of Boolean, String)
        WriteLog(LogCategory.Query, "CreateSSPrintWorkFile() - " & pcCmssId & " - " & pcZipPath)
        If CheckDownloadedFile(pcZipPath) Then Return Tuple.Create(True, pcZipName)
        Return Tuple.Create(False, "CreateSSPrintWorkFile() - File Not Found : " & pcZipName)
    End Function

    ''' <summary>Archives the file GenerateArchiveFile downloaded into "name.zip" beside it in the archive folder.</summary>
    Private Function CreateArchiveFileSS(pcUserId As String, pcCmssVId As String, pcCmssId As String, pcFileName As String, poConnection As OracleConnection, pbPrintWorkFileOnly As Boolean) As Tuple(Of Boolean, String)
        Dim lcFile As String = ConfigurationManager.AppSettings("FilePath_ArchiveFile") + "\" + pcFileName
        WriteLog(LogCategory.Query, "CreateArchiveFileSS() - " & pcCmssId & " - " & lcFile)
        If New Archive().AddToArchive(lcFile & ".zip", New List(Of String) From {lcFile}) Then Return Tuple.Create(True, pcFileName & ".zip")
        Return Tuple.Create(False, "CreateArchiveFileSS() - Archive Error : " & pcFileName)
    End Function

    ' Members that DataService.10.vb, DataService.11.vb, DataServiceCCM.vb and DataService_EDB_Enhancement.vb use.
    ' Company number, user and branch that BuildProcessSql (DataService.10.vb) writes into its statements; no piece sets them.
    Private mnCompanyNo As Integer
    Private mcUserId, mcBranchCode As String
    ' Their log writers, by their own names; all write to the service log.
    Private Sub writeLogR(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub
    Private Sub cls_ErrorLog2_Insert(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub
    Private Sub LogMessage(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub

    ''' <summary>
    ''' Parameters (DAL form "name|direction|type|value") of the procedure that a screen item's setup names
    ''' (ProcessScreenProcedures): its result comes back in the first; screen, code, item, key and option go in.
    ''' False when the setup names no procedure.
    ''' </summary>
    Private Function BuildProcedureParams(plstParams As ArrayList, ByRef pcProcName As String, pcProcSetup As String, pcScrID As String, pcCodeID As String, pcItem As String, pcKey As String, pcOption As String) As Boolean
        pcProcName = Trim(pcProcSetup)
        If pcProcName = "" Then Return False
        plstParams.AddRange({"p_result|1|0|", "p_scrid|0|0|" & pcScrID, "p_codeid|0|0|" & pcCodeID, "p_item|0|0|" & pcItem, "p_key|0|0|" & pcKey, "p_option|0|0|" & pcOption})
        Return True
    End Function

    ''' <summary>
    ''' Checks an item whose procedure asked for it: the item's procedure runs again on pCon with option "V";
    ''' its answer after the two-letter code is the message, and it passes when that code is "OK".
    ''' </summary>
    Private Function ValidateProcedureResult(pcCodeID As String, pcItem As String, pcProcSetup As String, pcKey As String, pCon As OracleConnection, pcScrID As String) As Tuple(Of String, Boolean)
        Dim lcProcName As String = ""
        Dim lstParams As New ArrayList
        BuildProcedureParams(lstParams, lcProcName, pcProcSetup, pcScrID, pcCodeID, pcItem, pcKey, "V")
        Dim lcResult As String = gcconnection.LD_ExecProcedureAsync_new(lcProcName, lstParams, 1L, pCon) & ""
        Return Tuple.Create(Mid(lcResult, 3), lcResult.StartsWith(_COMPARE_MATCH_S))
    End Function

    ' Members that DataService.17.vb and CCManager.svc.vb use
    ' Result columns and the invalid mark of a safety record, and the entity names ConvertSafetyRecord tells apart.
    Private Const cDataKey As String = "DATA_KEY", cColumn_Row_Id As String = "ROW_ID", recFile_No As String = "FILE_NO", cInvalid As String = "INVALID"
    Private Const cEnittySODocument As String = "SODocument", cEnittySONotification As String = "SONotification", cEnittySOCases As String = "SOCases",
        cEnittySOClaimAdminDocs As String = "SOClaimAdminDocs", cEnittysoClmPaymentsDocuments As String = "SOClmPaymentsDocuments", cEnittysoClmPayments As String = "SOClmPayments"
    ''' <summary>The SQL of each query, read once from its file in the query template folder (PathQueryTemplate).</summary>
    Private Shared ReadOnly mMetaDataCache As New Concurrent.ConcurrentDictionary(Of String, String)

    ''' <summary>True when the query's SQL is cached; the first call reads its template file.</summary>
    Private Function CreateMetaDataCache(pcQueryName As String) As Boolean
        If mMetaDataCache.ContainsKey(pcQueryName) Then Return True
        Dim lcFile As String = GetQueryTemplatePath(pcQueryName)
        If Not File.Exists(lcFile) Then Return False
        mMetaDataCache(pcQueryName) = File.ReadAllText(lcFile)
        Return True
    End Function

    ''' <summary>
    ''' Runs the cached query on the given connection with the record's values bound by name (:infor_data, :entityname,
    ''' :node1 .. :node6, :eventtype). Gives the table and "", or Nothing and the error.
    ''' </summary>
    Private Function LoadAppDataTable(pcQueryName As String, pcInforData As String, pcEntityName As String, pcNode1 As String, pcNode2 As String, pcNode3 As String, pcNode4 As String, pcNode5 As String, pcNode6 As String, poConnection As OracleConnection, pcEventType As String) As Tuple(Of DataTable, String)
        Try
            Using loCommand As New OracleCommand(mMetaDataCache(pcQueryName), poConnection) With {.BindByName = True}, loAdapter As New OracleDataAdapter(loCommand)
                Dim laValues As String() = {pcInforData, pcEntityName, pcNode1, pcNode2, pcNode3, pcNode4, pcNode5, pcNode6, pcEventType}
                Dim laNames As String() = {"infor_data", "entityname", "node1", "node2", "node3", "node4", "node5", "node6", "eventtype"}
                For i As Integer = 0 To laNames.Length - 1
                    loCommand.Parameters.Add(laNames(i), laValues(i))
                Next
                Dim loTable As New DataTable
                loAdapter.Fill(loTable)
                Return Tuple.Create(loTable, String.Empty)
            End Using
        Catch ex As Exception
            LogException(LogCategory.Exception, "LoadAppDataTable " & pcQueryName & " : " & ex.Message)
            Return New Tuple(Of DataTable, String)(Nothing, ex.Message)
        End Try
    End Function

    Private Sub LogException(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub
    Private Sub WriteErrorLog(pCategory As LogCategory, pcMessage As String)
        WriteLog(pCategory, pcMessage)
    End Sub

End Class
