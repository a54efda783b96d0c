' Turns on automatic processing for each privilege of one client, using query text built by the
' master-settings object and run on the supplied Oracle connection. For each client row it splits
' the stored comma-separated privilege list and skips privileges that are already active or have
' no type. For each remaining privilege it checks the matching SFTP folder and gathers user
' details, then runs a user-info query whose status message decides whether a default privilege
' user is created and the privilegeautoprocess row is set to 'Y'. Every outcome goes into a
' comma-separated log string and an HTML-line email string, which are returned with a flag. Option
' Compare Text makes the = and <> string tests case-insensitive, but the IndexOf searches stay
' case-sensitive.
Option Compare Text

Imports TORVEDOR
Imports TORVEDOR.clsMasterClientsetting
Imports TORVEDOR.clsCcmTrans
Imports Renci.SshNet
Imports CCMService.Common
Imports System.IO
Imports DevExpress.XtraSplashScreen
Imports DevExpress.Spreadsheet
Imports TORVEDOR.clsutilityAccount
Imports clientlevel.Helper

Partial Public Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Replaced with a new list at the start of each call, so it only holds rejections from the
    ''' latest run: privileges whose user details could not be gathered.
    ''' </summary>
    Dim mRejectionDetailList As RejectionDetailList
    ''' <summary>
    ''' Builds the query text for each numbered lookup mode (5 to 10). It must be assigned before
    ''' the function runs; otherwise the first call throws and the outer catch returns False.
    ''' </summary>
    Private _clsmastersetting As TORVEDOR.clsMasterClientsetting

    ''' <summary>
    ''' Returns (flag, log, email list). The flag comes from chkdoubleentry; the log has its
    ''' trailing commas removed; the email list is a run of entries ending in &lt;br&gt; or
    ''' &lt;/br&gt;. privilegeSrno is only used in the final update row.
    ''' </summary>
    Private Function autoprocessindividually(ByVal conLAcc As Oracle.ManagedDataAccess.Client.OracleConnection,
                                            ByVal clientSrNo As String,
                                            ByVal privilegeSrno As Integer) As Tuple(Of Boolean, String, String)

        Dim fetchClientcode As String = gp.gs_BLANK_STR
        Dim retTranTypeCode As String = String.Empty
        Dim tranTypeCodeadd As String = String.Empty
        Dim tranTypeDesc As String = "Process " & tranTypeCodeadd
        Dim tranVoucherNo As String = String.Empty
        Dim retMesgFailed As String = String.Empty
        Dim clientAutoProcessActive As String = String.Empty
        Dim autoprocesstimedet As String = String.Empty
        Dim analystEmailID As String = String.Empty
        Dim mlastenttermid As String = String.Empty
        ' Set by whichever privilege touched it last, so a default-user failure clears a success
        ' recorded earlier, and an earlier failure is overwritten by a later success.
        Dim chkdoubleentry As Boolean = False
        Dim CallOccuranceLogging As String = String.Empty
        Dim CallOccuranceLoggingUnknown As String = String.Empty
        Dim emailsuccessTalist As String = String.Empty

        mRejectionDetailList = New RejectionDetailList()
        Try
            Dim dtClientConfigDetail As New DataTable
            ' Mode 5 returns one row per client configuration linked to clientSrNo; no rows means
            ' an empty log and a False flag.
            Dim fetchClientQuery As Object = _clsmastersetting.getAutoProcessAccount(gp.ss_Schema_Name, 5, "", "", clientSrNo, "", "", "", "", "", "", gp.ss_Cust_No)
            dtClientConfigDetail = gp.modExecuteQuery(fetchClientQuery, conLAcc, gp.ss_Cust_No)

            If dtClientConfigDetail.Rows.Count > 0 Then
                Dim dtClientConfigDetailRowsCount As Integer = dtClientConfigDetail.Rows.Count - 1
                For i As Integer = 0 To dtClientConfigDetailRowsCount

                    fetchClientcode = dtClientConfigDetail.Rows(i).Item("clientsrno").ToString().Trim()

                    Dim fetchPrivilegeNumber As String = String.Empty
                    ' Mode 6 reads the privilege list for this client row; only the first returned
                    ' row is used.
                    Dim fetchPrivilegeQuery As String = _clsmastersetting.getAutoProcessAccount(gp.ss_Schema_Name, 6, fetchClientcode, "", clientSrNo, "", "", "", "", "", "", gp.ss_Cust_No)
                    Dim dtClientPrivilege As New DataTable

                    dtClientPrivilege = gp.modExecuteQuery(fetchPrivilegeQuery, conLAcc, gp.ss_Cust_No)

                    If dtClientPrivilege IsNot Nothing AndAlso dtClientPrivilege.Rows.Count > 0 Then
                        fetchPrivilegeNumber = dtClientPrivilege.Rows(0).Item("privilegeno").ToString().Trim()
                    End If

                    ' The separator goes in only once the log has text, so two clients give "A :
                    ' ..., B : ...".
                    CallOccuranceLogging &= IIf(CallOccuranceLogging.Trim() = String.Empty, "", ", ") & fetchClientcode & " : "

                    If fetchPrivilegeNumber.Trim() = String.Empty Then
                        CallOccuranceLogging &= "No Privilege Found,"
                    Else
                        ' For example "101,102" yields two entries. Spaces around entries are
                        ' kept; only the voucher text and the update row trim them.
                        Dim privilegeList As String() = Split(fetchPrivilegeNumber, ",")
                        ' Declared inside the client loop, so the admin count starts again for
                        ' each client row.
                        Dim privilegeTypeCount As Integer = 0

                        For Each privilegeNo As String In privilegeList
                            Dim fetchUsercnt As String
                            Dim dtTerminalapp As New DataTable
                            Dim usercountprocess As Boolean = False

                            ' Mode 7 reads the current auto-process status. A 'Y' means the
                            ' privilege is counted as a success without any further work.
                            fetchUsercnt = _clsmastersetting.getAutoProcessAccount(gp.ss_Schema_Name, 7, "", "", clientSrNo, privilegeNo, "", "", "", "", "", gp.ss_Cust_No)
                            dtTerminalapp = gp.modExecuteQuery(fetchUsercnt, conLAcc, gp.ss_Cust_No)
                            If dtTerminalapp IsNot Nothing AndAlso dtTerminalapp.Rows.Count > 0 Then
                                If gp.changeIntoUpper(Of String)(dtTerminalapp.Rows(0).Item("autoprocessstatus").Trim) = "Y" Then
                                    usercountprocess = True
                                End If
                            End If

                            If usercountprocess Then
                                CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : Auto Process Already Active,"
                                emailsuccessTalist = emailsuccessTalist & privilegeNo & "<br>"
                                chkdoubleentry = True
                            Else
                                retTranTypeCode = String.Empty
                                ' Mode 8 supplies the privilege type that later drives user
                                ' creation. A missing row leaves the type empty, so the privilege
                                ' is reported as not found.
                                fetchUsercnt = _clsmastersetting.getAutoProcessAccount(gp.ss_Schema_Name, 8, "", "", "", privilegeNo, "", "", "", "", "", gp.ss_Cust_No)
                                dtTerminalapp = gp.modExecuteQuery(fetchUsercnt, conLAcc, gp.ss_Cust_No)
                                If dtTerminalapp IsNot Nothing AndAlso dtTerminalapp.Rows.Count > 0 Then
                                    retTranTypeCode = gp.changeIntoUpper(Of String)(dtTerminalapp.Rows(0).Item("privilegetype").Trim)
                                    mlastenttermid = gp.changeIntoUpper(Of String)(dtTerminalapp.Rows(0).Item("lastentterminalid"))
                                End If

                                If String.IsNullOrEmpty(retTranTypeCode) Then
                                    CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : Privilege Type Not Found,"
                                    emailsuccessTalist = emailsuccessTalist & privilegeNo & " : Privilege Type Not Found<br>"
                                Else
                                    ' Only the first ADMIN or SUPER ADMIN privilege in a client's
                                    ' list is processed. Later ones reach the Continue For below
                                    ' and are skipped with no log or email entry.
                                    If retTranTypeCode.Trim() = "ADMIN" Or retTranTypeCode.Trim() = "SUPER ADMIN" Then
                                        privilegeTypeCount += 1
                                    End If
                                    If privilegeTypeCount > 1 And (retTranTypeCode.Trim() = "ADMIN" Or retTranTypeCode = "SUPER ADMIN") Then
                                        Continue For
                                    End If

                                    ' Mode 9 fills function-level variables, so when it returns no
                                    ' rows they keep the values from an earlier privilege.
                                    fetchUsercnt = _clsmastersetting.getAutoProcessAccount(gp.ss_Schema_Name, 9, fetchClientcode, "", "", privilegeNo, "", "", "", "", "", gp.ss_Cust_No)
                                    dtTerminalapp = gp.modExecuteQuery(fetchUsercnt, conLAcc, gp.ss_Cust_No)
                                    If dtTerminalapp IsNot Nothing AndAlso dtTerminalapp.Rows.Count > 0 Then
                                        clientAutoProcessActive = gp.changeIntoUpper(Of String)(Trim(dtTerminalapp.Rows(0).Item("autoprocessingfile")))
                                        autoprocesstimedet = gp.changeIntoUpper(Of String)(Trim(dtTerminalapp.Rows(0).Item("autoprocesstime")))
                                        analystEmailID = gp.changeIntoUpper(Of String)(Trim(dtTerminalapp.Rows(0).Item("analystemail")))
                                    End If

                                    ' With clientSrNo "12" and privilegeNo " 34" this gives "File
                                    ' Fetching For- 12-34/". The same text is both the folder path
                                    ' suffix and the voucher passed on below.
                                    tranVoucherNo = "File Fetching For- " & clientSrNo & "-" & privilegeNo.Trim() & "/"
                                    Logger.WriteLog(LogCategory.DEBUG, "Auto Process Initiating For : " & tranVoucherNo)

                                    Try
                                        Dim SftpUrl As String = String.Empty
                                        ' A blank or "NULL" folder uses the base URL alone.
                                        ' Otherwise trailing slashes are stripped and the folder
                                        ' is appended, so base "root/" with folder "in" becomes
                                        ' "root/in/".
                                        If gp.ss_SFTP_Folder.Trim() = String.Empty Or gp.ss_SFTP_Folder = "NULL" Then
                                            SftpUrl = Trim(gp.ss_SFTP_URL)
                                        Else
                                            SftpUrl = Trim(gp.ss_SFTP_URL).TrimEnd("/") & "/" & gp.ss_SFTP_Folder.Trim() & "/"
                                        End If

                                        ' The activity check only runs when the folder exists.
                                        ' When it is absent, processing goes on to the user
                                        ' details as normal.
                                        Dim fetchtuple As Tuple(Of Boolean, Integer) = gp.modcheckfileorfolderexists(SftpUrl & tranVoucherNo, tranVoucherNo, Nothing)
                                        If fetchtuple Is Nothing Then
                                            Logger.WriteLog(LogCategory.DEBUG, "Fetching Tuple")
                                        End If
                                        If fetchtuple.Item1 Then
                                            Logger.WriteLog(LogCategory.INFO, "If Transaction No matching folder name found on FTP then call for File Fetching ")
                                            ' An inactive result closes any open splash form and
                                            ' records the privilege before moving on.
                                            If Not mComDwnloadIsClientActive(SftpUrl & tranVoucherNo) Then
                                                Logger.WriteLog(LogCategory.INFO, "Data Is Inactive For ")
                                                SplashScreenManager.CloseForm(False)
                                                ' The inactive privilege is recorded and the loop
                                                ' moves on to the next privilege.
                                                CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : Data Is Inactive,"
                                                emailsuccessTalist = emailsuccessTalist & privilegeNo & " : Data Is Inactive</br>"
                                                Continue For
                                            End If
                                        End If
                                    Catch exFolder As Exception
                                        ' Any error in the folder check skips only this privilege.
                                        ' It is logged with its stack trace and recorded in both
                                        ' outputs.
                                        Logger.WriteLog(LogCategory.DEBUG, "Error In Folder Check For Auto Process . " & clientSrNo & " | Error Message : " & exFolder.Message & " | Stack Trace : " & exFolder.StackTrace)
                                        CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : Error In Folder Check : " & exFolder.Message & ","
                                        emailsuccessTalist = emailsuccessTalist & privilegeNo & " : Folder Check Failed : " & exFolder.Message.Replace("'", ",").Replace(vbCrLf, ",") & "</br>"
                                        Continue For
                                    End Try

                                    Logger.WriteLog(LogCategory.DEBUG, "Fetching Privilege User Details")
                                    Dim userDetailList As New ArrayList
                                    ' On failure the privilege goes only to mRejectionDetailList
                                    ' with code 1, and nothing is added to the log or email
                                    ' strings.
                                    If Not mGetPrivilegeUserList(userDetailList, retMesgFailed, retTranTypeCode, fetchClientcode, clientSrNo, privilegeNo, tranVoucherNo) Then
                                        mRejectionDetailList.Add(privilegeNo, "User Details Not Found For Privilege No " & privilegeNo & ".", tranVoucherNo, Nothing, 1)
                                    Else
                                        ' Mode 10 is built with no customer number. The gathered
                                        ' user details are passed alongside it to the data-set
                                        ' call.
                                        Dim userInfoQuery As Object = _clsmastersetting.getAutoProcessAccount(gp.ss_Schema_Name, 10, "", "", "", "", "", "", "", "", "", Nothing)
                                        Dim queryList As New ArrayList
                                        queryList.Add(userInfoQuery)
                                        Logger.WriteLog(LogCategory.INFO, "User Info Query : " & userInfoQuery)
                                        Dim resultMessage As String = String.Empty
                                        Try
                                            Dim dsResult As DataSet = modDataAccess.mExecuteDataSet(retMesgFailed, userDetailList, 1, queryList, resultMessage, conLAcc)
                                            Logger.WriteLog(LogCategory.DEBUG, "Result Message : " & resultMessage)
                                            ' The first two characters carry the status.
                                            ' "OKCREATED" passes here and then matches the CREATED
                                            ' branch; any other prefix is stripped off and the
                                            ' remaining text is logged.
                                            If resultMessage.Substring(0, 2) <> "OK" Then
                                                CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : " & resultMessage.ToString().Trim().Substring(2) & ","
                                                emailsuccessTalist = emailsuccessTalist & privilegeNo & " : Failed For " & tranVoucherNo & "</br>"
                                                Continue For
                                            End If

                                            Dim dtResult As DataTable = Nothing
                                            If dsResult IsNot Nothing Then dtResult = dsResult.Tables(0)

                                            ' Matching is on the whole message. CREATED is tested
                                            ' first, so a message containing both words takes this
                                            ' branch.
                                            If Not resultMessage.IndexOf("CREATED") < 0 Then
                                                Logger.WriteLog(LogCategory.DEBUG, "Creating Default Privilege User")
                                                Dim createResult As Tuple(Of String, Boolean) = mCreateDefaultPrivilegeUser(clientSrNo, privilegeNo, retTranTypeCode, tranVoucherNo, conLAcc, fetchClientcode)
                                                ' A failed default-user creation sets the returned
                                                ' flag to False even if earlier privileges
                                                ' succeeded.
                                                If Not createResult.Item2 Then
                                                    chkdoubleentry = False
                                                    emailsuccessTalist = emailsuccessTalist & privilegeNo & " : Default User Creation Failed : " & createResult.Item1.Replace("'", ",").Replace(vbCrLf, ",") & "</br>"
                                                    CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : Default User Not Created : " & createResult.Item1 & ","
                                                Else
                                                    chkdoubleentry = True
                                                    userDetailList = New ArrayList
                                                    Dim updateResult As String
                                                    ' Each entry is a column assignment for the
                                                    ' privilegeautoprocess row; modifieddate uses the
                                                    ' database's sysdate.
                                                    With userDetailList
                                                        .Add("autoprocessstatus='Y'")
                                                        .Add("privilegesrno=" & privilegeSrno)
                                                        .Add("clientsrno=" & fetchClientcode)
                                                        .Add("privilegeno=" & privilegeNo.Trim())
                                                        .Add("modifieddate=sysdate")
                                                    End With
                                                    updateResult = modDataAccess.mExecuteUpdate("privilegeautoprocess", userDetailList, gp.ss_User_Id, gp.ss_User_Name, gp.ss_Terminal_Info(0), 1, conLAcc)
                                                    ' An update that does not start with "OK" is logged
                                                    ' but not added to the email list, and the flag
                                                    ' stays True from the successful creation.
                                                    If updateResult.Substring(0, 2) <> "OK" Then
                                                        CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : " & updateResult.Substring(2) & ","
                                                    Else
                                                        emailsuccessTalist = emailsuccessTalist & privilegeNo & "<br>"
                                                        CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : Default User Created : " & createResult.Item1 & ","
                                                    End If
                                                End If
                                                ' Clearing resets the list whether creation worked
                                                ' or not.
                                                userDetailList.Clear()
                                            ElseIf Not resultMessage.IndexOf("EXISTS") < 0 Then
                                                ' The detail text comes from the message column of
                                                ' the first row of the first result table.
                                                CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : Already Exists : " & dtResult.Rows(0).Item("message").ToString().Trim() & ","
                                                emailsuccessTalist = emailsuccessTalist & privilegeNo & " : User Already Exists : " & dtResult.Rows(0).Item("message").ToString().Trim().Replace("'", ",").Replace(vbCrLf, ",") & "</br>"
                                            Else
                                                CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : Failed,"
                                                emailsuccessTalist = emailsuccessTalist & privilegeNo & " : Failed : " & resultMessage.Replace("'", ",").Replace(vbCrLf, ",") & "</br>"
                                            End If
                                        Catch exProcess As Exception
                                            Logger.WriteLog(LogCategory.DEBUG, "Error In Creating Privilege User . " & clientSrNo & " | Error Message : " & exProcess.Message & " | Stack Trace : " & exProcess.StackTrace)
                                            CallOccuranceLogging = CallOccuranceLogging & privilegeNo & " : " & exProcess.Message & ","
                                            emailsuccessTalist = emailsuccessTalist & privilegeNo & " : Failed : " & exProcess.Message.Replace("'", ",").Replace(vbCrLf, ",") & "</br>"
                                        End Try
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            End If

            ' True only when the last privilege to touch chkdoubleentry left it set, for example
            ' an already-active privilege or a created default user.
            If chkdoubleentry Then
                Return New Tuple(Of Boolean, String, String)(True, CallOccuranceLogging.Trim().TrimEnd(","), emailsuccessTalist)
            End If
            Return New Tuple(Of Boolean, String, String)(False, CallOccuranceLogging.Trim().TrimEnd(","), emailsuccessTalist)
        Catch ex As Exception
            Logger.WriteLog(LogCategory.DEBUG, "Error In Auto Proccessing Of Accounts .        " & clientSrNo & " | Error Message : " & ex.Message)
            Return New Tuple(Of Boolean, String, String)(False, ex.Message, "")
        End Try
    End Function

End Class
