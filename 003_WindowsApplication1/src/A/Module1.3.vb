' Builds signature markup for reports, checks approval records to decide whether an approver's
' signature should show, copies pages from an existing PDF into an iTextSharp document, and reads
' a remote file's Last-Modified header. The two markup builders read module-wide state:
' g_tenNguoiKy for the name, collectData(16) and isDTTheoLo to suppress output, and g_configakb to
' pick the image source. The two approval checks use g_loaiDienTu to decide whether the SQL gets
' an extra dddt_id condition and is encrypted before it reaches the data layer, and on that path
' they overwrite g_ngday. Option Compare Text makes every string "=", Select Case and InStr
' comparison here case-insensitive.
Option Compare Text

Imports WindowsApplication1
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography
Imports DevExpress.XtraReports.UI
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports ZENSATRO
Imports System.Net
Imports CCMService.Common

Namespace Global.A
Partial Module Module1
    ''' <summary>
    ''' Signer name, trimmed into every non-empty snippet, so it must not be Nothing when either
    ''' builder produces output.
    ''' </summary>
    Public g_tenNguoiKy As String
    Public collectData As Collection
    Public g_configakb As String
    ''' <summary>
    ''' When True, both drawChu and drawChu2 return an empty string.
    ''' </summary>
    Public isDTTheoLo As Boolean
    ''' <summary>
    ''' CoHienChuKy takes the encryption path when this equals 1, while KiemTraChuKyCanBo takes it
    ''' when this equals "0".
    ''' </summary>
    Public g_loaiDienTu As String
    ''' <summary>
    ''' Overwritten with a random value by each approval check that takes the encryption path.
    ''' </summary>
    Public g_ngday As String
