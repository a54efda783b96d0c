' Builds one UPDATE of ZENSATRO_SETTING per form control and sends the whole batch, headed by a
' BEGIN entry, in a single call to objpayout.CallProcedure_1. Checkboxes are stored as Y or N, and
' text boxes are stored trimmed with their quotes doubled by SqlLiteralText. A reply starting with
' "0~" counts as success: the form then goes back to read-only through cmdEditMode, which resets
' the buttons and the change flag and calls SetSetting last. The exit handler asks for
' confirmation, re-enables the menu entry, records the exit and closes the form.
Option Compare Text

Imports System.Data.OracleClient
Imports Renci.SshNet
Imports CCMService
Imports System.IO.Compression
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports System.Data.SqlClient
Imports CCMService.Common
Imports Newtonsoft.Json
Imports System.Net.Http
Imports ZENSATROClient
Imports System.Windows.Forms
Imports System.Diagnostics.CodeAnalysis

Partial Public Class frmAutoProcessSetting

    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"
    ''''''''''''''''''''''' VARIABLES  DECLARATION'''''''''''''''''''''''''''''
    Private mobjCommond As LDcommonFunctions
    ''' <summary>
    ''' Set to "MDL_N" by cmdEditMode after each successful save.
    ''' </summary>
    Private mstrChangeFlag As String
    ''' <summary>
    ''' Becomes True only in cmdExit_Click, after the user answers Yes and just before Close is
    ''' called.
    ''' </summary>
    Private mblnCloseStatus As Boolean

#End Region

#Region "Event"

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Statements go to the procedure in the order they are added here, with "BEGIN" as the
            ' first element.
            Dim cmd As New ArrayList()
            Dim str As String
            With cmd
                .Add("BEGIN")
                ' IIf returns Object, and the concatenation turns it into text, so a ticked box
                ' stores 'Y' and a clear one stores 'N'.
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & IIf(Me.chkclientverifyFlag.Checked = True, "Y", "N") & "' WHERE SETTING_NAME ='clientverifyFlag';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & IIf(Me.chkCDSLExport.Checked = True, "Y", "N") & "' WHERE SETTING_NAME ='CDSLExportflag';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & IIf(Me.chkNSDLExport.Checked = True, "Y", "N") & "' WHERE SETTING_NAME ='NSDLExportflag';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & IIf(Me.chkUCCExportflag.Checked = True, "Y", "N") & "' WHERE SETTING_NAME ='UCCExportflag';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & IIf(Me.chkClientTransmit.Checked = True, "Y", "N") & "' WHERE SETTING_NAME ='CLIENTTRANSMIT';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & IIf(Me.chkNDMLKRAExport.Checked = True, "Y", "N") & "' WHERE SETTING_NAME ='NDMLKRAExportFlag';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & IIf(Me.chkCVLKraFlag.Checked = True, "Y", "N") & "' WHERE SETTING_NAME ='CVLExportflag';")

                ' Text is trimmed before quotes are doubled, so a box holding " ab'c " is stored
                ' as the literal 'ab''c'.
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtBSEUploadUrl.Text.Trim) & "' WHERE SETTING_NAME ='UploadUrl';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtBSEUserID.Text.Trim) & "' WHERE SETTING_NAME ='UserID';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtBSEPassword.Text.Trim) & "' WHERE SETTING_NAME ='Password';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtBSEMemberCode.Text.Trim) & "' WHERE SETTING_NAME ='MemberCode';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtBSERSAKey.Text.Trim) & "' WHERE SETTING_NAME ='RSAKey';")

                ' Each UPDATE matches on SETTING_NAME. A name with no row in ZENSATRO_SETTING
                ' changes nothing and raises no error, so a new setting needs its row first.
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtNSEUploadURL.Text.Trim) & "' WHERE SETTING_NAME ='NSEUploadURL';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtNSEAuthURL.Text.Trim) & "' WHERE SETTING_NAME ='NSEAuthURL';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtNSEMemberID.Text.Trim) & "' WHERE SETTING_NAME ='NSEUserId';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtNSEPassword.Text.Trim) & "' WHERE SETTING_NAME ='NSEPassword';")

                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtCDSLUploadURL.Text.Trim) & "' WHERE SETTING_NAME ='CDSLUploadURL';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtCDSLUserId.Text.Trim) & "' WHERE SETTING_NAME ='CDSLUserId';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtCDSLPassword.Text.Trim) & "' WHERE SETTING_NAME ='CDSLPassword';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtCDSLEncryptKey.Text.Trim) & "' WHERE SETTING_NAME ='CDSLEncryptKey';")

                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & IIf(Me.chkCDSLDigiSign.Checked = True, "Y", "N") & "' WHERE SETTING_NAME ='CDSLdigitalSignature';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtCDSLCerSerialNo.Text.Trim) & "' WHERE SETTING_NAME ='CDSLCertSerialNo';")

                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtndmluserid.Text.Trim) & "' WHERE SETTING_NAME ='NDMLUserId';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtndmlPassword.Text.Trim) & "' WHERE SETTING_NAME ='NDMLUserPass';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtndmlpasskey.Text.Trim) & "' WHERE SETTING_NAME ='NDMLPassKey';")

                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtCVLUserID.Text.Trim) & "' WHERE SETTING_NAME ='CVLUserId';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtCVLpswd.Text.Trim) & "' WHERE SETTING_NAME ='CVLPswd';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtCVLPasskey.Text.Trim) & "' WHERE SETTING_NAME ='CVLPassKey';")

                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtBSEMUploadURL.Text.Trim) & "' WHERE SETTING_NAME ='BSEMUploadURL';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtBSEMUserId.Text.Trim) & "' WHERE SETTING_NAME ='BSEMUserId';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtBSEMPassword.Text.Trim) & "' WHERE SETTING_NAME ='BSEMPassword';")
                .Add("UPDATE ZENSATRO_SETTING SET SETTING_VALUE ='" & SqlLiteralText(Me.ctxtBSEMMemberCode.Text.Trim) & "' WHERE SETTING_NAME ='BSEMMemberCode';")
            End With
            ' All the statements go in one call, and only the returned string tells the code
            ' whether the save worked.
            str = objpayout.CallProcedure_1("PKG_LD_CCM.SP_START_TRANSACTION", cmd, ServerName, UserName, Password(0), 1L)

            ' Anything other than a leading "0~" counts as failure, and the rest of the reply is
            ' shown. A reply shorter than two characters makes Substring throw, which the Catch
            ' below reports through ShowError.
            If str.Substring(0, 2) <> "0~" Then
                XtraMessageBox.Show(str.Substring(2), Text)
                Exit Sub
            End If

            ' The success message drops the two-character prefix too, so a reply of "0~Saved"
            ' shows "Saved".
            XtraMessageBox.Show(str.Substring(2), Text)

            '' loading Data...
            cmdEditMode()

            ' Runs only after success, because the failure branch leaves through Exit Sub before
            ' this point.
            cmd.Clear()
        Catch ex As Exception
            ShowError(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Puts the form back into read-only mode after a save, with only Edit and Exit enabled.
    ''' SetSetting is called last, after the buttons and the flag are set.
    ''' </summary>
    Private Sub cmdEditMode()
        mobjCommond.LD_DisableCloseButton(Me.Handle)
        mobjCommond.LD_EnableChange(Me, False)
        Me.cmdEdit.Enabled = True
        Me.cmdSave.Enabled = False
        Me.cmdExit.Enabled = True
        mstrChangeFlag = "MDL_N"


        SetSetting()
    End Sub

    ''' <summary>
    ''' Doubling each single quote keeps the value inside its quoted SQL literal, so "a'b" becomes
    ''' "a''b". Nothing gives an empty string.
    ''' </summary>
    Private Shared Function SqlLiteralText(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Replace("'", "''")
    End Function

    Private Sub cmdExit_Click(sender As System.Object, e As System.EventArgs) Handles cmdExit.Click
        ' Only a Yes answer does anything here; No leaves the form open and its fields unchanged.
        If XtraMessageBox.Show("R u sure want to close this form", "ZENSATRO-" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mblnCloseStatus = True
            ' The menu entry is re-enabled and the exit is recorded before Close runs.
            frmMain.mnuAutoProcessSetting.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMain.mnuAutoProcessSetting)
            Me.Close()
        End If
    End Sub
#End Region

End Class
