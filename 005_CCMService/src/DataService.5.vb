Imports System.Configuration
Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Net.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client

Partial Public Class DataService
    Implements IDataService

#Region "Private Variables"

    Dim gcpass As String
    Dim gcoracledatasource As String
    Dim gcOraclePath As String
    Dim gcOraconString As String
    Dim gcfilename As String
    Dim gc_emailid, gcdob, gcfullname, gc_mobileno As String
    Dim gcIsSingle As String
    Dim gcsftpoption As String
    Dim gcTaxonomy_Institution As String
    Dim gcTaxonomy_Individual As String
    Dim gcTaxonomy_HUF As String
    Dim gcTaxonomy_NR_Individual As String
    Dim gcTaxonomy_TRUST As String
    Dim gcTaxonomy_NPO As String
    Dim gcTaxonomy_LOOK_THROUGH As String
    Dim gcTaxonomy_LLP As String
    Private cls As Authentication.AuthenticateClient

#End Region

    Public Function TALVATIACallUrl(lcJsonbody As String, lcpath As String) As Object
        Try


            Dim mProxy As WebProxy = Nothing
            Dim handler As New HttpClientHandler()

            CCMService.Common.Logger.WriteLog(Common.LogCategory.DEBUG, "TALVATIACallUrl lcJsonbody" & lcJsonbody)
            CCMService.Common.Logger.WriteLog(Common.LogCategory.DEBUG, "TALVATIACallUrl Url: " & ConfigurationManager.AppSettings("TALVATIAChannelUrl"))
            CCMService.Common.Logger.WriteLog(Common.LogCategory.DEBUG, "TALVATIACallUrl lcpath: " & lcpath)
            handler.Proxy = mProxy
            System.Net.ServicePointManager.SecurityProtocol = CType(3072, Net.SecurityProtocolType)
            System.Net.ServicePointManager.Expect100Continue = True
            System.Net.ServicePointManager.ServerCertificateValidationCallback =
                    Function(obj, c, ch, e) e = SslPolicyErrors.None

            Dim lcurl As String
            lcurl = ConfigurationManager.AppSettings("TALVATIAChannelUrl") & lcpath
            Logger.WriteLog(Common.LogCategory.DEBUG, "TALVATIA,KRA LeadOK Step6,consent screens completed. Channel API Url is: " & lcurl)
            Dim request As HttpWebRequest = CType(WebRequest.Create(lcurl), HttpWebRequest)
            Dim lcreferer As String
            lcreferer = ConfigurationManager.AppSettings("refererkslaCKYC")
            Logger.WriteLog(Common.LogCategory.DEBUG, "TALVATIA,KRA LeadOK 1 Url is:" & lcurl)
            Logger.WriteLog(Common.LogCategory.DEBUG, "TALVATIA,KRA LeadOK 2 Referer is:" & lcreferer)
            request.Method = "POST"
            request.ContentType = "application/json"
            request.Headers.Add("Referer", lcreferer)
            request.Headers.Add("ls-api-key", "YOUR_LS_API_KEY")
            Logger.WriteLog(Common.LogCategory.DEBUG, "100 TALVATIA,KRA LeadOK Step8,Url is:" & lcurl)
            Logger.WriteLog(Common.LogCategory.DEBUG, "101 TALVATIA,KRA LeadOK Step9,lcJsonbody is:" & lcJsonbody)
            Logger.WriteLog(Common.LogCategory.DEBUG, "102 TALVATIA,KRA LeadOK Step10,lcreferer is:" & lcreferer)
            Dim postHex As Byte() = Encoding.ASCII.GetBytes(lcJsonbody)

            Logger.WriteLog(Common.LogCategory.DEBUG, "gcPurpose" & Convert.ToString(postHex.Length))

            request.ContentLength = postHex.Length
            request.GetRequestStream().Write(postHex, 0, postHex.Length)
            request.GetRequestStream().Close()

            Dim hwRes1 As WebResponse = request.GetResponse()
            Dim strm As Stream = hwRes1.GetResponseStream()
            Dim I As StreamReader = New StreamReader(strm, System.Text.Encoding.UTF8)

            Dim lcoutput As String
            lcoutput = I.ReadToEnd()

            Return lcoutput
        Catch ex As Exception

            Return "Error in TALVATIACallUrl: " & ex.Message
        End Try
    End Function

    Public Function pancheckwithAPI(gcpanno As String, gcfullname As String, gcfathername As String, gcdob As String, gcpanverifyapiurl As String, gcpanverifyserialno As String, gcpanverifyuserid As String, gcpanverifypswd As String, gcpanAPIVersion As String) As String Implements IDataService.pancheckwithAPI
        Try

            Dim url As String = gcpanverifyapiurl
            Dim enveloppeUserId As String = gcpanverifyuserid
            Dim lcPAN As String = System.Security.SecurityElement.Escape(gcpanno)
            Dim lcName As String = System.Security.SecurityElement.Escape(gcfullname)
            Dim lcDOB As String = System.Security.SecurityElement.Escape(gcdob)
            Dim lcFathersName As String = System.Security.SecurityElement.Escape(gcfathername)
            Dim lcEncryptedBase64Envelope As String = ""
            Dim lcpanAPIVersion As String = gcpanAPIVersion
            Dim lcenvelope As String = "<vs:panrequest>"
            lcenvelope = lcenvelope & "<vs:pantype>" & lcPAN & "</vs:pantype> "
            lcenvelope = lcenvelope & "<vs:fullname>" & lcName & "</vs:fullname>"
            lcenvelope = lcenvelope & "<vs:fathername>" & lcFathersName & "</vs:fathername>"
            lcenvelope = lcenvelope & "<vs:dob>" & lcDOB
            lcenvelope = lcenvelope & "</vs:dob>"
            lcenvelope = lcenvelope & "</vs:panrequest>"

            Dim utf8Encoding As Encoding = Encoding.UTF8
            Dim byteToReadcontent As Byte() = utf8Encoding.GetBytes(lcenvelope)
            Dim contentInfo As ContentInfo = New ContentInfo(byteToReadcontent)
            Dim signedCms As SignedCms = New SignedCms(contentInfo, False)
            Dim cmsSigner As CmsSigner
            Dim cert As X509Certificate2 = New X509Certificate2()
            If (gcpanverifypswd.Trim() = "") Then

