Imports System.Data
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports System.Xml.Linq
Imports CCMService
Imports CCMService.Common
Imports Xunit

''' <summary>
''' The service's operations and pages whose calls had not met their callers, each called through the running
''' host (the same host as the other tests of this class) on input made for it. Outside hosts (SMS gateway, PAN service,
''' one-time-password server) are the test's own listeners on 127.0.0.1.
''' </summary>
Partial Public Class DataServiceTests
    ''' <summary>The connection string the client hands to each call (ModBranchDataCall.BranchConnString).</summary>
    Private Const BranchConnString As String = "User Id=CCMADMIN;Password=Ccm12345;Data Source=CCM;Pooling=FALSE;"
    ''' <summary>The host's web root: its pages, its Download folder and its Essentials folder.</summary>
    Private Shared ReadOnly WebRoot As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "005_CCMService", "host", "bin", New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Name))

    ''' <summary>An outside host on 127.0.0.1 that answers every request with pcAnswer (and its length, as servers do) and keeps what each sent.</summary>
    Private NotInheritable Class OutsideHost
        Implements IDisposable
        Private ReadOnly moListener As New HttpListener()
        ''' <summary>Each request as "METHOD path content-type", a line feed, and its body.</summary>
        Public ReadOnly Requests As New Concurrent.ConcurrentQueue(Of String)

        Public Sub New(pcPrefix As String, pcAnswer As String)
            moListener.Prefixes.Add(pcPrefix)
            moListener.Start()
            Dim loServe As New Thread(Sub()
                                          Try
                                              Do
                                                  Dim loContext As HttpListenerContext = moListener.GetContext()
                                                  Using loReader As New StreamReader(loContext.Request.InputStream)
                                                      Requests.Enqueue(loContext.Request.HttpMethod & " " & loContext.Request.Url.PathAndQuery & " " & loContext.Request.ContentType & vbLf & loReader.ReadToEnd())
                                                  End Using
                                                  Dim laAnswer() As Byte = Encoding.UTF8.GetBytes(pcAnswer)
                                                  loContext.Response.ContentLength64 = laAnswer.Length
                                                  loContext.Response.OutputStream.Write(laAnswer, 0, laAnswer.Length)
                                                  loContext.Response.Close()
                                              Loop
                                          Catch ex As Exception When TypeOf ex Is HttpListenerException OrElse TypeOf ex Is ObjectDisposedException
                                          End Try
                                      End Sub) With {.IsBackground = True}
            loServe.Start()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            moListener.Close()
        End Sub
    End Class

    ''' <summary>The first row of a query, read through the service as the client reads it (GetDataTable after its login).</summary>
    Private Function FirstRow(pcSql As String) As DataRow
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        Dim lcMessage As String = ""
        Assert.True(loService.CCMLogin(lcMessage), lcMessage)
        Return Unzip(loService.GetDataTable(CommonCryptoEngine.EncryptSql(pcSql), lcMessage)).Tables(0).Rows(0)
    End Function

    ''' <summary>Calls one of the service's pages on the host.</summary>
    Private Shared Function Page(pcPageAndQuery As String) As String
        Using loWeb As New WebClient()
            Return loWeb.DownloadString("http://127.0.0.1:8733/" & pcPageAndQuery)
        End Using
    End Function

    <Fact>
    Public Sub BranchLoginCheckGivesTheUsersBranchesAndFirm()
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        Dim lcLd As String = "", lcCdsl As String = "", lcNsdl As String = "", lcFirm As String = "", lcError As String = ""
        Dim lcResult As String = loService.ZENSATRO_LoginDet(CommonCryptoEngine.Encrypt("CCMADMIN"), CommonCryptoEngine.Encrypt("Ccm12345"), "CCM", lcLd, lcCdsl, lcNsdl, lcFirm, lcError)
        Assert.StartsWith("OK", lcResult)
        Assert.Equal({"HO", "CDSLHO", "NSDLHO", "1"}, {lcLd, lcCdsl, lcNsdl, lcFirm})
        Assert.False(loService.ZENSATRO_LoginDet(CommonCryptoEngine.Encrypt("CCMADMIN"), CommonCryptoEngine.Encrypt("wrong"), "CCM", lcLd, lcCdsl, lcNsdl, lcFirm, lcError).StartsWith("OK"))
    End Sub

    <Fact>
    Public Sub AutoProcessaccountRunsTheAccountProcedureOnTheChargesStatus()
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        ' A current charge with "ARACC" runs ARACC, a charge found only in the history with another mode runs HISARACC.
        Assert.Equal("ERROR:OK 1 account row(s) A (ARACC)", loService.AutoProcessaccount("AC00000001", "ARACC"))
        Assert.Equal("ERROR:OK 1 account row(s) C (HIS)", loService.AutoProcessaccount("AC00000002", "HIS"))
        Assert.Equal("No data A", loService.AutoProcessaccount("AC00000009", "ARACC"))
    End Sub

    <Fact>
    Public Sub UploadedPlainFileArrivesWhole()
        Dim lcFile As String = Path.Combine(Path.GetTempPath(), "ccm-upload-" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllText(lcFile, "plain upload" & vbCrLf & "second line")
        Using loClient As New WebClient()
            loClient.UploadFile("http://127.0.0.1:8733/Upload.aspx", lcFile)
        End Using
        Assert.Equal(File.ReadAllBytes(lcFile), File.ReadAllBytes(Path.Combine(WebRoot, "Download", Path.GetFileName(lcFile))))
    End Sub

    <Fact>
    Public Sub BlobSentIsBlobStored()
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        Dim lcMessage As String = ""
        Assert.True(loService.CCMLogin(lcMessage), lcMessage)
        ' As the client's Branch_LD_ExecuteBlob: the file is uploaded, then its full path goes with the statement.
        Dim lcFile As String = Path.Combine(Path.GetTempPath(), "ccm-blob-" & Guid.NewGuid().ToString("N") & ".bin")
        Dim laBlob() As Byte = {0, 1, 2, 200, 255, 10, 13, 0}
        File.WriteAllBytes(lcFile, laBlob)
        Using loClient As New WebClient()
            loClient.UploadFile("http://127.0.0.1:8733/Upload.aspx", lcFile)
        End Using
        Assert.Equal(1, loService.ExecuteQueryBlob("INSERT INTO tblwatermark (cfontname, plogofile) VALUES ('BLOBTEST', :BlobParameter)", "BlobParameter", lcFile, BranchConnString))
        Assert.Equal(laBlob, CType(FirstRow("SELECT plogofile FROM tblwatermark WHERE cfontname = 'BLOBTEST'")(0), Byte()))
    End Sub

    <Fact>
    Public Sub DeleteFileRemovesTheUploadedCopyNotTheClientsFile()
        ' As ExecuteQueryBlob's caller, the client names the file by its own path; the service's copy is in Download.
        Dim lcFile As String = Path.Combine(Path.GetTempPath(), "ccm-delete-" & Guid.NewGuid().ToString("N") & ".txt")
        File.WriteAllText(lcFile, "plain upload")
        Using loClient As New WebClient()
            loClient.UploadFile("http://127.0.0.1:8733/Upload.aspx", lcFile)
        End Using
        moHost.Channel("CCMADMIN", "Ccm12345").CCMDeleteFile(lcFile)
        Assert.False(File.Exists(Path.Combine(WebRoot, "Download", Path.GetFileName(lcFile))))
        Assert.True(File.Exists(lcFile))
    End Sub

    <Fact>
    Public Sub TestDPConnectAcceptsTheClientsLogin()
        ' As the client's Branch_DP_Connect sends it: user and password encrypted, the data source as given.
        Dim lcMessage As String = ""
        Assert.True(moHost.Channel("CCMADMIN", "Ccm12345", "CCM").TestDPConnect(lcMessage), lcMessage)
        Assert.False(moHost.Channel("CCMADMIN", "wrong", "CCM").TestDPConnect(lcMessage))
    End Sub

    <Fact>
    Public Sub SmsPageSendsToTheGatewayOfItsSetting()
        ' The gateway is the SMS row of gxref (http://127.0.0.1:8734/sms?, plan 1); it answers as a gateway that sent.
        Using loGateway As New OutsideHost("http://127.0.0.1:8734/", "Sent successfully")
            Page("emailsms.aspx?MODE=SMS&MOBILENO=9876543210&MESSAGE=Hello&DEVICE_NAME=SMSTEST")
            Dim lcRequest As String = ""
            Assert.True(loGateway.Requests.TryDequeue(lcRequest))
            Assert.StartsWith("GET /sms?", lcRequest)
            Assert.Contains("&9876543210&", lcRequest)
        End Using
        Assert.Equal("SMS sent successfully", FirstRow("SELECT smsstatus FROM smsinfo WHERE phonenumber = '9876543210' AND cre_user = 'SMSTEST'")(0).ToString())
    End Sub

    <Fact>
    Public Sub MailPageWritesItsMailToThePickupFolder()
        ' The mail type picks the body (cfiles24_ccm_com_generic_mailbody); the site's mail settings name the pickup folder.
        Dim lcSubject As String = "Statement" & Guid.NewGuid().ToString("N")
        Page("emailsms.aspx?MODE=EMAIL&MOBILENO=1&SUBJECT=" & lcSubject & "&MESSAGE=Hello&EMAIL=customer@localhost&MESSAGE_TYPE=GENERAL&DEVICE_NAME=MAILTEST")
        Dim lcMail As String = Directory.GetFiles("/tmp/ccm/mail", "*.eml").Select(Function(f) File.ReadAllText(f)).Single(Function(m) m.Contains(lcSubject))
        Assert.Contains("To: customer@localhost", lcMail)
        Assert.Contains("Dear customer", lcMail)
    End Sub

    <Fact>
    Public Sub MailPageCopiesTheCcOfTheRecipientsMailMasterRow()
        ' The recipient's cfiles24_mail_master row names its CC address; the history row keeps it and the sender.
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        Dim lcMessage As String = ""
        Assert.True(loService.CCMLogin(lcMessage), lcMessage)
        Assert.Equal(1, loService.ExecuteQuery(CommonCryptoEngine.EncryptSql("INSERT INTO cfiles24_mail_master VALUES ('ccto@localhost', '', '127.0.0.1', 25, 'ccm@localhost', 'copy@localhost')¬1", "SQL_KEY_PLACEHOLDER"), BranchConnString))
        Try
            Dim lcSubject As String = "Copy" & Guid.NewGuid().ToString("N")
            Page("emailsms.aspx?MODE=EMAIL&MOBILENO=1&SUBJECT=" & lcSubject & "&MESSAGE=" & lcSubject & "&EMAIL=ccto@localhost&MESSAGE_TYPE=GENERAL&DEVICE_NAME=MAILTEST")
            Dim lcMail As String = Directory.GetFiles("/tmp/ccm/mail", "*.eml").Select(Function(f) File.ReadAllText(f)).Single(Function(m) m.Contains(lcSubject))
            Assert.Contains("Cc: copy@localhost", lcMail)
            Dim loHistory As DataRow = FirstRow("SELECT ccm_mail_cc, ccm_mail_from FROM cfiles24_mail_history WHERE ccm_mail_body = '" & lcSubject & "'")
            Assert.Equal({"copy@localhost", "ccm@localhost"}, {loHistory(0).ToString(), loHistory(1).ToString()})
        Finally
            loService.ExecuteQuery(CommonCryptoEngine.EncryptSql("DELETE FROM cfiles24_mail_master WHERE ccm_mail_username = 'ccto@localhost'¬1", "SQL_KEY_PLACEHOLDER"), BranchConnString)
        End Try
    End Sub

    <Fact>
    Public Sub EkycMailPageMailsTheAcknowledgementOfTheUploadedRequests()
        ' The file named by SUBSCRIBER_NO generated request SR0001 (db/114); the acknowledgement goes to the card's address.
        Page("Ekycmail.aspx?SUBSCRIBER_NO=EKYC20261201.xml&EMAIL=customer@localhost")
        Dim lcMail As String = Directory.GetFiles("/tmp/ccm/mail", "*.eml").Select(Function(f) File.ReadAllText(f)).Last(Function(m) m.Contains("EKYC20261201.xml"))
        Assert.Contains("To: ekyc@localhost", lcMail)
        Assert.Contains("Subject: Updated E-KYC Records", lcMail)
        Assert.Contains("ACK_EKYC20261201.xml", lcMail)
    End Sub

    <Fact>
    Public Sub EmailUpdatePageTakesTheSubscribersNewAddress()
        Assert.Contains("Update Sucessfully", Page("EmailUpdate.aspx?SubscriberNo=1&Email=customer@localhost"))
        Assert.Equal("customer@localhost", FirstRow("SELECT free_text7 FROM subscribers WHERE subscriber_no = '1'")(0).ToString())
    End Sub

    <Fact>
    Public Sub EmailUpdatePageReportsNoUpdateForAnUnknownSubscriber()
        Assert.DoesNotContain("Update Sucessfully", Page("EmailUpdate.aspx?SubscriberNo=NOSUCH&Email=customer@localhost"))
    End Sub

    <Fact>
    Public Sub XElementToDataSetReadsTwoRecordsOfTheTagIntoOneTable()
        Dim loData As DataSet = DataService.XElementToDataSet(XElement.Parse("<list><rec><a>1</a></rec><rec><a>2</a></rec></list>"), "rec")
        Assert.Equal(2, loData.Tables("rec").Rows.Count)
    End Sub

    <Fact>
    Public Sub ViewReplyParserKeepsAValueEndingInTwoZeros()
        Dim loTable As DataTable = New DataService().JsonStringToDataTable_new("<amount>|100||<name>|A</tariff:ArrangementRel>")
        Assert.Equal("100", loTable.Rows(0)("amount").ToString())
    End Sub

    <Fact>
    Public Sub PanCheckPostsItsSignedRequestToTheGivenEndpoint()
        ' The service signs with the certificate in its Essentials folder, opened with the password the client sends.
        Dim lcCertDir As String = Path.Combine(WebRoot, "Essentials")
        Directory.CreateDirectory(lcCertDir)
        Dim lcKey As String = Path.Combine(lcCertDir, "key.pem"), lcCert As String = Path.Combine(lcCertDir, "cert.pem")
        For Each lcArgs As String In {"req -x509 -newkey rsa:2048 -nodes -days 2 -subj /CN=pancheck -keyout """ & lcKey & """ -out """ & lcCert & """",
                                      "pkcs12 -export -passout pass:pfxpass -certpbe PBE-SHA1-3DES -keypbe PBE-SHA1-3DES -macalg sha1 -inkey """ & lcKey & """ -in """ & lcCert & """ -out """ & Path.Combine(lcCertDir, "GCleadkraokexe.pfx") & """"}
            Using loOpenssl As Process = Process.Start(New ProcessStartInfo("openssl", lcArgs) With {.UseShellExecute = False, .RedirectStandardError = True})
                loOpenssl.StandardError.ReadToEnd()
                loOpenssl.WaitForExit()
            End Using
        Next
        Try
            Using loPan As New OutsideHost("http://127.0.0.1:8742/pan/", "<panresponse>E</panresponse>")
                Dim lcAnswer As String = moHost.Channel("CCMADMIN", "Ccm12345").pancheckwithAPI("AAAPA1234A", "TEST NAME", "FATHER NAME", "01/01/1990", "http://127.0.0.1:8742/pan/verify", "", "PANUSER", "pfxpass", "1")
                Assert.Equal("Response: <panresponse>E</panresponse>", lcAnswer)
                Dim lcRequest As String = ""
                Assert.True(loPan.Requests.TryDequeue(lcRequest))
                Assert.StartsWith("POST /pan/verify", lcRequest)
                Assert.Contains("<vs:pantype>AAAPA1234A</vs:pantype>", lcRequest)
            End Using
        Finally
            Directory.Delete(lcCertDir, True)
        End Try
    End Sub

    <Fact>
    Public Sub KSTOTPAuthAnswersThreeCallsInARow()
        ' A copy of the host whose settings ask for the one-time password and name this test's server for it.
        Dim lcCopy As String = Path.Combine(Path.GetTempPath(), "ccm-totp-" & Guid.NewGuid().ToString("N"))
        For Each lcDir As String In Directory.GetDirectories(WebRoot, "*", SearchOption.AllDirectories)
            Directory.CreateDirectory(lcDir.Replace(WebRoot, lcCopy))
        Next
        For Each lcFile As String In Directory.GetFiles(WebRoot, "*", SearchOption.AllDirectories)
            File.Copy(lcFile, lcFile.Replace(WebRoot, lcCopy))
        Next
        Dim loSettings As XElement = XElement.Load(Path.Combine(lcCopy, "bin", "appSettings.config"))
        For Each loPair In {({"ServicePort", "8743"}), ({"TOTPRequired", "Y"}), ({"sEpassValidatePin", "http://127.0.0.1:8744/pin/"})}
            loSettings.Elements("add").Where(Function(a) a.@key = loPair(0)).Remove()
            loSettings.Add(<add key=<%= loPair(0) %> value=<%= loPair(1) %>/>)
        Next
        loSettings.Save(Path.Combine(lcCopy, "bin", "appSettings.config"))
        Dim loStart As New ProcessStartInfo("mono", """" & Path.Combine(lcCopy, "bin", "CCMServiceHost.exe") & """") With {.UseShellExecute = False, .WorkingDirectory = Path.Combine(lcCopy, "bin")}
        loStart.EnvironmentVariables("MONO_IOMAP") = "all"
        Using loTotp As New OutsideHost("http://127.0.0.1:8744/pin/", "{""status"":""Success""}"), loHost As Process = Process.Start(loStart)
            Try
                For i As Integer = 1 To 60
                    Try
                        Using loProbe As New TcpClient("127.0.0.1", 8743)
                            Exit For
                        End Using
                    Catch ex As SocketException
                        Thread.Sleep(500)
                    End Try
                Next
                Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345", "", "http://127.0.0.1:8743/DataService.svc")
                For i As Integer = 1 To 3
                    Assert.Equal(CommonConstants.Valid, loService.KSTOTPAuth(CommonCryptoEngine.Encrypt("CCMADMIN"), CommonCryptoEngine.Encrypt("123456")))
                Next
                Assert.Equal(3, loTotp.Requests.Count)
            Finally
                If Not loHost.HasExited Then loHost.Kill() : loHost.WaitForExit()
                Directory.Delete(lcCopy, True)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AutoCdslDisPinMarksTheAccountThatCdslAccepted()
        ' It logs in with encryptUsername/encryptPassword; the CDSL DIS API of vw_autodpyn (127.0.0.1:8735) answers
        ' status 000, encrypted with the view's key as the service decrypts it.
        Dim laKey() As Byte = Encoding.UTF8.GetBytes("0123456789abcdef0123456789abcdef")
        Dim laPlain() As Byte = Encoding.UTF8.GetBytes("{""Status"":""000""}")
        Dim lcAnswer As String
        Using loAes As New System.Security.Cryptography.RijndaelManaged With {.Key = laKey, .IV = New Byte(15) {}}
            lcAnswer = Convert.ToBase64String(loAes.CreateEncryptor().TransformFinalBlock(laPlain, 0, laPlain.Length))
        End Using
        Using loCdsl As New OutsideHost("http://127.0.0.1:8735/", lcAnswer)
            moHost.Channel("CCMADMIN", "Ccm12345").AutoCDSLdispin("1200000000000001")
            Dim lcRequest As String = ""
            Assert.True(loCdsl.Requests.TryDequeue(lcRequest))
            Assert.StartsWith("POST /cdsl/dis multipart/form-data", lcRequest)
        End Using
        Assert.Equal("Y", FirstRow("SELECT dis_flag FROM cdslond.beneficiary_account WHERE dept_code = 101")(0).ToString())
    End Sub

    <Fact>
    Public Sub KsBrokerageReportKeepsOnlyTheClientsRowsWhenEverySchemeRowIsConTurnover()
        ' Every scheme row is a con-turnover row; the common rows are still narrowed to the client's 'C' rows.
        Dim loDs As New DataSet()
        Dim loScheme = loDs.Tables.Add("scheme")
        loScheme.Columns.Add(VariableDeclarations.kfTrxAccType)
        loScheme.Rows.Add(VariableDeclarations.ksAccTypeConTurnoverNode)
        Dim loCommon = loDs.Tables.Add("common")
        loCommon.Columns.Add(VariableDeclarations.kfClient1)
        loCommon.Columns.Add(VariableDeclarations.kfDPAccType)
        loCommon.Rows.Add("C0001", "C")
        loCommon.Rows.Add("C0002", "C")
        Dim loReport As New RptKsBrokDet("F001", "01/01/2026", "31/01/2026", "", "C0001", loDs)
        Dim loKept = CType(GetType(RptKsBrokDet).GetField("dtCommon", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(loReport), DataTable)
        Assert.Equal(1, loKept.Rows.Count)
    End Sub
End Class
