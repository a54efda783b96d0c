' Sends an XML file named by the caller to one of two remote services and turns the reply into a
' pass/fail result with a message. Validate_Data_UAT_HCC picks the service from pSyncName, passes
' the matching connection fields to GetInfoUAT_HCC, and reads status columns from the DataTable
' that comes back. GetInfoUAT_HCC looks up a customer code first. The "Get" path fetches a token
' and then sends the file with it. The "Post" path sends the file once, with a signed
' Authorization value. Option Compare Text makes every = comparison and Select Case match in this
' file case-insensitive, so "post" and "SUCCESS" match regardless of case.
Option Compare Text

Imports System.Drawing
Imports System.Data.OleDb
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Text.Encoding
Imports System.Net.WebRequestMethods
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports TORVEDOR
Imports System.Security.Cryptography
Imports System.Text.Json
Imports System.Data.Common
Imports DevExpress

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' In this file it is used only for the code-type lookup that starts each request in
    ''' GetInfoUAT_HCC.
    ''' </summary>
    Private MasterClient As clsMasterClientsetting
#Region "Declare_Variable_UatHCC"
    ''' <summary>
    ''' Post-side settings: gUrlPost is passed as both the URL and the data URL argument, and
    ''' gUserNamePost and gPublicKeyPost go into the Authorization value.
    ''' </summary>
    Dim gUrlPost As String
    Dim gUserNamePost As String
    Dim gPasswordPost As String
    Dim gCustomerCodePost As String
    Dim gPublicKeyPost As String
    ''' <summary>
    ''' Get-side settings: gTokenUrlGet receives the token request and gDataUrlGet receives the
    ''' file; this path passes empty user name and public key.
    ''' </summary>
    Dim gDataUrlGet As String
    Dim gTokenUrlGet As String
    Dim gCustomerCodeGet As String
    Dim gPasswordGet As String
    ''' <summary>
    ''' Appended straight onto the Post endpoint, so any separator must already be part of gUrlPost
    ''' or clientId.
    ''' </summary>
    Dim clientId As String
