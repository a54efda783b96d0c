' Registers an account for automated processing by proving a certificate to a remote service,
' uploading certificate data, polling for the transaction outcome, and then recording the
' signature through a command service. processAccount runs these steps in a fixed order. First it
' trades a signed check string for a JWT. It then reads the certificate file and a stored SCOPE
' blob, posts a multipart form, polls a check endpoint for about 30 seconds, and on approval calls
' ExecuteCmd with MODE=SIGNATURE. The URL, key and settings fields are read by processAccount, so
' they need values before it runs. Option Compare Text makes every = string comparison below
' case-insensitive.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Imports WindowsApplication1.CAPI
Imports DevExpress.XtraEditors
Imports CCMService
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmAutoProcessAccount
    Inherits XtraForm


#Region "DECLARE VARIABLES"
    ''' <summary>
    ''' Upload endpoint for the multipart form; the polling URL is derived from it by removing
    ''' "fileupload".
    ''' </summary>
    Dim _APIURL_Doc As String
    ''' <summary>
    ''' Joined into the first check string, between the caller's serial and the app signature.
    ''' </summary>
    Dim _certSerial As String
    Dim _APIURL As String
    ''' <summary>
    ''' Key passed to every CheckSiganatureApp call in processAccount.
    ''' </summary>
    Dim _secretKey As String
    Dim _APIURL_Aut As String
    ''' <summary>
    ''' Supplies the account row whose SCOPE blob is sent with the upload.
    ''' </summary>
    Dim _mcs As clsMasterClientsetting
#End Region

#Region "FUNCTION"
    ''' <summary>
    ''' Returns True with an empty message only when polling reports approval and ExecuteCmd answers
    ''' with a code starting "00". Every other path returns False with a message. Any exception is
    ''' logged with userName and turned into a False result, so callers get a tuple instead of an
    ''' error.
    ''' </summary>
    Private Function processAccount(ByVal userName As String, ByVal lsConnect As String, ByVal serialCert As String,
                                   ByVal typeCert As String, ByVal dbConn As OracleConnection) As Tuple(Of Boolean, String)
        Dim res As Tuple(Of Boolean, String) = Nothing
        Dim _lstFile As String
        Try
            Dim _certUser As String = String.Empty
            Logger.WriteLog(LogCategory.DEBUG, "+++IMPORT_FILE_PDF_XNK+++")
            Dim _CheckApp As String = String.Empty
            Dim _SiganatureApp As String
            _SiganatureApp = CheckSiganatureApp(_APIURL, _secretKey)
            ' With serialCert "A1", _certSerial "B2" and app signature S, this gives
            ' "A1*@_@*B2*@_@*S*@_@*". The plain string goes as the CallUrl body, and its SHA-256
            ' hash, signed again, goes in the hashvalue header.
            Dim _strCheck As String = "" & serialCert & "*@_@*" & _certSerial & "*@_@*" & _SiganatureApp & "*@_@*"
            Dim _HashValue As String
            _HashValue = SHA256Encode(_strCheck)
            Dim _hashValueApp As String
            _hashValueApp = CheckSiganatureApp(_HashValue, _secretKey)
            Dim _SiganatureServer As String = _hashValueApp

            ' The reply is wrapped in GET_P= and EOF_P= markers before FILL_DataTableByXML parses
            ' it. A result without a RESULT_CODE column is shown and returned verbatim.
            _CheckApp = "GET_P=" & CallUrl(_APIURL_Aut, "", _strCheck, "hashvalue", _SiganatureServer) & "EOF_P="
            Logger.WriteLog(LogCategory.DEBUG, "+++IMPORT_FILE+++" & _CheckApp)
            Dim _dtCheckApp As New DataTable
            _dtCheckApp = FILL_DataTableByXML(_CheckApp)
            Dim _errStr As String = String.Empty
            If _dtCheckApp.Columns.Contains("RESULT_CODE") Then
                Dim _codeStr As String = _dtCheckApp.Rows(0)("RESULT_CODE").ToString
                Logger.WriteLog(LogCategory.DEBUG, "+++CertificateUser+++" & _codeStr & vbTab)
                Dim _resStr As String = _dtCheckApp.Rows(0)(0).ToString & "" & _dtCheckApp.Rows(0)(1).ToString
                Logger.WriteLog(LogCategory.DEBUG, "+++Result+++" & _resStr & "" & _codeStr)
                ' Only code "00" counts as success here. The JWT it returns is kept in _certUser
                ' for the upload headers and the polling signature.
                Select Case _dtCheckApp.Rows(0)("RESULT_CODE").ToString.Trim.ToLower
                    ' thanh công
                    Case "00"
                        _certUser = _dtCheckApp.Rows(0)("JWT").ToString
                    Case Else
                        _errStr = _dtCheckApp.Rows(0)("RESULT_DES").ToString
                        MessageBox.Show("Chưa đăng ký chữ ký số: " & _errStr)
                        Return New Tuple(Of Boolean, String)(False, "Chưa đăng ký chữ ký số: " & _errStr)
                End Select
            Else
                MessageBox.Show("Chưa đăng ký chữ ký số: " & _CheckApp)
                Return New Tuple(Of Boolean, String)(False, "Chưa đăng ký chữ ký số: " & _CheckApp)
            End If

            Dim byteCert As Byte()
            Dim _chuoidaTrang As String
            ' typeCert is a file name appended to CAPI.PathFileCaKy. The same file is read again
            ' as text below to build certdata.
            byteCert = File.ReadAllBytes(CAPI.PathFileCaKy & "" & typeCert)
            _chuoidaTrang = FileByteToBase64String(byteCert)

            Dim _valueScope As Object
            Dim _dsScope As New DataTable
            ' Mode 11 lookup keyed by lsConnect. An empty result means the account is not
            ' activated, and the method stops before any upload.
            _valueScope = _mcs.getAutoProcessAccount(Fields_getAutoProcessAccount, 11, "", "", "", "", lsConnect, "", "", "", "", ACCOUNT15)
            _dsScope = FillDataTable(_valueScope, ACCOUNT15)
            Dim _bytes() As Byte

            If _dsScope.Rows.Count > 0 Then
                ' The first row's SCOPE bytes are base64-encoded for the SCOPE header.
                _bytes = _dsScope.Rows(0)("SCOPE")
                If _bytes.Length > 0 Then
                    _lstFile = FileByteToBase64String(_bytes)
                End If
            Else
                Logger.WriteLog(LogCategory.DEBUG, "Tài khoản chưa được kích hoạt")
                Return New Tuple(Of Boolean, String)(False, "Tài khoản chưa được kích hoạt")
            End If

            '***************************************************************
            Dim _strCertData As String = FileByteToBase64String(byteCert)
            Dim _strCertSerial As String = CheckSiganatureApp(_strCertData, _secretKey)

            Dim cardInfo As Boolean = False

            ' ký card info
            Dim signCardInfo As String

            ' When enabled, this branch finds a certificate by serial in the default store. It
            ' builds a detached CMS signature over the certificate bytes and sends it
            ' base64-encoded as sigL10C. Finding no certificate makes _foundCerts(0) throw, which
            ' the outer Catch reports.
            If cardInfo Then

                Dim cschilkatCert As String
                cschilkatCert = String.Empty
                Dim _bytesData As Byte() = byteCert
                Dim _xCerExport As X509Certificate2
                _xCerExport = New X509Certificate2
                Dim _store As New X509Store
                _store.Open(OpenFlags.ReadOnly)
                Dim _certs As X509Certificate2Collection = _store.Certificates
                Dim _foundCerts As X509Certificate2Collection = _certs.Find(X509FindType.FindBySerialNumber, cschilkatCert, False)
                _xCerExport = _foundCerts(0)
                Dim _content As New ContentInfo(_bytesData)
                Dim _signedCms As New SignedCms(_content, True)
                Dim _signer As New CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, _xCerExport)
                _signedCms.ComputeSignature(_signer, False)
                _bytesData = _signedCms.Encode()
                signCardInfo = Convert.ToBase64String(_bytesData)
            Else
                signCardInfo = String.Empty
            End If


            Dim _Date As Date = Now
            ' 14 zero-padded digits on a 24-hour clock. The same value feeds the signed input and
            ' the datetime field, so both must use this one variable.
            Dim _strDateTime As String = _Date.ToString("yyyyMMddHHmmss")

            Dim _strSign As String
            Dim _strPin As String

            _strSign = String.Empty
            _strPin = lsConnect
            _strSign = File.ReadAllText(CAPI.PathFileCaKy & "" & typeCert)
            ' Removing the PEM markers leaves only the base64 body, with its line breaks, for
            ' certdata and the signed input.
            _strSign = _strSign.Replace("-----BEGIN CERTIFICATE-----", "").Replace("-----END CERTIFICATE-----", "")


            ' Timestamp, lsConnect and certificate body are joined, hashed with SHA-256 and
            ' signed. The result travels as the hashvalue header next to the JWT.
            Dim _input As String = "" & _strDateTime & "*@_@*" & lsConnect & "*@_@*" & _strSign & "YOUR_SECRET_KEY"
            Dim _SiganatureAppZ As String
            Dim _hs As String
            _hs = SHA256Encode(_input)
            _SiganatureAppZ = CheckSiganatureApp(_hs, _secretKey)

            _SiganatureServer = _certUser & "*@_@*" & _SiganatureAppZ & "*@_@*" & _lstFile

            Dim _Data As String = String.Empty

            _Data = _strDateTime & "" & _strSign & "*@_@*"


            ' Headers carry username, JWT, signature and SCOPE. Form parts carry datetime, an
            ' empty path, lsConnect as l10n, certdata and sigL10C. The part names include literal
            ' quote characters.
            Dim client As System.Net.Http.HttpClient = New System.Net.Http.HttpClient
            Dim _FormData As System.Net.Http.MultipartFormDataContent = New System.Net.Http.MultipartFormDataContent
            client.DefaultRequestHeaders.Add("username", "YOUR_API_USERNAME")
            client.DefaultRequestHeaders.Add("JWT", _certUser)
            client.DefaultRequestHeaders.Add("hashvalue", _SiganatureAppZ)
            client.DefaultRequestHeaders.Add("SCOPE", _lstFile)
            _FormData.Add(New System.Net.Http.StringContent(_strDateTime), """datetime""")
            _FormData.Add(New System.Net.Http.StringContent(""), """path""")
            _FormData.Add(New System.Net.Http.StringContent(_strPin), """l10n""")
            _FormData.Add(New System.Net.Http.StringContent(_strSign), """certdata""")
            _FormData.Add(New System.Net.Http.StringContent(signCardInfo), """sigL10C""")

            Dim _Response As System.Net.Http.HttpResponseMessage

            ' .Result blocks the calling thread until the reply arrives. The body is read and
            ' parsed whatever the HTTP status, then response, form and client are disposed.
            _Response = client.PostAsync(_APIURL_Doc, _FormData).Result
            Dim _HttpContent As System.Net.Http.HttpContent = _Response.Content
            Dim _ProcessStatus As String = _HttpContent.ReadAsStringAsync().Result
            _Response.Dispose()
            _FormData.Dispose()
            client.Dispose()

            Logger.WriteLog(LogCategory.DEBUG, "+++IMPORT_FILE+++" & _ProcessStatus)

            Dim _dtProcessStatus As New DataTable
            _dtProcessStatus = FILL_DataTableByXML(_ProcessStatus)
            Dim _ResultFinally As String = String.Empty
            Dim _errStr2 As String = String.Empty
            Dim _Trancode As String = String.Empty
            If _dtProcessStatus.Columns.Contains("RESULT_CODE") Then
                ' thành công
                If _dtProcessStatus.Rows(0)("RESULT_CODE").ToString.Trim = "0" Then
                    _Trancode = _dtProcessStatus.Rows(0)("TRAN_CODE").ToString.Trim
                    ' Tao chuoi kiem tra
                    Dim str As String = "" & _Trancode & "YOUR_SECRET_KEY"
                    Dim SiganatureServer As String
                    Dim h As String
                    h = SHA256Encode(str)
                    SiganatureServer = CheckSiganatureApp(h, _secretKey)
                    _SiganatureServer = _certUser & "*@_@*" & SiganatureServer
                    ' thuc hien goi ham doi chieu
                    Dim _APIURL_Check As String = _APIURL_Doc.Replace("fileupload", "")
                    ' ------------------------------------------------
                    'goi API kiem tra giao dich
                    ' ----------------------------------------------------
                    Dim _isFinished As Boolean = False, _isApproved As Boolean = False
                    Dim _dataSign As String = String.Empty
                    ' Seconds within the current hour. Adding 3600 and taking Mod 3600 keeps the
                    ' elapsed time right across the hour boundary. For example, a start at 59:50
                    ' is 3590 and a check at 00:10 is 10, and (10 - 3590 + 3600) Mod 3600 = 20, so
                    ' polling continues until about 30 seconds have passed.
                    Dim startSec As Integer = (Now.Minute * 60) + Now.Second

                    Do While Not _isFinished And ((((Now.Minute * 60) + Now.Second) - startSec + 3600) Mod 3600 <= 30)
                        ' Each pass calls the service again with no pause between calls.
                        _CheckApp = "GET_P=" & CallUrl(_APIURL_Check, "", str, "hashvalue", _SiganatureServer) & "EOF_P="

                        Logger.WriteLog(LogCategory.DEBUG, "+++IMPORT_FILE_PDF_Result+++" & _CheckApp)
                        _dtProcessStatus = New DataTable
                        _dtProcessStatus = FILL_DataTableByXML(_CheckApp)

                        ' There are four outcomes. RESULT_CODE "0" with TOTAL_ROWS "0" means
                        ' approved, and MTRAN_STATUS is kept as the data to sign. An empty
                        ' TOTAL_ROWS ends polling with the base64 SIGNATURE decoded as UTF-8 text
                        ' as the failure message. Any other TOTAL_ROWS keeps polling, and a
                        ' non-zero code stops with RESULT_DES.
                        If _dtProcessStatus.Rows(0)("RESULT_CODE").ToString.Trim = "0" Then
                            If _dtProcessStatus.Rows(0)("TOTAL_ROWS").ToString.Trim = "0" Then
                                _isFinished = True
                                _isApproved = True
                                _dataSign = _dtProcessStatus.Rows(0)("MTRAN_STATUS").ToString()
                            ElseIf _dtProcessStatus.Rows(0)("TOTAL_ROWS").ToString.Trim = "" Then
                                ' du lieu
                                Dim byteSign As Byte() = Convert.FromBase64String(_dtProcessStatus.Rows(0)("SIGNATURE").ToString())
                                _ResultFinally = System.Text.Encoding.UTF8.GetString(byteSign) 'base64String
                                'finished
                                _isFinished = True
                                _isApproved = False
                            Else
                                _isFinished = False
                            End If
                        Else
                            _isFinished = True
                            _isApproved = False
                            _ResultFinally = _dtProcessStatus.Rows(0)("RESULT_DES").ToString.Trim
                        End If
                    Loop

                    ' Leaving the loop unfinished means the window ran out, which gives the
                    ' timeout message.
                    If _isFinished Then
                        If _isApproved Then
                            Dim LstParams As New ArrayList
                            Dim _resCmd As String
                            With LstParams
                                ' Parameters are KEY=VALUE strings, and PIN is sent empty.
                                ' ExecuteCmd's reply starts with a two-character code. "00" means
                                ' success; otherwise the rest is the message, so "05Bad pin"
                                ' returns (False, "Bad pin"). A reply shorter than two characters
                                ' throws and is caught below.
                                Dim lngModeIndex As Int32 = .Add("MODE=SIGNATURE")
                                .Add("LSCONNECT=" & lsConnect)
                                .Add("SN=" & serialCert)
                                .Add("DATA=" & _dataSign)
                                Dim lngAddedIndex As Int32 = .Add("PIN=")
                            End With
                            _resCmd = ExecuteCmd("", LstParams, ConnectServiceName, ConnectServicePass, ConnectServicePath(0), 1, dbConn)
                            If Not _resCmd.Substring(0, 2) = "00" Then
                                Return New Tuple(Of Boolean, String)(False, _resCmd.Substring(2))
                            Else
                                LstParams.Clear()
                                Return New Tuple(Of Boolean, String)(True, "")
                            End If
                        Else
                            Return New Tuple(Of Boolean, String)(False, _ResultFinally)
                        End If
                    Else
                        Return New Tuple(Of Boolean, String)(False, "Quá thời gian chờ")
                    End If
                Else
                    _errStr2 = _dtProcessStatus.Rows(0)("RESULT_DES").ToString.Trim
                    Return New Tuple(Of Boolean, String)(False, _errStr2)
                End If
            Else
                Return New Tuple(Of Boolean, String)(False, _ProcessStatus)
            End If
        Catch ex As Exception
            Logger.WriteLog(LogCategory.ERRO, "ERROR processAccount in [" & userName & "]: " & ex.Message & "" & ex.StackTrace)
            Return New Tuple(Of Boolean, String)(False, "Lỗi đăng ký: " & ex.Message)
        End Try
        Return res
    End Function
#End Region

#Region "HO TRO KY SO"
    ''' <summary>
    ''' Encrypts ASCII text with AES in ECB mode and returns base64. The 32-byte key is the SHA-256
    ''' hash of the ASCII password, with its first 16 bytes copied at offsets 0 and 15. Characters
    ''' outside ASCII become '?' before encryption. Any failure returns the input unchanged, so
    ''' callers cannot tell ciphertext from a failed call by type alone.
    ''' </summary>
    Public Function AES_Encrypt(ByVal input As String, ByVal pass As String) As String
        Dim AES As New RijndaelManaged
        Dim Hash_AES As New SHA256CryptoServiceProvider
        Dim encrypted As String = String.Empty
        Try
            Dim hash(31) As Byte
            Dim temp As Byte() = Hash_AES.ComputeHash(System.Text.Encoding.ASCII.GetBytes(pass))
            Array.Copy(temp, 0, hash, 0, 16)
            Array.Copy(temp, 0, hash, 15, 16)
            AES.Key = hash
            AES.Mode = CipherMode.ECB
            Dim DESEncrypter As ICryptoTransform = AES.CreateEncryptor
            Dim Buffer As Byte() = System.Text.Encoding.ASCII.GetBytes(input)
            encrypted = Convert.ToBase64String(DESEncrypter.TransformFinalBlock(Buffer, 0, Buffer.Length))
            Return encrypted
        Catch ex As Exception
            Return input
        End Try
    End Function
#End Region

#Region "SETTING"
    ''' <summary>
    ''' Opens the settings dialog only when checkFormInput accepts the given pair. It then calls
    ''' setAPISetting whatever the dialog result, so settings reload even after Cancel. Errors are
    ''' shown to the user through ShowErrorMessage.
    ''' </summary>
    Private Sub showSettingAutoProcess()
        Try
            Dim xt As String = "UID:=4ERTY98RTYI8I9YU"
            Dim xr As String = ""

            If Not checkFormInput(xt, xr) Then
                Exit Sub
            End If
            Dim frm As New frmAutoProcessSetting
            frm.StartPosition = FormStartPosition.CenterScreen
            Dim dlr As DialogResult = frm.ShowDialog
            setAPISetting()
        Catch ex As Exception
            ShowErrorMessage(ex, Me)
        End Try
    End Sub
#End Region

End Class
