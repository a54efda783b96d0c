' Handles the terminal's encrypted files and the TAP signing round trip. AES helpers encrypt and
' decrypt short strings, and WriteTerminalXml turns the first InvoiceCashRegistersTerminals row
' into an encrypted XML file. ImportTapCertificate passes a picked TAP XML on only when its name
' matches the terminal's UBN. RequestTapSignature gets a signed invoice result either by
' CMS-signing and posting it here or through a remote client. Queries go through
' cb3efc40e45ffad5f666e90c52d97d08e with the flag ce4dc038864d223403afc3866e268177f, which in mode
' "F" also requires the SQL to be suffixed and encrypted first.
Option Compare Text
Imports WindowsApplication1
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Net
Imports System.Xml
Imports System.Net.Security
Imports CCMService.Common
Imports DevExpress.XtraEditors

Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0
#Region "登入加密解密"
    '2022.08.18 AES 加密(OpenSSL相容)
    Friend Function EncryptAesEcb(plainText As String) As String
        Try
            ' The text gets "_" plus the first six digits of the tick count, so equal inputs
            ' encrypt differently once that prefix moves; with an 18-digit tick count it changes
            ' every 10^12 ticks, about 27.8 hours.
            Dim plainBytes As Byte() = Encoding.UTF8.GetBytes(String.Format("{0}_{1}", plainText, DateTime.Now.Ticks.ToString.Substring(0, 6)))
            Dim passphrase As String = String.Format("{0}", "YOUR_AES_PASSPHRASE")
            Dim keyBytes As Byte()

            'AES 256 Secure Key
            Dim sha256 As New SHA256CryptoServiceProvider
            ' SHA-256 of the UTF-8 passphrase always gives 32 bytes, a 256-bit key with no salt,
            ' so one passphrase always yields one key, as decryption requires.
            keyBytes = sha256.ComputeHash(Encoding.UTF8.GetBytes(passphrase))
            sha256.Clear()

            'Create Aes object.
            'AES 128-bit block size, 256 key size

            Dim aesAlgorithm As Aes = Aes.Create()

            aesAlgorithm.Key = keyBytes
            ' ECB uses no IV, so identical 16-byte blocks encrypt identically; PKCS7 pads up to
            ' the next 16-byte multiple, e.g. 20 bytes become 32.
            aesAlgorithm.Mode = CipherMode.ECB
            aesAlgorithm.Padding = PaddingMode.PKCS7

            Dim encryptor As ICryptoTransform = aesAlgorithm.CreateEncryptor()
            Dim resultBytes As Byte() = encryptor.TransformFinalBlock(plainBytes, 0, plainBytes.Length)

            Return System.Convert.ToBase64String(resultBytes, 0, resultBytes.Length)
        Catch ex As Exception
            ' The suffix makes the input non-empty, so a real result is never empty and
            ' String.Empty here means failure.
            Return String.Empty
        End Try
    End Function

    '2022.08.18 AES 解密(OpenSSL相容)
    Friend Function c64c61e881662157d64fc725440403c32(cipherText As String, passphraseText As String) As String
        Try
            ' Invalid Base64 throws here; it and a wrong passphrase that breaks PKCS7 padding both
            ' end in the empty-string return.
            Dim cipherBytes As Byte() = System.Convert.FromBase64String(cipherText)
            Dim passphrase As String = String.Format("{0}", passphraseText)
            Dim keyBytes As Byte()

            'AES 256 Secure Key
            Dim sha256 As New SHA256CryptoServiceProvider
            keyBytes = sha256.ComputeHash(Encoding.UTF8.GetBytes(passphrase))
            sha256.Clear()

            'Create Aes object.
            'AES 128-bit block size, 256 key size
            Dim aesAlgorithm As Aes = Aes.Create()
            aesAlgorithm.Key = keyBytes
            aesAlgorithm.Mode = CipherMode.ECB
            aesAlgorithm.Padding = PaddingMode.PKCS7

            Dim decryptor As ICryptoTransform = aesAlgorithm.CreateDecryptor()
            Dim resultBytes As Byte() = decryptor.TransformFinalBlock(cipherBytes, 0, cipherBytes.Length)

            ' The last six bytes of the decrypted data are dropped; fewer than six bytes gives a
            ' negative count, which throws and returns empty.
            Return Encoding.UTF8.GetString(resultBytes, 0, resultBytes.Length - 6)
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
#End Region