#End Region
#Region "Validate_Data_UAT_HCC"
    ''' <summary>
    ''' Returns the remote message and a success flag, or an exception message with False; a file
    ''' name rejected by Base64Decode short-circuits with "codeinvalid".
    ''' </summary>
    Private Function Validate_Data_UAT_HCC(ByVal pSyncCode As String, ByVal pRefNo As String, ByVal pSyncName As String, ByVal pFileName As String, ByVal pOraDbConn As Oracle.ManagedDataAccess.Client.OracleConnection, ByVal UserName As String) As Tuple(Of String, Boolean)
        Try
            Logger.WriteLog(LogCategory.INFO, "Step 12: Kiểm tra lỗi")
            If Base64Decode(pFileName) = False Then
                Return New Tuple(Of String, Boolean)("codeinvalid", False)
            End If

            Logger.WriteLog(LogCategory.INFO, "Step _22: " + pSyncName)
            Dim dtFolderPath As New DataTable
            ' Both aliases of each pair take the same path, and the comparison is case-insensitive
            ' under Option Compare Text.
            Select Case pSyncName
                Case "Post", "DKIDGuiMCB"
                    Dim resultData = GetInfoUAT_HCC(pFileName, pRefNo, pSyncName, gUrlPost, gPasswordPost, gUrlPost, gCustomerCodePost, gUserNamePost, gPublicKeyPost, pOraDbConn, UserName)
                    dtFolderPath = resultData.Item1
                    ' A Nothing table means GetInfoUAT_HCC failed, and Item2 carries its message.
                    If dtFolderPath Is Nothing Then
                        Return New Tuple(Of String, Boolean)(resultData.Item2, False)
                    End If
                    If dtFolderPath.Rows.Count > 0 Then
                        If dtFolderPath.Columns.Contains("TerminalID") And dtFolderPath.Columns.Contains("MessageCode") Then
                            Dim TerminalID = dtFolderPath.Rows(0)("TerminalID").ToString().Trim()
                            Dim MessageCode = dtFolderPath.Rows(0)("MessageCode").ToString().Trim()
                            Logger.WriteLog(LogCategory.INFO, "Step _23: " + TerminalID)
                            Logger.WriteLog(LogCategory.INFO, "Step _24: " + MessageCode)

                            ' Decision on the first row: "SUCCESSCODE" with "SUCCESSMESSAGE" gives
                            ' True; "SUCCESSCODE" with any other message gives False; "UNKNOWCODE"
                            ' gives True with "NOTEXISTCODE"; any other TerminalID gives True with
                            ' its own MessageCode.
                            If TerminalID = "SUCCESSCODE" Then
                                If MessageCode = "SUCCESSMESSAGE" Then
                                    Return New Tuple(Of String, Boolean)(MessageCode, True)
                                Else
                                    Return New Tuple(Of String, Boolean)(MessageCode, False)
                                End If
                            ElseIf TerminalID = "UNKNOWCODE" Then
                                MessageCode = "NOTEXISTCODE"
                                Return New Tuple(Of String, Boolean)(MessageCode, True)
                            Else
                                Return New Tuple(Of String, Boolean)(MessageCode, True)
                            End If
                        End If
                    End If

                ' Get replies are judged only on ResultCode, so the message is passed through
                ' unchanged whichever way the flag goes.
                Case "Get", "RegGooByImpBL"
                    Dim resultData = GetInfoUAT_HCC(pFileName, pRefNo, pSyncName, gTokenUrlGet, gPasswordGet, gDataUrlGet, gCustomerCodeGet, "", "", pOraDbConn, UserName)
                    dtFolderPath = resultData.Item1
                    If dtFolderPath Is Nothing Then
                        Return New Tuple(Of String, Boolean)(resultData.Item2, False)
                    End If
                    If dtFolderPath.Rows.Count > 0 Then
                        Dim TerminalID As String
                        Dim MessageCode As String
                        If dtFolderPath.Columns.Contains("ResultCode") And dtFolderPath.Columns.Contains("ResultMessage") Then
                            TerminalID = dtFolderPath.Rows(0)("ResultCode").ToString().Trim()
                            MessageCode = dtFolderPath.Rows(0)("ResultMessage").ToString().Trim()
                            Logger.WriteLog(LogCategory.INFO, "Step _23: " + TerminalID)
                            Logger.WriteLog(LogCategory.INFO, "Step _24: " + MessageCode)

                            If TerminalID = "SUCCESS" Then
                                Return New Tuple(Of String, Boolean)(MessageCode, True)
                            Else
                                Return New Tuple(Of String, Boolean)(MessageCode, False)
                            End If
                        End If
                        ' Reached when ResultCode or ResultMessage is absent; if ResultMessage
                        ' itself is missing, this lookup throws and the Catch returns the
                        ' exception message with False.
                        Dim ErrorMessage = dtFolderPath.Rows(0)("ResultMessage").ToString().Trim()
                        Return New Tuple(Of String, Boolean)(ErrorMessage, False)
                    End If
            End Select

        Catch ex As Exception
            Logger.WriteLog(LogCategory.INFO, "Sync Data: " + pSyncCode + " Error: " + ex.Message + vbCrLf + ex.StackTrace)
            Return New Tuple(Of String, Boolean)(ex.Message, False)
        End Try

        ' Reached when the table has no rows, when the Post columns are missing, or when pSyncName
        ' matches neither pair, so the caller receives Nothing instead of a tuple.
        Return Nothing
    End Function
#End Region

