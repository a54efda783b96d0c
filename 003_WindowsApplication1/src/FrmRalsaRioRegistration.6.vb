' Uploads a client registration file to an exchange's web API and records the outcome for each
' client. uploadfiletoAPI picks a set of credential fields by exchange operation code, and for BSE
' codes also by whether the exchange is MCX. It passes them to UploadfilethruAPI and reads back a
' DataTable whose column layout differs per exchange. Each result row is appended to
' modataAPIuploadstatus, which must already exist before the call. Option Compare Text makes every
' string comparison here case-insensitive, so a reply of "success." still matches "SUCCESS.".
Option Compare Text

Imports DevExpress.XtraEditors
Imports ActionJackson
Imports EntityModel
Imports DevExpress.XtraReports.UI
Imports DevExpress.DataAccess
Imports System.Drawing.Printing
Imports DevExpress.XtraPrinting
Imports ClientLevel
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports CCMService.Common
Imports System.Data.OleDb
Imports ActionJackson.ClsMain
Imports APJLogin
Imports System.Net.Mail
Imports CCMService.Common.CommonCryptoEngine
Imports DevExpress.Spreadsheet.Functions

Partial Public Class FrmRalsaRioRegistration
    Inherits XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Credentials for BSE operation codes when the exchange is not MCX; the RSA key field is
    ''' passed only by that path.
    ''' </summary>
    Dim lcBSEUploadUrl As String
    Dim lcBSEUserID As String
    Dim lcBSEPassword As String
    Dim lcBSEMemberCode As String
    Dim lcBSERSAKey As String

    ''' <summary>
    ''' NSE credentials keep separate auth and upload URLs, and both are passed to
    ''' UploadfilethruAPI.
    ''' </summary>
    Dim lcNSEUploadURL As String
    Dim lcNSEAuthURL As String
    Dim lcNSEMemberID As String
    Dim lcNSEPassword As String


    ''' <summary>
    ''' Credentials used when a BSE operation code is paired with the MCX exchange; no key value is
    ''' passed with these.
    ''' </summary>
    Dim lcBSEMuploadurl As String
    Dim lcBSEMuserid As String
    Dim lcBSEMpassword As String
    Dim lcBSEMmembercode As String

    ''' <summary>
    ''' Credentials for the MCX operation code; the token URL fills both URL arguments of
    ''' UploadfilethruAPI.
    ''' </summary>
    Dim LCMCXTOKENURL As String
    Dim lcMCXUserID As String
    Dim LcMCXPassword As String
    Dim lcMCXMembercode As String
    Dim LCMCXAPIKEY As String


    ''' <summary>
    ''' Rows are added positionally as exchange, client code, mail id, API status, exchange status
    ''' and remarks, so the table needs at least these six columns in this order.
    ''' </summary>
    Dim modataAPIuploadstatus As DataTable

    ''' <summary>
    ''' Returns ("", True) whenever the upload and parsing finish, even if a message box reported a
    ''' problem; it returns False with the exception message only when something throws.
    ''' </summary>
    Private Function uploadfiletoAPI(ByVal p_cexchange As String, ByVal p_cexchopcode As String, ByVal p_cfilename As String) As Tuple(Of String, Boolean)
        Try
            Dim ldta As New DataTable
            ' Operation codes not listed in any Case fall through with no upload and still return
            ' success.
            Select Case p_cexchopcode
                Case exchopcode.BSECDS, exchopcode.BSEEQ, exchopcode.BSEFO
                    ' A BSE operation code with the MCX exchange uses the BSEM credential fields,
                    ' and only this path writes database log rows.
                    If p_cexchange = exchange.MCX Then
                        Dim ltpl_dtaupload As Tuple(Of DataTable, String) = UploadfilethruAPI(p_cfilename, p_cexchange, p_cexchopcode, lcBSEMuploadurl, lcBSEMpassword, lcBSEMuploadurl, lcBSEMmembercode, lcBSEMuserid, "")
                        ldta = ltpl_dtaupload.Item1
                        ' A Nothing table means the call failed, and Item2 carries the text shown
                        ' to the user.
                        If ldta Is Nothing Then
                            MessageBox.Show(ltpl_dtaupload.Item2, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                        Else
                            If ldta.Rows.Count > 0 Then
                                ' If either column is missing, Item2 is shown instead and no rows
                                ' are recorded.
                                If ldta.Columns.Contains("CLIENTCODE") And ldta.Columns.Contains("STATUS") Then
                                    For intloopcounter = 0 To ldta.Rows.Count - 1
                                        Dim clcode As String = ldta.Rows(intloopcounter).Item("CLIENTCODE").ToString.Trim
                                        Dim Lcstatus As String = ldta.Rows(intloopcounter).Item("STATUS").ToString.Trim
                                        Dim clientremarks = ldta.Rows(intloopcounter).Item("STATUS").ToString.Trim
                                        ' Only an exact (case-insensitive) "SUCCESS." counts; for
                                        ' example "SUCCESS" without the period takes the Else
                                        ' branch.
                                        If Lcstatus = "SUCCESS." Then
                                            Lcstatus = "SUCCESS"
                                            Dim cqry As String
                                            ' The values are inlined into the SQL text, with
                                            ' single quotes doubled so that a code like O'NEIL
                                            ' becomes O''NEIL.
                                            cqry = "INSERT INTO ccm_curr_ucc_api_logs (LOG_DTTM, LOGIN_ID, EVENT, EVENT_DESC)"
                                            cqry = cqry & " "
                                            cqry = cqry & "VALUES"
                                            cqry = cqry & " "
                                            cqry = cqry & "("
                                            cqry = cqry & "SYSDATE" & COMMA_Renamed & QUOTE & Replace(clcode, "'", "''") & QUOTE
                                            ' The segment is read from the grid row at the same
                                            ' index as the API result row, so the grid order must
                                            ' match the order of the result rows.
                                            cqry = cqry & (COMMA_Renamed & QUOTE & Replace(Convert.ToString(grvwClientList.GetRowCellValue(intloopcounter, "SEGMENT")), "'", "''") & QUOTE)
                                            cqry = cqry & COMMA_Renamed & QUOTE & Replace(leExchange.EditValueString, "'", "''") & QUOTE & ")"

                                            ' When MGR_POOL is 1, the query is logged and then
                                            ' encrypted with publicKey before GetDataBySQL
                                            ' receives it.
                                            If CIPLCONFIGURATION.MGR_POOL = 1 Then
                                                RandomNum = Rnd()
                                                cqry = cqry & QUOTE & RandomNum
                                                Logger.WriteLog(LogCategory.DatabaseQueryDML, "New_Query : " & cqry)
                                                cqry = EncryptSql(cqry, publicKey)
                                            End If

                                            Dim ldtacqry As DataTable = GetDataBySQL(cqry, CIPLCONFIGURATION.MGR_POOL)
                                        Else
                                            ' A non-success row stores the DBNull text instead of
                                            ' SUCCESS, so only successful rows carry a status
                                            ' word.
                                            Lcstatus = DBNull.Value.ToString
                                        End If


                                        ' Remarks repeat the raw STATUS text, which keeps the
                                        ' trailing period even when the status becomes SUCCESS.
                                        modataAPIuploadstatus.Rows.Add(p_cexchange, clcode, "", Lcstatus, "", clientremarks)
                                    Next
                                Else
                                    MessageBox.Show(ltpl_dtaupload.Item2, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                                End If
                            End If
                        End If
                    Else
                        ' Plain BSE passes the upload URL in both URL arguments, together with the
                        ' RSA key.
                        Dim ltpl_dtaupload As Tuple(Of DataTable, String) = UploadfilethruAPI(p_cfilename, p_cexchange, p_cexchopcode, lcBSEUploadUrl, lcBSEPassword, lcBSEUploadUrl, lcBSEMemberCode, lcBSEUserID, lcBSERSAKey)
                        ldta = ltpl_dtaupload.Item1
                        If ldta Is Nothing Then
                            MessageBox.Show(ltpl_dtaupload.Item2, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                        Else
                            If ldta.Rows.Count > 0 Then
                                If ldta.Columns.Contains("CLIENTCODE") And ldta.Columns.Contains("STATUS") Then
                                    For intloopcounter = 0 To ldta.Rows.Count - 1
                                        Dim clcode As String = ldta.Rows(intloopcounter).Item("CLIENTCODE").ToString.Trim
                                        ' The status column starts as the client code and becomes
                                        ' SUCCESS only when the STATUS text is "SUCCESS.".
                                        Dim Lcstatus As String = ldta.Rows(intloopcounter).Item("CLIENTCODE").ToString.Trim
                                        Dim lcremarks As String = ldta.Rows(intloopcounter).Item("STATUS").ToString.Trim
                                        If lcremarks = "SUCCESS." Then
                                            Lcstatus = "SUCCESS"
                                        End If


                                        modataAPIuploadstatus.Rows.Add(p_cexchange, clcode, "", Lcstatus, "", lcremarks)
                                    Next
                                Else
                                    MessageBox.Show(ltpl_dtaupload.Item2, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                                End If
                            End If
                        End If
                    End If

                Case exchopcode.NSEFO, exchopcode.NSECDS, exchopcode.NSEEQ
                    ' NSE takes the member ID but no user ID or key, and passes separate auth and
                    ' upload URLs.
                    Dim ltpl_dtaupload As Tuple(Of DataTable, String) = UploadfilethruAPI(p_cfilename, p_cexchange, p_cexchopcode, lcNSEAuthURL, lcNSEPassword, lcNSEUploadURL, lcNSEMemberID, "", "")
                    ldta = ltpl_dtaupload.Item1
                    If ldta Is Nothing Then
                        MessageBox.Show(ltpl_dtaupload.Item2, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                    Else
                        If ldta.Rows.Count > 0 Then
                            ' Only CLIENTCODE and FAILED_REASON are checked, but the loop also
                            ' reads ucc, email and status; if any of those is absent, the read
                            ' throws and the Catch returns False.
                            If ldta.Columns.Contains("CLIENTCODE") And ldta.Columns.Contains("FAILED_REASON") Then
                                For intloopcounter = 0 To ldta.Rows.Count - 1
                                    ' For NSE, the client code stored comes from the ucc column,
                                    ' while the CLIENTCODE value is only a placeholder that is
                                    ' always overwritten below.
                                    Dim lcclcode As String = ldta.Rows(intloopcounter).Item("ucc").ToString.Trim
                                    Dim lcrfiled_mailid As String = ldta.Rows(intloopcounter).Item("email").ToString.Trim
                                    Dim lcapistatus As String = ldta.Rows(intloopcounter).Item("CLIENTCODE").ToString.Trim
                                    Dim lcstatus As String = ldta.Rows(intloopcounter).Item("status").ToString.Trim
                                    Dim lcremarks As String = ldta.Rows(intloopcounter).Item("FAILED_REASON").ToString.Trim
                                    ' ACCEPTED maps to SUCCESS; any other NSE status keeps its raw
                                    ' text in the exchange status column.
                                    If lcstatus = "ACCEPTED" Then
                                        lcapistatus = "SUCCESS"
                                    Else
                                        lcapistatus = DBNull.Value.ToString
                                    End If

                                    modataAPIuploadstatus.Rows.Add(p_cexchange, lcclcode, lcrfiled_mailid, lcapistatus, lcstatus, lcremarks)
                                Next
                            Else
                                ' Without the expected columns, only the first row's FAILED_REASON
                                ' is shown; if that column is missing too, the read throws into
                                ' the Catch.
                                Dim lcPrompt As String = ldta.Rows(0).Item("FAILED_REASON").ToString.Trim
                                Dim drslt As DialogResult = MessageBox.Show(lcPrompt, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                            End If
                        End If

                    End If
                Case exchopcode.MCX
                    ' The MCX path accepts three reply layouts, checked in order, and records rows
                    ' for whichever matches first.
                    Dim ltpl_dtaupload As Tuple(Of DataTable, String) = UploadfilethruAPI(p_cfilename, p_cexchange, p_cexchopcode, LCMCXTOKENURL, LcMCXPassword, LCMCXTOKENURL, lcMCXMembercode, lcMCXUserID, LCMCXAPIKEY)
                    ldta = ltpl_dtaupload.Item1

                    If ldta Is Nothing Then
                        MessageBox.Show(ltpl_dtaupload.Item2, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                    Else
                        If ldta.Rows.Count > 0 Then
                            ' This layout is handled the same way as plain BSE: the client code
                            ' stands in as status unless STATUS reads "SUCCESS.".
                            If ldta.Columns.Contains("CLIENTCODE") And ldta.Columns.Contains("STATUS") Then
                                For intloopcounter = 0 To ldta.Rows.Count - 1
                                    Dim clcode As String = ldta.Rows(intloopcounter).Item("CLIENTCODE").ToString.Trim
                                    Dim Lcstatus As String = ldta.Rows(intloopcounter).Item("CLIENTCODE").ToString.Trim
                                    Dim lcremarks As String = ldta.Rows(intloopcounter).Item("STATUS").ToString.Trim
                                    If lcremarks = "SUCCESS." Then
                                        Lcstatus = "SUCCESS"
                                    End If

                                    Dim dr As DataRow = modataAPIuploadstatus.Rows.Add(p_cexchange, clcode, "", Lcstatus, "", lcremarks)
                                Next
                            ElseIf ldta.Columns.Contains("CLIENT CODE") And ldta.Columns.Contains("Remarks") And ldta.Columns.Contains("STATUS") And ldta.Columns.Contains("STATUS_DESCRIPTION") Then

                                For intloopcounter = 0 To ldta.Rows.Count - 1
                                    Dim lcexchremarks As String = ldta.Rows(intloopcounter).Item("Remarks").ToString.Trim
                                    Dim clcode As String = ldta.Rows(intloopcounter).Item("CLIENT CODE").ToString.Trim
                                    Dim Lcstatus As String = ldta.Rows(intloopcounter).Item("STATUS_DESCRIPTION").ToString.Trim
                                    Dim lcremarks As String = ldta.Rows(intloopcounter).Item("STATUS").ToString.Trim
                                    If lcremarks = "SUCCESS." Then
                                        Lcstatus = "SUCCESS"
                                    End If


                                    Dim dr As DataRow = modataAPIuploadstatus.Rows.Add(p_cexchange, clcode, "", Lcstatus, lcexchremarks, lcremarks)
                                Next
                            Else
                                ' When neither layout matches, a single summary row is recorded
                                ' from the first row; if these columns are also absent, nothing is
                                ' recorded and no message is shown.
                                If ldta.Columns.Contains("PROCESSING_RESULT_DESCRIPTION") And ldta.Columns.Contains("remarks") Then
                                    Dim lcPrompt As String = ldta.Rows(0).Item("PROCESSING_RESULT_DESCRIPTION").ToString.Trim
                                    Dim lcremarks As String = ldta.Rows(0).Item("remarks").ToString.Trim


                                    ' The summary row has an empty client code because it
                                    ' describes the whole file rather than one client.
                                    Dim dr As DataRow = modataAPIuploadstatus.Rows.Add(p_cexchange, "", "", lcPrompt, "", lcremarks)
                                End If

                            End If
                        End If
                    End If

            End Select

            ' Reached after every handled branch, including ones that only showed a message, so
            ' callers cannot tell a reported API failure from success.
            Return New Tuple(Of String, Boolean)("", True)

        Catch ex As Exception
            ' The full message and stack trace go to the log, while the caller receives only the
            ' message in Item1.
            CCMService.Common.Logger.WriteLog(LogCategory.Exception, "Exception : " & ex.Message & vbNewLine & ex.StackTrace)
            Return New Tuple(Of String, Boolean)(ex.Message, False)
        End Try
    End Function
End Class
