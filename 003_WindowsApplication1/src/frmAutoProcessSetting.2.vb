' A settings form that loads the single auto-process settings row (export flags and exchange or
' depository login details) into its controls, and lets the user edit them and change the BSE
' password. Load locks every control and fills them from the database row, and Edit unlocks them.
' mstrEditHeader holds the sEdit text until Edit sets it to the sSave text, and the password
' change is refused while it still holds sEdit. The password controls stay disabled after Edit
' until the change-password checkbox turns them on. Option Compare Text makes every string "=" and
' "<>" in the file case-insensitive.
Option Compare Text

Imports System.Environment
Imports DevExpress.XtraEditors.Controls
Imports System.IO.Compression
Imports Microsoft.VisualBasic.Logging
Imports DevExpress.DXperience.Demos
Imports DevExpress.Utils
Imports Renci.SshNet
Imports CCMService.Entity
Imports System.Runtime.Serialization.Formatters.Binary
Imports DevExpress.XtraEditors
Imports DevExpress.Utils.Frames
Imports System.ServiceModel
Imports System.Xml.Serialization
Imports System.Net.WebSockets
Imports System.Net.WebRequestMethods
Imports System.Net.Http
Imports System.Text.Json
Imports System.Net.Mail
Imports System.Net.Mime.MediaTypeNames
Imports Application = System.Windows.Forms.Application
Imports System.Security.Cryptography
Imports System.Net.Security
Imports System.Security.Cryptography.X509Certificates