#If DEBUG Then
                Dim store = New X509Store()
                store.Open(OpenFlags.ReadOnly)

                Dim certs As X509Certificate2Collection = store.Certificates

                Dim collection = certs.Find(X509FindType.FindBySerialNumber, gcpanverifyserialno, False)

                cert = collection(0)
#End If

            Else
                Dim gcCertFilePath As String = AppDomain.CurrentDomain.BaseDirectory & "Essentials\GCleadkraokexe.pfx"
                Logger.WriteLog(LogCategory.DEBUG, "öpanCertPswd certfile path  is " & gcCertFilePath)
                If Not System.IO.File.Exists(gcCertFilePath) Then
                    Return "Error: PFX file not found at " & gcCertFilePath
                End If

                Logger.WriteLog(LogCategory.DEBUG, "öpanroutine gcCertFilePath " & gcCertFilePath)
                Try
                    cert = New X509Certificate2(gcCertFilePath, gcpanverifypswd, X509KeyStorageFlags.MachineKeySet)

                Catch ex As Exception
                    If ex.InnerException IsNot Nothing Then
                        Logger.WriteLog(LogCategory.DEBUG, ex.InnerException.Message)
                    End If

                    Logger.WriteLog(LogCategory.DEBUG, ex.Message)


                End Try
            End If


            cmsSigner = New CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, cert)
            signedCms.ComputeSignature(cmsSigner)

            byteToReadcontent = signedCms.Encode()
            lcEncryptedBase64Envelope = System.Convert.ToBase64String(byteToReadcontent)

            Dim webReq As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
            System.Net.ServicePointManager.Expect100Continue = True
            System.Net.ServicePointManager.DefaultConnectionLimit = 9999
            System.Net.ServicePointManager.SecurityProtocol = CType(3072, Net.SecurityProtocolType)
            System.Net.ServicePointManager.ServerCertificateValidationCallback =
                    Function(obj, c, ch, e) e = SslPolicyErrors.None
            Dim currentDate As String = Now.ToString("dd/MMM/yyyy")
            Dim uniqueRequestId As String = enveloppeUserId & "_" & Now.ToString("yyyyMMddHHmmssff")
            Dim xmlEnv As String

            Dim responseData As String

            xmlEnv = "<vs:panenv>"
            xmlEnv = xmlEnv & "<vs:panrequest>"
            xmlEnv = xmlEnv & "<vs:pantype>" & lcPAN & "</vs:pantype> "
            xmlEnv = xmlEnv & "<vs:fullname>" & lcName & "</vs:fullname>"
            xmlEnv = xmlEnv & "<vs:fathername>" & lcFathersName & "</vs:fathername>"
            xmlEnv = xmlEnv & "<vs:dob>" & lcDOB & "</vs:dob>"
            xmlEnv = xmlEnv & "<vs:vs_CHECKSUM>" & lcEncryptedBase64Envelope
            xmlEnv = xmlEnv & "</vs:vs_CHECKSUM>"
            xmlEnv = xmlEnv & "</vs:panrequest>"
            xmlEnv = xmlEnv & "</vs:panenv>"

            Dim bytes As Byte() = Encoding.UTF8.GetBytes(xmlEnv)
            webReq.Method = "POST"
            webReq.Headers.Add("Accept-Encoding", enveloppeUserId)
            webReq.Headers.Add("SOAPAction", "PROCESS")
            webReq.Headers.Add("Content-Date", currentDate)
            webReq.Headers.Add("Content-MD5", uniqueRequestId)
            webReq.Headers.Add("Content-Type", "text/xml;charset=utf-8")
            webReq.ContentType = "application/json"
            webReq.ContentLength = bytes.Length
            Dim KRaAddedCert As Integer
            KRaAddedCert = webReq.ClientCertificates.Add(cert)
            Using RequestStream As Stream = webReq.GetRequestStream()
                RequestStream.Write(bytes, 0, bytes.Length)
            End Using
            Dim webResponse As WebResponse = CType(webReq.GetResponse(), HttpWebResponse)
            Dim sr As StreamReader = New StreamReader(webResponse.GetResponseStream())
            responseData = sr.ReadToEnd()
            Return "Response: " & responseData
        Catch ex As Exception
            ServiceError.CatchOperations(ex, cls.RequestDetails)
            Logger.WriteLog(Common.LogCategory.DEBUG, ex.Message)
            Return "Err" & ex.Message

        End Try
    End Function

    Private Function AcceptAllCertifications() As Boolean
        Return True
    End Function

    Private Function GenerateUniqueRequestId(Optional providedId As String = Nothing) As Tuple(Of String, String, String)
        Dim uniqueId As String = CStr(IIf(providedId Is Nothing, Guid.NewGuid().ToString().Replace("-", ""), providedId))

        Dim content_MD5 As String = $"{cls.LoginRef.UserId}_{uniqueId}"
        content_MD5 = content_MD5.Replace("_", "")

        Dim request_header As String = $"Content-MD5: {content_MD5}"
        Dim OAuth_header As String = $"Authorization: OAuth {content_MD5}"

        Return New Tuple(Of String, String, String)(content_MD5, request_header, OAuth_header)
    End Function

    Public Function UploadtoKRAAPI(lckraoption As String, p_clientcode As String, p_comclno As Integer,
p_DateFrom As String, p_DateTo As String, p_ucccategory As String,
lcpanCVL As String, dtKRAappdt As String,
chkSelectAll As Integer, cmbckycoption As String,
cboclientstatus As String, cmbDateCriteria As String,
lekraupdateFlag As String, CallFromEXE As Boolean, ckycoption As String) As String Implements IDataService.UploadtoKRAAPI
        Try
            CCMService.Common.Logger.WriteLog(Common.LogCategory.DEBUG, "Upload_Download_Files_KRA_AOBO")

            Dim lcOraEe As String = ConfigurationManager.AppSettings("ora_ee")
            Dim lcOraUe As String = ConfigurationManager.AppSettings("ora_ue")
            Dim lcOraXo As String = ConfigurationManager.AppSettings("ora_xo")
            gcpass = Decrypt(lcOraEe)
            gcoracledatasource = Decrypt(lcOraUe)
            gcOraclePath = lcOraXo
            Dim gcOraconn_lsfcrm_live As New OracleConnection
            gcOraconString = "Password=" & gcpass & ";User ID=" & gcoracledatasource & ";Data Source=" & gcOraclePath & ";"
            gcOraconn_lsfcrm_live = New OracleConnection(gcOraconString)
            gcOraconn_lsfcrm_live.Open()
            moCallConnections.Add(gcOraconn_lsfcrm_live)

            Dim queryString As String = String.Empty ' The SELECT SQL query to execute
            queryString = "SELECT SFTP_HOST, SFTP_PORT, SFTP_USER_HA_DWN,"
            queryString = queryString & "SFTP_PSW_HA_DWN, "
            queryString = queryString & "SFTP_USER_HA_UPL , "
            queryString = queryString & "SFTP_PSW_HA_UPL, "
            queryString = queryString & "TAXONOMY_INSTITUTION, TAXONOMY_INDIVIDUAL, "
            queryString = queryString & "TAXONOMY_HUF, TAXONOMY_NR_INDIVIDUAL, TAXONOMY_TRUST, "
            queryString = queryString & "TAXONOMY_NPO, TAXONOMY_LOOK_THROUGH, TAXONOMY_LLP, "
            queryString = queryString & "EMAIL_ID, FULL_NAME, MOBILE_NO, DOB, "
            queryString = queryString & "IS_SINGLE, SFTP_OPTION "
            queryString = queryString & "FROM dbconfig "


            RandomNum = Rnd()
            queryString = queryString & "," & RandomNum

            Common.Logger.WriteLog(LogCategory.DEBUG, "DSL,uploadtokraapi, KRA,CLookx" & queryString)
            queryString = CommonCryptoEngine.EncryptSql(queryString, "C")
            Common.Logger.WriteLog(LogCategory.DEBUG, "DSL,uploadtokraapi,732, Query string ")

            Dim dt As New DataTable

            dt = GetDataTable_Auto(queryString, gcOraconString)


            If dt IsNot Nothing AndAlso dt.Rows.Count > 0 Then
                gcTaxonomy_Institution = dt.Rows(0)("TAXONOMY_INSTITUTION").ToString().Trim()
                gcTaxonomy_Individual = dt.Rows(0)("TAXONOMY_INDIVIDUAL").ToString().Trim()
                gcTaxonomy_HUF = dt.Rows(0)("TAXONOMY_HUF").ToString().Trim()
                gcdob = dt.Rows(0)("DOB").ToString()
                gcfilename = "KRA_FILE"
                gcTaxonomy_TRUST = dt.Rows(0)("TAXONOMY_TRUST").ToString().Trim()
                gcTaxonomy_NPO = dt.Rows(0)("TAXONOMY_NPO").ToString().Trim()
                gcTaxonomy_LOOK_THROUGH = dt.Rows(0)("TAXONOMY_LOOK_THROUGH").ToString().Trim()
                gcTaxonomy_LLP = dt.Rows(0)("TAXONOMY_LLP").ToString()
                gcTaxonomy_NR_Individual = dt.Rows(0)("TAXONOMY_NR_INDIVIDUAL").ToString().Trim()
                gcSFTPPortCVLKRA = dt.Rows(0)("SFTP_PORT").ToString().Trim()
                gcSFTPHOSTCVLKRA = dt.Rows(0)("SFTP_HOST").ToString().Trim()
                gcSFTPUserIdUploadCVLKRA = dt.Rows(0)("SFTP_USER_HA_UPL").ToString().Trim()
                gcSFTPUserIdDwnCVLKRA = dt.Rows(0)("SFTP_USER_HA_DWN").ToString().Trim()
                gcSFTPPswCVLKRA = dt.Rows(0)("SFTP_PSW_HA_DWN").ToString().Trim()
                gc_mobileno = dt.Rows(0)("MOBILE_NO").ToString().Trim()
                gcIsSingle = dt.Rows(0)("IS_SINGLE").ToString().Trim()
                gcsftpoption = dt.Rows(0)("SFTP_OPTION").ToString().Trim()
                gc_emailid = dt.Rows(0)("EMAIL_ID").ToString().Trim()
                gcfullname = dt.Rows(0)("FULL_NAME").ToString().Trim()
            End If
            Dim i As Object
            i = UploadtoCVLKRAAPI(lckraoption, gcOraconn_lsfcrm_live, p_clientcode, p_comclno,
                                                 p_DateFrom, p_DateTo, p_ucccategory,
                                                 lcpanCVL, dtKRAappdt, chkSelectAll,
                                                 cmbckycoption, cboclientstatus,
                                                 cmbDateCriteria, lekraupdateFlag, CallFromEXE, ckycoption)
            UploadtoKRAAPI = CType(i, String)
        Catch ex As Exception
            CCMService.Common.Logger.WriteLog(Common.LogCategory.DEBUG, "Upload_Download_Files_KRA_AOBO " & ex.Message & ex.StackTrace)
            Return Nothing

        End Try
    End Function

    Public Function CVLEncryptString(aesKey As String, data As String, ByRef IV As String) As String
        Dim toEncrypt As String = data.Trim()
        Dim key As Byte() = System.Text.Encoding.UTF8.GetBytes(aesKey)
        Dim encrypted As Byte()

        Using aesAlg = Aes.Create()
            aesAlg.Key = key
            IV = Convert.ToBase64String(aesAlg.IV)
            Dim encryptor = aesAlg.CreateEncryptor(aesAlg.Key, aesAlg.IV)

            Using msEncrypt As MemoryStream = New MemoryStream()
                Using csEncrypt As CryptoStream = New CryptoStream(msEncrypt, encryptor, CryptoStreamMode.Write)

                    Using swEncrypt As StreamWriter = New StreamWriter(csEncrypt)
                        swEncrypt.Write(toEncrypt)
                    End Using

                    encrypted = msEncrypt.ToArray()
                    Return IV & ":" & Convert.ToBase64String(encrypted)

                End Using
            End Using
        End Using
    End Function

    Private Shared Function CVLDecryptString(base64EncodedVal As String) As Byte()
        Dim encodedVal As String = base64EncodedVal.Trim().Replace(" "c, "+"c).Replace("-"c, "+"c).Replace("_"c, "/"c)
        While encodedVal.Length Mod 4 <> 0
            encodedVal &= "="
        End While
        Return Convert.FromBase64String(encodedVal)
    End Function

End Class
