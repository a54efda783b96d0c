' Runs the toolbar actions of an agent master form: New and Edit unlock the controls, Help picks a
' record from a browse dialog, Save sends the fields to a stored routine, and Delete and Exit
' return the form to a locked or closed state. The handlers share the pccancel flag, the
' tblNORBENOAgent table and the two helper objects, and after each change LD_RefreshInterFace and
' LD_BindToControls reload and show a record. Save reads the edit controls, so it is meant to
' follow New or Edit, which enable them and disable the New and Delete items until Save finishes.
Option Compare Text
Imports DevExpress.XtraEditors

Partial Public Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Dim brMnutoolbar As LDToolBar
    ''' <summary>
    ''' Save, Edit and Delete count its rows, and the first column of row 0 is passed to
    ''' LD_BindToControls to show a record after Save or Delete.
    ''' </summary>
    Dim tblNORBENOAgent As DataTable
    Dim brTabCommon As LDcommonFunctions
    ''' <summary>
    ''' New, Edit and Save set this to "N" and Delete sets it to "Y"; Save sends it to the stored
    ''' routine as ccode and checks it again after a successful call.
    ''' </summary>
    Dim pccancel As String
    Dim pcIsClosing As Boolean

    Private WithEvents ctxtAgentName As DevExpress.XtraEditors.TextEdit

    Private Sub brMnuNew_Click() Handles Me.NewItemClick
        Dim pcrecord As String = "Select Agent details"
        Dim pcformname As String = "Agent Master"
        ' The check runs first, and a False result leaves the form untouched.
        Dim pbretmodi As Boolean = LD_Validate_RecordFound_or_Not(pcrecord, pcformname)

        If pbretmodi = False Then Exit Sub
        brTabCommon.LD_ClearControls(Me)
        pccancel = "N"

        brTabCommon.LD_EnableChange(Me, True)
        brMnutoolbar.LD_EnableDisableToolBar(brMainMenu, "NEW")
        ' Option Compare Text makes these caption tests case-insensitive, so "delete" or "NEW"
        ' would also match.
        For Each itm In brMainMenu.Items
            If itm.caption = "Delete" Or itm.caption = "New" Then
                itm.enabled = False
            End If
        Next
        ' DNFillDisplay is turned off so its Position, which Help sets, cannot change while a new
        ' record is being typed.
        DNFillDisplay.Enabled = False
        ctxtNORBENORegionName.Enabled = False
        ctxtNORBENOCityName.Enabled = False
        ctxtNORBENOBarnchName.Enabled = False
        ctxtTeamLeaderDSTName.Enabled = False
        ctxtAgentCategoryName.Enabled = False
        ' The code box starts empty and takes focus; Edit disables this box instead, so only a new
        ' record can have its code typed in.
        ctxtAgentCode.Text = ""
        ctxtAgentCode.Focus()
    End Sub

    Private Sub brMnuHelp_Click() Handles Me.HelpItemClick
        ' The Using block disposes the browse form whenever the handler leaves, including through
        ' the early Exit Sub.
        Using brBrowseForm As New FrmCommonBrowse()
        Dim brbrows As String = ""
        ' LEFT JOINs keep agents whose region, branch, city, leader or category has no match, with
        ' a null name for the missing one. The second join on NORBENO_AG_MAST reads the team
        ' leader's name from the agent table itself. The YES/NO columns come from the stored 1/0
        ' flags.
        brbrows = "SELECT mc.ag_code Fcode,mc.AG_NAME Fname,mc.BRANCH_CODE Fbr,mc.REGION_CODE Fre," &
                  "mc.TEAM_LEADER_CODE Ftm,mc.ADD1 Fadd1,mc.ADD2 Fadd2,mc.ADD3 Fadd3,mc.CITY_NAME Fcit,mc.STATE_NAME Fsta,mc.PIN_CODE Fptin,mc.PHONE_NO Fph," &
                  "mc.FAX_NO Ffax,mc.MOBILE_NO Fmob,mc.E_MAIL_ID Femil,mc.AG_CPERSON Fcper,mc.CITY_CODE Fctcod,mc.AG_CAT_CODE Facatg," &
                  "mc.PAN_NO Fpann,mc.BANK Fbak,mc.BRANCH Fbach,mc.ACC_NO Fbakno,mc.MICR_CODE Fmic,IF(mc.SEND_SMS=1,'YES','NO') FSMS," &
                  "IF(mc.EMPLOYEE=1,'YES','NO') Femp," &
                  "rc.REGION_NAME regVAL,di.BRANCH_NAME brVAL,dc.CITY_NAME citVal,ft.AG_NAME teamVal,FAC.AG_CAT_NAME FcatVAL " &
                  " FROM fincontrolentry.NORBENO_AG_MAST  mc " &
                  " LEFT JOIN fincontrolentry.NORBENO_REGION_MAST rc ON rc.rc_code = mc.region_code " &
                  " LEFT JOIN fincontrolentry.NORBENO_BRANCH_MAST di ON di.BRANCH_CODE = mc.BRANCH_CODE " &
                  " LEFT JOIN fincontrolentry.NORBENO_CITY_MAST dc ON dc.CITY_CODE =  mc.CITY_CODE " &
                  " LEFT JOIN fincontrolentry.NORBENO_AG_MAST ft ON ft.ag_code=mc.team_leader_code " &
                  " LEFT JOIN fincontrolentry.NORBENO_AG_CAt_MAST FAC ON FAC.ag_CAT_code=mc.ag_CAT_code " &
                  " LEFT JOIN fincontrolentry.LD_LOCATIONHO_MAST COMP ON COMP.BRANCH_CODE = mC.BRANCH_CODE "

        ' When rcEnc is "Y", a random number is appended after " --" so the query text differs on
        ' each call before it is encrypted.
        If rcEnc = "Y" Then
            RanVal = CStr(Rnd())
            brbrows = brbrows & " --" & RanVal
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, "brMnuHelp_Click -> RanVal generated = " & brbrows)
            brbrows = CCMService.Common.CommonCryptoEngine.EncryptSql(brbrows, "<SQL-ENCRYPTION-KEY>")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Information, "brbrowsEnc = " & brbrows)
        End If

        With brBrowseForm
            .pcBrowFormCap = "Browse Form"
            .pcColWidth = "Appendix Code Widht = 200"
            .pcBrowQuery = brbrows
            ' Entries are separated by semicolons and each joins, with colons, a code column, a
            ' name alias from the query above (regVAL, brVAL, and so on, matched
            ' case-insensitively) and a control on this form; the last entry, STATE_CODE, has only
            ' one part.
            .pcBrowseInputString = "Region_code:regVal:leRegionCode;BRANCH_CODE:brVal:leBranchCode;CITY_CODE:citVal:leCityCode;TEAM_LEADER_CODE:teamVal:leTeamLeaderDSTCode;AG_CAT_CODE:FcatVal:leAgentCategoryCode;STATE_CODE"
            Dim pcmnres As DialogResult = .ShowDialog(Me)
            ' An empty return string means no row was chosen, so the controls and position stay as
            ' they were.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If
            LD_BindToControls(brBrowseForm.pcBrowRetString)
            ' The navigator is moved to the position the browse form reports, after the chosen row
            ' has been bound to the controls.
            DNFillDisplay.Position = .pnNetPosition
        End With

        End Using
    End Sub

    Private Sub brMnuSave_Click() Handles Me.SaveItemClick
        Dim pcrecord As String = "Record to Save"
        Dim pcformname As String = "Agent Master"
        Dim pbretmodi As Boolean = LD_Validate_RecordFound_or_Not(pcrecord, pcformname)
        If pbretmodi = False Then Exit Sub
        ' Save refuses while the table holds no rows, unless a record is being typed in under New.
        If tblNORBENOAgent.Rows.Count = 0 AndAlso Not ctxtAgentCode.Enabled Then
            Dim pcres As DialogResult = XtraMessageBox.Show("No Agent Master details found to save", Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        Dim pcres1 As DialogResult = XtraMessageBox.Show("Save details ?", Me.Text, MessageBoxButtons.YesNo)

        If pcres1 = Windows.Forms.DialogResult.Yes Then


            pccancel = "N"
            WaitForm.Instance("Saving...", Me) = True
            ' The list starts with "ag_mast" and then holds one "name=value" string per field,
            ' with text trimmed; the two check boxes are sent as 1 or 0, the same flags the browse
            ' query turns into YES and NO.
            Dim params As New ArrayList
            params.Add("ag_mast")
            params.Add("ccode=" & pccancel)
            params.Add("ag_code=" & ctxtAgentCode.Text.Trim())
            params.Add("AG_NAME=" & ctxtAgentName.Text.Trim())
            params.Add("BRANCH_CODE=" & leBranchCode.Text.Trim())
            params.Add("REGION_CODE=" & leRegionCode.Text.Trim())
            params.Add("TEAM_LEADER_CODE=" & leTeamLeaderDSTCode.Text.Trim())
            params.Add("ADD1=" & ctxtAddress1.Text.Trim())
            params.Add("ADD2=" & ctxtAddress2.Text.Trim())
            params.Add("ADD3=" & ctxtAddress3.Text.Trim())

            params.Add("CITY_NAME=" & leCityMast.Text.Trim())
            params.Add("STATE_NAME=" & leStateMast.Text.Trim())

            params.Add("PIN_CODE=" & ctxtPinCode.Text.Trim())
            params.Add("Country=" & ctxtCountry.Text.Trim())
            params.Add("PHONE_NO=" & ctxtPhonenumber.Text.Trim())
            params.Add("FAX_NO=" & ctxtFaxnumber.Text.Trim())
            params.Add("MOBILE_NO=" & ctxtMobileNumber.Text.Trim())
            params.Add("SendSMS=" & IIf(chkSendSMS.Checked = True, 1, 0))
            params.Add("E_MAIL_ID=" & ctxtEmailID.Text.Trim())
            params.Add("AG_CPERSON=" & ctxtContactPerson.Text.Trim())
            params.Add("CITY_CODE=" & leCityCode.Text.Trim())
            params.Add("AG_CAT_CODE=" & leAgentCategoryCode.Text.Trim())
            params.Add("PAN_NO=" & ctxtPANNumber.Text.Trim())
            params.Add("BANK=" & ctxtBankName.Text.Trim())
            params.Add("Branch=" & ctxtBranchName.Text.Trim())
            params.Add("ACC_NO=" & ctxtAccountNumber.Text.Trim())
            params.Add("MICR_CODE=" & ctxtMICRCode.Text.Trim())
            params.Add("Employee=" & IIf(chkEmployee.Checked = True, 1, 0))
            WaitForm.Instance("Saving...", Nothing) = False
            ' A reply starting with "s;" means success; any other reply has its first "|*|"
            ' segment shown without its two-character prefix, and the form stays in edit mode so
            ' the user can correct the fields.
            Dim result As String = brSfFtup.LDFunction_call("Insert_NORBENO_Ag_Mast", params, pcName, pcUserName, pcDbInfo(0), 1)
            Dim arr() As String
            arr = Split(result, "|*|")
            If result.Substring(0, 2) <> "s;" Then
                Dim pcres12 As DialogResult = XtraMessageBox.Show((arr(0)).Substring(2), Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                params.Clear()

                ' On success the table is reloaded before the toolbar is reset and the controls
                ' are cleared and locked, so the row bound afterwards comes from fresh data.
                LD_RefreshInterFace()
                If pccancel = "Y" Then
                    XtraMessageBox.Show("Already exist.", Me.Text, MessageBoxButtons.OK)

                End If
                brMnutoolbar.LD_EnableDisableToolBar(brMainMenu, "SAVE")

                brTabCommon.LD_ClearControls(Me)
                brTabCommon.LD_EnableChange(Me, False)
                ' With no rows left, the controls stay empty and the navigator stays disabled.
                If tblNORBENOAgent.Rows.Count > 0 Then
                    LD_BindToControls(tblNORBENOAgent.Rows(0).Item(0).ToString)
                    DNFillDisplay.Enabled = True
                End If
            End If
        End If
    End Sub

    Private Sub brMnuEdit_Click() Handles Me.EditItemClick

        Dim pcrecord As String = "Search Agent ID"
        Dim pcformname As String = "Agent Master"
        Dim pbretmodi As Boolean = LD_Validate_RecordFound_or_Not(pcrecord, pcformname)
        If pbretmodi = False Then Exit Sub
        ' Editing needs at least one loaded row; otherwise only a message is shown and nothing is
        ' unlocked.
        If tblNORBENOAgent.Rows.Count > 0 Then
            pccancel = "N"
            brTabCommon.LD_EnableChange(Me, True)
            brMnutoolbar.LD_EnableDisableToolBar(brMainMenu, "EDIT")
            For Each itm In brMainMenu.Items
                If itm.caption = "Delete" Or itm.caption = "New" Then
                    itm.enabled = False
                End If
            Next
            ' The agent code stays locked while editing because Save sends it as ag_code together
            ' with the other fields.
            ctxtAgentCode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtAgentName.Focus()
        Else

            Dim pcres As DialogResult = XtraMessageBox.Show("No Record for Modification.", "Edit - " + Me.Text, MessageBoxButtons.OK)

        End If

    End Sub

    Private Sub brMnuExit_Click() Handles Me.ExitItemClick
        Dim pcres1 As DialogResult = XtraMessageBox.Show("Are you sure want to exit ?", Me.Text, MessageBoxButtons.YesNo)

        If pcres1 = Windows.Forms.DialogResult.Yes Then
            ' pcIsClosing is set before Close, so any closing handler can tell this exit apart
            ' from other closes.
            pcIsClosing = True
            ' These frmMenu items are turned back on when this form closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoAgent.Enabled = True
            End With
            brTabCommon = Nothing
            brMnutoolbar = Nothing
            tblNORBENOAgent = Nothing
            Dispose(True)
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Unlike New, Save and Edit, this handler asks only for a Yes or No answer and does not call
    ''' LD_Validate_RecordFound_or_Not first.
    ''' </summary>
    Private Sub brMnuDelete_Click() Handles Me.DeleteItemClick

        Dim pcres As DialogResult = XtraMessageBox.Show("Are you sure want to delete?", "Edit - " + Me.Text, MessageBoxButtons.YesNo)
        If pcres = Windows.Forms.DialogResult.Yes Then
            ' pccancel becomes "Y" here, the only place in this form that sets it to that value.
            pccancel = "Y"
            brTabCommon.LD_ClearControls(Me)
            brTabCommon.LD_EnableChange(Me, False)
            For Each itm In brMainMenu.Items
                ' With Option Compare Text, a caption of "Save" also matches "SAVE", so only that
                ' item is disabled and every other toolbar item is enabled.
                If itm.caption = "SAVE" Then
                    itm.enabled = False
                Else
                    itm.enabled = True
                End If
            Next
            LD_RefreshInterFace()
            ' After the refresh, the first remaining row is shown and navigation is enabled again;
            ' an empty table leaves the cleared controls in place.
            If tblNORBENOAgent.Rows.Count > 0 Then

                DNFillDisplay.Enabled = True
                LD_BindToControls(tblNORBENOAgent.Rows(0).Item(0).ToString)
            End If

        End If
    End Sub

End Class