#Region "Get_Info_UAT_HCC"
    ''' <summary>
    ''' Returns (table, "") on success and (Nothing, message) on any failure; a sync name outside
    ''' both pairs returns an empty table with an empty message.
    ''' </summary>
    Private Function GetInfoUAT_HCC(ByVal pFileName As String, ByVal pRefNo As String, ByVal pSyncName As String, ByVal pUrl As String, ByVal pPassword As String, ByVal pDataUrl As String, ByVal pCustomerCode As String, ByVal pUserName As String, ByVal pPublicKey As String, ByVal pOraDbConn As Oracle.ManagedDataAccess.Client.OracleConnection, ByVal UserName As String) As Tuple(Of DataTable, String)
        Dim buyercustomercode As String = String.Empty
        Dim file_name As String = String.Empty
        Dim strFileData As String = String.Empty
        Dim resultData As New DataTable

        Logger.WriteLog(LogCategory.INFO, ">>>Start Gọi hàm GetInfoMCDT" + pSyncName)
        Select Case pSyncName
            Case "Get", "RegGooByImpBL"
                Try
                    file_name = pFileName
                    ' The customer-code lookup is chained: the value returned here becomes the key
                    ' that GetAutoProcessAccount queries against Oracle.
                    Dim CodeType As Object = MasterClient.getAutoProcessAccount(GetCodeType, 9, UserName, "", "", pRefNo, gBranchCode, "", "", "", "", gDatabaseName)
                    Dim dtUrlType As DataTable = GetAutoProcessAccount(CStr(CodeType), pOraDbConn, gDatabaseName)

                    If Not dtUrlType Is Nothing AndAlso dtUrlType.Rows.Count > 0 Then
                        buyercustomercode = System.Convert.ToString(dtUrlType.Rows(0)(0))
                    End If

                    ' The first cell of the first row must be non-blank, otherwise an exception is
                    ' thrown, which the Catch turns into (Nothing, message).
                    If buyercustomercode.Trim() = String.Empty Then
                        Throw New Exception("Buyer Customer code không tồn tại")
                    Else
                        buyercustomercode = pCustomerCode
                    End If

                    ' Checked after the customer-code lookup, so a blank setting still costs the
                    ' database round trip.
                    If pUrl.Trim() = String.Empty Or pPassword.Trim() = String.Empty Or pDataUrl.Trim() = String.Empty Then
                        Throw New Exception("Thông tin Sync Code hoặc Sync Name hoặc Tracking Data không tồn tại.")
                    End If
                    Dim Endpoint1 As String = pUrl
                    Dim strPassword As String = pPassword
                    Dim endpoint2 As String = pDataUrl

                    Dim strGrantType As String = "password"
                    ' The body is built by concatenation; for example, code C1 and password p give
                    ' {"code":"C1","password":"p","type":"password"}.
                    Dim strBody As String = "{""code"":""" + buyercustomercode + """,""password"":""" + strPassword + """,""type"":""" + strGrantType + """}"

                    'Call UrL
                    Dim strResult As String = String.Empty
                    Dim strMessage As String = String.Empty
                    Dim dt As DataTable
                    Dim dt1 As New DataTable
                    Logger.WriteLog(LogCategory.INFO, "Step _32: " + Endpoint1 + "\" + strResult)
                    strResult = CallUrl(Endpoint1, "", strBody, "Get", "")
                    ' A reply starting with "E:" is treated as an error, and the text after the
                    ' prefix becomes the returned message.
                    If strResult.Substring(0, 2) = "E:" Then
                        Return New Tuple(Of DataTable, String)(Nothing, strResult.Substring(2))
                    End If

                    Logger.WriteLog(LogCategory.INFO, "Step _33: " + strResult)
                    'Chuyển đổi dữ liệu sang datatable
                    dt = GetDecodeData(strResult)
                    ' A Token column means the login succeeded. Otherwise MessageName is used as
                    ' the error when present, and the raw reply when it is not.
                    If Not dt Is Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Columns.Contains("Token") Then
                        strMessage = System.Convert.ToString(dt.Rows(0)("Token"))
                    Else
                        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Columns.Contains("MessageName") Then
                            Return New Tuple(Of DataTable, String)(Nothing, System.Convert.ToString(dt.Rows(0)("MessageName")))
                        Else
                            Return New Tuple(Of DataTable, String)(Nothing, strResult)
                        End If
                    End If
                    ' A Token column holding only blanks also counts as failure and returns the
                    ' raw reply.
                    If strMessage.Trim() = String.Empty Then
                        Return New Tuple(Of DataTable, String)(Nothing, strResult)
                    End If

                    strFileData = String.Empty
                    ' The file is read from gXmlFolder plus a backslash plus the name, so a
                    ' missing file throws here and the Catch returns its message.
                    Dim strXmlContent As String = System.IO.File.ReadAllText(gXmlFolder + "\" + file_name)
                    strFileData = CallUrl(endpoint2, strMessage, strXmlContent, "Get", "")
                    If strFileData.Length >= 2 AndAlso strFileData.Substring(0, 2) = "E:" Then
                        Return New Tuple(Of DataTable, String)(Nothing, strFileData.Substring(2))
                    End If
                    ' Wrapping gives the reply a single enclosing element before GetDecodeData
                    ' parses it.
                    strFileData = "<Data>" + strFileData + "</Data>"

                    Logger.WriteLog(LogCategory.INFO, "Step _34: " + strFileData)
                    'Chuyển đổi dữ liệu sang datatable
                    dt1 = GetDecodeData(strFileData)

                    ' Merging into the empty resultData makes the returned table take the columns
                    ' and rows of the parsed reply.
                    resultData.Merge(dt1)
                Catch ex As Exception
                    Logger.WriteLog(LogCategory.INFO, "Error: " + pFileName + " Error: " + ex.Message + vbCrLf + ex.StackTrace)
                    Return New Tuple(Of DataTable, String)(Nothing, ex.Message)
                End Try

            Case "Post", "DKIDGuiMCB"
                Try
                    file_name = pFileName
                    Dim CodeType As Object = MasterClient.getAutoProcessAccount(GetCodeType, 9, UserName, "", "", pRefNo, gBranchCode, "", "", "", "", gDatabaseName)
                    Dim dtUrlType As DataTable = GetAutoProcessAccount(CStr(CodeType), pOraDbConn, gDatabaseName)

                    If Not dtUrlType Is Nothing AndAlso dtUrlType.Rows.Count > 0 Then
                        buyercustomercode = System.Convert.ToString(dtUrlType.Rows(0)(0))
                    End If

                    If buyercustomercode.Trim() = String.Empty Then
                        Throw New Exception("Buyer Customer code không tồn tại")
                    Else
                        buyercustomercode = pCustomerCode
                    End If

                    ' The Post path needs a user name, unlike Get, because the user name is part
                    ' of the Authorization value.
                    If pUrl.Trim() = String.Empty Or pUserName.Trim() = String.Empty Or pPassword.Trim() = String.Empty Then
                        Throw New Exception("Thông tin Url hoặc User hoặc Password không tồn tại.")
                    End If
                    Dim Endpoint1 As String = pUrl
                    Dim strUser As String = pUserName
                    Dim strPasswordHash As String = MD5Encrypt(pPassword)
                    Dim strPublicKey As String = pPublicKey

                    strFileData = String.Empty
                    Dim dtData As New DataTable

                    Dim strXmlContent As String = System.IO.File.ReadAllText(gXmlFolder + "\" + file_name)
                    ' CR LF pairs are removed, then stray CRs and tabs. A regex that runs longer
                    ' than one second throws and ends up in the Catch.
                    strXmlContent = Regex.Replace(strXmlContent, Environment.NewLine, "", RegexOptions.None, TimeSpan.FromSeconds(1))
                    strXmlContent = strXmlContent.Replace(vbCr, "").Replace(vbTab, "")
                    ' The hash is taken over the flattened text, which is the same text later sent
                    ' as the body, so the signature covers exactly what is posted.
                    Dim strHash As String = SHA256Encode(strXmlContent)
                    Dim strSignature As String = RSAEncrypt(strPublicKey, strHash)
                    ' The fields are joined with pipes, for example C1|u1|<password
                    ' hash>|<signature>; only the code and user are written to the log on the next
                    ' line.
                    Dim strAuthorization As String = buyercustomercode + "|" + strUser + "|" + strPasswordHash + "|" + strSignature
                    Logger.WriteLog(LogCategory.INFO, "Step _35: " + buyercustomercode + "|" + strUser)

                    'Call UrL
                    strFileData = CallUrl(Endpoint1 + clientId, "", strXmlContent, "Post", strAuthorization)
                    ' Unlike the token call, this check requires at least two characters before
                    ' testing the "E:" prefix.
                    If strFileData.Length >= 2 AndAlso strFileData.Substring(0, 2) = "E:" Then
                        Return New Tuple(Of DataTable, String)(Nothing, strFileData.Substring(2))
                    End If
                    strFileData = "<Data>" + strFileData + "</Data>"

                    Logger.WriteLog(LogCategory.INFO, "Step _36: " + strFileData)
                    'Chuyển đổi dữ liệu sang datatable
                    dtData = GetDecodeData(strFileData)

                    resultData.Merge(dtData)
                Catch ex As Exception
                    Logger.WriteLog(LogCategory.INFO, "Error Post: " + pFileName + " Error: " + ex.Message + vbCrLf + ex.StackTrace)
                    Return New Tuple(Of DataTable, String)(Nothing, ex.Message)
                End Try
        End Select

        ' Item2 is empty on this path, and Validate_Data_UAT_HCC looks only at whether Item1 is
        ' Nothing.
        Return New Tuple(Of DataTable, String)(resultData, String.Empty)
    End Function
#End Region
End Class
