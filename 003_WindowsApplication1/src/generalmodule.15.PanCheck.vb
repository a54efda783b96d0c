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

    Public Function pancheckwithAPI(ByVal lcpanno As String, ByVal loparentfrm As DevExpress.XtraEditors.XtraForm, Optional pbcalledfromverify As Boolean = False) As String
        Try
            Dim _err As String
            Dim retcode As String

            _err = ""


            If gLoginType = LoginType.Branch Then

                Dim lcretstatus As String


                DevExpress.XtraEditors.XtraMessageBox.Show("Enter Here ")

                lcretstatus = ServiceEndpoint.CCMServiceClient.pancheckwithAPI(lcpanno, "", "", "", gcpanverifyapiurl, gcpanverifyserialno, gcpanverifyuserid, gcpanverifypswd, gcpanAPIVersion)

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

End Module
