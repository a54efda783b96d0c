' Loads, browses and deletes dealer master records for a form that works in modes: toolbar clicks
' are turned into form events, and the handlers below react to them. DisplayRecords fetches one
' dealer by code and copies every column into the form's editors. Browse and Delete both end by
' calling it, so it is the single path from database row to screen. Add and Delete store the
' current mode in mCucat, and Delete sends that mode to the stored procedure. Option Compare Text
' makes the "=" string tests case-insensitive, so an item named "add" would still raise frmAdd.
Option Compare Text

Imports System.ServiceModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports WindowsApplication1.AdvanceSearch

Partial Public Class frmidbidealermast
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Local Procedure"

    ''' <summary>
    ''' Reads one dealer, identified by its code, into the editors. Lcstr = Nothing is also true for
    ''' an empty string, so "" returns at once and leaves the form untouched.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim lcErrStr As String
        Dim lcQuery As String
        Dim ldt As DataTable
        Try
            lcQuery = ""
            If Lcstr = Nothing Then Exit Sub
            lcErrStr = ""
            lcQuery = ""
            ' The select joins the dealer to region, source branch, team leader, franchisee and
            ' agent category. Each side is marked (+), which is Oracle outer-join syntax, so a
            ' dealer with no matching lookup row is still returned with null names. Those nulls
            ' later become "" through ToString.
            lcQuery = lcQuery & " Select tblidbidealer.cDealercode as cDealercode,tblidbidealer.cDealername as cDealername, "
            lcQuery = lcQuery & " tblidbidealer.cRegioncode as CREGIONCODE,tblidbiregion.CREGIONNAME as cRegionname, "
            lcQuery = lcQuery & " tblidbidealer.cBranchcode as CSBRCODE,tblidbisourcebr.cSbrname as CSBRNAME, "
            lcQuery = lcQuery & " tblidbidealer.cTerminalid as CTEAMLEADERAGENTCODE,tblidbiteamleaderagent.cTeamleaderagentname as CTEAMLEADERAGENTNAME, "
            lcQuery = lcQuery & " tblidbidealer.cFranchiseeid as CFRANCHISEEID,tblidbifranchisee.cFranchiseename as CFRANCHISEENAME, "
            lcQuery = lcQuery & " tblidbidealer.cAgentcatg as CAGENTCODE,tblidbiagentcatg.cAgentcatgname as cAgentcatgname, "
            lcQuery = lcQuery & " tblidbidealer.cPan as cPan,tblidbidealer.cAddress1 as cAddress1, "
            lcQuery = lcQuery & " tblidbidealer.cAddress2 as cAddress2,tblidbidealer.cAddress3 as cAddress3, "
            lcQuery = lcQuery & " tblidbidealer.cCity as CCITY,tblidbidealer.cState as CSTATE, tblidbidealer.cCountry as cCountry, "
            lcQuery = lcQuery & " tblidbidealer.cPin as cPin,tblidbidealer.cPhonenumber as cPhonenumber, "
            lcQuery = lcQuery & " tblidbidealer.cfaxnumber as cfaxnumber,tblidbidealer.cMobilenumber as cMobilenumber, "
            lcQuery = lcQuery & " tblidbidealer.cEmailaddress as cEmailaddress,tblidbidealer.cContactperson as cContactperson, "
            lcQuery = lcQuery & " tblidbidealer.cSendsms as cSendsms,tblidbidealer.cBankname as cBankName, "
            lcQuery = lcQuery & " tblidbidealer.cBankbranchname as cBankbranchname,tblidbidealer.cBankaccountno as cBankaccountno, "
            lcQuery = lcQuery & " tblidbidealer.cBankmicrcode as cBankmicrcode,tblidbidealer.cEmployee as cEmployee "
            lcQuery = lcQuery & " From tblidbidealer tblidbidealer,tblidbiregion tblidbiregion, "
            lcQuery = lcQuery & " tblidbisourcebr tblidbisourcebr,tblidbiteamleaderagent tblidbiteamleaderagent, "
            lcQuery = lcQuery & " tblidbifranchisee tblidbifranchisee,tblidbiagentcatg tblidbiagentcatg  "
            lcQuery = lcQuery & " Where tblidbidealer.cRegioncode = tblidbiregion.cRegioncode(+) and tblidbidealer.cBranchcode=tblidbisourcebr.cSbrcode(+) "
            lcQuery = lcQuery & " and tblidbidealer.cTerminalid=tblidbiteamleaderagent.cTeamleaderagentcode(+) "
            lcQuery = lcQuery & " and tblidbidealer.cFranchiseeid=tblidbifranchisee.cFranchiseecode(+) "
            lcQuery = lcQuery & " and tblidbidealer.cAgentcatg=tblidbiagentcatg.cAgentcatgcode(+) "
            ' Both sides are trimmed so padded stored codes still match. Single quotes are doubled
            ' so the value stays one literal; O'Neil becomes 'O''Neil'.
            lcQuery += " and Trim(tblidbidealer.cDealercode) = '" & Lcstr.Trim().Replace("'", "''") & "' "

            ' The query runs with the global user credentials and the first data string. The
            ' status comes back in lcErrStr, where a leading "99" means success.
            ldt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            ' Any other status is shown without its two-character prefix. Processing then
            ' continues to the row check.
            If Not (lcErrStr.Trim.Substring(0, 2) = "99") Then XtraMessageBox.Show(lcErrStr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            ' With no matching row the editors keep their previous contents.
            If ldt.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Only the first row is used, because the filter targets a single dealer code.
            ctxtDealerCode.Text = Trim(ldt(0).Item("cDealercode").ToString)
            ctxtDealerName.Text = Trim(ldt(0).Item("cDealername").ToString)
            leRegionCode.Text = Trim(ldt(0).Item("CREGIONCODE").ToString)
            ctxtNORBENORegionName.Text = Trim(ldt(0).Item("CREGIONNAME").ToString)
            leBranchCode.Text = Trim(ldt(0).Item("CSBRCODE").ToString)
            ctxtNORBENOBranchName.Text = Trim(ldt(0).Item("CSBRNAME").ToString)
            leTeamLeaderId.Text = Trim(ldt(0).Item("CTEAMLEADERAGENTCODE").ToString)
            ctxtNORBENOTeamLeaderName.Text = Trim(ldt(0).Item("CTEAMLEADERAGENTNAME").ToString)
            leFranchiseeID.Text = Trim(ldt(0).Item("CFRANCHISEEID").ToString)
            ctxtFranchiseeName.Text = Trim(ldt(0).Item("CFRANCHISEENAME").ToString)
            leAgentCode.Text = Trim(ldt(0).Item("CAGENTCODE").ToString)
            ctxtNORBENOAgentname.Text = Trim(ldt(0).Item("CAGENTCATGNAME").ToString)
            ctxtPanNumber.Text = Trim(ldt(0).Item("cPan").ToString)
            ctxtAddress1.Text = Trim(ldt(0).Item("cAddress1").ToString)
            ctxtAddress2.Text = Trim(ldt(0).Item("cAddress2").ToString)
            ctxtAddress3.Text = Trim(ldt(0).Item("cAddress3").ToString)
            leCityMast.Text = Trim(ldt(0).Item("cCity").ToString)
            ctxtPinCode.Text = Trim(ldt(0).Item("cPin").ToString)
            leStateMast.Text = Trim(ldt(0).Item("cState").ToString)
            ctxtCountry.Text = Trim(ldt(0).Item("cCountry").ToString)
            ctxtPhonenumber.Text = Trim(ldt(0).Item("cPhonenumber").ToString)
            ctxtFaxnumber.Text = Trim(ldt(0).Item("cfaxnumber").ToString)
            ctxtMobileNumber.Text = Trim(ldt(0).Item("cMobilenumber").ToString)
            ' The stored flag is "Y" or something else. "Y" becomes 1 and is converted to True;
            ' because comparison is text mode, "y" also checks the box.
            chkSendSMS.Checked = IIf(Trim(ldt(0).Item("cSendsms").ToString) = "Y", 1, 0)
            ctxtEmailID.Text = Trim(ldt(0).Item("cEmailaddress").ToString)
            ctxtContactPerson.Text = Trim(ldt(0).Item("cContactperson").ToString)
            ctxtBankName.Text = Trim(ldt(0).Item("cBankName").ToString)
            ctxtBranchName.Text = Trim(ldt(0).Item("cBankbranchname").ToString)
            ctxtAccountNumber.Text = Trim(ldt(0).Item("cBankaccountno").ToString)
            ctxtMICRCode.Text = Trim(ldt(0).Item("cBankmicrcode").ToString)
            chkEmployee.Checked = IIf(Trim(ldt(0).Item("cEmployee").ToString) = "Y", 1, 0)
        Catch ex As Exception
            ' Every failure in the read or the assignments goes to the shared CatchOperations
            ' handler.
            CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Routes a toolbar click to the form event whose name matches the clicked item's Name. The
    ''' first match raises its event and returns. Names not listed here are ignored.
    ''' </summary>
    Private Sub BarManager_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            With e
                If .Item.Name = "Add" Then
                    RaiseEvent frmAdd() : Exit Sub
                End If
                If .Item.Name = "Edit" Then
                    RaiseEvent frmEdit() : Exit Sub
                End If
                If .Item.Name = "Save" Then
                    RaiseEvent frmSave() : Exit Sub
                End If
                If .Item.Name = "Refresh" Then
                    RaiseEvent frmRefresh() : Exit Sub
                End If
                If .Item.Name = "Delete" Then
                    RaiseEvent frmDelete() : Exit Sub
                End If
                If .Item.Name = "Browse" Then
                    RaiseEvent frmBrowse() : Exit Sub
                End If
                If .Item.Name = "Search" Then
                    RaiseEvent frmFind() : Exit Sub
                End If
                If .Item.Name = "Exit" Then
                    RaiseEvent frmExit() : Exit Sub
                End If
                If .Item.Name = "Excel" Then
                    RaiseEvent frmExcel() : Exit Sub
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the form for a new dealer. It clears and unlocks the editors, sets mode "I" and
    ''' switches the toolbar to its "New" state.
    ''' </summary>
    Private Sub frmidbidealermast_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        ' This loop runs after the toolbar call, so Refresh and Exit end up disabled whatever that
        ' call set for them.
        For Each items In brMainMenu.Items
            If items.name = "Refresh" Or items.name = "Exit" Then
                items.enabled = False
            End If
        Next

        ' The record navigator is disabled during entry so moving it cannot load another dealer
        ' over the new one.
        DNFillDisplay.Enabled = False
        ' The lookup-name boxes are switched on explicitly after the general enable call.
        ctxtNORBENORegionName.Enabled = True
        ctxtNORBENOBranchName.Enabled = True
        ctxtNORBENOTeamLeaderName.Enabled = True
        ctxtFranchiseeName.Enabled = True
        ctxtNORBENOAgentname.Enabled = True
        ctxtDealerName.Text = ""
        ctxtDealerCode.Focus()
    End Sub

    ''' <summary>
    ''' Opens the shared browse dialog over all dealers and loads the chosen one. The dialog is
    ''' created in a Using block, so it is disposed when the handler ends.
    ''' </summary>
    Private Sub frmidbidealermast_frmBrowse() Handles Me.frmBrowse
        Dim lcquery As String
        Using FrmCommonBrowse As New FrmCommonBrowse
        lcquery = ""
        ' This is the same outer-join select as DisplayRecords, but it has no dealer filter. Its
        ' aliases are readable headings for the grid columns.
        lcquery = lcquery & " Select tblidbidealer.cDealercode as ""Dealer Code"", tblidbidealer.cDealername as ""Dealer Name"", "
        lcquery = lcquery & " tblidbidealer.cRegioncode as ""Region Code"",tblidbiregion.CREGIONNAME as ""Region Name"", "
        lcquery = lcquery & " tblidbidealer.cBranchcode as ""Branch Code"",tblidbisourcebr.cSbrname as ""Branch Name"", "
        lcquery = lcquery & " tblidbidealer.cTerminalid as ""TeamLeader Agent Code"",tblidbiteamleaderagent.cTeamleaderagentname as""TeamLeader Agent Name"", "
        lcquery = lcquery & " tblidbidealer.cFranchiseeid as ""Franchisee Id"",tblidbifranchisee.cFranchiseename as ""Franchisee Name"", "
        lcquery = lcquery & " tblidbidealer.cAgentcatg as ""Agent Category Code"",tblidbiagentcatg.cAgentcatgname as ""Agent Category Name"", "
        lcquery = lcquery & " tblidbidealer.cPan as ""PAN"",tblidbidealer.cAddress1 as ""Address-1"", "
        lcquery = lcquery & " tblidbidealer.cAddress2 as ""Address-2"",tblidbidealer.cAddress3 as ""Address-3"", "
        lcquery = lcquery & " tblidbidealer.cCity as ""City"",tblidbidealer.cState as ""State"", tblidbidealer.cCountry as ""Country"", "
        lcquery = lcquery & " tblidbidealer.cPin as ""Pin"",tblidbidealer.cPhonenumber as ""Phone No."", "
        lcquery = lcquery & " tblidbidealer.cfaxnumber as ""Fax No."",tblidbidealer.cMobilenumber as ""Mobile No."", "
        lcquery = lcquery & " tblidbidealer.cEmailaddress as ""Email-Id"",tblidbidealer.cContactperson as ""Contact Person"", "
        lcquery = lcquery & " tblidbidealer.cSendsms as ""Send SMS"",tblidbidealer.cBankname as ""Bank Name"", "
        lcquery = lcquery & " tblidbidealer.cBankbranchname as ""Bank Branch Name"",tblidbidealer.cBankaccountno as ""Bank A/c No."", "
        lcquery = lcquery & " tblidbidealer.cBankmicrcode as ""MICR Code"",tblidbidealer.cEmployee as ""Employee"" "
        lcquery = lcquery & " From tblidbidealer tblidbidealer, tblidbiregion tblidbiregion, "
        lcquery = lcquery & " tblidbisourcebr tblidbisourcebr,tblidbiteamleaderagent tblidbiteamleaderagent, "
        lcquery = lcquery & " tblidbifranchisee tblidbifranchisee,tblidbiagentcatg tblidbiagentcatg  "
        lcquery = lcquery & " Where tblidbidealer.cRegioncode = tblidbiregion.cRegioncode(+) and tblidbidealer.cBranchcode=tblidbisourcebr.cSbrcode(+) "
        lcquery = lcquery & " and tblidbidealer.cTerminalid=tblidbiteamleaderagent.cTeamleaderagentcode(+) "
        lcquery = lcquery & " and tblidbidealer.cFranchiseeid=tblidbifranchisee.cFranchiseecode(+) "
        lcquery = lcquery & " and tblidbidealer.cAgentcatg=tblidbiagentcatg.cAgentcatgcode(+) "

        With FrmCommonBrowse
            .pcBrowFormCap = "Browse : NORBENO-Dealer Master Details"
            .pcColWidth = ""
            .pcBrowQuery = lcquery
            ' The browse dialog is told which field to hand back. That value feeds DisplayRecords.
            .pcBrowseInputString = "cDealercode"
            ' The dialog is shown modally, so the result properties below are read only after it
            ' closes.
            .ShowDialog(Me)
            ' An empty return string means nothing was chosen, and the form is left as it was.
            If .pcBrowRetString = String.Empty Then
            Else
                DisplayRecords(FrmCommonBrowse.pcBrowRetString)
                ' After the record is shown, the navigator is moved to the position reported by
                ' the dialog so the two stay in step.
                DNFillDisplay.Position = .pnNetPosition
            End If
        End With
        End Using
    End Sub

    ''' <summary>
    ''' Deletes the dealer currently on screen after the user confirms. A delete is refused with a
    ''' message when moDataTable has no rows.
    ''' </summary>
    Private Sub frmidbidealermast_frmDelete() Handles Me.frmDelete
        Dim lcResult As String
        Dim lcResultString() As String
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Dealer Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' Mode "D" is stored before the parameter list is built, because the list passes it as
            ' iuact.
            mCucat = "D"
            WaitForm.Instance("Deleting...", Me) = True
            Dim InputValue As New ArrayList
            With InputValue
                .Add("oresult¥O¥C¥")
                .Add("iuact¥I¥C¥" + mCucat)
                .Add("icdealercode¥I¥C¥" + ctxtDealerCode.Text.Trim)
                .Add("icdealername¥I¥C¥" + ctxtDealerName.Text.Trim)
                .Add("icbranchcode¥I¥C¥" + leBranchCode.Text.Trim)
                .Add("icregioncode¥I¥C¥" + leRegionCode.Text.Trim)
                .Add("icterminalid¥I¥C¥" + leTeamLeaderId.Text.Trim)
                .Add("icfranchiseeid¥I¥C¥" + leFranchiseeID.Text.Trim)
                .Add("icaddress1¥I¥C¥" + ctxtAddress1.Text.Trim)
                .Add("icaddress2¥I¥C¥" + ctxtAddress2.Text.Trim)
                .Add("icaddress3¥I¥C¥" + ctxtAddress3.Text.Trim)
                .Add("iiccity¥I¥C¥" + leCityMast.Text.Trim)
                .Add("icstate¥I¥C¥" + leStateMast.Text.Trim)
                .Add("icpin¥I¥C¥" + ctxtPinCode.Text.Trim)
                .Add("iccountry¥I¥C¥" + ctxtCountry.Text.Trim)
                .Add("icphonenumber¥I¥C¥" + ctxtPhonenumber.Text.Trim)
                .Add("icfaxnumber¥I¥C¥" + ctxtFaxnumber.Text.Trim)
                .Add("icmobilenumber¥I¥C¥" + ctxtMobileNumber.Text.Trim)
                .Add("icsendsms¥I¥C¥" & IIf(chkSendSMS.Checked = True, "Y", "N"))
                .Add("icemailaddress¥I¥C¥" + ctxtEmailID.Text.Trim)
                .Add("iccontactperson¥I¥C¥" + ctxtContactPerson.Text.Trim)
                .Add("icagentcatg¥I¥C¥" + leAgentCode.Text.Trim)
                .Add("icpan¥I¥C¥" + ctxtPanNumber.Text.Trim)
                .Add("icbankname¥I¥C¥" + ctxtBankName.Text.Trim)
                .Add("icbankbranchname¥I¥C¥" + ctxtBranchName.Text.Trim)
                .Add("icbankaccountno¥I¥C¥" + ctxtAccountNumber.Text.Trim)
                .Add("icbankmicrcode¥I¥C¥" + ctxtMICRCode.Text.Trim)
                .Add("icemployee¥I¥C¥" & IIf(chkEmployee.Checked = True, "Y", "N"))
            End With
            WaitForm.Instance("Loading...") = False
            ' The procedure result is split on "~". A result starting with "99" counts as success;
            ' otherwise the first segment, minus its two-character prefix, is shown and the
            ' handler stops. For example, "01Dealer in use~x" shows "Dealer in use".
            lcResult = LD_ExecProcedure("ZENSATRO.SP_IDBIDEALERMAST", InputValue, gcUserId, gcUserPass, gcDataString(0), 1)
            lcResultString = Split(lcResult, "~")
            If Not (lcResult.Substring(0, 2) = "99") Then
                XtraMessageBox.Show(lcResultString(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            ' This is reached only on a "99" result, so a failed delete leaves the form and
            ' navigator as they were.
            FillDNFillDisplay()
            If mCucat = "D" Then
                XtraMessageBox.Show("Dealer Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            End If
            ' The toolbar is returned to its "Save" state and the editors are cleared and locked
            ' again.
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            ' When rows remain, the first column of the first row is passed as the dealer code and
            ' the navigator is re-enabled. When no rows remain, the form stays empty.
            If moDataTable.Rows.Count > 0 Then
                DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
                DNFillDisplay.Enabled = True
            End If
        End If
    End Sub
End Class
