' Runs the login form: btnConnect_Click, also reached by pressing Enter, validates the form,
' authenticates until the server answers OK, then runs CheckUserLogin, fncRoleLST and
' IsLoginTekDirect in that order before OpenMainForm. The auth result that TryAuth stores in
' mcAuthResult is read later by IsLoginTekDirect, so that check must run after the loop.
' IsLoginTekDirect copies a multi-table dataset from GetUserID into global user fields, may call a
' web API, and checks the login date and the session state. mbExitOnClose decides whether closing
' the form shows the screen saver or exits the application. Option Compare Text makes the = and <>
' string comparisons below case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports System.Security.Cryptography
Imports LDCCMBO
Imports LDCCMDAL
Imports WindowsApplication1.CCMEnum
Imports CCMService.Common

Partial Public Class frmLogin2
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Starts False, so a close shows the screen saver unless btnExit or a failed CheckUserLogin
    ''' sets it.
    ''' </summary>
    Dim mbExitOnClose As Boolean
    Dim mcAuthResult As String
    ''' <summary>
    ''' Comma-separated roles that CheckLoginTypePermission matches against gTRCCM_ROLE.
    ''' </summary>
    Dim mcRoleList As String

#Region "Method"
    ''' <summary>
    ''' The inner block runs when CBool reads mcAuthResult as True but Val reads it as 0, as with
    ''' the text True. A result of "3.0" passes as True at the end, "1" gets the old-version
    ''' message, and "0" gets INVALID_USER2. Text that CBool cannot convert throws, and the Catch
    ''' turns that into False.
    ''' </summary>
    Private Function IsLoginTekDirect() As Boolean
        Dim tmpStr As String = String.Empty
        ' Enabled before any check, so the timer starts even when login fails.
        Timer1.Enabled = True
        Try
            If CBool(mcAuthResult) Then
                If Val(mcAuthResult) = 0.0 Then
                    gTRUsername = UCase(ctxtUser.Text)
                    gTRPassword = cTxtPassword.Text

                    'Get user ID
                    Dim tupleVal = GetUserID()
                    'Jika failed get user ID, keluar dari login
                    If Not tupleVal.Item2.Substring(0, 2) = GlobalMessage.OK Then
                        ' A status shorter than two characters makes Substring throw, which also
                        ' ends in False.
                        ShowMessageBoxStr(tupleVal.Item2, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                        Return False
                    End If

                    If Not tupleVal.Item1.Tables(CONS.GET_RETRY) Is Nothing Then
                        Dim value As Integer = Convert.ToInt16(tupleVal.Item1.Tables(CONS.GET_RETRY).Rows(0).Item(CONS.RETRY))
                        ' -1 suppresses the retry message. Any other count is formatted into it,
                        ' and login continues either way.
                        If Not value = -1 Then
                            XtraMessageBox.Show(String.Format(CONS.MESSAGE_FAIL_LOGIN, value))
                        End If
                    End If

                    If Not tupleVal.Item1.Tables(CONS.GET_PROJECT_COUNT) Is Nothing Then
                        If tupleVal.Item1.Tables(CONS.GET_PROJECT_COUNT).Rows.Count > 0 Then
                            tmpStr = tupleVal.Item1.Tables(CONS.GET_PROJECT_COUNT).Rows(0).Item(CONS.PROJECT_COUNT).ToString
                        End If
                    End If

                    ' Only a count equal to CONS.ONE gives single-project access. A missing table
                    ' or one with no rows leaves tmpStr empty and selects multi-project.
                    gProjectAccessType = CStr(IIf(tmpStr.Equals(CONS.ONE), CONS.SINGLE_PROJECT, CONS.MULTI_PROJECT))

                    'Get fullname
                    If Not tupleVal.Item1.Tables(CONS.GET_TRCCM_NAME) Is Nothing Then
                        If tupleVal.Item1.Tables(CONS.GET_TRCCM_NAME).Rows.Count > 0 Then
                            tmpStr = tupleVal.Item1.Tables(CONS.GET_TRCCM_NAME).Rows(0).Item(CONS.USER_NAME).ToString()
                            If String.IsNullOrEmpty(tmpStr.Trim) Then
                                Dim dialog As DialogResult = XtraMessageBox.Show(CONS.MESSAGE_NO_NAME, CONS.MESSAGEBOX)

                                Return False
                            End If
                        Else
                            ' The name table exists but has no rows, which is reported as a
                            ' missing role. If the table is absent, the name check is skipped.
                            Dim dialog As DialogResult = XtraMessageBox.Show(CONS.MESSAGE_NO_ROLE, CONS.MESSAGEBOX)
                            Return False
                        End If
                    End If

                    'Check validasi user aktif atau tidak
                    tmpStr = String.Empty
                    If Not tupleVal.Item1.Tables(CONS.GET_NIK_IS_ACTIVE) Is Nothing Then
                        If tupleVal.Item1.Tables(CONS.GET_NIK_IS_ACTIVE).Rows.Count > 0 Then
                            ' tmpStr was reset above, so gTRCCM_NIK ends up empty when this table
                            ' is missing or has no rows. Only a row with an empty value rejects
                            ' the user.
                            tmpStr = tupleVal.Item1.Tables(CONS.GET_NIK_IS_ACTIVE).Rows(0).Item(CONS.IS_ACTIVE).ToString
                            If tmpStr = "" Then
                                Dim dialog As DialogResult = ShowMessageBoxStr(CONS.INVALID_USER, CONS.MESSAGEBOX, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                Return False
                            End If
                        End If
                    End If

                    gTRCCM_NIK = tmpStr

                    'Register user information from MANDT LDAP
                    If Not tupleVal.Item1.Tables(CONS.MANDT_LDAP) Is Nothing Then
                        If tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows.Count > 0 Then
                            ' Only the first row is read. If the table is absent or empty, these
                            ' globals keep their earlier values.
                            gTRCCM_LANG = tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows(0).Item(DCOL.ZNAME_TEXT).ToString
                            gTRCCM_COMP = tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows(0).Item(DCOL.PERSG_TEXT).ToString
                            gTRCCM_DEPT = tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows(0).Item(DCOL.ORGEH_TEXT).ToString
                            gTRCCM_DIVI = tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows(0).Item(DCOL.MAIL).ToString
                            gTRCCM_SECT = tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows(0).Item(DCOL.DEPARTMENT).ToString
                            gTRCCM_GROUP = tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows(0).Item(DCOL.EMPLOYEENUMBER).ToString
                            gTRCCM_TELNO = tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows(0).Item(DCOL.TELEPHONENUMBER).ToString
                            gTRCCM_TITLE = tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows(0).Item(DCOL.TITLE).ToString
                            gTRCCM_MOBILE = tupleVal.Item1.Tables(CONS.MANDT_LDAP).Rows(0).Item(DCOL.MOBILE).ToString
                        End If
                    End If

                    'check role nik
                    If tupleVal.Item1.Tables.Contains(CONS.MANDT_ROLE_NIK) Then
                        If tupleVal.Item1.Tables(CONS.MANDT_ROLE_NIK) IsNot Nothing Then
                            If tupleVal.Item1.Tables(CONS.MANDT_ROLE_NIK).Rows.Count > 0 Then
                                If (tupleVal.Item1.Tables(CONS.MANDT_ROLE_NIK).Rows(0).Item(DCOL.ROLEID) <> "") Then
                                    ' The web check runs only when the first role row has a
                                    ' non-empty ROLEID. The user name is escaped before it goes
                                    ' into the query string.
                                    Dim strURL As String = "http://sso.example/inf/login.php?ikey=" + Uri.EscapeDataString(ctxtUser.Text.Trim) + LOGIN.URL_SUFFIX

                                    If gServerLive = 1 Then
                                        Dim tokenBytes(3) As Byte
                                        Using rng As RandomNumberGenerator = RandomNumberGenerator.Create()
                                            rng.GetBytes(tokenBytes)
                                        End Using
                                        ' The top 24 bits of four random bytes divided by 2^24
                                        ' give a Single in [0,1). For example, 0x80000000 >> 8 =
                                        ' 8388608, and 8388608 / 16777216 = 0.5, so the token is
                                        ' "0.5".
                                        gToken = CStr(CSng((BitConverter.ToUInt32(tokenBytes, 0) >> 8) / 16777216.0))
                                        strURL += "&token=" + gToken
                                        ' The token is masked in the log, and only on the live
                                        ' server is the URL encrypted after this point. Otherwise
                                        ' the plain URL is sent.
                                        Logger.WriteLog(LogCategory.DEBUG, " [DEBUG] Masuk ke server live... Raw Str URL : " & strURL.Replace(gToken, "***"))
                                        strURL = CommonCryptoEngine.EncryptSql(strURL, Str.B64)
                                    End If

                                    Dim tmpLink = JsonWebAPI.JAdato(strURL, Nothing)
                                    ' Any reply other than LOGIN.OK_GREEN is shown to the user and
                                    ' stops the login.
                                    If Not tmpLink = LOGIN.OK_GREEN Then
                                        Dim dialog = ShowMessageBoxStr(tmpLink, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                                        Return False
                                    End If
                                End If
                            End If
                        End If
                    End If

                    Dim maxDate As String = LOGIN.MAX_DATE
                    If tupleVal.Item1.Tables.Contains(CONS.GET_LOGIN_DATE) Then
                        If tupleVal.Item1.Tables(CONS.GET_LOGIN_DATE) IsNot Nothing Then
                            If tupleVal.Item1.Tables(CONS.GET_LOGIN_DATE).Rows.Count > 0 Then
                                ' A login date on or after LOGIN.MAX_DATE rejects the login
                                ' without a message. Both values go through CDate and so depend on
                                ' the current culture.
                                If Not (Date.Compare(CDate(tupleVal.Item1.Tables(CONS.GET_LOGIN_DATE).Rows(0).Item(DCOL.LOGIN_DATE)), CDate(maxDate)) < 0) Then
                                    Return False
                                End If
                            End If
                        End If
                    End If

                    Dim sessionValue As String = GetLoginSession()
                    If gLoginSessionMode = CONS.SESSION_SINGLE Then
                        ' In single mode the session value must parse to 0. Non-numeric text makes
                        ' CDbl throw into the Catch. Modes other than single and multi skip this
                        ' check.
                        If Not CDbl(sessionValue) = 0 Then
                            Dim dialog As DialogResult = ShowMessageBoxStr(LOGIN.SESSION_EXIST, LOGIN.SESSION_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                            Return False
                        End If
                    ElseIf gLoginSessionMode = CONS.SESSION_MULTI Then
                        If sessionValue <> Str.NONE Then
                            ShowMessageBoxStr(LOGIN.SESSION_EXIST, LOGIN.SESSION_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                            Return False
                        End If
                    End If

                    ' Closing here raises FormClosed. mbExitOnClose is False at this point, so
                    ' frmScreenSaver is shown. frmMain is then closed with mbRelogin set, and
                    ' btnConnect_Click still calls OpenMainForm after this True.
                    frmMain.mbRelogin = True
                    Me.Close()
                    frmMain.Close()
                    Return True
                End If

                If Val(mcAuthResult) < 2.8 Then
                    Dim dialog As DialogResult = ShowMessageBoxStr(LOGIN.INVALID_USER1, Str.OLD_VER, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    Return False
                End If
            Else
                Dim dialog As DialogResult = ShowMessageBoxStr(LOGIN.INVALID_USER2, LOGIN.INVALID_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Return False
            End If

            Return True
        Catch ex As Exception
            HandleExp(ex, Me)
            Return False
        End Try
    End Function

    Private Function fncRoleLST() As Boolean
        ' Equals compares ordinally and case-sensitively, unlike the = operator under Option
        ' Compare Text.
        If Not gUserAccess(16).Equals(gTRCCM_ROLE) Then
            Dim dialog As DialogResult = ShowMessageBoxStr(LOGIN.ROLE_NOT_FOUND, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        Return True
    End Function

    Private Function CheckLoginTypePermission() As Boolean
        If Not String.IsNullOrEmpty(gTRCCM_ROLE) Then
            ' Split does not trim, so a list such as "A, B" yields " B", which will not match B.
            ' On a match the disclaimer tab is shown and the login type is unlocked.
            If (mcRoleList.Split(","c)).Contains(gTRCCM_ROLE) Then
                tabctrlLogin.SelectedTabPage = tbpageDisclaimer
                chkReadCondition.Checked = True
                Ctrl_LoginType.ReadOnly_Type = False
                richeditSecurity.HtmlText = My.Resources.SecurityDisclaimer1
            End If
        Else
            Dim dialog As DialogResult = XtraMessageBox.Show(CONS.MESSAGE_NO_ROLE, CONS.MESSAGEBOX)
            Return False
        End If

        ' The service URI is copied only when set, so the control otherwise keeps its own value.
        If Not String.IsNullOrEmpty(App.ServiceUri) Then
            Ctrl_LoginType.ServiceUri = App.ServiceUri
        End If
        Return True
    End Function

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' Makes FormClosed exit the application instead of showing the screen saver.
        mbExitOnClose = True
        Me.Close()
    End Sub

    ' Sub ini selain dipakai sbg CLICK EVENT dari btnCONNECTION, jga dipakai sbg method\untuk login saat REFRESH APPLICATION\Restart app
    Public Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        Try
            Dim tmpStr As String
            Dim dialog As DialogResult

            If Not ValdForm() Then
                Exit Sub
            End If

            ' The loop repeats only after an OTP prompt and has no attempt limit. It ends on OK or
            ' leaves the Sub on any other status.
            While (True)
                tmpStr = String.Empty

                WaitForm.Instance(Str.PPT_IS_CONTACTING_SERVER, Nothing) = True

                gAuthType = Ctrl_LoginType.LoginType
                ' The status checked below comes back in tmpStr, while the auth result is kept for
                ' IsLoginTekDirect.
                mcAuthResult = TryAuth(ctxtUser.Text, cTxtPassword.Text, gAuthList(0), tmpStr)

                If tmpStr = GlobalMessage.OK Then
                    Exit While
                End If
                If tmpStr = LOGIN.OTP Then
                    gIsOTPProceed = True
                    WaitForm.Instance(CONS.LOADING, Nothing) = False
                    frmLoginOTP.ShowDialog(Me)
                    ' The password box takes the value saved by the OTP dialog before the next
                    ' attempt.
                    cTxtPassword.Text = gSavePassword
                Else
                    ' Any status other than OK or OTP is logged and shown, and the Sub ends.
                    WriteErrLog(tmpStr)
                    WaitForm.Instance(CONS.LOADING, Nothing) = False
                    dialog = ShowMessageBoxStr(tmpStr, LOGIN.LOGIN_TITLE, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If
            End While

            gTRUsername = UCase(ctxtUser.Text)
            gTRPassword = cTxtPassword.Text
            If Not CheckUserLogin() Then
                ' A later close of the form will now exit the application.
                mbExitOnClose = True
                WaitForm.Instance(CONS.LOADING, Nothing) = False
                Exit Sub
            End If

            ' Reset so that closing after a successful CheckUserLogin shows the screen saver.
            mbExitOnClose = False
            If Not fncRoleLST() Then
                WaitForm.Instance(CONS.LOADING, Nothing) = False
                Exit Sub
            End If

            ' Must follow the loop because it reads mcAuthResult from TryAuth.
            If Not IsLoginTekDirect() Then
                WaitForm.Instance(CONS.LOADING, Nothing) = False
                Exit Sub
            End If

            OpenMainForm()
            WaitForm.Instance(CONS.LOADING, Nothing) = False
        Catch ex As Exception
            HandleExp(ex, Me)
        End Try
    End Sub


    Private Sub frmLogin2Constract_FormClosed(sender As Object, e As Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Me.Cursor = Cursors.Arrow
            ' LoginNgaco runs on every close, before the exit-or-screen-saver choice.
            LoginNgaco()

            If Not mbExitOnClose Then
                frmScreenSaver.Show()
            Else
                Finalize()
                Application.Exit()
            End If
        Catch ex As Exception
            HandleExp(ex, Me)
        End Try
    End Sub

#End Region

    Private Sub frmLogin2_KeyDown(sender As System.Object, e As KeyEventArgs) Handles Me.KeyDown
        ' The form's KeyDown sees keys pressed in child controls only when KeyPreview is set.
        ' Enter then reuses the full connect flow.
        If e.KeyCode = Keys.Enter Then
            btnConnect_Click(sender, e)
        End If
    End Sub
End Class
