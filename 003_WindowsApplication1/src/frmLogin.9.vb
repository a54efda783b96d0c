' Runs the login form's connect sequence. OnConnect reads the chosen login type and credentials,
' can run a web sign-in that swaps in a generated password, and validates the user against the
' service, turning any non-OK status into a message or a password-change dialog. After that it
' stores the credentials in shared fields and runs GUI sign-in. It then checks for and can install
' a newer desktop build, checks the report-generator licence, and runs per-user checks through
' encrypted SQL lookups. Every Exit Function returns False, the Boolean default, and End
' statements stop the whole process. Option Compare Text makes every string =, <> and < in the
' file case-insensitive.
Option Compare Text
Imports DevExpress.XtraBars
Imports CCMService.Authentication
Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.Utils
Imports System.IO.File
Imports TORVEDOR.cls_GeneralFunctions
Imports TORVEDOR.clsEmail
Imports CCMService.Entity
Imports System.Windows.Forms.ListView
Imports System.Data.SqlClient
Imports System.IO
Imports System.IO.Compression
Imports System.DirectoryServices
Imports System.Net
Imports System.Environment
Imports DevExpress.XtraSpreadsheet.Commands


Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Returns True only after every step below succeeds. DoExit is copied into CCMLogin partway
    ''' through, and username, Pwd and Firm let a caller supply the form values instead of typing
    ''' them. OnConnect itself never assigns its result, so each Exit Function yields False.
    ''' </summary>
    Public Function OnConnect(Optional ByVal DoExit As Boolean = False, Optional ByVal username As String = Nothing, Optional ByVal Pwd As String = Nothing, Optional ByVal Firm As String = Nothing) As Boolean
        Try
            Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: Entry " & UCase(Trim(leldfirmname.Text)))
            Dim mbFirmSelected As Boolean = False
            Dim selectedfirmname As String = UCase(Trim(leldfirmname.Text))
            selectedfirmname = "NULL"
            Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: Entry " & selectedfirmname)
            If selectedfirmname = "NULL" Or selectedfirmname = "SELECT FIRM" Then
                mbFirmSelected = True
            End If

            Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: mbSingleFirmMode" & mbFirmSelected)
            ' In single-firm mode DoConnect must succeed before anything else runs, and a False
            ' result ends the login with False.
            If IsInSingleFirmMode = True Then

                If DoConnect() = False Then
                    Exit Function
                End If

                ' The firm editor's value is saved in chosenfirmname before the firm check that
                ' follows.
                chosenfirmname = leldfirmname.EditValue

                If mbFirmSelected = False Then
                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("User is not mapped to selected firm. Operation cannot be started.", "Chosen Firm")
                    Exit Function
                End If
            End If
            Dim msStatus As String = String.Empty
            ' Keeping the wait form topmost keeps it visible over the dialogs that may open during
            ' validation. It is hidden once validation returns.
            WaitForm.Instance.TopMost = True

            'initialized selected login type
            LoginTyep = CtrlUCLoginType.LoginType
            ' The authentication object gets the same login type, so server calls made through
            ' loauth match the selection in the login-type control.
            loauth.gLoginType = LoginTyep

            Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: clouduser" & iSecType)
            ' The supplied values overwrite the text boxes only when both username and Pwd are not
            ' Nothing. Firm is then assigned even if it is Nothing.
            If Not username Is Nothing Then
                If Not Pwd Is Nothing Then
                    ctxtUser.Text = username
                    cTxtPassword.Text = Pwd
                    leldfirmname.EditValue = Firm
                End If
            End If
            Dim uri As String = ""
            ' Database logins use the first production service URI, and other login types use the
            ' URI held by the login-type control. IIf evaluates both arms, so ProdServiceUri(0) is
            ' read in every case.
            If Not (mbcalledfromrelogin = True) Then
                uri = CStr(IIf(LoginTyep.Equals(LoginTypes.DatabaseLogin), ProdServiceUri(0), CtrlUCLoginType.ServiceUri))
            Else
                uri = CStr(IIf(LoginTyep.Equals(LoginTypes.DatabaseLogin), ProdServiceUri(0), CtrlUCLoginType.ServiceUri))
            End If

            ' When the second production URI entry is "URI_GOOGLE", a web sign-in runs first. The
            ' service client is rebuilt from the "URI" app setting. The call URL, client id,
            ' callback URL and an expected response marker are then read from the server
            ' configuration.
            If ProdServiceUri(1) = "URI_GOOGLE" Then
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: CtrlUCLoginType.ServiceUri:" & "URI_GOOGLE")
                Dim gol As New GOauth.CallApi
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: gol.ToString():" & gol.ToString())
                Dim msgoauthresp As String = String.Empty
                Dim mngenpassword As Integer = 0
                CtrlUCLoginType.ServiceUri = Utility.GetAppSetting("URI")
                Logger.WriteLog(LogCategory.Event, "URI" & CtrlUCLoginType.ServiceUri)
                ' This replaces the shared service client, so later uses of objsrvcomdsk go to the
                ' endpoint in the "URI" app setting.
                clsGeneralFunctions.objsrvcomdsk = New clsGeneralFunctions().GetServiceClient(CtrlUCLoginType.ServiceUri)
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: objsrvcomdsk.ToString():" & clsGeneralFunctions.objsrvcomdsk.ToString())
                Dim mscallurl As String = clsGeneralFunctions.objsrvcomdsk.GetConfigSettig("API_CALL_URL")
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: Weburl:" & mscallurl)
                Dim msweburl As String = clsGeneralFunctions.objsrvcomdsk.GetConfigSettig("CLIENT_ID")
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: Weburl:" & msweburl)
                Dim mscallback As String = clsGeneralFunctions.objsrvcomdsk.GetConfigSettig("CALLBACK_URL")
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: Weburl:" & mscallback)
                Dim mscode As String = clsGeneralFunctions.objsrvcomdsk.GetConfigSettig("CONTINUE=")
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: code:" & mscode)

                ' CallGlApi receives the call URL, the callback URL and the client id, in that
                ' order. The response text is then searched for the configured marker.
                msgoauthresp = gol.CallGlApi(mscallurl, mscallback, msweburl)
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: msgoauthresp received")
                ' A response that contains the marker counts as a successful web sign-in. Any
                ' other response shows a message and ends the login with False.
                If msgoauthresp.ToString.Contains(mscode) Then
                    Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: mngenpassword:" & mngenpassword)
                    ' Four random bytes become an unsigned 32-bit value, which is taken modulo
                    ' 1000001 and then has one added, giving 1 to 1000001. For example, 2000003
                    ' mod 1000001 = 1, so the password becomes 2. It is placed in the password box
                    ' for the authentication call that follows.
                    Dim rndBytes(3) As Byte
                    Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                        rng.GetBytes(rndBytes)
                    End Using
                    mngenpassword = CInt(BitConverter.ToUInt32(rndBytes, 0) Mod 1000001UI) + 1
                    Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: mngenpassword after setting1")
                    cTxtPassword.Text = mngenpassword.ToString
                    Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: cTxtPassword.Text set")
                    ' For database logins the control's URI points at the uri chosen above only
                    ' while CallGoogauthenticate runs. Afterwards it is set back to the "URI" app
                    ' setting.
                    If LoginTyep = LoginTypes.DatabaseLogin Then
                        CtrlUCLoginType.ServiceUri = uri
                    End If
                    CallGoogauthenticate()
                    CtrlUCLoginType.ServiceUri = Utility.GetAppSetting("URI")
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Not able connect to Google weblink,check - login url etc...., Please Try Again", "Chosen Firm")

                    Exit Function
                End If
            End If
            ' Cloud logins build a new service client for the control's current URI and must pass
            ' both Connected and ValidateConnection. Each failure shows a message, returns focus
            ' to the user box and returns False.
            If LoginTyep = LoginTypes.CloudLogin Then
                clsGeneralFunctions.objsrvcomdsk = New clsGeneralFunctions().GetServiceClient(CtrlUCLoginType.ServiceUri)
                If Connected() = False Then
                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Unable to connect to the server. Please check the connection.", "Chosen Firm")
                    Dim fs As Boolean = ctxtUser.Focus()
                    Exit Function
                End If
                If ValidateConnection() = False Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Connection could not be validated. Please try again.", "Chosen Firm")
                    Dim fs As Boolean = ctxtUser.Focus()
                    Exit Function
                End If
            End If


            ' With msGoogleLogin equal to "YES", the text-box credentials are first checked by
            ' IsAuthenticated against CctmUri. If that fails, only a message is shown and msStatus
            ' stays empty, so the status check below also treats the attempt as an error.
            If msGoogleLogin = "YES" Then
                If IsAuthenticated(ctxtUser.Text.Trim, cTxtPassword.Text.Trim, CctmUri, msCodecurcode) Then
                    ' For the "URI_AMAZON" entry, the signed-in web user id is looked up in
                    ' RID_LBR. An empty lookup result leaves msStatus empty, so the attempt ends
                    ' in the error branch below.
                    If ProdServiceUri(1) = "URI_AMAZON" Then
                        Dim res As MsgBoxResult = MsgBox("Congratulations! Successful sign in to CCM Web Application." & msGoogleUserId, MsgBoxStyle.OkOnly)
                        Dim msRidConnectQuery As String = ""
                        Dim objValGoogle = New clsValidate
                        ' Each single quote in the id is doubled, as SQL string literals require.
                        ' For example ab'c becomes ab''c. The ENCRYPT(...) wrapper is part of the
                        ' text handed to GetRecord.
                        msRidConnectQuery = "ENCRYPT(SELECT RID_emailCLOUD,RID_LBR.RID_ADDL2 FROM RID_LBR WHERE RTRIM(RID_LBR.RID_lbrname) = '" & Replace(msGoogleUserId, "'", "''") & "')"
                        ' When iSecType is 1, "~" and a Rnd() value are appended to the query and
                        ' the whole text is encrypted with the "LOGIN" name before it is sent.
                        ' Every query built in this method repeats this pattern and overwrites the
                        ' shared msRandomNum.
                        If CDbl(iSecType) = 1 Then
                            msRandomNum = CStr(Rnd())
                            msRidConnectQuery = msRidConnectQuery & "~" & msRandomNum
                            Logger.WriteLog(LogCategory.Event, "frmLog Text is : " & msRidConnectQuery)
                            msRidConnectQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(msRidConnectQuery, "LOGIN")
                        End If
                        Dim mssRIDvalidate As String = objValGoogle.GetRecord(msRidConnectQuery, CInt(iSecType))
                        Dim Res1 As MsgBoxResult = MsgBox("CCM Google validation  :" & mssRIDvalidate, MsgBoxStyle.OkOnly)
                        If mssRIDvalidate <> "" Then
                            Dim google As New ArrayList()
                            google.Add("Google sign in for: " & msGoogleUserId)
                            google.Add("Validation result: " & mssRIDvalidate)
                            google.Add("Gcloudvalid")
                            ' GuiMessageBox returns either an error, marked by a leading "ER" and
                            ' shown without those two characters, or a text used as the password.
                            ' A result shorter than two characters makes Substring throw, and the
                            ' catch below then returns False.
                            Dim objGoogleResult As Object = GuiMessageBox("OK", google, userid, userpwd, ProdServiceUri(0), 1)
                            If objGoogleResult.Substring(0, 2) = "ER" Then
                                Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(CStr(objGoogleResult.Substring(2)), "Login - " & Me.Text, MessageBoxButtons.OK)
                                Exit Function
                            End If
                            ' The returned text becomes the password both for
                            ' ValidateUserWithServer and in the password box, so userpwd holds it
                            ' later.
                            strValidUser = CStr(ValidateUserWithServer(msGoogleUserId, CStr(objGoogleResult), uri, msStatus))
                            ctxtUser.Text = msGoogleUserId
                            cTxtPassword.Text = CStr(objGoogleResult)
                        End If
                    Else
                        ' Other web providers validate the user name and password from the text
                        ' boxes unchanged.
                        strValidUser = CStr(ValidateUserWithServer(ctxtUser.Text, cTxtPassword.Text, uri, msStatus))
                    End If
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show("Authentication Failed: Invalid username or password !", Me.Text)
                End If
            Else
                ' Without the web sign-in flag, the user name and the password are each encrypted
                ' with CryptingEngine and only the encrypted pair is sent. msStatus is read
                ' afterwards as the server's status.
                Dim szLoginCryptedId As String = ""
                Dim szCryptedId As String = ""
                szLoginCryptedId = CryptingEngine.Encrypt(ctxtUser.Text)
                szCryptedId = CryptingEngine.Encrypt(cTxtPassword.Text)
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: Calling for Validation in Cloud ")
                strValidUser = CStr(ValidateUserWithServer(szLoginCryptedId, szCryptedId, uri, msStatus))
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: Calling for Validation in Cloud returned validuser " & strValidUser)
                Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect: Calling for Validation in Cloud returned mscurcode " & msStatus)
            End If

            WaitForm.Instance.Visible = False

            ' Any status other than "OK" ends the login in this block. For cloud logins the status
            ' gets a "Cloud: " prefix first, so the password-expired test matches only the exact
            ' form "Cloud: " + the PASSWORD_EXPIRED text + " !".
            If msStatus <> "OK" Then
                If LoginTyep = LoginTypes.CloudLogin Then
                    msStatus = "Cloud: " & msStatus
                End If
                If msStatus = "Cloud: " & GetLangMessage("PASSWORD_EXPIRED") & " !" Then
                    ' The modal change-password dialog leaves its result in msNewPassword, which
                    ' goes into the password box. The method still returns False, so the user has
                    ' to connect again.
                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(msStatus)
                    mbChangePassword = True
                    Dim frmChangePwd As FrmChangePswd
                    frmChangePwd = New FrmChangePswd
                    frmChangePwd.mcuserid = UCase(ctxtUser.Text)
                    Dim dlgResult As System.Windows.Forms.DialogResult = frmChangePwd.ShowDialog()
                    cTxtPassword.Text = msNewPassword
                    Exit Function
                End If
                If msStatus = "USER LOCKED" Then
                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("User account is locked. Please contact the administrator.", Me.Text)
                    Exit Function
                End If
                ' Statuses that begin with "ER" are shown unchanged.
                If Left(msStatus, 2) = "ER" Then
                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(msStatus, Me.Text)
                    Exit Function
                End If
                Dim msErrDesc As String = GetErrorDescription(msStatus)
                ShowMsg(gsErrorMessage, "Login Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, Nothing)
                Me.Cursor = Windows.Forms.Cursors.Arrow
                Exit Function
            End If

            Logger.WriteLog(LogCategory.Event, "frmLogin:OnConnect:In gsValidateMessage" & "OK")
            ' The validated credentials are stored in shared fields from here on. userid and
            ' loauth.gcUserid hold the user name in upper case, and userpwd holds the password as
            ' typed. Later calls such as GetDataTable pass userid and userpwd.
            userid = UCase(ctxtUser.Text)
            userpwd = cTxtPassword.Text
            loauth.gcUserid = UCase(ctxtUser.Text)

            ' A failed GUI sign-in sets CCMLogin, hides the wait form and returns False.
            If Not GuiSignin() Then
                CCMLogin = True
                WaitForm.Instance.Visible = False
                Exit Function
            End If

            Dim dialWindowObject As DevExpress.Utils.WaitDialogForm
            'auto update feature for a PC that does not have windows update granted
            If mbmanualautoupdate = "YES" Then
                ' Each file is refreshed in the order listed, and the first failure stops the
                ' login with False. Adding a file to the refresh means adding another check of
                ' this form.
                If Not Autoupdatefile("ZENSATRO.exe") Then
                    Exit Function
                End If
                If Not Autoupdatefile("ccmdll.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("ccmtrans.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("Business.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("EntityObjects.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("Interface.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("InterfaceControls.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("LdSchil.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("CefSharp.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("CefSharp.Core.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("CefSharp.Core.xml") Then
                    Exit Function
                End If
                If Not Autoupdatefile("chocolatey.png") Then
                    Exit Function
                End If
                If Not Autoupdatefile("HYPERLINK.CefSharp.WinForms.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("HYPERLINK.CefSharp.WinForms.xml") Then
                    Exit Function
                End If
                If Not Autoupdatefile("hyperlink.cultures.js") Then
                    Exit Function
                End If
                If Not Autoupdatefile("Err.png") Then
                    Exit Function
                End If
                If Not Autoupdatefile("err.txt") Then
                    Exit Function
                End If
                If Not Autoupdatefile("Interop.QBXMLRP2.dll") Then
                    Exit Function
                End If
                If Not Autoupdatefile("Interop.QBXMLRP2.xml") Then
                    Exit Function
                End If
                Dim msInternalQuery As String = ""
                Dim objValCfg = New clsValidate
                ' The server's current version is read from the CVERSION row of CM_COMP_PARA.
                ' Below it is compared as a number with the client's dotted version after the dots
                ' are removed.
                msInternalQuery = "ENCRYPT(SELECT CP_SETTING_VALUE FROM CM_COMP_PARA WHERE CP_SETTING_ABBRV='CVERSION')"
                If CDbl(iSecType) = 1 Then
                    msRandomNum = CStr(Rnd())
                    msInternalQuery = msInternalQuery & "~" & msRandomNum
                    Logger.WriteLog(LogCategory.Event, "frmLog Text is : " & msInternalQuery)
                    msInternalQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(msInternalQuery, "LOGIN")
                End If

                Dim msInternalConfig As String = objValCfg.GetRecord(msInternalQuery, CInt(iSecType))
                Logger.WriteLog(LogCategory.Event, "frmLogin: OnConnect: Executing query" & msInternalQuery)
                Dim appfiledate As String = ""
                Dim mdfileDate As Date

                ' Cloud logins with DesktopUpdateType "YES" take the server file date from
                ' msWebUri, upper-cased and with "URI_" removed, plus "/download/Version.xml". For
                ' example "URI_X" becomes "X/download/Version.xml". A failure here shows a
                ' configuration message and returns False.
                If LoginTyep = LoginTypes.CloudLogin And DesktopUpdateType = "YES" Then
                    Try
                        Logger.WriteLog(LogCategory.Event, "frmLogin: OnConnect: getting getURIdatetime. ")

                        mdfileDate = CDate(clsGeneralFunctions.objsrvcomdsk.getURIdatetime(clsGeneralFunctions.msWebUri.ToUpper().Replace("URI_", "") & "/download/Version.xml"))
                        Logger.WriteLog(LogCategory.Event, "frmLogin: OnConnect: getting getURIdatetime. msInternalConfig ")
                    Catch ex As Exception
                        Dim result As System.Windows.Forms.DialogResult = _
                        DevExpress.XtraEditors.XtraMessageBox.Show("Server file check not available - Version.xml file " & vbNewLine _
                                                                    & "and Version info file to be checked with Zbench.... - " & vbNewLine _
                                                                    & "Check for misconfiguration and correct", "Login")
                        Exit Function
                    End Try
                Else
                    ' Other setups read the executable's date through GetFileDateTime, which is
                    ' allowed iRetries attempts.
                    mdfileDate = GetFileDateTime("ZENSATRO.exe", Nothing, Nothing, Nothing, CInt(iRetries), "DESKTOP", True)
                End If
                ' The local executable's last write time is turned into text and then back into a
                ' date with CDate. Both conversions use the current culture's date format.
                Dim msFilepath As String = Application.StartupPath & "\ZENSATRO.exe"
                Dim fi As FileInfo
                fi = New FileInfo(msFilepath)
                appfiledate = CStr(fi.LastWriteTime)
                Logger.WriteLog(LogCategory.Event, "frmLogin: OnConnect: comparing date " & CStr(mdfileDate) & " " & appfiledate)

                Dim eboolexit1 As Boolean = False
                Dim mstrerror1 As String = ""

                ' An update is needed when the client version, dots removed, is numerically below
                ' the server value. For example, client "4.1.2" gives Val("412") = 412, which is
                ' below server "413". Only when the versions do not show this is the server file
                ' date compared with the local file date.
                If Val(msInvCDESKTOP.Replace(".", "")) < Val(msInternalConfig.Trim) Then
                    eboolexit1 = True
                    mstrerror1 = "Server version: " & msInternalConfig & " is higher than client version: " & msInvCDESKTOP.Replace(".", "")
                Else
                    If mdfileDate > CDate(appfiledate) Then
                        eboolexit1 = True
                        mstrerror1 = "A newer version of the application is available: " & msInternalConfig
                    End If
                End If
                ' When mscallingautoupdate is set and no update is needed, the executable is
                ' started with the startup folder plus a trailing backslash as its argument. End
                ' then stops this process at once, so nothing after it runs.
                If mscallingautoupdate And Not eboolexit1 Then

                    Logger.WriteLog(LogCategory.Event, "frmLogin: OnConnect: msFilePath.Text" & Application.StartupPath)

                    Dim minprocess As New Process()
                    minprocess.StartInfo.FileName = "ZENSATRO.exe"
                    minprocess.StartInfo.Arguments = Application.StartupPath & "\"
                    Dim mbprocesscall As Boolean = minprocess.Start()
                    End
                End If

                ' An available update is offered to the user. Declining it returns False.
                ' Accepting requires the .exe.config file beside the executable. The new
                ' executable is then fetched into the ZBenchDesktopUpdates folder and its version
                ' is checked. Finally the copy in that folder is started and End stops this
                ' process.
                If eboolexit1 = True Then

                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(mstrerror1, "Login")
                    If DevExpress.XtraEditors.XtraMessageBox.Show("Do you want to update the application now?", "Login", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then

                        If Not System.IO.File.Exists(Application.StartupPath & "\ZENSATRO.exe.config") Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("App Setting file is not created, System files are not installed Properly !. Kindly install the Application Properly. Please refer the install instructions to install the Application correctly.", "Login")
                            Exit Function
                        End If

                        ' The wait dialog is disposed before each failure return that follows.
                        dialWindowObject = New DevExpress.Utils.WaitDialogForm("Working on Auto Download ZENSATRO Updates....", "Auto Download")

                        ' The update folder is created on first use so that the download or copy
                        ' has a target.
                        If Not System.IO.Directory.Exists(Application.StartupPath & "\ZBenchDesktopUpdates") Then
                            Dim folderobj As System.IO.DirectoryInfo = System.IO.Directory.CreateDirectory(Application.StartupPath & "\ZBenchDesktopUpdates")
                        End If

                        If LoginTyep = LoginTypes.CloudLogin And DesktopUpdateType = "YES" Then
                            Dim wclient As New System.Net.WebClient()
                            Logger.WriteLog(LogCategory.Event, "frmLogin: OnConnect: Cloud Update by DOWNLOAD calling")

                            wclient.DownloadFile(clsGeneralFunctions.msWebUri.ToUpper().Replace("URI_", "") & "/download/Version.xml", Application.StartupPath & "\ZBenchDesktopUpdates\ZENSATRO.exe")
                            Logger.WriteLog(LogCategory.Event, "frmLogin: OnConnect: Cloud Update by DOWNLOAD calling for dialogue opening")

                        Else
                            ' Outside cloud download mode, CopyUpdateFile brings the executable
                            ' into the update folder with iRetries attempts. A failure closes the
                            ' wait dialog and returns False.
                            If Not CopyUpdateFile(Application.StartupPath & "\ZBenchDesktopUpdates\ZENSATRO.exe", Nothing, Nothing, Nothing, CInt(iRetries), "DESKTOP", True) Then
                                dialWindowObject.Dispose()
                                Exit Function
                            End If
                        End If

                        Dim desLog As String = Application.StartupPath & "\ZBenchDesktopUpdates\ZENSATRO.exe"

                        'getting version
                        Dim version As FileVersionInfo = FileVersionInfo.GetVersionInfo(desLog)

                        'storing version 
                        Dim appfileversion As String = version.ProductVersion
                        Try

                            ' A fetched copy whose product version, dots removed, sorts below the
                            ' server value shows a message and returns False. Any exception while
                            ' reading or comparing the version does the same.
                            If appfileversion.Replace(".", "") < msInternalConfig.Trim Then
                                Dim result1 As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Not able to complete auto update from desktop package folder - check the configs / connectivity etc. before operations is not advisable", "Login")
                                dialWindowObject.Dispose()
                                Exit Function
                            End If
                        Catch ex As Exception
                            Dim result1 As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Not able to complete auto update from desktop package folder - check the configs / connectivity etc. before operations is not advisable", "Login")
                            dialWindowObject.Dispose()
                            Exit Function
                        End Try
                        ' The update folder is passed to the started executable as its argument,
                        ' and End then stops this process.
                        Dim minprocess1 As New Process()
                        minprocess1.StartInfo.FileName = "ZENSATRO.exe"
                        minprocess1.StartInfo.Arguments = (Application.StartupPath & "\ZBenchDesktopUpdates")
                        Dim mbprocesscall1 As Boolean = minprocess1.Start()
                        End

                    Else
                        Exit Function

                    End If
                    Exit Function
                End If
            End If

            ' Login type 1 requires the .exe.config file in the startup folder, and its absence
            ' ends the login.
            If CtrlUCLoginType.LoginType = 1 Then
                If Not System.IO.File.Exists(Application.StartupPath & "\ZENSATRO.exe.config") Then

                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("App Setting file is not created, System files are not installed Properly !. Kindly install the Application Properly. Please refer the install instructions to install the Application correctly.", "Login")
                    Exit Function

                End If
            End If


            Dim msRptVendor As String = String.Empty
            Dim mbRptVendr As Boolean
            ' When GetReportGeneratorVendor returns False, the text after the first two characters
            ' of msRptVendor is shown. For that exact trial-limitation text, a licence key is also
            ' fetched and shown, with any "OK" prefix removed. Both answers to the continue prompt
            ' return False, and Yes first calls AcceptReportGeneratorVendor.
            mbRptVendr = GetReportGeneratorVendor(msRptVendor)
            If mbRptVendr = False Then
                Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(msRptVendor.Substring(2), "Login")
                If msRptVendor.Substring(2) = "Trial limitation removed.Please start the reporting designer and enter license key in the registration window." Then
                    Dim minmsg As String = GetReportGeneratorLicKey()
                    If minmsg.Substring(0, 2) <> "OK" Then
                        Dim result1 As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(minmsg, "Report Designer Setting")
                    Else
                        Dim result2 As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(minmsg.Substring(2), "Report Designer Setting")

                    End If
                End If
                If DevExpress.XtraEditors.XtraMessageBox.Show("Would you like to continue?", "Login", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                    Dim mnHandle As Integer = AcceptReportGeneratorVendor()
                    Exit Function
                End If
                Exit Function
            End If

            ' Index 16 of g_arrayAppSettings holds a mode text that this method compares with
            ' "SERVER", "HYBRID", "CLOUD" and "URI_AMAZON".
            Dim mef As Object = g_arrayAppSettings(16)
            If mef = "SERVER" OrElse mef = "HYBRID" Then
                If CtrlUCLoginType.LoginType = 1 And Not mbLocalCopyConn Then
                    Dim mscurcode As String = ""
                    Dim msOutFirm As String = ""
                    Dim msOutRole As String = ""
                    Dim msOutMail As String = ""
                    Dim msOutInfo As String = ""
                    Dim msLoginDet As String
                    ' For "SERVER" or "HYBRID" with login type 1 and no local-copy connection,
                    ' ZENSATRO_LoginDet receives the trimmed credentials and the chosen uri. Any
                    ' result that does not start with "OK" is shown and ends the login.
                    msLoginDet = clsGeneralFunctions.objsrvcomdsk.ZENSATRO_LoginDet(ctxtUser.Text.Trim(), cTxtPassword.Text.Trim(), uri, mscurcode, msOutFirm, msOutRole, msOutMail, msOutInfo)
                    If msLoginDet.Substring(0, 2) <> "OK" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(msLoginDet, Me.Text)
                        Exit Function
                    End If
                End If
            End If

            ' When a restart is required, RestartApplication runs and End stops the current
            ' process. Otherwise SendErrorEmail runs for every login that gets this far.
            If IsRestartRequired() Then
                RestartApplication()
                End
            End If
            SendErrorEmail()

            ' In "CLOUD" mode with msCheckUserStatus "YES", up to four lookups run in order. They
            ' check the active and approved flags, a forced password reset, the single-session
            ' flag, and a session on another machine. Each failed check shows a message and
            ' returns False.
            If g_arrayAppSettings(16) = "CLOUD" And msCheckUserStatus = "YES" Then
                Dim msQuery As String = ""
                Dim objValidate As New clsValidate
                msQuery = "ENCRYPT(SELECT RID_ACTIVE, RID_STATUS FROM RID_LBR WHERE RTRIM(RID_LBR.RID_lbrname) = '" & Replace(ctxtUser.Text, "'", "''") & "')"
                If CDbl(iSecType) = 1 Then
                    msRandomNum = CStr(Rnd())
                    msQuery = msQuery & "~" & msRandomNum
                    Logger.WriteLog(LogCategory.Event, "frmLog Text is : " & msQuery)
                    msQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(msQuery, "LOGIN")
                End If
                ' A Nothing table or an empty table skips the active and approved checks, so a
                ' user with no RID_LBR row is not stopped at this step.
                Dim dtUser As DataTable = GetDataTable(msQuery, userid, userpwd, ProdServiceUri(0), msStatus, Nothing)
                If dtUser IsNot Nothing Then
                    If dtUser.Rows.Count > 0 Then
                        ' RID_ACTIVE must be "YES" and the trimmed RID_STATUS must be "APPROVED".
                        ' Under Option Compare Text any letter case matches.
                        If dtUser.Rows(0)("RID_ACTIVE").ToString() <> "YES" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("User is not active. Please contact the administrator.", Me.Text)
                            Exit Function
                        End If
                        If dtUser.Rows(0)("RID_STATUS").ToString().Trim() <> "APPROVED" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("User is not approved for login. Please contact the administrator.", Me.Text)
                            Exit Function
                        End If
                    End If
                End If
                msQuery = "ENCRYPT(SELECT RID_RESET_PWD FROM RID_LBR WHERE RTRIM(RID_LBR.RID_lbrname) = '" & Replace(ctxtUser.Text.Trim(), "'", "''") & "')"
                If CDbl(iSecType) = 1 Then
                    msRandomNum = CStr(Rnd())
                    msQuery = msQuery & "~" & msRandomNum
                    Logger.WriteLog(LogCategory.Event, "frmLog Text is : " & msQuery)
                    msQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(msQuery, "LOGIN")
                End If
                Dim msResetPwd As String = objValidate.GetRecord(msQuery, CInt(iSecType))
                Dim msSingleSession As String
                ' A forced reset opens the change-password dialog with mbvalidatepass set while it
                ' is shown. The new password is copied into the password box and the dialog is
                ' disposed. The method returns False so the user connects again with the new
                ' password.
                If msResetPwd = "YES" Then
                    XtraMessageBox.Show("" & GetLangMessage("PASSWORD_EXPIRED") & " !", Me.Text)
                    mbChangePassword = True
                    Dim frmChangePwd As FrmChangePswd
                    frmChangePwd = New FrmChangePswd
                    frmChangePwd.mcuserid = UCase(ctxtUser.Text)
                    frmChangePwd.mbvalidatepass = True
                    Dim dlgResult As System.Windows.Forms.DialogResult = frmChangePwd.ShowDialog()
                    cTxtPassword.Text = msNewPassword
                    frmChangePwd.mbvalidatepass = False
                    frmChangePwd.Dispose()
                    Exit Function
                End If
                msQuery = "ENCRYPT(SELECT RID_SINGLE_SESSION FROM RID_LBR"
                msQuery = msQuery & " WHERE RTRIM(RID_LBR.RID_lbrname) = '" & Replace(ctxtUser.Text, "'", "''") & "')"
                If CDbl(iSecType) = 1 Then
                    msRandomNum = CStr(Rnd())
                    msQuery = msQuery & "~" & msRandomNum
                    Logger.WriteLog(LogCategory.Event, "frmLog Text is : " & msQuery)
                    msQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(msQuery, "LOGIN")
                End If
                msSingleSession = objValidate.GetRecord(msQuery, CInt(iSecType))
                ' A single-session user is refused when LD_SESSION has a row for that user on a
                ' machine whose name differs from this host's upper-cased DNS name. The returned
                ' machine name is shown in the message.
                If msSingleSession = "Y" Then
                    msQuery = "SELECT SES_MACHINE FROM LD_SESSION WHERE (SES_USER = '" & Replace(ctxtUser.Text, "'", "''") & "')"
                    msQuery = msQuery & " AND (SES_MACHINE <> '" & UCase(System.Net.Dns.GetHostName()) & "')"
                    If CDbl(iSecType) = 1 Then
                        msRandomNum = CStr(Rnd())
                        msQuery = msQuery & "~" & msRandomNum
                        Logger.WriteLog(LogCategory.Event, "frmLog Text is : " & msQuery)
                        msQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(msQuery, "LOGIN")
                    End If
                    Dim msSessionMachine As String = objValidate.GetRecord(msQuery, CInt(iSecType))
                    If msSessionMachine <> "" Then
                        Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("User is already logged in on machine: " & msSessionMachine, Me.Text)
                        Exit Function
                    End If
                End If
            End If

            ' Database logins are refused when the user's RID_EMAILCLOUD value is non-blank, and
            ' focus moves to the login-type control.
            If LoginTyep = LoginTypes.DatabaseLogin Then
                Dim objValRid As New clsValidate
                Dim msRidConnectQuery As String = "ENCRYPT(SELECT RID_EMAILCLOUD FROM RID_LBR WHERE RTRIM(RID_LBR.RID_lbrname) = '" & Replace(UCase(ctxtUser.Text.Trim()), "'", "''") & "')"
                If CDbl(iSecType) = 1 Then
                    msRandomNum = CStr(Rnd())
                    msRidConnectQuery = msRidConnectQuery & "~" & msRandomNum
                    Logger.WriteLog(LogCategory.Event, "frmLog Text is : " & msRidConnectQuery)
                    msRidConnectQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(msRidConnectQuery, "LOGIN")
                End If
                Dim mssRIDvalidate As String = objValRid.GetRecord(msRidConnectQuery, CInt(iSecType))
                If mssRIDvalidate.Trim() <> "" Then
                    Dim Res2 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("User is not permitted for this login type.", Me.Text, MessageBoxButtons.OK)
                    Dim fs As Boolean = CtrlUCLoginType.Focus()
                    Exit Function
                End If
            Else
                Dim objValMail As New clsValidate
                ' For other login types in "HYBRID" mode, a non-blank RID_EMAIL is stored trimmed
                ' in msUserEmail. A blank value leaves msUserEmail as it was.
                If g_arrayAppSettings(16) = "HYBRID" Then
                    Dim msMailQuery As String = "ENCRYPT(SELECT RID_EMAIL FROM RID_LBR WHERE RTRIM(RID_LBR.RID_lbrname) = '" & Replace(UCase(ctxtUser.Text.Trim()), "'", "''") & "')"
                    If CDbl(iSecType) = 1 Then
                        msRandomNum = CStr(Rnd())
                        msMailQuery = msMailQuery & "~" & msRandomNum
                        Logger.WriteLog(LogCategory.Event, "frmLog Text is : " & msMailQuery)
                        msMailQuery = CCMService.Common.CommonCryptoEngine.EncryptSql(msMailQuery, "LOGIN")
                    End If
                    Dim msMail As String = objValMail.GetRecord(msMailQuery, CInt(iSecType))
                    If msMail.Trim() <> "" Then
                        msUserEmail = msMail.Trim()
                    End If
                End If
            End If

            Dim strname As String = ""
            Dim objval = New clsValidate

            ' CCMLogin takes DoExit before the mode checks below, so it keeps that value even when
            ' a later check returns False.
            CCMLogin = DoExit
            ' In "URI_AMAZON" mode, database logins are refused with a message.
            If g_arrayAppSettings(16) = "URI_AMAZON" Then
                If LoginTyep = LoginTypes.DatabaseLogin Then
                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Testing Phase – SSO Access not available for Middle East region. Try with own user id and password.", Me.Text,
                                MessageBoxButtons.OK)
                    Exit Function
                End If
            End If
            ' In "CLOUD" mode, when mbcalledfromrelogin is not set, the form switches to the
            ' disclaimer tab with its checkbox ticked and AfterConnectValidate is not called. In
            ' all other cases AfterConnectValidate must pass, or the wait form is hidden and False
            ' is returned.
            If g_arrayAppSettings(16) = "CLOUD" And Not mbcalledfromrelogin Then
                tabctrlLogin.SelectedTabPage = tbpageDisclaimer
                chkReadCondition.Checked = True
            Else
                If Not AfterConnectValidate() Then
                    WaitForm.Instance.Visible = False
                    Return False
                End If
            End If


            ' This fetches the latest LDUP_UPDATE_INFO date whose detail mentions a released
            ' version.
            strname = "ENCRYPT(SELECT to_char(max(UPI_LAST_UPDATE),'DD-MON-YYYY') as updateddate FROM LDUP_UPDATE_INFO WHERE upi_update_det like '%Released ZBenchVersion %')"
            If CDbl(iSecType) = 1 Then
                msRandomNum = CStr(Rnd())
                strname = strname & "~" & msRandomNum
                Logger.WriteLog(LogCategory.Event, "frmLog Text is : " & strname)
                strname = CCMService.Common.CommonCryptoEngine.EncryptSql(strname, "LOGIN")
            End If
            Dim expswsoft1 As String = objval.GetRecord(strname, CInt(iSecType))

            ' IsVersionExpired is consulted only when a date came back. An expired copy shows a
            ' message and returns False.
            If expswsoft1 > "" Then
                If IsVersionExpired() Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("This copy has expired. Kindly contact the support desk team to download the new version.", Me.Text)
                    Exit Function
                End If
            End If

            ' Single-firm mode toggles reviewer mode before the successful login is audited.
            If IsInSingleFirmMode Then
                ToggleReviewerMode()
            End If
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Login, "Login", "Success")
            WaitForm.Instance.Visible = False
            ' When mbcalledfromrelogin is set, the main form's ribbon menu is rebuilt after the
            ' login.
            If mbcalledfromrelogin Then
                FrmMain.RibbonCtrl.SetMenu()
            End If
        Catch ex As Exception
            ' Any exception in the sequence, including a Substring call on a result shorter than
            ' two characters, is logged against this form and returns False.
            LogException(ex, Me)
            Return False
        End Try
        ' This is the only path that returns True, and it is reached only when every check above
        ' has passed.
        Return True
    End Function
End Class
