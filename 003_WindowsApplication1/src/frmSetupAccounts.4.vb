' Saves the form's edits to the MAC_S_Account_Master rows that match the form's firm number and
' have status 'A'. The save handler first checks the lock status and save permission. It then
' flattens the bank-details grid into one comma-separated string and asks the user to confirm.
' Next it builds an ordered list of SQL fragments, which DataModule.UpdateData runs as one block.
' SqlText doubles the quotes in each text value spliced into that SQL. Option Compare Text makes
' string comparisons here ignore case, so a result starting "ok" counts as success like "OK".
Option Compare Text

Imports DevExpress.XtraPdfViewer
Imports Renci.SshNet
Imports Renci.SshNet.Sftp
Imports DevExpress.XtraGrid
Imports System.Security.Cryptography.X509Certificates
Imports CCMService.Authentication
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Text.Json
Imports System.Net.Http
Imports System.ServiceModel
Imports CCMService.Entity
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.IO.Compression
Imports DevExpress.XtraEditors
Imports System.Web.UI.WebControls
Imports CCMService.Common
Imports WindowsApplication1.GridLookups

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Of the four spare-field strings, only strSpareField2a is read in this file, and it is
    ''' written as-is into Spare_Field_2.
    ''' </summary>
    Private strSpareField1a As String
    Private strSpareField1b As String
    Private strSpareField2a As String
    Private strSpareField2b As String
    ''' <summary>
    ''' Cleared after a successful save.
    ''' </summary>
    Private strCodeCopy As String


#Region "Mandatory functions/methods - Document Specific to this window"

    ''' <summary>
    ''' Raised through the SaveProcess_Setupaccounts event. Only a reported "OK" result or a Cancel
    ''' answer goes on to DeleteCurrentRecord; a No answer or a failure returns without it.
    ''' </summary>
    Private Sub SaveSetupAccounts() Handles Me.SaveProcess_Setupaccounts
        ' The last test is joined with OrElse, so the body runs for any status other than
        ' btnStatLOCKED; the first two tests only name the two unlock states.
        If enuCurrentStatus = EnuStatusButton.btnStatUNLOCKADD Or
            enuCurrentStatus = EnuStatusButton.btnStatUNLOCKED OrElse
            enuCurrentStatus <> EnuStatusButton.btnStatLOCKED Then

            ' The caption is reset before the permission check, so it is refreshed even when
            ' saving is refused.
            Me.Text = GetMenuCaption(csCmn.Codes.MenuCode.SetupAccounts)
            If Not CheckForPermission(mnuCode, EnuCheckPermissionType.SAVE) Then Exit Sub

            Dim str As String = ""
            Dim msgStr As String

            Try
                Dim strbankids As String = ""
                ' Each grid row adds nine values, in the order BANK_CODE, BANK_NAME, ACCOUNT_TYPE,
                ' NEFT_CODE_RTGS_FOR_CP, CITY, Branch_COde, MICR_CODE, RTGS_CODE, ID.
                For i As Integer = 0 To grVwldbankdetails.RowCount - 1
                    ' The first row with a blank BANK_CODE ends the scan, and rows after it are
                    ' skipped even if filled.
                    If grVwldbankdetails.GetRowCellValue(i, "BANK_CODE").ToString().Trim = "" Then Exit For
                    If strbankids <> "" Then strbankids = strbankids & ","
                    ' Rows share the same comma separator as fields, so they are told apart only
                    ' by position: with two rows the string holds 18 values, values 1 to 9 from
                    ' the first row and 10 to 18 from the second.
                    strbankids = strbankids & grVwldbankdetails.GetRowCellValue(i, "BANK_CODE").ToString().Trim & "," &
                        grVwldbankdetails.GetRowCellValue(i, "BANK_NAME").ToString().Trim & "," &
                        grVwldbankdetails.GetRowCellValue(i, "ACCOUNT_TYPE").ToString().Trim & "," &
                        grVwldbankdetails.GetRowCellValue(i, "NEFT_CODE_RTGS_FOR_CP").ToString().Trim & "," &
                        grVwldbankdetails.GetRowCellValue(i, "CITY").ToString().Trim & "," &
                        grVwldbankdetails.GetRowCellValue(i, "Branch_COde").ToString().Trim & "," &
                        grVwldbankdetails.GetRowCellValue(i, "MICR_CODE").ToString().Trim & "," &
                        grVwldbankdetails.GetRowCellValue(i, "RTGS_CODE").ToString().Trim & "," &
                        grVwldbankdetails.GetRowCellValue(i, "ID").ToString().Trim
                Next


                ' Yes saves, No returns with nothing changed, and Cancel skips the save but still
                ' calls DeleteCurrentRecord.
                msgStr = MessageBox.Show("Are You Sure To Save" & " " & Text, TITLE_MSGBOX, MessageBoxButtons.YesNoCancel)
                If msgStr = vbYes Then
                    WaitForm.DisplayWaitForm(True, Me)


                    ' Appended to the SET list of every UPDATE below.
                    LastUpdateStr = CCMService.Common.MODIFY_STRIING
                    Dim qrystr As String = ""

                    Dim qry As Collections.ArrayList = New Collections.ArrayList
                    ' The fragments are passed to UpdateData in this order, so a column set by two
                    ' statements keeps the later value.
                    qry.Add("BEGIN")

                    'Left Vertical Textboxes
                    qry.Add("BEGIN select cnt into scnt from (select count(*) cnt from MAC_S_Account_Master where Firm_Number ='" & SqlText(ctxtFirmnumber.Text.ToString.Trim) & "'); if scnt>0 then ")
                    ' Every update sits inside the if scnt>0 branch, so a firm number with no
                    ' matching row changes nothing.
                    qry.Add(" update MAC_S_Account_Master set  Account_prefix='" & SqlText(ctxtAcPrefix.Text.ToString.Trim) & "',Account_Description='" & SqlText(ctxtAcCode.Text.ToString.Trim) & "',Account_Name='" & SqlText(ctxtAcName.Text.ToString.Trim) & "',Check_Print_Name='" & SqlText(ctxtcChequeName.Text.ToString.Trim) & "',Account_Type='" & SqlText(leAccountType.Text.ToString.Trim) & "', " & LastUpdateStr &
                            " where  STATUS='A' and firm_number='" & SqlText(ctxtFirmnumber.Text.ToString.Trim) & "'; ")
                    ' With the box checked the group comes from CRestrict_Group; unchecked, it is
                    ' always 'OP_ACCNTS'.
                    If chkRestrict.Checked = True Then
                        qry.Add("update MAC_S_Account_Master set Restricted_Group='" & SqlText(CRestrict_Group) & "'," & LastUpdateStr &
                           " where status='A' and firm_number='" & SqlText(ctxtFirmnumber.Text.ToString.Trim) & "'; ")

                    ElseIf chkRestrict.Checked = False Then
                        qry.Add("update MAC_S_Account_Master set Restricted_Group='OP_ACCNTS'," & LastUpdateStr &
                           " where status='A' and firm_number='" & SqlText(ctxtFirmnumber.Text.ToString.Trim) & "'; ")
                    End If

                    ' Blank text boxes are stored as "-". Pin_Code is numeric: Val("400 001")
                    ' gives 400001 because Val skips spaces, while non-numeric text gives 0.
                    qry.Add("update MAC_S_Account_Master set " & "Address='" & SqlText(IIf(ctxtAddress1.Text.ToString.Trim <> "", ctxtAddress1.Text.ToString.Trim, "-")) & "'," & "Address_Aux='" & SqlText(IIf(ctxtAddress2.Text.ToString.Trim <> "", ctxtAddress2.Text.ToString.Trim, "-")) & "'," & "Address_Aux2='" & SqlText(IIf(ctxtAddress3.Text.ToString.Trim <> "", ctxtAddress3.Text.ToString.Trim, "-")) & "'," & "City='" & SqlText(IIf(ctxtCity.Text.ToString.Trim <> "", ctxtCity.Text.ToString.Trim, "-")) & "'," & "Pin_Code=" & IIf(Val(ctxtPinCode.Text.ToString.Trim) <> 0, Val(ctxtPinCode.Text.ToString.Trim), 0) & "," &
                            " " & LastUpdateStr &
                            " where  STATUS='A' and Firm_Number='" & SqlText(ctxtFirmnumber.Text.ToString.Trim) & "'; ")

                    ' This statement writes City again, from leldBankCMS, after the one above, so
                    ' that value is the one kept. Branch_Code receives the flattened bank string,
                    ' and Bank_Type is always 'B'. Unlike the other fields, gst_no and gst_type
                    ' are not replaced by "-" when blank.
                    qry.Add("update MAC_S_Account_Master set " & "STATE='" & SqlText(IIf(leState.Text.ToString.Trim <> "", leState.Text.ToString.Trim, "-")) & "'," & "Country='" & SqlText(IIf(leCountry.Text.ToString.Trim <> "", leCountry.Text.ToString.Trim, "-")) & "'," & "ISD_STD='" & SqlText(IIf(ctxtISDSTD.Text <> "", ctxtISDSTD.Text, "-")) & "'," & "Tel_NO1='" & SqlText(IIf(ctxtTelNo1.Text.ToString.Trim <> "", ctxtTelNo1.Text.ToString.Trim, "-")) & "'," & "Tel_NO2='" & SqlText(IIf(ctxtTelNo2.Text.ToString.Trim <> "", ctxtTelNo2.Text.ToString.Trim, "-")) & "'," & "Tel_NO3='" & SqlText(IIf(ctxtTelNo3.Text.ToString.Trim <> "", ctxtTelNo3.Text.ToString.Trim, "-")) & "'," &
                            "Fax_NO='" & SqlText(IIf(ctxtFax.Text.ToString.Trim <> "", ctxtFax.Text.ToString.Trim, "-")) & "'," & "Mobile_No='" & SqlText(IIf(ctxtMobileNo.Text.ToString.Trim <> "", ctxtMobileNo.Text.ToString.Trim, "-")) & "'," & "Pager_No='" & SqlText(IIf(ctxtPager.Text.ToString.Trim <> "", ctxtPager.Text.ToString.Trim, "-")) & "'," &
                            "Email_ID='" & SqlText(IIf(ctxtEmailID.Text.ToString.Trim <> "", ctxtEmailID.Text.ToString.Trim, "-")) & "'," & "pan_no='" & SqlText(IIf(ctxtPAN.Text.ToString.Trim <> "", ctxtPAN.Text.ToString.Trim, "-")) & "'," & "Reference_BY='" & SqlText(IIf(ctxtReferredby.Text.ToString.Trim <> "", ctxtReferredby.Text.ToString.Trim, "-")) & "'," &
                            "BANK_NAME='" & SqlText(IIf(leldBankName.EditValue <> "", leldBankName.EditValue, "-")) & "'," & "Account_No_For_Cheque='" & SqlText(IIf(leldBankName.Text.ToString.Trim <> "", leldBankName.Text.ToString.Trim, "-")) & "'," & "BANK_ACCOUNT_NO='" & SqlText(IIf(ctxtldbankacno.Text.ToString.Trim <> "", ctxtldbankacno.Text.ToString.Trim, "-")) & "'," & "BANK_ACCOUNT_TYPE='" & SqlText(IIf(leldbankactype.Text.ToString.Trim <> "", leldbankactype.Text.ToString.Trim, "-")) & "'," & "NEFT_CODE_RTGS_FOR_CP='" & SqlText(IIf(ctxtldbrcode.Text.ToString.Trim <> "", ctxtldbrcode.Text.ToString.Trim, "-")) & "'," & "City='" & SqlText(IIf(leldBankCMS.Text.ToString.Trim <> "", leldBankCMS.Text.ToString.Trim, "-")) & "'," &
                            "MICR_CODE='" & SqlText(IIf(ctxtldbankmicr.Text.ToString.Trim <> "", ctxtldbankmicr.Text.ToString.Trim, "-")) & "'," & "Branch_Code='" & SqlText(strbankids) & "'," & "Spare_Field_2='" & SqlText(strSpareField2a) & "'," & "Oracle_Code='" & SqlText(IIf(ctxtOracleCode.Text.ToString.Trim <> "", ctxtOracleCode.Text.ToString.Trim, "-")) & "'," &
                            "Bank_Type='B'," &
                            "gst_no='" & SqlText(ctxtgstnumber.Text.Trim) & "'," & "gst_type='" & SqlText(leGSTType.EditValue) & "'," & "source_bank='" & SqlText(IIf(leSourceBank.EditValue <> "", leSourceBank.EditValue, "-")) & "'," & LastUpdateStr &
                        " where  status='A' and Firm_Number='" & SqlText(ctxtFirmnumber.Text.ToString.Trim) & "'; ")
                    ' Closes the firm-existence check and the inner block.
                    qry.Add("end if; END; ")

                    ' The first two characters of the returned string are the status, and the rest
                    ' is the message shown to the user.
                    str = DataModule.UpdateData(qrystr, "spRecInsert", qry, cs.charON, cs.charOFF, 1)
                    ' Cleared whatever the result.
                    CBranch_Code = ""
                    ' The wait form is hidden before either result message appears.
                    WaitForm.DisplayWaitForm(False, Nothing)


                    ' On failure only the message is shown; the form's contents are left as they
                    ' were.
                    If str.Substring(0, 2) <> "OK" Then
                        Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(str.Substring(2), TITLE_MSGBOX & " " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    Else


                        Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(str.Substring(2), TITLE_MSGBOX & " " & Me.Text, MessageBoxButtons.OK)


                        ' Reached only after an "OK" result.
                        strCodeCopy = ""
                        DeleteCurrentRecord()

                    End If

                ElseIf msgStr = vbNo Then
                    ' Nothing to do here
                    Exit Sub

                ElseIf msgStr = vbCancel Then
                    ' Cancel discards the edit without saving.
                    DeleteCurrentRecord()

                End If

            Catch ex As Exception
                ' Any exception ends here, including a result shorter than two characters, which
                ' makes Substring throw.
                MsgErr(ex, Me)
            End Try


        End If

    End Sub

    ''' <summary>
    ''' Returns "" for Nothing or DBNull. Otherwise it doubles each single quote so the value stays
    ''' inside a SQL string literal: it's becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function


#End Region


End Class
