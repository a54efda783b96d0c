' Handles saving, searching and record navigation for a franchisee master form. Save asks
' Yes/No/Cancel, checks the code, name and e-mail, then sends the fields as "key=value" strings
' with the current strFlag to CommonFun.Doaction and reloads the record if the reply starts with
' "01". Search and the navigator both end in LD_Search with a record key; the navigator takes that
' key from the first column of dt. Option Compare Text makes the string comparisons here, such as
' toolbar captions and button names, ignore case.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class frmidbifranchiseemast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim tb As LDToolBar
    ''' <summary>
    ''' Rows whose first column holds the key that LD_Search takes; navigation and Cancel both read
    ''' from it.
    ''' </summary>
    Dim dt As DataTable
    Dim cf As LDcommonFunctions
    ''' <summary>
    ''' Mode sent to the service as "Flag="; it is compared with CommonFlag.AddFlag to tell add mode
    ''' from update mode.
    ''' </summary>
    Dim strFlag As String

    ' Click Save button.
    Private Sub btnSave_Click() Handles Me.SaveClick
        ' Yes saves, No goes back to editing with the mode kept, and Cancel throws away the edits
        ' and reloads a record.
        Dim iResult As Integer = XtraMessageBox.Show(AppMessages.SaveButtonClick, ApplicationSetting.ProjectName & Me.Text, MessageBoxButtons.YesNoCancel)
        Dim strCommand As ArrayList
        If iResult = DialogResult.Yes Then
            ' To validae code having null and blank value
            If LDcommonFunctions.LD_CheckNull(ctxtFranchiseeCode.Text) = True Then
                Dim iResut As DialogResult = XtraMessageBox.Show(AppMessages.CodeMessageEmpty, ApplicationSetting.ProjectName & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtFranchiseeCode.Focus()
                Exit Sub
            End If

            ' In VB a trimmed blank string equals Nothing, so a blank name skips this check and is
            ' caught by LD_CheckNull below; a name such as "9Stars" is rejected here because its
            ' first character is numeric.
            If Not ctxtFranchiseeName.Text.Trim = Nothing Then
                If IsNumeric(ctxtFranchiseeName.Text.Trim.Substring(0, 1)) = True Then
                    Dim iResut As DialogResult = XtraMessageBox.Show(AppMessages.FirstCharMessage7, ApplicationSetting.ProjectName & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtFranchiseeName.Focus()
                    Exit Sub
                End If
            End If

            ' To validae Description having null and blank values
            If LDcommonFunctions.LD_CheckNull(ctxtFranchiseeName.Text) = True Then
                Dim iResut As DialogResult = XtraMessageBox.Show(AppMessages.DiscriptionMessageEmpty, ApplicationSetting.ProjectName & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtFranchiseeName.Focus()
                Exit Sub
            End If

            ' To validae Email-id having null and blank values
            If Not ctxtEmailID.Text.Trim = "" Then
                If cf.LD_EmailCheck(ctxtEmailID.Text, False) = False Then
                    Dim iResut As DialogResult = XtraMessageBox.Show(AppMessages.EMAIL_ENTER, ApplicationSetting.ProjectName & Me.Text, MessageBoxButtons.OK)
                    ctxtEmailID.Focus()
                    Exit Sub
                End If
            End If

            WaitForm.Instance("Processing, please wait...", Me) = True
            strCommand = New ArrayList
            With strCommand
                ' The list starts with the action word, followed by one "key=value" entry per
                ' field; the franchisee code is sent under the key "Authorized".
                .Add("DoAction")
                .Add("Flag=" & strFlag)
                .Add("Authorized=" & ctxtFranchiseeCode.Text.Trim)
                .Add("FranchiseeName=" & ctxtFranchiseeName.Text.Trim)
                .Add("BranchCode=" & leBranchCode.Text.Trim)
                .Add("RegionCode=" & leRegionCode.Text.Trim)
                .Add("Add1=" & ctxtAddress1.Text.Trim)
                .Add("Add2=" & ctxtAddress2.Text.Trim)
                .Add("Add3=" & ctxtAddress3.Text.Trim)
                .Add("City=" & leCityMast.Text.Trim)
                .Add("State=" & leStateMast.Text.Trim)
                .Add("PinCode=" & ctxtPinCode.Text.Trim)
                .Add("Country=" & ctxtCountry.Text.Trim)
                .Add("Phone=" & ctxtPhonenumber.Text.Trim)
                .Add("Fax=" & ctxtFaxnumber.Text.Trim)
                .Add("Mobile=" & ctxtMobileNumber.Text.Trim)
                ' The check box is sent as "1" or "0".
                .Add("SendSms=" & IIf(chkSendSMS.Checked = True, "1", "0"))
                .Add("EmailID=" & ctxtEmailID.Text.Trim)
                .Add("ContactPerson=" & ctxtContactPerson.Text.Trim)
            End With
            WaitForm.Instance("Processing completed.", Nothing) = False
            Dim txt As String = CommonFun.Doaction("Idbifranchisee", strCommand, ApplicationSetting.ETI_Auth, ApplicationSetting.ETI_Key, ApplicationSetting.CCM_Keys(0), 1)
            ' The reply's first two characters are a status code, and its parts are separated by
            ' Chr(0).
            Dim cArr() As String = Split(txt, Chr(0), -1, CompareMethod.Text)

            ' For any code other than "01", only the first part is shown, without its code. On
            ' success the whole reply is shown without the code, so "01Saved" shows "Saved".
            If txt.Substring(0, 2) <> "01" Then
                iResult = XtraMessageBox.Show(cArr(0).Substring(2), ApplicationSetting.ProjectName & Me.Text, MessageBoxButtons.OK)
            Else
                iResult = XtraMessageBox.Show(txt.Substring(2), ApplicationSetting.ProjectName & Me.Text, MessageBoxButtons.OK)
                ' After a successful save, the form resets, reloads the saved code, and locks its
                ' controls with Save disabled.
                LD_Oncancel()
                LD_Search(ctxtFranchiseeCode.Text)
                tb.LD_EnableDisableToolBar(brMainMenu, CommonToolbar.Save)
                cf.LD_EnableChange(Me, False)
                DNFillDisplay.Enabled = True
            End If

        ElseIf iResult = DialogResult.No Then
            ' No keeps the typed values and makes the controls editable again.
            cf.LD_EnableChange(Me, True)
            ' The next line keeps add mode and otherwise sets update mode, so the code field stays
            ' editable only in add mode.
            ctxtFranchiseeCode.Enabled = IIf(Me.strFlag = CommonFlag.AddFlag, True, False)
            Me.strFlag = IIf(Me.strFlag = CommonFlag.AddFlag, CommonFlag.AddFlag, CommonFlag.UpdateFlag)
        ElseIf iResult = DialogResult.Cancel Then
            ' Cancel goes back to update mode, clears and locks the controls, enables every
            ' toolbar item except Save, and shows the first row of dt if there is one.
            strFlag = CommonFlag.UpdateFlag
            cf.LD_ClearControls(Me)
            cf.LD_EnableChange(Me, False)
            For Each ctl As Object In brMainMenu.Items
                If ctl.Caption = CommonToolbar.Save Then
                    ctl.Enabled = False
                Else
                    ctl.Enabled = True
                End If
            Next
            LD_Oncancel()
            If dt.Rows.Count > 0 Then
                LD_Search(dt.Rows(0).Item(0).ToString)
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Sub btnSearch_Click() Handles Me.SearchClick
        Dim ofrm As New frmCommonSearch
        ofrm.pcSearchFormCap = "Search Norbeno Franchisee"
        Dim field As String = ""
        ' The field list is a pipe-separated set of column captions. When encryption is required,
        ' a random key is appended after "||" and the whole string is encrypted with CCM_Key.
        field = field & "ID|Authorised|"
        field = field & "Franchisee Name|Brnach Code|"
        field = field & "Region Code|"
        field = field & "City|State|"
        field = field & "Contact Person"
        If ApplicationSetting.EncrDecrReq = "Y" Then
            ApplicationSetting.SearchKey = Rnd()
            field = field & "||" & ApplicationSetting.SearchKey
            Logger.WriteLog(LogCategory.Database, "Search command before encryption:" & field)
            field = CommonCryptoEngine.EncryptSql(field, ApplicationSetting.CCM_Key)
            Logger.WriteLog(LogCategory.Database, "Search command after encryption:" & field)
        End If

        ' Cleared so that no earlier search result is carried into this dialog.
        ApplicationSetting.SearchRslt = ""
        With ofrm
            .pcColWidth = "25|50"
            .Height = 348
            .SearchSQL = field
            .SearchFiledsList = "Id,Authorized,NewCode,Description,CreatedOn,CreatedBy,ModifiedBy,ModifiedOn,DeletedBy,DeletedOn,Deleted,MAKER,MAKER_DT,VERIFIER,VERIFIER_DT,VERIFIED,EXTRACT_DT"
            Dim pfresult As DialogResult = .ShowDialog(Me)

            ' The dialog returns a Chr(5)-separated string whose first part is the key to load;
            ' the navigator then moves to the position the dialog reports.
            Dim strSearch As String() = Split(ofrm.pcSearchRetString, Chr(5), -1, CompareMethod.Text)
            LD_Search(strSearch(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    Private Sub ImageButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs)
        Try
            Dim iPosition As Integer = DNFillDisplay.Position

            ' Buttons other than these four leave the position unchanged.
            Select Case e.Button.ButtonType.ToString
                Case "First" : iPosition = 0
                Case "Last" : iPosition = dt.Rows.Count - 1
                Case "Next" : iPosition = iPosition + 1
                Case "Prev" : iPosition = iPosition - 1
            End Select

            ' Out-of-range moves are ignored. For example, Next on the last of 5 rows gives 5,
            ' which fails the check, and Last on an empty table gives -1.
            If iPosition >= 0 And iPosition <= dt.Rows.Count - 1 Then
                LD_Search(dt.Rows(iPosition).Item(0).ToString)
            End If
        Catch ex As Exception
            ' Errors are logged and not rethrown, so a failed move leaves the current record
            ' shown.
            ErrorLogger.Log(ex, Me)
        End Try
    End Sub
End Class
