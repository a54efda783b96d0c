' Runs the desktop sign-in from start to finish. Load checks the environment, builds the local
' folders and may show a disclaimer. btnConnect_Click authenticates through LD_Connect and fills
' the globals through SetCompany and SetParameter. Connect then runs the account, role and
' environment checks that decide whether the form closes into the menu. Fields carry state between
' these steps: lcprConnection passes the LD_Connect result to Connect, mExit tells FormClosed
' whether to open frmMenu, and mcQuery is a shared query buffer. Connect runs after SetCompany
' because both read gCompanyinfo, and every query uses gcDataString(0) as the data source.
Option Compare Text
Option Explicit On
Imports System.IO
Imports DevExpress.XtraEditors

Imports DevExpress.XtraSpreadsheet

''' <summary>
''' Sign-in form. Load checks that the local and server ZENSATRO.EXE versions match, creates the
''' working folders and may show the disclaimer page. Connect then signs in and loads the company
''' and parameter globals. After the role and approval checks it closes itself, so FormClosed opens
''' the menu. Option Compare Text makes every string = and &lt;&gt; in this file case-insensitive.
''' </summary>
Public Class frmLogin0
    ''' <summary>
    ''' Shared query buffer. SetCompany, SetParameter, Connect and the disclaimer part of Load each
    ''' overwrite it before building their own SQL, so no method may rely on a value left by
    ''' another.
    ''' </summary>
    Dim mcQuery As String
    ''' <summary>
    ''' When True, FormClosed skips opening frmMenu. Exit, Reject and a failed SetCompany or
    ''' SetParameter set it. btnConnect_Click resets it to False only just before calling Connect.
    ''' </summary>
    Dim mExit As Boolean
    ''' <summary>
    ''' Captured when the form is constructed. Load uses it to find the local ZENSATRO.EXE.
    ''' </summary>
    Dim mcDir As String = Application.StartupPath
    ''' <summary>
    ''' Receives the status code that LD_Connect writes into its last argument. Only "99" is treated
    ''' as success.
    ''' </summary>
    Dim mcErrormessage As String = ""
    Dim mcRptPass As String = ""
    Dim mcReportFile As String = ""
    Dim mcLocalFile As String = ""
    Dim mnExch As Integer = 0
    Dim mnRptUnlockResult As Long = 0
    Dim moExcelObject As Object

    Dim mbFlchk As Boolean = False
    ''' <summary>
    ''' Raw LD_Connect result, kept as a string. Connect reads it both as a Boolean and through Val,
    ''' so its exact text decides which branch runs there.
    ''' </summary>
    Dim lcprConnection As String = ""
    Public mbcalledfromrelogin As Boolean = False
    ''' <summary>
    ''' Counts down once for each invalid-credentials message and is used only in the text of that
    ''' message.
    ''' </summary>
    Dim mncount As Integer = 3

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Setting the flag before Close matters, because FormClosed reads it while the form is
        ' closing.
        mExit = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Public so that the password box's Enter key can call it directly. The Do loop exists only so
    ''' that an expired password can be changed and the sign-in retried with the new one.
    ''' </summary>
    Public Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Try
            'Verify if Username or Password is Null

            If Not ValidateOnConnect() Then Exit Sub

            Dim lcprparam, LCPRCOMPCD, LCPRQUERY As String
2:          'Connect to Oracle Database 
            ' Each Continue Do starts a fresh LD_Connect with the current password text. The Exit
            ' Do at the bottom is reached only on the success path.
            Do
                ' Cleared on every pass so that a status from the previous attempt cannot be read
                ' as the result of this one.
                lcprparam = String.Empty
                lcprConnection = LD_Connect(ctxtUser.Text, cTxtPassword.Text, gcDataString(0), lcprparam)
                mcErrormessage = lcprparam
3:              If mcErrormessage <> "99" Then
4:                  If mcErrormessage = "Error Password Expire" Then
                        pPasswordExpired = True
                        Call FrmChangePswd.Show()
                        ' The loop reconnects with whatever pnewpsw holds once FrmChangePswd.Show
                        ' returns.
                        cTxtPassword.Text = pnewpsw
                        Continue Do


                    Else
                        ' The text compared and shown below is gcErrorMessage, not the raw code in
                        ' mcErrormessage.
                        Errormessage(mcErrormessage)
                        If gcErrorMessage = "Invalid Username/Password" Then
                            mncount = mncount - 1
                            ' For example, the first invalid attempt shows the error text followed
                            ' by ", 2 Attempts Left", and the second shows ", 1 Attempts Left".
                            XtraMessageBox.Show(gcErrorMessage & " , " & mncount & " Attempts Left", "Centralised Client Management")
                        Else


                            XtraMessageBox.Show(gcErrorMessage, "Centralised Client Management")

                        End If
                        ' Returning here skips SetParameter and Connect, and the form stays open
                        ' for another try.
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                Else


                    ' Upper-casing the user id here means every later LD_DataTable call in Connect
                    ' signs in with the upper-case name and the password exactly as typed.
                    gcUserId = UCase(ctxtUser.Text)
6:                  gcUserPass = cTxtPassword.Text


7:                  If SetCompany() = False Then
                        ' The form stays open, but mExit is now True, so closing it does not open
                        ' the menu until a later successful pass resets the flag.
                        mExit = True
                        Exit Sub
                    End If
8:                  If gCompanyinfo(16) = "0002" Then
9:                      Dim CLSNSMT As New clsValidate
                        ' Only for the company code checked above, the account's cpswdexpired flag
                        ' is read even though LD_Connect succeeded. A "Y" sends the user through
                        ' the password change and back round the loop.
                        Dim lcpwdsql As String
