' Runs the start-up checks and the login for the application, then hands the session on through
' shared globals. On load it reads the version of a native DLL, checks the environment and machine
' name, creates working folders, and can switch to a disclaimer page that must be accepted first.
' Connecting checks the credentials, loads system options into colSysOption and many globals
' (recVersionDirectory, then getDBInfo), and then open_frmMain runs the per-user checks.
' bDisclaimerReject is the shared switch: it decides whether closing this form shows LOGIN_SCREEN.
' Option Compare Text makes every "=" and "<>" string test below case-insensitive.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports System.IO
Imports DevExpress.XtraEditors

Public Class frmLogin0
    Dim strSqlStatement As String
    ''' <summary>
    ''' Set True by Exit, by Reject and when the option or DB-info load fails. Set False just before
    ''' open_frmMain. frmLogin_FormClosed reads it to decide whether LOGIN_SCREEN is shown.
    ''' </summary>
    Dim bDisclaimerReject As Boolean
    ''' <summary>
    ''' Captured once when the form is built. The Chilkat DLL path used for the version check is
    ''' built from it.
    ''' </summary>
    Dim sInitPath As String = System.Windows.Forms.Application.StartupPath
    Dim sx As String = ""
    Dim rx As String = ""
    Dim scx As String = ""
    Dim refileversion As String = ""
    Dim x_count As Integer = 0
    Dim lngCount As Long = 0
    Dim ctrlNum
    Dim bLoaded As Boolean = False
    ''' <summary>
    ''' Holds the return value of ConnectLogInAndValidate. open_frmMain reads it later to choose
    ''' between the normal path, the version rejection and the failure message.
    ''' </summary>
    Dim Login_Result As String = ""
    Public mbcalledfromrelogin As Boolean = False
    ''' <summary>
    ''' Counts down once per wrong-password message and is never reset in this form. A first wrong
    ''' password shows "2 attempts left" and a second shows "1".
    ''' </summary>
    Dim count As Integer = 3

    ''' <summary>
    ''' Marks the close as a rejection, so FormClosed does not show LOGIN_SCREEN.
    ''' </summary>
    Private Sub BtnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        bDisclaimerReject = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loops until login succeeds and the checks pass. A "GN" session result repeats the login
    ''' with mstrSubSystem as the password. A password-change request waits for frmLogin and then
    ''' leaves. Any other failure shows a message and leaves.
    ''' </summary>
    Public Sub btnConnect_Click(sender As Object, e As EventArgs) Handles btnConnect.Click

        Try
            ' Stops before any database call when either box is empty. validate_Login has already
            ' shown the message and moved focus.
            If Not validate_Login() Then Exit Sub

            Do
                '--login in
                Dim message As String = String.Empty
                ' str_sysoption(0) is the data source, the same value the disclaimer connection
                ' string uses. The text outcome comes back through message, while the return value
                ' is kept in Login_Result for open_frmMain.
                Login_Result = ConnectLogInAndValidate(ctxtUser.Text, cTxtPassword.Text, str_sysoption(0), message)

                sx = message
                ' Because of Option Compare Text, a success message in any letter case counts as
                ' success.
                If sx <> "SUCCESSFUL_LOGIN" Then
                    ' frmLogin.ShowDialog waits for the password change. The user then logs in
                    ' again with the new password.
                    If sx = "CHANGE_" & GetMsg("LOGIN") & "_PASSWORD" Then
                        bChangePassword = True
                        frmLogin.ShowDialog()
                        cTxtPassword.Text = ""
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If

                    LOG_INFO(sx)
                    ' The wrong-password test reads the shared ID_REMAR, not sx. Only that exact
                    ' value decrements count. Every other failure shows ID_REMAR as it stands.
                    If ID_REMAR = "WRONG_PASSWORD" & GetMsg("LOGIN") & "" Then
                        count = count - 1
                        Dim msgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ID_REMAR & " Incorrect password, Please try again!" & count & " attempts left.", "Wrong Password")
                    Else
                        Dim msgResult As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ID_REMAR, "Wrong Password")
                    End If

                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If

                ' The shared credentials are stored only after a successful login. This replaces
                ' the fixed account the disclaimer query put there during load, and every later
                ' query in this form runs as this user.
                ID_Userid = UCase(ctxtUser.Text)
                ID_Password = cTxtPassword.Text

                ' recVersionDirectory appends to colSysOption and never clears it, so each pass of
                ' this loop adds another set of sixteen values.
                If Not recVersionDirectory() Then
                    bDisclaimerReject = True
                    Exit Sub
                End If

                ' When that option element is anything but "Y", the session check is skipped and
                ' the loop ends after one pass.
                If Not colSysOption(16) = "Y" Then Exit Do

                Dim arr As clsValidate = New clsValidate
                ' Doubling apostrophes keeps the user text inside the SQL literal. For example,
                ' O'Neil becomes O''Neil.
                Dim sWhere As String = "where old_id = '" & ctxtUser.Text.Trim.Replace("'", "''") & "'"
                Dim sResult As String = arr.GetRecord(sWhere, 0)
                ' Only a "GN" result repeats the loop. An empty result or any other value goes on
                ' to getDBInfo.
                If sResult <> "GN" Then Exit Do

                XtraMessageBox.Show("" & GetMsg("LOGIN") & "User already Log in ", Text)
                bChangePassword = True
                ' Show is not modal, so the loop goes on at once and logs in again with the
                ' password box set to mstrSubSystem.
                frmLogin.Show()
                cTxtPassword.Text = mstrSubSystem
            Loop

            ' getDBInfo returns False only when no table comes back. An empty table still returns
            ' True with defaults.
            If Not getDBInfo() Then
                bDisclaimerReject = True
                Exit Sub
            Else
                bDisclaimerReject = False
                open_frmMain()

            End If
        Catch ex As Exception
            ' Any exception in the whole sequence goes to ErrHandler, and the form stays open.
            ErrHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Checks only for empty text, so a box holding only spaces passes. The username is checked
    ''' first, and focus moves to the first empty box.
    ''' </summary>
    Private Function validate_Login() As Boolean

        If ctxtUser.Text = "" Then
            XtraMessageBox.Show("Enter Valid Username", "Empty " + Me.Text)
            ctxtUser.Focus()
            Return False
        End If

        If cTxtPassword.Text = "" Then
            XtraMessageBox.Show("" & GetMsg("LOGIN") & "Enter Valid Password", "Empty " + Me.Text)
            cTxtPassword.Focus()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Runs for every close, including the Me.Close in open_frmMain. updateLoggedTime runs whatever
    ''' caused the close. LOGIN_SCREEN is shown only when the close was not a rejection.
    ''' </summary>
    Private Sub frmLogin_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            Me.Cursor = Cursors.Arrow
            updateLoggedTime()
            If Not bDisclaimerReject Then
                LOGIN_SCREEN.Show()

            End If
        Catch ex As Exception
            ErrHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' The order matters: system options come first, then version and environment checks that can
    ''' end the whole application, then folder creation, and finally the optional disclaimer. Each
    ''' fatal check uses End, so nothing after it runs.
    ''' </summary>
    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim sValiFile As String = ""
        Dim sChilkatFile As String = ""
        Dim sOutVersion As String = ""
        Dim version1 As String = 1024
        Dim versionfile As String = ""
        Dim sFilePath As String = ""
        Dim sChilkatVersion As String = ""
        Dim sFolder As String = ""
        Dim ilenUser As Long = 0
        Dim ilenMain As Long = 0
        Dim ilenInfo As Long = 0
        Dim ilenMachine As Long = 0

        Me.Cursor = Cursors.Arrow
        btnConnect.ImageIndex = 1

        Dim objShell, objshortcut As Object
        Dim fviChilkat As FileVersionInfo
        Dim v As Integer
        Dim useShortCut As Object
        Dim fileinfochilkat, fileinfo As FileVersionInfo

        ' dtmRunDate is a formatted string, not a Date.
        dtmRunDate = Now.Date.ToString("dd/MMM/yyyy")

        ' DayOfWeek.ToString gives the English enum name whatever the culture, so these
        ' comparisons do not depend on locale. Tuesday and Friday share a colour.
        If Now.Date.DayOfWeek.ToString = "Monday" Then
            PnlHeading.BackColor = Color.Silver
        ElseIf Now.Date.DayOfWeek.ToString = "Tuesday" Then
            PnlHeading.BackColor = Color.MediumTurquoise
        ElseIf Now.Date.DayOfWeek.ToString = "Wednesday" Then
            PnlHeading.BackColor = Color.IndianRed
        ElseIf Now.Date.DayOfWeek.ToString = "Thursday" Then
            PnlHeading.BackColor = Color.SandyBrown
        ElseIf Now.Date.DayOfWeek.ToString = "Friday" Then
            PnlHeading.BackColor = Color.MediumTurquoise
        ElseIf Now.Date.DayOfWeek.ToString = "Saturday" Then
            PnlHeading.BackColor = Color.MediumOrchid
        ElseIf Now.Date.DayOfWeek.ToString = "Sunday" Then
            PnlHeading.BackColor = Color.Crimson
        End If

        ' The version shown on screen is also kept in strLoginVersion.
        lblVersionNumber.Text = Application.ProductVersion.ToString
        strLoginVersion = lblVersionNumber.Text.Trim

        ' Must run before str_sysoption is read further down in this method and during login.
        GetSystemOption()

        refileversion = sInitPath & "\chilkat-9.5.0-x86.dll"

        ' GetVersionInfo throws FileNotFoundException when the DLL is missing. This call sits
        ' outside any Try, so the exception leaves Load.
        fviChilkat = FileVersionInfo.GetVersionInfo(refileversion)
        strAppFileVersion = fviChilkat.FileVersion

        v = 0

        cbDriveList.Properties.Items.Clear()
        ' Adds each drive's root name, such as "C:\", in the order DriveInfo.GetDrives returns
        ' them.
        For v = 0 To IO.DriveInfo.GetDrives().Count - 1
            cbDriveList.Properties.Items.Add(IO.DriveInfo.GetDrives()(v).Name)
        Next
        Me.Refresh()
        Me.Cursor = Cursors.WaitCursor
        useShortCut = 1
        ' Environ returns an empty string for an unset variable. The empty check below relies on
        ' that for COMPUTERNAME.
        sMachineName = Environ("COMPUTERNAME")
        sSiteServer = Environ("SITESERVER")
        sSiteFTP = Environ("SITEFTP")

        ' End ends the whole application, not just this form.
        If sMachineName = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("Please setup your Computer Name in the Control Panel/System Properties setting", "ZENSATRO")
            End
        End If

        ' The two reserved names match in any letter case because of Option Compare Text.
        If sMachineName = "SSCSERVER" Or sMachineName = "WINDOWS10" Then
            Dim whychange As DialogResult = XtraMessageBox.Show("Please change your Computer Name in the Control Panel/System Properties setting", "ZENSATRO")
            End
        End If

        objShell = CreateObject("WScript.Shell")
        objshortcut = objShell.CreateShortcut(objShell.SpecialFolders(sMachineName))

        ' Dir with vbDirectory returns an empty string when the folder does not exist. Every
        ' create-if-missing step in this method uses that test.
        strSubSystemFolder = System.Windows.Forms.Application.StartupPath & "\DownloadFiles"
        If Dir(strSubSystemFolder, vbDirectory) = "" Then
            MkDir(strSubSystemFolder)
        End If

        ' An unset ZENSATRO_HOST leaves stremail_host as just ":5722".
        stremail_user = Environ("ZENSATRO_USER")
        stremail_pass = Environ("ZENSATRO_PASS")
        stremail_host = Environ("ZENSATRO_HOST") & ":5722"

        Try
            strFLDR1 = ""

            ' For a two-character machine name, the startup path loses its first three characters.
            ' A startup path of C:\App\bin gives the name, then \App\bin\Debug\Sub_CCM.
            If Len(sMachineName) = 2 Then
                strFLDR1 = sMachineName & "\" & System.Windows.Forms.Application.StartupPath.Trim().Substring(3, Len(System.Windows.Forms.Application.StartupPath) - 3) & "\Debug\Sub_CCM"
            Else
                strFLDR1 = sMachineName & "\Debug\Sub_CCM"
            End If

            If Dir(strFLDR1, vbDirectory) = "" Then
                MkDir(strFLDR1)
            End If
        Catch er As Exception
            ' Failures here only show a message, and loading continues.
            Dim whychange As DialogResult = XtraMessageBox.Show(er.Message, "CCM")
        End Try

        sChilkatFile = System.Windows.Forms.Application.StartupPath & "\chilkat-9.5.0-x86.dll"

        fileinfochilkat = FileVersionInfo.GetVersionInfo(sChilkatFile)
        ' The version compared is read from fviChilkat, the object loaded from the startup-folder
        ' DLL, not from fileinfochilkat.
        sChilkatVersion = fviChilkat.FileVersion

        strFileLogInVersion = sChilkatVersion

        sValiFile = sMachineName & "\DownloadFiles\ValiChilkat.txt"

        fileinfo = FileVersionInfo.GetVersionInfo(sValiFile)
        sOutVersion = fileinfo.FileVersion
        strAppFileVersionOutfolder1 = sOutVersion
        ' Any difference between the two version strings, compared case-insensitively, shows both
        ' values and ends the application.
        If sOutVersion <> sChilkatVersion Then
            Dim Found As DialogResult = XtraMessageBox.Show("Can't upgrade application! The latest version Chilkat file is @ " & sOutVersion & " and current version Chilkat file is @ " & sChilkatVersion, "CCM")
            End
        End If

        ' An exception anywhere in this block skips the remaining folders and the disclaimer
        ' setup, and goes to ErrHandler. Each parent folder is created before its children.
        Try
            sFolder = System.Windows.Forms.Application.StartupPath & "\Subs\H285\LogFiles"
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = strSubSystemFolder & "\Subs\H285\LogFiles"
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = strSubSystemFolder
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = strSubSystemFolder & "\Subs\LICSGAPI"
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = strSubSystemFolder & "\Subs\LICSGAPI\INBOUND"
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = strSubSystemFolder & "\Subs\LICSGAPI\OUTBOUND"
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = strSubSystemFolder & "\Subs\LICSGAPI\ARCHIVE"
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = strSubSystemFolder & "\Subs\LICSGAPI\P2P"
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = strSubSystemFolder & "\Subs\S1SSC067\SC067"
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = strSubSystemFolder & "\Subs\S1SSC067\SC067\Backup"
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            ' The same subfolder name from GetSubFolder is created under the startup path and
            ' again under a fixed root on drive C.
            sFolder = System.Windows.Forms.Application.StartupPath & "\" & GetSubFolder("SUBS") & ""
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            sFolder = "C:\CCM\" & GetSubFolder("SUBS") & ""
            If Dir(sFolder, vbDirectory) = "" Then
                MkDir(sFolder)
            End If

            ' The login page is the default. Only option 1 set to "Y" switches to the disclaimer
            ' page.
            tabctrlLogin.SelectedTabPage = tbpageLogin

            ' The Nothing check comes first so the "Y" comparison is never made on a missing
            ' value.
            If Not str_sysoption(1) Is Nothing Then
                If str_sysoption(1) = "Y" Then

                    Dim cnCoa As New OracleConnection
                    Dim dtExists As DataTable
                    Dim ID As String = ""
                    ' Overwrites the shared credentials with a fixed account and a password from
                    ' app settings, only to read the disclaimer. btnConnect_Click replaces them
                    ' after a successful login.
                    ID_Userid = "ITS"
                    ID_Password = System.Configuration.ConfigurationManager.AppSettings("DisclaimerLoginDbPassword")
                    strSqlStatement = "select to_char(SEC_WARNING_END_DTM,'DD/MM/YYYY') as SEC_WARNING_END_DTM," & vbCrLf & "SECURITY_DISCLAMER_CONTENT from SYS0040_SYSTEM_OPTION" & vbCrLf

                    dtExists = LD_DataTable(strSqlStatement, ID_Userid, ID_Password, str_sysoption(0), ID, Nothing)
                    If Not dtExists Is Nothing Then
                        If dtExists.Rows.Count > 0 Then
                            ' An empty or null database text falls back to SecurityDisclaimer1.
                            ' Otherwise the stored HTML is shown.
                            richeditSecurity.HtmlText = IIf(NVL(Of String)(dtExists.Rows(0)("SECURITY_DISCLAMER_CONTENT")).ToString.Trim.Equals(String.Empty), SecurityDisclaimer1, dtExists.Rows(0)("SECURITY_DISCLAMER_CONTENT"))
                        End If
                    End If

                    tabctrlLogin.SelectedTabPage = tbpageDisclaimer
                    ' Pre-checked, so Accept moves straight to the login page unless the user
                    ' clears the box.
                    chkReadCondition.Checked = True

                    cnCoa = New OracleConnection("Data Source=" & str_sysoption(0) & ";User Id=" & GetMsg("LOGIN") & ";Password=" & System.Configuration.ConfigurationManager.AppSettings("DisclaimerLoginDbPassword") & ";")

                    If cnCoa.State = ConnectionState.Open Then
                        cnCoa.Close()
                    End If

                End If
            End If

        Catch ex As Exception
            ErrHandler(ex, Me)
        End Try

        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Key value 13 is Enter. It starts the connect only when a password has been typed, and passes
    ''' the key event on as the event argument.
    ''' </summary>
    Private Sub cTxtPassword_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtPassword.KeyDown

        If e.KeyValue = 13 Then
            If cTxtPassword.Text <> "" Then
                btnConnect_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Once a password is present, the connect button switches from the image index Load set to
    ''' index 0 and takes focus, ready for Enter or a click.
    ''' </summary>
    Private Sub cTxtPassword_Validated(sender As Object, e As EventArgs) Handles cTxtPassword.Validated
        If cTxtPassword.Text <> "" Then
            btnConnect.ImageIndex = 0
            btnConnect.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Ends the application when getDBInfo left the main system folder blank. An exception, such as
    ''' Trim on Nothing, is shown in a message instead.
    ''' </summary>
    Private Sub CheckMainFolder()
        Try
            If sMainSystemFolder.Trim = "" Then
                End
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, String.Format("{0} - Line {1}", "CheckMainFolder", Erl()), MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False for a blank main folder or, on the listed drive type, a folder that does not
    ''' exist. Any path that ends without a Return gives the Boolean default False.
    ''' </summary>
    Private Function CheckApplicationFolder() As Boolean
        Try
            If String.IsNullOrEmpty(sMainSystemFolder.Trim) Then
                Return False
            End If
            If enuActivedrv = enuSystemDrive.enuCd7Drive Then
                If Not Directory.Exists(sMainSystemFolder) Then
                    Return False
                End If
                Dim str_filetime_old As String = String.Empty
                Dim str_filetime_current As String = String.Empty
                Dim fi As New FileInfo("D:\LDTest\CCM\CreateEmail.vb")
                ' The yyyyMMddHHmmss format makes numeric order match time order, so subtracting
                ' the two numbers tells which time is later.
                str_filetime_old = fi.LastWriteTime.ToString("yyyyMMddHHmmss")

                Return CLng(str_filetime_current) - CLng(str_filetime_old) > 0
            End If
        Catch ex As Exception
            Dim result As DialogResult = XtraMessageBox.Show(Me, ex.Message, "Error", MessageBoxButtons.OK)
        End Try
    End Function

    ''' <summary>
    ''' Leaving the Exit button sends focus back to the username box.
    ''' </summary>
    Private Sub btnExit_Validated(sender As Object, e As EventArgs) Handles btnExit.Validated
        ctxtUser.Focus()
    End Sub

    ''' <summary>
    ''' Switches to the disclaimer page without changing the read checkbox.
    ''' </summary>
    Private Sub lnklblDisclaimer_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

        tabctrlLogin.SelectedTabPage = tbpageDisclaimer

    End Sub

    Private Sub lnklbllogin_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)

        tabctrlLogin.SelectedTabPage = tbpageLogin

    End Sub

    ''' <summary>
    ''' Declining the disclaimer closes the form the same way Exit does, without showing
    ''' LOGIN_SCREEN.
    ''' </summary>
    Private Sub butReject_Click(sender As Object, e As EventArgs) Handles butReject.Click
        bDisclaimerReject = True
        Me.Close()

    End Sub

    ''' <summary>
    ''' Reads the first row only and appends its sixteen option columns to colSysOption in column
    ''' order. Returns False when there is no table or no row.
    ''' </summary>
    Private Function recVersionDirectory() As Boolean
        strSqlStatement = String.Empty
        strSqlStatement = "select SYS0001_SYSTEM_OPTION.OPTION_01#, SYS0001_SYSTEM_OPTION.OPTION_02#, SYS0001_SYSTEM_OPTION.OPTION_03#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.OPTION_04#, SYS0001_SYSTEM_OPTION.OPTION_05#, SYS0001_SYSTEM_OPTION.OPTION_06#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.OPTION_07#, SYS0001_SYSTEM_OPTION.OPTION_08#, SYS0001_SYSTEM_OPTION.OPTION_09#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.OPTION_10#, SYS0001_SYSTEM_OPTION.OPTION_11#, SYS0001_SYSTEM_OPTION.OPTION_12#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.OPTION_13#, SYS0001_SYSTEM_OPTION.OPTION_14#, SYS0001_SYSTEM_OPTION.OPTION_15#, SYS0001_SYSTEM_OPTION.OPTION_16# " & vbCrLf
        strSqlStatement &= "From SYS0001_SYSTEM_OPTION SYS0001_SYSTEM_OPTION " & vbCrLf

        Dim dtExists As DataTable
        dtExists = GetSystemTable(strSqlStatement, Nothing)
        If Not dtExists Is Nothing Then
            If dtExists.Rows.Count > 0 Then
                colSysOption.Add(dtExists.Rows(0)("OPTION_01#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_02#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_03#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_04#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_05#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_06#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_07#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_08#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_09#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_10#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_11#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_12#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_13#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_14#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_15#").ToString)
                colSysOption.Add(dtExists.Rows(0)("OPTION_16#").ToString)
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Copies the first row's settings into shared globals. With no row, it sets the three location
    ''' values to "COMMON" and still succeeds. With no table, it returns the default False.
    ''' </summary>
    Private Function getDBInfo() As Boolean
        strSqlStatement = String.Empty
        strSqlStatement = "select SYS0001_SYSTEM_OPTION.SUBMISSION_DELAY#, SYS0001_SYSTEM_OPTION.EMAIL_TEST#, SYS0001_SYSTEM_OPTION.SOURCE_LOCATION#," & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.DEMO_DATABASE#, SYS0001_SYSTEM_OPTION.SITE_CONN_DB#, SYS0001_SYSTEM_OPTION.EMAIL_FROM#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.EMAIL_HOST#, SYS0001_SYSTEM_OPTION.MAIL_PORT#, SYS0001_SYSTEM_OPTION.MAIL_RECEIVER#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.MAIL_SALDO_HOST#, SYS0001_SYSTEM_OPTION.DBNAME#, SYS0001_SYSTEM_OPTION.DBPROT#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.DBSVCE#, SYS0001_SYSTEM_OPTION.DBUSERID#, SYS0001_SYSTEM_OPTION.DBPPSWRD#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.MAXTHREADS#, SYS0001_SYSTEM_OPTION.DBAPPNAME#, SYS0001_SYSTEM_OPTION.SITE_MAIN_FOLDER#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.MAXTRYOUTCNT#, SYS0001_SYSTEM_OPTION.FTPHOST#, SYS0001_SYSTEM_OPTION.FTPPORT#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.FTPUSER#, SYS0001_SYSTEM_OPTION.MAILHdr#, SYS0001_SYSTEM_OPTION.ATTACHMENTHdr#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.SITE_TEST#, SYS0001_SYSTEM_OPTION.SUBMISSION_RETRY#, SYS0001_SYSTEM_OPTION.ENABLEDEBUG#, " & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.WEBSERVICE_DIRECTORY1, SYS0001_SYSTEM_OPTION.WEBSERVICE_DIRECTORY2, SYS0001_SYSTEM_OPTION.WEBSERVICE_DIRECTORY3, SYS0001_SYSTEM_OPTION.WEBSERVICE_DIRECTORY4," & vbCrLf
        strSqlStatement &= "SYS0001_SYSTEM_OPTION.WEBSERVICE_DIRECTORY5, SYS0001_SYSTEM_OPTION.WEBSERVICE_DIRECTORY6, SYS0001_SYSTEM_OPTION.WEBSERVICE_DIRECTORY7, SYS0001_SYSTEM_OPTION.WEBSERVICE_DIRECTORY8, SYS0001_SYSTEM_OPTION.SECURITY_DISCLAMER_CONTENT " & vbCrLf
        strSqlStatement &= "From SYS0001_SYSTEM_OPTION SYS0001_SYSTEM_OPTION " & vbCrLf

        Dim dtExists As DataTable
        dtExists = GetSystemTable(strSqlStatement, Nothing)
        If Not dtExists Is Nothing Then
            If dtExists.Rows.Count > 0 Then
                strSubmissionDelay = dtExists.Rows(0)("SUBMISSION_DELAY#").ToString
                strEmailTest = dtExists.Rows(0)("EMAIL_TEST#").ToString
                strSourceLocation = dtExists.Rows(0)("SOURCE_LOCATION#").ToString
                strDemoDatabase = dtExists.Rows(0)("DEMO_DATABASE#").ToString
                strSiteConnDb = dtExists.Rows(0)("SITE_CONN_DB#").ToString
                strEmailFrom = dtExists.Rows(0)("EMAIL_FROM#").ToString
                strEmailHost = dtExists.Rows(0)("EMAIL_HOST#").ToString
                strMailPort = dtExists.Rows(0)("MAIL_PORT#").ToString
                strMailReceiver = dtExists.Rows(0)("MAIL_RECEIVER#").ToString
                strMailReceiverCc = dtExists.Rows(0)("MAIL_RECEIVER#").ToString
                strMailSaldoHost = dtExists.Rows(0)("MAIL_SALDO_HOST#").ToString
                strDbName = dtExists.Rows(0)("DBNAME#").ToString
                strDbProt = dtExists.Rows(0)("DBPROT#").ToString
                strDbSvce = dtExists.Rows(0)("DBSVCE#").ToString
                strDbUserId = dtExists.Rows(0)("DBUSERID#").ToString
                strDbPassword = dtExists.Rows(0)("DBPPSWRD#").ToString
                ' CInt throws on a blank or non-numeric MAXTHREADS value. SUBMISSION_RETRY instead
                ' goes through Val, where "3x" gives 3 and a blank gives 0.
                intMaxThreads = CInt(dtExists.Rows(0)("MAXTHREADS#").ToString)
                strDbAppName = dtExists.Rows(0)("DBAPPNAME#").ToString
                sMainSystemFolder = dtExists.Rows(0)("SITE_MAIN_FOLDER#").ToString.Trim
                strMaxTryoutCnt = dtExists.Rows(0)("MAXTRYOUTCNT#").ToString
                strFtpHost = dtExists.Rows(0)("FTPHOST#").ToString.Trim
                strFtpPort = dtExists.Rows(0)("FTPPORT#").ToString.Trim
                strFtpUser = dtExists.Rows(0)("FTPUSER#").ToString.Trim
                strMailHdr = dtExists.Rows(0)("MAILHdr#").ToString
                strAttachmentHdr = dtExists.Rows(0)("ATTACHMENTHdr#").ToString
                strSiteTest = dtExists.Rows(0)("SITE_TEST#").ToString
                intSubmissionRetry = CInt(Val(dtExists.Rows(0)("SUBMISSION_RETRY#").ToString))
                ' Only a trimmed value equal to 1 turns debug on. Every other value gives 0.
                intEnableDebug = IIf(Trim(dtExists.Rows(0)("ENABLEDEBUG#")) = 1, 1, 0)
                strWebServiceDir1 = Trim(dtExists.Rows(0)("WEBSERVICE_DIRECTORY1"))
                strWebServiceDir2 = Trim(dtExists.Rows(0)("WEBSERVICE_DIRECTORY2"))
                strWebServiceDir3 = Trim(dtExists.Rows(0)("WEBSERVICE_DIRECTORY3"))
                strWebServiceDir4 = Trim(dtExists.Rows(0)("WEBSERVICE_DIRECTORY4"))
                strWebServiceDir5 = Trim(dtExists.Rows(0)("WEBSERVICE_DIRECTORY5"))
                strWebServiceDir6 = Trim(dtExists.Rows(0)("WEBSERVICE_DIRECTORY6"))
                strWebServiceDir7 = Trim(dtExists.Rows(0)("WEBSERVICE_DIRECTORY7"))
                strWebServiceDir8 = Trim(dtExists.Rows(0)("WEBSERVICE_DIRECTORY8"))
                ' Refreshes the disclaimer text with the same fallback rule used at load.
                richeditSecurity.HtmlText = IIf(NVL(Of String)(dtExists.Rows(0)("SECURITY_DISCLAMER_CONTENT")).ToString.Trim.Equals(String.Empty), SecurityDisclaimer1, dtExists.Rows(0)("SECURITY_DISCLAMER_CONTENT"))
                getDBInfo = True
            Else
                strSourceLocation = "COMMON"
                strDemoDatabase = "COMMON"
                strSiteConnDb = "COMMON"
                getDBInfo = True
            End If
        End If

    End Function

    ''' <summary>
    ''' Runs the per-user checks after a successful login. When they all pass, it sets
    ''' frmMain.mbRelogin and closes both this form and frmMain. Any failed check either exits with
    ''' a message or ends the application.
    ''' </summary>
    Private Sub open_frmMain()
        ' Main ACTIVITY CODE
        Dim sOldId As String = ""
        Dim sValue As String = ""
        Dim sTemp As String = ""
        Dim validLogin As New LDconnection
        Dim conComm As New LDconnection
        Dim dtResult As DataTable
        Dim LD_SYNC_Result As String = ""
        Dim retdtm As String = ""

        Me.Cursor = Cursors.WaitCursor

        Dim Login_time As String = "01/01/2000"
        ' Timer1 starts before any check, so it runs even when a check exits early.
        Timer1.Enabled = True
        Dim errmessage As String = String.Empty

        Try
            If Login_Result Then

                ' Val gives 0 for "0" and also for text that does not start with a number, so both
                ' take the main path.
                If Val(Login_Result) = 0 Then

                    ID_Userid = Nothing
                    ID_Userid = UCase(ctxtUser.Text)
                    ID_Password = cTxtPassword.Text
                    Dim sSQL1 As String = ""
                    sSQL1 = ""
                    ' The (+) outer join keeps a user with no change-date row, returning a null
                    ' date. Only status A or H accounts match.
                    sSQL1 = sSQL1 & "SELECT a.id_userid, b.chng_mod_last_dtime LAST_PW_CHNG_DTM FROM SYS0031_USER_ACCOUNT A, SYS0022_CHANGE_DATE b WHERE a.id_userid= b.id_userid (+) AND a.STS_FLG IN ('A','H') "
                    sSQL1 = sSQL1 & "AND a.id_userid = '" & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & "' "
                    dtResult = LD_DataTable(sSQL1, ID_Userid, ID_Password, str_sysoption(0), errmessage, Nothing)

                    Dim QAS_date_time As Date
                    Dim validRecord As clsValidate
                    Dim sAdmin, sWarningFlag As String

                    If Not dtResult Is Nothing Then
                        If dtResult.Rows.Count > 0 Then
                            If Not IsDBNull(dtResult.Rows(0)("LAST_PW_CHNG_DTM")) Or
                               dtResult.Rows(0)("LAST_PW_CHNG_DTM").ToString.Trim <> "" Then
                                QAS_date_time = dtResult.Rows(0)("LAST_PW_CHNG_DTM")
                                ' The warning appears once the date five days before the stored
                                ' change date is today or earlier. A stored date three days ahead
                                ' shows "expire in 3 days", and a past date gives a negative
                                ' count.
                                Dim QAS_Date_time1 As Date = DateAdd(DateInterval.Day, -5, QAS_date_time).Date

                                If Not QAS_Date_time1 > Now.Date Then
                                    XtraMessageBox.Show("" & GetMsg("LOGIN") & "Password Will expire in " & DateDiff(DateInterval.Day, Now.Date, QAS_date_time.Date) & " days." & " please change in SAP ")
                                End If
                            End If
                        End If
                    End If

                    'GET OLD_ID
                    dtResult = Nothing
                    strSqlStatement = ""
                    strSqlStatement &= "SELECT IDSID_OLD_ID " & vbCrLf & "FROM SEC00003_ACCOUNT_IDSID " & vbCrLf & "WHERE ID_USERID='" & UCase(RTrim(ctxtUser.Text)).Replace("'", "''") & "'" & ControlChars.NewLine

                    dtResult = LD_DataTable(strSqlStatement, ID_Userid, ID_Password, str_sysoption(0), errmessage, Nothing)

                    If Not dtResult Is Nothing Then
                        If dtResult.Rows.Count > 0 Then
                            sOldId = dtResult.Rows(0)("IDSID_OLD_ID").ToString
                        End If
                    End If

                    ' With no matching row, sOldId stays empty, so ERR_SYS_OPTION_ADMIN1 becomes
                    ' "COMMON".
                    If sOldId = "GN" Then
                        ERR_SYS_OPTION_ADMIN1 = "GN"
                    Else
                        ERR_SYS_OPTION_ADMIN1 = "COMMON"
                    End If

                    validLogin = New LDconnection
                    dtResult = Nothing
                    sSQL1 = " where admin_flg = 'Y'"
                    validRecord = New clsValidate
                    ' A "Y" result sends the site-code lookup to SEC00003_ACCOUNT_IDSID. Any other
                    ' result uses SYS0031_USER_ACCOUNT.
                    sAdmin = validRecord.GetRecord(sSQL1, 0)

                    If sAdmin = "Y" Then
                        strSqlStatement = ""
                        strSqlStatement &= "SELECT SITE_CODE FROM SEC00003_ACCOUNT_IDSID WHERE ID_USERID='" & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & "'"
                    Else
                        strSqlStatement = ""
                        strSqlStatement &= "SELECT SITE_CODE FROM SYS0031_USER_ACCOUNT WHERE ID_USERID='" & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & "'"
                    End If

                    dtResult = LD_DataTable(strSqlStatement, ID_Userid, ID_Password, str_sysoption(0), errmessage, Nothing)
                    ' A blank site code or a missing user stops the login. A query that returns no
                    ' table lets it continue.
                    If Not dtResult Is Nothing Then
                        If dtResult.Rows.Count > 0 Then
                            sValue = dtResult.Rows(0)("SITE_CODE").ToString
                            If sValue = "" Then
                                Dim msgResult As DialogResult = XtraMessageBox.Show("Site code is not defined for this user.", "Login Validation")
                                Me.Cursor = Cursors.Arrow
                                Exit Sub
                            End If
                        Else
                            XtraMessageBox.Show("User is not found.", "Login Validation")
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                    End If

                    ' Admin users also need an active (STS_FLG 'A') row. Here GetRecord is given a
                    ' full SELECT rather than a where clause.
                    If sAdmin = "Y" Then
                        sTemp = ""
                        strSqlStatement = ""
                        strSqlStatement &= "SELECT SITE_CODE FROM SEC00003_ACCOUNT_IDSID WHERE ID_USERID='" & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & "'"
                        strSqlStatement &= " AND STS_FLG = 'A'"
                        validRecord = New clsValidate
                        sTemp = validRecord.GetRecord(strSqlStatement, 0)
                        If sTemp = "" Then
                            Dim msgResult As DialogResult = XtraMessageBox.Show("User account is not active.", "Login Validation")
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                    End If

                    validLogin = New LDconnection
                    dtResult = Nothing
                    sValue = ""
                    strSqlStatement = ""
                    strSqlStatement &= "SELECT PLANT FROM SYS0001_SYSTEM_OPTION"
                    ' This is the instance method on LDconnection with the extra "O" argument. The
                    ' other lookups call the unqualified LD_DataTable.
                    dtResult = validLogin.LD_DataTable(strSqlStatement, ID_Userid, ID_Password, str_sysoption(0), errmessage, Nothing, "O")
                    If Not dtResult Is Nothing Then
                        If dtResult.Rows.Count > 0 Then
                            sValue = dtResult.Rows(0)("PLANT").ToString
                            If sValue = "" Then
                                Dim msgResult As DialogResult = XtraMessageBox.Show("Plant is not defined in the system option.", "Login Validation")
                                Exit Sub
                            End If
                        End If
                    End If
                    ' Reached with an empty plant when the table has no rows or is Nothing, so
                    ' strPlant becomes empty.
                    strPlant = sValue

                    validLogin = New LDconnection
                    dtResult = Nothing
                    strSqlStatement = ""
                    strSqlStatement &= "SELECT SYS0001_SYSTEM_OPTION.SEC_12_WARNING_FLAG#, SYS0001_SYSTEM_OPTION.SEC_12_WARNING_CALENDAR_TYPE#, SYS0001_SYSTEM_OPTION.SEC_12_WARNING_DAYS#, "
                    strSqlStatement &= "SYS0001_SYSTEM_OPTION.SEC_12_WARNING_DAYS_NOTI_FROM#, SYS0001_SYSTEM_OPTION.SEC_12_WARNING_DAYS_NOTI_TO#, SYS0001_SYSTEM_OPTION.SEC_10_WARNING_FLAG#, "
                    strSqlStatement &= "SYS0001_SYSTEM_OPTION.SEC_10_WARNING_CALENDAR_TYPE#, SYS0001_SYSTEM_OPTION.SEC_10_WARNING_DAYS#, SYS0001_SYSTEM_OPTION.SEC_10_WARNING_DAYS_NOTI_FROM# "
                    strSqlStatement &= "From SYS0001_SYSTEM_OPTION SYS0001_SYSTEM_OPTION"
                    dtResult = LD_DataTable(strSqlStatement, ID_Userid, ID_Password, str_sysoption(0), errmessage, Nothing)
                    If Not dtResult Is Nothing Then
                        If dtResult.Rows.Count > 0 Then
                            ' Values are read by position, so the SELECT column order must match
                            ' these nine assignments, indexes 0 to 8. Only the SEC_12 group has a
                            ' NOTI_TO column.
                            strSec12WarningFlag = dtResult.Rows(0)(0).ToString
                            strSec12CalendarType = dtResult.Rows(0)(1).ToString
                            strSec12WarningDays = dtResult.Rows(0)(2).ToString
                            strSec12NotiFrom = dtResult.Rows(0)(3).ToString
                            strSec12NotiTo = dtResult.Rows(0)(4).ToString
                            strSec10WarningFlag = dtResult.Rows(0)(5).ToString
                            strSec10CalendarType = dtResult.Rows(0)(6).ToString
                            strSec10WarningDays = dtResult.Rows(0)(7).ToString
                            strSec10NotiFrom = dtResult.Rows(0)(8).ToString
                        End If
                    End If
                    dtResult = Nothing

                    validLogin = New LDconnection
                    dtResult = Nothing
                    ' When the option element is "I", a latest DATE_30 that is not earlier than
                    ' the fixed Login_time ends the application.
                    If colSysOption(16) = "I" Then
                        dtResult = LD_DataTable("SELECT MAX(DATE_30) DATE_30 FROM SEC00003_ACCOUNT_IDSID", ID_Userid, ID_Password, str_sysoption(0), errmessage, Nothing)
                        If Not dtResult Is Nothing Then
                            If dtResult.Rows.Count > 0 Then
                                If Not CDate(dtResult.Rows(0)("DATE_30")) < CDate(Login_time) Then
                                    dtResult = Nothing
                                    End
                                Else
                                    Dim iDays As Integer = CInt(DateDiff("d", CDate(dtResult.Rows(0)("DATE_30")), CDate(Login_time)))
                                End If
                            End If
                        End If
                        dtResult = Nothing
                    End If

                    ' How the result is read depends on sWarningType. NUMERIC ends on any non-zero
                    ' value, FLAG ends on anything but "N", and any other type lets login
                    ' continue.
                    sWarningFlag = Chkwarning90days()
                    If sWarningType = "NUMERIC" Then
                        If sWarningFlag <> 0 Then
                            Dim msgResult As DialogResult = XtraMessageBox.Show("Your password is about to expire. Please change your password in SAP and login again.", "Password Expiry")
                            Me.Cursor = Cursors.Arrow
                            End
                        End If
                    ElseIf sWarningType = "FLAG" Then
                        If sWarningFlag <> "N" Then
                            Dim msgResult As DialogResult = XtraMessageBox.Show("Your password is about to expire. Please change your password in SAP and login again.", "Password Expiry")
                            Me.Cursor = Cursors.Arrow
                            End
                        End If
                    End If

                    ' mbRelogin is set before the closes so frmMain can see it. Me.Close raises
                    ' FormClosed, which shows LOGIN_SCREEN because btnConnect_Click cleared
                    ' bDisclaimerReject first.
                    frmMain.mbRelogin = True
                    Me.Close()
                    frmMain.Close()
                    Exit Sub
                End If

                ' Val always uses a period as the decimal point, so a result of "2.5" is rejected
                ' here, while 2.8 or higher falls through with no further action.
                If Val(Login_Result) < 2.8 Then
                    Dim msgResult As DialogResult = XtraMessageBox.Show("This version of the application is no longer supported. Please upgrade.", "Version")
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            Else
                XtraMessageBox.Show("Login Failed: " & GetMsg("LOGIN") & "", "LOGIN")
                Me.Cursor = Cursors.Arrow
                Exit Sub

            End If

        Catch ex As Exception
            ErrHandler(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Only a checked read box moves to the login page. Otherwise the click does nothing.
    ''' </summary>
    Private Sub btnAccept_Click(sender As Object, e As EventArgs) Handles butAccept.Click
        If chkReadCondition.Checked Then
            tabctrlLogin.SelectedTabPage = tbpageLogin
            ctxtUser.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Focus is set in Shown because setting it before the form is visible has no effect.
    ''' </summary>
    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ctxtUser.Focus()
    End Sub

End Class