Partial Public Class frmAutoProcessSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub GroupControl3_Paint(sender As Object, e As PaintEventArgs) Handles GroupControl3.Paint

    End Sub

    ''' <summary>
    ''' Closing, including by Escape or Me.Close, is cancelled while mformLoadStatus is False.
    ''' </summary>
    Private Sub LD_DataFarm1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If mformLoadStatus = False Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' This handler sees keys pressed in child controls only because Load sets KeyPreview to True.
    ''' </summary>
    Private Sub LD_DataFarm1_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Answering No keeps the form open; any other answer falls through to Me.Close, which
            ' FormClosing can still cancel.
            If (clsPublic.ShowMessage(GetResourceByKey(MsgConstants.sExit), Nothing, MessageBoxButtons.YesNo, MessageBoxIcon.Question, Me) = System.Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Controls are disabled before the data is bound, so the user sees the values read-only until
    ''' Edit is clicked.
    ''' </summary>
    Private Sub frmDefaultTransCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        ' Setting the header to the sEdit text marks view mode, which cmdChangePasswordBSE_Click
        ' checks to refuse a password change before Edit.
        mstrEditHeader = GetResourceByKey(MsgConstants.sEdit)
        LD_DisableCloseButton(Me.Handle)
        LD_EnableChange(Me, False)
        cmdEdit.Enabled = True
        cmdSave.Enabled = False
        cmdExit.Enabled = True
        BindAutoProcessSetting()
    End Sub

    ''' <summary>
    ''' The query text comes from getAutoProcessAccount for the current company and client and runs
    ''' on the client's connection. Only the first row is read, and a Nothing or empty result leaves
    ''' every control unchanged.
    ''' </summary>
    Private Sub BindAutoProcessSetting()

        Dim sSQL As String = ""

        Dim dt As New DataTable

        sSQL = objclsAutoProcessAccount.getAutoProcessAccount(mstrCompCode, 1, "", "", "", "", "", "", "", "", "", gstrClientCode)
        dt = GetDatatable(sSQL, gstrClientCode)
        If dt IsNot Nothing Then
            If dt.Rows.Count > 0 Then
                ' Flag columns hold "Y" for on; with text comparison "y" also checks the box, and
                ' any other value, including an empty one, clears it.
                chkclientverifyFlag.Checked = IIf(dt.Rows(0)("sclientverifyflag").ToString = "Y", True, False)
                chkCDSLExport.Checked = IIf(dt.Rows(0)("scdslexportflag").ToString = "Y", True, False)
                chkNSDLExport.Checked = IIf(dt.Rows(0)("snsdlexportflag").ToString = "Y", True, False)
                chkUCCExportflag.Checked = IIf(dt.Rows(0)("succexportflag").ToString = "Y", True, False)
                chkClientTransmit.Checked = IIf(dt.Rows(0)("sNDMLTransmitFlag").ToString = "Y", True, False)
                chkNDMLKRAExport.Checked = IIf(dt.Rows(0)("sNDMLKRAExportFlag").ToString = "Y", True, False)
                chkCVLKraFlag.Checked = IIf(dt.Rows(0)("scvlexportflag").ToString = "Y", True, False)
                ' Text columns are trimmed so padded database values do not carry trailing spaces
                ' into the edit boxes.
                ctxtBSEUploadUrl.Text = dt.Rows(0)("sbsetransmiturl").ToString.Trim
                ctxtBSEUserID.Text = dt.Rows(0)("sBseUserId").ToString.Trim
                ctxtBSEPassword.Text = dt.Rows(0)("sBsePassword").ToString.Trim
                ctxtBSEMemberCode.Text = dt.Rows(0)("sBseSubscriberNo").ToString.Trim
                ctxtBSERSAKey.Text = dt.Rows(0)("sBseRSAKey").ToString.Trim
                ctxtNSEUploadURL.Text = dt.Rows(0)("sNseUploadURL").ToString.Trim()
                ctxtNSEAuthURL.Text = dt.Rows(0)("sNseAuthURL").ToString.Trim
                ctxtNSEMemberID.Text = dt.Rows(0)("sNseMemberId").ToString.Trim
                ctxtNSEPassword.Text = dt.Rows(0)("sNsePassword").ToString.Trim
                ctxtCDSLUploadURL.Text = dt.Rows(0)("sCDSLUploadURL").ToString.Trim
                ctxtCDSLUserId.Text = dt.Rows(0)("sCDSLUserId").ToString.Trim
                ctxtCDSLPassword.Text = dt.Rows(0)("sCDSLpassword").ToString.Trim
                ctxtCDSLEncryptKey.Text = dt.Rows(0)("sCDSLEncryptKey").ToString.Trim
                chkCDSLDigiSign.Checked = IIf(dt.Rows(0)("sCDSLEncryptFlag").ToString = "Y", True, False)
                ctxtCDSLCerSerialNo.Text = dt.Rows(0)("sCDSLCerSerialNo").ToString.Trim
                ctxtndmluserid.Text = dt.Rows(0)("shi_userid").ToString.Trim
                ctxtndmlPassword.Text = dt.Rows(0)("shi_pswd").ToString.Trim
                ctxtndmlpasskey.Text = dt.Rows(0)("shi_passkey").ToString.Trim
                ctxtCVLUserID.Text = dt.Rows(0)("scvlfintech_userid").ToString.Trim
                ctxtCVLpswd.Text = dt.Rows(0)("scvlfintech_pswd").ToString.Trim
                ctxtCVLPasskey.Text = dt.Rows(0)("scvlfintech_passkey").ToString.Trim
                ctxtBSEMUploadURL.Text = dt.Rows(0)("sbsembitransmiturl").ToString.Trim
                ctxtBSEMMemberCode.Text = dt.Rows(0)("sBseMembercode").ToString.Trim
                ctxtBSEMPassword.Text = dt.Rows(0)("sBseMPassword").ToString.Trim
                ctxtBSEMUserId.Text = dt.Rows(0)("sBseMUserId").ToString.Trim
            End If
        End If
    End Sub

    ''' <summary>
    ''' The new password goes to BSE only after three local checks: both boxes are filled and the
    ''' old password matches the stored one.
    ''' </summary>
    Private Sub cmdChangePasswordBSE_Click(sender As Object, e As EventArgs) Handles btnChangePassword.Click
        Try
            ' While the header still reads the sEdit text, Edit has not been clicked, so the click
            ' does nothing.
            If mstrEditHeader = GetResourceByKey(MsgConstants.sEdit) Then
                Exit Sub
            End If
            If ctxtOldPassword.Text.Trim = "" Then
                Dim hf As DialogResult = XtraMessageBox.Show(GetResourceByKey(MsgConstants.sPasswordOldPasswordCannotBeNull), Me.Text)
                Exit Sub
            End If
            If ctxtNewPassword.Text.Trim = "" Then
                XtraMessageBox.Show(GetResourceByKey(MsgConstants.sPasswordNewPasswordCannotBeNull), Me.Text)
                Exit Sub
            End If
            If ctxtOldPassword.Text.Trim <> ctxtBSEPassword.Text.Trim Then
                XtraMessageBox.Show(GetResourceByKey(MsgConstants.sPasswordPasswordIsIncorrect), Me.Text)
                Exit Sub
            End If
            ' The inputs and button are locked before the remote call, so a second click cannot
            ' send another request. They stay locked afterwards until the checkbox is toggled.
            ctxtOldPassword.Enabled = False
            ctxtNewPassword.Enabled = False
            btnChangePassword.Enabled = False
            Dim obj As New frmAutoProcessAccount
            Dim dt As New DataTable
            ' The call returns a table whose first row carries ReturnCode and ReturnMessage. An
            ' empty table shows no message at all.
            dt = obj.changeBSEPassword(ctxtBSEUploadUrl.Text.Trim, ctxtBSEUserID.Text, ctxtOldPassword.Text, ctxtNewPassword.Text, ctxtBSERSAKey.Text, ctxtBSEMemberCode.Text)
            If dt.Rows.Count > 0 Then
                Dim sReturnCode As String = dt.Rows(0)("ReturnCode").ToString.Trim
                Dim sReturnMessage As String = dt.Rows(0)("ReturnMessage").ToString.Trim
                ' Only a ReturnCode equal to LD_SQLFilter(0) counts as success. Only the on-form
                ' BSE password field takes the new value here.
                If sReturnCode = LD_SQLFilter(0) Then
                    ctxtBSEPassword.Text = ctxtNewPassword.Text
                    Dim hf As DialogResult = XtraMessageBox.Show(GetResourceByKey(MsgConstants.sPasswordChangedSuccessfullyAndUpdatedWithBSE), Me.Text)
                Else
                    ' On failure, BSE's own ReturnMessage is shown without the form title.
                    Dim hf As DialogResult = XtraMessageBox.Show(dt.Rows(0)("ReturnMessage").ToString.Trim)
                End If
            End If
        Catch ex As Exception
            LD_HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Its signature matches a remote certificate validation callback. It returns True only when
    ''' SslPolicyErrors is None, so any chain or name error rejects the certificate.
    ''' </summary>
    Public Function AcceptAllCertifications(ByVal sender As Object, ByVal certification As X509Certificate, ByVal chain As X509Chain, ByVal sslPolicyErrors As SslPolicyErrors) As Boolean
        If sslPolicyErrors = System.Net.Security.SslPolicyErrors.None Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The rights check runs before the Try, so a user without Edit rights leaves the form
    ''' untouched.
    ''' </summary>
    Private Sub cmdEdit_Click(sender As Object, e As EventArgs) Handles cmdEdit.Click
        Dim sFormName As String = GetResourceByKey(MsgConstants.frmText)
        Dim sFieldName As String = GetResourceByKey(MsgConstants.sEdit)
        If LD_CheckFormRights(sFormName, sFieldName) = False Then
            Exit Sub
        End If
        Try
            ' Switching the header to the sSave text is what later allows
            ' cmdChangePasswordBSE_Click to proceed.
            mstrEditHeader = GetResourceByKey(MsgConstants.sSave)
            LD_EnableChange(Me, True)
            cmdEdit.Enabled = False
            cmdSave.Enabled = True
            cmdExit.Enabled = False
            ' LD_EnableChange has just enabled every control, so the password controls are
            ' switched off again. Only chkchangeBSEpsw turns them back on.
            ctxtOldPassword.Enabled = False
            ctxtNewPassword.Enabled = False
            btnChangePassword.Enabled = False
            ' The edit is recorded against the main menu entry for this form.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Edit, My.Forms.frmMain.mnuAutoProcessSetting)
        Catch ex As Exception
            LD_HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The three password-change controls follow the checkbox exactly, and unchecking it locks them
    ''' again whatever their state.
    ''' </summary>
    Private Sub chkchangeBSEpsw_CheckedChanged(sender As Object, e As EventArgs) Handles chkchangeBSEpsw.CheckedChanged
        ctxtOldPassword.Enabled = chkchangeBSEpsw.Checked
        ctxtNewPassword.Enabled = chkchangeBSEpsw.Checked
        btnChangePassword.Enabled = chkchangeBSEpsw.Checked
    End Sub
End Class
