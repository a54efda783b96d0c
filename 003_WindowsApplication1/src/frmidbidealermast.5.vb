' Handles the toolbar events of a dealer master form: browsing for a record, saving, entering edit
' mode, cancelling and exiting. mdt holds the loaded records, and its first row's first column is
' the key used to redisplay a record after a save or cancel. pc_FormStatus records which action is
' under way, and the save handler reads it back before showing its confirmation. A save packs
' every field into an ArrayList, hands it to ExecuteSaveCollection and reloads mdt through
' FillDataTable. Option Compare Text makes the string comparisons here case-insensitive, so a Tag
' of "save" still matches "Save".
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Variable Declaration"
    ''' <summary>
    ''' Used to switch the buttons of brMainMenu between their browse-mode and edit-mode states.
    ''' </summary>
    Private MToolBar As LDToolBar
    ''' <summary>
    ''' Its row count decides whether save and edit may run, and its first row is shown after a save
    ''' or a cancel.
    ''' </summary>
    Private mdt As DataTable
    Private MCommon As LDcommonFunctions
    ''' <summary>
    ''' Holds a message-table code that is set by save, edit and cancel, and compared within the
    ''' save handler.
    ''' </summary>
    Private pc_FormStatus As String
    ''' <summary>
    ''' Set to True only once the user confirms the exit prompt.
    ''' </summary>
    Private pc_CloseForm As Boolean
#End Region

#Region "Controls"
#End Region

