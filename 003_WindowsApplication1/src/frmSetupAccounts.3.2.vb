' Handles four toolbar events for an account setup form: browse, delete, edit and exit. Browse
' shows a lookup over four joined remote tables and loads the picked record through
' DisplayRecords. Delete packs the bank grid rows and the form fields into a parameter list and
' sends it to a stored procedure with operation type "D". Edit unlocks the form and sets mcUact to
' "U", and Exit clears the shared helper objects before closing. Option Compare Text makes the
' string comparisons in this file case-insensitive, so a toolbar item named "refresh" also matches
' "Refresh".
Option Compare Text

Imports System.Data.OleDb
Imports System.Math
Imports DevExpress.XtraEditors


Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'variable defined 


    Private Sub frmSetupAccounts_frmBrowse() Handles Me.frmBrowse
        ' Any error in building or showing the browse dialog goes to CatchOperations instead of
        ' ending the handler.
        Try
            ' The Using block disposes the browse form after its dialog closes, including on the
            ' early Exit Sub when nothing is picked.
            Using lFrom As FrmCommonBrowse = New FrmCommonBrowse()
            Dim lcQuery As String = ""

            ' The optimizer hint comment asks for full scans of all four tables. Each column alias
            ' becomes the caption of a column in the browse grid.
            lcQuery += "Select /*+ FULL(Ldfibs) FULL(Accountbank) FULL(Accountaddressdetail) FULL(Clemaildetail) */ "
            lcQuery += "Ldfibs.oowncode as ""Account Code"" ,"
            lcQuery += " Ldfibs.firmnumber as ""FirmNumber"","
            lcQuery += " Ldfibs.fibsacct as ""Account Name"","
            lcQuery += " Ldfibs.fibstype as ""Account Type"","
            lcQuery += " Ldfibs.crestrict as ""Restrict Br.Acc."","
            lcQuery += " Ldfibs.brcode as ""Br. Code"", Accountbank.chequeprintname as ""Cheque Print Name"","
            lcQuery += " Accountbank.ccmsbank as ""CCM Bank"", Accountbank.csourcebank as ""IFSC Code"", "
            lcQuery += " accountaddressdetail.prefix as ""Prefix"","
            lcQuery += " accountaddressdetail.address1 as ""Address1"","
            lcQuery += " accountaddressdetail.address2 as ""Address2"","
            lcQuery += " accountaddressdetail.address3 as ""Address3"","
            lcQuery += " accountaddressdetail.city  as ""City"","
            lcQuery += " accountaddressdetail.pincode as ""Pincode"","
            lcQuery += " accountaddressdetail.cstate as ""State"","
            lcQuery += " accountaddressdetail.country as ""Country"","
            lcQuery += " accountaddressdetail.cstdno  as ""STD No"","
            lcQuery += " accountaddressdetail.tel1 as ""Telephone1"","
            lcQuery += " accountaddressdetail.tel2 as ""Telephone2"","
            lcQuery += " accountaddressdetail.tel3 as ""Telephone3"","
            lcQuery += " accountaddressdetail.fax as ""Fax"","
            lcQuery += " accountaddressdetail.mobile as ""Mobile"","
            lcQuery += " accountaddressdetail.pager as ""Pager"","
            lcQuery += " accountaddressdetail.referred as ""Referred By"","
            lcQuery += " accountaddressdetail.pangir as ""PAN/GIR"","
            lcQuery += " accountaddressdetail.coraefincode as ""Oracle E-Financial Code"","
            lcQuery += " Clemaildetail.email as ""E-mail"","
            ' The last select column has no trailing comma, because the next piece starts the from
            ' clause.
            lcQuery += " accountaddressdetail.CGSTNO as ""GST No."""
            lcQuery += " from Ldfibs@cmldlink,"
            lcQuery += " Accountbank@cmldlink,"
            lcQuery += " accountaddressdetail@cmldlink,"
            lcQuery += " Clemaildetail@cmldlink"
            lcQuery += " where Ldfibs.code like 'Fa%'"
            ' These are inner joins on oowncode and firmnumber, so an account is listed only when
            ' it has a row in all four tables.
            lcQuery += " and Ldfibs.oowncode=Accountbank.oowncode and Ldfibs.oowncode=accountaddressdetail.oowncode and Ldfibs.oowncode=Clemaildetail.oowncode"
            lcQuery += " and Ldfibs.firmnumber = Accountbank.firmnumber and Ldfibs.firmnumber = accountaddressdetail.firmnumber and Ldfibs.firmnumber = Clemaildetail.firmnumber"
            lcQuery += " order by Ldfibs.oowncode"

            With lFrom
                .pcBrowFormCap = Me.Text
                .Width = 400
                ' With auto width off, columns keep their own widths and the 400-pixel-wide grid
                ' scrolls sideways.
                .grvwBrowse.OptionsView.ColumnAutoWidth = False
                .pcBrowQuery = lcQuery
                .pcBrowseInputString = "nserialno"
                .grvwBrowse.OptionsView.ShowAutoFilterRow = True
                .StartPosition = FormStartPosition.Manual
                .Location = New Point(10, 200)
                ' The dialog is modal, so the lines below run only after the user closes it.
                .ShowDialog(Me)
                ' An empty return string means no row was chosen, and the current display is left
                ' as it is.
                If .pcBrowRetString = String.Empty Then Exit Sub
                DisplayRecords(lFrom.pcBrowRetString)
                ' The navigator position is set after DisplayRecords has loaded the record, using
                ' the position the browse form reports.
                DnFillDisplay.Position = .pnNetPosition
            End With
            End Using

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmSetupAccounts_frmDelete() Handles Me.frmDelete
        ' Without the SETUPACCOUNTDEL role, the handler ends before any prompt or database call.
        If Not (Checkrole("SETUPACCOUNTDEL", Me.Text)) Then
            Exit Sub
        End If
        Try
            Dim lcBank As String = ""
            Dim curr_Row As Integer
            Dim Res As String
            Dim mcString As String

            ' Each grid row adds nine fields joined by "~" and ends with "~|". For example, bank
            ' B1 with account 123 gives "B1~123~...~|". The loop stops at the first row whose
            ' BankCode is blank, so rows after a blank one are never sent. It runs before the
            ' confirmation, so it runs even if the user then declines.
            For curr_Row = 0 To grVwldbankdetails.RowCount - 1
                If grVwldbankdetails.GetRowCellValue(curr_Row, "BankCode").ToString.Trim = "" Then Exit For
                lcBank = lcBank & grVwldbankdetails.GetRowCellValue(curr_Row, "BankCode").ToString.Trim & "~" & grVwldbankdetails.GetRowCellValue(curr_Row, "A/C No.").ToString.Trim & "~" & grVwldbankdetails.GetRowCellValue(curr_Row, "Bank A/C Type").ToString.Trim & "~" & grVwldbankdetails.GetRowCellValue(curr_Row, "TranNo").ToString.Trim & "~" & grVwldbankdetails.GetRowCellValue(curr_Row, "BankName").ToString.Trim & "~" & grVwldbankdetails.GetRowCellValue(curr_Row, "Branch").ToString.Trim & "~" & grVwldbankdetails.GetRowCellValue(curr_Row, "MICR Code").ToString.Trim & "~" & grVwldbankdetails.GetRowCellValue(curr_Row, "POA").ToString.Trim & "~" & grVwldbankdetails.GetRowCellValue(curr_Row, "ADDDEL").ToString.Trim & "~|"
            Next
            ' Yes deletes the record, No leaves the form untouched, and Cancel refreshes the form.
            Res = CType(DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel), String)
            Select Case Res
                Case DialogResult.Yes 'Yes
                    ' The wait form stays up while the stored procedure runs and is hidden after
                    ' the call returns.
                    WaitForm.Instance("Deleting...", Me) = True
                    ' mcUact is passed to the procedure as icoperationtype further down.
                    mcUact = "D"
                    Dim Collection As System.Collections.ArrayList = New System.Collections.ArrayList()
                    With Collection
                        ' Each entry is a "¥"-separated string of parameter name, two flag fields
                        ' and value, read by LD_ExecProcedure. This first entry has no value and
                        ' is the slot for the result string.
                        .Add("Oresult¥O¥C¥")
                        ' The firm number is sent with a trailing comma.
                        .Add("icfirmnumber¥I¥C¥" & ctxtFirmnumber.Text.ToString.Trim & ",")
                        .Add("icfinancialyear¥I¥C¥" & gcFinancialyear)
                        .Add("icinternalclientcode¥I¥C¥" & mcInternalCode)
                        .Add("icmainclientcode¥I¥C¥" & ctxtAcCode.Text.ToString.Trim)
                        .Add("icaccountname¥I¥C¥" & ctxtAcName.Text.ToString.Trim)
                        .Add("icchequeprintname¥I¥C¥" & ctxtcChequeName.Text.ToString.Trim)
                        .Add("icaccounttype¥I¥C¥" & leAccountType.Text.ToString.Trim)
                        .Add("icaccountgroupcode¥I¥C¥" & mcGroupCode)
                        .Add("icbranchcode¥I¥C¥" & mcBranchCode)
                        If chkRestrict.Checked = True Then
                            .Add("icrestrictbranchaccess¥I¥C¥Y")
                        ElseIf chkRestrict.Checked = False Then
                            .Add("icrestrictbranchaccess¥I¥C¥N")
                        End If
                        ' A blank text field is sent as a single space, so the value part after
                        ' the last "¥" is never empty for these parameters.
                        .Add("icaccountprefix¥I¥C¥" & IIf(ctxtAcPrefix.Text.ToString.Trim <> "", ctxtAcPrefix.Text.ToString.Trim, " "))
                        .Add("icaddressline1¥I¥C¥" & IIf(ctxtAddress1.Text.ToString.Trim <> "", ctxtAddress1.Text.ToString.Trim, " "))
                        .Add("icaddressline2¥I¥C¥" & IIf(ctxtAddress2.Text.ToString.Trim <> "", ctxtAddress2.Text.ToString.Trim, " "))
                        .Add("icaddressline3¥I¥C¥" & IIf(ctxtAddress3.Text.ToString.Trim <> "", ctxtAddress3.Text.ToString.Trim, " "))
                        .Add("iccity¥I¥C¥" & IIf(ctxtCity.Text.ToString.Trim <> "", ctxtCity.Text.ToString.Trim, " "))
                        ' The pincode text is kept only when Val reads it as non-zero. "560001" is
                        ' sent as typed, while "" or "abc" is sent as 0.
                        .Add("inpincode¥I¥N¥" & IIf(Val(ctxtPinCode.Text.ToString.Trim) <> 0, ctxtPinCode.Text.ToString.Trim, 0))
                        .Add("icstate¥I¥C¥" & IIf(leState.Text.ToString.Trim <> "", leState.Text.ToString.Trim, " "))
                        .Add("iccountry¥I¥C¥" & IIf(leCountry.Text.ToString.Trim <> "", leCountry.Text.ToString.Trim, " "))
                        .Add("icisdstdnumber¥I¥C¥" & IIf(ctxtISDSTD.Text <> "", ctxtISDSTD.Text, " "))
                        .Add("ictelephone1¥I¥C¥" & IIf(ctxtTelNo1.Text.ToString.Trim <> "", ctxtTelNo1.Text.ToString.Trim, " "))
                        .Add("ictelephone2¥I¥C¥" & IIf(ctxtTelNo2.Text.ToString.Trim <> "", ctxtTelNo2.Text.ToString.Trim, " "))
                        .Add("ictelephone3¥I¥C¥" & IIf(ctxtTelNo3.Text.ToString.Trim <> "", ctxtTelNo3.Text.ToString.Trim, " "))
                        .Add("icfax¥I¥C¥" & IIf(ctxtFax.Text.ToString.Trim <> "", ctxtFax.Text.ToString.Trim, " "))
                        .Add("icmobile¥I¥C¥" & IIf(ctxtMobileNo.Text.ToString.Trim <> "", ctxtMobileNo.Text.ToString.Trim, " "))
                        .Add("icpager¥I¥C¥" & IIf(ctxtPager.Text.ToString.Trim <> "", ctxtPager.Text.ToString.Trim, " "))
                        .Add("icemailaddress¥I¥C¥" & IIf(ctxtEmailID.Text.ToString.Trim <> "", ctxtEmailID.Text.ToString.Trim, " "))
                        .Add("icpangir¥I¥C¥" & IIf(ctxtPAN.Text.ToString.Trim <> "", ctxtPAN.Text.ToString.Trim, " "))
                        .Add("icreferredby¥I¥C¥" & IIf(ctxtReferredby.Text.ToString.Trim <> "", ctxtReferredby.Text.ToString.Trim, " "))
                        ' The bank code comes from the lookup's EditValue, and the bank name comes
                        ' from its displayed text.
                        .Add("icbankcode¥I¥C¥" & IIf(leldBankName.EditValue <> "", leldBankName.EditValue, " "))
                        .Add("icbankname¥I¥C¥" & IIf(leldBankName.Text.ToString.Trim <> "", leldBankName.Text.ToString.Trim, " "))
                        .Add("icaccountnumber¥I¥C¥" & IIf(ctxtldbankacno.Text.ToString.Trim <> "", ctxtldbankacno.Text.ToString.Trim, " "))
                        .Add("icbankaccounttype¥I¥C¥" & IIf(leldbankactype.Text.ToString.Trim <> "", leldbankactype.Text.ToString.Trim, " "))
                        .Add("icbankbranchcode¥I¥C¥" & IIf(ctxtldbrcode.Text.ToString.Trim <> "", ctxtldbrcode.Text.ToString.Trim, " "))
                        .Add("iccmsbank¥I¥C¥" & IIf(leldBankCMS.Text.ToString.Trim <> "", leldBankCMS.Text.ToString.Trim, " "))
                        .Add("icmicrbankcode¥I¥C¥" & IIf(ctxtldbankmicr.Text.ToString.Trim <> "", ctxtldbankmicr.Text.ToString.Trim, " "))
                        .Add("icbankdetails¥I¥C¥" & lcBank)
                        .Add("icoperationtype¥I¥C¥" & mcUact)
                        .Add("icoraefincode¥I¥C¥" & IIf(ctxtOracleCode.Text.ToString.Trim <> "", ctxtOracleCode.Text.ToString.Trim, " "))
                        ' The firm bank account type is always sent as the fixed text Cheque.
                        .Add("icFirmBankaccounttype¥I¥C¥Cheque")
                        ' Unlike most fields above, the GST number gets no blank-to-space
                        ' substitution and may be sent empty.
                        .Add("icgstno¥I¥C¥" & ctxtgstnumber.Text.Trim)

                        ' The GST type lookup's EditValue is concatenated as is.
                        .Add("inaccounttype¥I¥N¥" & leGSTType.EditValue)
                        .Add("icsourcebankcode¥I¥C¥" & IIf(leSourceBank.EditValue <> "", leSourceBank.EditValue, " "))
                    End With
                    ' The call returns a string whose first two characters are a status code and
                    ' whose remainder is the message shown to the user.
                    mcString = LD_ExecProcedure("ZENSATRO.SP_SETUPACCOUNT", Collection, gcUserId, gcUserPass, gcDataString(0), 1)
                    WaitForm.Instance("Loading...", Nothing) = False
                    ' "99" marks success. Any other code shows its message and keeps the record on
                    ' screen. For example, "99Deleted" passes and shows "Deleted". A reply shorter
                    ' than two characters throws and goes to CatchOperations.
                    If mcString.Substring(0, 2) <> "99" Then
                        DevExpress.XtraEditors.XtraMessageBox.Show(mcString.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' On success, mcaccno is cleared before refreshForm resets the screen.
                    DevExpress.XtraEditors.XtraMessageBox.Show(mcString.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    mcaccno = ""
                    refreshForm()
                Case DialogResult.No   'No
                    Exit Sub
                Case DialogResult.Cancel  ' Cancel
                    ' Cancel refreshes the form, unlike No, which leaves it as it was.
                    refreshForm()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmSetupAccounts_frmEdit() Handles Me.frmEdit
        ' Without the SETUPACCOUNTEDIT role, the form stays read-only.
        If Not (Checkrole("SETUPACCOUNTEDIT", Me.Text)) Then
            Exit Sub
        End If
        Try
            ' Editing needs at least one loaded account row. Otherwise only a message is shown and
            ' the form stays unchanged.
            If moDatatable.Rows.Count > 0 Then
                ' "U" marks update mode for later toolbar actions that read mcUact.
                mcUact = "U"
                moLdcommFunc.LD_EnableChange(Me, True)
                ' LD_EnableChange enables every control, so the account code box is turned back
                ' off here.
                ctxtAcCode.Enabled = False
                moLDToolBar.LD_EnableDisableToolBar(BrMainMenu, "Edit")
                ' Items are handled as Object, so name and enabled are resolved late bound. This
                ' disables Refresh and Exit while editing.
                For Each lcBarButton As Object In Me.BrMainMenu.Items
                    If lcBarButton.name = "Refresh" Or lcBarButton.name = "Exit" Then
                        lcBarButton.enabled = False
                    End If
                Next
                ' The bank grid becomes editable and the navigator is disabled, so the current
                ' record cannot change mid-edit.
                grVwldbankdetails.OptionsBehavior.Editable = True
                DnFillDisplay.Enabled = False
                ctxtAcName.Focus()
                ' The firm number combo is swapped for the text box. The delete handler also reads
                ' the firm number from that text box.
                ccboFirmnumber.Visible = False
                ctxtFirmnumber.Visible = True
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("No Accounts Details Exist", "ZENSATRO -" & Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmSetupAccounts_frmExit() Handles Me.frmExit
        Try
            ' Only a Yes answer closes the form. No returns to the form with nothing changed.
            If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' mbFormClose is set before Close is called.
                mbFormClose = True
                ' After these three references are cleared, any handler that uses them would raise
                ' a NullReferenceException. Close is therefore the last step.
                moLdcommFunc = Nothing
                moLDToolBar = Nothing
                moDatatable = Nothing
                ' Five main menu entries are re-enabled as the form closes.
                With My.Forms.frmMenu
                    .mnucompparameter.Enabled = True
                    .mnCompany.Enabled = True
                    .mnumandatory.Enabled = True
                    .mnuResetDisplay.Enabled = True
                    .mnuSetupAccounts.Enabled = True
                End With
                Me.Close()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class
