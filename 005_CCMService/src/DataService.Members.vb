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
    ' DataService.6.vb: the account row it reads). "e" holds the names of that piece's settings and procedures;
    ' no file of the repository gives it, so it stays Nothing.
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
    Private e As Object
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
    ''' Branch login check: the user's credentials are tried on the configured database ("DataString" setting)
    ''' through a connection of its own. Returns "OK" and the message on success, otherwise the error message.
    ''' </summary>
    Public Function ZENSATRO_LoginDet(p_UserName As String, p_Password As String, p_Datastring As String, ByRef p_LDBranch As String, ByRef p_LDCdslBranch As String, ByRef p_ldNsdlBranch As String, ByRef p_FirmNumber As String, ByRef P_Error As String) As String Implements IDataService.ZENSATRO_LoginDet
        Dim loLogin As New LoginDetails(p_UserName, p_Password) With {.DataString = ConfigurationManager.AppSettings("DataString")}
        If loLogin.DPConnect(loLogin, P_Error) Then
            Return "OK" & P_Error
        End If
        Return P_Error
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
    ''' (DAL parameter list: "name|direction|type|value").
    ''' </summary>
    Private Function ProcessAR(pcStatus As String, pcModify As String) As Tuple(Of Boolean, String)
        Dim lcResult As String = ExecuteProcedure_Async(strModi, New ArrayList From {"p_status|0|1|" & pcStatus, "p_modify|0|1|" & pcModify}, 0, strConnectionString, True)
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
