' A form where the signed-in user changes their logon password. cmdChange_Click first checks the
' current password by opening and closing a test connection with it. It then checks that the new
' password and its confirmation match, and calls up_update_login_audit. That routine runs
' sp_LDAccess_UpdateChangePwd and sets the change flag from the result code. The validate2 flag
' gates FormClosing, so every close is refused until cmdExit_Click or the profile-management
' branch sets it.
Option Compare Text
Public Class FrmChangePswd
Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Recreated on each change click and used only for the current-password check.
    ''' </summary>
    Dim connection As LDconnection
    Dim commonfunction As New LDcommonFunctions
    ''' <summary>
    ''' Stays False until Exit is clicked or a profile-management change runs, so FormClosing
    ''' refuses every close before then.
    ''' </summary>
    Dim validate2 As Boolean
    ''' <summary>
    ''' Set only by up_update_login_audit: True when the stored procedure result starts with "00",
    ''' False otherwise.
    ''' </summary>
    Dim change As Boolean = False
    ''' <summary>
    ''' Set by callers: it picks the stricter validation mode, and in the profile branch it decides
    ''' whether the global credentials are kept or replaced.
    ''' </summary>
    Public mbvalidatepass As Boolean = False
 
    ''' <summary>
    ''' Initialised from gUsername when the form is built; the normal branch resets it to the
    ''' trimmed upper-case name, which the audit sends as Client Info.
    ''' </summary>
    Public mcuserid As String = GlobalVariables.gUsername

    ''' <summary>
    ''' Cancelling here blocks the disabled close box and any Me.Close call, including the one in
    ''' cmdChange_Click, unless validate2 was set first.
    ''' </summary>
    Private Sub FrmChangePswd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If validate2 = False Then
            e.Cancel = True
        End If
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        Try
            Dim gmCursorSelect As String = ""
            Dim txerrmSg As String = ""
            Dim connTest As New LDconnection
            Dim success As Boolean
            Dim username As String = ""
            Dim userpassword As String = ""
            connection = New LDconnection

            ' Outside profile-management mode the typed current password is proved by logging on
            ' with it; LD_Connect reports "00" in txerrmSg on success, and any other text is shown
            ' as the message.
            If gUserMngProfileFlag = False Then
                username = CryptingEngine.Encrypt(gUsername)
                userpassword = CryptingEngine.Encrypt(ctxtOldPassword.Text)
                gmCursorSelect = connection.LD_Connect(username, userpassword, gConnKeys(0), txerrmSg, "")
                ' The connection is only a credential check, so it is closed at once.
                If connection.gConnectionOpen.State = ConnectionState.Open Then connection.gConnectionOpen.Close()
                If txerrmSg <> "00" Then
                    Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(txerrmSg, Me.Text)
                    Me.ctxtOldPassword.Text = String.Empty
                    Me.ctxtOldPassword.Focus()
                    Exit Sub
                End If
            End If
            'IF TextBox are empty or not confirmed error displayed
            If ctxtOldPassword.Text.Trim = "" Then
                Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("The Current Password was Empty, Please Enter the Current Password.", " Exiting the System" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtOldPassword.Focus()
                Exit Sub
            End If

            ' Option Compare Text makes this comparison ignore case, as the logons do. Surrounding
            ' spaces count, because the new password is sent as typed.
            If ctxtConfirmPassword.Text <> ctxtNewPassword.Text Then
                Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("The new password and confirmation did not match.", " Exiting the System" & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtConfirmPassword.Focus()
                Exit Sub
            End If


            If gUserMngProfileFlag = False Then
                mcuserid = UCase(Trim(gUsername))
                ' The encrypted old and new passwords are kept in globals, but this logon uses the
                ' stored gPassword, not the typed old password.
                gOldPasswd = CryptingEngine.Encrypt(ctxtOldPassword.Text)
                gNewPasswd = CryptingEngine.Encrypt(ctxtNewPassword.Text)
                username = CryptingEngine.Encrypt(gUsername)
                userpassword = CryptingEngine.Encrypt(gPassword)

                ' The test connection is opened and closed before the stored procedure runs, then
                ' opened again afterwards and closed once the globals are updated.
                success = connTest.LD_Connect(username, userpassword _
                                                , gConnKeys(0), txerrmSg, "")

                'Close the current connectionTest.
                If connTest.gConnectionOpen.State = ConnectionState.Open Then connTest.gConnectionOpen.Close()

                Call up_update_login_audit()

                success = connTest.LD_Connect(username, userpassword _
                                                , gConnKeys(0), txerrmSg, "")

                ' set the Global Variables for later use.
                If change AndAlso ctxtOldPassword.Text = gPassword Then
                    gPassword = ctxtNewPassword.Text
                End If

                connTest.gConnectionOpen.Close()
                ' validate2 stays False in this branch, so the form stays open and the user must
                ' leave through Exit.
                cmdExit.Focus()
                Me.ctxtConfirmPassword.Text = ""
                Me.ctxtNewPassword.Text = ""
                Me.ctxtOldPassword.Text = ""
            Else
                If mbvalidatepass Then

                Else
                    gUsername = "<username>"
                    gPassword = "<password>"
                End If
                ' In the profile branch the globals hold the typed text as is, not encrypted
                ' values.
                gOldPasswd = Me.ctxtOldPassword.Text
                gNewPasswd = Me.ctxtNewPassword.Text
                success = connTest.LD_Connect("<username>", "<password>" _
                                                , gConnKeys(0), txerrmSg, "")
                'Close the current connectionTest.
                If connTest.gConnectionOpen.State = ConnectionState.Open Then connTest.gConnectionOpen.Close()

                Call up_update_login_audit()

                commonfunction = Nothing
                connTest = Nothing
                ' Closing is allowed from here on. On success the new password becomes gPassword
                ' and the form closes; on failure only the new and confirm boxes are cleared.
                validate2 = True
                If change Then
                    gPassword = gNewPasswd
                    Me.Close()
                Else
                    Me.ctxtConfirmPassword.Text = ""
                    Me.ctxtNewPassword.Text = ""
                End If
            End If


        Catch ex As Exception
            Dim errObject As Object = ex
            ShowErrorMessage(errObject, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        ' This must come before Me.Close, or FormClosing would cancel the close.
        validate2 = True

        ' Menu and control-panel entries are re-enabled as the form goes away.
        FrmMainMenu.mnucompparameter.Enabled = True
        FrmMainMenu.mnCompany.Enabled = True
        FrmMainMenu.mnumandatory.Enabled = True
        FrmMainMenu.mnuResetDisplay.Enabled = True
        FrmMainMenu.mnuChgPassword.Enabled = True
        FrmControlPanel.BtnChgPsw.Enabled = True
        commonfunction = Nothing

        GC.Collect()
        GC.SuppressFinalize(Me)
        Dispose(True)
        Me.Close()
        'Close the current connection.
        gConnection.gcConn.Dispose()
    End Sub

    Private Sub FrmChangePswd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 opens the form's topic in the compiled help file beside the executable.
        If e.KeyCode = Keys.F1 Then
            Help.ShowHelp(Me, Application.StartupPath & "\RMT_Help.chm", HelpNavigator.TopicId, "8259")
        End If
    End Sub

    Private Sub FrmChangePswd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The window's close button is disabled, so Exit is the normal way out; profile mode
        ' centres the form, otherwise it sits at the top left.
        commonfunction.LD_DisableCloseButton(Me.Handle)
        If gUserMngProfileFlag = True Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Top = 0
            Me.Left = 0
        End If
    End Sub
  
    ''' <summary>
    ''' Sends the user and both passwords as "name=value" strings, using the current global
    ''' credentials. The first two characters of the reply are a status code and the rest is the
    ''' message shown to the user; a reply of "00" plus a message sets change to True and shows that
    ''' message.
    ''' </summary>
    Private Sub up_update_login_audit()
        Dim txSqlstring As String = ""
        Dim parameters As ArrayList = New ArrayList
        Try


            Dim index As Integer = parameters.Add("Application Name=POphs")
            Dim index2 As Integer = parameters.Add("Client Info=" & mcuserid)
            Dim index3 As Integer = parameters.Add("Change PWD-Field2=" & Me.ctxtOldPassword.Text.Trim)
            Dim index4 As Integer = parameters.Add("Change PWD-Field3= " & Me.ctxtNewPassword.Text)
            txSqlstring = CommonFunctions.gc_userinterface.ExecuteCommand("sp_LDAccess_UpdateChangePwd", parameters, gUsername, gPassword, gConnKeys(0), 1)

            ' A reply shorter than two characters makes Substring throw; the Catch below shows it,
            ' and change keeps its earlier value.
            If txSqlstring.Substring(0, 2) <> "00" Then
                Dim result As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(txSqlstring.Substring(2), " Exiting the System" & Me.Text, MessageBoxButtons.OK)
                change = False
            Else
                ' The password change is recorded only when the procedure reports success.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.PasswordChange, FrmMainMenu.mnuChgPassword)
                Dim result1 As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(txSqlstring.Substring(2), " Exiting the System" & Me.Text, MessageBoxButtons.OK)
                change = True
                parameters.Clear()
            End If
        Catch ex As Exception
            Dim errObject As Object = ex
            ShowErrorMessage(errObject, Me)
        End Try
    End Sub

    Private Sub FrmChangePswd_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' When maximised, the main-menu logo and motto controls are pushed behind this form.
        If (Me.WindowState = FormWindowState.Maximized) Then
            FrmMainMenu.PicApexLogo.SendToBack()
            FrmMainMenu.PnlCntrApexlogo.SendToBack()
            FrmMainMenu.lblapexMoto.SendToBack()
            FrmMainMenu.PnlApexMoto.SendToBack()
        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then

        End If

    End Sub

    ''' <summary>
    ''' A single handler for all three boxes chooses the help topic by the sender's Name, and under
    ''' Option Compare Text the name match ignores case.
    ''' </summary>
    Private Sub ctxtOldPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtOldPassword.KeyDown, ctxtNewPassword.KeyDown, ctxtConfirmPassword.KeyDown
        If e.KeyCode = Keys.F1 Then
            Dim textboxname As Object = sender.Name()

            If textboxname = "ctxtOldPassword" Then
                Help.ShowHelp(Me, Application.StartupPath & "\RMT_Help.chm", HelpNavigator.TopicId, "LOGON_WS_CHANGEPWD")
            ElseIf textboxname = "ctxtNewPassword" Then
                Help.ShowHelp(Me, Application.StartupPath & "\RMT_Help.chm", HelpNavigator.TopicId, "CHANG_PWD_CHANGEPWD")
            ElseIf textboxname = "ctxtConfirmPassword" Then
                Help.ShowHelp(Me, Application.StartupPath & "\RMT_Help.chm", HelpNavigator.TopicId, "CHANG_PWD_CONFIRM")
            End If
        End If
    End Sub
    Private Sub ctxtNewPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtNewPassword.Validating
        ' An empty box is not checked here; the click handler deals with it.
        If ctxtNewPassword.Text.Trim = "" Then
            Exit Sub
        End If
        ' In the stricter mode, rules are skipped when security flag 16 is neither "U" nor "I", or
        ' when AD authentication is "ON".
        If mbvalidatepass Then
            If (gUserSecurityProfileFlags(16) <> "U" And gUserSecurityProfileFlags(16) <> "I") Or gUserSecurityProfileFlags(16) = "B" Or gAD_Auth_OnOFF = "ON" Then
                Exit Sub
            End If
        End If
        Dim lvalidatepassword As New clsValidate
        ' The mode is "LDComplexValidation" for forced changes and "ON" otherwise. A failure
        ' returns focus here and cancels the event.
        If lvalidatepassword.validatepassword(gUsername, ctxtNewPassword.Text.Trim, IIf(mbvalidatepass = True, "LDComplexValidation", "ON"), Nothing) = False Then
            Me.ctxtNewPassword.Focus()
            e.Cancel = True
        End If
    End Sub

End Class
