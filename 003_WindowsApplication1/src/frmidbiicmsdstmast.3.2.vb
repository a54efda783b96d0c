' Runs a DevExpress maintenance form for agent records held in tblidbiicmsdst. Toolbar clicks are
' turned into form events, and the handlers here clear the form for a new entry, let the user pick
' a record from a browse grid, or delete the shown record through a stored procedure.
' DisplayRecords is the shared loader: browse and delete both end by passing an agent code to it,
' and it runs one joined query and copies the row into the edit controls. The handlers share the
' form-level mCucat action code, moDataTable and the DNFillDisplay navigator, and delete reads its
' values straight from the controls that DisplayRecords filled. Option Compare Text makes every
' string comparison in the file case-insensitive.
Option Compare Text

Imports System.Security.Cryptography
Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Common
Imports Oracle.ManagedDataAccess.Client
Imports System.ServiceModel
Imports DevExpress.XtraEditors

Partial Public Class frmidbiicmsdstmast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "DisplayRecord : procedure for displaying record related to passed lcstr on form "

    ''' <summary>
    ''' Loads one agent by code and fills every edit control from the first matching row. Any
    ''' exception goes to CatchOperations, including the one thrown when the result string is
    ''' shorter than two characters.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcSqlString As String
            Dim lcResult As String
            Dim moDTPromocategory As DataTable

            lcSqlString = ""
            ' In VB a string compared to Nothing is also equal when it is empty, so both Nothing
            ' and "" leave here, while a code of only spaces still runs the query.
            If Lcstr = Nothing Then
                Exit Sub
            End If
            lcResult = ""
            lcSqlString = ""
            ' The column aliases here are the names read back below; DataRow lookup by name
            ' ignores case, so CREGIONCODE finds the cRegioncode column.
            lcSqlString = lcSqlString & " Select tblidbiicmsdst.cIcmsdstcode as cIcmsdstcode, tblidbiicmsdst.cIcmsdstname as cCicmsdstname, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cRegioncode as cRegioncode,tblidbiregion.cRegionname as cRegionname, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cCitycode as cCitycode,tblidbicity.cCityname as cCityname, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cBranchcode as cBranchcode,tblidbisourcebr.cSbrname as cBranchName, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cTeamleaderdstcode as cTeamleaderdstcode, tblidbiagentcatg.cAgentcatgname as cTeamLeaderdstName, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cAgentcatg as cAgentcatg,tblidbiagentcatg.cAgentcatgname as cAgentcatgname, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cAddress1 as cAddress1,tblidbiicmsdst.cAddress2 as cAddress2, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cAddress3 as cAddress3,tblidbiicmsdst.cCountry as cCountry, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cState as CSTATE,tblidbiicmsdst.cCity as CCITY, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cPin as cPin,tblidbiicmsdst.cPhonenumber as cPhonenumber, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cFaxnumber as cFaxnumber,tblidbiicmsdst.cMobilenumber as cMobilenumber, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cSendsms as cSendsms,tblidbiicmsdst.cEmailaddress as cEmailaddress, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cContactperson as cContactperson,tblidbiicmsdst.cPan as cPan, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cBankname as cBankname,tblidbiicmsdst.cBankbranchname as cBankbranchname, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cBankaccountno as cBankaccountno,tblidbiicmsdst.cBankmicrcode as cBankmicrcode, "
            lcSqlString = lcSqlString & " tblidbiicmsdst.cEmployee as cEmployee from tblidbiicmsdst tblidbiicmsdst, "
            lcSqlString = lcSqlString & " tblidbiregion tblidbiregion,tblidbicity tblidbicity, tblidbisourcebr tblidbisourcebr, "
            lcSqlString = lcSqlString & " tblidbiteamleaderdst tblidbiteamleaderdst,tblidbiagentcatg tblidbiagentcatg "
            ' These are outer joins, as in Browse, so an agent whose region, city, branch, team
            ' leader or category has no matching row still loads, with those names left empty.
            lcSqlString = lcSqlString & " Where tblidbiicmsdst.cRegioncode = tblidbiregion.cRegioncode(+) and tblidbiicmsdst.cCitycode=tblidbicity.cCitycode(+) "
            lcSqlString = lcSqlString & " and tblidbiicmsdst.cBranchcode=tblidbisourcebr.cSbrcode(+) and tblidbiicmsdst.cTeamleaderdstcode=tblidbiteamleaderdst.cTeamleaderdstcode(+) "
            lcSqlString = lcSqlString & " and tblidbiicmsdst.cAgentcatg=tblidbiagentcatg.cAgentcatgcode(+) "
            ' Both sides are trimmed so padded codes still match, and single quotes are doubled
            ' before the value goes into the literal, e.g. AB'C becomes 'AB''C'.
            lcSqlString = lcSqlString & " and Trim(tblidbiicmsdst.cIcmsdstcode) = '" & Lcstr.Trim.Replace("'", "''") & "' "
            ' LD_DataTable reports its outcome in lcResult. A result starting with 99 counts as
            ' success; for anything else the first two characters are stripped and the rest is
            ' shown to the user.
            moDTPromocategory = LD_DataTable(lcSqlString, gcUserId, gcUserPass, gcDataString(0), lcResult)

            If lcResult.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcResult.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If

            '---Check For Data to Parse.

            If moDTPromocategory.Rows.Count = 0 Then
                Exit Sub
            End If

            '---Transfer To Form 
            ctxtICMSDSTCode.Text = Trim(moDTPromocategory(0)("cIcmsdstcode").ToString())
            ctxtICMSDSTName.Text = Trim(moDTPromocategory(0)("cCicmsdstname").ToString())
            leRegionCode.Text = Trim(moDTPromocategory(0)("CREGIONCODE").ToString())
            ctxtNORBENORegionName.Text = Trim(moDTPromocategory(0)("cRegionname").ToString())
            leCityCode.Text = Trim(moDTPromocategory(0)("cCitycode").ToString())
            ctxtNORBENOCityName.Text = Trim(moDTPromocategory(0)("cCityname").ToString())
            leBranchCode.Text = Trim(moDTPromocategory(0)("CBRANCHCODE").ToString())
            ctxtNORBENOBarnchName.Text = Trim(moDTPromocategory(0)("cBranchName").ToString())
            leTeamLeaderDSTCode.Text = Trim(moDTPromocategory(0)("CTEAMLEADERDSTCODE").ToString())
            ctxtTeamLeaderDSTName.Text = Trim(moDTPromocategory(0)("cTeamLeaderdstName").ToString())
            leAgentCategoryCode.Text = Trim(moDTPromocategory(0)("CAGENTCATG").ToString())
            ctxtAgentCategoryName.Text = Trim(moDTPromocategory(0)("cAgentcatgname").ToString())
            ctxtPANNumber.Text = Trim(moDTPromocategory(0)("cPan").ToString())
            ctxtAddress1.Text = Trim(moDTPromocategory(0)("cAddress1").ToString())
            ctxtAddress2.Text = Trim(moDTPromocategory(0)("cAddress2").ToString())
            ctxtAddress3.Text = Trim(moDTPromocategory(0)("cAddress3").ToString())
            leCityMast.Text = Trim(moDTPromocategory(0)("cCity").ToString())
            ctxtPinCode.Text = Trim(moDTPromocategory(0)("cPin").ToString())
            leStateMast.Text = Trim(moDTPromocategory(0)("cState").ToString())
            ctxtCountry.Text = Trim(moDTPromocategory(0)("cCountry").ToString())
            ctxtPhonenumber.Text = Trim(moDTPromocategory(0)("cPhonenumber").ToString())
            ctxtFaxnumber.Text = Trim(moDTPromocategory(0)("cFaxnumber").ToString())
            ctxtMobileNumber.Text = Trim(moDTPromocategory(0)("cMobilenumber").ToString())
            ' Under Option Compare Text a stored y or Y both check the box; any other value,
            ' including empty, leaves it unchecked.
            chkSendSMS.Checked = IIf(Trim(moDTPromocategory(0)("cSendsms").ToString()) = "Y", True, False)
            ctxtEmailID.Text = Trim(moDTPromocategory(0)("cEmailaddress").ToString())
            ctxtContactPerson.Text = Trim(moDTPromocategory(0)("cContactperson").ToString())
            ctxtBankName.Text = Trim(moDTPromocategory(0)("cBankname").ToString())
            ctxtBranchName.Text = Trim(moDTPromocategory(0)("cBankbranchname").ToString())
            ctxtAccountNumber.Text = Trim(moDTPromocategory(0)("cBankaccountno").ToString())
            ctxtMICRCode.Text = Trim(moDTPromocategory(0)("cBankmicrcode").ToString())
            chkEmployee.Checked = IIf(Trim(moDTPromocategory(0)("cEmployee").ToString()) = "Y", True, False)

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "BaRMANAGer Item Click : events release on clicks"

    ''' <summary>
    ''' Maps each toolbar item to a form event by its Name, compared without regard to case; an item
    ''' whose name matches none of these raises nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick

        ' Exceptions, including any thrown by the event handlers that run inside RaiseEvent, are
        ' passed to CatchOperations with this form, so none escape the click.
        Try
            '--- Determine Control Click.

            If e.Item.Name = "Add" Then
                RaiseEvent frmAdd()

            ElseIf e.Item.Name = "Edit" Then
                RaiseEvent frmEdit()

            ElseIf e.Item.Name = "Save" Then
                RaiseEvent frmSave()

            ElseIf e.Item.Name = "Refresh" Then
                RaiseEvent frmRefresh()

            ElseIf e.Item.Name = "Delete" Then
                RaiseEvent frmDelete()

            ElseIf e.Item.Name = "Browse" Then
                RaiseEvent frmBrowse()

            ElseIf e.Item.Name = "Search" Then
                RaiseEvent frmFind()

            ElseIf e.Item.Name = "Exit" Then
                RaiseEvent frmExit()

            ElseIf e.Item.Name = "Excel" Then
                RaiseEvent frmExcel()

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region


#Region "frmidbiicmsdstmaster : Add Handler"

    ''' <summary>
    ''' Prepares the form for a new record: it clears and unlocks the controls, switches the toolbar
    ''' to its New state, and puts focus in the code box.
    ''' </summary>
    Private Sub frmidbidealermast_frmAdd() Handles Me.frmAdd

        '---- Add New Form-

        moLdcommFunc.LD_ClearControls(Me)

        ' Marks the form's current action as insert. mCucat is the same field that the delete
        ' handler sets to D and sends to the stored procedure as iuact.
        mCucat = "I"

        '--- Enable All Controls.

        moLdcommFunc.LD_EnableChange(Me, True)
        ' After the toolbar helper sets its New state, Refresh and Exit are also turned off by
        ' name, so they stay disabled while adding whatever the helper left them as.
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")

        '--- Disable Refresh And Exit Button.

        For Each loF As Object In brMainMenu.Items
            ' loF is typed Object, so name and enabled are resolved late at run time on each bar
            ' item.
            If loF.name = "Refresh" Or loF.name = "Exit" Then
                loF.enabled = False
            End If
        Next

        '--- Disable DNFill And The Name Fields.

        DNFillDisplay.Enabled = False
        ' These name boxes are disabled again after LD_EnableChange turned everything on, because
        ' DisplayRecords fills them from the joined lookup tables rather than from typing.
        ctxtNORBENORegionName.Enabled = False
        ctxtNORBENOCityName.Enabled = False
        ctxtNORBENOBarnchName.Enabled = False
        ctxtAgentCategoryName.Enabled = False
        ctxtTeamLeaderDSTName.Enabled = False
        ctxtICMSDSTCode.Text = ""

        '---- Set Focus...

        ctxtICMSDSTCode.Focus()

    End Sub

#End Region

#Region "frmidbidealermast : Browse Handler"

    ''' <summary>
    ''' Opens the shared browse dialog over all agents, then loads the chosen one through
    ''' DisplayRecords and moves the navigator to the position the dialog reports.
    ''' </summary>
    Private Sub frmidbidealermast_frmBrowse() Handles Me.frmBrowse

        Dim loBrowse As New FrmCommonBrowse
        Dim lcSqlString As String

        '-- ICMS-DST Master Data Browse

        lcSqlString = ""
        ' The quoted aliases become the grid's column headings, and rows come back sorted by agent
        ' code.
        lcSqlString = lcSqlString & " Select tblidbiicmsdst.cIcmsdstcode as ""ICMS-DST Code"",tblidbiicmsdst.cIcmsdstname as ""ICMS-DST Name"", "
        lcSqlString = lcSqlString & " tblidbiicmsdst.cRegioncode as ""Region Code"", tblidbiregion.cRegionname as ""Region Name"", "
        lcSqlString = lcSqlString & " tblidbiicmsdst.cCitycode as ""City Code"", tblidbicity.cCityname as ""City Name"", "
        lcSqlString = lcSqlString & " tblidbiicmsdst.cBranchcode as ""Branch Code"",tblidbisourcebr.cSbrname as ""Branch Name"", "
        lcSqlString = lcSqlString & " tblidbiicmsdst.cTeamleaderdstcode as ""TeamLeader Code"",tblidbiagentcatg.cAgentcatgname as ""TeamLeader Name"", "
        lcSqlString = lcSqlString & " tblidbiicmsdst.cAgentcatg as ""Agent-Catg.Code"",tblidbiagentcatg.cAgentcatgname as ""Agent Catg.Name"", "
        lcSqlString = lcSqlString & " tblidbiicmsdst.cAddress1 as ""Address-1"",tblidbiicmsdst.cAddress2 as ""Address-2"", "
        lcSqlString = lcSqlString & " tblidbiicmsdst.cAddress3 as ""Address-3"",tblidbiicmsdst.cCountry as ""Country"","
        lcSqlString = lcSqlString & " tblidbiicmsdst.cState as ""State"",tblidbiicmsdst.cCity as ""City"","
        lcSqlString = lcSqlString & " tblidbiicmsdst.cPin as ""Pin"",tblidbiicmsdst.cPhonenumber as ""Phone No."","
        lcSqlString = lcSqlString & " tblidbiicmsdst.cFaxnumber as ""Fax No."",tblidbiicmsdst.cMobilenumber as ""Mobile No."","
        lcSqlString = lcSqlString & " tblidbiicmsdst.cSendsms as ""Send SMS"",tblidbiicmsdst.cEmailaddress as ""Email Address"","
        lcSqlString = lcSqlString & " tblidbiicmsdst.cContactperson as ""Contact Person"",tblidbiicmsdst.cPan as ""PAN Number"","
        lcSqlString = lcSqlString & " tblidbiicmsdst.cBankname as ""Bank Name"",tblidbiicmsdst.cBankbranchname as ""Bank Branch Name"","
        lcSqlString = lcSqlString & " tblidbiicmsdst.cBankaccountno as ""Bank Account No."",tblidbiicmsdst.cBankmicrcode as ""Bank MICR Code"","
        lcSqlString = lcSqlString & " tblidbiicmsdst.cEmployee as ""Employee"" from tblidbiicmsdst tblidbiicmsdst,tblidbiregion tblidbiregion,"
        lcSqlString = lcSqlString & " tblidbicity tblidbicity,tblidbisourcebr tblidbisourcebr,tblidbiteamleaderdst tblidbiteamleaderdst,"
        lcSqlString = lcSqlString & " tblidbiagentcatg tblidbiagentcatg Where tblidbiicmsdst.cRegioncode=tblidbiregion.cRegioncode(+) "
        lcSqlString = lcSqlString & " and tblidbiicmsdst.cCitycode=tblidbicity.cCitycode(+) and tblidbiicmsdst.cBranchcode=tblidbisourcebr.cSbrcode(+) "
        lcSqlString = lcSqlString & " and tblidbiicmsdst.cTeamleaderdstcode=tblidbiteamleaderdst.cTeamleaderdstcode(+) "
        lcSqlString = lcSqlString & " and tblidbiicmsdst.cAgentcatg=tblidbiagentcatg.cAgentcatgcode(+) Order By tblidbiicmsdst.cIcmsdstcode "

        With loBrowse
            .pcBrowFormCap = "Browse : NORBENO-ICMS DST Master Details"
            ' Widths are comma-separated, one for each selected column in select order (31
            ' columns, 31 widths), so changing the select list means changing this list too.
            .pcColWidth = "100,100,50,100,50,100,50,100,50,100,50,100,100,100,100,50,50,50,50,50,50,50,50,50,50,50,50,50,50,50,50"
            .pcBrowQuery = lcSqlString
            .pcBrowseInputString = "cIcmsdstcode"

            ' ShowDialog blocks until the dialog closes; its return string is then passed to
            ' DisplayRecords as an agent code.
            .ShowDialog(Me)
            ' An empty return string ends the handler and leaves the form as it was.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            End If

            '-- Display The Record.

            DisplayRecords(loBrowse.pcBrowRetString)
            ' The navigator is moved only after the record is shown, to the index the dialog gives
            ' in pnNetPosition.
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

#End Region


#Region "frmidbiicmsdstmaster : DELETE"

    ''' <summary>
    ''' Deletes the shown agent. It checks that moDataTable has rows, asks for confirmation, and
    ''' sends every control value with action D to SP_IDBIICMSDSTMAST. It then reloads the navigator
    ''' data and shows the first remaining record.
    ''' </summary>
    Private Sub frmidbidealermast_frmDelete() Handles Me.frmDelete

        Dim lcSplit() As String
        Dim lcReplyString As String
        Dim llRes As Boolean


        '--- Check For Rec Count.
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No DST Master Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        '--- Confirm For Deletion.

        llRes = XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes

        ' Answering No cancels before mCucat or the database is touched.
        If llRes = False Then
            Exit Sub
        End If

        '--- If Yes Delete.

        mCucat = "D"

        WaitForm.Instance("Deleting...", Me) = True

        '--- Collect All Values TO Parse.

        Dim lcSpParam As Collections.ArrayList = New Collections.ArrayList()

        With lcSpParam
            .Add("oresult¥O¥C¥")
            .Add("iuact¥I¥C¥" & mCucat)
            .Add("icicmsdstcode¥I¥C¥" & Me.ctxtICMSDSTCode.Text.Trim)
            .Add("icicmsdstname¥I¥C¥" & Me.ctxtICMSDSTName.Text.Trim)
            .Add("icbranchcode¥I¥C¥" & Me.leBranchCode.Text.Trim)
            .Add("icregioncode¥I¥C¥" & Me.leRegionCode.Text.Trim)
            .Add("icteamleaderdstcode¥I¥C¥" & Me.leTeamLeaderDSTCode.Text.Trim)
            .Add("icaddress1¥I¥C¥" & Me.ctxtAddress1.Text.Trim)
            .Add("icaddress2¥I¥C¥" & Me.ctxtAddress2.Text.Trim)
            .Add("icaddress3¥I¥C¥" & Me.ctxtAddress3.Text.Trim)
            .Add("iccity¥I¥C¥" & Me.leCityMast.Text.Trim)
            .Add("icstate¥I¥C¥" & Me.leStateMast.Text.Trim)
            .Add("icpin¥I¥C¥" & Me.ctxtPinCode.Text.Trim)
            .Add("iccountry¥I¥C¥" & Me.ctxtCountry.Text.Trim)
            .Add("icphonenumber¥I¥C¥" & Me.ctxtPhonenumber.Text.Trim)
            .Add("icfaxnumber¥I¥C¥" & Me.ctxtFaxnumber.Text.Trim)
            .Add("icmobilenumber¥I¥C¥" & Me.ctxtMobileNumber.Text.Trim)
            .Add("icsendsms¥I¥C¥" & IIf(Me.chkSendSMS.Checked, "Y", "N"))
            .Add("icemailaddress¥I¥C¥" & Me.ctxtEmailID.Text.Trim)
            .Add("iccontactperson¥I¥C¥" & Me.ctxtContactPerson.Text.Trim)
            .Add("iccitycode¥I¥C¥" & Me.leCityCode.Text.Trim)
            .Add("icagentcatg¥I¥C¥" & Me.leAgentCategoryCode.Text.Trim)
            .Add("icpan¥I¥C¥" & Me.ctxtPANNumber.Text.Trim)
            .Add("icbankname¥I¥C¥" & Me.ctxtBankName.Text.Trim)
            .Add("icbankbranchname¥I¥C¥" & Me.ctxtBranchName.Text.Trim)
            .Add("icbankaccountno¥I¥C¥" & Me.ctxtAccountNumber.Text.Trim)
            .Add("icbankmicrcode¥I¥C¥" & Me.ctxtMICRCode.Text.Trim)
            .Add("icemployee¥I¥C¥" & IIf(Me.chkEmployee.Checked, "Y", "N"))
        End With

        WaitForm.Instance("Loading...", Nothing) = False

        '--- Delete Data.

        lcReplyString = LD_ExecProcedure("ZENSATRO.SP_IDBIICMSDSTMAST", lcSpParam, gcUserId, gcUserPass, gcDataString(0), 1)
        ' The reply is split on ~. A reply starting with 99 is success; otherwise the first piece,
        ' minus its two leading characters, is shown, e.g. 01Record in use~x shows Record in use.
        lcSplit = Split(lcReplyString, "~")


        If lcReplyString.Substring(0, 2) <> "99" Then
            XtraMessageBox.Show(lcSplit(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If

        ' The reload happens only on success; a failed delete returns above and leaves the form
        ' and its data as they were.
        FillDNFillDisplay()

        If mCucat = "D" Then
            XtraMessageBox.Show("DST Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If

        '--- Toolbars, Clear Controls And Disable Controls.

        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
        ' Controls are cleared and locked before the first remaining row is loaded, so a form with
        ' no rows left stays empty.
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)

        '--- Display.

        If moDataTable.Rows.Count > 0 Then
            ' The first column of the first row is used as the code to display. With no rows left,
            ' the form stays cleared and the navigator is not re-enabled here.
            DisplayRecords(moDataTable.Rows(0).Item(0).ToString())
            DNFillDisplay.Enabled = True
        End If

    End Sub
#End Region


End Class
