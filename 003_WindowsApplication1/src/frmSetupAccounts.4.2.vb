' Handles save, search, keyboard shortcuts and reset for an account setup form. Save checks the
' required fields and packs the bank-detail grid rows into one delimited string. It then builds a
' list of "name¥direction¥type¥value" entries and runs ZENSATRO.SP_SETUPACCOUNT through
' ModDataCall.LD_ExecProcedure, reporting the returned message. mcUact holds the mode ("I" insert,
' "U" update, anything else browse), which picks the firm-number control that is read and the keys
' that are active. refreshForm drops back to browse mode, reloads the navigator and redisplays a
' record, preferring mcaccno when it is set. Option Compare Text makes the file's string
' comparisons, including the mcUact checks, case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Global Declaration"

#End Region
#Region "Save"
    ''' <summary>
    ''' Checks run in a fixed order: firm number (insert mode only), account code, account name,
    ''' cheque print name. The first failure shows a message, focuses the offending control and
    ''' exits before anything is sent.
    ''' </summary>
    Private Sub frmSetupAccounts_frmSave() Handles Me.frmSave
        Try
            Dim lcAnswer, lcReturnString, lcXMLString As String
            Dim lnCount As Integer
            lcXMLString = ""
            ' In insert mode the firm number comes from the ccboFirmnumber combo. In update mode
            ' it is in ctxtFirmnumber, which is also the control refreshForm leaves visible.
            If mcUact = "I" Then
                ccboFirmnumber.Focus()
                If ccboFirmnumber.Text = String.Empty Then
                    XtraMessageBox.Show("Firm number not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                End If
            Else
                ctxtAcCode.Focus()
            End If

            If ctxtAcCode.Text.ToString().Trim() = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Account Code can not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtAcCode.Focus()
                Exit Sub
            End If

            If ctxtAcName.Text.ToString().Trim() = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Account Name can not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtAcName.Focus()
                Exit Sub
            End If

            If ctxtcChequeName.Text.ToString().Trim() = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Cheque Print Name can not be left blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtcChequeName.Focus()
                Exit Sub
            End If
            lcXMLString = ""
            ' Each grid row becomes nine fields, each followed by "~", and the row is closed with
            ' "|". For example, "B1~123~SB~…~ADD~|". The loop stops at the first row with a blank
            ' BankCode, so rows after it are not sent. An empty grid gives "".
            For lnCount = 0 To grVwldbankdetails.RowCount - 1
                If grVwldbankdetails.GetRowCellValue(lnCount, "BankCode").ToString.Trim = "" Then Exit For
                lcXMLString = lcXMLString + grVwldbankdetails.GetRowCellValue(lnCount, "BankCode").ToString.Trim + "~" + grVwldbankdetails.GetRowCellValue(lnCount, "A/C No.").ToString.Trim + "~" + grVwldbankdetails.GetRowCellValue(lnCount, "Bank A/C Type").ToString.Trim + "~" + grVwldbankdetails.GetRowCellValue(lnCount, "TranNo").ToString.Trim + "~" + grVwldbankdetails.GetRowCellValue(lnCount, "BankName").ToString.Trim + "~" + grVwldbankdetails.GetRowCellValue(lnCount, "Branch").ToString.Trim + "~" + grVwldbankdetails.GetRowCellValue(lnCount, "MICR Code").ToString.Trim + "~" + grVwldbankdetails.GetRowCellValue(lnCount, "POA").ToString.Trim + "~" + grVwldbankdetails.GetRowCellValue(lnCount, "ADDDEL").ToString.Trim + "~" + "|"
            Next
            ' Yes continues with the save. No exits and leaves the entries as they are. Cancel
            ' calls refreshForm, which throws away the edits and returns to browse mode.
            lcAnswer = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
            If lcAnswer = vbYes Then
                WaitForm.Instance("Saving...", Me) = True
                Dim loOrecords As ArrayList
                loOrecords = New ArrayList
                With loOrecords
                    .Add("Oresult¥O¥C¥")
                    If mcUact = "I" Then
                        ' The firm number is sent with a trailing comma appended.
                        .Add("icfirmnumber¥I¥C¥" + ccboFirmnumber.Text.ToString.Trim + ",")
                    ElseIf mcUact = "U" Then
                        .Add("icfirmnumber¥I¥C¥" + ctxtFirmnumber.Text.ToString.Trim + ",")
                    End If

                    .Add("icfinancialyear¥I¥C¥" + gcFinancialyear)
                    .Add("icinternalclientcode¥I¥C¥" + mcInternalCode)
                    .Add("icmainclientcode¥I¥C¥" + ctxtAcCode.Text.ToString.Trim())
                    .Add("icaccountname¥I¥C¥" + ctxtAcName.Text.ToString.Trim())
                    .Add("icchequeprintname¥I¥C¥" + ctxtcChequeName.Text.ToString.Trim())
                    .Add("icaccounttype¥I¥C¥" + leAccountType.Text.ToString.Trim())
                    .Add("icaccountgroupcode¥I¥C¥" + mcGroupCode)
                    .Add("icbranchcode¥I¥C¥" + mcBranchCode)
                    ' The checkbox becomes a Y or N flag.
                    If chkRestrict.Checked = True Then
                        .Add("icrestrictbranchaccess¥I¥C¥" + "Y")
                    ElseIf chkRestrict.Checked = False Then
                        .Add("icrestrictbranchaccess¥I¥C¥" + "N")
                    End If
                    ' A blank optional text field is sent as a single space, not an empty string,
                    ' so each of these entries ends with a non-empty value.
                    .Add("icaccountprefix¥I¥C¥" & IIf(ctxtAcPrefix.Text.ToString.Trim() <> "", ctxtAcPrefix.Text.ToString.Trim(), " "))
                    .Add("icaddressline1¥I¥C¥" & IIf(ctxtAddress1.Text.ToString.Trim() <> "", ctxtAddress1.Text.ToString.Trim(), " "))
                    .Add("icaddressline2¥I¥C¥" & IIf(ctxtAddress2.Text.ToString.Trim() <> "", ctxtAddress2.Text.ToString.Trim(), " "))
                    .Add("icaddressline3¥I¥C¥" & IIf(ctxtAddress3.Text.ToString.Trim() <> "", ctxtAddress3.Text.ToString.Trim(), " "))
                    .Add("iccity¥I¥C¥" & IIf(ctxtCity.Text.ToString.Trim() <> "", ctxtCity.Text.ToString.Trim(), " "))
                    ' The pin code is numeric. When Val gives 0 (blank or "abc"), 0 is sent.
                    ' Otherwise the trimmed text is sent as typed, so "12ab" goes through because
                    ' Val("12ab") is 12.
                    .Add("inpincode¥I¥N¥" & IIf(Val(ctxtPinCode.Text.ToString.Trim()) <> 0, ctxtPinCode.Text.ToString.Trim(), 0))
                    .Add("icstate¥I¥C¥" & IIf(leState.Text.ToString.Trim() <> "", leState.Text.ToString.Trim(), " "))
                    .Add("iccountry¥I¥C¥" & IIf(leCountry.Text.ToString.Trim() <> "", leCountry.Text.ToString.Trim(), " "))
                    ' Unlike its neighbours, the ISD/STD text is tested and sent without trimming.
                    .Add("icisdstdnumber¥I¥C¥" & IIf(ctxtISDSTD.Text <> "", ctxtISDSTD.Text, " "))
                    .Add("ictelephone1¥I¥C¥" & IIf(ctxtTelNo1.Text.ToString.Trim() <> "", ctxtTelNo1.Text.ToString.Trim(), " "))
                    .Add("ictelephone2¥I¥C¥" & IIf(ctxtTelNo2.Text.ToString.Trim() <> "", ctxtTelNo2.Text.ToString.Trim(), " "))
                    .Add("ictelephone3¥I¥C¥" & IIf(ctxtTelNo3.Text.ToString.Trim() <> "", ctxtTelNo3.Text.ToString.Trim(), " "))
                    .Add("icfax¥I¥C¥" & IIf(ctxtFax.Text.ToString.Trim() <> "", ctxtFax.Text.ToString.Trim(), " "))
                    .Add("icmobile¥I¥C¥" & IIf(ctxtMobileNo.Text.ToString.Trim() <> "", ctxtMobileNo.Text.ToString.Trim(), " "))
                    .Add("icpager¥I¥C¥" & IIf(ctxtPager.Text.ToString.Trim() <> "", ctxtPager.Text.ToString.Trim(), " "))
                    .Add("icemailaddress¥I¥C¥" & IIf(ctxtEmailID.Text.ToString.Trim() <> "", ctxtEmailID.Text.ToString.Trim(), " "))
                    .Add("icpangir¥I¥C¥" & IIf(ctxtPAN.Text.ToString.Trim() <> "", ctxtPAN.Text.ToString.Trim(), " "))
                    .Add("icreferredby¥I¥C¥" & IIf(ctxtReferredby.Text.ToString.Trim() <> "", ctxtReferredby.Text.ToString.Trim(), " "))
                    ' The bank code comes from the lookup's EditValue, its key. The bank name on
                    ' the next line comes from the same lookup's display Text.
                    .Add("icbankcode¥I¥C¥" & IIf(leldBankName.EditValue <> "", leldBankName.EditValue, " "))
                    .Add("icbankname¥I¥C¥" & IIf(leldBankName.Text.ToString.Trim() <> "", leldBankName.Text.ToString.Trim(), " "))
                    .Add("icaccountnumber¥I¥C¥" & IIf(ctxtldbankacno.Text.ToString.Trim() <> "", ctxtldbankacno.Text.ToString.Trim(), " "))
                    .Add("icbankaccounttype¥I¥C¥" & IIf(leldbankactype.Text.ToString.Trim() <> "", leldbankactype.Text.ToString.Trim(), " "))
                    .Add("icbankbranchcode¥I¥C¥" & IIf(ctxtldbrcode.Text.ToString.Trim() <> "", ctxtldbrcode.Text.ToString.Trim(), " "))
                    .Add("iccmsbank¥I¥C¥" & IIf(leldBankCMS.Text.ToString.Trim() <> "", leldBankCMS.Text.ToString.Trim(), " "))
                    .Add("icmicrbankcode¥I¥C¥" & IIf(ctxtldbankmicr.Text.ToString.Trim() <> "", ctxtldbankmicr.Text.ToString.Trim(), " "))
                    ' This entry carries the "~" and "|" string built from the grid. It is empty
                    ' when the grid had no usable rows.
                    .Add("icbankdetails¥I¥C¥" + lcXMLString)
                    .Add("icoperationtype¥I¥C¥" + mcUact)
                    .Add("icoraefincode¥I¥C¥" & IIf(ctxtOracleCode.Text.ToString.Trim() <> "", ctxtOracleCode.Text.ToString.Trim(), " "))
                    ' The firm bank account type is always sent as the constant "Cheque".
                    .Add("icFirmBankaccounttype¥I¥C¥" + "Cheque")
                    ' The GST number has no single-space fallback, so an empty box is sent as an
                    ' empty value. The GST type below is sent from the lookup's EditValue as a
                    ' numeric entry.
                    .Add("icgstno¥I¥C¥" + ctxtgstnumber.Text.Trim())
                    .Add("inaccounttype¥I¥N¥" & leGSTType.EditValue)
                    .Add("icsourcebankcode¥I¥C¥" & IIf(leSourceBank.EditValue <> "", leSourceBank.EditValue, " "))
                End With
                ' Runs with the logged-in user id and password and the first gcDataString entry,
                ' and returns one status string.
                lcReturnString = ModDataCall.LD_ExecProcedure("ZENSATRO.SP_SETUPACCOUNT", loOrecords, gcUserId, gcUserPass, gcDataString(0), 1)
                ' The wait form is closed before either result message is shown.
                WaitForm.Instance("Loading...", Nothing) = False
                ' A result starting with "99" means success, and the text after those two
                ' characters is shown. For example, "99Saved" shows "Saved". Any other result
                ' shows the text from index 7 and keeps the form in edit mode with its entries. A
                ' result too short for these Substring calls throws, and the Catch passes it to
                ' CatchOperations.
                If lcReturnString.Substring(0, 2) <> "99" Then

                    DevExpress.XtraEditors.XtraMessageBox.Show(lcReturnString.Substring(7), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Else
                    DevExpress.XtraEditors.XtraMessageBox.Show(lcReturnString.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' Remembering the saved account code makes refreshForm display that account
                    ' instead of the record at the navigator's current position.
                    mcaccno = ""
                    mcaccno = ctxtAcCode.Text.ToString.ToString.Trim()
                    refreshForm()
                End If
            ElseIf lcAnswer = vbNo Then
                Exit Sub
            ElseIf lcAnswer = vbCancel Then
                refreshForm()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "Search"
    ''' <summary>
    ''' pHelpon is set before the shared search dialog opens. The selected result is split on "¥",
    ''' and its second field is passed to DisplayRecords. The navigator is then moved to the
    ''' position the dialog reports. An empty result leaves the form unchanged. The dialog is
    ''' disposed in Finally whether or not an error occurs.
    ''' </summary>
    Private Sub frmSetupAccounts_frmSearch() Handles Me.frmSearch
        Dim loShowSearch As New frmCommonSearch
        Try
            pHelpon = "LDSetupAC"
            loShowSearch.grvwSearch.OptionsView.ShowAutoFilterRow = True
            loShowSearch.ShowDialog(Me)
            Dim lcSearchRec() As String
            If loShowSearch.pcSearchRetString <> "" Then
                lcSearchRec = Split(loShowSearch.pcSearchRetString, "¥")
                DisplayRecords(lcSearchRec(1).Trim())
                DnFillDisplay.Position = loShowSearch.pnNetPosition
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            loShowSearch.Dispose()
        End Try
    End Sub
#End Region
#Region "Esc Key"
    ''' <summary>
    ''' Escape offers to clear the form only while inserting or updating. The P and N keys step the
    ''' navigator back or forward only outside those modes. F1 opens the help topic that matches the
    ''' selected tab, with topic 3021 for any other tab.
    ''' </summary>
    Private Sub frmSetupAccounts_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                If mcUact = "I" Or mcUact = "U" Then
                    If XtraMessageBox.Show("Clear Form Details", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then refreshForm()
                End If
            End If
            If mcUact <> "I" And mcUact <> "U" Then
                If e.KeyCode = Keys.P Then
                    DnFillDisplay.Buttons.DoClick(DnFillDisplay.Buttons.Prev)
                ElseIf e.KeyCode = Keys.N Then
                    DnFillDisplay.Buttons.DoClick(DnFillDisplay.Buttons.Next)
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                Select Case TabMain.SelectedTabPage.Name
                    Case "tbpagBankDetails"
                        Help.ShowHelp(Me, (Application.StartupPath & "\ZENSATRO.chm"), HelpNavigator.TopicId, "3023")
                    Case "tbpagBasicDetails"
                        Help.ShowHelp(Me, (Application.StartupPath & "\ZENSATRO.chm"), HelpNavigator.TopicId, "3022")
                    Case Else
                        Help.ShowHelp(Me, (Application.StartupPath & "\ZENSATRO.chm"), HelpNavigator.TopicId, "3021")
                End Select
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
#Region "RefreshForm"
    ''' <summary>
    ''' mcUact is cleared first, so the form is in browse mode before the controls are cleared and
    ''' disabled. Every menu item except Save is then enabled.
    ''' </summary>
    Private Sub refreshForm()
        Try
            mcUact = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loMenuItem In BrMainMenu.Items
                If loMenuItem.name = "Save" Then
                    loMenuItem.enabled = False
                Else
                    loMenuItem.enabled = True
                End If
            Next
            ' The position is saved before FillDNFillDisplay reloads the data and restored
            ' afterwards, so the reload does not lose the user's place.
            mnrecpos = DnFillDisplay.Position
            FillDNFillDisplay()

            DnFillDisplay.Position = mnrecpos
            DnFillDisplay.Enabled = True
            ' With no remembered account, the record shown is the first column of moDatatable at
            ' the restored position. If the table has no rows, that indexing throws and the Catch
            ' reports it.
            If mcaccno = "" Then
                DisplayRecords(moDatatable.Rows(DnFillDisplay.Position).Item(0).ToString())
            Else
                DisplayRecords(mcaccno)
            End If
            ' Back in browse mode, the firm number is shown in the text box instead of the
            ' insert-mode combo, and both grids are made read-only.
            Me.ccboFirmnumber.Visible = False
            Me.ctxtFirmnumber.Visible = True
            Me.grVwldbankdetails.OptionsBehavior.Editable = False
            Me.grvwFirmDetail.OptionsBehavior.Editable = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
#End Region
End Class
