' Handles the toolbar requests of the team leader agent master form: browsing for a record,
' saving, starting a new entry, deleting and exiting. Browse opens FrmCommonBrowse on a select
' query, which is salted and encrypted when gsSqlEncryption is empty, then loads the chosen key
' through FillControls. Save packs every field into "name~value" strings for a stored procedure,
' reads its reply, then calls UpdateTransactions and reloads the first row of dtGrid. Each action
' records its mode in gsFlag first, and Option Compare Text makes every string comparison here
' ignore case.
Option Compare Text

Imports TORVEDOR
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports CCMService
Imports CCMService.Entity.ReportEntity
Imports DevExpress.XtraPrinting


Partial Public Class frmidbiteamleaderagentmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "------------------------------ Global Variables -------------------------------------------"
    Dim gblToolbar As LDToolBar
    ''' <summary>
    ''' Its row count gates Save and New, and its first row's first column is the key reloaded after
    ''' Save and Delete.
    ''' </summary>
    Dim dtGrid As DataTable
    Dim DisplayTransactions As LDcommonFunctions
    ''' <summary>
    ''' Set to "SAVE", "NEW" or "DELETE" by the handlers below; Save sends it to the procedure as
    ''' Gsflag.
    ''' </summary>
    Dim gsFlag As String
    ''' <summary>
    ''' Set to True only when the user confirms exit.
    ''' </summary>
    Dim gblnCancel As Boolean
#End Region

#Region "------------------------------ Controls -------------------------------------------"
#End Region

#Region "------------------------------ Prihudatedure ---------------------------------------------"

#Region "------------------------------ Child Browse -----------------------------------------"
    ''' <summary>
    ''' Runs when the form raises BrowseRequested; the browse form is created fresh on each request.
    ''' </summary>
    Private Sub ctxtTeamleaderagentname_DoubleClick() Handles Me.BrowseRequested
        Dim ListofCommand As String
        Dim ActiveBrowse As FrmCommonBrowse

        ActiveBrowse = New FrmCommonBrowse

        ListofCommand = "Select teamleaderagentcode,teamleaderagentname,REGIONCODE,branchcode,CITYcode,stateid,Address1,Address2,Address3,contactperson,Phonenumber,Faxnumber,mobileno,Emailid,chksendsms,agentcode,idbiagentcode,IDBIAGENTNAME,employee,bankname,branchname,accountnumber,IFSCCODE from idbiteamleaderagentmast"

        ' Only when gsSqlEncryption is empty is a random salt appended and the query encrypted
        ' before it is handed to the browse form.
        If gsSqlEncryption = "" Then
            Using rng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                Dim saltBytes(3) As Byte
                rng.GetBytes(saltBytes)
                ' Four random bytes become a UInt32; shifting right by 8 keeps 24 bits, and
                ' dividing by 2^24 gives a fraction in [0, 1). For example, a value of 16777216
                ' shifts to 65536, and 65536 / 16777216 = 0.00390625, which is stored as text in
                ' gsSqlSalt.
                gsSqlSalt = CStr(CSng((BitConverter.ToUInt32(saltBytes, 0) >> 8) / 16777216.0))
            End Using
            ListofCommand = ListofCommand & "" & gsSqlSalt
            ' Both the plain and the encrypted query are written to the debug log.
            Logger.WriteLog(LogCategory.Debug, "" & ListofCommand)
            ListofCommand = CommonCryptoEngine.EncryptSql(ListofCommand, "")
            Logger.WriteLog(LogCategory.Debug, "" & ListofCommand)
        End If

        ActiveBrowse.pcBrowFormCap = "Team Leader Agent Mast" ' Browse frms Caption
        ActiveBrowse.pcColWidth = "1,100~2,150~3,150~4,150~5,150~ " ' cols width & Codes
        ActiveBrowse.pcBrowQuery = ListofCommand
        ActiveBrowse.pcBrowseInputString = "teamleaderagentname"
        Dim ResVal As DialogResult = ActiveBrowse.ShowDialog(Me)
        ' An empty return string means no row was chosen, so the form's fields are left unchanged.
        If ActiveBrowse.pcBrowRetString = String.Empty Then
            ActiveBrowse.Dispose()
        Else
            FillControls(ActiveBrowse.pcBrowRetString)
            ' Moves the navigator to the position the browse form reports, so that it agrees with
            ' the record just loaded.
            DNFillDisplay.Position = ActiveBrowse.pnNetPosition
            ActiveBrowse.Dispose()
            ActiveBrowse = Nothing
        End If
    End Sub
