' Utility helpers for the WinForms client: parsing delimited text into a DataTable, SHA-256 hex
' hashing, AES-CBC encryption to Base64, applying delimited caption lists to grids and tables,
' copying a grid into a DataTable, and HTTP, WCF-binding and file-upload calls.
' GridViewToDataTable builds its caption string with the same delimiter SetTableCaptions splits
' on, so the two stay paired. SendApiRequest and CreateHttpBinding both register
' CheckServerCertificate on ServicePointManager, which is process-wide and so affects every later
' HTTPS connection. UploadFileOverHttp reads and writes the module-level fields below, so their
' values carry over between calls. Option Compare Text makes string "=" comparisons in this file
' case-insensitive.
Option Compare Text
Imports WindowsApplication1
Imports System.Net
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text
Imports CCMService.Common
Imports System.Net.Http
Imports System.ServiceModel
Imports System.Configuration
Imports DevExpress.XtraEditors

Namespace Global.A
Partial Module [Function]
    ''' <summary>
    ''' Replaced with a fresh instance on every CreateHttpBinding call, which also returns it.
    ''' </summary>
    Public ServiceHttpBinding As BasicHttpBinding
    ''' <summary>
    ''' Compared in UploadFileOverHttp to choose between the query-driven upload and the fixed-URL
    ''' upload.
    ''' </summary>
    Public c7457ad9fea160df7dfdb04bba8169b89 As ce518afb645be3b4b7a64c691bcc35cb6
    ''' <summary>
    ''' Passed as the second argument to cb3efc40e45ffad5f666e90c52d97d08e when UploadFileOverHttp
    ''' looks up the upload address.
    ''' </summary>
    Public ce4dc038864d223403afc3866e268177f As String
    ''' <summary>
    ''' Overwritten with a new random value on each query-driven upload, then appended to that
    ''' query.
    ''' </summary>
    Public c9e1d9eb1ef70a0b2b9ab74a7f540f22d As String

    ''' <summary>
    ''' Runs two passes over the same split rows. The first collects distinct field names in order
    ''' of first appearance so every column exists before any row is filled. The second creates one
    ''' DataRow per segment and sets only the fields that segment contains, so missing fields stay
    ''' DBNull. Any segment whose cells lack the name/value separator at index 1 or later, including
    ''' an empty segment left by a trailing row delimiter, makes the first pass throw.
    ''' </summary>
    Public Function TextToDataTable(ByVal source As String) As DataTable
        Dim dt As New DataTable
        Dim lstRows As String() = Split(source.Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(200229), "").Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(200241), ""), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4948761))
        Dim output As New List(Of String)
        For Each itemRows As String In lstRows
            Dim lstCols As String() = Split(itemRows.Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4948768), "").Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4948771), ""), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386))
            For Each item As String In lstCols
                Try
                    Dim index As Integer = item.IndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63909))
                    ' The name stops one character short of the separator: with the separator at
                    ' index 5, Substring(0, 4) keeps characters 0 to 3. A separator at index 0 or
                    ' absent (-1) gives a negative length and throws, which goes to the Catch
                    ' below.
                    Dim fieldname As String = item.Substring(0, index - 1).Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127699), "")
                    ' List.Contains compares exactly, so duplicates are checked on the untrimmed
                    ' name; trimming happens only when the column is created.
                    If output.Contains(fieldname) = False Then
                        output.Add(fieldname)
                    End If
                Catch ex As Exception
                    ' Logs the whole source text with the error, then throws a new exception
                    ' naming only the failing cell; the original exception is not attached.
                    Logger.WriteLog(LogCategory.Err, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608473) & source & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1930376) & ex.Message & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1930383) & ex.StackTrace)
                    Throw New Exception(String.Format(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4948774), item))
                End Try
            Next
        Next
        'Add Fields
        For Each item As String In output
            ' Column order is the order in which names first appeared across all rows.
            dt.Columns.Add(item.Trim)
        Next
        'Add row
        For Each itemRows As String In lstRows
            Dim lstCols As String() = Split(itemRows.Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4948768), "").Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4948771), ""), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4386))
            Dim row As DataRow = dt.NewRow
            For index As Integer = 0 To lstCols.Count - 1
                Try
                    Dim ci As Integer = lstCols(index).IndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(63909))
                    Dim fieldname As String = lstCols(index).Substring(0, ci - 1).Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127699), "")
                    ' The value is everything after the separator with the same string removed,
                    ' and is not trimmed. A field repeated within one row overwrites its earlier
                    ' value.
                    Dim value As String = lstCols(index).Substring(ci + 1).Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1127699), "")
                    row(fieldname.Trim) = value
                Catch ex As Exception

                End Try
            Next
            ' Rows are added even when no cell was set, so the row count always equals the number
            ' of split segments.
            dt.Rows.Add(row)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Encoding.Default is the machine's ANSI code page on .NET Framework, so the same non-ASCII
    ''' text can give different hashes on differently configured machines. Each hash byte is
    ''' formatted with the same format string as HashBytesSha256, so the two functions produce
    ''' matching output for the same bytes.
    ''' </summary>
    Public Function HashTextSha256(ByVal text As String) As String
        Dim sha As SHA256 = SHA256.Create()
        Dim inputBytes() As Byte = System.Text.Encoding.Default.GetBytes(text)
        Dim outputBytes() As Byte = sha.ComputeHash(inputBytes)
        Dim sb As New System.Text.StringBuilder()
        For i As Integer = 0 To outputBytes.Length - 1
            sb.Append(outputBytes(i).ToString(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1934546)))
        Next
        Return sb.ToString()
    End Function
    Public Function HashBytesSha256(ByVal data As Byte()) As String
        Dim sha As SHA256 = SHA256.Create()
        Dim outputBytes = sha.ComputeHash(data)
        Dim sb As New System.Text.StringBuilder()
        For i As Integer = 0 To outputBytes.Length - 1
            sb.Append(outputBytes(i).ToString(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1934546)))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' The key is the UTF-8 bytes of keyText, and assigning Key throws CryptographicException
    ''' unless that is 16, 24 or 32 bytes. For example, a 16-character ASCII key gives AES-128,
    ''' while a 20-character key fails.
    ''' </summary>
    Public Function EncryptAesCbc(ByVal plainText As String, ByVal keyText As String) As String
        Dim rijndael As New RijndaelManaged()
        rijndael.Mode = CipherMode.CBC
        rijndael.Padding = PaddingMode.PKCS7
        Dim key() As Byte = System.Text.Encoding.UTF8.GetBytes(keyText)
        rijndael.Key = key
        ' iv(15) declares indices 0 to 15, i.e. 16 bytes, one AES block, all left at zero.
        Dim iv(15) As Byte
        rijndael.IV = iv
        Dim encrypted() As Byte
        Dim encryptor As System.Security.Cryptography.ICryptoTransform = rijndael.CreateEncryptor(rijndael.Key, rijndael.IV)
        Using msEncrypt = New IO.MemoryStream()
            Using csEncrypt = New CryptoStream(msEncrypt, encryptor, System.Security.Cryptography.CryptoStreamMode.Write)
                Using swEncrypt As New StreamWriter(csEncrypt)
                    'Write all data to the stream.
                    swEncrypt.Write(plainText)
                End Using
                ' ToArray is read only after the writer's End Using has closed the CryptoStream.
                ' That close flushes the final PKCS7-padded block, so reading earlier would drop
                ' it.
                encrypted = msEncrypt.ToArray()
            End Using
        End Using
        Return Convert.ToBase64String(encrypted)
    End Function
    ''' <summary>
    ''' Accepts a server certificate only when chain, name and availability checks all passed, the
    ''' same outcome as having no callback.
    ''' </summary>
    Public Function CheckServerCertificate(ByVal sender As Object, ByVal certificate As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        If sslPolicyErrors = SslPolicyErrors.None Then
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Declared without a return type, so it returns Object. It returns False only when the counts
    ''' differ and the view has more than one row, after showing a message. Otherwise it returns
    ''' Nothing, even if the counts differ. With 5 columns, 3 captions and no rows, the first 3
    ''' columns get captions and the last 2 keep theirs.
    ''' </summary>
    Public Function SetGridViewCaptions(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView, ByVal captions As String)
        Dim AllCaption As String = captions
        Dim ArrCaption As String() = Split(AllCaption, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(970285))

        If ArrCaption.Count <> view.Columns.Count Then
            If view.RowCount > 1 Then
                Dim _msg As DialogResult = XtraMessageBox.Show(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3808545))

                Return False
            End If
        End If
        For i As Integer = 0 To Math.Min(view.Columns.Count, ArrCaption.Count) - 1
            view.Columns(i).Caption = ArrCaption(i)
        Next
    End Function

    ''' <summary>
    ''' Same rules as SetGridViewCaptions, applied to DataColumn.Caption and the table's row count.
    ''' </summary>
    Public Function SetTableCaptions(ByVal table As DataTable, ByVal captions As String)
        Dim AllCaption As String = captions
        Dim ArrCaption As String() = Split(AllCaption, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(970285))

        If ArrCaption.Count <> table.Columns.Count Then
            If table.Rows.Count > 1 Then
                Dim _msg As DialogResult = XtraMessageBox.Show(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(3808545))

                Return False
            End If
        End If
        For i As Integer = 0 To Math.Min(table.Columns.Count, ArrCaption.Count) - 1
            table.Columns(i).Caption = ArrCaption(i)
        Next
    End Function
    ''' <summary>
    ''' Copies only visible columns, in view.Columns order, naming each DataColumn after the
    ''' column's FieldName. Values come from GetRowCellValue, using the loop index as the row
    ''' handle.
    ''' </summary>
    Public Function GridViewToDataTable(ByVal view As DevExpress.XtraGrid.Views.Grid.GridView) As DataTable
        Dim dt As New DataTable

        Dim colAdd As Integer = 0
        Dim Ftmp As String = ""

        For c As Integer = 0 To view.Columns.Count - 1
            If view.Columns(c).Visible = True Then
                ' Add() creates an auto-named column that is renamed at once. colAdd tracks its
                ' index in dt, which differs from c once any column is hidden. Two visible columns
                ' with the same FieldName throw DuplicateNameException.
                Dim objCol As DataColumn = dt.Columns.Add()
                Dim sCol As String = view.Columns(c).FieldName.ToString.Trim
                dt.Columns(colAdd).ColumnName = sCol

                If colAdd = 0 Then
                    Ftmp = Ftmp & view.Columns(c).Caption.ToString.Trim
                Else
                    ' The captions are joined with the delimiter SetTableCaptions splits on, so
                    ' the call below normally maps them back one per column. A caption that
                    ' contains the delimiter raises the count and triggers the mismatch path.
                    Ftmp = Ftmp & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(970285) & view.Columns(c).Caption.ToString.Trim
                End If
                colAdd += 1
            End If
        Next


        Dim rowAdd As Integer = 0
        For row As Integer = 0 To view.RowCount - 1
            ' Rows are appended in loop order, so dt.Rows(row) is the row just added.
            dt.Rows.Add()
            For col As Integer = 0 To dt.Columns.Count - 1
                dt.Rows(row)(col) = view.GetRowCellValue(row, dt.Columns(col).ColumnName.ToString)
            Next
        Next
        SetTableCaptions(dt, Ftmp)
        Return dt
    End Function
    ''' <summary>
    ''' Returns the response body as text. On any exception it returns a fixed prefix plus the
    ''' exception message instead of throwing, so callers must check the returned text. The URL is
    ''' the configured base address with path appended, and the header value is a fixed prefix plus
    ''' an app setting.
    ''' </summary>
    Public Function SendApiRequest(ByVal body As String, ByVal path As String)
        Try
            Dim strRet As String
            Dim myProxy As WebProxy = Nothing
            '==Truyen bang HttpClientHandler
            Dim httpClientHandler As New HttpClientHandler
            httpClientHandler.Proxy = myProxy
            '==End Truyen bang HttpClientHandler

            ServicePointManager.ServerCertificateValidationCallback = AddressOf CheckServerCertificate
            ' These ServicePointManager settings are global and stay in force for every later
            ' request in the process.
            ServicePointManager.Expect100Continue = True
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12 Or SecurityProtocolType.Tls13
            Dim url As String = String.Concat(ConfigurationManager.AppSettings(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608546)), path)

            Dim request As HttpWebRequest = WebRequest.Create(url)
            Dim authValue As String = String.Concat(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608561), ConfigurationManager.AppSettings(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608576)))
            request.Method = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1934934)
            request.ContentType = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1934943)
            request.Headers.Add(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2347641), authValue)
            request.Headers.Add(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608595), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(61283))
            Logger.WriteLog(LogCategory.Info, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608610) & url)
            Logger.WriteLog(LogCategory.Info, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608643) & body)
            ' The third log line writes asterisks in place of a value.
            Logger.WriteLog(LogCategory.Info, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608686) & "***")
            Dim bytes As Byte() = Encoding.UTF8.GetBytes(body)
            Logger.WriteLog(LogCategory.Info, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608715) & bytes.Length)
            ' ContentLength must be set before the request stream is opened. Otherwise
            ' HttpWebRequest throws InvalidOperationException.
            request.ContentLength = bytes.Length
            request.GetRequestStream().Write(bytes, 0, bytes.Length)
            request.GetRequestStream().Close()
            Using response As WebResponse = request.GetResponse()
                Using stream As Stream = response.GetResponseStream()
                    Using reader As New StreamReader(stream, System.Text.Encoding.UTF8)
                        ' The response is always decoded as UTF-8, whatever charset the server
                        ' declares.
                        Dim responseText As String = reader.ReadToEnd
                        strRet = responseText
                    End Using
                End Using
            End Using
            Return strRet
        Catch ex As Exception
            Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608750) & ex.Message
        End Try
    End Function
    ''' <summary>
    ''' The size limits are set to Int32.MaxValue and every timeout to 24 hours. Transport security
    ''' means the endpoint must use https. On any exception this returns Nothing, but the shared
    ''' field keeps whatever had been assigned so far.
    ''' </summary>
    Public Function CreateHttpBinding() As BasicHttpBinding
        Try
            ServiceHttpBinding = New BasicHttpBinding
            ServiceHttpBinding.MaxReceivedMessageSize = 2147483647
            ServiceHttpBinding.ReaderQuotas.MaxArrayLength = 2147483647
            ServiceHttpBinding.ReaderQuotas.MaxStringContentLength = 2147483647
            ServiceHttpBinding.MaxBufferSize = 2147483647
            ServiceHttpBinding.OpenTimeout = TimeSpan.FromHours(24)
            ServiceHttpBinding.CloseTimeout = TimeSpan.FromHours(24)
            ServiceHttpBinding.ReceiveTimeout = TimeSpan.FromHours(24)
            ServiceHttpBinding.SendTimeout = TimeSpan.FromHours(24)
            ServiceHttpBinding.TransferMode = System.ServiceModel.TransferMode.StreamedResponse
            ServicePointManager.ServerCertificateValidationCallback = AddressOf CheckServerCertificate
            ServiceHttpBinding.Security.Mode = BasicHttpSecurityMode.Transport
            Return ServiceHttpBinding
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Builds a URL from three app settings and the four arguments in the order value1, value3,
    ''' value2, value4. It appends that URL plus a line-ending string to a file under the
    ''' application base directory, sends the request, and reads the response, which is then
    ''' discarded. Every exception is swallowed, so callers get no sign of failure.
    ''' </summary>
    Public Sub c3402b324f36d6a55026d38fcb206d9a6(ByVal value1 As String, ByVal value2 As String, ByVal value3 As String, ByVal value4 As String)
        Dim urlBase As String = ConfigurationManager.AppSettings(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608803))
        Dim urlPart2 As String = ConfigurationManager.AppSettings(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608826))
        Dim urlPart3 As String = ConfigurationManager.AppSettings(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608851))

        Try

            Dim url As String = String.Empty
            url = urlBase + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608876) + urlPart2 + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608963) + urlPart3 + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6608984) + value1 + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609003) + value3 + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609135) + value2 + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609154) + value4
            Dim logPath As String = AppDomain.CurrentDomain.BaseDirectory + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609175)
            File.AppendAllText(logPath, url & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67339))
            Dim request As HttpWebRequest = WebRequest.Create(url)
            request.Method = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609208)
            request.ContentType = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1934943)
            Using response As WebResponse = request.GetResponse()
                Using stream As Stream = response.GetResponseStream()
                    Using reader As New StreamReader(stream)
                        Dim output As String = reader.ReadToEnd()
                    End Using
                End Using
            End Using

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Returns True once an upload call completes. A missing file throws into the outer Catch,
    ''' which reports the error and returns False. The result of cdb59a95b25eccd1edf414761257acd0c
    ''' is not checked, so the upload proceeds either way.
    ''' </summary>
    Public Function UploadFileOverHttp(ByVal folderPath As String, ByVal fileName As String) As Boolean
        Try
            Dim query As String = ""
            If System.IO.File.Exists(System.IO.Path.Combine(folderPath, fileName)) = False Then

                Throw New Exception(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609219))
            End If
            Dim targetPath As String = System.IO.Path.Combine(folderPath, fileName & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1938736))
            Dim converted As Boolean = cdb59a95b25eccd1edf414761257acd0c(System.IO.Path.Combine(folderPath, fileName), targetPath)
            If c7457ad9fea160df7dfdb04bba8169b89 = ce518afb645be3b4b7a64c691bcc35cb6.cf7792d46ccf04e20d83896fece72c952 Then
                query = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609264)
                ' Rnd returns a Single in [0, 1), so this is text such as "0.7055475".
                c9e1d9eb1ef70a0b2b9ab74a7f540f22d = CStr(Rnd())
                query = query + ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) + c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                Logger.WriteLog(LogCategory.Info, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & query)
                query = CommonCryptoEngine.EncryptSql(query, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
                Dim dt As DataTable = cb3efc40e45ffad5f666e90c52d97d08e(query, ce4dc038864d223403afc3866e268177f)
                Dim uploadUrl As String
                If dt IsNot Nothing Then
                    If dt.Rows.Count > 0 Then
                        ' IIf evaluates both branches, and under Option Compare Text the "=" test
                        ' ignores case. If dt is Nothing or has no rows, uploadUrl stays Nothing
                        ' and the Replace call below throws, ending in the outer Catch with False.
                        uploadUrl = IIf(Trim(dt.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1944982))) = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38035), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38035), Trim(dt.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1944982))))
                    End If
                End If
                Logger.WriteLog(LogCategory.Info, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1945034) & uploadUrl)
                uploadUrl = uploadUrl.Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5743831), "")
                c8b568319c672c6bb7ca500c361a274f5.RemoteServiceClient = New c8b568319c672c6bb7ca500c361a274f5().CreateRemoteClient(ConfigurationManager.AppSettings(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609446)))


                Dim client As New System.Net.WebClient
                client.Headers.Add(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4943665), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5486550))
                Try
                    Dim responseBytes As Byte() = client.UploadFile(uploadUrl, System.IO.Path.Combine(folderPath, fileName)) 'Upload lên
                    Logger.WriteLog(LogCategory.Info, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609465))
                    Return True

                Catch ex As Exception
                    ' After the message box, execution leaves the If and reaches End Function, so
                    ' the function returns Boolean's default, False.
                    Dim result As System.Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show(ex.Message)
                End Try

            Else
                ' Uses the shared FileUploadUrl instead of a database lookup. Upload errors here
                ' are not caught locally and go to the outer Catch.
                query = c8b568319c672c6bb7ca500c361a274f5.FileUploadUrl
                Using client As New System.Net.WebClient
                    client.Headers.Add(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4943665), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5486550))
                    Dim responseBytes As Byte() = client.UploadFile(query, System.IO.Path.Combine(folderPath, fileName)) 'Upload lên
                    Dim responseText As String = Encoding.UTF8.GetString(responseBytes)
                    Logger.WriteLog(LogCategory.Info, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6609536) & responseText)
                End Using

                Return True
            End If

        Catch ex As Exception
            ' Reports the exception with no second argument, then signals failure to the caller.
            ReportException(ex, Nothing)
            Return False
        End Try
    End Function


End Module
End Namespace
