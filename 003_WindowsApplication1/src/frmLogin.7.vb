' Runs the login dialog: on load it turns on system font smoothing and sets label text from
' LD_Parameters(1), and Connect or Enter on the login tab calls OnConnect. AutoLogon signs in with
' service credentials from config and looks up the typed login in USERS. If no row comes back, it
' sends a secure logon transaction, reconnects and keeps the typed credentials in LD_OraUSR and
' LD_OraPSWD. LogonIPAddress and CheckKSTCode call AutoLogon only after their check passes.
' m_blnForceClosed is set by Reject and decides on close whether frmLD opens or the application
' exits. Option Compare Text makes every string comparison here, such as "OK", "NO" and "FR",
' ignore case.
Option Compare Text
Imports System

Partial Public Class frmLogin
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Only butReject_Click sets this to True, and frmLogOn_FormClosed reads it.
    ''' </summary>
    Dim m_blnForceClosed As Boolean
    ''' <summary>
    ''' Holds the Rnd value that AutoLogon appends to the USERS query text before encrypting it.
    ''' </summary>
    Private m_Psw As String

    ' Import the SystemParametersInfo API function from user32.dll
    Private Declare Auto Function SystemParametersInfo Lib "user32.dll" (ByVal uAction As Integer, ByVal uParam As Integer, ByVal lpvParam As Integer, ByVal fuWinIni As Integer) As Integer

    ''' <summary>
    ''' The order matters: LogIn with the config credentials comes first, then the query, then the
    ''' transaction only when the query finds no rows, and the session credentials are replaced
    ''' last.
    ''' </summary>
    Private Sub AutoLogon()
        Dim CpyRightRef As String = ""
        Dim ParaValue As String = ""
        Dim LogonInfo As String = ""
        Dim u As New LDconnection
        Dim UserID As String
        UserID = UCase(Trim(ctxtUser.Text))
        ' The service login comes from config, and its password is decrypted there. RunQuery and
        ' SendTrans both use this pair.
        LD_OraUSR = MultiConnAPIUtilWrapper.GetConfigSettig("AUT_USR")
        LD_OraPSWD = CCMService.Common.CommonCryptoEngine.Decrypt(MultiConnAPIUtilWrapper.GetConfigSettig("AUT_PWD"), "YOUR_DECRYPTION_KEY")

        Dim CurrentENUser As String = ""
        Dim CurrentENPassword As String = ""
        ' LogIn and LD_Connect get the user encrypted by CryptingEngine and the password exactly
        ' as it is stored in config.
        CurrentENUser = CryptingEngine.Encrypt(MultiConnAPIUtilWrapper.GetConfigSettig("AUT_USR"))
        CurrentENPassword = MultiConnAPIUtilWrapper.GetConfigSettig("AUT_PWD")

        Dim loginSuccess As Boolean
        loginSuccess = LogIn(CurrentENUser, CurrentENPassword, Me.CtrlUCLoginType.ServiceUri, CpyRightRef)
        ' The shared connection is closed here whether or not LogIn succeeded.
        If u.gConnectionOpen.State = ConnectionState.Open Then
            u.gConnectionOpen.Close()
        End If
        If Not loginSuccess Then
            Return
        End If
        ' Single quotes are doubled so that typed values stay inside the SQL literals, e.g. O'Neil
        ' becomes O''Neil.
        LogonInfo = "Select LOGONUSER from USERS where USRC_LOGI = '" & Replace(ctxtUser.Text, "'", "''") & "' AND USRC_PSWD ='" & Replace(cTxtPassword.Text.Trim, "'", "''") & "'"
        m_Psw = CStr(Rnd())
        LogonInfo &= "" & m_Psw
        ' The log line swaps the escaped password for ****. It uses the same escaping as the query
        ' so the text matches.
        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.DEBUG, "OnLoginForm initLoad  LogonInfo:" & Replace(LogonInfo, Replace(cTxtPassword.Text.Trim, "'", "''"), "****"))
        LogonInfo = CCMService.Common.CommonCryptoEngine.EncryptSql(LogonInfo, "YOUR_SQL_ENCRYPTION_KEY")
        Dim ds As DataTable = RunQuery(LogonInfo, LD_OraUSR, LD_OraPSWD, LD_Parameters(0), CpyRightRef, Nothing)
        If ds IsNot Nothing Then
            ' Zero rows, not a null table, is what leads to the secure logon transaction.
            If ds.Rows.Count = 0 Then
                Dim params = New ArrayList()
                ' The first item names the mode, and each later item is a KEY|value pair. PWD is
                ' sent empty, and PWD_RND carries the typed password untrimmed.
                Dim intResult = params.Add("AUTO_MULTI_TRANS")
                intResult = params.Add("USR|" + UserID)
                intResult = params.Add("PWD|")
                intResult = params.Add("PWD_RND|" + cTxtPassword.Text)
                Dim MyResult As String = CStr(SendTrans("LD_TRANS_SEC_LOGON", params, LD_OraUSR, LD_OraPSWD, LD_Parameters(0), 1))
                ' The first two characters of the reply are the status. Any other status shows the
                ' rest of the reply and stops the logon.
                If (MyResult.Substring(0, 2) <> "OK") Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(MyResult.Substring(2), "" & Me.Text, MessageBoxButtons.OK)
                    Return
                End If

                Dim bb As Boolean = u.LD_Connect(CurrentENUser, CurrentENPassword, LD_Parameters(0), CpyRightRef, "")
                If UCase(LD_DBName) = UCase(LD_OraPSWD) Then
                    LD_OraPSWD = LD_DBName_CCM
                End If
                ' 2017 JIRA CCM-4710: save user's credentials
                LD_OraUSR = UCase(ctxtUser.Text).Trim
                LD_OraPSWD = cTxtPassword.Text.Trim
                u.gConnectionOpen.Close()
            End If
        End If
    End Sub

    Private Function LogonIPAddress() As Object

        Dim encUid As String = CryptingEngine.Encrypt(ctxtUser.Text.Trim())
        Dim encPsw As String = CryptingEngine.Encrypt(cTxtPassword.Text.Trim())
        LD_IPLocation = MultiConnAPIUtilWrapper.GetIPAddress(encUid, encPsw)
        If LD_IPLocation.Trim = "0.0.0.0" Then
            Return True
        End If
        If LD_IPLocation.Substring(0, 2) <> "NO" Then
            AutoLogon()
            Return True
        End If
    End Function
    Private Function CheckKSTCode() As Object

        Dim encUid As String = CryptingEngine.Encrypt(ctxtUser.Text.Trim())
        Dim encPsw As String = CryptingEngine.Encrypt(cTxtPassword.Text.Trim())

        Dim strResult As String = MultiConnAPIUtilWrapper.KSTOTPAuth(encUid, encPsw)
        If strResult = "0.0.0.0" Then
            Return True
        ElseIf strResult.Substring(0, 2) = "NO" Then
            Return False
        ElseIf strResult.Substring(0, 2) = "OK" Then
            AutoLogon()
            Return True
        End If
    End Function

    Public Sub btnConnect_Click(sender As System.Object, e As System.EventArgs) Handles btnConnect.Click
        Dim tmp As Boolean = OnConnect(False, Nothing, Nothing, Nothing)
    End Sub

    Public Sub frmLogOn_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try

            Cursor = Cursors.Arrow
            ' LD parameters are disposed before either branch, so both closing paths release them.
            LDConnections.DisposeLDParameters()
            If Not m_blnForceClosed Then
                frmLD.Show()
            Else
                Me.Finalize()
                Application.Exit()
            End If
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
    Private Sub frmLogin_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter does nothing while the disclaimer tab is showing.
            If CType(tabctrlLogin.SelectedTabPage, Object).Equals(CType(tbpageLogin, Object)) Then
                btnConnect_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmLogin_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        EnableFontSmoothing()
        Dim bln As Boolean = OnLoginLoad()
        ' The value of LD_Parameters(1) chooses the wording: "OLD" changes only the password
        ' label, and "FR" changes only the connect button.
        If LD_Parameters(1) = "OLD" Then
            lblPassword.Text = "Mot de passe"
        End If

        If LD_Parameters(1) = "FR" Then
            btnConnect.Text = "Se connecter"
        End If
    End Sub
    ''' <summary>
    ''' Both calls change a setting for the whole system, not just this form, and they run on every
    ''' form load.
    ''' </summary>
    Public Sub EnableFontSmoothing()
        ' Enable Clear Type option
        ' Enable anti-aliasing
        Dim excpt As Integer = SystemParametersInfo(SPI_SETFONTSMOOTHING, 1, 0, 3)
        ' Set font smoothing type to Clear Type
        SystemParametersInfo(SPI_SETFONTSMOOTHINGTYPE, 0, 2, 3)
    End Sub

    Private Sub cTxtPassword_Validated(sender As System.Object, e As System.EventArgs) Handles cTxtPassword.Validated
        ' The button image is set only when text is present and is never reset if the password is
        ' cleared.
        If cTxtPassword.Text <> "" Then
            btnConnect.ImageIndex = 0
        End If
    End Sub

    Private Sub btnExit_Validated(sender As System.Object, e As System.EventArgs) Handles btnExit.Validated
        Dim blnValue As Boolean = ctxtUser.Focus()
    End Sub

    Private Sub linkShowDisclaimer_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        tabctrlLogin.SelectedTabPage = tbpageDisclaimer
    End Sub

    Private Sub linkShowLogin_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        tabctrlLogin.SelectedTabPage = tbpageLogin
    End Sub

    Private Sub butReject_Click(sender As System.Object, e As System.EventArgs) Handles butReject.Click
        ' The flag must be set before Close so that FormClosed exits the application instead of
        ' showing frmLD.
        m_blnForceClosed = True
        MyBase.Close()

    End Sub

    Private Sub butAccept_Click(sender As System.Object, e As System.EventArgs) Handles butAccept.Click
        ' Accept does nothing until chkReadCondition is checked.
        If chkReadCondition.Checked Then
            Dim bln As Boolean = AfterConnectValidate()
        End If
    End Sub

    Private Sub frmLogOn_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Dim blnValue As Boolean = ctxtUser.Focus()
    End Sub

End Class
