' Runs one switch-request job against the Oracle database and reports the outcome of its three
' steps as a tuple. The bits of SrId mark which steps are pending. A "NEW" result code may first
' be checked against SR_FILE and turned into "EXIST", and when step 3 needs an upload a small text
' file is written and sent by FTP. One Oracle package procedure, picked from SrId and the
' Status_Check, Status_Config and Status_Upload values, is then called through
' ExecuteProcedure_Async. Its reply is parsed into the messages for each step. The step flags
' In_Result_Telnet1..3 and the Status_*, SR_* and gc* values are not declared here, so they are
' held outside this method and read or overwritten on every call.
Imports System.Text
Imports DevExpress.XtraPrinting
Imports CCMService.Entity
Imports TorveDor.ZENSATRO
Imports Oracle.ManagedDataAccess.Client
Imports System.Web
Imports System.Configuration
Imports System.Data.SqlClient
Imports System.IO.Compression
Imports CCMService.Entity.ClsSR_Service_Confirm
Imports CCMService.Entity.ClsSDSystemOfc_SROrder
Imports System.Data.Common
Imports Renci.SshNet
Imports Renci.SshNet.Common
Imports System.Web.Script.Serialization
Imports CCMService.Common

Partial Public Class DataService
    Implements IDataService

#Region "Function Export Excel"
#Region "Function Chương trình tích hợp"


    ''' <summary>
    ''' Returns (success, step 1 message, step 2 message, step 3 message); a message stays empty
    ''' unless an early exit, an "OK" reply or a parsed reply fills it.
    ''' </summary>
    Private Function SwitchReady(conn As OracleConnection, SerialNumber_POP As String, CustomerId As Integer, SrId As Integer, ResultCode As String, Bundle_Value As String) As Tuple(Of Boolean, String, String, String)
        WriteLog1(LogCategory.INFO, "Call SwitchReady: " & SerialNumber_POP)
        Dim numRetry As Integer = 0
        Dim retry As Boolean = False
        Dim timer As Integer = 0

        Dim ProcessID = ""
        Dim ParentProcessId = ""
        Dim ResultCodeTelnet = ""
        Dim ErrorMessage = ""
        Dim Resultdescription = ""
        ' The folder name is read from GdrctryDataSR at call time; cases 4 and 5 later append
        ' "\Done" to this path.
        Dim FilePath As String = CStr("SR\" & GdrctryDataSR("SRFolder") & "\")

        Dim GroupID As Long = 0
        Dim ArrListCommand = New ArrayList
        Dim isGenerateTelnet As Boolean = False
        Dim Result_Telnet1 = ""
        Dim Result_Telnet2 = ""
        Dim Result_Telnet3 = ""
        Dim WaitError = ""
        Dim IsBreak As Boolean = False

        Dim dt As New DataTable
        dt.Columns.Add("TelNetId")
        Dim col_CommandID = dt.Columns.Add("CommandID")
        Dim col_BundleOutput = dt.Columns.Add("BundleOutput")
        Dim col_RowNum = dt.Columns.Add("RowNum")

        Try
            Dim SerialNumber_Substr = SerialNumber_POP
            Dim CustomerId_Substr = CustomerId
            Dim SRId_Substr = SrId
            IsBreak = False
            WaitError = ""
            ' SrId works as a three-bit mask: bit 1 is step 1, bit 2 is step 2 and bit 4 is step
            ' 3. For example, 5 = 1 + 4 marks steps 1 and 3 PENDING and step 2 FINISHED. A value
            ' outside 1–7 matches no case, so the flags keep whatever an earlier call left in
            ' them.
            Select Case SRId_Substr
                Case 1
                    In_Result_Telnet1 = ActionStatus.PENDING
                    In_Result_Telnet2 = ActionStatus.FINISHED
                    In_Result_Telnet3 = ActionStatus.FINISHED
                Case 2
                    In_Result_Telnet1 = ActionStatus.FINISHED
                    In_Result_Telnet2 = ActionStatus.PENDING
                    In_Result_Telnet3 = ActionStatus.FINISHED
                Case 3
                    In_Result_Telnet1 = ActionStatus.PENDING
                    In_Result_Telnet2 = ActionStatus.PENDING
                    In_Result_Telnet3 = ActionStatus.FINISHED
                Case 4
                    In_Result_Telnet1 = ActionStatus.FINISHED
                    In_Result_Telnet2 = ActionStatus.FINISHED
                    In_Result_Telnet3 = ActionStatus.PENDING
                Case 5
                    In_Result_Telnet1 = ActionStatus.PENDING
                    In_Result_Telnet2 = ActionStatus.FINISHED
                    In_Result_Telnet3 = ActionStatus.PENDING
                Case 6
                    In_Result_Telnet1 = ActionStatus.FINISHED
                    In_Result_Telnet2 = ActionStatus.PENDING
                    In_Result_Telnet3 = ActionStatus.PENDING
                Case 7
                    In_Result_Telnet1 = ActionStatus.PENDING
                    In_Result_Telnet2 = ActionStatus.PENDING
                    In_Result_Telnet3 = ActionStatus.PENDING
            End Select

            Dim FileName As String
            Dim ArrListParam As ArrayList
            Dim ResultProc As String
            Dim dtCheck As DataTable
            Dim Sql As String
            ' The duplicate check runs only for a new request whose step 1 is pending. VB's And
            ' evaluates both sides before combining them.
            If ResultCode = "NEW" And In_Result_Telnet1 = ActionStatus.PENDING Then
                dtCheck = New DataTable
                ' Single quotes are doubled so the bundle value stays inside the SQL literal, and
                ' a Nothing value becomes an empty string.
                Sql = "SELECT 1 FROM SR_FILE WHERE FILE_NAME = '" & If(Bundle_Value, String.Empty).Replace("'", "''") & "'"
                ' A random number is added as a trailing SQL comment, so the statement text
                ' differs from call to call without changing the query.
                RandomNum = CStr(Rnd())
                Sql = Sql & " --" & RandomNum
                Logger.WriteLog(LogCategory.INFO, "Sql check: " & Sql)
                ' The statement is encrypted before GetDataTable_Auto runs it on the cntDMS
                ' connection.
                Sql = CommonCryptoEngine.EncryptSql(Sql, "YOUR_SQL_KEY")
                dtCheck = GetDataTable_Auto(Sql, cntDMS)
                ' Any matching row is enough. The changed code is what later goes to the procedure
                ' as _SWITCH_PORT=EXIST.
                If dtCheck.Rows.Count > 0 Then ResultCode = "EXIST"
            End If

            FileName = ""
            Dim writer As System.IO.StreamWriter
            Dim content As String
            ' The upload file is written only when step 3 is pending and the upload status is
            ' already FINISHED. Those same conditions hold in every later branch that passes
            ' FileName to UPLOAD_FILE, so that name is never empty there.
            If In_Result_Telnet3 = ActionStatus.PENDING And Status_Upload = ActionStatus.FINISHED Then
                ' The timestamp is precise to the second. For serial "ABC" the name is "SR_ABC"
                ' followed by 14 digits and ".txt", so two calls for one serial within the same
                ' second write to the same file.
                FileName = "SR_" & SerialNumber_POP & Format(Now, "yyyyMMddHHmmss") & ".txt"
                ' False overwrites any existing file, and Encoding.Default writes in the system
                ' ANSI code page.
                writer = New System.IO.StreamWriter(ConfigurationManager.AppSettings("SRFilePath") & "\" & FileName, False, Encoding.Default)
                ' For serial "ABC" and customer 42, the file holds the single line "ABC|42|END".
                content = SerialNumber_POP & "|" & CStr(CustomerId) & "|"
                writer.Write(content.ToString())
                writer.WriteLine("END")
                writer.Close()
                ' An FTP failure ends the call before any procedure runs, with only the third
                ' message set.
                If Not Ftptransfer(gcHostname, gcFTPUserID, gcFTPUserpassword, gcFTPportnumber, "", FileName) Then
                    Result_Telnet3 = "FTP transfer failed"
                    Return New Tuple(Of Boolean, String, String, String)(False, Result_Telnet1, Result_Telnet2, Result_Telnet3)
                End If
            End If

            ' Every step procedure receives this list: a fixed first entry and then name=value
            ' pairs. The pending/finished flags and statuses are sent as they are, so the
            ' procedure sees the same step decisions made here.
            ArrListParam = New ArrayList
            With ArrListParam
                .Add("BundleCableSwitch")
                .Add("_SWITCH_PORT=" & ResultCode)
                .Add("ONSTATUS=" & SerialNumber_Substr)
                .Add("DropStatus=" & CStr(CustomerId_Substr))
                .Add("CHGCNT=" & In_Result_Telnet1)
                .Add("FTPID=" & In_Result_Telnet2)
                .Add("Bundle_Value=" & In_Result_Telnet3)
                .Add("CheckAction=" & Status_Check)
                .Add("ConfigAction=" & Status_Config)
                .Add("UploadAction=" & Status_Upload)
                .Add("Value1=" & SR_Value1)
                .Add("Value2=" & SR_Value2)
                .Add("Value3=" & SR_Value3)
                .Add("Value4=" & SR_Value4)
                .Add("Value5=" & SR_Value5)
            End With

            ResultProc = ""
            ' The second switch on the same mask picks the procedure. A status that is neither
            ' FINISHED nor PENDING in a two-way branch leaves ResultProc empty, and the call then
            ' falls through to a False result.
            Select Case SRId_Substr
                Case 1
                    ResultProc = ExecuteProcedure_Async("PKG_SR.STEP1", ArrListParam, 1, cntDMS, True)
                Case 2
                    If Status_Config = ActionStatus.FINISHED Then
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP2", ArrListParam, 1, cntDMS, True)
                    ElseIf Status_Config = ActionStatus.PENDING Then
                        IsBreak = True
                        Result_Telnet2 = "Step 2 configuration is not ready"
                    End If
                Case 3
                    If Status_Config = ActionStatus.FINISHED Then
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP2", ArrListParam, 1, cntDMS, True)
                    ElseIf Status_Config = ActionStatus.PENDING Then
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP2_CONFIG", ArrListParam, 1, cntDMS, True)
                    End If
                ' The upload is done in order: UPLOAD_FILE with its own parameter list, then
                ' CheckFileUploaded for the serial, and only after that STEP2_UPLOAD. If the check
                ' fails, the method returns at once with the check's message as the step 3 result.
                Case 4
                    If Status_Upload = ActionStatus.FINISHED Then
                        ArrListCommand.Add("BundleCableSwitch")
                        ArrListCommand.Add("FileName=" & FileName)
                        ArrListCommand.Add("FilePath=" & SR_SourcePath)
                        ResultProc = ExecuteProcedure_Async("PKG_SR.UPLOAD_FILE", ArrListCommand, 1, cntDMS, True)
                        Dim checkResult As Tuple(Of Boolean, String) = CheckFileUploaded(SerialNumber_Substr)
                        If Not checkResult.Item1 Then
                            Result_Telnet3 = checkResult.Item2
                            Return New Tuple(Of Boolean, String, String, String)(False, Result_Telnet1, Result_Telnet2, Result_Telnet3)
                        End If
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP2_UPLOAD", ArrListParam, 1, cntDMS, True)
                        ResultCodeTelnet = SR_SourcePath & "\Done"
                        ErrorMessage = SR_TargetPath & "\Archive"
                        FilePath &= "\Done"
                    Else
                        IsBreak = True
                        Result_Telnet3 = "File upload is not ready"
                    End If
                ' Same upload sequence as case 4. If the upload is still pending, STEP3_CONFIG
                ' runs instead and no file is sent.
                Case 5
                    If Status_Upload = ActionStatus.FINISHED Then
                        ArrListCommand.Add("BundleCableSwitch")
                        ArrListCommand.Add("FileName=" & FileName)
                        ArrListCommand.Add("FilePath=" & SR_SourcePath)
                        ResultProc = ExecuteProcedure_Async("PKG_SR.UPLOAD_FILE", ArrListCommand, 1, cntDMS, True)
                        ErrorMessage = SR_TargetPath & "\Pending"
                        Dim checkResult As Tuple(Of Boolean, String) = CheckFileUploaded(SerialNumber_Substr)
                        If Not checkResult.Item1 Then
                            Result_Telnet3 = checkResult.Item2
                            Return New Tuple(Of Boolean, String, String, String)(False, Result_Telnet1, Result_Telnet2, Result_Telnet3)
                        End If
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP2_UPLOAD", ArrListParam, 1, cntDMS, True)
                        ResultCodeTelnet = SR_SourcePath & "\Done"
                        ErrorMessage = SR_TargetPath & "\Archive"
                        FilePath &= "\Done"
                    ElseIf Status_Upload = ActionStatus.PENDING Then
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP3_CONFIG", ArrListParam, 1, cntDMS, True)
                    End If
                ' STEP3 runs after a successful upload check, and also when the upload is not
                ' finished.
                Case 6
                    If Status_Upload = ActionStatus.FINISHED Then
                        ArrListCommand.Add("BundleCableSwitch")
                        ArrListCommand.Add("FileName=" & FileName)
                        ArrListCommand.Add("FilePath=" & SR_SourcePath)
                        ResultProc = ExecuteProcedure_Async("PKG_SR.UPLOAD_FILE", ArrListCommand, 1, cntDMS, True)
                        ErrorMessage = SR_TargetPath & "\Pending"
                        Dim checkResult As Tuple(Of Boolean, String) = CheckFileUploaded(SerialNumber_Substr)
                        If Not checkResult.Item1 Then
                            Result_Telnet3 = checkResult.Item2
                            Return New Tuple(Of Boolean, String, String, String)(False, Result_Telnet1, Result_Telnet2, Result_Telnet3)
                        End If
                    End If
                    ResultProc = ExecuteProcedure_Async("PKG_SR.STEP3", ArrListParam, 1, cntDMS, True)
                ' After the optional upload, the procedure is picked from the combination of the
                ' three statuses. A combination not listed keeps ResultProc as it was, which is
                ' the UPLOAD_FILE reply if an upload ran and empty otherwise.
                Case 7
                    If Status_Upload = ActionStatus.FINISHED Then
                        ArrListCommand.Add("BundleCableSwitch")
                        ArrListCommand.Add("FileName=" & FileName)
                        ArrListCommand.Add("FilePath=" & SR_SourcePath)
                        ResultProc = ExecuteProcedure_Async("PKG_SR.UPLOAD_FILE", ArrListCommand, 1, cntDMS, True)
                        ErrorMessage = SR_TargetPath & "\Pending"
                        Dim checkResult As Tuple(Of Boolean, String) = CheckFileUploaded(SerialNumber_Substr)
                        If Not checkResult.Item1 Then
                            Result_Telnet3 = checkResult.Item2
                            Return New Tuple(Of Boolean, String, String, String)(False, Result_Telnet1, Result_Telnet2, Result_Telnet3)
                        End If
                    End If
                    If Status_Check = ActionStatus.FINISHED And Status_Config = ActionStatus.FINISHED And Status_Upload = ActionStatus.FINISHED Then
                        ResultProc = ExecuteProcedure_Async("PKG_SR.ALL_STEPS", ArrListParam, 1, cntDMS, True)
                    ElseIf Status_Check = ActionStatus.PENDING And Status_Config = ActionStatus.FINISHED And Status_Upload = ActionStatus.FINISHED Then
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP3", ArrListParam, 1, cntDMS, True)
                    ElseIf Status_Check = ActionStatus.FINISHED And Status_Config = ActionStatus.PENDING And Status_Upload = ActionStatus.PENDING Then
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP3_CONFIG", ArrListParam, 1, cntDMS, True)
                    ElseIf Status_Check = ActionStatus.FINISHED And Status_Config = ActionStatus.FINISHED And Status_Upload = ActionStatus.PENDING Then
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP2", ArrListParam, 1, cntDMS, True)
                    ElseIf Status_Check = ActionStatus.FINISHED And Status_Config = ActionStatus.PENDING And Status_Upload = ActionStatus.FINISHED Then
                        ResultProc = ExecuteProcedure_Async("PKG_SR.STEP2_UPLOAD", ArrListParam, 1, cntDMS, True)
                    End If
            End Select

            WriteLog1(LogCategory.INFO, "ExecuteProcedure ResultCode: " & ResultCode & "\" & SerialNumber_POP)
            WriteLog1(LogCategory.INFO, "ExecuteProcedure result: " & ResultProc)
            ' A step that was not ready reports False with its message in the second or third
            ' slot, after the procedure result has been logged.
            If IsBreak Then
                Return New Tuple(Of Boolean, String, String, String)(False, Result_Telnet1, Result_Telnet2, Result_Telnet3)
            End If

            ' The reply must be longer than two characters once trimmed. An exact "OK" therefore
            ' counts as a failure and returns empty messages.
            If ResultProc.Trim().Length > 2 Then
                If ResultProc.Substring(0, 2) = "OK" Then
                    ' On success only the steps that were pending get "SUCCESS"; steps that were
                    ' already finished keep empty messages.
                    If In_Result_Telnet1 = ActionStatus.PENDING Then Result_Telnet1 = "SUCCESS"
                    If In_Result_Telnet2 = ActionStatus.PENDING Then Result_Telnet2 = "SUCCESS"
                    If In_Result_Telnet3 = ActionStatus.PENDING Then Result_Telnet3 = "SUCCESS"
                    Return New Tuple(Of Boolean, String, String, String)(True, Result_Telnet1, Result_Telnet2, Result_Telnet3)
                End If
                ' A non-OK reply drops its two-character prefix and splits the rest on "|". For
                ' example, "NGa|b|c" gives "a", "b" and "c" as the three step messages, while
                ' fewer than three parts leave all messages empty.
                Dim arrResult As String() = Split(ResultProc.Substring(2), "|")
                If arrResult.Count() > 2 Then
                    Result_Telnet1 = arrResult(0)
                    Result_Telnet2 = arrResult(1)
                    Result_Telnet3 = arrResult(2)
                End If
                Return New Tuple(Of Boolean, String, String, String)(False, Result_Telnet1, Result_Telnet2, Result_Telnet3)
            End If
            ' This is reached when the reply is empty or too short, so no step message is filled
            ' from it.
            Return New Tuple(Of Boolean, String, String, String)(False, Result_Telnet1, Result_Telnet2, Result_Telnet3)

        Catch ex As Exception
            WriteLog1(LogCategory.ERR, "ProcessSwitchReady with ProcessID: " & SerialNumber_POP & " Exception: " & ex.Message & " " & ex.StackTrace)
            ' Any exception is logged with the serial, and its message is returned in the first
            ' slot with the other two empty.
            Return New Tuple(Of Boolean, String, String, String)(False, ex.Message, String.Empty, String.Empty)
        End Try
    End Function


#End Region
#End Region
End Class