#End Region

#Region "Save"

    Private Sub Save_Click() Handles Me.SaveRequested
        ' Nothing is saved unless dtGrid holds at least one row.
        If dtGrid.Rows.Count = 0 Then
            Dim ResVal As DialogResult
            ResVal = XtraMessageBox.Show("Invalid !, No data to save", "Compensation Parameter" & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do you want to save?", "Compensation Parameter" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then

            gsFlag = "SAVE"

            WaitForm.Instance("Loading...", Me) = True

            Dim strErrMessage As String
            Dim strErr() As String
            Dim list As New ArrayList

            ' This entry has no "~value" part, unlike every other entry in the list.
            list.Add("SkipCommandTimeOut")
            list.Add("Gsflag~" & gsFlag)
            list.Add("teamleaderagentcode~" & ctxtTeamleaderagentcode.Text.Trim)
            list.Add("teamleaderagentname~" & ctxtTeamleaderagentname.Text.Trim)
            list.Add("branchcode~" & leBranchCode.Text.Trim)
            list.Add("REGIONCODE~" & leRegionCode.Text.Trim)
            list.Add("Address1~" & ctxtAddress1.Text.Trim)
            list.Add("Address2~" & ctxtAddress2.Text.Trim)
            list.Add("Address3~" & ctxtAddress3.Text.Trim)
            list.Add("CITYCODE~" & leCityMast.Text.Trim)
            list.Add("stateID~" & leStateMast.Text.Trim)
            list.Add("PINCODE~" & ctxtPinCode.Text.Trim)
            list.Add("Country~" & ctxtCountry.Text.Trim)
            list.Add("Phonenumber~" & ctxtPhonenumber.Text.Trim)
            list.Add("Faxnumber~" & ctxtFaxnumber.Text.Trim)
            list.Add("Mobileno~" & ctxtMobileNumber.Text.Trim)
            ' Checkboxes are sent as "Y" or "N".
            list.Add("chksendsms~" & IIf(chkSendSMS.Checked, "Y", "N"))
            list.Add("EmailId~" & ctxtEmailID.Text.Trim)
            list.Add("contactperson~" & ctxtContactPerson.Text.Trim)
            list.Add("CITYcode~" & leCityCode.Text.Trim)
            list.Add("Agentcode~" & leAgentCode.Text.Trim)
            list.Add("Panno~" & ctxtPanNumber.Text.Trim)
            list.Add("Bankname~" & ctxtBankName.Text.Trim)
            list.Add("Branchname~" & ctxtBranchName.Text.Trim)
            list.Add("Accountnumber~" & ctxtAccountNumber.Text.Trim)
            list.Add("IFSCCODE~" & ctxtMICRCode.Text.Trim)
            list.Add("Employee~" & IIf(chkEmployee.Checked, "Y", "N"))

            WaitForm.Instance("Querying Elixir...", Nothing) = False

            ' Runs the SaveData procedure on the first configured server and returns its reply as
            ' one string.
            strErrMessage = LDDAO.FillSingleValue("PKG_IDBITEAMLEADERAGENT_MST_GRD.SaveData", list, _
                                        gsCCMDbConnection, gsCCMDbSchema, gaCCMDbServers(0), 1L)
            ' The reply is split on "<>", and success requires it to start with "0<". Otherwise
            ' the first segment minus its first two characters is shown; for example, the reply
            ' "1:Name exists<>x" shows "Name exists". The form is then left as it was.
            strErr = Split(strErrMessage, "<>", -1, CompareMethod.Text)
            If strErrMessage.Substring(0, 2) <> "0<" Then
                Dim ResVal As DialogResult
                ResVal = XtraMessageBox.Show(strErr(0).Substring(2), "Compensation Parameter" & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' After a successful save: refresh the data, confirm, reset the toolbar to its NEWTOOL
            ' state, clear and lock the fields, then reload the first row if any exists.
            list.Clear()
            UpdateTransactions()
            If gsFlag = "SAVE" Then XtraMessageBox.Show("Record Saved Successfully!", "Compensation Parameter" & Me.Text, MessageBoxButtons.OK)
            gblToolbar.LD_EnableDisableToolBar(brMainMenu, "NEWTOOL")
            DisplayTransactions.LD_ClearControls(Me)
            DisplayTransactions.LD_EnableChange(Me, False)
            If dtGrid.Rows.Count > 0 Then
                FillControls(dtGrid.Rows(0)(0).ToString)
                DNFillDisplay.Enabled = True
            End If
        End If
    End Sub
#End Region

#Region "------------------------------ New ------------------------------"

    Private Sub NewCRM_Click() Handles Me.NewRequested
        Dim varitem As Object
        ' New mode is entered only when dtGrid already has rows.
        If dtGrid.Rows.Count > 0 Then
            gsFlag = "NEW"
            DisplayTransactions.LD_EnableChange(Me, True)
            gblToolbar.LD_EnableDisableToolBar(brMainMenu, "BACKTOOL")
            For Each varitem In brMainMenu.Items
                ' Toolbar items named Save or Delete, in any case, get EditValue False.
                If varitem.ToString() = "Save" Or varitem.ToString() = "Delete" Then
                    varitem.EditValue = False
                End If
            Next
            ' The code field and the name display fields stay locked while a new record is
            ' entered.
            ctxtTeamleaderagentcode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtNORBENORegionName.Enabled = False
            ctxtNORBENOCityName.Enabled = False
            ctxtNORBENOBranchName.Enabled = False
            ctxtNORBENOAgentname.Enabled = False
            ctxtTeamleaderagentname.Focus()

        Else
            XtraMessageBox.Show("Invalid !, No data to save", "Compensation Parameter" & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub
#End Region

#Region "------------------------------ Exit ------------------------------"

    Private Sub Exit_Click() Handles Me.ExitRequested
        ' On confirmation, the main menu entries are re-enabled before the form is disposed and
        ' closed.
        If XtraMessageBox.Show("Are you sure, you want to exit?", "Compensation Parameter" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            gblnCancel = True
            With frmMenu
                .mnucompparameter.Enabled = True
                .mnCompany.Enabled = True
                .mnumandatory.Enabled = True
                .mnuResetDisplay.Enabled = True
                .mnuNorbenoTeamLeaderAgent.Enabled = True
            End With
            Dispose(True)
            Me.Close()
        Else
            Exit Sub
        End If
    End Sub

#End Region

#Region "------------------------------ Delete ------------------------------"

    Private Sub Delete_Click() Handles Me.DeleteRequested
        Dim varitem1 As Object
        If XtraMessageBox.Show("Do you want to Delete", "Compensation Parameter" & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
            gsFlag = "DELETE"
            ' Fields are cleared and locked before UpdateTransactions runs with gsFlag set to
            ' "DELETE".
            DisplayTransactions.LD_ClearControls(Me)
            DisplayTransactions.LD_EnableChange(Me, False)
            For Each varitem1 In brMainMenu.Items
                ' Every toolbar item other than NEWTOOL gets EditValue True, and NEWTOOL gets
                ' False.
                If varitem1.ToString = "NEWTOOL" Then
                    varitem1.EditValue = False
                Else
                    varitem1.EditValue = True
                End If
            Next
            UpdateTransactions()
            ' Reloads the first remaining row, if any, so the form does not stay blank.
            If dtGrid.Rows.Count > 0 Then
                DNFillDisplay.Enabled = True
                FillControls(dtGrid.Rows(0)(0).ToString)
            End If
        End If
    End Sub

#End Region

#End Region

End Class
