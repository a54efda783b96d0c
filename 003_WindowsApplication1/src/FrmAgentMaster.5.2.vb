' Handles the agent master screen's toolbar events and field checks, all steered by the mode flag
' mCucat: Add sets "I", Edit sets "U", Refresh sets "R" and a cancelled save sets "X". The two
' state lookups on Leave query tblCmstates only in "I" or "U" mode and send focus back to the
' field when no state name matches. Save checks names, address, emails and PAN in turn, then packs
' every field into delimited parameter strings for ZENSATRO.SP_AGENT; on a reply starting with
' "99" it reloads the navigator and shows the saved agent. Find and Browse open shared picker
' dialogs and load the chosen agent code through DisplayRecords. Option Compare Text makes each
' string = comparison in this file case-insensitive, so "i" matches "I" and "refresh" matches
' "Refresh".
Option Compare Text
Imports DevExpress.XtraEditors
Partial Public Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Checks the permanent state typed by the user against tblCmstates when focus leaves the
    ''' field. A blank field passes, and the check is skipped outside add or edit mode.
    ''' </summary>
    Private Sub leStateMast_Leave(sender As Object, e As System.EventArgs) Handles leStateMast.Leave
        Dim lcCmd As String
        Dim lcVar As String
        Dim lodt As DataTable
        ' Both conditions are evaluated because And does not short-circuit. The mode test keeps
        ' the lookup from running while records are only being viewed.
        If leStateMast.Text.Trim <> "" And (mCucat = "I" Or mCucat = "U") Then
            lcVar = ""
            lcCmd += " Select tblCmstates.nStatecode as nStatecode,tblCmstates.cStatename as cStatename"
            ' Doubling single quotes keeps a name such as O'Neil inside the SQL literal as
            ' O''Neil. Trim on the column lets stored names with padding still match.
            lcCmd += " from tblCmstates tblCmstates where Trim(tblCmstates.cStatename) = '" & leStateMast.Text.Trim.Replace("'", "''") & "' "
            lodt = LD_DataTable(lcCmd, gcUserId, gcUserPass, gcDataString(0), lcVar)
            If Not lodt Is Nothing Then
                ' Only an empty result is reported. A Nothing table skips the message, so a failed
                ' query lets focus move on.
                If lodt.Rows.Count = 0 Then
                    XtraMessageBox.Show("State Name Not found in State Master", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ' Focus returns to the field, but the text is left as it is.
                    leStateMast.Focus()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does the same lookup as the permanent state check, applied to the correspondence state
    ''' field.
    ''' </summary>
    Private Sub leCorrState_Leave(sender As Object, e As System.EventArgs) Handles leCorrState.Leave
        Dim lcCmd As String
        Dim lcVar As String
        Dim lodt As DataTable
        If leCorrState.Text.Trim <> "" And (mCucat = "I" Or mCucat = "U") Then
            lcVar = ""
            lcCmd = ""
            lcCmd += " Select tblCmstates.nStatecode as nStatecode,tblCmstates.cStatename as cStatename"
            lcCmd += " from tblCmstates tblCmstates where Trim(tblCmstates.cStatename) = '" & leCorrState.Text.Trim.Replace("'", "''") & "' "
            lodt = LD_DataTable(lcCmd, gcUserId, gcUserPass, gcDataString(0), lcVar)
            If Not lodt Is Nothing Then
                If lodt.Rows.Count = 0 Then
                    XtraMessageBox.Show("State Name Not found in State Master", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    leCorrState.Focus()
                End If
            End If
        End If
    End Sub
    Private Sub FrmAgentMaster_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Chr(27) is the Escape key, so pressing Escape on the form acts like the Refresh toolbar
        ' button.
        If e.KeyChar = Chr(27) Then
            ' The refresh handler sets mCucat to "R" only if the user answers Yes.
            RaiseEvent frmRefresh()
        End If
    End Sub
    Private Sub frmAgentmaster_frmAdd() Handles Me.frmAdd
        Dim RoldObject As Object
        'Form level security
        Dim pcForm As String
        Dim pcAlias As String
        pcForm = "AGENTMASTERADD"
        pcAlias = "Agent Master Add"

        ' CheckRole is asked with the form key and caption; a False result leaves the form and
        ' mode untouched.
        If CheckRole(pcForm, pcAlias) = False Then
            Exit Sub
        End If
        ' Controls are cleared before the mode becomes "I", so the state Leave checks do not fire
        ' on stale text.
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainmenu, "New")
        'Disabling the Tool Bar buttons
        For Each RoldObject In brMainmenu.Items
            ' Refresh and Exit are disabled while adding, so the user can only leave add mode
            ' through Save and its dialog.
            If RoldObject.name = "Refresh" Or RoldObject.name = "Exit" Then
                RoldObject.enabled = False
            End If
        Next
        ' The record navigator is disabled so no other agent can be shown over the half-entered
        ' one.
        DNFillDisplay.Enabled = False

        GetNew_AgentId()

        ' The code field is locked after GetNew_AgentId runs, so whatever it holds then goes
        ' unchanged into the Icagentcode parameter on save.
        ctxtAgentcode.Enabled = False
        ctxtAgentFirstName.Focus()
    End Sub
    Private Sub frmAgentmaster_frmEdit() Handles Me.frmEdit
        'Form level security
        Dim pcForm As String
        Dim pcAlias As String

        Dim RoldObject As Object

        pcForm = "AGENTMASTEREDIT"
        pcAlias = "Agent Master Edit"
        If CheckRole(pcForm, pcAlias) = False Then
            Exit Sub
        End If

        ' Editing needs at least one loaded agent row; with none, the mode stays unchanged and
        ' only a message is shown.
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(brMainmenu, "Edit")
            For Each RoldObject In brMainmenu.Items
                If RoldObject.name = "Refresh" Or RoldObject.name = "Exit" Then
                    RoldObject.enabled = False
                End If
            Next
            ' Code, branch, zone and RSM name stay read-only in edit mode. Only the remaining
            ' fields can be changed before the "U" save.
            ctxtAgentcode.Enabled = False
            ctxtEmployeeBranch.Enabled = False
            ctxtEmployeeZone.Enabled = False
            ctxtRSMName.Enabled = False
            DNFillDisplay.Enabled = False

            ctxtAgentFirstName.Focus()
        Else
            XtraMessageBox.Show("No Agent Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
    Private Sub frmAgentmaster_frmExit() Handles Me.frmExit
        ' Only a Yes answer closes the form; No leaves every field and mode as it was.
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

            IsExiting = True

            ' These menu entries on frmMenu are enabled again as the screen closes.
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuagent.Enabled = True
            End With

            ' The helper and data table are released before Close, so no handler that runs after
            ' this should use them.
            moLdcommFunc = Nothing
            moDataTable = Nothing
            Me.Close()
        End If
    End Sub
    Private Sub frmAgentmaster_frmRefresh() Handles Me.frmRefresh
        Dim loObject As Object
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Mode "R" stops the state Leave lookups while the form is read-only.
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loObject In brMainmenu.Items
                ' After refresh every toolbar item except Save is enabled, the reverse of the add
                ' and edit setup.
                If loObject.name = "Save" Then
                    loObject.enabled = False
                Else
                    loObject.enabled = True
                End If
            Next
            ' The navigator is refilled first, and the first row's first column is then passed to
            ' DisplayRecords. With no rows the form stays cleared and the navigator stays
            ' disabled.
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
            End If
        End If
    End Sub
    Private Sub frmAgentmaster_frmSave() Handles Me.frmSave
        Dim lcMsg As String
        Dim lcins As String
        Dim loParr As ArrayList
        Dim loObject As Object

        ' The Yes, No or Cancel answer selects one of three branches: validate and save, keep
        ' editing, or discard the changes.
        lcMsg = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If lcMsg = Windows.Forms.DialogResult.Yes Then
            'Validation of Agent Details
            If ctxtAgentFirstName.Text.Trim <> Nothing Then
                ' Only the first character is tested, so "7John" is rejected while "John7" passes
                ' this check.
                If IsNumeric(ctxtAgentFirstName.Text.Trim().Substring(0, 1)) = True Then
                    XtraMessageBox.Show("First Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentFirstName.Focus()
                    Exit Sub
                End If
            End If

            ' Each check that fails focuses its field and exits, so one save attempt reports at
            ' most one problem, in the order first, middle and last name, address, emails, PAN.
            If Code_NoJunk(ctxtAgentFirstName.Text) = True Then
                XtraMessageBox.Show("First Name Cannot Contains Junk Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentFirstName.Focus()
                Exit Sub
            End If
            If ctxtAgentMiddleName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtAgentMiddleName.Text.Trim().Substring(0, 1)) = True Then
                    XtraMessageBox.Show("Middle Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentMiddleName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtAgentMiddleName.Text) = True Then
                XtraMessageBox.Show("Middle Name Cannot Contains Junk Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentMiddleName.Focus()
                Exit Sub
            End If
            If ctxtAgentLastName.Text.Trim <> Nothing Then
                If IsNumeric(ctxtAgentLastName.Text.Trim().Substring(0, 1)) = True Then
                    XtraMessageBox.Show("Last Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAgentLastName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(ctxtAgentLastName.Text) = True Then
                XtraMessageBox.Show("Last Name Cannot Contains Junk Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentLastName.Focus()
                Exit Sub
            End If
            If Code_NoJunk(ctxtAgentAddress1.Text) = True Then
                XtraMessageBox.Show("Address Cannot Contains Junk Values", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtAgentAddress1.Focus()
                Exit Sub
            End If
            ' An email address is optional; LD_EmailCheck runs only when the trimmed text is not
            ' empty.
            If ctxtPermanentEmailid.Text.Trim <> "" Then
                If moLdcommFunc.LD_EmailCheck(ctxtPermanentEmailid.Text, False) = False Then
                    XtraMessageBox.Show("Enter Correct Email-Id (Permanent)", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtPermanentEmailid.Focus()
                    Exit Sub
                End If
            End If


            If ctxtCorrespondenceEmailId.Text.Trim <> "" Then
                If moLdcommFunc.LD_EmailCheck(ctxtCorrespondenceEmailId.Text, False) = False Then
                    XtraMessageBox.Show("Enter Correct Email-Id (Correspondence)", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtCorrespondenceEmailId.Focus()
                    Exit Sub
                End If
            End If


            'PAN Validation
            If ctxtPANNumber.Text.Trim <> "" Then
                ' LD_PANCheck is called on the class itself rather than through moLdcommFunc.
                If LDcommonFunctions.LD_PANCheck(ctxtPANNumber.Text) = False Then
                    XtraMessageBox.Show("Enter Correct PAN Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                    ctxtPANNumber.Focus()
                    Exit Sub
                End If
            End If


            ' The wait form is shown before the parameters are built and is closed again right
            ' after the procedure returns.
            WaitForm.Instance("Saving...", Me) = True
            loParr = New ArrayList
            With loParr
                .Add("Oresult¥O¥C¥")
                ' The mode goes to the procedure as written: "I" after Add, "U" after Edit.
                .Add("iUact¥I¥C¥" & mCucat)
                .Add("Icagentcode¥I¥C¥" & ctxtAgentcode.Text.Trim)
                .Add("Icagentfirstname¥I¥C¥" & ctxtAgentFirstName.Text.Trim)
                .Add("Icagentmiddlename¥I¥C¥" & ctxtAgentMiddleName.Text.Trim)
                .Add("Icagentlastname¥I¥C¥" & ctxtAgentLastName.Text.Trim)
                .Add("Icpermanentaddress1¥I¥C¥" & ctxtAgentAddress1.Text.Trim)
                .Add("Icpermanentaddress2¥I¥C¥" & ctxtAgentAddress2.Text.Trim)
                .Add("Icpermanentaddress3¥I¥C¥" & ctxtAgentAddress3.Text.Trim)
                .Add("Icpermanentcity¥I¥C¥" & leCityMast.Text.Trim)
                .Add("Icpermanentstate¥I¥C¥" & leStateMast.Text.Trim)
                .Add("Icpermanentpincode¥I¥C¥" & ctxtAgentPinCode.Text.Trim)
                .Add("Icpermanentemailaddress¥I¥C¥" & ctxtPermanentEmailid.Text.Trim)
                .Add("Iccorrespondenceaddress1¥I¥C¥" & ctxtCorrespondenceAddress1.Text.Trim)
                .Add("Iccorrespondenceaddress2¥I¥C¥" & ctxtCorrespondenceAddress2.Text.Trim)
                .Add("Iccorrespondenceaddress3¥I¥C¥" & ctxtCorrespondenceAddress3.Text.Trim)
                .Add("Iccorrespondencecity¥I¥C¥" & leCorrCity.Text.Trim)
                .Add("Iccorrespondencestate¥I¥C¥" & leCorrState.Text.Trim)
                .Add("Iccorrespondencepincode¥I¥C¥" & ctxtCorrespondencePinCode.Text.Trim)
                .Add("Iccorrespondenceemail¥I¥C¥" & ctxtCorrespondenceEmailId.Text.Trim)
                .Add("Icpannumber¥I¥C¥" & ctxtPANNumber.Text.Trim)
                .Add("Icaddressproof¥I¥C¥" & ctxtEmployeeAddressProof.Text.Trim)
                .Add("Icmappedtosmcode¥I¥C¥" & leSmCode.Text.Trim)
                .Add("Icqualification¥I¥C¥" & ctxtQualification.Text.Trim)
                ' An empty date box sends an empty value. A filled one is formatted dd-MMM-yyyy,
                ' so 5 March 1990 goes as "05-Mar-1990" under an English culture.
                If dtxtIsueDate.Text = "" Or IsDBNull(dtxtIsueDate.Text) = True Then
                    .Add("idissuedate¥I¥C¥")
                Else
                    .Add("idissuedate¥I¥C¥" & dtxtIsueDate.DateTime.ToString("dd-MMM-yyyy"))
                End If

                .Add("Icbankname¥I¥C¥" & ctxtBankName.Text.Trim)
                .Add("Icbankbranch¥I¥C¥" & ctxtBankBranch.Text.Trim)
                .Add("Icbankaccountno¥I¥C¥" & ctxtBankAccount.Text.Trim)
                .Add("Icaccounttype¥I¥C¥" & ctxtAccountType.Text.Trim)
                .Add("Ictelnumber¥I¥C¥" & ctxtAgentTeleNo.Text.Trim)
                .Add("Icmobilenumber¥I¥C¥" & ctxtAgentMobile.Text.Trim)
                If dtxtDateofBirth.Text = "" Or IsDBNull(dtxtDateofBirth.Text) = True Then
                    .Add("iddateofbirth¥I¥C¥")
                Else
                    .Add("iddateofbirth¥I¥C¥" & dtxtDateofBirth.DateTime.ToString("dd-MMM-yyyy"))
                End If

                .Add("Icrsmcode¥I¥C¥" & leRSMCode.Text.Trim)
            End With
            ' The procedure's reply string is returned in lcins and drives the branch below.
            lcins = LD_ExecProcedure("ZENSATRO.SP_AGENT", loParr, gcUserId, gcUserPass, gcDataString(0), 1)
            WaitForm.Instance("Loading...", Nothing) = False
            Dim laarr() As String
            ' The reply is split on "~". Only the first piece is used when the save is refused.
            laarr = Split(lcins, "~")
            ' Any reply not starting with "99" shows the first ~ piece without its two leading
            ' characters and stops. For example, "01Duplicate~x" shows "Duplicate", and the form
            ' stays in edit state.
            If lcins.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(laarr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                ' On a "99" reply, the whole reply after the first two characters is shown,
                ' including any ~ pieces.
                XtraMessageBox.Show(lcins.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            ' The navigator is refilled before DisplayRecords, so a newly added agent code is in
            ' the list when it is shown.
            FillDNFillDisplay()
            DisplayRecords(ctxtAgentcode.Text)
            moLDToolBar.LD_EnableDisableToolBar(brMainmenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
        ElseIf lcMsg = Windows.Forms.DialogResult.No Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ctxtAgentcode.Enabled = False
            ' mCucat keeps its "I" or "U" mode, so the state Leave checks still run.
            Exit Sub
        ElseIf lcMsg = Windows.Forms.DialogResult.Cancel Then '2
            ' Mode "X" ends add or edit mode without saving. The form is cleared, locked and
            ' reloaded as in a refresh, but without asking first.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loObject In brMainmenu.Items
                If loObject.name = "Save" = True Then
                    loObject.enabled = False
                Else
                    loObject.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
            End If
            ' Unlike refresh, the navigator is enabled here even when moDataTable has no rows.
            DNFillDisplay.Enabled = True
        End If
    End Sub
    Private Sub frmAgentmaster_frmFind() Handles Me.frmFind
        Dim lcSearchSql As String
        Dim loSearch As New frmCommonSearch
        Dim lcReturnValue() As String

        lcSearchSql = ""
        '--mentod to add formd level seacrh help 
        '--mentod to add formd level seacrh help 
        lcSearchSql += " Select tblAgent.cAgentcode as ""AgentCode"",tblAgent.cAgentfirstname as ""Agent First Name"", "
        lcSearchSql += " tblAgent.cAgentmiddlename as ""Agent MiddleName"",tblAgent.cAgentlastname as ""Agent Last Name"" "
        lcSearchSql += " from tblAgent tblAgent "
        ' pHelpon is cleared before the dialog opens.
        pHelpon = ""
        With loSearch
            .pcSearchFormCap = "Find : Agent Master "
            .pcColWidth = "100,200,80"
            .Height = 348
            .SearchSQL = lcSearchSql
            .OrderBy = "Order by tblAgent.cAgentcode"
            ' Each search field is a caption and a column joined by §, and the pairs are separated
            ' by ¥.
            .SearchFiledsList = "Agent Code§tblAgent.cAgentcode¥Agent First Name§tblAgent.cAgentfirstname¥Agent Middle Name§tblAgent.cAgentmiddlename¥Agent Last Name§tblAgent.cAgentlastname"

            .ShowDialog(Me)
            ' The picker returns its row as a ¥-separated string, and the first part, the agent
            ' code, is loaded by DisplayRecords.
            lcReturnValue = Split(loSearch.pcSearchRetString, "¥")
            DisplayRecords(lcReturnValue(0))
            ' The navigator is moved to the picker's row position so that later navigation goes on
            ' from the chosen agent.
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub
    Private Sub frmAgentmaster_frmBrowse() Handles Me.frmBrowse
        Dim lcSearchSql As String
        Dim loSearch As New FrmCommonBrowse

        lcSearchSql = ""
        ' Thirteen columns are selected, one for each of the thirteen widths in pcColWidth,
        ' already sorted by agent code.
        lcSearchSql += " Select tblAgent.cAgentcode as ""AgentCode"",tblAgent.cAgentfirstname as ""Agent First Name"",tblAgent.cAgentmiddlename as ""Agent MiddleName"","
        lcSearchSql += " tblAgent.cAgentlastname as ""Agent Last Name"",tblAgent.cPermanentaddress1 as ""Permanent Address1"",tblAgent.cPermanentaddress2 as ""Permanent Address2"", "
        lcSearchSql += " tblAgent.cPermanentaddress3 as ""Permanent Address3"",tblAgent.cPermanentcity as ""Permanent City"",tblAgent.cPermanentpincode as ""PinCode"", "
        lcSearchSql += " tblAgent.cPermanentstate as ""Permanent State"",tblAgent.cTelnumber as ""TelNumber"",tblAgent.cMobilenumber as ""Mobile No."",tblAgent.cPermanentemailaddress as ""Permanent Email-ID"" "
        lcSearchSql += " from tblAgent tblAgent Order by tblAgent.cAgentcode "

        With loSearch
            .pcBrowFormCap = "Browse : Agent Master Details"
            .pcColWidth = "100,200,200,200,200,200,200,100,50,100,50,100,200"
            .pcBrowQuery = lcSearchSql
            .pcBrowseInputString = "cAgentcode"
            .ShowDialog(Me)

            ' An empty return string means nothing was picked, so the current record and navigator
            ' position stay as they are.
            If .pcBrowRetString = String.Empty Then Exit Sub
            DisplayRecords(loSearch.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub
End Class