#Region "IC專用TAX資料"
    ''' <summary>
    ''' These values are read by the signing methods below and must be loaded before any signing
    ''' call.
    ''' </summary>
    Public TapApiVersion As String
    Public TapServiceUrl As String '網址
    Public TapCertificateSerial As String '憑證序號
    Public TapFieldNumber As String '欄位編號
    ''' <summary>
    ''' DecryptPassword turns this into the certificate password; an empty value selects the
    ''' certificate store instead of TAP.p12.
    ''' </summary>
    Public EncryptedTapPassword As String '密碼
#End Region
    Public Function WriteTerminalXml() As String
        Dim sql As String = String.Empty
        ' At least one terminal row must exist, since dt.Rows(0) is read below without a count
        ' check.
        sql = "SELECT Company,ServiceProvider,VATNumber,Phone,PrinterCode,InvoiceType,POSNo,BoxNo,CachKY,CashVN,KeepInvoiceName,CashName,PrintCopies,SE,IT FROM InvoiceCashRegistersTerminals WHERE ROWNUM=1 "
        sql += "ORDER BY DisplaySequence "

        Dim dt As New DataTable
        ' In mode "F" the SQL gets " ORDER BY " plus a fresh Rnd() value kept in
        ' c9e1d9eb1ef70a0b2b9ab74a7f540f22d, is logged, then encrypted; PrepareSql repeats these
        ' steps.
        If ce4dc038864d223403afc3866e268177f = "F" Then '本機設定
            c9e1d9eb1ef70a0b2b9ab74a7f540f22d = CStr(Rnd())
            sql = sql & " ORDER BY " & c9e1d9eb1ef70a0b2b9ab74a7f540f22d
            Logger.WriteLog(LogCategory.Debug, "密鑰:" & sql)
            sql = CommonCryptoEngine.EncryptSql(sql, "YOUR_SQL_KEY")
            Logger.WriteLog(LogCategory.Debug, "密鑰:" & sql)
        End If
        dt = cb3efc40e45ffad5f666e90c52d97d08e(sql, ce4dc038864d223403afc3866e268177f)

        Dim xmlText As New StringBuilder
        ' Close must run before xmlText is read so buffered output reaches the StringBuilder.
        Dim writer As XmlWriter = XmlWriter.Create(xmlText, New XmlWriterSettings())
        writer.WriteStartDocument()
        writer.WriteStartElement("ROOT") ' <root>
        writer.WriteStartElement("INVOICE_CASH_REGISTERS_TERMINALS")
        writer.WriteElementString("POS_NO", dt.Rows(0)("POSNo").ToString()) ' <pos_no></pos_no>
        writer.WriteElementString("BOX_NO", dt.Rows(0)("BoxNo").ToString()) ' <box_no></box_no>
        writer.WriteElementString("KEEP_INVOICE_NAME", dt.Rows(0)("KeepInvoiceName").ToString()) ' <keep_invoice_name></keep_invoice_name>
        writer.WriteEndElement() '</INVOICE_CASH_REGISTERS_TERMINALS>
        writer.WriteEndElement() '</root>
        writer.WriteEndDocument()
        writer.Close()
        Dim encryptedXml As String = String.Empty
        '加密xml
        encryptedXml = EncryptAesEcb(xmlText.ToString())

        If Not Directory.Exists(System.AppDomain.CurrentDomain.BaseDirectory & "TAPPINGXML") Then
            Directory.CreateDirectory(System.AppDomain.CurrentDomain.BaseDirectory & "TAPPINGXML")
        End If
        ' The file is named after the trimmed POSNo and overwritten each call; its one line is the
        ' Base64 ciphertext, empty if encryption failed.
        Dim fileWriter As New StreamWriter([String].Format("{0}{1}", System.AppDomain.CurrentDomain.BaseDirectory, "TAPPINGXML\" & dt.Rows(0)("POSNo").ToString().Trim()) & ".XML")
        fileWriter.WriteLine(encryptedXml)

        fileWriter.Close()
        Dim filePaths As String = String.Empty
        '掛入應用層路徑
        filePaths = "TAPPINGXML\" & dt.Rows(0)("POSNo").ToString().Trim() & ".XML," & System.AppDomain.CurrentDomain.BaseDirectory & "TAP.XML"

        ' No separator follows "OK": POSNo " 01 " gives "OKTAPPINGXML\01.XML," then the base
        ' directory plus "TAP.XML".
        Return "OK" & filePaths
    End Function

#Region "TAP資料"
    ''' <summary>
    ''' Returns the count from c9272b5c8eb4e455f7ba0bd15c8d449c0, or 0 on cancel, missing UBN, name
    ''' mismatch or any exception; all but cancel show a message.
    ''' </summary>
    Public Function ImportTapCertificate() As Integer
        Try
            If Not SelectCertificateFile() Then Return 0


            Dim terminalCode As String = GetTerminalCode()
            If terminalCode Is Nothing Then
                ShowMessage("查無公司統編資料,請重新檢查TAP.XML並選配!") : Return 0
            End If

            If Not IsMatchingFile(terminalCode) Then
                ShowMessage("選錯TAP請重新選配!") : Return 0
            End If

            Dim settings As String = GetCertificateSettings() 'IC憑證設定檔案
            ' The dialog's FileName is read again here, so SelectCertificateFile must have run
            ' first in this same call.
            Dim result As Integer = DatabaseCalls.c9272b5c8eb4e455f7ba0bd15c8d449c0(settings, "申請,Maketax[TAPPINGINVOICECAMAKERTAX]", My.Forms.frmMenu.Cmdlg.FileName)
            If result > 0 Then '有資料
                ShowMessage("資料已更新成功")
            Else
                ShowMessage("資料未更新")
            End If
            Return result
        Catch ex As Exception
            ShowMessage("請重新執行程式,將檔案全部抓出來" & ex.Message) : Return 0
        End Try
    End Function

    Private Function SelectCertificateFile() As Boolean
        Dim menuForm As WindowsApplication1.frmMenu = My.Forms.frmMenu
        menuForm.Cmdlg.Title = "選取憑證.XML檔案"
        menuForm.Cmdlg.InitialDirectory = System.AppDomain.CurrentDomain.BaseDirectory
        ' With CheckFileExists off, a typed name for a missing file is accepted; only its folder
        ' must exist.
        menuForm.Cmdlg.CheckFileExists = False
        menuForm.Cmdlg.CheckPathExists = True
        If menuForm.Cmdlg.ShowDialog() <> DialogResult.OK Then Return False
        menuForm = Nothing

        Return Not String.IsNullOrEmpty(My.Forms.frmMenu.Cmdlg.FileName)
    End Function

    Private Function GetTerminalCode() As String
        '選配TAP憑證
        Dim sql As String = "SELECT UBN FROM InvoiceCashRegistersTerminals where rownum=1"
        sql = PrepareSql(sql)
        Dim dt As DataTable = cb3efc40e45ffad5f666e90c52d97d08e(sql, ce4dc038864d223403afc3866e268177f)
        ' Nothing, not an empty string, marks a missing row; a row with an empty UBN passes and
        ' then fails the name match.
        If dt.Rows.Count = 0 Then Return Nothing
        Return dt.Rows(0)("UBN").ToString()
    End Function
    Private Function IsMatchingFile(terminalCode As String) As Boolean
        Dim selectedFileName As String = My.Forms.frmMenu.Cmdlg.SafeFileName
        ' SafeFileName holds no folder, and case is ignored: UBN 12345678 expects TAP12345678.XML
        ' and accepts tap12345678.xml.
        Dim expectedFileName As String = "TAP" + terminalCode + ".XML"
        'ture相同
        Return [String].Equals(selectedFileName, expectedFileName, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function GetCertificateSettings() As String
        '選配TAP憑證
        Dim sql As String = "SELECT CertificateNumber,DocumentURL,creatorSource,fieldNumber,url,users,pss FROM InvoiceCashRegistersTerminals where rownum=1"
        sql = PrepareSql(sql)
        Dim dt As DataTable = cb3efc40e45ffad5f666e90c52d97d08e(sql, ce4dc038864d223403afc3866e268177f)
        ' A row yields an empty string and only an empty table yields the built-in six-field list;
        ' the selected columns are never read.
        If dt.Rows.Count > 0 Then
            Return ""
        Else
            'default
            Return "TAPPINGINVOICECAMAKERTAX,0000,http://tap-service.example/pancheckwithApi.aspx,示範協會,00000000,1117"
        End If
    End Function

    Private Function PrepareSql(sql As String) As String
        ' Under Option Compare Text this <> ignores case, so "f" also counts as "F".
        If ce4dc038864d223403afc3866e268177f <> "F" Then
            Return sql
        End If
        c9e1d9eb1ef70a0b2b9ab74a7f540f22d = CStr(Rnd())
        sql = sql & " ORDER BY " & c9e1d9eb1ef70a0b2b9ab74a7f540f22d
        Logger.WriteLog(LogCategory.Debug, "sql:" & sql)
        'Encrypt
        sql = CommonCryptoEngine.EncryptSql(sql, "YOUR_SQL_KEY")
        Logger.WriteLog(LogCategory.Debug, "sql:" & sql)

        Return sql
    End Function

    Private Sub ShowMessage(message As String)
        XtraMessageBox.Show(message, "Maketax")
    End Sub
#End Region

#Region "TAP簽章"
    Public Function RequestTapSignature(taxId As String, companyNumber As String, invoiceNumber As String,
            invoiceDate As String, ownerForm As DevExpress.XtraEditors.XtraForm, Optional showDetail As Boolean = False,
            Optional extra As String = "") As String
        Try
            ' An empty stored password decrypts to "", steering the local path to the certificate
            ' store.
            Dim password As String = DecryptPassword(EncryptedTapPassword)
            Dim response As String
            '變更.net呼叫
            If c7457ad9fea160df7dfdb04bba8169b89 <> ce518afb645be3b4b7a64c691bcc35cb6.ca5cd435a7e6ca175249e45aa842b20b2 Then
                response = SignAndPostWithCertificate(taxId, companyNumber, invoiceNumber, invoiceDate, password)
            Else
                response = CallCheckService(taxId, companyNumber, invoiceNumber, invoiceDate, password)
            End If
            Dim signResult As String = response
            Return HandleSignResult(signResult, taxId, ownerForm, showDetail)
        Catch ex As Exception
            ' Certificate, HTTP and parsing failures from either path all end here with a message
            ' and an empty result.
            Dim answer As DialogResult = XtraMessageBox.Show("呼叫TAP主機簽證失敗!!" & ex.Message, "Maketax")
            Return ""
        End Try
    End Function

    Private Function DecryptPassword(encryptedPassword As String) As String
        Return If(String.IsNullOrEmpty(encryptedPassword), "", WindowsApplication1.CryptingEngine.Decrypt(encryptedPassword, ""))
    End Function

    '.NET呼叫
    Private Function CallCheckService(taxId As String, companyNumber As String, invoiceNumber As String,
            invoiceDate As String, password As String) As String
        Return _
                c8b568319c672c6bb7ca500c361a274f5.RemoteServiceClient.pancheckwithAPI(taxId, companyNumber, invoiceNumber, invoiceDate,
                                                                                         TapServiceUrl, TapCertificateSerial, TapFieldNumber, password, TapApiVersion)
    End Function

    'org.net呼叫
    Private Function SignAndPostWithCertificate(taxId As String, companyNumber As String, invoiceNumber As String,
            invoiceDate As String, password As String) As String
        Dim certificate As X509Certificate2 = LoadCertificate(password)
        Dim payload As String = BuildSignedPayload(taxId, companyNumber, invoiceNumber, invoiceDate, certificate)
        Return PostSignedPayload(payload, certificate)
    End Function

    Private Function LoadCertificate(password As String) As X509Certificate2
        If String.IsNullOrEmpty(password) Then
            Using store As New X509Store()
                store.Open(OpenFlags.[ReadOnly])

                ' The default store is searched by serial without requiring validity; no match
                ' makes (0) throw, and the certificate is returned before Using disposes the
                ' store.
                Return store.Certificates.Find(X509FindType.FindBySerialNumber, TapCertificateSerial, False)(0)
            End Using
        Else
            ' TAP.p12 must sit in the startup folder; a missing file raises FileNotFoundException,
            ' a wrong password throws from the constructor.
            Dim certificatePath As String = Path.Combine(Application.StartupPath, "TAP.p12")
            If Not File.Exists(certificatePath) Then
                Throw New FileNotFoundException("找不到憑證檔(path: TAP.p12)")
            End If
            Return New X509Certificate2(certificatePath, password)
        End If
    End Function

    Private Function BuildSignedPayload(taxId As String, companyNumber As String, invoiceNumber As String, invoiceDate As String, certificate As X509Certificate2) As String
        ' Values are concatenated without escaping, and companyNumber is sent under the name
        ' outcompanyNumber.
        Dim json As String = "{""taxId"":""" & taxId & """,""outcompanyNumber"":""" & companyNumber & """,""invoiceNumber"":""" & invoiceNumber & """,""invoiceDate"":""" & invoiceDate & """}"
        Dim jsonBytes As Byte() = Encoding.UTF8.GetBytes(json)
        Dim content As New ContentInfo(jsonBytes)
        ' With detached False the JSON is embedded in the CMS message; ComputeSignature needs the
        ' certificate's private key, and the same certificate is later the TLS client certificate.
        Dim signedMessage As New SignedCms(content, detached:=False)


        Dim signer As New CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, certificate)

        signedMessage.ComputeSignature(signer)
        Dim signature As String = Convert.ToBase64String(signedMessage.Encode())

        ' Backslashes are doubled before quotes are escaped, or the added backslashes would be
        ' doubled too: {"a":"b"} becomes {\"a\":\"b\"}.
        Return "{""jsonStr"":""" & json.Replace("\", "\\").Replace("""", "\""") & """,""signStr"":""" & signature & """}"
    End Function

    Private Function PostSignedPayload(payload As String, certificate As X509Certificate2) As String
        Dim request As HttpWebRequest = DirectCast(WebRequest.Create(TapServiceUrl.Trim()), HttpWebRequest)
        ' These ServicePointManager settings are process-wide and apply to every later request,
        ' not only this one.
        ServicePointManager.Expect100Continue = True
        ServicePointManager.DefaultConnectionLimit = 9999
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
        ServicePointManager.ServerCertificateValidationCallback = AddressOf CheckTapServerCertificate

        Dim taxDate As String = Now.ToString("yyyy/MM/dd HH:mm:ss")
        ' token is the field number plus a 14-digit yyyyMMddHHmmss stamp; taxDate reads Now
        ' separately, so the two can differ by a second.
        Dim token As String = TapFieldNumber & "" & Now.ToString("yyyyMMddHHmmss")

        Dim payloadBytes As Byte() = Encoding.UTF8.GetBytes(payload)

        request.Method = "POST"
        request.Headers.Add("fieldNumber", TapFieldNumber)
        request.Headers.Add("creatorSource", "F")
        request.Headers.Add("taxdate", taxDate)
        request.Headers.Add("token", token)
        request.Headers.Add("Client", "Maketax")
        request.ContentType = "application/x-www-form-urlencoded"
        ' ContentLength counts UTF-8 bytes, not characters, so non-ASCII values make it larger
        ' than the text length.
        request.ContentLength = payloadBytes.Length
        request.ClientCertificates.Add(certificate)

        Using requestStream As Stream = request.GetRequestStream()
            requestStream.Write(payloadBytes, 0, payloadBytes.Length)
        End Using
        ' A failing status makes GetResponse throw WebException; success gets the "OK," prefix
        ' HandleSignResult checks for.
        Using response As HttpWebResponse = DirectCast(request.GetResponse(), HttpWebResponse)
            Dim reader As New StreamReader(response.GetResponseStream())
            Dim responseText As String = reader.ReadToEnd()
            Return "OK," & responseText
        End Using
    End Function

    Private Function HandleSignResult(response As String, taxId As String, ownerForm As DevExpress.XtraEditors.XtraForm, showDetail As Boolean) As String
        ' The "OK" check ignores case; a one-character response makes Substring(0, 2) throw, which
        ' the caller catches.
        If String.IsNullOrEmpty(response) OrElse response.Substring(0, 2) <> "OK" Then
            Dim answer As DialogResult = XtraMessageBox.Show("calTPEsignerror結果錯誤", "Maketax") : Return ""
        End If
        ' Substring(3) drops "OK,"; the parsed table needs a query column whose first-row value
        ' must be "F" to continue.
        Dim resultTable As DataTable = TextToDataTable(response.Substring(3))
        Dim queryResult As String = resultTable.Rows(0)("query").ToString()
        If queryResult <> "F" Then
            c3e585bcdbb0fda5622e3c3b6346c9979(queryResult) : Return ""
        End If
        Dim resultRow As DataRow = resultTable.Rows(0)
        Dim resultTaxId As String = resultRow("taxId").ToString()
        ' Both calls get the caller's taxId and the first row; the returned taxId comes from the
        ' row and may differ.
        c3ac1739302710fb184d645c243b48207(taxId, resultRow)
        c8ac72fd68ea92b8334089ab5b5ce1e40(taxId, resultRow, ownerForm, showDetail)
        Return resultTaxId
    End Function
#End Region
End Module
End Namespace
