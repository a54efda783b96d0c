' Automates an NSDL BO upload for one client. It has an Oracle procedure prepare an XML file,
' fetches that file over SFTP, embeds the client's stored signature image, and signs a request
' string with a PFX certificate. It then posts the XML to the upload URL and records the returned
' batch sequence through a second call to the same procedure. Every step reports its outcome as a
' Boolean plus a message, with False and a reason on the first failure.
Option Compare Text
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports CCMService.Common
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Assigned elsewhere on this partial form; AutoExportNSDL reads the client's signature image
    ''' through it, so it must be set before that method runs.
    ''' </summary>
    Dim clsmc As clsMasterClientsetting

    ''' <summary>
    ''' Returns (True, "") only when both procedure calls and the remote upload succeed; any other
    ''' path returns False and a message, and no exception escapes.
    ''' </summary>
    Function AutoExportNSDL(ByVal p_oracleconnection As OracleConnection, ByVal p_clientcode As String, p_comclno As Integer, p_dpid As String, Optional p_calledfromexp As Boolean = False) As Tuple(Of Boolean, String)
        Try

            Logger.WriteLog(LogCategory.DebugData, "nsdlbo parameters initialize started : ")
            Dim lclstparameter As New ArrayList
            Dim lcstrdivrreturn As String
            With lclstparameter
                ' Each parameter is packed as "NAME ~TYPE~DIRECTION~VALUE". The ~ separator must
                ' not appear in any value, or the packed string splits in the wrong place.
                .Add("C_GROUPCODE ~VARCHAR2~IN~26")
                .Add("C_DPID ~VARCHAR2~IN~" & p_dpid)
                .Add("C_USER ~VARCHAR2~IN~" & LogInUserNew.UserName)
                .Add("C_COMCLTRADE ~VARCHAR2~IN~" & LogInUserNew.Company)
                .Add("C_ACNO ~VARCHAR2~IN~" & 1)
                .Add("C_CLCODE ~VARCHAR2~IN~" & p_clientcode)
                .Add("C_COMCLNO ~VARCHAR2~IN~")
            End With

            lcstrdivrreturn = ""
            ' When called from the export path, no connection is passed, so the helper uses the
            ' connection string alone. Otherwise the caller's open connection is reused.
            If p_calledfromexp Then
                lcstrdivrreturn = cls.p_getdesarray_OCI("PKG_NSDLBO_TRANSACTION.PROC_UPLOAD_AUTO", lclstparameter, LogInUserNew.UserName, LogInUserNew.Password, LogInUserNew.ConnectionStrings(0), 1)
            Else
                lcstrdivrreturn = cls.p_getdesarray_OCI("PKG_NSDLBO_TRANSACTION.PROC_UPLOAD_AUTO", lclstparameter, LogInUserNew.UserName, LogInUserNew.Password, LogInUserNew.ConnectionStrings(0), 1, p_oracleconnection)
            End If

            ' Reads a "S~" prefix as success. A reply shorter than two characters makes Substring
            ' throw, which the outer Catch turns into a failure result.
            If lcstrdivrreturn.Substring(0, 2) <> "S~" Then
                Logger.WriteLog(LogCategory.DebugData, "Error in PROC_UPLOAD_AUTO-" & lcstrdivrreturn)
                Return New Tuple(Of Boolean, String)(False, "Error while uploading NSDLBO the data " + lcstrdivrreturn)
            End If
            lclstparameter.Clear()

            Dim p_autoinstno As Integer
            Dim p_gentime As String
            Dim p_usercode As String
            Dim p_utrntxt As String
            p_autoinstno = 0
            p_gentime = String.Empty
            p_usercode = String.Empty
            p_utrntxt = String.Empty
            Dim lcarrtemp() As String
            lcarrtemp = Split(lcstrdivrreturn, "~")
            ' The second ~-separated field of the reply is the generated file name, used for both
            ' the remote and the local path.
            p_usercode = lcarrtemp(1).ToString().Trim

            Dim p_remotepath As String = String.Empty
            Dim p_latestfilename As String = String.Empty
            Dim p_file As String = String.Empty
            ' With no folder configured, the base path is used as is and must already end with
            ' "/". With a base of "/out/" and a folder "X", the path becomes "/out/X/".
            If NsdlboSftpFolder.ToString().Trim() = String.Empty Or NsdlboSftpFolder = "NULL" Then
                p_remotepath = Trim(NsdlboSftpPath)
            Else
                p_remotepath = Trim(NsdlboSftpPath).TrimEnd("/"c) & "/" & NsdlboSftpFolder.ToString().Trim() & "/"
            End If
            p_latestfilename = p_remotepath + p_usercode
            If p_calledfromexp Then
                p_file = hndbexpimppath & "NSDLBO\" + p_usercode
            Else
                p_file = System.Configuration.ConfigurationManager.AppSettings("defaultpath") & "NSDLBO\" + p_usercode
            End If
            Logger.WriteLog(LogCategory.DebugData, "p_latestfilename - " & p_latestfilename)
            Logger.WriteLog(LogCategory.DebugData, "p_file - " & p_file & ",p_calledfromexp - " & p_calledfromexp)
            Try
                ' The compare ignores case, so the download is skipped only when the remote and
                ' local paths are the same apart from letter case.
                If UCase(p_latestfilename) <> UCase(p_file) Then
                    Dim success As Boolean = DownloadSftpFile(p_latestfilename, p_file)
                End If
            Catch ex As Exception
                Logger.WriteLog(LogCategory.DebugData, "Error in File Copy")
                Return New Tuple(Of Boolean, String)(False, "Error in File Copy")
            End Try

            'Read XML File
            Dim xmlText As String = File.ReadAllText(p_file).ToString()

            Dim rdsbo_1 As Object
            Dim rdsbo As New DataTable
            ' Looks up the client's record for this company number. Its DIGSIG column supplies the
            ' signature image.
            rdsbo_1 = clsmc.getAutoProcessAccount(LogInUserNew.GroupCode, 19, "", "", "", "", "", p_comclno, "", "", "", LogInUserNew.UserCode)
            rdsbo = ExtractDataviewactivesubmit(rdsbo_1, LogInUserNew.UserCode)

            If rdsbo.Rows.Count > 0 Then
                ' TryCast yields Nothing when the column holds DBNull or a non-byte value. The
                ' placeholder is then blanked rather than left in the XML.
                Dim imageData As Byte() = TryCast(rdsbo.Rows(0)("DIGSIG"), Byte())
                If imageData IsNot Nothing AndAlso imageData.Length > 0 Then
                    Dim base64String As String = Convert.ToBase64String(imageData)
                    xmlText = xmlText.Replace("%%sign%%", base64String)
                Else
                    xmlText = xmlText.Replace("%%sign%%", "")
                End If
            Else
                Logger.WriteLog(LogCategory.DebugData, "rdsbo.Rows(0)(""DIGSIG"") IsNot Nothing  FALSE")
                xmlText = xmlText.Replace("%%sign%%", "")
            End If

            Dim RequestType As String = "WSUPDWITHDIGISIGN"
            Dim NameOfFunction As String = p_dpid
            Dim random As New RNGCryptoServiceProvider()
            ' Each of the ten rounds fills one byte and keeps that byte's value modulo 9. The
            ' nonce is therefore ten digits, each from 0 to 8, and the message adds "N" in front.
            Dim randomByte(0) As Byte
            Dim nonce As String = String.Empty
            For i As Integer = 0 To 10 - 1
                random.GetBytes(randomByte)
                nonce &= (randomByte(0) Mod 9).ToString()
            Next

            Dim message As String = "N" & nonce
            Dim currentDateTime As String = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss.fffffffK")
            ' The first 20 characters end just after the seconds and the dot. Appending ":00Z"
            ' gives "yyyy-MM-ddTHH:mm:ss.:00Z", with the fraction and zone offset dropped.
            currentDateTime = currentDateTime.Substring(0, 20) + ":00Z"
            ' Only this string is signed. The upload itself posts xmlText as the body, not this
            ' URL.
            Dim apiUrl As String = lcnsdlbouploadurl & "?arrkey1=" & RequestType & "&arrkey2=" & NameOfFunction & "&arrkey3=" & message & "&arrkey4=" & currentDateTime & "&arrkey6=" & xmlText

            Dim base64Signature As String = String.Empty
            Dim clientcertificate As String = String.Empty
            Dim clientCert As X509Certificate2 = Nothing
            Try
                Dim dataBytes As Byte() = Encoding.UTF8.GetBytes(apiUrl)
                clientcertificate = hndbexpimppath & "ClientCertificates\NSDLBO.pfx"

                ' Returns before any certificate loading, so the Finally below has nothing to
                ' reset.
                If Not File.Exists(clientcertificate) Then
                    Return New Tuple(Of Boolean, String)(False, "Certificate file not found - " & clientcertificate)

                End If

                Logger.WriteLog(LogCategory.DebugData, "lcnsdlbocertpsw" & clientcertificate)

                ' MachineKeySet keeps the private key in the machine store, so signing does not
                ' depend on a loaded user profile.
                clientCert = New X509Certificate2(clientcertificate, lcnsdlbocertpsw, X509KeyStorageFlags.MachineKeySet Or X509KeyStorageFlags.Exportable)

                Logger.WriteLog(LogCategory.DebugData, "lcnsdlbocertpsw" & clientcertificate)

                Dim contentInfo = New System.Security.Cryptography.Pkcs.ContentInfo(dataBytes)
                ' Passing True makes the signature detached. The encoded CMS carries the signature
                ' and certificate data but not the signed URL bytes.
                Dim signedCms = New System.Security.Cryptography.Pkcs.SignedCms(contentInfo, True)
                Dim cmsSigner = New System.Security.Cryptography.Pkcs.CmsSigner(System.Security.Cryptography.Pkcs.SubjectIdentifierType.IssuerAndSerialNumber, clientCert)
                ' Passing False for silent means a missing or inaccessible private key raises an
                ' exception instead of prompting. That exception reaches the Catch below.
                signedCms.ComputeSignature(cmsSigner, False)
                dataBytes = signedCms.Encode()

                ' Return the Base64 encoded signature
                base64Signature = Convert.ToBase64String(dataBytes)
                Logger.WriteLog(LogCategory.DebugData, "Digital Sign Completed " & base64Signature)

            Catch ex As Exception
                Logger.WriteLog(LogCategory.DebugData, "Digital Sign Not Completed " & clientcertificate & vbNewLine & ex.Message)
                base64Signature = String.Empty
                Return New Tuple(Of Boolean, String)(False, "Digital Sign Not Completed " & ex.Message)
            Finally
                ' Runs on success, failure and early return alike, releasing the certificate's key
                ' handle after use.
                If clientCert IsNot Nothing Then clientCert.Reset()
            End Try

            ' The receiver gets the pipe-joined request type, DP id, nonce message, timestamp and
            ' signature. These are the same values placed in the signed string.
            Dim headers As String = RequestType & "|" & NameOfFunction & "|" & message & "|" & currentDateTime & "|" & base64Signature

            Dim NSDLBO_data As String = String.Empty
            Logger.WriteLog(LogCategory.DebugData, "XML Batch Call Started")
            Dim NSDLBO_reply As String = CallUrl(lcnsdlbouploadurl, "", xmlText, "POST", headers)

            ' CallUrl reports transport errors with an "E~" prefix. The text after the prefix
            ' becomes the failure message.
            If NSDLBO_reply IsNot Nothing AndAlso NSDLBO_reply.StartsWith("E~") Then
                Return New Tuple(Of Boolean, String)(False, NSDLBO_reply.Substring(2))
            End If
            ' Wraps the reply in "S~...~E" because ExtractResponseTable expects that framing.
            NSDLBO_data = "S~" + NSDLBO_reply + "~E"

            Dim readxml As New DataTable
            Try
                readxml = ExtractResponseTable(NSDLBO_data)
                If readxml.Rows.Count > 0 Then
                    Dim TransStatus As String = readxml.Rows(0)("TransStatus")
                    ' A TransStatus of "S~" marks an accepted batch. Only then is BatchSequence
                    ' read and stored.
                    If TransStatus = "S~" Then

                        Dim batch_seq As String = readxml.Rows(0)("BatchSequence").ToString.Trim

                        Dim lclstparameteraa As New ArrayList
                        With lclstparameteraa
                            .Add("C_GROUPCODE ~VARCHAR2~IN~26")
                            .Add("C_COMCLTRADE ~VARCHAR2~IN~" & p_comclno)
                            .Add("C_DPID ~VARCHAR2~IN~" & p_dpid)
                            .Add("C_BATCH_SEQUENCE ~VARCHAR2~IN~" & batch_seq)
                            ' The OUT parameter gives the procedure a slot for its result. The
                            ' call reuses PROC_UPLOAD_AUTO, so the procedure must tell this call
                            ' apart by its parameter set.
                            .Add("C_OUTPUT ~VARCHAR2~OUT~0")
                        End With

                        Dim lcstrdivrreturnaa As String
                        If p_calledfromexp Then
                            lcstrdivrreturnaa = cls.p_getdesarray_OCI("PKG_NSDLBO_TRANSACTION.PROC_UPLOAD_AUTO", lclstparameteraa, LogInUserNew.UserName, LogInUserNew.Password, LogInUserNew.ConnectionStrings(0), 1)
                        Else
                            lcstrdivrreturnaa = cls.p_getdesarray_OCI("PKG_NSDLBO_TRANSACTION.PROC_UPLOAD_AUTO", lclstparameteraa, LogInUserNew.UserName, LogInUserNew.Password, LogInUserNew.ConnectionStrings(0), 1, p_oracleconnection)
                        End If

                        ' A failure here is reported after the remote upload has already been
                        ' accepted. The batch exists remotely even though its sequence was not
                        ' recorded.
                        If lcstrdivrreturnaa.Substring(0, 2) <> "S~" Then
                            Return New Tuple(Of Boolean, String)(False, lcstrdivrreturnaa.Substring(2))
                        Else
                            lclstparameteraa.Clear()
                        End If
                        Return New Tuple(Of Boolean, String)(True, "")
                    Else
                        ' On rejection, the response's ERROR column is returned as the message.
                        Dim readxmlerrerrtxt As String = readxml.Rows(0)("ERROR")
                        Return New Tuple(Of Boolean, String)(False, readxmlerrerrtxt)
                    End If

                Else
                    ' An empty response table returns the whole wrapped reply, so the caller sees
                    ' the raw text.
                    Return New Tuple(Of Boolean, String)(False, NSDLBO_data)
                End If
            Catch ex As Exception

                ' Any parse or column error also returns the wrapped reply rather than the
                ' exception message.
                Return New Tuple(Of Boolean, String)(False, NSDLBO_data)
            End Try
        Catch ex As Exception
            ' Catches failures not handled above, such as a missing local file, and logs the
            ' client code with the stack trace.
            Logger.WriteLog(LogCategory.Exception, "Clientcode : " + p_clientcode + vbNewLine + ex.Message & vbNewLine & ex.StackTrace)
            Return New Tuple(Of Boolean, String)(False, "Error while uploading NSDLBO the data " + ex.Message)
        End Try
    End Function


End Class
