' Handles the save, search and browse commands of an agent master form. Save checks the name,
' address, email and PAN fields, then builds an ordered list of quoted SQL literals and passes it
' to a stored procedure call on the company-specific master object. It reports the result and then
' reloads the display. Search and browse get a query from the same object, open a common dialog,
' and load the chosen agent through LDFillAgent while moving the DNFillDisplay navigator. Option
' Compare Text makes string comparisons here case-insensitive, including the "PS" success check.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Data.SqlClient
Imports System.Data
Imports DevExpress
Imports CCMService
Imports CCMService.Common
Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Shared by all three handlers, both for the save procedure call and for building the search
    ''' and browse queries, so it must be assigned before any menu event fires.
    ''' </summary>
    Dim _ObjClsCompanySpecifMaster As TORVEDOR.clsCompanySpecificMaster
    Dim _ObjLDToolBar As LDToolBar
    ''' <summary>
    ''' The Cancel branch reads this after LDFillDetails and passes the first column of the first
    ''' row to LDFillAgent as the agent code.
    ''' </summary>
    Dim DtAgentdetails As DataTable
    Dim GLDcommonFunctions As LDcommonFunctions
    ''' <summary>
    ''' Mode flag sent unescaped as the second stored-procedure value; the No and Cancel branches of
    ''' the save handler set it to "U".
    ''' </summary>
    Dim Status As String

    ''' <summary>
    ''' Wraps the text in single quotes and doubles any embedded quote, so O'Neil becomes 'O''Neil'.
    ''' A Nothing value would throw on Replace.
    ''' </summary>
    Private Shared Function LDSqlText(ByVal value As String) As String
        Return "'" + value.Replace("'", "''") + "'"
    End Function

    ''' <summary>
    ''' The answer is stored in a String and compared with numbers, so it is converted back: Yes is
    ''' 6, No is 7 and Cancel is 2. Any other value does nothing.
    ''' </summary>
    Private Sub ItmSave_ItemClick() Handles Me.SaveMenuClicked
        Dim result As String
        result = XtraMessageBox.Show(LDMSG_EnterSave, LDMaincaption + Text, MessageBoxButtons.YesNoCancel)
        If result = 6 Then
            ' In VB, comparing a string with Nothing treats Nothing as "", so this means "not
            ' blank after trimming". That guarantees Substring(0, 1) has a character to read. A
            ' name such as "9Ravi" is rejected.
            If ctxtAgentFirstName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtAgentFirstName.Text.Trim.Substring(0, 1)) Then
                    Dim ldresult As DialogResult
                    ldresult = XtraMessageBox.Show(LDInvalidEntry, LDMaincaption + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentFirstName.Focus()
                    Exit Sub
                End If
            End If
            ' Each failed check shows a message, focuses the offending control and exits, so the
            ' user fixes one field per save attempt and nothing reaches the database.
            If ctxtAgentFirstName.Text().IsNothingOrEmpty Then
                Dim ldresult As DialogResult
                ldresult = XtraMessageBox.Show(LDResourceMgr.GetString("MdlMainModule_EnterGroupName"), LDMaincaption + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentFirstName.Focus()
                Exit Sub
            End If
            If ctxtAgentMiddleName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtAgentMiddleName.Text.Trim.Substring(0, 1)) Then
                    Dim ldresult As DialogResult
                    ldresult = XtraMessageBox.Show(LDInvalidEntry, LDMaincaption + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentMiddleName.Focus()
                    Exit Sub
                End If
            End If
            If ctxtAgentMiddleName.Text().IsNothingOrEmpty Then
                XtraMessageBox.Show(LDResourceMgr.GetString("MdlMainModule_EnterGroupName"), LDMaincaption + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentMiddleName.Focus()
                Exit Sub
            End If
            If ctxtAgentLastName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtAgentLastName.Text.Trim.Substring(0, 1)) Then
                    Dim ldresult As DialogResult
                    ldresult = XtraMessageBox.Show(LDInvalidEntry, LDMaincaption + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentLastName.Focus()
                    Exit Sub
                End If
            End If
            If ctxtAgentLastName.Text().IsNothingOrEmpty Then
                Dim ldresult As DialogResult
                ldresult = XtraMessageBox.Show(LDResourceMgr.GetString("MdlMainModule_EnterGroupName"), LDMaincaption + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentLastName.Focus()
                Exit Sub
            End If
            If ctxtAgentAddress1.Text().IsNothingOrEmpty Then
                XtraMessageBox.Show(LDResourceMgr.GetString("MdlMainModule_EnterGroupName"), LDMaincaption + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentAddress1.Focus()
                Exit Sub
            End If
            ' Email and PAN are optional: a blank value is accepted, and only non-blank text has
            ' to pass the format check.
            If Not ctxtPermanentEmailid.Text.Trim = "" And Not GLDcommonFunctions.LD_EmailCheck(ctxtPermanentEmailid.Text, False) Then
                XtraMessageBox.Show(LDEmailIDExp, LDMaincaption + Text, MessageBoxButtons.OK)
                ctxtPermanentEmailid.Focus()
                Exit Sub
            End If
            If Not ctxtCorrespondenceEmailId.Text.Trim = "" And Not GLDcommonFunctions.LD_EmailCheck(ctxtCorrespondenceEmailId.Text, False) Then
                Dim ldresult As DialogResult
                ldresult = XtraMessageBox.Show(LDEmailIDExp, LDMaincaption + Text, MessageBoxButtons.OK)
                ctxtCorrespondenceEmailId.Focus()
                Exit Sub
            End If
            If Not ctxtPANNumber.Text.Trim = "" And Not LDcommonFunctions.LD_PANCheck(ctxtPANNumber.Text) Then
                Dim ldresult As DialogResult
                ldresult = XtraMessageBox.Show(LDPanNoExp, LDMaincaption + Text, MessageBoxButtons.OK)
                ctxtPANNumber.Focus()
                Exit Sub
            End If
            ' The wait-form flag is raised only around the database call and cleared before any
            ' result message is shown.
            WaitForm.Instance.IsOpenFrm = True
            ' Values are positional, so their order must match the parameters of
            ' spCCM_M_AGENT_MASTER. Adding, removing or reordering a field here needs the same
            ' change in the procedure call. The first two entries are added without LDSqlText
            ' escaping.
            Dim ArrList As New ArrayList
            With ArrList
                .Add("'@Trans'")
                .Add("'" + Status + "'")
                .Add(LDSqlText(ctxtAgentcode.Text.Trim()))
                .Add(LDSqlText(ctxtAgentFirstName.Text.Trim()))
                .Add(LDSqlText(ctxtAgentMiddleName.Text.Trim()))
                .Add(LDSqlText(ctxtAgentLastName.Text.Trim()))
                .Add(LDSqlText(ctxtAgentAddress1.Text.Trim()))
                .Add(LDSqlText(ctxtAgentAddress2.Text.Trim()))
                .Add(LDSqlText(ctxtAgentAddress3.Text.Trim()))
                .Add(LDSqlText(leCityMast.Text.Trim()))
                .Add(LDSqlText(leStateMast.Text.Trim()))
                .Add(LDSqlText(ctxtAgentPinCode.Text.Trim()))
                .Add(LDSqlText(ctxtPermanentEmailid.Text.Trim))
                .Add(LDSqlText(ctxtCorrespondenceAddress1.Text.Trim))
                .Add(LDSqlText(ctxtCorrespondenceAddress2.Text.Trim))
                .Add(LDSqlText(ctxtCorrespondenceAddress3.Text.Trim))
                .Add(LDSqlText(leCorrCity.Text.Trim))
                .Add(LDSqlText(leCorrState.Text.Trim))
                .Add(LDSqlText(ctxtCorrespondencePinCode.Text.Trim))
                .Add(LDSqlText(ctxtCorrespondenceEmailId.Text.Trim))
                .Add(LDSqlText(ctxtPANNumber.Text.Trim))
                .Add(LDSqlText(ctxtEmployeeAddressProof.Text.Trim))
                .Add(LDSqlText(leSmCode.Text.Trim))
                .Add(LDSqlText(ctxtQualification.Text.Trim))
                ' An empty date is sent as the literal ''. Otherwise it is formatted with the
                ' current culture's abbreviated month, for example 5 March 1990 becomes
                ' '05/Mar/1990'.
                If dtxtIsueDate.Text = "" Or IsDBNull(dtxtIsueDate.Text) Then
                    .Add("''")
                Else
                    .Add("'" + dtxtIsueDate.DateTime.ToString("dd/MMM/yyyy") + "'")
                End If
                .Add(LDSqlText(ctxtBankName.Text.Trim))
                .Add(LDSqlText(ctxtBankBranch.Text.Trim))
                .Add(LDSqlText(ctxtBankAccount.Text.Trim))
                .Add(LDSqlText(ctxtAccountType.Text.Trim))
                .Add(LDSqlText(ctxtAgentTeleNo.Text.Trim))
                .Add(LDSqlText(ctxtAgentMobile.Text.Trim))
                If dtxtDateofBirth.Text = "" Or IsDBNull(dtxtDateofBirth.Text) Then
                    .Add("''")
                Else
                    .Add("'" + dtxtDateofBirth.DateTime.ToString("dd/MMM/yyyy") + "'")
                End If
                .Add(LDSqlText(leRSMCode.Text.Trim))
            End With
            Dim result1 As String
            ' The returned text starts with a two-character status code, and "PS" marks success.
            ' Any following lines are separated by newlines.
            result1 = _ObjClsCompanySpecifMaster.ExecInsUpdRFSql("spCCM_M_AGENT_MASTER", ArrList, "TRYCATCH")

            WaitForm.Instance.IsOpenFrm = False
            Dim msgArray() As String
            ' On failure only the first line, minus its two-character code, is shown. On success
            ' the whole text after the code is shown, so "PSSaved" displays "Saved".
            msgArray = Split(result1, Environment.NewLine, , CompareMethod.Text)
            If Not result1.Substring(0, 2) = "PS" Then
                XtraMessageBox.Show(msgArray(0).Substring(2), LDMaincaption + Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                Dim ldresult As DialogResult
                ldresult = XtraMessageBox.Show(result1.Substring(2), LDMaincaption + Text, MessageBoxButtons.OK)
            End If

            ' After a successful save the list is reloaded, the saved agent is shown again by its
            ' code, the toolbar is reset, the controls are locked and the navigator is re-enabled.
            ArrList.Clear()
            Call LDFillDetails()
            Call LDFillAgent(ctxtAgentcode.Text)
            CType(LDGetParentMenuClass("frmMdiMain"), frmMdiMain).LD_EnableDisableToolBar(brMainmenu, ItmAgentMaster)
            GLDcommonFunctions.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
        ElseIf result = 7 Then
            GLDcommonFunctions.LD_EnableChange(Me, True)
            ctxtAgentcode.Enabled = False
            Status = "U"
        ElseIf result = 2 Then
            Status = "U"
            GLDcommonFunctions.LD_ClearControls(Me)
            GLDcommonFunctions.LD_EnableChange(Me, False)
            For Each menus As Object In brMainmenu.Items
                If menus.Category = ItmAgentMaster Then
                    menus.Enabled = False
                Else
                    menus.Enabled = True
                End If
            Next
            Call LDFillDetails()
            If DtAgentdetails.Rows.Count > 0 Then
                Call LDFillAgent(DtAgentdetails.Rows(0).Item(0).ToString())
            End If
            DNFillDisplay.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Asks getAgentMaster for the search query. With view rights, the returned text is decrypted
    ''' and only the part before LDMasterSplit is used as the SQL. The shared pcCommonSearchParam is
    ''' cleared before the dialog opens.
    ''' </summary>
    Private Sub ItmAgentSearch_ItemClick() Handles Me.SearchMenuClicked
        Dim frmcomSearch As New frmCommonSearch
        Dim LstrCompSearchOrderRes As String
        Dim splstr() As String
        LstrCompSearchOrderRes = _ObjClsCompanySpecifMaster.getAgentMaster(CONSTflagSearch, 8, "", "", "", gstrSqlRights)
        If gstrSqlRights = CONSTViewRights Then
            LstrCompSearchOrderRes = CommonCryptoEngine.DecryptSql(LstrCompSearchOrderRes, strSQL_INJ_DEC_KEY)
            splstr = Split(LstrCompSearchOrderRes, LDMasterSplit)
            LstrCompSearchOrderRes = splstr(0) + ""
        End If
        pcCommonSearchParam = ""
        With frmcomSearch
            .pcSearchFormCap = LDResourceMgr.GetString("FrmAgentMaster_AgentsearchForm")
            .pcColWidth = LDAgentWidth
            .Height = 348
            .SearchSQL = LstrCompSearchOrderRes
            .OrderBy = LDAgentOrder
            .SearchFiledsList = LDAgentSearchList
            .ShowDialog(Me)
            Dim splstr1 As String()
            ' The first LDMasterSplit-separated piece of the dialog's return string is used as the
            ' agent code. The navigator then moves to the position the dialog reports.
            splstr1 = Split(frmcomSearch.pcSearchRetString, LDMasterSplit)
            Call LDFillAgent(splstr1(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    ''' <summary>
    ''' Unlike search, the browse query is used as returned, with no decryption step. An empty
    ''' return string means nothing was chosen, and the form is left unchanged.
    ''' </summary>
    Private Sub ItmAgentBrowse_itemClick() Handles Me.BrowseMenuClicked
        Dim frmComBrowse As New FrmCommonBrowse
        Dim LstrCompSearchOrderRes As String

        LstrCompSearchOrderRes = _ObjClsCompanySpecifMaster.getAgentMaster(CONSTflagSearch, 8, "", "", "", gstrSqlRights)
        With frmComBrowse
            .pcBrowFormCap = "Agent Browse"
            .pcColWidth = LDAgentWidth
            .pcBrowQuery = LstrCompSearchOrderRes
            .pcBrowseInputString = "Agent"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then
            Else
                Call LDFillAgent(frmComBrowse.pcBrowRetString)
                DNFillDisplay.Position = .pnNetPosition
            End If
        End With
    End Sub
End Class
