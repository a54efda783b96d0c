Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports System.Net
Imports System.Net.Security

Partial Module generalmodule

    Public Enum LoginType
        HO = 0
        Branch = 1
    End Enum
    Public Function CheckLicence(ByRef errorMess As String) As Boolean

        Try

            Dim sql As String
            Dim SQLLic As String
            sql = String.Empty
            errorMess = String.Empty
            Dim lcpublicKey As String = "aa"
            Dim lcResult As String = Apex_Decrypt("EgLA/87Sm27hXMuivDKadq8Hp0qaygGmgxztBk94CAPvmJvrWk1elL7lX9n74ilQogLL0Hdxn9+MUWwuC1lhJyFggCKM3iweQdNo/dy18gqaEJPpiFr8UgnV+dAhGPADd8pxmgcSyWRmWcwwV3sctlroXe3aeSo+tOPF35vp1QxM1Goq1DygxgHy02fX0yJY0mikMMYrehulwEuLhRV+ZTHeZ4CQSBqsRByrPJCrP18dhNxKjBcGxbIqE9tivcarxPs5XkUa1QV=", "LICENCE_KEY_PLACEHOLDER")
            Dim dtLic As New DataTable
            Dim dtdbid As New DataTable
            Dim lcXmlDoc As New XmlDocument

            sql = " Select plicense,To_Char(Sysdate,'dd-Mon-yyyy') as dSysDate from tblccmlic"

            dtLic = GetDataTable(sql)
            If dtLic.Rows.Count = 0 Then
                errorMess = "01" + "Licence Not Found"
                Return False
            End If

            sql = " Select DBID,NAME,To_Char(CREATED, 'dd/mm/yyyy hh12:mi:ss PM') As CREATED "
            sql = sql & " From v$database "
            dtdbid = GetDataTable(sql)

            SQLLic = Apex_Decrypt(Encoding.UTF8.GetString(dtLic.Rows(0).Item("PLICENSE")), "LICENCE_KEY_PLACEHOLDER")

            lcXmlDoc.Load(New StringReader(SQLLic))

            If dtdbid.Rows(0).Item("DBID").ToString() <> lcXmlDoc.SelectSingleNode("root/row/DBID").InnerText Then
                errorMess = "01" + "Invalid Licence " & Environment.NewLine & dtdbid.Rows(0).Item("DBID").ToString() & Environment.NewLine & lcXmlDoc.SelectSingleNode("root/row/DBID").InnerText
                Return False
            End If

            'grace day date added
            'Invalid License if no grace day validity
            If Convert.ToDateTime(lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText).AddDays(Convert.ToInt32(lcXmlDoc.SelectSingleNode("root/row/GRACEDAY").InnerText)) < Convert.ToDateTime(dtLic.Rows(0).Item("dSysDate")) Then
                errorMess = "01" + "Licence Expired"
                Return False
            End If

            If Convert.ToDateTime(lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText).AddDays(-10) < Convert.ToDateTime(dtLic.Rows(0).Item("dSysDate")) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Your Licence is Expiring On " & lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText, "ZENSATRO - Login")
            End If

            If Convert.ToDateTime(lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText) < Convert.ToDateTime(dtLic.Rows(0).Item("dSysDate")) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Your Licence is Running On Grace Period And Expires on " & Convert.ToDateTime(lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText).AddDays(Convert.ToInt32(lcXmlDoc.SelectSingleNode("root/row/GRACEDAY").InnerText)), "ZENSATRO - Login")
            End If

            Return True

        Catch ex As Exception
            errorMess = "02" & "Invalid Licence 1"
            File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory + "licerr.txt", ex.Message)
            Return False
        End Try

    End Function

    Friend Function Apex_Encrypt(ByVal EncryptString As String) As String
        Try
            'We purposely add since then different answer would be encrypted to ensure privacy
            Dim data As Byte() = UTF8Encoding.UTF8.GetBytes( _
                String.Format("{0}{1}", EncryptString, DateTime.Now.Ticks.ToString().Substring(0, 6)))
            Dim key As String = String.Format("", "LICENCE_KEY_PLACEHOLDER")
            'Create a MD5 to TripleDES Conversion
            Dim md5__1 As New MD5CryptoServiceProvider()
            Dim keys As Byte() = md5__1.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
            md5__1.Clear()

            Dim tripleDES As New TripleDESCryptoServiceProvider()
            'DES is symmentric cypher 
            'Key Size = 168bit,3DES operates on Datablock of 64bits
            'Well Block of 64bit = 8 Bytes
            'Key must be 128 or 168 bit long 
            tripleDES.Key = keys
            'Cipher Mode = Electronic CodeBook , a deterministic algorithm
            tripleDES.Mode = CipherMode.ECB
            'Define Padding  Scheme
            tripleDES.Padding = PaddingMode.PKCS7
            Dim tdesEncrypt As ICryptoTransform = tripleDES.CreateEncryptor()

            Dim result As Byte() = tdesEncrypt.TransformFinalBlock( _
                data, 0, data.Length)

            Return Convert.ToBase64String(result, 0, result.Length)
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    Friend Function Apex_Decrypt(ByVal s As String, ByVal k As String) As String
        Try
            Dim data As Byte() = Convert.FromBase64String(s)

            Dim key As String = String.Format("", k)
            'Create a MD5 to TripleDES Conversion
            Dim md5__1 As New MD5CryptoServiceProvider()
            Dim keys As Byte() = md5__1.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
            md5__1.Clear()
            Dim tripleDES As New TripleDESCryptoServiceProvider()

            'DES is symmentric cypher 
            'Key Size = 168bit,3DES operates on Datablock of 64bits
            'Well Block of 64bit = 8 Bytes
            'Key must be 128 or 168 bit long 
            tripleDES.Key = keys

            'Cipher Mode = Electronic CodeBook , a deterministic algorithm
            tripleDES.Mode = CipherMode.ECB
            'Define Padding  Scheme
            tripleDES.Padding = PaddingMode.PKCS7
            Dim cTransform As ICryptoTransform = tripleDES.CreateDecryptor()
            Dim result As Byte() = cTransform.TransformFinalBlock(data, 0, data.Length)
            Return UTF8Encoding.UTF8.GetString(result, 0, result.Length - 6)
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
    Public Function RequestLic() As String
        Dim SQL As String
        SQL = String.Empty

        SQL = " Select DBID,NAME,To_Char(CREATED, 'dd/mm/yyyy hh12:mi:ss PM') As CREATED "
        SQL = SQL & " From v$database "
        Dim dtLic As New DataTable
        dtLic = GetDataTable(SQL)

        Dim myStringBuilder As New StringBuilder()
        Dim myXmlWriter As XmlWriter = XmlWriter.Create(myStringBuilder, New XmlWriterSettings())
        myXmlWriter.WriteStartDocument()
        myXmlWriter.WriteStartElement("root")
        myXmlWriter.WriteStartElement("row")
        myXmlWriter.WriteElementString("DBID", dtLic.Rows(0).Item("DBID").ToString())
        myXmlWriter.WriteElementString("NAME", dtLic.Rows(0).Item("NAME").ToString())
        myXmlWriter.WriteElementString("CREATED", dtLic.Rows(0).Item("CREATED").ToString())
        myXmlWriter.WriteEndElement()
        myXmlWriter.WriteEndElement()
        myXmlWriter.WriteEndDocument()
        myXmlWriter.Close()

        Dim lcXmlString As String = String.Empty
        Dim lcEncString As String = String.Empty
        lcEncString = Apex_Encrypt(myStringBuilder.ToString())

        If Not Directory.Exists(AppDomain.CurrentDomain.BaseDirectory + "lic") Then
            Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory + "lic")
        End If

        Dim writer As New StreamWriter(String.Format("{0}\Lic\{1}", AppDomain.CurrentDomain.BaseDirectory, "LicReqCCM" & dtLic.Rows(0).Item("DBID").ToString().Trim()) + ".lic")
        writer.WriteLine(lcEncString)
        writer.Close()
        Dim mess As String
        mess = String.Empty
        mess = "LicReqCCM" & dtLic.Rows(0).Item("DBID").ToString().Trim() & ".Lic is Generated in " & AppDomain.CurrentDomain.BaseDirectory & "Lic"
        Return "99" + mess
    End Function
    Public Function updateLic() As Integer
        Try
            Dim nRecDeleted As Integer = 0
            With frmMenu
                .Cmdlg.Title = ("ZENSATRO License")
                .Cmdlg.InitialDirectory = AppDomain.CurrentDomain.BaseDirectory
                .Cmdlg.CheckFileExists = False
                .Cmdlg.CheckPathExists = True
                .Cmdlg.ShowDialog()
            End With
            If frmMenu.Cmdlg.FileName = "" Then
                Return False
            End If

            Dim lcSafeFileName As String
            lcSafeFileName = frmMenu.Cmdlg.SafeFileName
            Dim lcFileName As String
            lcFileName = frmMenu.Cmdlg.FileName

            Dim sql As String = " Select DBID,NAME,To_Char(CREATED, 'dd/mm/yyyy hh12:mi:ss PM') As CREATED "
            sql = sql & " From v$database "
            Dim dtdbid As New DataTable
            dtdbid = GetDataTable(sql)

            If lcSafeFileName <> "LicGenCCM" & dtdbid.Rows(0).Item("DBID") & ".Lic" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid License File", "ZENSATRO - License")
                Return False
            End If


            Dim BlobData As String = ""

            Try
                sql = ("select plicense from tblccmlic")
                dtdbid = GetDataTable(sql)
                If dtdbid.Rows.Count > 0 Then
                    sql = ""
                    sql = (sql & "update tblccmlic set plicense=:BlobParameter")
                Else
                    sql = ""
                    sql = (sql & "Insert into tblccmlic (plicense) values (:BlobParameter)")
                End If
                nRecDeleted = LD_ExecuteBlob(sql, "BlobParameter", lcFileName)

                If nRecDeleted = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("License Not Updated", "ZENSATRO - License")
                    Return nRecDeleted
                End If
                DevExpress.XtraEditors.XtraMessageBox.Show("License Updated", "ZENSATRO - License")
                Return nRecDeleted
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show("License Not Updated " & ex.Message, "ZENSATRO - License")
                Return nRecDeleted
            End Try

        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("License Not Updated " & ex.Message, "ZENSATRO - License")
        End Try
    End Function

    Public Function pancheckwithAPI(ByVal lcpanno As String, ByVal loparentfrm As DevExpress.XtraEditors.XtraForm, Optional pbcalledfromverify As Boolean = False) As String
        Try
            Dim _err As String
            Dim retcode As String

            _err = ""


            If gLoginType = LoginType.Branch Then

                Dim lcretstatus As String


                DevExpress.XtraEditors.XtraMessageBox.Show("Enter Here ")

                lcretstatus = ServiceEndpoint.CCMServiceClient.pancheckwithAPI(lcpanno, gcpanverifyapiurl, gcpanverifyserialno, gcpanverifyuserid, gcpanverifypswd, gcpanAPIVersion)

                retcode = lcretstatus
            Else

                Dim url As String = gcpanverifyapiurl.Trim()
                Dim userid As String = gcpanverifyuserid.Trim()
                Dim PAN As String = lcpanno.Trim()
                Dim signature As String = ""
                Dim APIVersion As String = gcpanAPIVersion.Trim()

                Dim data As Byte() = ASCIIEncoding.ASCII.GetBytes(userid & "^" & PAN)

                Dim objCertificate As X509Certificate2 = New X509Certificate2()

                If gcpanverifypswd.Trim() = "" Then
                    'Get Certificate from store by serialnumber in config
                    Dim store As X509Store = New X509Store()
                    store.Open(OpenFlags.ReadOnly)
                    Dim storeCollection As X509Certificate2Collection = store.Certificates
                    Dim objCertificateCollection As X509Certificate2Collection = storeCollection.Find(X509FindType.FindBySerialNumber, gcpanverifyserialno, False)
                    objCertificate = objCertificateCollection(0)

                Else
                    Dim certpath As String = Application.StartupPath + "/panverify.pfx"

                    'Check for file exists
                    If Not File.Exists(certpath) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Pan verify Certificate pfx file Not found in " & Application.StartupPath)
                        Return False.ToString()
                    End If

                    objCertificate = New X509Certificate2(certpath, gcpanverifypswd)

                End If
                Dim contentInfo As ContentInfo = New ContentInfo(data)
                Dim cms As SignedCms = New SignedCms(contentInfo, True)
                Dim signers As CmsSigner = New CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, objCertificate)

                cms.ComputeSignature(signers, False)
                data = cms.Encode()
                signature = Convert.ToBase64String(data)


                Dim content As String
                Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)

                content = "data=" & Uri.EscapeDataString(userid & "^" & PAN)
                content = content & "&signature=" & Uri.EscapeDataString(signature)
                content = content & "&version=" & Uri.EscapeDataString(APIVersion)

                Dim ByteContent As Byte() = ASCIIEncoding.ASCII.GetBytes(content)

                'Initialise the request and write the request
                request.Method = "POST"
                request.ContentType = "application/x-www-form-urlencoded"
                request.ContentLength = content.Length
                request.ClientCertificates.Add(objCertificate)
                System.Net.ServicePointManager.Expect100Continue = True
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

                System.Net.ServicePointManager.ServerCertificateValidationCallback = AddressOf ValidateServerCertificate

                Using newStream As Stream = request.GetRequestStream()
                    newStream.Write(ByteContent, 0, ByteContent.Length)
                End Using

                Dim response As HttpWebResponse = CType(request.GetResponse(), HttpWebResponse)
                retcode = (New StreamReader(response.GetResponseStream())).ReadToEnd()
                retcode = "99~" & retcode
            End If

            If retcode.Substring(0, 2) = "99" Then

                Dim retres As String = retcode.Substring(3)

                Dim sp() As String
                sp = Split(retres, "^")

                If sp.Count = 11 Then

                    Dim cpannumber As String = ""
                    Dim returncode As String = ""
                    Dim statuscode As String = ""
                    Dim lastname As String = ""
                    Dim firstname As String = ""
                    Dim middlename As String = ""
                    Dim cpantitle As String = ""
                    Dim dlastupdatedate As String = ""
                    Dim cnameoncard As String = ""
                    returncode = sp(0).Trim()

                    If returncode = "1" Then
                        cpannumber = sp(1).Trim()
                        statuscode = sp(2).Trim()
                        lastname = sp(3).Trim()
                        firstname = sp(4).Trim()
                        middlename = sp(5).Trim()
                        cpantitle = sp(6).Trim()
                        dlastupdatedate = sp(7).Trim()
                        cnameoncard = sp(8).Trim()

                        _err = statuscode

                        '"INSERT/UPDATE PAN DETAILS IN TABLE
                        Dim cnt As Integer = 0
                        Dim lcSQL = ""
                        Dim dt As New DataTable
                        lcSQL = "select dlastupdatedate from tblpanverifydet where cpannumber='" & EscapePanSqlValue(cpannumber) & "'"

                        dt = GetDataTable(lcSQL)
                        If dt.Rows.Count > 0 Then

                            lcSQL = ""
                            lcSQL = lcSQL + "update tblpanverifydet set "
                            lcSQL = lcSQL & " creturncode =	 '" & EscapePanSqlValue(returncode) & "', " & "     "
                            lcSQL = lcSQL & " cstatuscode =	 '" & EscapePanSqlValue(statuscode) & "', " & "     "
                            lcSQL = lcSQL & " clastname =	 '" & EscapePanSqlValue(lastname) & "', " & "       "
                            lcSQL = lcSQL & " cfirstname =	 '" & EscapePanSqlValue(firstname) & "', " & "      "
                            lcSQL = lcSQL & " cmiddlename =	 '" & EscapePanSqlValue(middlename) & "', " & "     "
                            lcSQL = lcSQL & " cpantitle = '" & EscapePanSqlValue(cpantitle) & "', " & "       "
                            lcSQL = lcSQL & " dlastupdatedate =  to_Date('" & EscapePanSqlValue(dlastupdatedate) & "','dd/MM/yyyy'), " & " "
                            lcSQL = lcSQL & " cnameoncard = '" & EscapePanSqlValue(cnameoncard) & "', "

                            lcSQL = lcSQL & " dverifydate = sysdate "
                            lcSQL = lcSQL + " where cpannumber =  '" & EscapePanSqlValue(cpannumber) & "'       "
                            cnt = LD_Execute(lcSQL)
                            If cnt <> 1 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("PAN verification Details Not updated", "ZENSATRO - License")
                                Return ""
                            End If

                        Else
                            lcSQL = ""
                            lcSQL = lcSQL + "Insert into tblpanverifydet (cpannumber, creturncode, cstatuscode, clastname, cfirstname, cmiddlename, cpantitle, dlastupdatedate, cnameoncard,dverifydate) "
                            lcSQL = lcSQL + " values ('" & EscapePanSqlValue(cpannumber) & "','" & EscapePanSqlValue(returncode) & "','" & EscapePanSqlValue(statuscode) & "','" & EscapePanSqlValue(lastname) & "','" & EscapePanSqlValue(firstname) & "','" & EscapePanSqlValue(middlename) & "','" & EscapePanSqlValue(cpantitle) & "',to_Date('" & EscapePanSqlValue(dlastupdatedate) & "','dd/MM/yyyy'),'" & EscapePanSqlValue(cnameoncard) & "',sysdate) "

                            cnt = LD_Execute(lcSQL)
                            If cnt <> 1 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("PAN verification Details Not updated", "ZENSATRO - License")
                                Return ""
                            End If
                        End If


                        If pbcalledfromverify = False Then
                            Dim dtcloverifytmpgrid As New DataTable
                            lcSQL = " select 'PAN' as ""Field"" , '" & EscapePanSqlValue(cpannumber) & "' as ""Description"" from dual"
                            lcSQL = lcSQL & " union all select 'Status' as ""Field"" , tblpanstatuscode.cdescription as ""Description"" from tblpanstatuscode where tblpanstatuscode.cstatuscode='" & EscapePanSqlValue(statuscode) & "'"
                            lcSQL = lcSQL & " union all select 'Last Name' as ""Field"" ,  '" & EscapePanSqlValue(lastname) & "' as ""Description"" from dual"
                            lcSQL = lcSQL & " union all select 'First Name' as ""Field"" ,   '" & EscapePanSqlValue(firstname) & "' as ""Description"" from dual"
                            lcSQL = lcSQL & " union all select 'Middle Name' as ""Field"" ,   '" & EscapePanSqlValue(middlename) & "' as ""Description"" from dual"
                            lcSQL = lcSQL & " union all select 'PAN Title' as ""Field"" ,   '" & EscapePanSqlValue(cpantitle) & "' as ""Description"" from dual"
                            lcSQL = lcSQL & " union all select 'Last updated on' as ""Field"" ,   '" & EscapePanSqlValue(dlastupdatedate) & "' as ""Description"" from dual"
                            lcSQL = lcSQL & " union all select 'Name on Card' as ""Field"" ,   '" & EscapePanSqlValue(cnameoncard) & "' as ""Description"" from dual"
                            dtcloverifytmpgrid = GetDataTable(lcSQL)

                            If Not dtcloverifytmpgrid Is Nothing Then
                                If dtcloverifytmpgrid.Rows.Count > 0 Then

                                    DevExpress.XtraEditors.XtraMessageBox.Show("PAN verification Completed , Please find details ", " ZENSATRO - PAN Verify ", MessageBoxButtons.OK)

                                    Dim pandetverify As New frmdisplaygrid()
                                    pandetverify.Text = "PAN Verify Details"
                                    pandetverify.grConClient.DataSource = dtcloverifytmpgrid
                                    pandetverify.StartPosition = FormStartPosition.CenterParent
                                    pandetverify.ShowDialog(loparentfrm)

                                End If
                            End If

                            If loparentfrm.Name = "FrmClientMaster_New" Then
                                If Not firstname.Trim() = "" Then
                                    'Dialog Yes NO then reflect in the kra details regarding lname and fname deatils in
                                    'pan and kra are different.
                                    If goFrmClientMaster_New.loUsrKRADetails.ctxtfhfnameaspan.Text.Trim().ToUpper() <> firstname.Trim().ToUpper() Then
                                        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Reflect Name as per pan in KRA details", "ZENSATRO - Client Master Information", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                            goFrmClientMaster_New.loUsrKRADetails.ctxtfhfnameaspan.Text = firstname.Trim().ToUpper()
                                            goFrmClientMaster_New.loUsrKRADetails.ctxtfhmnameaspan.Text = middlename.Trim().ToUpper()
                                            goFrmClientMaster_New.loUsrKRADetails.ctxtfhlnameaspan.Text = lastname.Trim().ToUpper()

                                            goFrmClientMaster_New.loUsrKRADetails.ctxtldnameasperPAN.Text = (firstname.Trim().ToUpper & " " & middlename.Trim().ToUpper & " " & lastname.Trim().ToUpper).Replace("  ", " ")

                                        End If
                                    End If
                                End If
                            End If
                        End If
                    Else
                        '<-----responsefailure--->
                        Dim lcSQL1 As String
                        Dim mess As String
                        lcSQL1 = " select  tblpanreturncode.cdescription from tblpanreturncode where tblpanreturncode.creturncode='" & EscapePanSqlValue(returncode) & "'"
                        Dim loValidate As New clsValidate
                        mess = loValidate.GetRecord(lcSQL1)
                        DevExpress.XtraEditors.XtraMessageBox.Show("PAN verification Failed ," & mess, "ZENSATRO - PAN Verify")

                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Invalid Status", "ZENSATRO - PAN Verify")
                End If


            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("PAN Verification failed , " & retcode.Substring(3), "ZENSATRO - PAN Verify")
            End If
            Return _err
        Catch ex As Exception
            DevExpress.XtraEditors.XtraMessageBox.Show("01~" + ex.Message, "ZENSATRO - PAN Verify")
            Return False.ToString()
        End Try

    End Function

    Private Function EscapePanSqlValue(ByVal value As String) As String
        Return value.Replace("'", "''")
    End Function

    Private Function ValidateServerCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        If (sslPolicyErrors = SslPolicyErrors.None) Then
            Return True
        End If

        Return False
    End Function

    Public Structure OSVERSIONINFO
        Public dwOSVersionInfoSize As Long
        Public dwMajorVersion As Long
        Public dwMinorVersion As Long
        Public dwBuildNumber As Long
        Public dwPlatformId As Long
        Public szCSDVersion As String
    End Structure

    Public Structure WTS_PROCESS_INFO
        Public SessionID As Long
        Public ProcessId As Long
        Public pProcessName As Long
        Public pUserSid As Long
    End Structure

End Module
