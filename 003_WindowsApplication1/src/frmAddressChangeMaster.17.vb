' Validates a mobile number typed into the client form and switches the address fields on or off.
' When the mobile box loses focus, the number goes through a fixed chain of steps, and each step
' can return early: a format check, a reconfirmation dialog for retail clients, an offer to copy
' it to the NSDL mobile field for NRI accounts, duplicate lookups against other clients, and a
' check for a pending mobile update. Which lookups run depends on the shared screen code
' strAHMain(16), the shared selclientsearchrows value and the shared ClientConnection value. Text
' comparison makes every string test in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.Net.Mail
Imports System.Runtime.Serialization.Formatters.Binary
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.DataProcessing
Imports DevExpress.Export.Xl
Imports DevExpress.Pdf
Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraSpreadsheet
Imports ZENSATRO
Imports ZENSATRO.frmAccountsMain
Imports ZENSATRO.R13_frmClientList

Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


    ''' <summary>
    ''' Runs each time the mobile box is validated. Sender is used late-bound through its Text
    ''' property, the same as ctxtGenMobileNo.Text elsewhere in this handler.
    ''' </summary>
    Private Sub ctxtGenMobileNo_Validating(ByVal Sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtGenMobileNo.Validating
        Try

            ' An empty strMobileValidation turns off every check below, including the duplicate
            ' and pending-update lookups.
            If strMobileValidation = "" Then Exit Sub
            Dim objFunc As New LDcommonFunctions

            If Sender.Text <> "" Then
                ' When LD_MobileCheck rejects the format, focus goes back to the box and no later
                ' step runs. e.Cancel is not set on this path.
                If Not objFunc.LD_MobileCheck(Sender.Text) = True Then
                    Sender.Focus()
                    objFunc = Nothing
                    Exit Sub
                End If
            End If

            ' Only Retail clients, matched in any letter case, have to reconfirm the number. If
            ' frmReconfirmData leaves pbverified False, validation is cancelled so focus stays in
            ' the box.
            If Not ctxtGenMobileNo.Text = "" And currentclientsegment = "Retail" Then
                Dim fv As New frmReconfirmData
                fv.mcoption = "frmclientdetails_mobilevalidation"
                fv.mcvalue = ctxtGenMobileNo.Text.ToString().Trim()
                fv.ShowDialog(Me)
                fv.Dispose()
                If fv.pbverified = False Then
                    e.Cancel = True
                    ctxtGenMobileNo.Focus()
                    Exit Sub
                End If
            End If

            If Not ctxtGenMobileNo.Text.ToString.Trim = "" Then
                ' Only the four listed NRI account types, compared after trimming, get the offer
                ' to copy the number to the NSDL mobile field.
                If ctxtAccountType.Text.Trim = "NRI (NFO)" Or ctxtAccountType.Text.Trim = "NRI (ADV)" Or ctxtAccountType.Text.Trim = "NRI (NRE)" Or ctxtAccountType.Text.Trim = "NRI (NRO)" Then
                    If XtraMessageBox.Show("Do you want to copy this number to NSDL Mobile Number?", Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        ctxtnsdlmobile.Text = ctxtGenMobileNo.Text
                    End If
                End If
            End If


            If strAHMain(16) = strCCMAddressHistory Or strAHMain(16) = strCCMDPHistoryNomination Or strAHMain(16) = strCCMDPHistoryNomineeKYC Or strAHMain(16) = strCCMDPHistoryNomineeGuardian Or strAHMain(16) = strCCMDPHistory Then
                ' The values 1, 3, 5 and 7 are the odd ones. For the listed screen codes,
                ' ReplaceText is called once for each row of dssearchview with that row's
                ' CC_Mobile2 value, and nothing happens when dssearchview is Nothing.
                If selclientsearchrows = 1 Or selclientsearchrows = 3 Or selclientsearchrows = 5 Or selclientsearchrows = 7 Then
                    If dssearchview IsNot Nothing Then
                        Dim intRowCountrowcount1 As Integer = dssearchview.Rows.Count - 1
                        For i2 As Integer = 0 To intRowCountrowcount1
                            ReplaceText(Sender.Text, "", dssearchview.Rows(i2)("CC_Mobile2").ToString())
                        Next
                    End If
                End If
            End If

            ' The duplicate lookup runs only for the listed screen codes. The mode passed to
            ' getDuplicateEmailMobile depends on selclientsearchrows, and exactly one branch runs.
            If strAHMain(16) = strCCMAddressHistoryClient Or strAHMain(16) = strCCMAddressHistory Or strAHMain(16) = strCCMAddressHistoryNomination Or strAHMain(16) = strCCMAddressHistoryNomineeKYC Or strAHMain(16) = strCCMAddressHistoryNomineeKYCGuardian Or strAHMain(16) = strCCMClientIDProof Or strAHMain(16) = strCCMClientWorkProof Or strAHMain(16) = strCCMDeclaration or strAHMain(16) = strIdentityproofexpiry or strAHMain(16) = strIdentityproofreminder or strAHMain(16) = strCCMKYC12A or strAHMain(16) = strCCMAddressHistoryNomineeGuardian or strAHMain(16) = strExpirandocument or strAHMain(16) = strCCMAddressProof or strAHMain(16) = strCCMMobileUpdateLog or strAHMain(16) = strFundmapping Then
                Dim duplicateQuery = ""
                Dim dtduplicateCheck As DataTable
                ' Values 4 to 7 use mode 2. This is the only branch that reads the number from
                ' Sender rather than from ctxtGenMobileNo.
                If selclientsearchrows = 4 Or selclientsearchrows = 5 Or selclientsearchrows = 6 Or selclientsearchrows = 7 Then
                    duplicateQuery = gobjWayToAchieveCommonTask.getDuplicateEmailMobile(gCurrentYear, 2, "frmclientdetails_mobilevalidation", Sender.Text.ToString().Trim(), tblClient, ctxtclientcode.Text.Trim(), clientcode, "", ClientConnection)
                    dtduplicateCheck = gDTQueryOutput(duplicateQuery, ClientConnection)
                    dtduplicateCheck.Dispose()
                    If dtduplicateCheck.Rows.Count > 0 Then
                        ' For any matching rows, the user first sees a notice, then frmdisplaygrid
                        ' listing those rows, then a Yes/No prompt. No puts focus back and ends
                        ' the handler. Yes goes on to the pending-update check. Neither answer
                        ' sets e.Cancel.
                        Dim dr As DialogResult = XtraMessageBox.Show("Mobile Number used for Existing Client's..", "Equity_New " + Text, MessageBoxButtons.OK)
                        Dim fc As New frmdisplaygrid()
                        fc.Text = "Mobile Number for Multiple Clients"
                        fc.grConClient.DataSource = dtduplicateCheck
                        fc.StartPosition = FormStartPosition.CenterParent
                        Dim results As DialogResult = fc.ShowDialog(Me)
                        fc.Dispose()
                        dr = XtraMessageBox.Show("Duplicate Mobile Number, entered. Do you want to edit?", "Equity_New " + Text, MessageBoxButtons.YesNo)
                        If dr = Windows.Forms.DialogResult.No Then
                            ctxtGenMobileNo.Focus()
                            Exit Sub
                        End If
                    End If
                ElseIf selclientsearchrows = 2 Or selclientsearchrows = 3 Or selclientsearchrows = 6 Or selclientsearchrows = 7 Then
                    duplicateQuery = gobjWayToAchieveCommonTask.getDuplicateEmailMobile(gCurrentYear, 3, "frmclientdetails_mobilevalidation", ctxtGenMobileNo.Text.ToString().Trim(), tblClient, ctxtclientcode.Text.Trim(), clientcode, "", ClientConnection)
                    dtduplicateCheck = gDTQueryOutput(duplicateQuery, ClientConnection)
                    dtduplicateCheck.Dispose()
                    ' Unlike the other two branches, this one checks the result for Nothing before
                    ' it reads Rows.
                    If Not IsNothing(dtduplicateCheck) Then
                        If dtduplicateCheck.Rows.Count > 0 Then
                            Dim dr As DialogResult = XtraMessageBox.Show("Mobile Number used for Existing Client's..", "Equity_New " + Text, MessageBoxButtons.OK)
                            Dim fc As New frmdisplaygrid()
                            fc.Text = "Mobile Number for Multiple Clients"
                            fc.grConClient.DataSource = dtduplicateCheck
                            fc.StartPosition = FormStartPosition.CenterParent
                            Dim results As DialogResult = fc.ShowDialog(Me)
                            fc.Dispose()
                            dr = XtraMessageBox.Show("Duplicate Mobile Number, entered. Do you want to edit?", "Equity_New " + Text, MessageBoxButtons.YesNo)
                            If dr = Windows.Forms.DialogResult.No Then
                                ctxtGenMobileNo.Focus()
                                Exit Sub
                            End If
                        End If
                    End If

                Else
                    ' Mode 1 covers every remaining value, for example 0 or 1.
                    duplicateQuery = gobjWayToAchieveCommonTask.getDuplicateEmailMobile(gCurrentYear, 1, "frmclientdetails_mobilevalidation", ctxtGenMobileNo.Text.ToString().Trim(), tblClient, ctxtclientcode.Text.Trim(), clientcode, "", ClientConnection)
                    dtduplicateCheck = gDTQueryOutput(duplicateQuery, ClientConnection)
                    dtduplicateCheck.Dispose()
                    If dtduplicateCheck.Rows.Count > 0 Then
                        Dim dr As DialogResult = XtraMessageBox.Show("Mobile Number used for Existing Client's..", "Equity_New " + Text, MessageBoxButtons.OK)
                        Dim fc As New frmdisplaygrid()
                        fc.Text = "Mobile Number for Multiple Clients"
                        fc.grConClient.DataSource = dtduplicateCheck
                        fc.StartPosition = FormStartPosition.CenterParent
                        Dim results As DialogResult = fc.ShowDialog(Me)
                        fc.Dispose()
                        dr = XtraMessageBox.Show("Duplicate Mobile Number, entered. Do you want to edit?", "Equity_New " + Text, MessageBoxButtons.YesNo)
                        If dr = Windows.Forms.DialogResult.No Then
                            ctxtGenMobileNo.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If

            If strAHMain(16) = strCCMMobileUpdateLog Then
                ' These are string literals, but they are compared with the same odd values 1, 3,
                ' 5 and 7 as the integer test above.
                If selclientsearchrows = "1" Or selclientsearchrows = "3" Or selclientsearchrows = "5" Or selclientsearchrows = "7" Then
                    Dim wherecndn As String = String.Empty
                    wherecndn = "SELECT * FROM CCM_MobileUpdateLog"
                    ' Single quotes in the number are doubled before it is put into the literal.
                    ' For example, 98'1 becomes 98''1.
                    wherecndn = wherecndn & " WHERE CC_Mobile2='" & ctxtGenMobileNo.Text.ToString().Trim().Replace("'", "''") & "'"
                    ' When ClientConnection is 1, a Rnd value is appended. The plain query is
                    ' logged before it is passed through CommonCryptoEngine.EncryptSql, and the
                    ' encrypted text is what gDTQueryOutput receives.
                    If ClientConnection = 1 Then
                        randomNumber = Rnd()
                        wherecndn = wherecndn & " AND rnd='" & randomNumber
                        Logger.WriteLog(LogCategory.Information, "WHERECNDN IN ONGOING MOBILE UPDATE LOG::" & wherecndn)
                        wherecndn = CommonCryptoEngine.EncryptSql(wherecndn, "wherecndn")
                    End If
                    Dim dtmobilecheck As DataTable = gDTQueryOutput(wherecndn, ClientConnection)
                    dtmobilecheck.Dispose()
                    ' A row in CCM_MobileUpdateLog for this number only shows a message. The
                    ' handler does not cancel or refocus.
                    If dtmobilecheck.Rows.Count > 0 Then
                        Dim dr As DialogResult = XtraMessageBox.Show("Mobile Number Already in process for Update, Kindly close/reject current updatation task for this Client..", "Equity_New " + Text, MessageBoxButtons.OK)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any exception, including one from a lookup, goes to SysError, and the validation is
            ' not cancelled.
            SysError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Enables or disables all correspondence and permanent address fields, plus the
    ''' same-as-correspondence checkbox, in one step. The state follows chkldAddressFlag, so the
    ''' address can be edited only while that box is checked.
    ''' </summary>
    Private Sub chkldAddressFlag_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkldAddressFlag.CheckedChanged

        If chkldAddressFlag.Checked = True Then
            ctxtGencorreline1.Enabled = True
            ctxtGencorreline2.Enabled = True
            ctxtGencorreline3.Enabled = True
            leGencorrestate.Enabled = True
            ctxtGencorrecity.Enabled = True
            ctxtGencorrecountry.Enabled = True
            ctxtGencorrepin.Enabled = True

            ctxtGenpermline1.Enabled = True
            ctxtGenpermline2.Enabled = True
            ctxtGenpermline3.Enabled = True
            leGenpermstate.Enabled = True
            ctxtGenpermcity.Enabled = True
            ctxtGenpermcountry.Enabled = True
            ctxtGenpermpin.Enabled = True
            chkGenSameasCorresp.Enabled = True
        Else
            ctxtGencorreline1.Enabled = False
            ctxtGencorreline2.Enabled = False
            ctxtGencorreline3.Enabled = False
            leGencorrestate.Enabled = False
            ctxtGencorrecity.Enabled = False
            ctxtGencorrecountry.Enabled = False
            ctxtGencorrepin.Enabled = False

            ctxtGenpermline1.Enabled = False
            ctxtGenpermline2.Enabled = False
            ctxtGenpermline3.Enabled = False
            leGenpermstate.Enabled = False
            ctxtGenpermcity.Enabled = False
            ctxtGenpermcountry.Enabled = False
            ctxtGenpermpin.Enabled = False
            chkGenSameasCorresp.Enabled = False
        End If
    End Sub


End Class
