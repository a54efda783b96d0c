' Fetches a customer's data from a partner's external API and returns it as a DataTable. A
' stored-procedure lookup first checks that API details exist for the customer, code and branch. A
' query template file from the configured template folder is then posted to the partner, either
' with a bearer token obtained first or with a signed header. callAPIURL drives the whole flow and
' returns a Tuple: the merged table with an empty message on success, or Nothing with a message on
' failure. SqlQuote escapes the values spliced into the lookup, GetQueryTemplatePath keeps
' template names inside the template folder, and JsonStringToDataTable_new parses the delimited
' reply of the signed-header path.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Configuration
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Common

Partial Public Class DataService
    Implements IDataService
    ''' <summary>
    ''' Spliced into the API-detail lookup as its third argument.
    ''' </summary>
    Private BranchCode As String
    ''' <summary>
    ''' Passed as the second argument to GetDataTable_Auto when the API-detail lookup runs.
    ''' </summary>
    Private ccm_config_sau As String
    ''' <summary>
    ''' "1" selects proc_get_detail_api_auto; any other value, including Nothing, selects
    ''' proc_get_detail_api.
    ''' </summary>
    Private V_ConnectionMode As String
    ''' <summary>
    ''' Appended to UrlToken to form the endpoint of the signed-header request only.
    ''' </summary>
    Private APIUrlPath As String

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' literal, e.g. O'Neil becomes
    ''' O''Neil; Nothing is returned as is and concatenates as an empty string.
    ''' </summary>
    Private Shared Function SqlQuote(value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    Private Shared Function GetQueryTemplatePath(templateName As String) As String
        Dim basePath As String = ConfigurationManager.AppSettings("PathQueryTemplate") & "\"
        Dim baseFull As String = Path.GetFullPath(basePath)
        ' The trailing separator stops a sibling folder such as C:\T2\x from passing a prefix
        ' check against C:\T.
        If Not baseFull.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
            baseFull &= Path.DirectorySeparatorChar
        End If
        ' GetFullPath collapses ".." segments, so "..\x.sql" under C:\T\ becomes C:\x.sql and is
        ' rejected below; the comparison ignores case.
        Dim fullPath As String = Path.GetFullPath(basePath & templateName)
        If Not fullPath.StartsWith(baseFull, StringComparison.OrdinalIgnoreCase) Then
            Throw New UnauthorizedAccessException("Template path is outside the template folder.")
        End If
        Return fullPath
    End Function

    ''' <summary>
    ''' param names the template file, ulrCode feeds the lookup and picks the per-line variant, and
    ''' serviceCode picks the protocol; an unmatched serviceCode returns an empty table with an
    ''' empty message.
    ''' </summary>
    Private Function callAPIURL(param As String, ulrCode As String, serviceCode As String, UrlToken As String, ServerPassword As String, UrlData As String, PartnerCode As String, ServerUsername As String, PublicKey As String, connectionSau As OracleConnection, CustomerCode As String) As Tuple(Of DataTable, String)
        Dim strVal As String = String.Empty
        Dim strMessage As String = String.Empty
        Dim result As String = String.Empty
        Dim returnDt As DataTable = New DataTable
        Select Case serviceCode
            Case "SAU", "GETDATA_TEMPLATE_NEW", "GETDATA_TEMPLATE"
                Try
                    strMessage = param
                    Dim strSQl As String = String.Empty
                    If V_ConnectionMode = "1" Then
                        strSQl = "    PKG_AUTO_NEW.proc_get_detail_api_auto '" & SqlQuote(CustomerCode) & "','" & SqlQuote(ulrCode) & "','" & SqlQuote(BranchCode) & "'"
                    Else
                        strSQl = "    PKG_AUTO_NEW.proc_get_detail_api '" & SqlQuote(CustomerCode) & "','" & SqlQuote(ulrCode) & "','" & SqlQuote(BranchCode) & "'"
                    End If
                    ' The Rnd value follows a SQL line comment, so it changes each statement's
                    ' text without changing the procedure call.
                    RandomNum = Rnd()
                    strSQl = strSQl + " --RandomNum------:" + RandomNum
                    Logger.WriteLog(LogCategory.Encrypt, "DecryptSql Trước: " & strSQl)
                    ' The statement is logged in plain text, then encrypted before
                    ' GetDataTable_Auto runs it.
                    strSQl = CommonCryptoEngine.EncryptSql(strSQl, "log_query_encypt_decypt")
                    Dim dt_return_detail As DataTable = GetDataTable_Auto(strSQl, ccm_config_sau)
                    ' Only the first cell of the first row is read. It must be non-blank, but the
                    ' next check is its only use, because strVal is then overwritten with
                    ' PartnerCode.
                    If dt_return_detail IsNot Nothing And dt_return_detail.Rows.Count > 0 Then
                        strVal = Convert.ToString(dt_return_detail.Rows(0).Item(0))
                    End If
                    If strVal.Trim = "" Then
                        Throw New Exception("API của Khách hàng đã cập nhật chưa?")
                    End If
                    strVal = PartnerCode
                    ' Or evaluates all three operands; a Nothing argument makes Trim throw, which
                    ' the Catch reports as the generic error.
                    If UrlToken.Trim = "" Or ServerPassword.Trim = "" Or UrlData.Trim = "" Then
                        Throw New Exception("Thông tin API của Khách hàng chưa đầy đủ!")
                    End If
                    Dim UrlApiToken As String = UrlToken
                    Dim strPassword As String = ServerPassword
                    Dim UrlApi As String = UrlData
                    Dim strGrantType As String = "<grant_type>"
                    Dim strBody As String = "<token_body_start>" & strVal & "<token_body_password>" & strPassword & "<token_body_type>" & strGrantType & "<token_body_end>"
                    Dim strFull_Result As String = String.Empty
                    Dim strToken As String = String.Empty
                    Dim dtResultToken As DataTable
                    Dim dtResult As DataTable = New DataTable

                    WriteLog(LogCategory.Warning, "start_call_url=========>" & UrlApiToken & "\" & strFull_Result)
                    ' A CallUrl reply starting with "00" is a failure whose remaining text becomes
                    ' the message; a reply shorter than two characters makes Substring throw and
                    ' ends in the generic error.
                    strFull_Result = CallUrl(UrlApiToken, "", strBody, "SAU", "")
                    If strFull_Result.Substring(0, 2) = "00" Then
                        Return New Tuple(Of DataTable, String)(Nothing, strFull_Result.Substring(2))
                    End If
                    WriteLog(LogCategory.Warning, "end_call_url=========>" & UrlApiToken)
                    ' The token reply has three outcomes: the token column gives the token, the
                    ' error column gives the returned message, and anything else returns the raw
                    ' reply.
                    dtResultToken = JsonStringToDataTable(strFull_Result)
                    If dtResultToken IsNot Nothing And dtResultToken.Rows.Count > 0 And dtResultToken.Columns.Contains("<token_column>") Then
                        strToken = Convert.ToString(dtResultToken.Rows(0).Item("<token_column>"))
                    ElseIf dtResultToken IsNot Nothing And dtResultToken.Rows.Count > 0 And dtResultToken.Columns.Contains("<error_column>") Then
                        Return New Tuple(Of DataTable, String)(Nothing, Convert.ToString(dtResultToken.Rows(0).Item("<error_column>")))
                    Else
                        Return New Tuple(Of DataTable, String)(Nothing, strFull_Result)
                    End If
                    If strToken.Trim = "" Then
                        Return New Tuple(Of DataTable, String)(Nothing, strFull_Result)
                    End If
                    result = String.Empty
                    ' The template named by param is read whole and posted to UrlData with the
                    ' token, again treating a leading "00" as failure.
                    Dim strContent As String = File.ReadAllText(GetQueryTemplatePath(strMessage))
                    result = CallUrl(UrlApi, strToken, strContent, "SAU", "")
                    If result.Substring(0, 2) = "00" Then
                        Return New Tuple(Of DataTable, String)(Nothing, result.Substring(2))
                    End If
                    WriteLog(LogCategory.Warning, "result_call_url=========>" & result)
                    dtResult = JsonStringToDataTable(result)
                    ' Merging into the empty returnDt adopts dtResult's columns and rows.
                    returnDt.Merge(dtResult)
                Catch ex As Exception
                    ' Every exception, including the validation throws above, is logged with its
                    ' own message, while the caller only ever gets the generic text.
                    WriteLog(LogCategory.Warning, "Dịch vụ thực hiện: " & param & vbNewLine & ex.Message & vbNewLine & ex.StackTrace)
                    Return New Tuple(Of DataTable, String)(Nothing, "Dịch vụ gọi API của Khách hàng bị lỗi!")
                End Try
            ' Same lookup as the first branch, but the username replaces UrlData in the
            ' required-fields check.
            Case "getdata_template_view", "SAU_VIEW", "ScanDoc"
                Try
                    strMessage = param
                    Dim strSQl As String = String.Empty
                    If V_ConnectionMode = "1" Then
                        strSQl = "    PKG_AUTO_NEW.proc_get_detail_api_auto '" & SqlQuote(CustomerCode) & "','" & SqlQuote(ulrCode) & "','" & SqlQuote(BranchCode) & "'"
                    Else
                        strSQl = "    PKG_AUTO_NEW.proc_get_detail_api '" & SqlQuote(CustomerCode) & "','" & SqlQuote(ulrCode) & "','" & SqlQuote(BranchCode) & "'"
                    End If
                    RandomNum = Rnd()
                    strSQl = strSQl + " --RandomNum------:" + RandomNum
                    Logger.WriteLog(LogCategory.Encrypt, "DecryptSql Trước: " & strSQl)
                    strSQl = CommonCryptoEngine.EncryptSql(strSQl, "log_query_encypt_decypt")
                    Dim dt_return_detail As DataTable = GetDataTable_Auto(strSQl, ccm_config_sau)
                    If dt_return_detail IsNot Nothing And dt_return_detail.Rows.Count > 0 Then
                        strVal = Convert.ToString(dt_return_detail.Rows(0).Item(0))
                    End If
                    If strVal.Trim = "" Then
                        Throw New Exception("API của Khách hàng đã cập nhật chưa?")
                    End If
                    strVal = PartnerCode
                    If UrlToken.Trim = "" Or ServerUsername.Trim = "" Or ServerPassword.Trim = "" Then
                        Throw New Exception("Thông tin tài khoản API của Khách hàng chưa đầy đủ!")
                    End If
                    Dim UrlApiAuth As String = UrlToken
                    Dim strUsername As String = ServerUsername
                    Dim strPasswordHash As String
                    ' Only the per-line variant sends the password as given; every other ulrCode
                    ' sends its MD5Encrypt result.
                    If ulrCode = "getdata_template_view_new" Then
                        strPasswordHash = ServerPassword
                    Else
                        strPasswordHash = MD5Encrypt(ServerPassword)
                    End If
                    Dim strPublicKey As String = PublicKey
                    WriteLog(LogCategory.Encrypt, "user_call_url=========>" & ServerUsername)
                    result = String.Empty
                    Dim dtData As DataTable = New DataTable
                    If ulrCode = "getdata_template_view_new" Then
                        Using av As StreamReader = File.OpenText(GetQueryTemplatePath(strMessage))
                        Dim strLine As String = ""
                        Dim strLineKey As String = ""
                        Dim strBody As String = ""
                        While Not av.EndOfStream
                            strLine = av.ReadLine()
                            If strLine.Trim <> String.Empty Then
                                ' Each non-blank line is one request: the text before the
                                ' separator becomes the row key, and the whole line, key included,
                                ' is sent as the query. A line without the separator gives IndexOf
                                ' -1, so Substring throws and the whole call fails.
                                Dim sepIndex As Integer = strLine.IndexOf("<sep>")
                                strLineKey = strLine.Substring(0, sepIndex)
                                strBody = "<line_body_start>" & strUsername & "<line_body_partner>" & strVal & "<line_body_password>" & strPasswordHash & "<line_body_query>" & strLine & "<line_body_end>"
                                result = CallUrl(UrlApiAuth, "", strBody, "getdata_template_view_new", "")
                                If result.Substring(0, 2) = "00" Then
                                    Return New Tuple(Of DataTable, String)(Nothing, result.Substring(2))
                                End If
                                WriteLog(LogCategory.Warning, "result_call_url_line=========>" & result)
                                dtData = JsonStringToDataTable(result)
                                ' The key is written to the first row only; any further rows in
                                ' that reply keep DBNull in the key column.
                                Dim colKey As DataColumn = dtData.Columns.Add("<line_key_column>")
                                dtData.Rows(0).Item("<line_key_column>") = strLineKey
                                ' Merge unions the columns of every line's reply, so rows from
                                ' different lines can fill different columns.
                                returnDt.Merge(dtData)
                            End If
                        End While
                        End Using
                    Else
                        Dim strContent As String = File.ReadAllText(GetQueryTemplatePath(strMessage))
                        ' Environment.NewLine on Windows is CR LF, which has no special regex
                        ' meaning; the one-second timeout bounds the replace.
                        strContent = Regex.Replace(strContent, Environment.NewLine, "", RegexOptions.None, TimeSpan.FromSeconds(1))
                        strContent = strContent.Replace("<strip_1>", "").Replace("<strip_2>", "")
                        ' The signature is the SHA256Encode digest of the flattened template,
                        ' encrypted with the partner's public key; the header joins partner code,
                        ' username, password hash and signature with "||".
                        Dim strHash As String = SHA256Encode(strContent)
                        Dim strSignature As String = RSAEncrypt(strPublicKey, strHash)
                        Dim strHeader As String = strVal & "||" & strUsername & "||" & strPasswordHash & "||" & strSignature
                        WriteLog(LogCategory.Warning, "header_call_url=========>" & strVal & "||" & strUsername)
                        ' The reply is wrapped in "00||" on both sides, so characters 4–5 are its
                        ' first two. For example, reply "00Err" gives "00||00Err00||" (length 13),
                        ' and Substring(6, 3) returns "Err".
                        result = "00||" & CallUrl(UrlApiAuth & APIUrlPath, "", strContent, "getdata_template_view", strHeader) & "00||"
                        If result.Substring(4, 2) = "00" Then
                            Return New Tuple(Of DataTable, String)(Nothing, result.Substring(6, result.Length - 10))
                        End If
                        WriteLog(LogCategory.Warning, "result_call_url=========>" & result)
                        ' The marker replacements turn the reply into the "||"-separated form that
                        ' JsonStringToDataTable_new splits on; that parser also strips the "00||"
                        ' wrapper.
                        result = result.Replace("<row_sep>", "||")
                        result = result.Replace("<remove>", "")
                        dtData = JsonStringToDataTable_new(result)
                        returnDt.Merge(dtData)
                    End If
                Catch ex As Exception
                    WriteLog(LogCategory.Warning, "Dịch vụ thực hiện (view): " & param & vbNewLine & ex.Message & vbNewLine & ex.StackTrace)
                    Return New Tuple(Of DataTable, String)(Nothing, "Dịch vụ gọi API của Khách hàng bị lỗi!")
                End Try
        End Select
        Return New Tuple(Of DataTable, String)(returnDt, String.Empty)
    End Function

    ''' <summary>
    ''' Parses the delimited text reply, not JSON. Each segment ending in the ArrangementRel closing
    ''' tag is a row, and each "||"-separated cell inside it is a name|value pair.
    ''' </summary>
    Public Function JsonStringToDataTable_new(ByVal jsonString As String) As DataTable
        Dim dt As DataTable = New DataTable()
        Dim lstendT24 As String = "</tariff:ArrangementRel>"
        Dim listB4S As String = "<tariff:mainActivityId>"
        Dim listB4Send As String = "</tariff:mainActivityId>"
        Dim dataString As String = jsonString
        ' The wrapper is removed only when both ends carry it, and the length check keeps a lone
        ' "00||" from being sliced.
        If dataString.Length >= 8 AndAlso dataString.StartsWith("00||", StringComparison.Ordinal) AndAlso dataString.EndsWith("00||", StringComparison.Ordinal) Then
            dataString = dataString.Substring(4, dataString.Length - 8)
        End If

        ' Text after the last closing tag forms one more segment, which still yields a row in the
        ' second pass.
        Dim arrayArrangementRel() As String = Split(dataString, lstendT24, -1)

        Dim lstcolumn As New List(Of String)
        For Each rowarrangementRel As String In arrayArrangementRel
            Dim arrayCell() As String = Split(rowarrangementRel.Replace(listB4Send, "").Replace(listB4S, ""), "||", -1)
            For Each cell As String In arrayCell
                If cell.Trim = String.Empty Then Continue For
                Try
                    Dim sepIndex As Integer = cell.IndexOf("|")
                    ' The character just before "|" is dropped and any "<" removed, so
                    ' "<name>|John" gives "name". A cell without "|", or starting with it, makes
                    ' Substring throw here.
                    Dim fieldName As String = cell.Substring(0, sepIndex - 1).Replace("<", "")
                    If Not lstcolumn.Contains(fieldName) Then lstcolumn.Add(fieldName)
                Catch ex As Exception
                    Logger.WriteLog(LogCategory.Warning, "JsonStringToDataTable_new lỗi " & jsonString & vbNewLine & ex.Message & vbNewLine & ex.StackTrace)
                    ' Unlike the second pass, a malformed non-blank cell here aborts the parse
                    ' with a message naming the cell.
                    Throw New Exception(String.Format("Dữ liệu không đúng định dạng, do lỗi ở trường thông tin: {0}", cell))
                End Try
            Next
        Next
        ' Columns follow first-seen order across all segments; names are trimmed only when the
        ' column is added.
        For Each colName As String In lstcolumn
            Dim c As DataColumn = dt.Columns.Add(colName.Trim)
        Next
        ' The second pass does not skip blank cells; they fail in Substring and are ignored by the
        ' empty Catch.
        For Each rowarrangementRel As String In arrayArrangementRel
            Dim arrayCell() As String = Split(rowarrangementRel.Replace(listB4Send, "").Replace(listB4S, ""), "||", -1)
            Dim row As DataRow = dt.NewRow()
            Dim numberColumn As Integer = arrayCell.Count - 1
            For i As Integer = 0 To numberColumn
                Try
                    Dim sepIndex As Integer = arrayCell(i).IndexOf("|")
                    Dim fieldName As String = arrayCell(i).Substring(0, sepIndex - 1).Replace("<", "")
                    ' The value is everything after the first "|", so further "|" characters stay
                    ' in the value, and "<" is removed.
                    Dim F_Value As String = arrayCell(i).Substring(sepIndex + 1).Replace("<", "")
                    row(fieldName.Trim) = F_Value
                Catch ex As Exception
                End Try
            Next
            ' A segment with no parsable cells still adds a row whose fields are all DBNull.
            dt.Rows.Add(row)
        Next
        Return dt
    End Function

End Class
