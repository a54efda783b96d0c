' Saves the account being edited on this form. It checks the required fields, joins the rows of
' the bank-details grid into one delimited string, and sends every form value to a remote service
' as numbered "key~value" tokens. The handler reads form controls and shared settings such as
' CURRENT_ACCOUNT, the user tokens and the service endpoint. It shows a wait form during the call,
' then displays the service's reply and reloads the accounts list through FillAccounts. Option
' Compare Text makes the string equality tests here case-insensitive.
Option Compare Text
Imports System
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraEditors.Controls
Imports System.IO.File
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.CodeParser
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Customization
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid.Views.Grid
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports DevExpress.XtraScheduler.Commands
Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Common
Imports TORVEDOR
Imports CCMService.LookupRef
Imports System.Xml.Serialization

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs when the form raises SaveClick. Validation stops at the first empty required field: it
    ''' shows that field's message, moves focus to the field and leaves without calling the service.
    ''' </summary>
    Private Sub Utility_Click() Handles Me.SaveClick
        Try
            Dim msg As String = ""
            ' A firm number is required only at the FCSTYP client level. At other levels this
            ' check is skipped and focus simply moves to the account code.
            If CURRENT_ACCOUNT = ClientLevel.FCSTYP Then
                ccboFirmnumber.Focus()
                If ccboFirmnumber.Text = String.Empty Then
                    Dim eventClickAns = XtraMessageBox.Show(My.Resources.Messages.msg31, My.Resources.Captions.cap3 & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
            Else
                ctxtAcCode.Focus()
            End If
            If ctxtAcCode.Text.ToString.Trim = "" Then
                Dim eventClickAns = XtraMessageBox.Show(My.Resources.Messages.msg32, My.Resources.Captions.cap3 & Me.Text, MessageBoxButtons.OK)
                ctxtAcCode.Focus()
                Exit Sub
            End If

            If ctxtAcName.Text.ToString.Trim = "" Then
                Dim eventClickAns = XtraMessageBox.Show(My.Resources.Messages.msg33, My.Resources.Captions.cap3 & Me.Text, MessageBoxButtons.OK)
                ctxtAcName.Focus()
                Exit Sub
            End If

            If ctxtcChequeName.Text.ToString.Trim = "" Then
                XtraMessageBox.Show(My.Resources.Messages.msg34, My.Resources.Captions.cap3 & Me.Text, MessageBoxButtons.OK)
                ctxtcChequeName.Focus()
                Exit Sub
            End If
            Dim bankAcNo As String = ""
            Dim DS As String
            ' Each grid row becomes nine fields joined by colonTok and ended by recColonTok. The
            ' loop stops at the first row whose _IFSC is blank, so no row after it is sent. For
            ' example, two filled rows followed by a blank one produce two records.
            For i As Integer = 0 To grVwldbankdetails.RowCount - 1
                If grVwldbankdetails.GetRowCellValue(i, "_IFSC").ToString.Trim = "" Then
                    Exit For
                End If
                bankAcNo = bankAcNo & grVwldbankdetails.GetRowCellValue(i, "_IFSC").ToString.Trim & colonTok & grVwldbankdetails.GetRowCellValue(i, "_Actype").ToString.Trim & colonTok & grVwldbankdetails.GetRowCellValue(i, "_Chqbookno").ToString.Trim & colonTok & grVwldbankdetails.GetRowCellValue(i, "AcNo").ToString.Trim & colonTok & grVwldbankdetails.GetRowCellValue(i, "_BankName").ToString.Trim & colonTok & grVwldbankdetails.GetRowCellValue(i, "Branch").ToString.Trim & colonTok & grVwldbankdetails.GetRowCellValue(i, "_IsDefault").ToString.Trim & colonTok & grVwldbankdetails.GetRowCellValue(i, "AccountId").ToString.Trim & colonTok & grVwldbankdetails.GetRowCellValue(i, "Column9").ToString.Trim & recColonTok
            Next
            ' Yes saves the record. No leaves without saving or reloading. Cancel reloads the
            ' accounts list without saving.
            DS = XtraMessageBox.Show(My.Resources.Messages.msgsave, My.Resources.Captions.cap3 & Me.Text, MessageBoxButtons.YesNoCancel)
            If DS = Windows.Forms.DialogResult.Yes Then
                ' The wait form is hidden both after the service call and in the Catch block, so
                ' an exception does not leave it on screen.
                WaitForm.Instance("Visible", Me) = True
                Dim Arl As New ArrayList
                Dim strRes As String
                With Arl
                    ' The first token names the service operation, and the rest are numbered
                    ' fields. Token 1 is added only for FCSTYP or SECTYP, so other levels send no
                    ' firm number.
                    .Add("Accounts.InsertOrUpdateAccountSetups" & "~")
                    If CURRENT_ACCOUNT = ClientLevel.FCSTYP Then
                        .Add("1~" & ccboFirmnumber.Text.ToString.Trim & "#")
                    ElseIf CURRENT_ACCOUNT = ClientLevel.SECTYP Then
                        .Add("1~" & ctxtFirmnumber.Text.ToString.Trim & "#")
                    End If
                    .Add("CLEVEL~" & cCurrentAccoringToName)
                    .Add("CLIENTSITE~" & cDatasourceShortname)

                    .Add("2~" & ctxtAcCode.Text.ToString.Trim)
                    .Add("3~" & ctxtAcName.Text.ToString.Trim)
                    .Add("4~" & ctxtcChequeName.Text.ToString.Trim)
                    .Add("5~" & leAccountType.Text.ToString.Trim)
                    .Add("6~" & cCIN)
                    .Add("7~" & cCategory)
                    ' The restrict flag goes out as 1 or 0, followed by "#" like tokens 1 and 38.
                    If chkRestrict.Checked Then
                        .Add("8~1#")
                    ElseIf chkRestrict.Checked = False Then
                        .Add("8~0#")
                    End If
                    ' For optional text fields, an empty value selects DBNull.Value. VB string
                    ' concatenation turns that into an empty string, so the token goes out as just
                    ' "9~".
                    .Add("9~" & IIf(ctxtAcPrefix.Text.ToString.Trim <> "", ctxtAcPrefix.Text.ToString.Trim, DBNull.Value))

                    .Add("10~" & IIf(ctxtAddress1.Text.ToString.Trim <> "", ctxtAddress1.Text.ToString.Trim, DBNull.Value))
                    .Add("11~" & IIf(ctxtAddress2.Text.ToString.Trim <> "", ctxtAddress2.Text.ToString.Trim, DBNull.Value))
                    .Add("12~" & IIf(ctxtAddress3.Text.ToString.Trim <> "", ctxtAddress3.Text.ToString.Trim, DBNull.Value))
                    .Add("13~" & IIf(ctxtCity.Text.ToString.Trim <> "", ctxtCity.Text.ToString.Trim, DBNull.Value))
                    ' Val turns non-numeric or zero input into 0. For example, "560001" is sent as
                    ' typed, while "abc" or blank is sent as "14~0".
                    .Add("14~" & IIf(Val(ctxtPinCode.Text.ToString.Trim) <> 0, ctxtPinCode.Text.ToString.Trim, 0))
                    .Add("15~" & IIf(leState.Text.ToString.Trim <> "", leState.Text.ToString.Trim, DBNull.Value))
                    .Add("16~" & IIf(leCountry.Text.ToString.Trim <> "", leCountry.Text.ToString.Trim, DBNull.Value))
                    .Add("17~" & IIf(ctxtISDSTD.Text <> "", ctxtISDSTD.Text, DBNull.Value))
                    .Add("18~" & IIf(ctxtTelNo1.Text.ToString.Trim <> "", ctxtTelNo1.Text.ToString.Trim, DBNull.Value))
                    .Add("19~" & IIf(ctxtTelNo2.Text.ToString.Trim <> "", ctxtTelNo2.Text.ToString.Trim, DBNull.Value))
                    .Add("20~" & IIf(ctxtTelNo3.Text.ToString.Trim <> "", ctxtTelNo3.Text.ToString.Trim, DBNull.Value))
                    .Add("21~" & IIf(ctxtFax.Text.ToString.Trim <> "", ctxtFax.Text.ToString.Trim, DBNull.Value))
                    .Add("22~" & IIf(ctxtMobileNo.Text.ToString.Trim <> "", ctxtMobileNo.Text.ToString.Trim, DBNull.Value))
                    .Add("23~" & IIf(ctxtPager.Text.ToString.Trim <> "", ctxtPager.Text.ToString.Trim, DBNull.Value))
                    .Add("24~" & IIf(ctxtEmailID.Text.ToString.Trim <> "", ctxtEmailID.Text.ToString.Trim, DBNull.Value))
                    .Add("25~" & IIf(ctxtPAN.Text.ToString.Trim <> "", ctxtPAN.Text.ToString.Trim, DBNull.Value))
                    .Add("26~" & IIf(ctxtReferredby.Text.ToString.Trim <> "", ctxtReferredby.Text.ToString.Trim, DBNull.Value))
                    ' Token 27 carries the bank lookup's EditValue (its key), and token 28 carries
                    ' the bank name as displayed.
                    .Add("27~" & IIf(leldBankName.EditValue <> "", leldBankName.EditValue, DBNull.Value))
                    .Add("28~" & IIf(leldBankName.Text.ToString.Trim <> "", leldBankName.Text.ToString.Trim, DBNull.Value))
                    .Add("29~" & IIf(ctxtldbankacno.Text.ToString.Trim <> "", ctxtldbankacno.Text.ToString.Trim, DBNull.Value))
                    .Add("30~" & IIf(leldbankactype.Text.ToString.Trim <> "", leldbankactype.Text.ToString.Trim, DBNull.Value))
                    .Add("31~" & IIf(ctxtldbrcode.Text.ToString.Trim <> "", ctxtldbrcode.Text.ToString.Trim, DBNull.Value))
                    .Add("32~" & IIf(leldBankCMS.Text.ToString.Trim <> "", leldBankCMS.Text.ToString.Trim, DBNull.Value))
                    .Add("33~" & IIf(ctxtldbankmicr.Text.ToString.Trim <> "", ctxtldbankmicr.Text.ToString.Trim, DBNull.Value))
                    ' Token 34 holds the whole grid string built in the loop above, or an empty
                    ' value when the first row has no IFSC.
                    .Add("34~" & bankAcNo)
                    ' The current client level is sent under key 19527 rather than the next number
                    ' in sequence.
                    .Add("19527~" & CURRENT_ACCOUNT)

                    .Add("37~" & IIf(ctxtOracleCode.Text.ToString.Trim <> "", ctxtOracleCode.Text.ToString.Trim, DBNull.Value))
                    .Add("38~" & iIsPrimary & "#")
                    ' The GST number and GST type are sent as they stand, without the
                    ' empty-to-DBNull substitution used for the other optional fields.
                    .Add("39~" & ctxtgstnumber.Text.Trim)
                    .Add("40~" & leGSTType.EditValue)
                    .Add("41~" & IIf(leSourceBank.EditValue <> "", leSourceBank.EditValue, DBNull.Value))
                End With

                ' Sends the token list with the first user token and waits for a reply string. A
                ' reply that starts with "1~" counts as success.
                strRes = CCMClientProxy.SendReceiveTokens("AccountSetupSave", Arl, cServiceEndpoint, cServiceBinding, cUserTokens(0), 1)

                WaitForm.Instance("Visible", Nothing) = False
                ' On failure, the reply is shown from character 7 onward. On success, it is shown
                ' from character 2, after the "1~" prefix, so "1~Saved" displays "Saved". A reply
                ' shorter than two characters makes Substring throw, and the Catch block reports
                ' it.
                If Not strRes.Substring(0, 2) = "1~" Then
                    Dim msgSave = XtraMessageBox.Show(strRes.Substring(7), My.Resources.Captions.cap3 & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                Else
                    Dim msgSave = XtraMessageBox.Show(strRes.Substring(2), My.Resources.Captions.cap3 & Me.Text, MessageBoxButtons.OK)
                    ' The saved code is kept in the shared cCurrentSelectedAcCode before the list
                    ' is reloaded. On failure the handler exits earlier, so neither this
                    ' assignment nor FillAccounts runs.
                    cCurrentSelectedAcCode = ""
                    cCurrentSelectedAcCode = ctxtAcCode.Text.ToString.ToString.Trim
                End If
                FillAccounts()
            ElseIf DS = Windows.Forms.DialogResult.No Then
                Exit Sub
            ElseIf DS = Windows.Forms.DialogResult.Cancel Then
                FillAccounts()
                Exit Sub
            End If
        Catch ex As Exception
            ' Any exception from validation, token building or the service call ends up here. The
            ' wait form is hidden before the error is shown.
            WaitForm.Instance("Visible", Nothing) = False
            ShowErrorMessage(ex, Me)
        End Try
    End Sub


End Class