10:                     lcpwdsql = "Select cpswdexpired from tblutiuser where cuserid='" & ctxtUser.Text.Trim.Replace("'", "''") & "'"
11:                     LCPRCOMPCD = CLSNSMT.GetRecord(lcpwdsql)
12:                     If LCPRCOMPCD = "Y" Then
13:                         XtraMessageBox.Show("Password Expired", Text)
14:                         pPasswordExpired = True
15:                         Call FrmChangePswd.Show()
16:                         cTxtPassword.Text = pnewpsw
                            ' Restarts the loop with the new password, so SetCompany runs again on
                            ' the next success.
                            Continue Do
                        End If

                    End If
                End If
                ' Reached only after a "99" status that was not diverted by the expired-password
                ' check.
                Exit Do
            Loop

17:         If SetParameter() = False Then
                ' Sets mExit so that a later close of the form skips the menu, then leaves without
                ' calling Connect.
                mExit = True
                Exit Sub
            End If
18:         mExit = False
19:         Connect()
        Catch ex As Exception
            ' Any exception in the loop, SetCompany, SetParameter or Connect's own setup ends up
            ' here unless Connect catches it itself.
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Checks the user box first, so with both boxes blank only the user message appears and focus
    ''' goes there. A value made only of spaces is not blank here.
    ''' </summary>
    Private Function ValidateOnConnect() As Boolean
        If ctxtUser.Text = "" Then
            XtraMessageBox.Show("User cannot be left blank", "ZENSATRO - " & Me.Text)
            ctxtUser.Focus()
            Return False
        ElseIf cTxtPassword.Text = "" Then
            XtraMessageBox.Show("Password cannot be left blank", "ZENSATRO - " & Me.Text)
            cTxtPassword.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' Runs on every close, including the ones Connect triggers. SetWorkingSet is called before the
    ''' menu is shown, and any exception goes to CatchOperations instead of leaving the handler.
    ''' </summary>
    Private Sub frmLogOn_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            Cursor = Cursors.Arrow
            SetWorkingSet()
            ' Opens the default frmMenu instance unless mExit is True.
            If Not mExit Then frmMenu.Show()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Order matters in this handler. Folders and versions are checked before the disclaimer, and
    ''' several steps sit outside any Try, so their failures end Load early.
    ''' </summary>
    Private Sub frmLogOn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim lcCopyCriteria As String = ""
        Dim lcLocalFileName As String = ""
        Dim lcServerFilename As String = ""
        ' The initial numeric value becomes the string "1024" and is overwritten with the local
        ' file version before it is read.
        Dim lcObbakclientcode As String = 1024
        Dim lcServerQuery As String = ""
        Dim lcException As String = ""
        Dim lcServerException As String = ""
        Dim lcexits As String = Nothing

        Dim mnloop, mnTotaltime, mntimediff, mnTimetaken, mnTotaltimeserver, mntimediffserver, mnTimetakenserver As Long
        mnloop = 0
        mnTotaltime = 0
        mntimediff = 0
        mnTimetaken = 0
        Cursor = Cursors.Arrow
        btnConnect.ImageIndex = 1
        ' Day and month are always two digits here, for example day 5 of month 3 becomes "05/03/"
        ' followed by the year.
        gcSystemdate = Now.Date.ToString("dd/MM/yyyy")
        ' DayOfWeek.ToString returns the English enum name whatever the culture, so these
        ' comparisons do not depend on regional settings. Tuesday and Friday share the same
        ' colour.
        If Now.Date.DayOfWeek.ToString() = "Monday" Then
            PnlHeading.BackColor = Color.Silver
        ElseIf Now.Date.DayOfWeek.ToString() = "Tuesday" Then
            PnlHeading.BackColor = Color.MediumTurquoise
        ElseIf Now.Date.DayOfWeek.ToString() = "Wednesday" Then
            PnlHeading.BackColor = Color.IndianRed
        ElseIf Now.Date.DayOfWeek.ToString() = "Thursday" Then
            PnlHeading.BackColor = Color.SandyBrown
        ElseIf Now.Date.DayOfWeek.ToString() = "Friday" Then
            PnlHeading.BackColor = Color.MediumTurquoise
        ElseIf Now.Date.DayOfWeek.ToString() = "Saturday" Then
            PnlHeading.BackColor = Color.MediumOrchid
        ElseIf Now.Date.DayOfWeek.ToString() = "Sunday" Then
            PnlHeading.BackColor = Color.Crimson
        End If

        ' This is the assembly product version, while gcVersion below comes from the ZENSATRO.EXE
        ' file version, and the two can differ.
        lblVersionNumber.Text = Application.ProductVersion.ToString
        gcVersionNumber = lblVersionNumber.Text.Trim
        Main()

        ' GetVersionInfo throws if ZENSATRO.EXE is not in the startup folder, and no Try covers this
        ' part of Load. Renaming the executable stops the form from loading.
        mcLocalFile = mcDir & "\ZENSATRO.EXE"
        Dim info1 As FileVersionInfo = FileVersionInfo.GetVersionInfo(mcLocalFile)
        gcVersion = info1.FileVersion
        Dim lcntr As Integer = 0
        cbDriveList.Properties.Items.Clear()
        ' Each entry is a drive root name such as "C:\". Debug.Print output appears only in debug
        ' builds.
        For lcntr = 0 To System.IO.DriveInfo.GetDrives().Count - 1
            cbDriveList.Properties.Items.Add(System.IO.DriveInfo.GetDrives()(lcntr).Name)
            Debug.Print(System.IO.DriveInfo.GetDrives()(lcntr).Name & vbTab & System.IO.DriveInfo.GetDrives()(lcntr).DriveType.ToString)

        Next
        Me.Refresh()
        Dim objdrive, objfso


        Me.Cursor = Cursors.WaitCursor
        Dim lcntr1 As Integer = 1
        ' Environ returns an empty string for an unset variable, so a missing CMHOME falls into
        ' the first branch below and stops the application.
        gcHomePath = Environ("CMHOME")
        gcComputerName = Environ("computername")
        gcUsername = Environ("username")

        ' End stops the application at once, without returning to the login form.
        If gcHomePath = "" Then
            XtraMessageBox.Show("ZENSATRO Home Path not Set", "Centralized Client Master")
            End
        ElseIf gcHomePath = "A:" Or gcHomePath = "B:" Then
            XtraMessageBox.Show("ZENSATRO Home Path cannot be assign to Floppy Drive", "Centralized Client Master")
            End
        Else
            objfso = CreateObject("Scripting.FileSystemObject")
            objdrive = (objfso.getdrive(objfso.getdrivename(gcHomePath)))
        End If

        ' Dir returns an empty string when the folder is missing. MkDir creates only the last
        ' folder in the path.
        gcLocalOutPutFolder = Application.StartupPath & "\" & "cmoutput"
        If Dir(gcLocalOutPutFolder, FileAttribute.Directory) = "" Then
            MkDir(gcLocalOutPutFolder)
        End If
        gcNSDLoutput = Environ("NsdlOutput")
        gcCDSLoutput = Environ("cdslOutput")
        ' The suffix is appended even when the variable is unset. For example, "D:\Data" gives
        ' "D:\Data\ldoutput", while an unset variable gives just "\ldoutput".
        gcLDoutput = (Environ("ldoutput") & "\ldoutput")

        Try
            gcReportFolder = ""
            ' A two-character CMHOME is treated as a bare drive letter and mirrors the startup
            ' path under it. For example, CMHOME "S:" and startup path "C:\Apps\CM" give
            ' "S:\Apps\CM\Reports", because Substring(3, Len - 3) drops the leading "C:\".
            If Len(gcHomePath) = 2 Then

                gcReportFolder = gcHomePath & "\" & Application.StartupPath.Trim.Substring(3, (Len(Application.StartupPath) - 3)) & "\Reports"
            Else
                ' Any other CMHOME gets "\Reports" directly, so "D:\CM" gives "D:\CM\Reports".
                gcReportFolder = gcHomePath & "\Reports"

            End If

            'If the Report Folder Not Exist Create One

            If Dir(gcReportFolder, FileAttribute.Directory) = "" Then
                ' A failure here, such as a missing parent folder, is shown in a message box and
                ' Load carries on.
                MkDir(gcReportFolder)
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, "ZENSATRO: Login")
        End Try

        lcLocalFileName = Application.StartupPath & "\ZENSATRO.EXE"

        Dim info2 As FileVersionInfo = FileVersionInfo.GetVersionInfo(lcLocalFileName)
        ' The local version is taken from the ZENSATRO.EXE in the startup folder, and gclocalver
        ' keeps it for later use.
        lcObbakclientcode = info1.FileVersion

        gclocalver = lcObbakclientcode

        ' Both branches build the same path; for example, CMHOME "S:" gives "S:\ZENSATRO\ZENSATRO.EXE".
        ' If the server file is absent, this throws outside any Try.
        If Len(gcHomePath) = 2 Then

            lcServerFilename = gcHomePath & "\ZENSATRO\ZENSATRO.EXE"
        Else

            lcServerFilename = gcHomePath & "\ZENSATRO\ZENSATRO.EXE"

        End If

        Dim info3 As FileVersionInfo = FileVersionInfo.GetVersionInfo(lcServerFilename)
        lcServerQuery = info3.FileVersion
        ' Kept in gcserverver alongside gclocalver.
        gcserverver = lcServerQuery


        If lcServerQuery <> lcObbakclientcode Then

            XtraMessageBox.Show("Software Updated on Server. ZENSATRO -  Server Version of ZENSATRO.EXE is " & lcServerQuery & " Local Version of CCM.EXE is  " & lcObbakclientcode, "ZENSATRO: Login")

            End

        End If


        Try
            Dim lcMessage As String
            Dim lcString As String

            ' These folders are created parent-first because MkDir cannot create missing
            ' intermediate levels. The "sign" and "Sign" checks under cmoutput refer to the same
            ' folder on a case-insensitive file system, so the second check finds it already
            ' there.
            lcMessage = Application.StartupPath & "\sign"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If

            lcMessage = gcLocalOutPutFolder & "\sign"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If

            lcMessage = gcLocalOutPutFolder
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If
            lcMessage = gcLocalOutPutFolder & "\Sign"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If
            lcMessage = gcLocalOutPutFolder & "\Sign\CDSL"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If
            lcMessage = gcLocalOutPutFolder & "\Sign\NSDL"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If

            lcMessage = gcLocalOutPutFolder & "\Sign\CDSL\BO"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If
            lcMessage = gcLocalOutPutFolder & "\Sign\CDSL\POA"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If
            lcMessage = gcLocalOutPutFolder & "\Sign\NSDL\bo"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If
            lcMessage = gcLocalOutPutFolder & "\Sign\NSDL\poa"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If


            lcMessage = Application.StartupPath & "\Temp"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If
            ' This is a fixed path on drive C, independent of CMHOME and the startup folder.
            lcMessage = "c:\Temp"
            If Dir(lcMessage, FileAttribute.Directory) = "" Then
                MkDir(lcMessage)
            End If

            ' The login page is the default, and the disclaimer branch below may replace it.
            tabctrlLogin.SelectedTabPage = tbpageLogin


            ' The disclaimer is read only for this code. The step signs in as the fixed ZENSATRO
            ' account, with the password from the DisclaimerDbPassword app setting, and overwrites
            ' gcUserId and gcUserPass. btnConnect_Click later replaces both with the typed
            ' credentials.
            If Not gcDataString(1) Is Nothing Then
                If gcDataString(1) = "0002" Then
                    Dim lObjCon As Oracle.ManagedDataAccess.Client.OracleConnection = New Oracle.ManagedDataAccess.Client.OracleConnection()
                    LCMESSAGE = ""
                    gcUserId = "ZENSATRO"
                    gcUserPass = System.Configuration.ConfigurationManager.AppSettings("DisclaimerDbPassword")


                    mcQuery = "Select TBLPARAMETER.CSECURITYDISCLAIMER FROM TBLPARAMETER"
                    Dim ldt As DataTable = LD_DataTable(mcQuery, gcUserId, gcUserPass, gcDataString(0), LCMESSAGE)
                    If Not ldt Is Nothing Then
                        ' Only the first row is used. When the column trims to empty, the built-in
                        ' SecurityDisclaimer1 resource is shown instead.
                        If ldt.Rows.Count > 0 Then
                            'Fill Data
                            richeditSecurity.HtmlText = IIf(CheckForNull(Of String)(ldt.Rows(0)("CSECURITYDISCLAIMER")).ToString().Trim.Equals(String.Empty), My.Resources.SecurityDisclaimer1, ldt.Rows(0)("CSECURITYDISCLAIMER"))

                        End If
                    End If
                    ' Pre-checking the box means butAccept returns to the login page on the first
                    ' click.
                    tabctrlLogin.SelectedTabPage = tbpageDisclaimer
                    chkReadCondition.Checked = True
                    lObjCon = New Oracle.ManagedDataAccess.Client.OracleConnection("Data Source=" & gcDataString(0) & ";User Id=ZENSATRO;Password=" & System.Configuration.ConfigurationManager.AppSettings("DisclaimerDbPassword") & ";Pooling=FALSE;")
                    If lObjCon.State = ConnectionState.Open Then
                        lObjCon.Close()
                    End If
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
        ' This still runs after an exception caught above, so the wait cursor set earlier never
        ' stays on.
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Key value 13 is Enter. Pressing it with an empty password does nothing, and otherwise it
    ''' runs the same path as clicking Connect.
    ''' </summary>
    Private Sub cTxtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cTxtPassword.KeyDown
        If e.KeyValue = 13 Then
            If cTxtPassword.Text <> "" Then
                btnConnect_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Load starts the button with image index 1, and it switches to image 0 once the password box
    ''' is left non-empty.
    ''' </summary>
    Private Sub cTxtPassword_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles cTxtPassword.Validated
        If cTxtPassword.Text <> "" Then
            btnConnect.ImageIndex = 0
            btnConnect.Focus()
        End If
    End Sub
    ''' <summary>
    ''' A blank update path ends the whole application, and a non-blank one leaves this method with
    ''' nothing done. Erl() reports the last numeric line label reached, for the error caption.
    ''' </summary>
    Private Sub AutoUpdate()

        Try

            If gcAutoupdate.Trim() = "" Then End

        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, String.Format("Auto Update Error {0}{1}", vbCrLf, Erl()), MessageBoxButtons.OK)
        End Try
    End Sub

    Private Function CheckApplicationFile() As Boolean
        Try
            ' Returns False for a blank update path, a missing update folder, any login type other
            ' than HO, and after any exception. FileInfo("zensatro.exe") resolves against the current
            ' directory, not the startup path.
            If String.IsNullOrEmpty(gcAutoupdate.Trim()) Then Return False
            ' For any other login type the function returns its default value, False.
            If gLoginType = LoginType.HO Then
                If (Directory.Exists(gcAutoupdate) = False) Then
                    CheckApplicationFile = False
                    Exit Function
                End If
                Dim sCurrentTime, sWebtime As String
                sCurrentTime = String.Empty
                sWebtime = String.Empty
                ' The 14-digit yyyyMMddHHmmss stamp orders the same way as time does when read as
                ' a Long, which is why a positive difference means the other time is later.
                Dim finfo As New FileInfo("zensatro.exe")
                sCurrentTime = finfo.LastWriteTime.ToString("yyyyMMddHHmmss")
                CheckApplicationFile = ((CLng(sWebtime) - CLng(sCurrentTime)) > 0)
            End If

        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.Message, "ZENSATRO- UpDate", MessageBoxButtons.OK)
        End Try
    End Function

    ''' <summary>
    ''' Focus goes back to the user box whenever the Exit button loses focus after validation.
    ''' </summary>
    Private Sub btnExit_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Validated
        ctxtUser.Focus()
    End Sub

    ''' <summary>
    ''' There is no Handles clause in this file, so this switches pages only where the handler is
    ''' attached to the link.
    ''' </summary>
    Private Sub lnklblDisclaimer_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        tabctrlLogin.SelectedTabPage = tbpageDisclaimer
    End Sub
    Private Sub lnklblBkToLogin_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        tabctrlLogin.SelectedTabPage = tbpageLogin
    End Sub
    ''' <summary>
    ''' This is the disclaimer page's Reject button. It works like Exit: the form closes without
    ''' opening the menu.
    ''' </summary>
    Private Sub SimpleButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butReject.Click
        mExit = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reads only the first TBLCOMPANY row and appends 16 strings to gCompanyinfo in the select
    ''' order, starting with CCOMPANYNAME and ending with CCOMPCD. The list is not cleared first, so
    ''' each successful call appends another 16 entries. A null table or zero rows returns False and
    ''' adds nothing.
    ''' </summary>
    Private Function SetCompany() As Boolean


        mcQuery = String.Empty
        mcQuery = "Select TBLCOMPANY.CCOMPANYNAME as CCOMPANYNAME, TBLCOMPANY.CADDRESS1 as CADDRESS1, TBLCOMPANY.CADDRESS2 as CADDRESS2,"
        mcQuery += " TBLCOMPANY.CADDRESS3 as CADDRESS3, TBLCOMPANY.CSTATE as CSTATE, TBLCOMPANY.CCITY as CCITY, "
        mcQuery += " TBLCOMPANY.CPIN as cpin, TBLCOMPANY.CTELEPHONE as CTELEPHONE, TBLCOMPANY.CFAX as CFAX, TBLCOMPANY.CEMAIL as CEMAIL,"
        mcQuery += " TBLCOMPANY.CSEBINUMBER as csebinumber, TBLCOMPANY.CITPANNUMBER as CITPANNUMBER, TBLCOMPANY.CSTREGNUMBER as CSTREGNUMBER, "
        mcQuery += " TBLCOMPANY.DSTREGDDATE as DSTREGDDATE, TBLCOMPANY.CWEBSITE as CWEBSITE, TBLCOMPANY.CCOMPCD as CCOMPCD"
        mcQuery += " FROM TBLCOMPANY "
        Dim ldt As DataTable = GetDataTable(mcQuery)
        If Not ldt Is Nothing Then
            If ldt.Rows.Count > 0 Then
                gCompanyinfo.Add(ldt.Rows(0)("CCOMPANYNAME").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CADDRESS1").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CADDRESS2").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CADDRESS3").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CSTATE").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CCITY").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CPIN").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CTELEPHONE").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CFAX").ToString)

                gCompanyinfo.Add(ldt.Rows(0)("CEMAIL").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CSEBINUMBER").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CITPANNUMBER").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CSTREGNUMBER").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("DSTREGDDATE").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CWEBSITE").ToString)
                gCompanyinfo.Add(ldt.Rows(0)("CCOMPCD").ToString)
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Copies the first TBLPARAMETER row into globals. A table with no rows still returns True
    ''' after setting the three third-party flags to "N", and only a null table returns False.
    ''' </summary>
    Private Function SetParameter() As Boolean


        mcQuery = String.Empty
        mcQuery = "Select TBLPARAMETER.CGETLDCLIENTCODE as CGETLDCLIENTCODE, TBLPARAMETER.CFRANKINGBEFOREVERIFY as CFRANKINGBEFOREVERIFY, "
        mcQuery += " TBLPARAMETER.CTHIRDPARTYLDSOFTWARE as CTHIRDPARTYLDSOFTWARE, TBLPARAMETER.CBACKOFFICECDSL as CBACKOFFICECDSL, "
        mcQuery += " TBLPARAMETER.CTHIRDPARTYDPNSDLSOFTWARE as CTHIRDPARTYDPNSDLSOFTWARE, TBLPARAMETER.CTHIRDPARTYDPCDSLSOFTWARE as CTHIRDPARTYDPCDSLSOFTWARE, "
        mcQuery += " TBLPARAMETER.CCOMPANYSPECIFIC as CCOMPANYSPECIFIC, TBLPARAMETER.CDIRECTCDSL as CDIRECTCDSL, TBLPARAMETER.CDIRECTNSDL as CDIRECTNSDL, "
        mcQuery += " TBLPARAMETER.CDIRECTNSDL as CDIRECTNSDL, TBLPARAMETER.CAUTOGENERATELDCODE as CAUTOGENERATELDCODE, TBLPARAMETER.CALLBENID as CALLBENID, TBLPARAMETER.CFINANCIALYEAR as CFINANCIALYEAR, "
        mcQuery += " TBLPARAMETER.CASSIGNDUMMYFORDPDETAILS AS CASSIGNDUMMYFORDPDETAILS , TBLPARAMETER.CMULTIFIRM  AS CMULTIFIRM ,TBLPARAMETER.CPANCHECKINGINALLLDFIRM as CPANCHECKINGINALLLDFIRM, "
        mcQuery += " TBLPARAMETER.CDEFAULTFIRM AS CDEFAULTFIRM,TBLPARAMETER.NIDLETIMEFORRECONNECT AS NIDLETIMEFORRECONNECT,TBLPARAMETER.CPANCHECKINGINLDFORUCC AS CPANCHECKINGINLDFORUCC, "
        mcQuery += " TBLPARAMETER.CAUTOUPDATEPATH  AS CAUTOUPDATEPATH,TBLPARAMETER.CCLIENTENTRYTHRUINWARD AS CCLIENTENTRYTHRUINWARD, "
        mcQuery += " TBLPARAMETER.CHOSTNAME as CHOSTNAME,TBLPARAMETER.CLOGINUSER as CLOGINUSER, TBLPARAMETER.CKRAPOSCODE as CKRAPOSCODE,TBLPARAMETER.CNSDLPOSCODE as CNSDLPOSCODE, "
        mcQuery += " TBLPARAMETER.CLOGINPASSWORD as CLOGINPASSWORD,TBLPARAMETER.NPORTNUMBER as NPORTNUMBER,TBLPARAMETER.NEXCLDDIGIT , TBLPARAMETER.NDEFAULTPOSCODE,TBLPARAMETER.CJVDETAILS, "
        mcQuery += " TBLPARAMETER.CCONFIRMMOBILE,TBLPARAMETER.CMOBILEMANDATORY,TBLPARAMETER.CEMAILMANDATORY,TBLPARAMETER.CBROKSLABCHECKERMAKER,TBLPARAMETER.CREFLECTCOMMONBRCODE,TBLPARAMETER.CREFLECTBRANCHFAMILYINMF,CTRANSMITINLDBYFIRMNAME, "
        mcQuery += " TBLPARAMETER.CSECURITYDISCLAIMER "
        mcQuery += " FROM TBLPARAMETER "
        Dim ldt As DataTable = GetDataTable(mcQuery)
        If Not ldt Is Nothing Then
            If ldt.Rows.Count > 0 Then
                gcLDmaincode = ldt.Rows(0)("CGETLDCLIENTCODE").ToString
                gcFranking = ldt.Rows(0)("CFRANKINGBEFOREVERIFY").ToString
                gcLDThirdParty = ldt.Rows(0)("CTHIRDPARTYLDSOFTWARE").ToString
                gcNSDLThirdParty = ldt.Rows(0)("CTHIRDPARTYDPNSDLSOFTWARE").ToString
                gcCDSLThirdParty = ldt.Rows(0)("CTHIRDPARTYDPCDSLSOFTWARE").ToString
                gcCompanySpecific = ldt.Rows(0)("CCOMPANYSPECIFIC").ToString
                gcDIRECTCDSL = ldt.Rows(0)("CDIRECTCDSL").ToString
                gcBACKOFFICECDSL = ldt.Rows(0)("CBACKOFFICECDSL").ToString
                gcDIRECTNSDL = ldt.Rows(0)("CDIRECTNSDL").ToString
                gcBACKOFFICENSDL = ldt.Rows(0)("CDIRECTNSDL").ToString

                gcAutogenerateCode = ldt.Rows(0)("CAUTOGENERATELDCODE").ToString
                gcAllBenID = ldt.Rows(0)("CALLBENID").ToString
                gcFinancialyear = ldt.Rows(0)("CFINANCIALYEAR").ToString
                gCAssigndummyfordpdetails = ldt.Rows(0)("CASSIGNDUMMYFORDPDETAILS").ToString
                gcMultiFirm = ldt.Rows(0)("CMULTIFIRM").ToString
                gcPancheckinallfirm = ldt.Rows(0)("CPANCHECKINGINALLLDFIRM").ToString
                gcdefaultfirm = ldt.Rows(0)("CDEFAULTFIRM").ToString
                gnidletime = ldt.Rows(0)("NIDLETIMEFORRECONNECT").ToString
                gCPancheckinginLDforucc = ldt.Rows(0)("CPANCHECKINGINLDFORUCC").ToString
                ' The update path is trimmed on the way in, and AutoUpdate and
                ' CheckApplicationFile read it from here.
                gcAutoupdate = ldt.Rows(0)("CAUTOUPDATEPATH").ToString.Trim
                gccliententrythruinward = ldt.Rows(0)("CCLIENTENTRYTHRUINWARD").ToString
                gcHostname = ldt.Rows(0)("CHOSTNAME").ToString.Trim
                gcFTPUserID = ldt.Rows(0)("CLOGINUSER").ToString.Trim
                gcFTPUserpassword = ldt.Rows(0)("CLOGINPASSWORD").ToString.Trim
                gcFTPportnumber = ldt.Rows(0)("NPORTNUMBER").ToString
                gcKRAPoscode = ldt.Rows(0)("CKRAPOSCODE").ToString
                gcnsdlPoscode = ldt.Rows(0)("CNSDLPOSCODE").ToString
                ' Val keeps the leading numeric part and gives 0 for non-numeric text, so "3"
                ' becomes 3 and an empty value becomes 0.
                gnLDExclddigit = CInt(Val(ldt.Rows(0)("NEXCLDDIGIT").ToString))

                ' The trimmed text is compared with the number 1, so "1" gives 1 and any other
                ' numeric value gives 0.
                gndefaultposcode = (IIf(Trim(ldt.Rows(0)("NDEFAULTPOSCODE")) = 1, 1, 0))
                ' Unlike the ToString reads above, these Trim calls convert the column value
                ' directly, so a NULL here raises an exception that reaches the Catch in
                ' btnConnect_Click.
                gcdisplayJV = Trim(ldt.Rows(0)("CJVDETAILS"))
                gcconfirmMobileEmail = Trim(ldt.Rows(0)("CCONFIRMMOBILE"))
                gcmobilemandatory = Trim(ldt.Rows(0)("CMOBILEMANDATORY"))
                gcemailmandatory = Trim(ldt.Rows(0)("CEMAILMANDATORY"))
                gcBrokslabcheckermaker = Trim(ldt.Rows(0)("CBROKSLABCHECKERMAKER"))
                gcReflectCommonbrcode = Trim(ldt.Rows(0)("CREFLECTCOMMONBRCODE"))
                gcReflectBranchFamilyinMF = Trim(ldt.Rows(0)("CREFLECTBRANCHFAMILYINMF"))
                gcPartnerShipetc = Trim(ldt.Rows(0)("CTRANSMITINLDBYFIRMNAME"))
                'Security
                richeditSecurity.HtmlText = IIf(CheckForNull(Of String)(ldt.Rows(0)("CSECURITYDISCLAIMER")).ToString().Trim.Equals(String.Empty), My.Resources.SecurityDisclaimer1, ldt.Rows(0)("CSECURITYDISCLAIMER"))

                ' This overwrites the disclaimer text Load may have set, using the same rule: a
                ' blank column falls back to the resource.
                Return True
            Else
                gcLDThirdParty = "N"
                gcNSDLThirdParty = "N"
                gcCDSLThirdParty = "N"

                Return True

            End If
        Else


        End If
        Return False
    End Function

    ''' <summary>
    ''' Runs only from btnConnect_Click after a successful sign-in and SetParameter. On full success
    ''' it closes this form with mExit False, so FormClosed opens the menu. Every failure returns
    ''' with the form open or ends the application.
    ''' </summary>
    Private Sub Connect()
        Dim lcoperator As String = ""
        Dim lcprevexist As String = ""
        Dim lcDate As String = ""
        Dim lcServerDate As String = ""
        Dim lcQuery As String = ""
        Dim lcString As String = ""
        Dim lcAmount As String = ""
        Dim lcString1 As String = ""
        Dim loLdConnection As New LDconnection
        Dim loldcon As New LDconnection
        Dim lcDBAuser As String = ""
        Dim lcmsg As String = ""
        Dim ldpass As String = ""
        Me.Cursor = Cursors.WaitCursor
        Dim dtnow As String = "14/10/2011"
        ' The timer is switched on before any check, and none of the early returns below switch it
        ' off.
        Timer1.Enabled = True
        Dim lcErrMsg As String = String.Empty
        Dim ldtExpdate As DateTime
        Try
            ' The string is converted to Boolean first. "True" passes, and Val("True") is 0, so it
            ' reaches the success branch. A numeric text such as "2.6" converts to True with Val
            ' 2.6 and reaches the version branch. "0" or "False" shows the invalid-login message,
            ' and text that is neither a Boolean nor a number throws into the Catch.
            If lcprConnection Then
                If Val(lcprConnection) = 0 Then
                    gcUserId = Nothing
                    gcUserId = UCase(ctxtUser.Text)
                    gcUserPass = cTxtPassword.Text
                    lcQuery = ""
                    lcQuery = ""
                    lcQuery = lcQuery & "Select user_users.Expiry_date as Expirydate from User_users"
                    Dim ldtTbl1 As DataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
                    If Not ldtTbl1 Is Nothing Then
                        If ldtTbl1.Rows.Count > 0 Then
                            ' A NULL date gives an empty string from ToString, so both sides are
                            ' False and no warning is shown.
                            If Not IsDBNull(ldtTbl1.Rows(0).Item("Expirydate")) Or ldtTbl1.Rows(0).Item("Expirydate").ToString.Trim <> "" Then
                                ldtExpdate = CDate(ldtTbl1.Rows(0).Item("Expirydate"))
                                ' The warning starts five days before expiry. For example, an
                                ' expiry three days away puts diffdate two days in the past, and
                                ' the message says "3 days". An expiry already passed gives a
                                ' negative count.
                                Dim diffdate As Date = DateAdd(DateInterval.Day, -5, ldtExpdate)
                                If diffdate.Date <= Now.Date Then
                                    XtraMessageBox.Show("Password is going to Expire in " & DateDiff(DateInterval.Day, Now.Date, ldtExpdate.Date) & " days")
                                End If
                            End If
                        End If
                    End If

                    ldtTbl1 = Nothing
                    mcQuery = ""
                    ' The DBA flag is set only when the account holds the DBA role directly. Any
                    ' other result, including a failed query, gives "N".
                    mcQuery = mcQuery & "Select granted_role from dba_role_privs where grantee='" & UCase(RTrim(ctxtUser.Text)).Replace("'", "''") & "' and granted_role='DBA' "

                    ldtTbl1 = LD_DataTable(mcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
                    If Not ldtTbl1 Is Nothing Then
                        If ldtTbl1.Rows.Count > 0 Then
                            lcDBAuser = ldtTbl1.Rows(0).Item("granted_role").ToString
                        End If
                    End If
                    If lcDBAuser = "DBA" Then
                        gcDBAUser = "Y"
                    Else
                        gcDBAUser = "N"
                    End If
                    loldcon = New LDconnection
                    ldtTbl1 = Nothing
                    lcQuery = "select tblcompany.ccompcd from tblcompany"
                    Dim loValidate As New clsValidate
                    Dim lCompanyCode As String
                    lCompanyCode = loValidate.GetRecord(lcQuery)
                    ' The company code decides which table must list the user, tblutiuser or
                    ' tbluserlevel. Either table is matched on the upper-cased, trimmed user id.
                    If lCompanyCode = "0002" Then
                        mcQuery = ""
                        mcQuery = mcQuery & "select  tblutiuser.cuserid as coperator from  tblutiuser where  tblutiuser.cuserid='" & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & "' "
                    Else
                        mcQuery = ""
                        mcQuery = mcQuery & "Select  tbluserlevel.coperator as coperator from  tbluserlevel where  tbluserlevel.coperator='" & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & "' "
                    End If
                    ldtTbl1 = LD_DataTable(mcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
                    ' An empty result or a blank operator stops the login, and a null table skips
                    ' this check.
                    If Not ldtTbl1 Is Nothing Then
                        If ldtTbl1.Rows.Count > 0 Then
                            lcoperator = ldtTbl1.Rows(0).Item("coperator").ToString
                            If lcoperator = "" Then
                                XtraMessageBox.Show("Connection failed, does User not exist in Tbluserlevel ", "ZENSATRO -  Login Database")
                                Me.Cursor = Cursors.Arrow
                                Exit Sub
                            End If
                        Else
                            XtraMessageBox.Show("Connection failed, User does not exist in Tbluserlevel ", "ZENSATRO -  Login Database")
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                    End If
                    If lCompanyCode = "0002" Then
                        Dim approved As String = ""

                        mcQuery = ""
                        mcQuery = mcQuery & "select  tblutiuser.cuserid as coperator from  tblutiuser where  tblutiuser.cuserid='" & UCase(Trim(ctxtUser.Text)).Replace("'", "''") & "' "
                        mcQuery = mcQuery & " and tblutiuser.capproved='Y'"
                        Dim clsvalidate1 As New clsValidate
                        approved = clsvalidate1.GetRecord(mcQuery)
                        ' The user counts as not approved when GetRecord returns an empty string
                        ' for the approved-user query.
                        If approved = "" Then
                            XtraMessageBox.Show("Connection failed, User Is Not Approved ", "ZENSATRO -  Login Database")
                            Me.Cursor = Cursors.Arrow
                            Exit Sub
                        End If
                    End If

                    loldcon = New LDconnection
                    ldtTbl1 = Nothing
                    ldpass = ""
                    mcQuery = ""
                    ' The import folder comes from the database's utl_file_dir setting and becomes
                    ' gcOutputfolder. An empty value stops the login here.
                    mcQuery = mcQuery & "Select value from v$parameter where rtrim(name)='utl_file_dir'"

                    ldtTbl1 = loldcon.LD_DataTable(mcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg, Nothing)
                    If Not ldtTbl1 Is Nothing Then
                        If ldtTbl1.Rows.Count > 0 Then
                            ldpass = ldtTbl1.Rows(0).Item("value").ToString
                            If ldpass = "" Then
                                XtraMessageBox.Show("Import Directory not set in the Database, Please put the entry in init.ora file name='utl_file_dir'. Stop the Database Services and Restart", "ZENSATRO -  Login Database")
                                Exit Sub
                            End If
                        End If
                    End If
                    gcOutputfolder = ldpass
                    loldcon = New LDconnection
                    ldtTbl1 = Nothing

                    mcQuery = ""
                    mcQuery = mcQuery & "SELECT TBLPROFILE.CLDUSERNAME AS CLDUSERNAME, TBLPROFILE.CLDPASSWORD AS CLDPASSWORD, TBLPROFILE.CLDCONNECTSTRING AS CLDCONNECTSTRING, "
                    mcQuery = mcQuery & " TBLPROFILE.CLDCDSLUSERNAME AS CLDCDSLUSERNAME, TBLPROFILE.CLDCDSLPASSWORD AS CLDCDSLPASSWORD, TBLPROFILE.CLDCDSLCONNECTSTRING AS CLDCDSLCONNECTSTRING, "
                    mcQuery = mcQuery & " TBLPROFILE.CLDNDSLUSERNAME AS CLDNDSLUSERNAME, TBLPROFILE.CLDNSDLPASSWORD AS CLDNSDLPASSWORD, TBLPROFILE.CLDNSDLCONNECTSTRING AS CLDNSDLCONNECTSTRING "
                    mcQuery = mcQuery & " FROM TBLPROFILE"

                    ldtTbl1 = LD_DataTable(mcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
                    If Not ldtTbl1 Is Nothing Then
                        If ldtTbl1.Rows.Count > 0 Then
                            ' The columns are read by position, so the nine assignments follow the
                            ' select order: LD, then CDSL, then NSDL, each as user name, password
                            ' and connect string.
                            gcLdUsername = ldtTbl1.Rows(0).Item(0).ToString
                            gcLdpassword = ldtTbl1.Rows(0).Item(1).ToString
                            gcLdDatabasestring = ldtTbl1.Rows(0).Item(2).ToString
                            gcCDSLUsername = ldtTbl1.Rows(0).Item(3).ToString
                            gcCDSLpassword = ldtTbl1.Rows(0).Item(4).ToString
                            gcCDSLDatabasestring = ldtTbl1.Rows(0).Item(5).ToString
                            gcNSDLUsername = ldtTbl1.Rows(0).Item(6).ToString
                            gcNSDLpassword = ldtTbl1.Rows(0).Item(7).ToString
                            gcNSDLDatabasestring = ldtTbl1.Rows(0).Item(8).ToString
                        End If
                    End If
                    ldtTbl1 = Nothing

                    loldcon = New LDconnection
                    ldtTbl1 = Nothing

                    ' Only for this company code is the database date checked against dtnow. On or
                    ' after that day, End stops the application.
                    If gCompanyinfo(16) = "0004" Then

                        ldtTbl1 = LD_DataTable("select to_char(sysdate,'dd/mm/yyyy') as ""DATE"" from dual", gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
                        If Not ldtTbl1 Is Nothing Then
                            If ldtTbl1.Rows.Count > 0 Then
                                If CDate(ldtTbl1.Rows(0).Item("DATE")) >= CDate(dtnow) Then
                                    ldtTbl1 = Nothing
                                    End

                                Else
                                    Dim diffdater As Integer = DateDiff("d", CDate(ldtTbl1.Rows(0).Item("DATE")), CDate(dtnow))
                                    If diffdater > 0 Then

                                    End If

                                End If

                            End If
                        End If
                        ldtTbl1 = Nothing

                    End If
                    ' The session check applies only to the two OS names tested. gCOsName "Windows
                    ' Xp" requires session 0, and "Windows NT 6.0" requires session "1". Any other
                    ' name skips the check.
                    Dim vTerminalServersessionResult As String = TerminalServerSessionId()
                    If gCOsName = "Windows Xp" Then
                        If vTerminalServersessionResult <> 0 Then
                            XtraMessageBox.Show("One of the Component crashes when starting the Application ", "Login Info")
                            Cursor = Cursors.Arrow
                            End
                        End If
                    ElseIf gCOsName = "Windows NT 6.0" Then
                        If vTerminalServersessionResult <> "1" Then
                            XtraMessageBox.Show("One of the Component crashes when starting the Application ", "Login Info")
                            Cursor = Cursors.Arrow
                            End
                        End If
                    End If
                    ' The flag on frmRelogin is set before either form closes. Me.Close raises
                    ' FormClosed, which opens the menu because mExit is False, and then frmRelogin
                    ' is closed.
                    frmRelogin.mbRelogin = True
                    Me.Close()
                    frmRelogin.Close()
                    Exit Sub
                Else
                    ' A value of 2.8 or higher leaves the method without a message, with the wait
                    ' cursor still showing.
                    If Val(lcprConnection) < 2.8 Then

                        XtraMessageBox.Show("Connection Failed, Install Microsoft Data Access Component 2.8", "ZENSATRO -  Login")
                        Me.Cursor = Cursors.Arrow
                        Exit Sub
                    End If
                End If
            Else
                ' Reached when lcprConnection converts to False, for example "0" or "False".
                XtraMessageBox.Show("Invalid Username and Password", "Centralized Client Master ")
                Me.Cursor = Cursors.Arrow
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub butAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAccept.Click
        ' Unchecking the box keeps the user on the disclaimer page, because the click then does
        ' nothing.
        If chkReadCondition.Checked Then
            tabctrlLogin.SelectedTabPage = tbpageLogin
            ctxtUser.Focus()
        End If
    End Sub

    Private Sub frmLogin_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Focus is set on Shown rather than Load because a control can take focus only once the
        ' form is visible.
        ctxtUser.Focus()
    End Sub

End Class
