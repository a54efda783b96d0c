' Lets a user change their password in one of two modes, chosen by generalmodule.pPasswordExpired.
' cmdChange_Click checks the entries and opens and closes connections with the needed credentials.
' It then calls Changepassword, which runs a stored procedure and records the outcome in
' mbchanged. The click handler reads that flag to update the session password and to decide
' whether to clear the boxes or close. FormClosing cancels every close until IsExiting is set, and
' Load disables the window's close button, so the form closes through cmdExit or the expired-mode
' path.
Option Compare Text

Public Class FrmChangePswd
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Declarations"

    ' The designer's fields, joined from the other designer (FrmChangePswd.designer.vb): this version's
    ' designer, FrmChangePswd.2.Designer.vb, builds these controls but does not declare them.
    Private components As System.ComponentModel.IContainer
    Friend WithEvents ctxtOldPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmdChange As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtNewPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblNORBENOCityName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtConfirmPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DxErrorProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider1 As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grpChangePassword As DevExpress.XtraEditors.GroupControl

    ''' <summary>
    ''' Used only to test the old password by logging on with it; the connection is closed straight
    ''' after.
    ''' </summary>
    Private clsconnect As LDconnection
    Private moLdcommFunc As New LDcommonFunctions
    ''' <summary>
    ''' Gate read by FormClosing. It is set by cmdExit and by every expired-mode attempt, never by
    ''' the normal path.
    ''' </summary>
    Private IsExiting As Boolean
    ''' <summary>
    ''' Reset and then set by Changepassword, and read by cmdChange_Click right after that call
    ''' returns.
    ''' </summary>
    Private mbchanged As Boolean = False
    Public mbvalidatepass As Boolean = False
    ''' <summary>
    ''' Taken from generalmodule.gcUserId when the form is constructed, and reassigned only in the
    ''' non-expired branch of cmdChange_Click.
    ''' </summary>
    Public mcuserid As String = generalmodule.gcUserId
#End Region

#Region "Form Events"
    Private Sub FrmChangePswd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Blocks a close unless this form set IsExiting first.
        If IsExiting = False Then e.Cancel = True
    End Sub

    Private Sub cmdChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChange.Click
        Try


            Dim ltmpDtRedr As String = ""
            Dim lcErrStr As String = ""
            Dim loll As String = ""
            Dim connectobj As New LDconnection

            clsconnect = New LDconnection
            ' In expired mode this logon check is skipped, so the old password reaches only the
            ' stored procedure.
            If generalmodule.pPasswordExpired = False Then
                ltmpDtRedr = clsconnect.LD_Connect(generalmodule.gcUserId, ctxtOldPassword.Text, generalmodule.gcDataString(0), lcErrStr)
                If clsconnect.gConnectionOpen IsNot Nothing AndAlso clsconnect.gConnectionOpen.State = ConnectionState.Open Then
                    clsconnect.gConnectionOpen.Close()
                End If

                ' Any error string other than 99 stops the change, clears the old box and shows
                ' that string.
                If lcErrStr <> "99" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcErrStr, Me.Text)
                    ctxtOldPassword.Text = String.Empty
                    ctxtOldPassword.Focus()
                    Exit Sub

                End If
            End If




            ' In normal mode an empty old password has already failed the logon above, so this
            ' check mainly matters in expired mode.
            If ctxtOldPassword.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Old Password Cannot be Empty", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtOldPassword.Focus()
                Exit Sub

            End If

            ' Option Compare Text makes this comparison ignore case, as the logons do. Neither side
            ' is trimmed, since Changepassword sends the new box's text exactly as typed.
            If ctxtConfirmPassword.Text <> ctxtNewPassword.Text Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Confirm Password does not Match New Password", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtConfirmPassword.Focus()
                Exit Sub

            End If

            If generalmodule.pPasswordExpired = False Then
                ' Changepassword sends this trimmed, upper-cased id as its icoption value.
                mcuserid = UCase(Trim(gcUserId))

                poldpsw = ctxtOldPassword.Text
                pnewpsw = ctxtNewPassword.Text
                connectobj.LD_Connect(gcUserId, gcUserPass, gcDataString(0), lcErrStr)

                If connectobj.gConnectionOpen.State = ConnectionState.Open Then
                    connectobj.gConnectionOpen.Close()
                End If
                Call Changepassword()


                ' Logs on again with the new password, whatever the result of Changepassword.
                connectobj.LD_Connect(gcUserId, pnewpsw, gcDataString(0), lcErrStr)
                ' The session password is replaced only if the change succeeded and the old
                ' password typed matches it, ignoring case.
                If mbchanged = True AndAlso UCase(poldpsw) = UCase(gcUserPass) Then
                    gcUserPass = pnewpsw
                End If

                connectobj.gConnectionOpen.Close()
                cmdExit.Focus()

                ' -- clear the entries instead of exiting
                ctxtConfirmPassword.Text = ""
                ctxtNewPassword.Text = ""
                ctxtOldPassword.Text = ""

            Else
                ' With mbvalidatepass False, the session credentials are switched to the ALTERPSW
                ' account before the procedure runs. mcuserid is not touched here, so it keeps the
                ' id captured at construction.
                If mbvalidatepass = False Then
                    gcUserId = "ALTERPSW"
                    gcUserPass = "<ALTERPSW_ACCOUNT_PASSWORD>"
                End If

                poldpsw = ctxtOldPassword.Text
                pnewpsw = ctxtNewPassword.Text
                connectobj.LD_Connect("ALTERPSW", "<ALTERPSW_ACCOUNT_PASSWORD>", gcDataString(0), lcErrStr)




                If connectobj.gConnectionOpen.State = ConnectionState.Open Then
                    connectobj.gConnectionOpen.Close()
                End If


                Call Changepassword()
                moLdcommFunc = Nothing
                connectobj = Nothing
                ' Set whatever the outcome, so after any attempt in this mode FormClosing no
                ' longer blocks a close.
                IsExiting = True
                ' A failure leaves the old password in its box and clears only the new and confirm
                ' boxes.
                If mbchanged = True Then
                    gcUserPass = pnewpsw


                    Me.Close()
                Else

                    ' -- clear the entries instead of exiting
                    ctxtConfirmPassword.Text = ""
                    ctxtNewPassword.Text = ""
                End If

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        IsExiting = True
        ' Re-enables the menu and quick-launch entries before closing.
        frmMenu.mnucompparameter.Enabled = True
        frmMenu.mnCompany.Enabled = True
        frmMenu.mnumandatory.Enabled = True
        frmMenu.mnuResetDisplay.Enabled = True
        frmMenu.mnuChgPassword.Enabled = True
        frmQuickLaunch.BtnChgPsw.Enabled = True
        moLdcommFunc = Nothing
        Me.Close()
    End Sub

    Private Sub FrmChangePswd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & _
                                                                          "\" & "ZENSATRO.chm", HelpNavigator.TopicId, "2883")

    End Sub

    Private Sub FrmChangePswd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Together with the FormClosing handler, this leaves cmdExit as the user's way out.
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        If generalmodule.pPasswordExpired = True Then
            Me.StartPosition = FormStartPosition.CenterScreen
        Else
            Me.Top = 0
            Me.Left = 0
        End If
    End Sub

    Private Sub FrmChangePswd_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' When the form is maximised, the menu form's logo and motto controls are pushed behind
        ' it.
        If Me.WindowState = FormWindowState.Maximized Then

            frmMenu.PicApexLogo.SendToBack()
            frmMenu.PnlCntrApexlogo.SendToBack()
            frmMenu.lblapexMoto.SendToBack()
            frmMenu.PnlApexMoto.SendToBack()

        ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
        End If
    End Sub

