' A form that signs a user ID and PAN pair with a certificate from a PFX or P12 file, posts it to
' an HTTPS service and shows the reply. The browse handler fills the path box through the main
' form's shared file dialog. The verify handler reads that path and the password, passes the ASCII
' bytes of "userID|PAN" to Sign, and sends the Base64 signature, URL-encoded, as CertSign beside
' the same text as info. The server certificate callback accepts a connection only when TLS
' reports no policy errors.
Option Compare Text

Imports System.IO
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Web

Public Class frmPanVerifyWithPfx
    Private Sub cmdbrowseFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdbrowseFile.Click
        frmMain.Cmdlg.Filter = "ALL supported Files (*.pfx;*.p12)|*.pfx;*.p12|" & "Personal Information Exchange Files (*.pfx)|*.pfx|Private Information Exchange Files (*.p12)|*.p12"
        frmMain.Cmdlg.Title = "Select File to Import"
        If frmMain.Cmdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' An empty file name leaves the path box unchanged.
            If frmMain.Cmdlg.FileName = "" Then
                Exit Sub
            Else
                ctxtpfxfilepath.Text = frmMain.Cmdlg.FileName
            End If
        End If
    End Sub

    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        ' A blank path or wrong password makes this constructor throw, and nothing here catches
        ' it.
        Dim certificate As New System.Security.Cryptography.X509Certificates.X509Certificate2(ctxtpfxfilepath.Text, ctxtPassword.Text)

        Dim ascEncoding As New ASCIIEncoding

        ' The trimmed values are joined by a pipe, so " AB12 " and "XYZ" become "AB12|XYZ", the
        ' same text that is sent unsigned in info; ASCII turns any non-ASCII character into "?".
        Dim postData As Byte() = ascEncoding.GetBytes(ctxtUserID.Text.Trim + "|" + ctxtPAN.Text.Trim)
        Dim signedData As Byte() = Sign(postData, certificate)
        Dim verifySignature As String = Convert.ToBase64String(signedData)

        Dim utfEncoding As New UTF8Encoding
        Dim builder As New StringBuilder()
        builder.Append("info=" + ctxtUserID.Text.Trim + "|" + ctxtPAN.Text.Trim)
        ' Base64 can contain "+", "/" and "=", which a form body would misread, so the signature
        ' is URL-encoded.
        builder.Append("&CertSign=" + HttpUtility.UrlEncode(verifySignature))
        Dim postDataEnc As Byte() = utfEncoding.GetBytes(builder.ToString())

        ' create web request 
        Dim request As HttpWebRequest = WebRequest.Create("https://txnsvcs.pan.nsdl.co.in/NsdlIITPSWebOnline/sof/panTransaction.htm")
        request.Method = "POST"

        request.ContentType = "application/x-www-form-urlencoded"

        ' The length must match the bytes written below and must be set before the request stream
        ' is opened.
        request.ContentLength = postDataEnc.Length

        ' ServicePointManager holds this callback for the whole process, so it also applies to
        ' later requests made anywhere in the application.
        ServicePointManager.ServerCertificateValidationCallback = New RemoteCertificateValidationCallback(AddressOf AcceptAllCertifications)

        Dim dataStream As Stream = request.GetRequestStream()

        dataStream.Write(postDataEnc, 0, postDataEnc.Length)

        Console.WriteLine("Proxy Response:")
        ' get response from verification request
        Dim webResponse As HttpWebResponse = request.GetResponse()

        Dim dataStream1 As Stream = webResponse.GetResponseStream()
        Dim reader As New StreamReader(dataStream1)
        Console.WriteLine("ITPS WebOnline Response:")
        Dim responseString As String = reader.ReadToEnd()
        ctxtresponse.Text = responseString
        reader.Close()
        webResponse.Close()
        dataStream.Close()
    End Sub
    ''' <summary>
    ''' Builds a CMS signature over the data using the certificate's private key and returns the
    ''' encoded message.
    ''' </summary>
    Public Shared Function Sign(ByVal data As Byte(), ByVal certificate As X509Certificate2) As Byte()
        If (data Is Nothing) Then
            Throw New ArgumentNullException("WHM_FILE_DATA_NULL")
        ElseIf (certificate Is Nothing) Then
            Throw New ArgumentNullException("WHM_CERTIFICATE_NULL")
        End If

        Dim certContent As New ContentInfo(data)
        ' Passing False makes the signature attached, so the encoded output carries the signed
        ' data as well as the signature.
        Dim signedCMS As New SignedCms(certContent, False)

        ' The SubjectIdentifierType property is dependent on the signer certificate.
        Dim signer As New CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, certificate)

        ' Sign the file and get the final signature
        signedCMS.ComputeSignature(signer)
        Return signedCMS.Encode()
    End Function

    Public Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As System.Security.Cryptography.X509Certificates.X509Certificate, ByVal chain As System.Security.Cryptography.X509Certificates.X509Chain, ByVal sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        ' Any chain or name error rejects the connection, so the request calls in btnVerify_Click
        ' throw.
        If sslPolicyErrors = Net.Security.SslPolicyErrors.None Then
            Return True
        Else
            Return False
        End If
    End Function
End Class
