' Shared helper routines for file transfer, dialogs, lookups, audit logging, zipping and form
' clearing. The FTP routines take host, user, password, port and sub-path as optional arguments
' and fall back to the module-wide settings (gcHostname, gcFTPUserID, gcFTPUserpassword, the port
' setting) when these are Nothing. A host naming SFTP goes through Chilkat helpers, and any other
' host goes through FtpWebRequest. Most failures are handed to CatchOperations and turned into an
' empty or False result rather than thrown. Option Compare Text makes every string "=" comparison
' in the file case-insensitive.
Option Compare Text
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.IO
Imports System.IO.Compression

Imports ValueType = System.ValueType
Imports System.Resources
Imports System.Reflection


Partial Module generalmodule

#Region "ftp Constant"
#End Region


    ''' <summary>
    ''' Returns the server's last-modified time for a remote file. The result is built as a string
    ''' (lcMod) on both paths and converted to DateTime on return.
    ''' </summary>
    Public Function Ftp_checkFileTime(ByVal localFileFullName As String, Optional pftpHostName As String = Nothing, Optional pftpUserName As String = Nothing, Optional pftpPwd As String = Nothing, Optional pftpPortNo As Integer = -1, Optional pFtpExtraPath As String = Nothing, Optional pAddDefaultPort As Boolean = True) As DateTime
        Dim lcftphostname As String
        Dim lcftpusername As String
        Dim lcftppassword As String
        Dim lcFtpPort, lcFtpExtraPath, lcMod As String
        Dim FtpAddress As String = String.Empty
        Dim sftp As Chilkat.SFtp
        Dim Success As Boolean

        If pftpHostName Is Nothing Then
            ' A trailing slash is trimmed so that the later "{0}:{1}/..." formats do not produce a
            ' double slash.
            lcftphostname = gcHostname.TrimEnd("/"c)
        Else
            lcftphostname = pftpHostName.TrimEnd("/"c)
        End If
        lcftpusername = String.Empty
        If pftpUserName Is Nothing Then
            lcftpusername = gcFTPUserID
        Else : lcftpusername = pftpUserName
        End If
        lcftppassword = String.Empty
        If pftpPwd Is Nothing Then
            lcftppassword = gcFTPUserpassword
        Else : lcftppassword = pftpPwd
        End If
        ' The port defaults to 21 when the caller passes -1. For example, -1 gives "21" and 2121
        ' gives "2121".
        lcFtpPort = IIf(pftpPortNo <> -1, pftpPortNo.ToString(), 21)
        lcFtpExtraPath = String.Empty
        If Not pFtpExtraPath Is Nothing Then
            ' Slashes are stripped from both ends, so "/data/" becomes "data" and the formats
            ' below supply the separators themselves.
            lcFtpExtraPath = pFtpExtraPath.TrimEnd("/"c).TrimStart("/"c)
        End If

        lcMod = ""
        ' Any host containing "SFTP" in any case, such as "sftp.example", takes the SFTP branch.
        If lcftphostname.ToUpper().Contains("SFTP") Then
            Try
                ' CreateSFTP returns a pair: Item1 is the session and Item2 is the connect result,
                ' which is checked before the session is used.
                Dim lReturnSftp = CreateSFTP(lcftphostname, lcFtpPort, lcftpusername, lcftppassword)
                If Not lReturnSftp.Item2 Then
                    Return ""
                Else
                    sftp = lReturnSftp.Item1
                End If
                Dim RemoteFilePath As String = String.Empty
                If Not pFtpExtraPath Is Nothing Then
                    ' With a sub-path, the SFTP path is made absolute ("/data/a.txt"). Without
                    ' one, the bare name is passed as given.
                    RemoteFilePath = String.Format("/{0}/{1}", lcFtpExtraPath, localFileFullName)
                Else
                    RemoteFilePath = String.Format("{0}", localFileFullName)
                End If
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ftp, "Ftp_Download RemoteFilePath = " + RemoteFilePath)
                lcMod = sftp.GetFileLastModified(RemoteFilePath, False, False)
                ' The Chilkat call reports failure through LastMethodSuccess rather than an
                ' exception, so that flag is checked explicitly.
                Success = sftp.LastMethodSuccess
                If Not Success Then
                    XtraMessageBox.Show("CopyFileusingSFTP " & sftp.LastErrorText, "ZENSATRO-SFTP Transfer")
                    Return ""
                End If
            Catch ex As Exception
                CatchOperations(ex, Nothing)
                Return ""
            Finally
                ' The Finally block also runs on the early Returns above, so a connected session
                ' is disconnected and disposed on every exit from the Try.
                If Not sftp Is Nothing Then
                    sftp.Disconnect()
                    sftp.Dispose()
                End If
            End Try
        Else
            If Not pFtpExtraPath Is Nothing Then
                If pAddDefaultPort Then
                    FtpAddress = IIf(lcftphostname.ToUpper().Contains("FTP:"), String.Format("{0}:{1}/{2}/{3}", lcftphostname, lcFtpPort, lcFtpExtraPath, localFileFullName), String.Format("ftp://{0}:{1}/{2}/{3}", lcftphostname, lcFtpPort, lcFtpExtraPath, localFileFullName))
                Else
                    ' Placeholder {1} is skipped, so the port is left out of the address and the
                    ' server's default applies.
                    FtpAddress = IIf(lcftphostname.ToUpper().Contains("FTP:"), String.Format("{0}/{2}/{3}", lcftphostname, lcFtpPort, lcFtpExtraPath, localFileFullName), String.Format("ftp://{0}/{2}/{3}", lcftphostname, lcFtpPort, lcFtpExtraPath, localFileFullName))
                End If
            Else
                If pAddDefaultPort Then
                    FtpAddress = IIf(lcftphostname.ToUpper().Contains("FTP:"), String.Format("{0}:{1}/{2}", lcftphostname, lcFtpPort, localFileFullName), String.Format("ftp://{0}:{1}/{2}", lcftphostname, lcFtpPort, localFileFullName))
                Else
                    FtpAddress = IIf(lcftphostname.ToUpper().Contains("FTP:"), String.Format("{0}/{2}/{3}", lcftphostname, lcFtpPort, lcFtpExtraPath, localFileFullName), String.Format("ftp://{0}/{2}/{3}", lcftphostname, lcFtpPort, lcFtpExtraPath, localFileFullName))
                End If
            End If
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ftp, "lcFtpAddress  =" & FtpAddress)
            Try
                Dim lcftp = CType(Net.WebRequest.Create(FtpAddress), System.Net.FtpWebRequest)
                lcftp.Credentials = New Net.NetworkCredential(lcftpusername, lcftppassword)
                ' MDTM asks the server for the file's modification time, which FtpWebResponse
                ' exposes as LastModified.
                lcftp.Method = "MDTM"
                lcftp.Proxy = Nothing
                Dim objFTPResonse As Net.FtpWebResponse = CType(lcftp.GetResponse(), Net.FtpWebResponse)
                Dim bb As DateTime = objFTPResonse.LastModified
                lcMod = bb.ToString()
                objFTPResonse.Close()
            Catch ex As Net.WebException
                Dim wex As Net.WebException = CType(ex, Net.WebException)
                ' The FTP status carried by the failed response is extracted so its description
                ' can be reported.
                Dim callStatus As Net.FtpStatusCode = TryCast(wex.Response, Net.FtpWebResponse).StatusCode
                Dim statusDescription As String = TryCast(wex.Response, Net.FtpWebResponse).StatusDescription.ToString()
                Try
                    ' The server's status description is wrapped in a new exception with the
                    ' WebException as its inner exception. It is thrown and caught at once so that
                    ' CatchOperations receives that text.
                    Throw New Exception(statusDescription, wex)
                Catch ex1 As Exception
                    CatchOperations(ex1, Nothing)
                End Try
                Return ""
            Catch ex As Exception
                CatchOperations(ex, Nothing)
                Return ""
            End Try

        End If
        Return lcMod
    End Function

    ''' <summary>
    ''' Uploads a local file to the configured server and returns True on success. Only the file's
    ''' name (info.Name) is used for the remote name; the local directory is not.
    ''' </summary>
    Public Function Ftp_Transfer(ByVal pfilepath As String, Optional ByVal pftpHostName As String = Nothing,
                               Optional ByVal pftpUserName As String = Nothing,
                               Optional ByVal pftpPwd As String = Nothing, Optional pftpPortNo As Integer = -1,
                               Optional pFtpExtraPath As String = Nothing) As Boolean
        Dim info As New System.IO.FileInfo(pfilepath)
        Dim FtpAddress As String = String.Empty
        Dim lcftphostname As String
        Dim lcftpusername, lcnewdir As String
        Dim lcftppassword As String

        Dim lcftp As System.Net.FtpWebRequest

        Ftp_Transfer = False
        If pftpHostName Is Nothing Then
            lcftphostname = gcHostname
        Else : lcftphostname = pftpHostName
        End If
        lcftpusername = String.Empty
        If pftpUserName Is Nothing Then
            lcftpusername = gcFTPUserID
        Else : lcftpusername = pftpUserName
        End If
        lcftppassword = String.Empty
        If pftpPwd Is Nothing Then
            lcftppassword = gcFTPUserpassword
        Else : lcftppassword = pftpPwd
        End If
        ' With no explicit port, the global port setting is parsed numerically by Val. A blank
        ' setting gives 0.
        Dim lcFtpPort As String = IIf(pftpPortNo <> -1, pftpPortNo.ToString(), Val(gcFTPportnumber))
        lcnewdir = String.Empty
        If Not pFtpExtraPath Is Nothing Then
            lcnewdir = pFtpExtraPath.TrimEnd("/"c).TrimStart("/"c)
            lcftphostname = lcftphostname.TrimEnd("/"c)
        End If

        Try
            If Trim(lcftphostname).Substring(0, 4) = "sftp" Then
                Ftp_Transfer = CopyFileusingSFTP(pfilepath, Trim(info.Name), Val(lcFtpPort.Trim()), lcftphostname, lcftpusername, lcftppassword, "N", lcnewdir)
                Return Ftp_Transfer
            End If

            ' The port segment depends only on the global setting: it is left out when that
            ' setting is blank or "0", even if pftpPortNo was passed.
            If gcFTPportnumber.Trim() = "" Or gcFTPportnumber = "0" Then '|FTP server port number is blank!
                If Not pFtpExtraPath Is Nothing Then
                    FtpAddress = IIf(lcftphostname.ToUpper().Contains("FTP:"), String.Format("{0}/{1}/{2}", lcftphostname, lcnewdir, info.Name), String.Format("ftp://{0}/{1}/{2}", lcftphostname, lcnewdir, info.Name))
                Else
                    FtpAddress = IIf(lcftphostname.ToUpper().Contains("FTP:"), String.Format("{0}/{1}", lcftphostname, info.Name), String.Format("ftp://{0}/{1}", lcftphostname, info.Name))
                End If
            Else    '|FTP server port number is not blank!
                If Not pFtpExtraPath Is Nothing Then
                    FtpAddress = IIf(lcftphostname.ToUpper().Contains("FTP:"), String.Format("{0}:{1}/{2}/{3}", lcftphostname, lcFtpPort, lcnewdir, info.Name), String.Format("ftp://{0}:{1}/{2}/{3}", lcftphostname, lcFtpPort, lcnewdir, info.Name))
                Else
                    FtpAddress = IIf(lcftphostname.ToUpper().Contains("FTP:"), String.Format("{0}:{1}/{2}", lcftphostname, lcFtpPort, info.Name), String.Format("ftp://{0}:{1}/{2}", lcftphostname, lcFtpPort, info.Name))
                End If
            End If
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ftp, "Ftp_Transfer FtpAddress :- " & FtpAddress)

            ' Branch logins with web upload enabled post the file to the service endpoint instead
            ' of using FTP. The address built above is then only logged.
            If gLoginType = LoginType.Branch And gcwebfileupload = "Y" Then
                Dim myWebClient As Net.WebClient = New Net.WebClient()
                Dim gQueryString As String
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ftp, "Web_upload start")
                ' The query string carries the global FTP settings rather than the per-call
                ' arguments. The passive and keep-alive flags are sent as 1 or 0.
                gQueryString = String.Format("?gcHostname={0}&gcFTPportnumber={1}&gcFTPUserID={2}&gcFTPUserpassword={3}&gbUsePassive={4}&gbkeepalive={5}&gcextrapath={6}",
                                             gcHostname, gcFTPportnumber, gcFTPUserID, gcFTPUserpassword, IIf(gbUsePassive = True, 1, 0), IIf(gbkeepalive = True, 1, 0), pFtpExtraPath)
                myWebClient.UploadFile(ServiceEndpoint.CCMServiceFileUploadUri & gQueryString, IO.Path.Combine(pfilepath))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.ftp, "Web_upload end")
                Ftp_Transfer = True
                Exit Function
            End If

            lcftp = CType(Net.WebRequest.Create(FtpAddress), System.Net.FtpWebRequest)
            lcftp.Credentials = New Net.NetworkCredential(lcftpusername, lcftppassword)
            lcftp.Method = "STOR" '|Net.WebRequestMethods.Ftp.UploadFile
            lcftp.UsePassive = gbUsePassive       '|FTP Passive 1/0
            lcftp.KeepAlive = gbkeepalive         '|FTP Keep Alive 1/0

            lcftp.Proxy = Nothing
            ' The whole file is read into memory and written to the request stream in a single
            ' Write call.
            Dim bytes As Byte() = System.IO.File.ReadAllBytes(pfilepath)
            Using s As System.IO.Stream = lcftp.GetRequestStream()
                s.Write(bytes, 0, bytes.Length)
            End Using
            ' Success is recorded once the request stream has been written and closed without an
            ' exception.
            Ftp_Transfer = True
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Ftp_Transfer = False
        End Try

    End Function

    ''' <summary>
    ''' Shows a message box with a fixed caption prefix and returns the chosen button. If showing it
    ''' throws, the function returns the default DialogResult.
    ''' </summary>
    Public Function ZensatroShowMessage(ByVal pcMsg As String, Optional ByVal pcCaption As String = Nothing,
                                    Optional ByVal poMSgButton As System.Windows.Forms.MessageBoxButtons = MessageBoxButtons.OK,
                                    Optional ByVal poMsgIcon As System.Windows.Forms.MessageBoxIcon = MessageBoxIcon.Information,
                                    Optional ByVal pFrm As XtraForm = Nothing) As DialogResult
        ' Every branch below assigns Button1, so the first button is the default in all cases.
        Dim lMsgButton As New MessageBoxDefaultButton
        lMsgButton = MessageBoxDefaultButton.Button1
        If poMSgButton.Equals(MessageBoxButtons.YesNo) Then
            lMsgButton = MessageBoxDefaultButton.Button1
        ElseIf poMSgButton.Equals(MessageBoxButtons.YesNoCancel) Then
            lMsgButton = MessageBoxDefaultButton.Button1
        End If

        If Not (pFrm Is Nothing) AndAlso TypeOf pFrm Is FrmCore Then
            If TryCast(pFrm, FrmCore).IsInAddOrEditMode Then
                lMsgButton = MessageBoxDefaultButton.Button1
            End If
        End If

        ' The wait form is switched off first so it does not sit over the dialog.
        WaitForm.Instance("Loading...") = False
        Try
            If pFrm Is Nothing Then
                ' With no owner form, the caption is the prefix plus pcCaption. When pcCaption is
                ' Nothing, the caption is only the prefix.
                ZensatroShowMessage = DevExpress.XtraEditors.XtraMessageBox.Show(pcMsg, "ZENSATRO - " & pcCaption, poMSgButton, poMsgIcon, lMsgButton)
                Exit Function
            End If

            ' With an owner form, the dialog is parented to it and captioned with the form's Text;
            ' pcCaption is ignored.
            ZensatroShowMessage = DevExpress.XtraEditors.XtraMessageBox.Show(pFrm, pcMsg, "ZENSATRO - " & pFrm.Text, poMSgButton, poMsgIcon, lMsgButton)
            Exit Function

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        Finally
            ' The Finally block runs after every path, including the Exit Function above, and
            ' leaves frmMenu no longer top-most.
            frmMenu.TopMost = False
        End Try
    End Function

    ''' <summary>
    ''' Binds a LookUpEdit to the rows returned by p_SQL. It returns "99" on success, or "01~"
    ''' followed by the error message and the method name.
    ''' </summary>
    Public Function LD_FillLookUpCombo(ByVal e As LookUpEdit, ByVal p_SQL As String, ByVal p_UserName As String, ByVal p_Password As String, ByVal p_DataString As String, Optional ByVal p_ParamList As ArrayList = Nothing) As String
        Try
            Dim CURSOR1 As DataTable
            Dim TempMsg As String
            TempMsg = String.Empty
            CURSOR1 = ModDataCall.LD_DataTable(p_SQL, p_UserName, p_Password, p_DataString, TempMsg)
            ' The table's DefaultView is used as the data source, so the lookup reflects that
            ' view's sort and filter.
            e.Properties.DataSource = CURSOR1.DefaultView
            LD_FillLookUpCombo = "99"
        Catch ex As Exception
            LD_FillLookUpCombo = "01~Error Description : " & ex.Message & vbNewLine & "Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name
        End Try
    End Function

    ''' <summary>
    ''' Refills a checked combo with the firm codes read through the database link, sorted by code.
    ''' Existing items are cleared first, so repeated calls do not duplicate entries.
    ''' </summary>
    Public Sub Fillfirmnumber(ByVal ccboFirmnumber As CheckedComboBoxEdit)
        Dim lcsql As String, lcfirmnumbr As String
        Dim dtmaster As DataTable

        Try
            ccboFirmnumber.Properties.Items.Clear()
            dtmaster = New DataTable
            lcfirmnumbr = ""
            lcsql = ""

            lcsql = ""
            lcsql = lcsql & " Select tblfirmcreation.CUSERFIRMCODE as ""CFIRMNUMBER"" from tblfirmcreation@cmldlink "
            lcsql = lcsql & " order by tblfirmcreation.CUSERFIRMCODE "
            dtmaster = GetDataTable(lcsql)

            If dtmaster IsNot Nothing Then
                If dtmaster.Rows.Count > 0 Then
                    For Int_loop As Integer = 0 To dtmaster.Rows.Count - 1
                        ' Each code is trimmed before it is added.
                        ccboFirmnumber.Properties.Items.Add(IIf(IsDBNull(dtmaster.Rows(Int_loop).Item("CFIRMNUMBER").trim), "", dtmaster.Rows(Int_loop).Item("CFIRMNUMBER").trim))
                    Next
                End If
            End If


            ccboFirmnumber.Properties.Appearance.Font = New Font("Bookman Old Style", 7.8!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one audit row recording the option, the event, the current user, the version and the
    ''' client IP. An empty option writes nothing.
    ''' </summary>
    Public Sub UpdateEventLog(ByVal lcoption As String, ByVal lcevent As String)
        Dim lcsql, lcret As String
        Dim lp_list As ArrayList

        Try
            lcsql = ""
            If lcoption = "" Then
                Exit Sub
            End If
            lcsql = ""
            lcsql = lcsql & "Insert into tblactionaudit (DTRANDATE,COPTIONNAME,CEVENTNAME,CLOGINUSER,CVERSIONNO,CMACHINEIP)"
            ' Single quotes are doubled in the option, the event and the user id so they stay
            ' inside the SQL string literals.
            lcsql = lcsql & "values ( sysdate,'" + Replace(lcoption, "'", "''") & "','" & Replace(lcevent, "'", "''") & "','" & Replace(gcUserId, "'", "''") & "','"
            ' The timestamp and the client IP are filled in by the database (sysdate and
            ' sys_context) rather than by this client.
            lcsql = lcsql & gcVersionNumber & "',sys_context('userenv', 'ip_address'))"
            lp_list = New ArrayList
            ' Each parameter entry packs its fields separated by "¥". The second entry ends with
            ' the SQL text itself.
            lp_list.Add("oresult¥O¥C¥")
            lp_list.Add("icqry¥I¥C¥" & lcsql)
            lcret = ModDataCall.LD_ExecProcedure("ZENSATRO.sp_excuteqry", lp_list, gcUserId, gcUserPass, gcDataString(0), 1)
            ' A result beginning with "99" means success, the same convention LD_FillLookUpCombo
            ' uses. Otherwise, the text after the two-character code is shown to the user.
            If Not lcret.Substring(0, 2) = "99" Then
                XtraMessageBox.Show(lcret.Substring(2), "ZENSATRO - UpdateEventLog", MessageBoxButtons.OK)
                Exit Try
            End If

        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes a single file or directory into the archive named by ZipFileName. It returns True
    ''' whenever no exception occurs and False after reporting one.
    ''' </summary>
    Public Function DoZip(ByVal filenameToZip As String, ByRef ZipFileName As String) As Boolean
        Try
            Using zip1 As Chilkat.Zip = New Chilkat.Zip()
                zip1.FileName = ZipFileName
                Dim success As Boolean
                success = zip1.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
                zip1.TempDir = Application.StartupPath
                ' Relative names in filenameToZip are resolved against the process's current
                ' directory.
                zip1.AppendFromDir = Environment.CurrentDirectory
                zip1.AppendOneFileOrDir(filenameToZip, False)
                zip1.WriteZipAndClose()
                zip1.Dispose()
            End Using
            Return True
        Catch ex As Exception
            CatchOperations(ex, Nothing)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Archives the files found directly in DirToZip, each stored under the top-level folder
    ''' topdirname. There is no Catch, so any exception reaches the caller; otherwise, it returns
    ''' True.
    ''' </summary>
    Public Function DoZipDir(ByVal DirToZip As String, ByRef ZipDirName As String, ByRef topdirname As String) As Boolean
        Dim ltempfile As String
        Dim zipfile As String
        Dim success As Boolean
        Dim zip As New Chilkat.Zip
        ltempfile = String.Empty
        zipfile = String.Empty
        success = zip.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
        zip.NewZip(ZipDirName)
        ' The prefix places every entry under "topdirname/". For example, "a.txt" is stored as
        ' "reports/a.txt" when topdirname is "reports".
        zip.PathPrefix = topdirname & "/"
        zip.AppendFromDir = DirToZip
        ' The False argument means no recursion, so files in subdirectories of DirToZip are not
        ' added.
        success = zip.AppendFiles("*.*", False)
        zip.WriteZip()
        zip.CloseZip()
        Return True
    End Function
    ''' <summary>
    ''' Recursively blanks the editors in a control tree. Members are called late-bound on Object,
    ''' so any control exposing Controls can be passed.
    ''' </summary>
    Public Sub LD_ClearControls(ByVal e As Object)
        Try
            ' A LookUpEdit is also a TextEdit, so it passes this check and the next one. Its text,
            ' description and EditValue are all cleared.
            If TypeOf e Is TextEdit Then
                e.text = ""
                e.Properties.AccessibleDescription = ""
            End If
            If TypeOf e Is LookUpEdit Then
                e.EditValue = ""
            End If
            If TypeOf e Is DevExpress.XtraEditors.CheckEdit Then
                e.checked = False
            End If
            ' Children are cleared depth-first. An exception anywhere is swallowed silently, which
            ' ends clearing of the rest of that subtree.
            For Each ctl As Object In e.controls
                LD_ClearControls(ctl)
            Next
        Catch ex As Exception

        End Try
    End Sub

End Module