#Region "Methods"
    ''' <summary>
    ''' Builds the browse query from message-table fragments and opens the common browse dialog; the
    ''' chosen key, not the dialog result, decides whether a record is loaded.
    ''' </summary>
    Private Sub FillNavigator() Handles Me.BrowseClicked
        Using objBrowse As New FrmCommonBrowse()
        Dim strBrowsequery As String = ""
        strBrowsequery += omsg(5000338)
        strBrowsequery += omsg(5000532)
        strBrowsequery += omsg(5000710)
        strBrowsequery += omsg(5000886)
        strBrowsequery += omsg(5001138)
        strBrowsequery += omsg(5001348)
        strBrowsequery += omsg(5001568)
        strBrowsequery += omsg(5001708)
        strBrowsequery += omsg(5001870)
        strBrowsequery += omsg(5002074)
        strBrowsequery += omsg(5002220)
        strBrowsequery += omsg(5002390)
        strBrowsequery += omsg(5002578)
        strBrowsequery += omsg(5002736)
        strBrowsequery += omsg(5002940)
        strBrowsequery += omsg(5003106)

        strBrowsequery += omsg(4999179)
        strBrowsequery += omsg(4999341)
        strBrowsequery += omsg(4999487)
        strBrowsequery += omsg(4999733)
        strBrowsequery += omsg(4999891)
        strBrowsequery += omsg(5000033)

        If gs_parent_co_code = omsg(38015) Then
            ' Rnd yields a value in [0, 1), and its text form becomes a per-call key that is
            ' appended to the query before encryption and kept in gs_RandomKey.
            gs_RandomKey = CStr(Rnd())
            strBrowsequery = strBrowsequery + omsg(38018) + gs_RandomKey
            Logger.WriteLog(LogCategory.Debug, omsg(38023) + strBrowsequery)
            strBrowsequery = CommonCryptoEngine.EncryptSql(strBrowsequery, omsg(38056))
            Logger.WriteLog(LogCategory.Debug, omsg(38089) + strBrowsequery)
        End If

        With objBrowse
            .pcBrowFormCap = omsg(5003236)
            .pcColWidth = ""
            .pcBrowQuery = strBrowsequery
            .pcBrowseInputString = omsg(5000246)
            Dim strDialogresult As System.Windows.Forms.DialogResult = .ShowDialog(Me)
            ' An empty return string means nothing was picked, so the current display is left
            ' untouched.
            If .pcBrowRetString = String.Empty Then
                Return
            End If
            DNFillDisplay_Fill(objBrowse.pcBrowRetString)
            ' Moves the navigator to the position the browse dialog reports, so that later
            ' navigation continues from the chosen row.
            Me.DNFillDisplay.Position = CInt(.pnNetPosition)
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Runs on SaveClicked. It is refused outright while mdt has no rows, and otherwise it asks for
    ''' confirmation first.
    ''' </summary>
    Private Sub AddButtonClick() Handles Me.SaveClicked

        If mdt.Rows.Count = 0 Then
            Dim MsgResult As DialogResult = XtraMessageBox.Show(omsg(5003307), omsg(1127371) + Me.Text, MessageBoxButtons.OK)
            Return
        End If

        If XtraMessageBox.Show(omsg(1895483), omsg(1127371) + Me.Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then
            Return
        End If

        Me.pc_FormStatus = omsg(68899)
        WaitForm.Instance("Please wait while saving data.", Me) = True
        Dim mSaveCollection As New ArrayList

        With mSaveCollection

            ' The first entry names the stored procedure, and every later entry is
            ' "PARAMETER~value", with the tilde separating name from trimmed value.
            .Add("SP/IU_TBL_IDBIDEALERMAST")

            .Add("PC_COMPANYCODE~" + gs_companycode)
            .Add("PC_DEALERCODE~" + Me.ctxtDealerCode.Text.Trim)
            .Add("PC_DEALERNAME~" + Me.ctxtDealerName.Text.Trim)
            .Add("PC_BRANCHCODE~" + Me.leBranchCode.Text.Trim)
            .Add("PC_REGIONCODE~" + Me.leRegionCode.Text.Trim)
            .Add("PC_TEAMLEADID~" + Me.leTeamLeaderId.Text.Trim)
            .Add("PC_FRANCHISEECODE~" + Me.leFranchiseeID.Text.Trim)
            .Add("PC_ADDRESS1~" + Me.ctxtAddress1.Text.Trim)
            .Add("PC_ADDRESS2~" + Me.ctxtAddress2.Text.Trim)
            .Add("PC_ADDRESS3~" + Me.ctxtAddress3.Text.Trim)
            .Add("PC_CITY_CODE~" + Me.leCityMast.Text.Trim)
            .Add("PC_STATE_CODE~" + Me.leStateMast.Text.Trim)
            .Add("PC_PINCODE~" + Me.ctxtPinCode.Text.Trim)
            .Add("PC_COUNTRY~" + Me.ctxtCountry.Text.Trim)
            .Add("PC_PHONENUMBER~" + Me.ctxtPhonenumber.Text.Trim)
            .Add("PC_FAXNUMBER~" + Me.ctxtFaxnumber.Text.Trim)
            .Add("PC_MOBILENUMBER~" + Me.ctxtMobileNumber.Text.Trim)
            ' The checkbox is sent as "Y" or "N" rather than as a Boolean.
            .Add("PC_SEND_SMS~" & IIf(Me.chkSendSMS.Checked = True, "Y", "N"))
            .Add("PC_EMAIL~" + Me.ctxtEmailID.Text.Trim)
            .Add("PC_CONTACT_PERSON~" + Me.ctxtContactPerson.Text.Trim)
            .Add("PC_AGENTCODE~" + Me.leAgentCode.Text.Trim)
            .Add("PC_PANNUMBER~" + Me.ctxtPanNumber.Text.Trim)
            .Add("PC_BANKNAME~" + Me.ctxtBankName.Text.Trim)
            .Add("PC_BRANCHNAME~" + Me.ctxtBranchName.Text.Trim)
            .Add("PC_ACCOUNTNUMBER~" + Me.ctxtAccountNumber.Text.Trim)
            .Add("PC_MICR_CODE~" + Me.ctxtMICRCode.Text.Trim)
            .Add("PC_IS_EMPLOYEE~" & IIf(Me.chkEmployee.Checked = True, "Y", "N"))
        End With

        WaitForm.Instance("Please wait while saving data.", Nothing) = False

        Dim mReturnValue As String
        mReturnValue = ExecuteSaveCollection(omsg(5003502), _
            mSaveCollection, gs_companycode, _
            gs_branchcode, gs_ConnectionStrings(0), 1)

        Dim vararrstr() As String
        ' The return string is split on a separator, and its first two characters carry the
        ' status; on failure the text after those two characters of the first segment is shown, so
        ' a first segment "E1Duplicate" would display "Duplicate".
        vararrstr = Split(mReturnValue, omsg(742841))
        If mReturnValue.Substring(0, 2) <> omsg(2104) Then
            XtraMessageBox.Show(vararrstr(0).Substring(2), omsg(1127371) + Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        mSaveCollection.Clear()
        FillDataTable()

        If Me.pc_FormStatus = omsg(68899) Then
            Dim msg = XtraMessageBox.Show(omsg(5003549), omsg(1127371) + Me.Text, MessageBoxButtons.OK)
        End If
        ' After a successful save the toolbar returns to browse mode, the controls are cleared and
        ' locked, and the first reloaded row is displayed.
        MToolBar.LD_EnableDisableToolBar(Me.brMainMenu, omsg(71280))
        MCommon.LD_ClearControls(Me)
        MCommon.LD_EnableChange(Me, False)

        If mdt.Rows.Count > 0 Then
            DNFillDisplay_Fill(mdt.Rows(0).Item(0).ToString())
            Me.DNFillDisplay.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Edit needs at least one loaded row; it unlocks the controls and then disables the buttons
    ''' tagged Save or New.
    ''' </summary>
    Private Sub EditButtonClick() Handles Me.EditClicked
        If mdt.Rows.Count <= 0 Then
            Dim MsgResult As DialogResult = XtraMessageBox.Show(omsg(5003307), omsg(1127371) + Me.Text, MessageBoxButtons.OK)
            Return
        End If

        Me.pc_FormStatus = omsg(149407)
        MCommon.LD_EnableChange(Me, True)
        MToolBar.LD_EnableDisableToolBar(Me.brMainMenu, omsg(71262))

        For Each Item In Me.brMainMenu.Items
            If Item.Tag = "Save" Or Item.Tag = "New" Then
                Item.Enabled = False
            End If
        Next

        ' The dealer code stays read-only while editing, along with the name boxes beside the
        ' region, branch, team leader, franchisee and agent lookups.
        Me.ctxtDealerCode.Enabled = False
        Me.ctxtNORBENORegionName.Enabled = False
        Me.ctxtNORBENOBranchName.Enabled = False
        Me.ctxtNORBENOTeamLeaderName.Enabled = False
        Me.ctxtFranchiseeName.Enabled = False
        Me.ctxtNORBENOAgentname.Enabled = False

        ' Disabling the navigator keeps the displayed record from changing in the middle of an
        ' edit.
        Me.DNFillDisplay.Enabled = False
        Me.ctxtDealerName.Focus()
    End Sub

    Private Sub ExitButtonClick() Handles Me.ExitClicked
        If XtraMessageBox.Show(omsg(1800114), omsg(1127371) + Me.Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then
            Exit Sub
        End If
        pc_CloseForm = True
        ' Re-enables menu items on frmMenu before this form closes.
        With My.Forms.frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnuNorbenoDealer.Enabled = True
        End With

        ' References are released before Dispose and Close.
        MCommon = Nothing
        MToolBar = Nothing
        mdt = Nothing
        GC.Collect()
        GC.SuppressFinalize(Me)
        Dispose(True)
        Me.Close()
    End Sub

    Private Sub CancelButtonClick() Handles Me.CancelClicked
        If XtraMessageBox.Show(omsg(1814868), omsg(1127371) + Me.Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then
            Exit Sub
        End If
        Me.pc_FormStatus = omsg(68896)
        MCommon.LD_ClearControls(Me)
        MCommon.LD_EnableChange(Me, False)

        ' Every toolbar item is enabled except the one whose Tag equals the same code passed to
        ' LD_EnableDisableToolBar after a save.
        For Each Item In Me.brMainMenu.Items
            If Item.Tag = omsg(71280) Then
                Item.Enabled = False
            Else
                Item.Enabled = True
            End If
        Next
        ' Reloading mdt discards any unsaved edits, and the first row is shown again when one
        ' exists.
        FillDataTable()

        If mdt.Rows.Count > 0 Then
            Me.DNFillDisplay.Enabled = True
            DNFillDisplay_Fill(mdt.Rows(0).Item(0).ToString())
        End If
    End Sub

#End Region

End Class