#End Region

#Region "Control Events"

    Private Sub ctxtOldPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctxtOldPassword.KeyDown, ctxtNewPassword.KeyDown, ctxtConfirmPassword.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' Late-bound lookup by control name. A renamed box would match no case, and F1 would
            ' then do nothing.
            Select Case sender.name
                Case "ctxtOldPassword"
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\" & "ZENSATRO.chm", HelpNavigator.TopicId, "1065")
                Case "ctxtNewPassword"
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\" & "ZENSATRO.chm", HelpNavigator.TopicId, "1066")
                Case "ctxtConfirmPassword"
                    System.Windows.Forms.Help.ShowHelp(Me, Application.StartupPath & "\" & "ZENSATRO.chm", HelpNavigator.TopicId, "1067")
            End Select
        End If
    End Sub

#End Region

#Region "User defined Functions"
    Private Sub Changepassword()
        ' --- password rules are validated in clsValidate.validatepassword
        Dim lcerror As String = ""
        mbchanged = False

        ' Each entry joins a parameter name, two letter fields and a value with ¥. The result
        ' entry carries no value.
        Dim arParms As New ArrayList
        Try

            arParms.Add("oresult¥O¥C¥")
            arParms.Add("icoption¥I¥C¥" & mcuserid)
            ' The old password is trimmed here but not in the logon at the top of cmdChange_Click.
            ' The new password is sent untrimmed, matching what cmdChange_Click compares and
            ' stores.
            arParms.Add("icOldpassword¥I¥C¥" & ctxtOldPassword.Text.Trim)
            arParms.Add("icNewpassword¥I¥C¥" & ctxtNewPassword.Text)

            ' Runs under the current generalmodule credentials, which are the ALTERPSW account
            ' when the expired branch switched them.
            Dim STMPRETN As String = LD_ExecProcedure("ZENSATRO.Sp_changepassword", arParms,
                        generalmodule.gcUserId, generalmodule.gcUserPass, generalmodule.gcDataString(0), 1L)
            ' The first two characters are a status code and the rest is the message shown either
            ' way. For example, "99" followed by text counts as success: it is audited, its text
            ' is shown and mbchanged is set to True. A reply shorter than two characters makes
            ' Substring throw; CatchOperations handles it and mbchanged stays False.
            If STMPRETN.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(STMPRETN.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                mbchanged = False
                Exit Sub
            Else
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.PasswordChange, frmMenu.mnuChgPassword)
                DevExpress.XtraEditors.XtraMessageBox.Show(STMPRETN.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                mbchanged = True
            End If

            Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtNewPassword_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtNewPassword.Validating
        ' An empty box is left to pass here. The old-password and match checks in cmdChange_Click
        ' come later.
        If ctxtNewPassword.Text.Trim = "" Then Exit Sub
        If mbvalidatepass = True Then
            ' Checks are skipped for company code "0033", when gcusergrpsecurity is "N", or for
            ' any code other than "0002" and "0022". For example, code "0002" with security "Y"
            ' makes every part False, so validation runs. And/Or evaluate every operand.
            If ((gCompanyinfo(16) <> "0002" And gCompanyinfo(16) <> "0022") Or gCompanyinfo(16) = "0033") Or gcusergrpsecurity = "N" Then
                Exit Sub
            End If
        End If
        Dim logvalidate2 As New clsValidate
        ' mbvalidatepass is passed as "Y" or "N". A failed check cancels validation, so focus
        ' stays in the new-password box.
        If Not logvalidate2.validatepassword(gcUserId, ctxtNewPassword.Text.Trim, IIf(mbvalidatepass = True, "Y", "N"), Nothing) Then
            e.Cancel = True
            ctxtNewPassword.Focus()
            Exit Sub
        End If

        Exit Sub


    End Sub

#End Region


End Class
