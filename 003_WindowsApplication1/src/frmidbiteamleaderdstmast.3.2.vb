' Runs the maintenance screen for team leader DST master records, backed by an Oracle table joined
' to region, city, source branch and agent category lookups. Toolbar clicks are turned into form
' events, and each handler switches the form's mode through mCucat: "I" for add, "U" for edit, "D"
' for delete. DisplayRecords loads one record by code into the controls and is reused after
' browsing and deleting. The delete path sends every field to one stored procedure and then
' reloads the navigator data. With Option Compare Text, string tests such as the "Y" flags and the
' toolbar item names ignore case.
Option Compare Text
Imports Oracle.ManagedDataAccess.Client
Imports Oracle.ManagedDataAccess.Types
Imports System.Windows.Forms.ToolBar
Imports System.Windows.Forms.ToolBarButton
Partial Public Class frmidbiteamleaderdstmast
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Fills every editing control from one record, looked up by its team leader code. Browse and
    ''' Delete call it after they pick or reload a record.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim lcQuery, lcErrStr As String
        Dim loDt As DataTable
        Try
            lcQuery = ""
            ' A String compared with = Nothing is also equal to "", so both a null code and an
            ' empty code leave the form unchanged.
            If Lcstr = Nothing Then Exit Sub
            lcErrStr = ""
            lcQuery = ""
            lcQuery = lcQuery & " Select tblIdbiteamleaderdst.cTeamleaderdstcode as cTeamleaderdstcode, tblIdbiteamleaderdst.cTeamleaderdstname as cTeamleaderdstname, "
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cRegioncode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME, "
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cCitycode as CCITYCODE,tblidbicity.cCityname as CCITYNAME,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cBranchcode as CSBRCODE,tblidbisourcebr.cSbrname as CSBRNAME,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cAgentcatg as CAGENTCATGCODE,tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME, "
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cPan as cPan,tblIdbiteamleaderdst.cAddress1 as cAddress1, "
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cAddress2 as cAddress2,tblIdbiteamleaderdst.cAddress3 as cAddress3,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cCity as CCITY,tblIdbiteamleaderdst.cPin as CPIN,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cState as CSTATE,tblIdbiteamleaderdst.cCountry as cCountry,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cPhonenumber as cPhonenumber,tblIdbiteamleaderdst.cFaxnumber as cFaxnumber,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cMobilenumber as cMobilenumber,tblIdbiteamleaderdst.cEmailaddress as cEmailaddress,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cContactperson as cContactperson,tblIdbiteamleaderdst.cBankname as cBankname,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cBankbranchname as cBankbranchname,tblIdbiteamleaderdst.cBankaccountno as cBankaccountno,"
            lcQuery = lcQuery & " tblIdbiteamleaderdst.cBankmicrcode as cBankmicrcode, tblIdbiteamleaderdst.cSendsms as cSendSMS,tblIdbiteamleaderdst.cEmployee as cEmployee"
            ' The (+) markers are Oracle outer joins on the lookup tables. The team leader row is
            ' still returned when its region, city, branch or category code has no match. In that
            ' case the name columns come back as DBNull, and ToString turns them into empty text.
            lcQuery = lcQuery & " From tblIdbiteamleaderdst tblIdbiteamleaderdst,tblIdbiregion tblIdbiregion,"
            lcQuery = lcQuery & " tblIdbicity tblIdbicity,tblidbisourcebr tblidbisourcebr,tblidbiagentcatg tblidbiagentcatg "
            lcQuery = lcQuery & " Where tblIdbiteamleaderdst.cRegioncode = tblIdbiregion.cRegioncode(+) and tblIdbiteamleaderdst.cCitycode=tblIdbicity.cCitycode(+) "
            lcQuery = lcQuery & " and tblIdbiteamleaderdst.cBranchcode=tblidbisourcebr.cSbrcode(+) and tblIdbiteamleaderdst.cAgentcatg=tblidbiagentcatg.cAgentcatgcode(+) "
            ' Single quotes are doubled so the code stays inside the SQL literal. For example, the
            ' input O'Neil is sent as 'O''Neil'.
            lcQuery = lcQuery & " and tblIdbiteamleaderdst.cTeamleaderdstcode='" & Lcstr.Trim().Replace("'", "''") & "' "
            loDt = ModDataCall.LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' Status strings that start with "99" count as success. Any other status is shown
            ' without its two-character prefix, and the method then goes on to the row check.
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then DevExpress.XtraEditors.XtraMessageBox.Show(lcErrStr.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ' If no row matches, the controls keep whatever they showed before.
            If loDt.Rows.Count = 0 Then Exit Sub
            ctxtTeamleaderagentcode.Text = Trim(loDt(0).Item("cTeamleaderdstcode").ToString)
            ctxtTeamleaderagentname.Text = Trim(loDt(0).Item("cTeamleaderdstname").ToString)
            leRegionCode.Text = loDt(0).Item("CREGIONCODE").ToString
            ctxtNORBENORegionName.Text = Trim(loDt(0).Item("CREGIONNAME").ToString)
            leCityCode.Text = loDt(0).Item("CCITYCODE").ToString
            ctxtNORBENOCityName.Text = Trim(loDt(0).Item("CCITYNAME").ToString)
            leBranchCode.Text = loDt(0).Item("CSBRCODE").ToString
            ctxtNORBENOBranchName.Text = loDt(0).Item("CSBRNAME").ToString
            leAgentCode.Text = loDt(0).Item("CAGENTCATGCODE").ToString
            ctxtNORBENOAgentname.Text = Trim(loDt(0).Item("CAGENTCATGNAME").ToString)
            ctxtPanNumber.Text = Trim(loDt(0).Item("cPan").ToString)
            ctxtAddress1.Text = Trim(loDt(0).Item("cAddress1").ToString)
            ctxtAddress2.Text = Trim(loDt(0).Item("cAddress2").ToString)
            ctxtAddress3.Text = Trim(loDt(0).Item("cAddress3").ToString)
            leCityMast.Text = Trim(loDt(0).Item("cCity").ToString)
            ctxtPinCode.Text = Trim(loDt(0).Item("cPin").ToString)
            leStateMast.Text = Trim(loDt(0).Item("cState").ToString)
            ctxtCountry.Text = Trim(loDt(0).Item("cCountry").ToString)
            ctxtPhonenumber.Text = Trim(loDt(0).Item("cPhonenumber").ToString)
            ctxtFaxnumber.Text = Trim(loDt(0).Item("cFaxnumber").ToString)
            ctxtMobileNumber.Text = Trim(loDt(0).Item("cMobilenumber").ToString)
            ' IIf gives 1 or 0, and assigning it to Checked turns it into True or False. Under
            ' Option Compare Text, a stored "y" also ticks the box.
            chkSendSMS.Checked = IIf(Trim(loDt(0).Item("cSendsms").ToString) = "Y", 1, 0)
            ctxtEmailID.Text = Trim(loDt(0).Item("cEmailaddress").ToString)
            ctxtContactPerson.Text = Trim(loDt(0).Item("cContactperson").ToString)
            ctxtBankName.Text = Trim(loDt(0).Item("cBankname").ToString)
            ctxtBranchName.Text = Trim(loDt(0).Item("cBankbranchname").ToString)
            ctxtAccountNumber.Text = Trim(loDt(0).Item("cBankaccountno").ToString)
            ctxtMICRCode.Text = Trim(loDt(0).Item("cBankmicrcode").ToString)
            chkEmployee.Checked = IIf(Trim(loDt(0).Item("cEmployee").ToString) = "Y", 1, 0)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Sends each toolbar click to the form event that matches the item's Name, compared without
    ''' regard to case. Items with any other name do nothing.
    ''' </summary>
    Private Sub BarManager_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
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
            ElseIf e.Item.Name = "Find" Then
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
    ''' <summary>
    ''' Puts the form into insert mode: it clears the fields, sets mCucat to "I" and unlocks
    ''' editing.
    ''' </summary>
    Private Sub frmidbiteamleaderdstmast_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "New")
        ' This loop runs after the toolbar helper has set its "New" state, so it overrides that
        ' state for Refresh and Exit while a new record is being entered.
        For Each Button In brMainMenu.Items
            If Button.name = "Refresh" Or Button.name = "Exit" Then
                Button.enabled = False
            End If
        Next
        ' Locking the navigator keeps the user from moving to another record in the middle of an
        ' entry.
        DNFillDisplay.Enabled = False
        ctxtTeamleaderagentname.Text = ""
        ctxtTeamleaderagentcode.Focus()
    End Sub
    ''' <summary>
    ''' Uses the same joined query as DisplayRecords, but with no code filter and ordered by code,
    ''' and shows it in the common browse dialog.
    ''' </summary>
    Private Sub frmidbiteamleaderdstmast_frmBrowse() Handles Me.frmBrowse
        Dim lcQuery As String
        Dim frmBrowseobj As New FrmCommonBrowse
        lcQuery = ""
        lcQuery = lcQuery & " Select tblIdbiteamleaderdst.cTeamleaderdstcode as cTeamleaderdstcode, tblIdbiteamleaderdst.cTeamleaderdstname as cTeamleaderdstname, "
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cRegioncode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME, "
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cCitycode as CCITYCODE,tblidbicity.cCityname as CCITYNAME,"
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cBranchcode as CSBRCODE,tblidbisourcebr.cSbrname as CSBRNAME,"
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cAgentcatg as CAGENTCATGCODE,tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME, "
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cPan as cPan,tblIdbiteamleaderdst.cAddress1 as cAddress1, "
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cAddress2 as cAddress2,tblIdbiteamleaderdst.cAddress3 as cAddress3,"
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cCity as CCITY,tblIdbiteamleaderdst.cPin as CPIN,"
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cState as CSTATE,tblIdbiteamleaderdst.cCountry as cCountry,"
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cPhonenumber as cPhonenumber,tblIdbiteamleaderdst.cFaxnumber as cFaxnumber,"
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cMobilenumber as cMobilenumber,tblIdbiteamleaderdst.cEmailaddress as cEmailaddress,"
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cContactperson as cContactperson,tblIdbiteamleaderdst.cBankname as cBankname,"
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cBankbranchname as cBankbranchname,tblIdbiteamleaderdst.cBankaccountno as cBankaccountno,"
        lcQuery = lcQuery & " tblIdbiteamleaderdst.cBankmicrcode as cBankmicrcode, tblIdbiteamleaderdst.cSendsms as cSendSMS,tblIdbiteamleaderdst.cEmployee as cEmployee"
        lcQuery = lcQuery & " From tblIdbiteamleaderdst tblIdbiteamleaderdst,tblIdbiregion tblIdbiregion,"
        lcQuery = lcQuery & " tblIdbicity tblIdbicity,tblidbisourcebr tblidbisourcebr,tblidbiagentcatg tblidbiagentcatg "
        lcQuery = lcQuery & " Where tblIdbiteamleaderdst.cRegioncode = tblIdbiregion.cRegioncode(+) and tblIdbiteamleaderdst.cCitycode=tblIdbicity.cCitycode(+) "
        lcQuery = lcQuery & " and tblIdbiteamleaderdst.cBranchcode=tblidbisourcebr.cSbrcode(+) and tblIdbiteamleaderdst.cAgentcatg=tblidbiagentcatg.cAgentcatgcode(+) "
        lcQuery = lcQuery & " Order by tblIdbiteamleaderdst.cTeamleaderdstcode"

        With frmBrowseobj
            .pcBrowFormCap = "Browse : NORBENO Team Leader DST Master Details"
            .pcColWidth = "100,200,300"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "cProfileId"
            ' The dialog is modal, so pcBrowRetString and pnNetPosition are read only after the
            ' user closes it.
            .ShowDialog(Me)
            ' An empty return string means nothing was picked, and the current display stays as it
            ' was.
            If .pcBrowRetString = String.Empty Then
                Exit Sub
            Else
                ' The returned string is used as the team leader code. The navigator is then moved
                ' to the position the dialog reports, so later navigation continues from the
                ' picked record.
                DisplayRecords(frmBrowseobj.pcBrowRetString)
                DNFillDisplay.Position = .pnNetPosition
            End If
        End With
    End Sub
    ''' <summary>
    ''' Deletes the displayed record after the user confirms. The procedure receives the mode flag
    ''' "D" together with every field value as currently shown.
    ''' </summary>
    Private Sub frmidbiteamleaderdstmast_frmDelete() Handles Me.frmDelete
        Dim loper As ArrayList
        Dim lostring As String
        Dim larrayString() As String
        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            mCucat = "D"
            loper = New ArrayList
            With loper
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" & mCucat)
                .Add("icteamleaderagentcode¥I¥C¥" & ctxtTeamleaderagentcode.Text.Trim())
                .Add("icteamleaderagentname¥I¥C¥" & ctxtTeamleaderagentname.Text.Trim())
                .Add("icbranchcode¥I¥C¥" & leBranchCode.Text.Trim())
                .Add("icregioncode¥I¥C¥" & leRegionCode.Text.Trim())
                .Add("icaddress1¥I¥C¥" & ctxtAddress1.Text.Trim())
                .Add("icaddress2¥I¥C¥" & ctxtAddress2.Text.Trim())
                .Add("icaddress3¥I¥C¥" & ctxtAddress3.Text.Trim())
                .Add("iccity¥I¥C¥" & leCityMast.Text.Trim())
                .Add("icstate¥I¥C¥" & leStateMast.Text.Trim())
                .Add("icpin¥I¥C¥" & ctxtPinCode.Text.Trim())
                .Add("iccountry¥I¥C¥" & ctxtCountry.Text.Trim())
                .Add("icphonenumber¥I¥C¥" & ctxtPhonenumber.Text.Trim())
                .Add("icfaxnumber¥I¥C¥" & ctxtFaxnumber.Text.Trim())
                .Add("icmobilenumber¥I¥C¥" & ctxtMobileNumber.Text.Trim())
                .Add("icsendsms¥I¥C¥" & IIf(chkSendSMS.Checked = True, "Y", "N"))
                .Add("icemailaddress¥I¥C¥" & ctxtEmailID.Text.Trim())
                .Add("iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim())
                .Add("iccitycode¥I¥C¥" & leCityCode.Text.Trim())
                .Add("icagentcatg¥I¥C¥" & leAgentCode.Text.Trim())
                .Add("icpan¥I¥C¥" & ctxtPanNumber.Text.Trim())
                .Add("icbankname¥I¥C¥" & ctxtBankName.Text.Trim())
                .Add("icbankbranchname¥I¥C¥" & ctxtBranchName.Text.Trim())
                .Add("icbankaccountno¥I¥C¥" & ctxtAccountNumber.Text.Trim())
                .Add("icbankmicrcode¥I¥C¥" & ctxtMICRCode.Text.Trim())
                .Add("icemployee¥I¥C¥" & IIf(chkEmployee.Checked = True, "Y", "N"))
            End With
            ' The procedure returns a "~"-separated string whose first piece starts with a
            ' two-character status.
            lostring = LD_ExecProcedure("ZENSATRO.SP_IDBITEAMLEADERDSTMAST", loper, gcUserId, gcUserPass, gcDataString(0), 1)
            larrayString = Split(lostring, "~")
            ' Any status other than "99" shows the first piece's text after the prefix and stops,
            ' leaving the form and the navigator data untouched.
            If lostring.Substring(0, 2) <> "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(larrayString(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' The navigator data is reloaded before the form is cleared, so the following row
            ' count reflects the table without the deleted record.
            FillDNFillDisplay()
            If mCucat = "D" Then DevExpress.XtraEditors.XtraMessageBox.Show("UTI-Tax Status Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' If records remain, the first column of the first reloaded row is used as the code to
            ' show, and navigation is turned back on. Otherwise the form stays cleared and locked.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                DNFillDisplay.Enabled = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Switches to update mode only when the navigator data has at least one record. Otherwise it
    ''' shows a message and changes nothing.
    ''' </summary>
    Private Sub frmidbiteamleaderdstmast_frmEdit() Handles Me.frmEdit
        If moDataTable.Rows.Count > 0 Then
            mCucat = "U"
            moLdcommFunc.LD_EnableChange(Me, True)
            moLDToolBar.LD_EnableDisableToolBar(Me.brMainMenu, "Edit")
            ' As in add mode, Refresh and Exit are turned off after the toolbar helper sets its
            ' "Edit" state.
            For Each Button In brMainMenu.Items
                If Button.name = "Refresh" Or Button.name = "Exit" Then
                    Button.enabled = False
                End If
            Next
            ' The code field stays locked during an update, because the code identifies the record
            ' being changed. Focus goes to the name field instead.
            ctxtTeamleaderagentcode.Enabled = False
            DNFillDisplay.Enabled = False
            ctxtTeamleaderagentname.Focus()
        Else
            DevExpress.XtraEditors.XtraMessageBox.Show("No TeamLeader DST Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        End If
    End Sub

End Class