#Region "Chữ ký số"
    ''' <summary>
    ''' Returns a stretched 1.6in image, the bold signer name and four &lt;/wbr&gt; tags. For status
    ''' "1092823" each recognised g_configakb value picks a ChuKy.aspx URL with its own op and an
    ''' empty Name, and any other value falls back to duongdan. The other three listed statuses use
    ''' duongdan and add "&lt;br /&gt;". Any unlisted status returns an empty string.
    ''' </summary>
    Function drawChu(ByVal duongdan As Object, ByVal tinhtrangchuky As Object) As String
        ' Or does not short-circuit, so collectData(16) is read even when isDTTheoLo is True, and
        ' the 1-based Collection must hold at least 16 items.
        If collectData(16) = "1099802" Or isDTTheoLo Then
            'dt nhanh khong quan tam kys
            Return ""
        End If

        Dim s As String = String.Empty

        Select Case tinhtrangchuky
            Case "1092823" 'vip

                If g_configakb = "AVB" Then
                    s = "<image1 ImageUrl=""~/ChuKy.aspx?op=avb&Name="" "
                    s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                    s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                    s &= "</wbr></wbr></wbr></wbr>"
                ElseIf g_configakb = "MB" Then
                    s = "<image1 ImageUrl=""~/ChuKy.aspx?op=mb&Name="" "
                    s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                    s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                    s &= "</wbr></wbr></wbr></wbr>"
                ElseIf g_configakb = "SHB" Then
                    s = "<image1 ImageUrl=""~/ChuKy.aspx?op=shb&Name="" "
                    s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                    s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                    s &= "</wbr></wbr></wbr></wbr>"
                ElseIf g_configakb = "MB_Rieng" Then
                    s = "<image1 ImageUrl=""~/ChuKy.aspx?op=MB_Rieng&Name="" "
                    s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                    s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                    s &= "</wbr></wbr></wbr></wbr>"
                ElseIf g_configakb = "ACB" Then
                    s = "<image1 ImageUrl=""~/ChuKy.aspx?op=acb&Name="" "
                    s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                    s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                    s &= "</wbr></wbr></wbr></wbr>"
                ElseIf g_configakb = "TPBank" Then
                    s = "<image1 ImageUrl=""~/ChuKy.aspx?op=tpbank&Name="" "
                    s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                    s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                    s &= "</wbr></wbr></wbr></wbr>"
                Else
                    s = "<image1 ImageUrl=""" & duongdan & """ "
                    s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                    s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                    s &= "</wbr></wbr></wbr></wbr>"
                End If

            Case "1161228" 'vip
                s = "<image1 ImageUrl=""" & duongdan & """ "
                s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                s &= "</wbr></wbr></wbr></wbr>"
                s &= "<br />"
            Case "1157915"
                s = "<image1 ImageUrl=""" & duongdan & """ "
                s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                s &= "</wbr></wbr></wbr></wbr>"
                s &= "<br />"
            Case "1159618"
                s = "<image1 ImageUrl=""" & duongdan & """ "
                s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
                s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
                s &= "</wbr></wbr></wbr></wbr>"
                s &= "<br />"
        End Select
        Return s
    End Function
    ''' <summary>
    ''' Always uses duongdan. It reads tinhtrangchuky.Value and dienghinha.Text through late
    ''' binding, so callers must pass objects that expose those members.
    ''' </summary>
    Function drawChu2(ByVal duongdan As Object, ByVal tinhtrangchuky As Object, ByVal dienghinha As Object) As String
        If collectData(16) = "1099802" Or isDTTheoLo Then
            'dt nhanh khong quan tam kys
            Return ""
        End If

        Dim s As String = String.Empty

        s = "<image1 ImageUrl=""" & duongdan & """ "
        s &= "Stretch=""true"" SizeMode=""Stretch"" Width=""1.6in"" Height=""1.6in"" />"
        s = s & "<font Name=""UVnTime,Bold"" Size=""13"">" & g_tenNguoiKy.Trim() & "</font>"
        s &= "<font Name=""UVnTime,Bold"" Size=""13"">" & Trim(tinhtrangchuky.Value) & "</font>"
        ' InStr returns 0 when "<br" is absent. When it is present, the text is inserted raw after
        ' a line break so its own breaks survive; otherwise the text is wrapped in the bold font.
        If InStr(dienghinha.Text, "<br") > 0 Then
            s &= "<br />" & dienghinha.Text & ""
        Else
            s &= "<font Name=""UVnTime,Bold"" Size=""13"">" & dienghinha.Text & "</font>"
        End If
        s &= "</wbr></wbr></wbr></wbr>"

        Return s
    End Function

#End Region
#Region "Chu ky so moi"

#Region "Chu ky so"

    ''' <summary>
    ''' Returns False only when GetRecord returns the exact not-found message. Any other result,
    ''' including an error text, counts as True.
    ''' </summary>
    Public Function CoHienChuKy(ByVal iThutu As Integer) As Boolean ' kiem tra xem can bo ky co can hien chu ky hay k
        Dim bkq As Boolean = True
        Dim strWhere As String = ""
        Dim strSQL As String = "Select * from Hdtu_nguoiduyet where giaodich_id=" & iThutu
        Dim val As New WindowsApplication1.clsValidate, kq As String
        If g_loaiDienTu = 1 Then
            ' A random value in [0,1) is appended as a dddt_id condition, and the plain query is
            ' logged before encryption.
            g_ngday = Rnd()
            strSQL += " and dddt_id='" & g_ngday
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Get thông tin dữ liệu đã mã hóa của kysotu = " & strSQL)
            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "YOUR_SQL_KEY")
        End If
        kq = val.GetRecord(strSQL, g_loaiDienTu)
        If kq = "KHÔNG TÌM THẤY DỮ LIỆU" Then bkq = False
        Return bkq
    End Function

    ''' <summary>
    ''' Joins approvers to transactions for rows where tinhtrang or tu_choinhan is true. It returns
    ''' False only when the first row's trimmed, uppercased l_trangthai is DAGUI or DADUYET, or its
    ''' l_tu_choinhan reads TRUE. A result of Nothing or no rows gives True.
    ''' </summary>
    Public Function KiemTraChuKyCanBo(ByVal iThutu As Integer) As Boolean ' kiem tra xem can bo ky co can hien chu ky hay k
        Dim bkq As Boolean = True
        Dim strWhere As String = ""
        Dim strSQL As String = "Select * from Hdtu_nguoiduyet x inner join giaodichtu y on x.giaodich_id = y.giaodich_id "
        Dim dt As New DataTable
        strSQL += "where (tinhtrang = True or tu_choinhan = True) "
        strSQL = strSQL & "and x.giaodich_id=" & iThutu

        If g_loaiDienTu = "0" Then
            g_ngday = Rnd()
            strSQL += " and dddt_id='" & g_ngday
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Get thông tin dữ liệu đã mã hóa của kysotu = " & strSQL)
            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "YOUR_SQL_KEY")
            ' Logged again so both the plain and the encrypted query appear in the log.
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Info, "Get thông tin dữ liệu đã mã hóa của kysotu = " & strSQL)
        End If
        dt = KiemTraNguoiDuyet(strSQL, g_loaiDienTu)
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                If UCase(dt.Rows(0)("l_trangthai").ToString.Trim) = "DAGUI" Or UCase(dt.Rows(0)("l_trangthai").ToString.Trim) = "DADUYET" Or UCase(dt.Rows(0)("l_tu_choinhan").ToString.Trim) = "TRUE" Then
                    bkq = False
                End If
            End If
        End If
        Return bkq
    End Function
    ''' <summary>
    ''' Appends pages from the file at duongdan to doc. danhSachTrang is a comma list of 1-based
    ''' page numbers, and an empty list means every page. For example, "1,3" on a four-page file
    ''' imports pages 1 and 3. Entries are matched as exact strings, so " 3" with a space never
    ''' matches.
    ''' </summary>
    Public Sub GhepTrangPdf(ByVal duongdan As String, ByRef doc As iTextSharp.text.Document _
                    , ByRef writer As PdfWriter, Optional ByRef danhSachTrang As String = "")
        Dim reader As PdfReader = Nothing
        Try
            Dim zcontent As PdfContentByte = writer.DirectContent
            reader = New PdfReader(duongdan)
            ' The loop increments trang before using it, so it visits pages 1 through
            ' NumberOfPages.
            Dim soTrang As Integer = reader.NumberOfPages - 1
            Dim trang As Integer = 0
            Dim listPages As String()

            If danhSachTrang <> "" Then
                listPages = danhSachTrang.ToString.Split(",")
            End If
            While trang <= soTrang
                trang += 1
                ' The empty branch skips pages not in the list. Each imported page first resizes
                ' doc to the source's rotated size so NewPage matches it.
                If danhSachTrang <> "" AndAlso (listPages.Count > 0 AndAlso Not listPages.Contains(CStr(trang))) Then

                Else
                    Dim xoay As Integer = reader.GetPageRotation(trang)
                    Dim page As PdfImportedPage = writer.GetImportedPage(reader, trang)
                    doc.SetPageSize(reader.GetPageSizeWithRotation(trang))
                    doc.NewPage()
                    ' For a 595x842 page rotated 90, the rotated size is 842x595. The matrix maps
                    ' (x,y) to (y, 595-x), so (0,842) lands at (842,595) and the content fills the
                    ' swapped page.
                    If xoay = 90 Or xoay = 270 Then
                        zcontent.AddTemplate(page, 0, -1.0F, 1.0F, 0, 0, reader.GetPageSizeWithRotation(trang).Height)
                    Else
                        zcontent.AddTemplate(page, 1.0F, 0, 0, 1.0F, 0, 0)
                    End If
                End If

            End While
            reader.Close()

        Catch ex As Exception
            ' Pages imported before the failure stay in doc, and the exception is not rethrown.
            GhiLog(ex, Nothing)
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub
#End Region

#End Region
    ''' <summary>
    ''' Sends a HEAD request with the default network credentials. It returns the parsed
    ''' Last-Modified date, or DateTime.MinValue when the header is missing or unparseable. After a
    ''' logged exception the function ends without Return, which also yields DateTime.MinValue.
    ''' </summary>
    Function LayLastModified(ByVal link As String) As DateTime
        Dim response As System.Net.WebResponse = Nothing
        Try

            Dim urlAddress As String = link
            Dim request As System.Net.WebRequest = System.Net.WebRequest.Create(urlAddress)
            request.Credentials = System.Net.CredentialCache.DefaultNetworkCredentials
            request.Method = "HEAD"


            response = request.GetResponse()
            Dim contentLength As String = response.Headers.Get("Last-Modified")
            Dim lastModified As DateTime


            ' A missing header gives Nothing here, TryParse fails and MinValue is returned.
            ' Parsing uses the current culture.
            If DateTime.TryParse(contentLength, lastModified) Then

                request.Abort()

                Return lastModified

            Else

                Return DateTime.MinValue

            End If


        Catch ex As Exception

            GhiLog(ex, Nothing)

        Finally
            ' Runs on every path, including after the early returns, so the response is always
            ' released.
            If response IsNot Nothing Then response.Close()
        End Try
    End Function

End Module
End Namespace
