' Handles the toolbar actions of an agent master form: delete, edit, exit, refresh, save and find,
' plus a check when the agent name box loses focus. Save and delete pack the form fields into an
' ArrayList of "name¥flag¥type¥value" strings and pass it to LD_ExecProcedure for one stored
' procedure. The shared field mCucat travels in that list as iuact and also decides whether the
' name check runs. A reply is taken as success only when it starts with "99". After success the
' navigator list is rebuilt with FillDNFillDisplay and a record is shown again with
' DisplayRecords. Option Compare Text makes the mode and toolbar name comparisons here
' case-insensitive.
Option Compare Text
Imports DevExpress.XtraGrid.Windows
Imports DevExpress.XtraGrid.Columns
Imports System.Math
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports System.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraTreeList
Imports DevExpress.Spreadsheet


Partial Public Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "DECLARATIONS"

#End Region
#Region "FOR DELETE"
    ''' <summary>
    ''' Runs only after a role check and a Yes answer. It sends the whole field set with action "D"
    ''' to the same procedure that save uses, then reloads the navigator and shows the first
    ''' remaining row.
    ''' </summary>
    Private Sub frmidbiagentmast_frmDelete()
        Dim mcName As String
        Dim mcOperatorID As String = "AGENTCATMASTERDEL"
        Dim mcOperationID As String = "Agent Catagory Delete"
        Dim larrvaluedetails As ArrayList
        '-Checking For Toolbar Rights
        If Checkrole(mcOperatorID, mcOperationID) = False Then
            Exit Sub
        End If

        ' moDataTable holds the rows behind the navigator, so an empty table means there is no
        ' record to delete.
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No NORBENO-Agent Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' mCucat must be set before the list is built, because the iuact entry reads its
            ' value.
            mCucat = "D"
            WaitForm.Instance("Saving...", Me) = True
            larrvaluedetails = New ArrayList
            With larrvaluedetails
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icagentcode¥I¥C¥" & ctxtAgentCode.Text.Trim)
                .Add("icagentname¥I¥C¥" & ctxtAgentName.Text.Trim)
                .Add("icbranchcode¥I¥C¥" & leBranchCode.Text.Trim)
                .Add("icregioncode¥I¥C¥" & leRegionCode.Text.Trim)
                .Add("icteamleaderid¥I¥C¥" & leTeamLeaderDSTCode.Text.Trim)
                .Add("icaddress1¥I¥C¥" & ctxtAddress1.Text.Trim)
                .Add("icaddress2¥I¥C¥" & ctxtAddress2.Text.Trim)
                .Add("icaddress3¥I¥C¥" & ctxtAddress3.Text.Trim)
                .Add("iccity¥I¥C¥" & leCityMast.Text.Trim)
                .Add("icstate¥I¥C¥" & leStateMast.Text.Trim)
                .Add("icpin¥I¥C¥" & ctxtPinCode.Text.Trim)
                .Add("iccountry¥I¥C¥" & ctxtCountry.Text.Trim)
                .Add("icphonenumber¥I¥C¥" & ctxtPhonenumber.Text.Trim)
                .Add("icfaxnumber¥I¥C¥" & ctxtFaxnumber.Text.Trim)
                .Add("icmobilenumber¥I¥C¥" & ctxtMobileNumber.Text.Trim)
                ' Check boxes are sent as "Y" or "N".
                .Add("icsendsms¥I¥C¥" & IIf(chkSendSMS.Checked = True, "Y", "N"))
                .Add("icemailaddress¥I¥C¥" & ctxtEmailID.Text.Trim)
                .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim)
                .Add("iccitycode¥I¥C¥" & leCityCode.Text.Trim)
                .Add("icagentcatg¥I¥C¥" & leAgentCategoryCode.Text.Trim)
                .Add("icpan¥I¥C¥" & ctxtPANNumber.Text.Trim)
                .Add("icbankname¥I¥C¥" & ctxtBankName.Text.Trim)
                .Add("icbankbranchname¥I¥C¥" & ctxtBranchName.Text.Trim)
                .Add("icbankaccountno¥I¥C¥" & ctxtAccountNumber.Text.Trim)
                .Add("icbankmicrcode¥I¥C¥" & ctxtMICRCode.Text.Trim)
                .Add("icemployee¥I¥C¥" & IIf(chkEmployee.Checked = True, "Y", "N"))
            End With
            ' The wait form is turned off before LD_ExecProcedure runs, so it is not shown during
            ' the call itself.
            WaitForm.Instance("Loading...") = False
            mcName = LD_ExecProcedure("ZENSATRO.SP_IDBIAGENTMAST", larrvaluedetails, gcUserId, gcUserPass, gcDataString(0), 1)
            Dim larrListofstring() As String
            larrListofstring = Split(mcName, "~")

            ' Any prefix other than "99" ends the delete. The message shown is the first "~"
            ' segment without its two-character code. For example, "01Record in use~x" shows
            ' "Record in use".
            If mcName.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(larrListofstring(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The navigator is reloaded before moDataTable.Rows.Count is read below, so the count
            ' no longer includes the deleted row.
            FillDNFillDisplay()
            If mCucat = "D" Then
                XtraMessageBox.Show("NORBENO-Agent Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            ' The toolbar is set back to its after-save state, and every control is cleared and
            ' locked.
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)

            ' The first column of the first row is passed to DisplayRecords as the key of the
            ' record to show.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
                DNFillDisplay.Enabled = True
            End If
        Else
            Exit Sub
        End If
    End Sub
#End Region
#Region "FOR EDIT"
    ''' <summary>
    ''' Puts the displayed record into update mode after a role check. Setting mCucat to "U" makes
    ''' the next save send "U" and turns on the name check.
    ''' </summary>
    Private Sub frmidbiagentmast_frmEdit()
        Dim mcOperatorID As String = "AGENTCATMASTEREDIT"
        Dim mcOperationID As String = "Agent Catagory Edit"
        '-Checking For Toolbar Rights
        If Checkrole(mcOperatorID, mcOperationID) = False Then
            Exit Sub
        End If
        If moDataTable.Rows.Count <= 0 Then
            XtraMessageBox.Show("No NORBENO Agent Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        mCucat = "U"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
        ' Refresh and Exit are switched off while editing. The Cancel branch of save turns every
        ' item except Save back on.
        For Each lobject As Object In brMainMenu.Items
            If lobject.name = "Refresh" Or lobject.name = "Exit" Then
                lobject.enabled = False
            End If
        Next
        ' The agent code is locked because it identifies the record sent to the procedure. The
        ' navigator is disabled so the displayed record cannot change during the edit.
        Me.ctxtAgentCode.Enabled = False
        Me.DNFillDisplay.Enabled = False
        Me.ctxtAgentName.Focus()
    End Sub
#End Region
#Region "FOR EXIT"
    ''' <summary>
    ''' IsExiting is set before Close so that ctxtAgentName_Leave, which fires when focus leaves the
    ''' box, skips its checks. The listed frmMenu items are switched back on.
    ''' </summary>
    Private Sub frmidbiagentmast_frmExit()
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Me.IsExiting = True

            With My.Forms.frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoAgent.Enabled = True

            End With
            ' The helper, toolbar and table references are cleared just before the form closes.
            moLdcommFunc = Nothing
            moLDToolBar = Nothing
            moDataTable = Nothing
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub
#End Region
#Region "FOR REFRESH"
    ''' <summary>
    ''' After confirmation, clears and locks the controls, turns on every toolbar item except Save,
    ''' reloads the navigator and shows the first row. Mode "R" is neither "I" nor "U", so the name
    ''' check stops running.
    ''' </summary>
    Private Sub frmidbiagentmast_frmRefresh()
        If XtraMessageBox.Show("Clear Form Details", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "R"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lobject As Object In brMainMenu.Items
                If lobject.name = "Save" Then
                    lobject.enabled = False
                Else
                    lobject.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then
                Me.DNFillDisplay.Enabled = True
                DisplayRecords(moDataTable.Rows(0)(0).ToString)
            End If
        Else
            Exit Sub
        End If
    End Sub
#End Region
#Region "FOR SAVE"
    ''' <summary>
    ''' Validates the fields and then sends them with the current mCucat, which is "U" after edit
    ''' and "I" for a new record. No keeps the form open for more editing, and Cancel throws the
    ''' edits away.
    ''' </summary>
    Private Sub frmidbiagentmast_frmSave()
        Dim larrstr() As String
        Dim mnResult As String = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        Dim mcName As String
        Dim larrvaluedetails As ArrayList
        If mnResult = DialogResult.Yes Then
            ' Code_NoJunk returning True stops the save and puts focus back on the field being
            ' checked.
            If Code_NoJunk(Me.ctxtAgentCode.Text) = True Then
                XtraMessageBox.Show("Master Code Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtAgentCode.Focus()
                Exit Sub
            End If
            ' In VB a string compared with Nothing is treated as empty, so this test keeps
            ' Substring(0, 1) from running on a blank name.
            If Me.ctxtAgentName.Text.Trim <> Nothing Then
                ' For example, a name of "1Agent" is rejected here, because "1" is numeric.
                If IsNumeric(Me.ctxtAgentName.Text.Trim.Substring(0, 1)) = True Then
                    XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Me.ctxtAgentName.Focus()
                    Exit Sub
                End If
            End If
            If Code_NoJunk(Me.ctxtAgentName.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtAgentName.Focus()
                Exit Sub
            End If
            ' The e-mail and PAN checks block the save only when their box is not blank.
            If ctxtEmailID.Text.Trim <> "" And Not moLdcommFunc.LD_EmailCheck(ctxtEmailID.Text, False) Then
                XtraMessageBox.Show("Enter Correct Email-Id Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtEmailID.Focus()
                Exit Sub
            End If

            If Me.ctxtPANNumber.Text.Trim <> "" And Not LDcommonFunctions.LD_PANCheck(ctxtPANNumber.Text) Then
                XtraMessageBox.Show("Enter Correct PAN Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                ctxtPANNumber.Focus()
                Exit Sub
            End If
            ' Builds the same list as delete, except that iuact carries the current mode.
            WaitForm.Instance("Saving...", Me) = True
            larrvaluedetails = New ArrayList
            With larrvaluedetails
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icagentcode¥I¥C¥" & ctxtAgentCode.Text.Trim)
                .Add("icagentname¥I¥C¥" & ctxtAgentName.Text.Trim)
                .Add("icbranchcode¥I¥C¥" & leBranchCode.Text.Trim)
                .Add("icregioncode¥I¥C¥" & leRegionCode.Text.Trim)
                .Add("icteamleaderid¥I¥C¥" & leTeamLeaderDSTCode.Text.Trim)
                .Add("icaddress1¥I¥C¥" & ctxtAddress1.Text.Trim)
                .Add("icaddress2¥I¥C¥" & ctxtAddress2.Text.Trim)
                .Add("icaddress3¥I¥C¥" & ctxtAddress3.Text.Trim)
                .Add("iccity¥I¥C¥" & leCityMast.Text.Trim)
                .Add("icstate¥I¥C¥" & leStateMast.Text.Trim)
                .Add("icpin¥I¥C¥" & ctxtPinCode.Text.Trim)
                .Add("iccountry¥I¥C¥" & ctxtCountry.Text.Trim)
                .Add("icphonenumber¥I¥C¥" & ctxtPhonenumber.Text.Trim)
                .Add("icfaxnumber¥I¥C¥" & ctxtFaxnumber.Text.Trim)
                .Add("icmobilenumber¥I¥C¥" & ctxtMobileNumber.Text.Trim)
                .Add("icsendsms¥I¥C¥" & IIf(chkSendSMS.Checked = True, "Y", "N"))
                .Add("icemailaddress¥I¥C¥" & ctxtEmailID.Text.Trim)
                .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim)
                .Add("iccitycode¥I¥C¥" & leCityCode.Text.Trim)
                .Add("icagentcatg¥I¥C¥" & leAgentCategoryCode.Text.Trim)
                .Add("icpan¥I¥C¥" & ctxtPANNumber.Text.Trim)
                .Add("icbankname¥I¥C¥" & ctxtBankName.Text.Trim)
                .Add("icbankbranchname¥I¥C¥" & ctxtBranchName.Text.Trim)
                .Add("icbankaccountno¥I¥C¥" & ctxtAccountNumber.Text.Trim)
                .Add("icbankmicrcode¥I¥C¥" & ctxtMICRCode.Text.Trim)
                .Add("icemployee¥I¥C¥" & IIf(chkEmployee.Checked = True, "Y", "N"))
            End With
            WaitForm.Instance("Loading...") = False
            mcName = LD_ExecProcedure("ZENSATRO.SP_IDBIAGENTMAST", larrvaluedetails, gcUserId, gcUserPass, gcDataString(0), 1)
            larrstr = Split(mcName, "~")
            ' On failure only the first "~" segment is shown, without its code. On success the
            ' whole reply after the first two characters is shown; for example, "99Saved~x" shows
            ' "Saved~x".
            If mcName.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(larrstr(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            Else
                XtraMessageBox.Show(mcName.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                FillDNFillDisplay()
                ' The record just saved is shown again by the code still in ctxtAgentCode.
                DisplayRecords(Me.ctxtAgentCode.Text)
                moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
                moLdcommFunc.LD_EnableChange(Me, False)
                Me.DNFillDisplay.Enabled = True
            End If
        ElseIf mnResult = DialogResult.No Then
            ' Nothing is sent. The controls are unlocked again so the user can keep editing.
            moLdcommFunc.LD_EnableChange(Me, True)
            ' The agent code stays editable only for a new record. The mode is kept, so the next
            ' save still adds or edits and the Leave check on the name still runs.
            Me.ctxtAgentCode.Enabled = IIf(mCucat = "I", True, False)
        ElseIf mnResult = DialogResult.Cancel Then
            ' Mode "X" leaves insert and update mode, so the name check stops. The form is then
            ' cleared and reset in the same way as refresh, without asking first.
            mCucat = "X"
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each lobject As Object In brMainMenu.Items
                If lobject.name = "Save" Then
                    lobject.enabled = False
                Else
                    lobject.enabled = True
                End If
            Next
            FillDNFillDisplay()
            If moDataTable.Rows.Count > 0 Then DisplayRecords(moDataTable.Rows(0)(0).ToString)
            ' Unlike refresh, this turns the navigator on even when the table has no rows.
            Me.DNFillDisplay.Enabled = True
        End If
    End Sub
#End Region
#Region "FOR FIND"
    ''' <summary>
    ''' Opens the shared search dialog over agent code and name, sorted by code. SearchFiledsList
    ''' pairs each caption with its column using "§", and separates the pairs with "¥".
    ''' </summary>
    Private Sub frmidbiagentmast_frmFind()
        Dim larrstr() As String
        Dim mSearchformobj As frmCommonSearch = New frmCommonSearch
        Dim mSearchSQL As String = ""
        mSearchSQL = ""
        mSearchSQL += " Select tblNORBENOAgent.cAgentcode as ""Agent Code"",tblNORBENOAgent.cAgentname as ""Agent Name"" "
        mSearchSQL += " from tblNORBENOAgent tblNORBENOAgent "
        pHelpon = ""
        With mSearchformobj
            .pcSearchFormCap = "Find : Agent Master Details "
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = mSearchSQL
            .OrderBy = "Order by tblNORBENOAgent.cAgentcode"
            .SearchFiledsList = "Agent Code§tblNORBENOAgent.cAgentcode¥" & "Agent Name§tblNORBENOAgent.cAgentname"
            .ShowDialog(Me)
            ' The first "¥" piece of the returned string is used as the agent code to show. The
            ' navigator is then moved to the position the dialog reports.
            larrstr = Split(.pcSearchRetString, "¥")
            DisplayRecords(larrstr(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub
#End Region
    ''' <summary>
    ''' Checks the agent name only in "I" or "U" mode, and never while the form is closing. Each
    ''' failed check shows a message and puts focus back on the name box.
    ''' </summary>
    Private Sub ctxtAgentName_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        If Me.IsExiting = True Then
            Exit Sub
        End If
        If mCucat = "I" Or mCucat = "U" Then
            ' The blank check comes first, because Substring(0, 1) below would fail on an empty
            ' name.
            If ctxtAgentName.Text.Trim = "" Then
                XtraMessageBox.Show("Master Name Cannot be Blank", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtAgentName.Focus()
                Exit Sub
            End If
            If IsNumeric(Me.ctxtAgentName.Text.Trim.Substring(0, 1)) = True Then
                XtraMessageBox.Show("Master Name Cannot Start with Number", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtAgentName.Focus()
                Exit Sub
            End If
            If Code_NoJunk(Me.ctxtAgentName.Text) = True Then
                XtraMessageBox.Show("Master Name Cannot Contains Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Me.ctxtAgentName.Focus()
            End If
        End If
    End Sub
End Class
