' Runs the automated account-processing chain for one client row from the dummy client grid, then
' stores each step's outcome in the database through a stored procedure. The function opens one
' Oracle connection and passes it to every step helper. It reads the row's values and the client's
' saved statuses, then runs the steps in a fixed order: journal checker, next step, NSDL export, a
' backend status check, backend download, iTrader upload, file move and KRA upload. Each step is
' gated by a step switch held outside the method, by the row's AutoProcessRequiredAtType, and by a
' saved status that marks it as already done. Option Compare Text makes every "Pass"/"Fail"
' comparison case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmAutoProcessAccount
    Inherits XtraForm

    ''' <summary>
    ''' Processes the grid row at myRowHandle. There is no Return statement, so callers always get
    ''' Nothing; outcomes reach only the log, the grids and the final stored-procedure call.
    ''' </summary>
    Private Function DoAutoProcessFirstSteptoItraderBackend(myRowHandle As Integer) As Object
        ' Declared before the Try so the Catch can close the same connection when any later step
        ' throws.
        Dim objConn As New OracleConnection
        Try
            ' Builds the connection string from the user ID, the password and the first entry of
            ' strDBServer.
            Dim strConString As String = "" & strDBUserID & "" & strDBPassword & "" & strDBServer(0) & ""
            objConn = New OracleConnection(strConString)
            objConn.Open()
            ' The ToString calls throw if the cell is Nothing, and the CInt conversions below
            ' throw on non-numeric text; either error lands in the Catch and no step runs.
            Dim strClientCode As String = grvwDummyClientlist.GetRowCellValue(myRowHandle, "ClientCode").ToString.Trim()
            Dim strAccOpenBy As String = grvwDummyClientlist.GetRowCellValue(myRowHandle, "AccOpenBy").ToString.Trim
            Dim strDematAccOpenDate As String = grvwDummyClientlist.GetRowCellValue(myRowHandle, "DematAccOpenDate").ToString.Trim
            Dim strLDCID As Integer = CInt(grvwDummyClientlist.GetRowCellValue(myRowHandle, "LDCID").ToString.Trim)
            Dim strAutoProcessRequiredAtType As Integer = CInt(grvwDummyClientlist.GetRowCellValue(myRowHandle, "AutoProcessRequiredAtType").ToString.Trim)
            Dim strClientID As String = grvwDummyClientlist.GetRowCellValue(myRowHandle, "ClientID").ToString.Trim
            Dim stritraderuserID As String = grvwDummyClientlist.GetRowCellValue(myRowHandle, "moneyLineUserName").ToString.Trim

            Dim strStatusClientCreationJournal As String = String.Empty
            Dim strAccountCloserStatus As String = String.Empty
            Dim strMoveFile As String = String.Empty
            Dim strCheckSumStatus As String = String.Empty
            Dim strItraderUploadStatus As String = String.Empty
            Dim dtClientcretionstatus As New DataTable
            Dim objClientcretionstatus As Object
            ' Fetches the client's saved statuses. Only the first row is read, and the values stay
            ' empty when there are no rows, so no step is treated as already done.
            objClientcretionstatus = clientCreationDAL.getAutoProcessAccount(userid, 4, "", strClientCode, "", "", "", "", "", "", "", UATFlag)
            dtClientcretionstatus = CommonFunctions.ConvertDBNulls(objClientcretionstatus, UATFlag)
            If dtClientcretionstatus IsNot Nothing Then
                If dtClientcretionstatus.Rows.Count > 0 Then
                    ' A value of "1" in these columns later lets a step count as Pass without
                    ' re-running it. The journal checker status gates the NSDL step, the
                    ' money-transfer status gates the file move, the fund transfer status gates
                    ' the KRA upload, and the last value gates the iTrader upload.
                    strStatusClientCreationJournal = dtClientcretionstatus.Rows(0)("ClntCreJnrlCheckerStatus").ToString.Trim()
                    strAccountCloserStatus = dtClientcretionstatus.Rows(0)("AccountCloserBackendStatus").ToString.Trim()
                    strMoveFile = dtClientcretionstatus.Rows(0)("ChkFndMoneyTrasfBackendSts").ToString.Trim()
                    strCheckSumStatus = dtClientcretionstatus.Rows(0)("BOFundDmatTransferSts").ToString.Trim()
                    strItraderUploadStatus = dtClientcretionstatus.Rows(0)("").ToString.Trim()
                End If
            End If
            Dim strBackendDownloadResult As String = String.Empty
            Dim strMoveFileResult As String = String.Empty
            Dim strKRAUploadResult As String = String.Empty

            ' Result variables that are never assigned stay Nothing; VB's & treats Nothing as an
            ' empty string, so the log lines and the procedure arguments still get a value.
            Dim strClientcreationbackendChecker As String
            Dim strClientcreationbackendCheckerMsg As String
            Dim strProcessNextStep As String
            Dim strProcessNextStepMsg As String
            Dim strNSDLProcess As String
            Dim strNSDLProcessMsg As String
            Dim strClientcreationbackenddownload As String
            Dim strClientcreationbackenddownloadMsg As String
            Dim strUploaditrader As String
            Dim strUploaditraderMsg As String
            Dim strClientcreationbackendMoveFile As String
            Dim strClientcreationbackendMoveFileMsg As String
            Dim strClientcreationbackendCheckSum As String
            Dim strClientcreationbackendCheckSumMsg As String

            If strStepJournalChecker = "Pass" Then
                ' The checker result counts only when a tuple comes back; on failure the tuple's
                ' message is kept, and on success the message is cleared.
                Dim strChkr As Tuple(Of Boolean, String) = ApproveClientCreationJournalChecker(objConn, strClientCode)
                If strChkr IsNot Nothing Then
                    strClientcreationbackendChecker = IIf(strChkr.Item1, "Pass", "Fail")
                    strClientcreationbackendCheckerMsg = IIf(strChkr.Item1, "", strChkr.Item2)
                End If
            End If

            If strStepProcessNext = "Pass" Then
                ' The type values that run this step (2, 3, 6, 7) are the ones with the 2 bit set.
                ' NSDL uses 4, 5, 6, 7 (the 4 bit) and the download uses 1, 3, 5, 7 (the 1 bit).
                ' For example, 5 runs NSDL and the download but skips this step.
                If strAutoProcessRequiredAtType = 3 Or strAutoProcessRequiredAtType = 2 Or strAutoProcessRequiredAtType = 6 Or strAutoProcessRequiredAtType = 7 Then
                    ' Convert.ToInt32 throws on a non-numeric ClientID, which ends the whole run
                    ' in the Catch.
                    Dim intClientID As Integer = Convert.ToInt32(strClientID)
                    Dim objNextStep = ApproveProcessNextSteap(objConn, strClientCode, strLDCID, intClientID)
                    ' BeginInvoke queues the grid refresh on the control's UI thread and returns
                    ' at once, so the refresh may happen after later steps have started.
                    grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                    strProcessNextStep = IIf(objNextStep.Item1, "Pass", "Fail")
                    strProcessNextStepMsg = IIf(objNextStep.Item1, "", objNextStep.Item2)
                End If
            End If

            If strStepNSDL = "Pass" Then
                If strAutoProcessRequiredAtType = 4 Or strAutoProcessRequiredAtType = 5 Or strAutoProcessRequiredAtType = 6 Or strAutoProcessRequiredAtType = 7 Then
                    ' NSDL is skipped as Pass when the saved journal checker status is "1". The
                    ' dedicated NSDL status is not consulted here.
                    If strStatusClientCreationJournal = "1" Then
                        strNSDLProcess = "Pass"
                        strNSDLProcessMsg = String.Empty
                    Else
                        Dim objNextStepNSDL = AutoExportNSDL(objConn, strClientCode, strLDCID, stritraderuserID, False)
                        If objNextStepNSDL IsNot Nothing Then
                            grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                            strNSDLProcess = IIf(objNextStepNSDL.Item1, "Pass", "Fail")
                            strNSDLProcessMsg = IIf(objNextStepNSDL.Item1, "", objNextStepNSDL.Item2)
                        End If
                    End If
                End If
            End If

            ' The status object is reused to hold SQL text. The query is filtered to NSE and this
            ' row's LDCID.
            objClientcretionstatus = String.Empty
            Dim strErrorMsg As String = String.Empty
            objClientcretionstatus &= ""
            objClientcretionstatus &= " and ExchangeName='NSE'"
            objClientcretionstatus &= " and LDCID=" & CStr(strLDCID)
            ' In UAT mode a random number from Rnd is appended, the text is logged, encrypted with
            ' CommonCryptoEngine.EncryptSql and logged again before it is executed.
            If CDbl(UATFlag) = 1 Then
                strRandomNo = CStr(Rnd())
                objClientcretionstatus &= "" & strRandomNo
                Logger.WriteLog(LogCategory.Debug, "" & objClientcretionstatus)
                objClientcretionstatus = CommonCryptoEngine.EncryptSql(objClientcretionstatus, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "" & objClientcretionstatus)
            End If
            Dim dtBackendStatus As DataTable = DBHelper.GetDataTable(objClientcretionstatus, strDBUserID, strDBPassword, strDBServer(0), strErrorMsg, UATFlag)
            ' Reads two status values from the first row. If the query returns no rows, Rows(0)
            ' throws and the run ends in the Catch, so no later step and no result write take
            ' place.
            Dim strNextStepStatus As String = CStr(dtBackendStatus.Rows(0)(""))
            Dim strNSDLStatus As String = CStr(dtBackendStatus.Rows(0)(""))
            ' A failed next step, for a type that uses it, switches off all four later steps. The
            ' switches live outside this method and nothing here sets them back, so the change can
            ' carry into later calls.
            If strNextStepStatus = "Fail" And (strAutoProcessRequiredAtType = 2 Or strAutoProcessRequiredAtType = 3 Or strAutoProcessRequiredAtType = 6 Or strAutoProcessRequiredAtType = 7) Then
                strStepBackendDownload = "Fail"
                strStepKRAUpload = "Fail"
                strStepMoveFile = "Fail"
                strStepItraderUpload = "Fail"
            End If
            ' The same cascade for a failed NSDL status, applied to the types that have the 4 bit
            ' set.
            If strNSDLStatus = "Fail" And (strAutoProcessRequiredAtType = 4 Or strAutoProcessRequiredAtType = 5 Or strAutoProcessRequiredAtType = 6 Or strAutoProcessRequiredAtType = 7) Then
                strStepBackendDownload = "Fail"
                strStepKRAUpload = "Fail"
                strStepMoveFile = "Fail"
                strStepItraderUpload = "Fail"
            End If
            ' This check runs after the two failure overrides, so when the setting at index 16
            ' matches, the KRA upload is switched back on even if an earlier step failed.
            If objAppSettings(16) = "" Then strStepKRAUpload = "Pass"
            dtBackendStatus.Dispose()
            Logger.WriteLog(LogCategory.Debug, "" & strNextStepStatus)
            Logger.WriteLog(LogCategory.Debug, "" & strNSDLStatus)
            Logger.WriteLog(LogCategory.Info, "" & CStr(strLDCID))
            Logger.WriteLog(LogCategory.Info, "" & strStepBackendDownload)

            If strStepBackendDownload = "Pass" Then
                ' The download is keyed on the demat opening date and LDCID rather than on the
                ' client code. Its third tuple item is kept as the raw result that is written at
                ' the end.
                If strAutoProcessRequiredAtType = 1 Or strAutoProcessRequiredAtType = 3 Or strAutoProcessRequiredAtType = 5 Or strAutoProcessRequiredAtType = 7 Then
                    Dim objDownload = DownloadClientFromBackend(objConn, strDematAccOpenDate, strLDCID)
                    If objDownload IsNot Nothing Then
                        ' The main client grid is refreshed only when it has no active filter; the
                        ' dummy list is always refreshed, whether or not a result came back.
                        If grvwClientList.ActiveFilterString = String.Empty Then
                            grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                        End If
                        grconDummyClientlist.BeginInvoke(New Action(Sub() grvwDummyClientlist.RefreshData()))
                        strClientcreationbackenddownload = IIf(objDownload.Item1, "Pass", "Fail")
                        strClientcreationbackenddownloadMsg = IIf(objDownload.Item1, "", objDownload.Item2)
                        strBackendDownloadResult = objDownload.Item3
                    Else
                        If grvwClientList.ActiveFilterString = String.Empty Then grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                        grconDummyClientlist.BeginInvoke(New Action(Sub() grvwDummyClientlist.RefreshData()))
                    End If
                End If
            End If

            ' Parses the raw download result to decide whether to skip the iTrader upload. For a
            ' result such as A~B|C~D, the first entry A~B splits into A and B, and B is the value
            ' compared. A first entry without "~" never sets the skip flag.
            Dim blnSkipItraderUpload As Boolean = False
            If Trim(strBackendDownloadResult) <> "" Then
                Dim arrDownloadResult As String() = strBackendDownloadResult.Split("|"c)
                If arrDownloadResult.Count > 0 Then
                    Dim strFirstResult As String = arrDownloadResult(0)
                    Dim arrResultParts As String() = strFirstResult.Split("~"c)
                    If arrResultParts.Count > 1 Then
                        Dim strResultStatus As String = arrResultParts(1)
                        If strResultStatus = "" Then blnSkipItraderUpload = True
                    End If
                End If
            End If

            Logger.WriteLog(LogCategory.Info, "" & CStr(strLDCID))
            Logger.WriteLog(LogCategory.Info, "" & strStepItraderUpload)
            If strStepItraderUpload = "Pass" Then
                ' A saved iTrader status of "1" counts as Pass without uploading again. When the
                ' skip flag is set, no upload runs and the iTrader result stays Nothing.
                If strItraderUploadStatus = "1" Then
                    strUploaditrader = "Pass"
                    strUploaditraderMsg = String.Empty
                Else
                    If Not blnSkipItraderUpload Then
                        ' The type code is passed through to the upload, so the uploader can act
                        ' differently per type.
                        Dim objItrader = UploadClientToItrader(objConn, strClientCode, strLDCID, strAutoProcessRequiredAtType)
                        If objItrader IsNot Nothing Then
                            If grvwClientList.ActiveFilterString = String.Empty Then
                                grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                            End If
                            grconDummyClientlist.BeginInvoke(New Action(Sub() grvwDummyClientlist.RefreshData()))
                            strUploaditrader = IIf(objItrader.Item1, "Pass", "Fail")
                            ' On failure, the stored message combines the tuple's second, third
                            ' and fourth items with the client code.
                            strUploaditraderMsg = IIf(objItrader.Item1, "", objItrader.Item2 & "" & objItrader.Item3 & "" & strClientCode & "" & objItrader.Item4)
                        Else
                            grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                            grconDummyClientlist.BeginInvoke(New Action(Sub() grvwDummyClientlist.RefreshData()))
                        End If
                    End If
                End If
            End If

            Logger.WriteLog(LogCategory.Info, "" & CStr(strLDCID))
            Logger.WriteLog(LogCategory.Info, "" & strStepMoveFile)
            ' A saved money-transfer status of "1" marks the file move as done; otherwise the move
            ' runs and its third tuple item is kept as the raw move result.
            If strStepMoveFile = "Pass" Then
                If strMoveFile = "1" Then
                    strClientcreationbackendMoveFile = "Pass"
                    strClientcreationbackendMoveFileMsg = String.Empty
                Else
                    Dim objMoveFile = ClientCreationBackendMoveFile("", objConn, strClientCode, strLDCID)
                    If objMoveFile IsNot Nothing Then
                        If grvwClientList.ActiveFilterString = String.Empty Then grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                        grconDummyClientlist.BeginInvoke(New Action(Sub() grvwDummyClientlist.RefreshData()))
                        strClientcreationbackendMoveFile = IIf(objMoveFile.Item1, "Pass", "Fail")
                        strClientcreationbackendMoveFileMsg = IIf(objMoveFile.Item1, "", objMoveFile.Item2)
                        strMoveFileResult = objMoveFile.Item3
                    Else
                        If grvwClientList.ActiveFilterString = String.Empty Then
                            grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                        End If
                        grconDummyClientlist.BeginInvoke(New Action(Sub() grvwDummyClientlist.RefreshData()))
                    End If
                End If
            End If

            Logger.WriteLog(LogCategory.Info, "" & CStr(strLDCID))
            Logger.WriteLog(LogCategory.Info, "" & strStepKRAUpload)
            If strStepKRAUpload = "Pass" Then
                Logger.WriteLog(LogCategory.Info, "")
                Logger.WriteLog(LogCategory.Info, "" & strCheckSumStatus)
                ' A saved fund transfer status of "1" marks the KRA step as Pass; otherwise the
                ' KRA API upload runs and its third tuple item is kept as the raw KRA result.
                If strCheckSumStatus = "1" Then
                    strClientcreationbackendCheckSum = "Pass"
                    strClientcreationbackendCheckSumMsg = String.Empty
                Else
                    Logger.WriteLog(LogCategory.Info, "")
                    Dim objKRAUpload = UploadtoKRAAPI_Autprocess("", objConn, strClientCode, strLDCID)
                    If objKRAUpload IsNot Nothing Then
                        If grvwClientList.ActiveFilterString = String.Empty Then grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                        grconDummyClientlist.BeginInvoke(New Action(Sub() grvwDummyClientlist.RefreshData()))
                        strClientcreationbackendCheckSum = IIf(objKRAUpload.Item1, "Pass", "Fail")
                        strClientcreationbackendCheckSumMsg = IIf(objKRAUpload.Item1, "", objKRAUpload.Item2)
                        strKRAUploadResult = objKRAUpload.Item3
                    Else
                        If grvwClientList.ActiveFilterString = String.Empty Then grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                        grconDummyClientlist.BeginInvoke(New Action(Sub() grvwDummyClientlist.RefreshData()))
                    End If
                End If
            End If

            Logger.WriteLog(LogCategory.Info, "" & CStr(strLDCID))
            Logger.WriteLog(LogCategory.Info, "" & strClientcreationbackendChecker)
            Logger.WriteLog(LogCategory.Info, "" & strClientcreationbackendCheckerMsg)
            Logger.WriteLog(LogCategory.Info, "" & strProcessNextStep)
            Logger.WriteLog(LogCategory.Info, "" & strProcessNextStepMsg)
            Logger.WriteLog(LogCategory.Info, "" & strNSDLProcess)
            Logger.WriteLog(LogCategory.Info, "" & strNSDLProcessMsg)
            Logger.WriteLog(LogCategory.Info, "" & strClientcreationbackenddownload)
            Logger.WriteLog(LogCategory.Info, "" & strClientcreationbackenddownloadMsg)
            Logger.WriteLog(LogCategory.Info, "" & strUploaditrader)
            Logger.WriteLog(LogCategory.Info, "" & strUploaditraderMsg)
            Logger.WriteLog(LogCategory.Info, "" & strClientcreationbackendMoveFile)
            Logger.WriteLog(LogCategory.Info, "" & strClientcreationbackendMoveFileMsg)
            Logger.WriteLog(LogCategory.Info, "" & strClientcreationbackendCheckSum)
            Logger.WriteLog(LogCategory.Info, "" & strClientcreationbackendCheckSumMsg)
            Logger.WriteLog(LogCategory.Info, "" & strBackendDownloadResult)
            Logger.WriteLog(LogCategory.Info, "" & strMoveFileResult)
            Logger.WriteLog(LogCategory.Info, "" & strKRAUploadResult)

            ' The procedure takes its arguments by position, so this order must not change. The
            ' list holds 19 entries: a leading value, the LDCID, a status and message pair for
            ' each of the seven steps, and the three raw results.
            Dim arr As New ArrayList
            With arr
                .Add("")
                .Add("" & CStr(strLDCID))
                .Add("" & strClientcreationbackendChecker)
                .Add("" & strClientcreationbackendCheckerMsg)
                .Add("" & strProcessNextStep)
                .Add("" & strProcessNextStepMsg)
                .Add("" & strNSDLProcess)
                .Add("" & strNSDLProcessMsg)
                .Add("" & strClientcreationbackenddownload)
                .Add("" & strClientcreationbackenddownloadMsg)
                .Add("" & strUploaditrader)
                .Add("" & strUploaditraderMsg)
                .Add("" & strClientcreationbackendMoveFile)
                .Add("" & strClientcreationbackendMoveFileMsg)
                .Add("" & strClientcreationbackendCheckSum)
                .Add("" & strClientcreationbackendCheckSumMsg)
                .Add("" & strBackendDownloadResult)
                .Add("" & strMoveFileResult)
                .Add("" & strKRAUploadResult)
            End With
            ' Runs on the connection that is already open, so it shares the session used by the
            ' step helpers.
            Dim strResult As String = CStr(DBHelper.ExecuteProcedure("", arr, strDBUserID, strDBPassword, strDBServer(0), 1L, objConn))
            ' The first two characters of the result decide the outcome. On a match the grids are
            ' refreshed; otherwise the rest of the result after those two characters is shown to
            ' the user as a message.
            If strResult.Substring(0, 2) = "" Then
                If grvwClientList.ActiveFilterString = String.Empty Then
                    grconClientList.BeginInvoke(New Action(Sub() grvwClientList.RefreshData()))
                End If
                grconDummyClientlist.BeginInvoke(New Action(Sub() grvwDummyClientlist.RefreshData()))
            Else
                CommonFunctions.ShowMessage(strResult.Substring(2), Text, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
            End If
            arr.Clear()
            objConn.Close()
        Catch ex As Exception
            ' Any exception in any step is logged against this form, and the connection is closed.
            ' The result procedure is not called, so nothing from this run is stored.
            CommonFunctions.DatalogException(ex, Me)
            objConn.Close()
        End Try
    End Function

End Class
