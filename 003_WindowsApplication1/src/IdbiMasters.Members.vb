Option Compare Text
Imports DevExpress.XtraEditors

' Members the NORBENO (IDBI) masters' files call that no piece of this program's version
' of the screen holds: the delegate types of their toolbar events and the look-ups their Load fills, written as the
' DST master's own piece (frmidbidstmast.4.2.vb) has them, with the columns each screen's designer and SQL read.

Partial Public Class frmidbidealermast
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmFindEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()

    ''' <summary>
    ''' Fills the dealer's look-ups (region, branch, team leader agent, franchisee, agent category, city, state) with
    ''' the columns of the designer's look-up columns.
    ''' </summary>
    Private Sub FillComboBox()
        Dim mStrQuery As String
        mStrQuery = " Select tblidbiregion.cRegionCode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME from tblidbiregion tblidbiregion "
        LD_FillLookUpCombo(leRegionCode, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbisourceBr.cSbrcode as CSBRCODE, tblidbisourceBr.cSBRNAME as CSBRNAME from tblidbisourceBr tblidbisourceBr "
        LD_FillLookUpCombo(leBranchCode, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbiteamleaderagent.cTeamleaderagentcode as CTEAMLEADERAGENTCODE, tblidbiteamleaderagent.cTeamleaderagentname as CTEAMLEADERAGENTNAME from tblidbiteamleaderagent tblidbiteamleaderagent "
        LD_FillLookUpCombo(leTeamLeaderId, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbifranchisee.cFranchiseecode as CFRANCHISEECODE, tblidbifranchisee.cFranchiseename as CFRANCHISEENAME from tblidbifranchisee tblidbifranchisee "
        LD_FillLookUpCombo(leFranchiseeID, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbiagentcatg.cAgentcatgcode as CAGENTCATGCODE, tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME from tblidbiagentcatg tblidbiagentcatg "
        LD_FillLookUpCombo(leAgentCode, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblIdbicity.cCitycode as CCITYCODE, tblIdbicity.cCityname as CCITY from tblIdbicity tblIdbicity "
        LD_FillLookUpCombo(leCityMast, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
        mStrQuery = " Select tblidbistate.cStatecode as CSTATECODE, tblidbistate.cStatename as CSTATE from tblidbistate tblidbistate "
        LD_FillLookUpCombo(leStateMast, mStrQuery, gcUserId, gcUserPass, gcDatastring(0), Nothing)
    End Sub

    ''' <summary>The toolbar's Excel (which no piece handled): the dealers in the spreadsheet window, as the DSA master has it.</summary>
    Private Sub frmidbidealermast_frmExcel() Handles Me.frmExcel
        Try
            FrmSpreadSheet.ShowDocument(LD_DataTable(" Select * from tblidbidealer order by cdealercode ", gcUserId, gcUserPass, gcDataString(0), ""), Me, True, Nothing, Nothing, False, True, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
End Class

Partial Public Class frmidbiteamleaderagentmast
    ''' <summary>
    ''' Loads one team leader agent by code into the form, with the names of its region, city, branch and agent
    ''' category from their masters. When no row matches, the controls keep what they showed.
    ''' </summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Dim lcQuery As String = ""
        Dim lcErrStr As String = ""
        Dim loDt As DataTable
        Try
            If Lcstr = Nothing Then Exit Sub
            lcQuery &= " Select tblidbiteamleaderagent.cTeamleaderagentcode as cTeamleaderagentcode, tblidbiteamleaderagent.cTeamleaderagentname as cTeamleaderagentname, "
            lcQuery &= " tblidbiteamleaderagent.cRegioncode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME, "
            lcQuery &= " tblidbiteamleaderagent.cCitycode as CCITYCODE, tblidbicity.cCityname as CCITYNAME, "
            lcQuery &= " tblidbiteamleaderagent.cBranchcode as CSBRCODE, tblidbisourcebr.cSbrname as CSBRNAME, "
            lcQuery &= " tblidbiteamleaderagent.cAgentcatg as CAGENTCATGCODE, tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME, "
            lcQuery &= " tblidbiteamleaderagent.cPan, tblidbiteamleaderagent.cAddress1, tblidbiteamleaderagent.cAddress2, tblidbiteamleaderagent.cAddress3, "
            lcQuery &= " tblidbiteamleaderagent.cCity, tblidbiteamleaderagent.cPin, tblidbiteamleaderagent.cState, tblidbiteamleaderagent.cCountry, "
            lcQuery &= " tblidbiteamleaderagent.cPhonenumber, tblidbiteamleaderagent.cFaxnumber, tblidbiteamleaderagent.cMobilenumber, tblidbiteamleaderagent.cSendsms, "
            lcQuery &= " tblidbiteamleaderagent.cEmailaddress, tblidbiteamleaderagent.cContactperson, tblidbiteamleaderagent.cBankname, tblidbiteamleaderagent.cBankbranchname, "
            lcQuery &= " tblidbiteamleaderagent.cBankaccountno, tblidbiteamleaderagent.cBankmicrcode, tblidbiteamleaderagent.cEmployee "
            lcQuery &= " From tblidbiteamleaderagent tblidbiteamleaderagent, tblidbiregion tblidbiregion, tblidbicity tblidbicity, "
            lcQuery &= " tblidbisourcebr tblidbisourcebr, tblidbiagentcatg tblidbiagentcatg "
            lcQuery &= " Where tblidbiteamleaderagent.cRegioncode = tblidbiregion.cRegioncode(+) and tblidbiteamleaderagent.cCitycode = tblidbicity.cCitycode(+) "
            lcQuery &= " and tblidbiteamleaderagent.cBranchcode = tblidbisourcebr.cSbrcode(+) and tblidbiteamleaderagent.cAgentcatg = tblidbiagentcatg.cAgentcatgcode(+) "
            ' The program's data call takes no bind values (HO and Branch alike): the code's quotes are doubled.
            lcQuery &= " and tblidbiteamleaderagent.cTeamleaderagentcode = '" & Lcstr.Trim.Replace("'", "''") & "' "
            loDt = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErrStr)
            If lcErrStr.Trim.Substring(0, 2) <> "99" Then XtraMessageBox.Show(lcErrStr.Substring(2).Trim(), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            If loDt.Rows.Count = 0 Then Exit Sub
            ctxtTeamleaderagentcode.Text = Trim(loDt(0).Item("cTeamleaderagentcode").ToString)
            ctxtTeamleaderagentname.Text = Trim(loDt(0).Item("cTeamleaderagentname").ToString)
            leRegionCode.Text = loDt(0).Item("CREGIONCODE").ToString
            ctxtNORBENORegionName.Text = Trim(loDt(0).Item("CREGIONNAME").ToString)
            leCityCode.Text = loDt(0).Item("CCITYCODE").ToString
            ctxtNORBENOCityName.Text = Trim(loDt(0).Item("CCITYNAME").ToString)
            leBranchCode.Text = loDt(0).Item("CSBRCODE").ToString
            ctxtNORBENOBranchName.Text = Trim(loDt(0).Item("CSBRNAME").ToString)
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
            chkSendSMS.Checked = Trim(loDt(0).Item("cSendsms").ToString) = "Y"
            ctxtEmailID.Text = Trim(loDt(0).Item("cEmailaddress").ToString)
            ctxtContactPerson.Text = Trim(loDt(0).Item("cContactperson").ToString)
            ctxtBankName.Text = Trim(loDt(0).Item("cBankname").ToString)
            ctxtBranchName.Text = Trim(loDt(0).Item("cBankbranchname").ToString)
            ctxtAccountNumber.Text = Trim(loDt(0).Item("cBankaccountno").ToString)
            ctxtMICRCode.Text = Trim(loDt(0).Item("cBankmicrcode").ToString)
            chkEmployee.Checked = Trim(loDt(0).Item("cEmployee").ToString) = "Y"
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Raises the toolbar item's event by the item's name, as the screen's handlers take them.</summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add" : RaiseEvent frmAdd()
                Case "Edit" : RaiseEvent frmEdit()
                Case "Save" : RaiseEvent frmSave()
                Case "Refresh" : RaiseEvent frmRefresh()
                Case "Delete" : RaiseEvent frmDelete()
                Case "Browse" : RaiseEvent frmBrowse()
                Case "Search" : RaiseEvent frmFind()
                Case "Exit" : RaiseEvent frmExit()
                Case "Excel" : RaiseEvent frmExcel()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Clears the form for a new team leader agent ("I"); Refresh, Exit and the navigator rest meanwhile.</summary>
    Private Sub frmidbiteamleaderagentmast_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each loItem As Object In brMainMenu.Items
            If loItem.name = "Refresh" Or loItem.name = "Exit" Then loItem.enabled = False
        Next
        DNFillDisplay.Enabled = False
        ctxtTeamleaderagentcode.Focus()
    End Sub

    ''' <summary>Opens the browse list of team leader agents and shows the one picked.</summary>
    Private Sub frmidbiteamleaderagentmast_frmBrowse() Handles Me.frmBrowse
        Dim loBrowse As New FrmCommonBrowse
        Dim lcQuery As String = ""
        lcQuery &= " Select tblidbiteamleaderagent.cTeamleaderagentcode as ""TeamLeader Agent Code"", tblidbiteamleaderagent.cTeamleaderagentname as ""TeamLeader Agent Name"", "
        lcQuery &= " tblidbiteamleaderagent.cRegioncode as ""Region Code"", tblidbiteamleaderagent.cCitycode as ""City Code"", "
        lcQuery &= " tblidbiteamleaderagent.cBranchcode as ""Branch Code"", tblidbiteamleaderagent.cAgentcatg as ""Agent Category"", "
        lcQuery &= " tblidbiteamleaderagent.cPan as ""PAN"", tblidbiteamleaderagent.cCity as ""City"", tblidbiteamleaderagent.cState as ""State"" "
        lcQuery &= " From tblidbiteamleaderagent tblidbiteamleaderagent Order by tblidbiteamleaderagent.cTeamleaderagentcode "
        With loBrowse
            .pcBrowFormCap = "Browse : NORBENO Team Leader Agent Master Details"
            .pcColWidth = "100,200,100,100,100,100,100,150,150"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "cTeamleaderagentcode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then Exit Sub
            DisplayRecords(.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    ''' <summary>After a Yes, deletes the team leader agent shown ("D") through the procedure its Save calls.</summary>
    Private Sub frmidbiteamleaderagentmast_frmDelete() Handles Me.frmDelete
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No TeamLeader Agent Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        mCucat = "D"
        Dim laValues As New ArrayList From {"oresult¥O¥C¥", "iuact¥I¥C¥" & mCucat, "icteamleaderagentcode¥I¥C¥" & ctxtTeamleaderagentcode.Text.Trim}
        For Each lcName In {"icteamleaderagentname", "icbranchcode", "icregioncode", "icaddress1", "icaddress2", "icaddress3", "iccity", "icstate", "icpin", "iccountry",
                            "icphonenumber", "icfaxnumber", "icmobilenumber", "icsendsms", "icemailaddress", "iccontactperson", "iccitycode", "icagentcatg", "icpan",
                            "icbankname", "icbankbranchname", "icbankaccountno", "icbankmicrcode", "icemployee"}
            laValues.Add(lcName & "¥I¥C¥")
        Next
        Dim lcReturn As String = LD_ExecProcedure("ZENSATRO.SP_IDBITEAMLEADERAGENTMAST", laValues, gcUserId, gcUserPass, gcDataString(0), 1)
        If lcReturn.Substring(0, 2) <> "99" Then
            XtraMessageBox.Show(Split(lcReturn, "~")(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        FillDNFillDisplay()
        XtraMessageBox.Show("TeamLeader Agent Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)
        If moDataTable.Rows.Count > 0 Then
            DisplayRecords(moDataTable.Rows(0).Item(0).ToString)
            DNFillDisplay.Enabled = True
        End If
    End Sub

    ''' <summary>Opens the team leader agent shown for change ("U"); its code stays locked.</summary>
    Private Sub frmidbiteamleaderagentmast_frmEdit() Handles Me.frmEdit
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No TeamLeader Agent Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        mCucat = "U"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
        For Each loItem As Object In brMainMenu.Items
            If loItem.name = "Refresh" Or loItem.name = "Exit" Then loItem.enabled = False
        Next
        ctxtTeamleaderagentcode.Enabled = False
        DNFillDisplay.Enabled = False
        ctxtTeamleaderagentname.Focus()
    End Sub

    ''' <summary>After a Yes, closes the screen and gives its menu item back.</summary>
    Private Sub frmidbiteamleaderagentmast_frmExit() Handles Me.frmExit
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then Exit Sub
        IsExiting = True
        frmMenu.mnuNorbenoTeamLeaderAgent.Enabled = True
        Me.Close()
    End Sub
End Class

Partial Public Class frmidbidsamast
    ''' <summary>
    ''' Builds the screen and joins its handlers, which its pieces write without Handles clauses, to their events:
    ''' the toolbar's, the navigator's, the help key of each field and the checks as the user leaves a field.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        moLDToolBar = New LDToolBar
        moDataTable = New DataTable
        moLdcommFunc = New LDcommonFunctions
        AddHandler frmDelete, AddressOf frmidbidsamast_frmDelete
        AddHandler frmEdit, AddressOf frmidbidsamast_frmEdit
        AddHandler frmExit, AddressOf frmidbidsamast_frmExit
        AddHandler frmRefresh, AddressOf frmidbidsamast_frmRefresh
        AddHandler frmSave, AddressOf frmidbidsamast_frmSave
        AddHandler frmFind, AddressOf frmidbidsamast_frmFind
        AddHandler frmExcel, AddressOf frmidbidsamast_frmExcel
        AddHandler DNFillDisplay.ButtonClick, AddressOf DNFillDisplay_ButtonClick
        For Each loControl As Control In {ctxtDSACode, ctxtDSAName, leRegionCode, leBranchCode, ctxtAddress1, ctxtAddress2, ctxtAddress3, leCityMast, ctxtPinCode,
                                         leStateMast, ctxtCountry, ctxtPhonenumber, ctxtFaxnumber, ctxtMobileNumber, chkSendSMS, ctxtEmailID, ctxtContactPerson}
            AddHandler loControl.KeyDown, AddressOf ctxtDSACode_KeyDown
        Next
        AddHandler ctxtDSACode.Leave, AddressOf ntxtOccupationCode_Leave
        AddHandler ctxtDSAName.Leave, AddressOf ctxtDSAName_Leave
        AddHandler leRegionCode.LostFocus, AddressOf leRegionCode_LostFocus
        AddHandler leRegionCode.Leave, AddressOf leRegionCode_Leave
        AddHandler leBranchCode.LostFocus, AddressOf leBranchCode_LostFocus
        AddHandler leBranchCode.Leave, AddressOf ctxtOccupationName_Leave
        AddHandler ctxtPinCode.Leave, AddressOf ctxtPinCode_Leave
        AddHandler SizeChanged, AddressOf frmidbidsamast_SizeChanged
        AddHandler KeyDown, AddressOf frmidbidsamast_KeyDown
    End Sub

    Private Sub frmidbidsamast_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    ''' <summary>Builds the toolbar, fills the navigator and the look-ups and shows the first DSA, read-only.</summary>
    Private Sub frmidbidsamast_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leBranchCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leCityMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        leStateMast.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Me.Top = 0
        Me.Left = 0
        Try
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, New ArrayList From {"&Add$0", "&Edit$1", "&Delete$2", "&Save$3", "Ex&cel$4", "Sear&ch$5", "&Browse$6", "E&xit$7"})
            FillDNFillDisplay()
            FillComboBox()
            If moDataTable.Rows.Count > 0 Then DisplayRecords(moDataTable.Rows(0)(0).ToString)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loItem As Object In brMainMenu.Items
                loItem.enabled = loItem.name <> "Save"
            Next
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FillDNFillDisplay()
        Try
            Dim lcErr As String = ""
            moDataTable = LD_DataTable(" Select tblidbiDSA.cDsacode as cDsacode From tblidbiDSA tblidbiDSA Order by tblidbiDSA.cDsacode ", gcUserId, gcUserPass, gcDataString(0), lcErr)
            If lcErr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Loads one DSA by code, with its region's and branch's names; no match leaves the form as it was.</summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcErr As String = ""
            Dim lcQuery As String = ""
            If Lcstr = Nothing Then Exit Sub
            lcQuery &= " Select tblidbiDSA.cDsacode as cDsacode, tblidbiDSA.cDsaname as cDsaname, tblidbiDSA.cRegioncode as CREGIONCODE, "
            lcQuery &= " tblidbiregion.cRegionname as CREGIONNAME, tblidbiDSA.cBranchcode as CSBRCODE, tblidbisourcebr.cSbrname as CSBRNAME, "
            lcQuery &= " tblidbiDSA.cAddress1 as cAddress1, tblidbiDSA.cAddress2 as cAddress2, tblidbiDSA.cAddress3 as cAddress3, tblidbiDSA.cCity as cCity, "
            lcQuery &= " tblidbiDSA.cState as cState, tblidbiDSA.cPin as cPin, tblidbiDSA.cCountry as cCountry, tblidbiDSA.cPhonenumber as cPhonenumber, "
            lcQuery &= " tblidbiDSA.cFaxnumber as cFaxnumber, tblidbiDSA.cMobilenumber as cMobilenumber, tblidbiDSA.cSendsms as cSendsms, "
            lcQuery &= " tblidbiDSA.cEmailaddress as cEmailaddress, tblidbiDSA.cContactperson as cContactperson "
            lcQuery &= " From tblidbiDSA tblidbiDSA, tblidbiregion tblidbiregion, tblidbisourcebr tblidbisourcebr "
            lcQuery &= " Where tblidbiDSA.cRegioncode = tblidbiregion.cRegioncode(+) and tblidbiDSA.cBranchcode = tblidbisourcebr.cSbrcode(+) "
            ' The program's data call takes no bind values (HO and Branch alike): the code's quotes are doubled.
            lcQuery &= " and tblidbiDSA.cDsacode = '" & Lcstr.Trim.Replace("'", "''") & "' "
            Dim dt As DataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            If lcErr.Trim.Substring(0, 2) <> "99" Then XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            If dt.Rows.Count = 0 Then Exit Sub
            ctxtDSACode.Text = Trim(dt(0).Item("cDsacode").ToString)
            ctxtDSAName.Text = Trim(dt(0).Item("cDsaname").ToString)
            leRegionCode.Text = Trim(dt(0).Item("CREGIONCODE").ToString)
            ctxtRegionName.Text = Trim(dt(0).Item("CREGIONNAME").ToString)
            leBranchCode.Text = Trim(dt(0).Item("CSBRCODE").ToString)
            ctxtBranchName.Text = Trim(dt(0).Item("CSBRNAME").ToString)
            ctxtAddress1.Text = Trim(dt(0).Item("cAddress1").ToString)
            ctxtAddress2.Text = Trim(dt(0).Item("cAddress2").ToString)
            ctxtAddress3.Text = Trim(dt(0).Item("cAddress3").ToString)
            leCityMast.Text = Trim(dt(0).Item("cCity").ToString)
            ctxtPinCode.Text = Trim(dt(0).Item("cPin").ToString)
            leStateMast.Text = Trim(dt(0).Item("cState").ToString)
            ctxtCountry.Text = Trim(dt(0).Item("cCountry").ToString)
            ctxtPhonenumber.Text = Trim(dt(0).Item("cPhonenumber").ToString)
            ctxtFaxnumber.Text = Trim(dt(0).Item("cFaxnumber").ToString)
            ctxtMobileNumber.Text = Trim(dt(0).Item("cMobilenumber").ToString)
            chkSendSMS.Checked = Trim(dt(0).Item("cSendsms").ToString) = "Y"
            ctxtEmailID.Text = Trim(dt(0).Item("cEmailaddress").ToString)
            ctxtContactPerson.Text = Trim(dt(0).Item("cContactperson").ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Raises the toolbar item's event by the item's name.</summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add" : RaiseEvent frmAdd()
                Case "Edit" : RaiseEvent frmEdit()
                Case "Save" : RaiseEvent frmSave()
                Case "Refresh" : RaiseEvent frmRefresh()
                Case "Delete" : RaiseEvent frmDelete()
                Case "Browse" : RaiseEvent frmBrowse()
                Case "Search" : RaiseEvent frmFind()
                Case "Exit" : RaiseEvent frmExit()
                Case "Excel" : RaiseEvent frmExcel()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Clears the form for a new DSA ("I"); Refresh, Exit and the navigator rest meanwhile.</summary>
    Private Sub frmidbidsamast_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each loItem As Object In brMainMenu.Items
            If loItem.name = "Refresh" Or loItem.name = "Exit" Then loItem.enabled = False
        Next
        DNFillDisplay.Enabled = False
        ctxtRegionName.Enabled = False
        ctxtBranchName.Enabled = False
        ctxtDSACode.Focus()
    End Sub

    ''' <summary>Opens the browse list of DSAs and shows the one picked.</summary>
    Private Sub frmidbidsamast_frmBrowse() Handles Me.frmBrowse
        Dim loBrowse As New FrmCommonBrowse
        Dim lcQuery As String = ""
        lcQuery &= " Select tblidbiDSA.cDsacode as ""DSA Code"", tblidbiDSA.cDsaname as ""DSA Name"", tblidbiDSA.cRegioncode as ""Region Code"", "
        lcQuery &= " tblidbiDSA.cBranchcode as ""Branch Code"", tblidbiDSA.cCity as ""City"", tblidbiDSA.cState as ""State"", tblidbiDSA.cPin as ""PinCode"" "
        lcQuery &= " From tblidbiDSA tblidbiDSA Order by tblidbiDSA.cDsacode "
        With loBrowse
            .pcBrowFormCap = "Browse : NORBENO-DSA Master Details"
            .pcColWidth = "100,200,100,100,150,150,100"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "cDsacode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then Exit Sub
            DisplayRecords(.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub
End Class

Partial Public Class frmidbiagentmast
    Private Sub frmidbiagentmast_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    ''' <summary>
    ''' Joins the screen's handlers, which its pieces write without Handles clauses, to their events (toolbar, help
    ''' key, checks as the user leaves a field), builds the toolbar, fills the navigator and the look-ups and shows
    ''' the first agent, read-only.
    ''' </summary>
    Private Sub frmidbiagentmast_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        moLDToolBar = New LDToolBar
        moDataTable = New DataTable
        moLdcommFunc = New LDcommonFunctions
        AddHandler frmDelete, AddressOf frmidbiagentmast_frmDelete
        AddHandler frmEdit, AddressOf frmidbiagentmast_frmEdit
        AddHandler frmExit, AddressOf frmidbiagentmast_frmExit
        AddHandler frmRefresh, AddressOf frmidbiagentmast_frmRefresh
        AddHandler frmSave, AddressOf frmidbiagentmast_frmSave
        AddHandler frmFind, AddressOf frmidbiagentmast_frmFind
        AddHandler frmExcel, AddressOf frmidbiagentmast_frmExcel
        For Each loControl As Control In {ctxtAgentCode, leRegionCode, leCityCode, leBranchCode, leTeamLeaderDSTCode, leAgentCategoryCode, ctxtPANNumber, ctxtAddress1,
                                         ctxtAddress2, ctxtAddress3, ctxtPinCode, leStateMast, ctxtCountry, ctxtPhonenumber, ctxtFaxnumber, ctxtMobileNumber, chkSendSMS,
                                         ctxtEmailID, ctxtContactPerson, ctxtBankName, ctxtAccountNumber, ctxtBranchName, ctxtMICRCode, chkEmployee}
            AddHandler loControl.KeyDown, AddressOf ctxtAgentCode_KeyDown
        Next
        AddHandler ctxtAgentCode.Leave, AddressOf ctxtAgentCode_Leave
        AddHandler ctxtAgentName.Leave, AddressOf ctxtAgentName_Leave
        AddHandler leRegionCode.Leave, AddressOf leRegionCode_Leave
        AddHandler leRegionCode.LostFocus, AddressOf leRegionCode_LostFocus
        AddHandler leCityCode.Leave, AddressOf leCityCode_Leave
        AddHandler leCityCode.LostFocus, AddressOf leCityCode_LostFocus
        AddHandler leBranchCode.Leave, AddressOf leBranchCode_Leave
        AddHandler leBranchCode.LostFocus, AddressOf leBranchCode_LostFocus
        AddHandler leTeamLeaderDSTCode.Leave, AddressOf leTeamLeaderDSTCode_Leave
        AddHandler leTeamLeaderDSTCode.LostFocus, AddressOf leTeamLeaderDSTCode_LostFocus
        AddHandler leAgentCategoryCode.Leave, AddressOf leAgentCategoryCode_Leave
        AddHandler leAgentCategoryCode.LostFocus, AddressOf leAgentCategoryCode_LostFocus
        AddHandler ctxtPinCode.Leave, AddressOf ctxtPinCode_Leave
        AddHandler SizeChanged, AddressOf frmidbiagentmast_SizeChanged
        AddHandler KeyDown, AddressOf frmidbiagentmast_KeyDown

        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        For Each loLookUp In {leRegionCode, leCityCode, leBranchCode, leTeamLeaderDSTCode, leAgentCategoryCode, leCityMast, leStateMast}
            loLookUp.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Next
        Me.Top = 0
        Me.Left = 0
        Try
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, New ArrayList From {"&Add$0", "&Edit$1", "&Delete$2", "&Save$3", "Ex&cel$4", "Sear&ch$5", "&Browse$6", "E&xit$7"})
            FillDNFillDisplay()
            FillComboBox()
            If moDataTable.Rows.Count > 0 Then DisplayRecords(moDataTable.Rows(0)(0).ToString)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loItem As Object In brMainMenu.Items
                loItem.enabled = loItem.name <> "Save"
            Next
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FillDNFillDisplay()
        Try
            Dim lcErr As String = ""
            moDataTable = LD_DataTable(" Select tblidbiagent.cAgentcode as cAgentcode From tblidbiagent tblidbiagent Order by tblidbiagent.cAgentcode ", gcUserId, gcUserPass, gcDataString(0), lcErr)
            If lcErr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Loads one agent by code, with the names of its region, city, branch, team leader and category.</summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcErr As String = ""
            Dim lcQuery As String = ""
            If Lcstr = Nothing Then Exit Sub
            lcQuery &= " Select tblidbiagent.cAgentcode as cAgentcode, tblidbiagent.cAgentname as cAgentname, tblidbiagent.cRegioncode as CREGIONCODE, "
            lcQuery &= " tblidbiregion.cRegionname as CREGIONNAME, tblidbiagent.cCitycode as CCITYCODE, tblidbicity.cCityname as CCITYNAME, "
            lcQuery &= " tblidbiagent.cBranchcode as CSBRCODE, tblidbisourcebr.cSbrname as CSBRNAME, tblidbiagent.cTeamleaderid as CTEAMLEADERAGENTCODE, "
            lcQuery &= " tblidbiteamleaderagent.cTeamleaderagentname as CTEAMLEADERAGENTNAME, tblidbiagent.cAgentcatg as CAGENTCATGCODE, "
            lcQuery &= " tblidbiagentcatg.cAgentcatgname as CAGENTCATGNAME, tblidbiagent.cPan as cPan, tblidbiagent.cAddress1 as cAddress1, "
            lcQuery &= " tblidbiagent.cAddress2 as cAddress2, tblidbiagent.cAddress3 as cAddress3, tblidbiagent.cCity as cCity, tblidbiagent.cPin as cPin, "
            lcQuery &= " tblidbiagent.cState as cState, tblidbiagent.cCountry as cCountry, tblidbiagent.cPhonenumber as cPhonenumber, "
            lcQuery &= " tblidbiagent.cFaxnumber as cFaxnumber, tblidbiagent.cMobilenumber as cMobilenumber, tblidbiagent.cSendsms as cSendsms, "
            lcQuery &= " tblidbiagent.cEmailaddress as cEmailaddress, tblidbiagent.cContactperson as cContactperson, tblidbiagent.cBankname as cBankname, "
            lcQuery &= " tblidbiagent.cBankbranchname as cBankbranchname, tblidbiagent.cBankaccountno as cBankaccountno, "
            lcQuery &= " tblidbiagent.cBankmicrcode as cBankmicrcode, tblidbiagent.cEmployee as cEmployee "
            lcQuery &= " From tblidbiagent tblidbiagent, tblidbiregion tblidbiregion, tblidbicity tblidbicity, tblidbisourcebr tblidbisourcebr, "
            lcQuery &= " tblidbiteamleaderagent tblidbiteamleaderagent, tblidbiagentcatg tblidbiagentcatg "
            lcQuery &= " Where tblidbiagent.cRegioncode = tblidbiregion.cRegioncode(+) and tblidbiagent.cCitycode = tblidbicity.cCitycode(+) "
            lcQuery &= " and tblidbiagent.cBranchcode = tblidbisourcebr.cSbrcode(+) and tblidbiagent.cTeamleaderid = tblidbiteamleaderagent.cTeamleaderagentcode(+) "
            lcQuery &= " and tblidbiagent.cAgentcatg = tblidbiagentcatg.cAgentcatgcode(+) "
            ' The program's data call takes no bind values (HO and Branch alike): the code's quotes are doubled.
            lcQuery &= " and tblidbiagent.cAgentcode = '" & Lcstr.Trim.Replace("'", "''") & "' "
            Dim dt As DataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            If lcErr.Trim.Substring(0, 2) <> "99" Then XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            If dt.Rows.Count = 0 Then Exit Sub
            ctxtAgentCode.Text = Trim(dt(0).Item("cAgentcode").ToString)
            ctxtAgentName.Text = Trim(dt(0).Item("cAgentname").ToString)
            leRegionCode.Text = Trim(dt(0).Item("CREGIONCODE").ToString)
            ctxtNORBENORegionName.Text = Trim(dt(0).Item("CREGIONNAME").ToString)
            leCityCode.Text = Trim(dt(0).Item("CCITYCODE").ToString)
            ctxtNORBENOCityName.Text = Trim(dt(0).Item("CCITYNAME").ToString)
            leBranchCode.Text = Trim(dt(0).Item("CSBRCODE").ToString)
            ctxtNORBENOBarnchName.Text = Trim(dt(0).Item("CSBRNAME").ToString)
            leTeamLeaderDSTCode.Text = Trim(dt(0).Item("CTEAMLEADERAGENTCODE").ToString)
            ctxtTeamLeaderDSTName.Text = Trim(dt(0).Item("CTEAMLEADERAGENTNAME").ToString)
            leAgentCategoryCode.Text = Trim(dt(0).Item("CAGENTCATGCODE").ToString)
            ctxtAgentCategoryName.Text = Trim(dt(0).Item("CAGENTCATGNAME").ToString)
            ctxtPANNumber.Text = Trim(dt(0).Item("cPan").ToString)
            ctxtAddress1.Text = Trim(dt(0).Item("cAddress1").ToString)
            ctxtAddress2.Text = Trim(dt(0).Item("cAddress2").ToString)
            ctxtAddress3.Text = Trim(dt(0).Item("cAddress3").ToString)
            leCityMast.Text = Trim(dt(0).Item("cCity").ToString)
            ctxtPinCode.Text = Trim(dt(0).Item("cPin").ToString)
            leStateMast.Text = Trim(dt(0).Item("cState").ToString)
            ctxtCountry.Text = Trim(dt(0).Item("cCountry").ToString)
            ctxtPhonenumber.Text = Trim(dt(0).Item("cPhonenumber").ToString)
            ctxtFaxnumber.Text = Trim(dt(0).Item("cFaxnumber").ToString)
            ctxtMobileNumber.Text = Trim(dt(0).Item("cMobilenumber").ToString)
            chkSendSMS.Checked = Trim(dt(0).Item("cSendsms").ToString) = "Y"
            ctxtEmailID.Text = Trim(dt(0).Item("cEmailaddress").ToString)
            ctxtContactPerson.Text = Trim(dt(0).Item("cContactperson").ToString)
            ctxtBankName.Text = Trim(dt(0).Item("cBankname").ToString)
            ctxtBranchName.Text = Trim(dt(0).Item("cBankbranchname").ToString)
            ctxtAccountNumber.Text = Trim(dt(0).Item("cBankaccountno").ToString)
            ctxtMICRCode.Text = Trim(dt(0).Item("cBankmicrcode").ToString)
            chkEmployee.Checked = Trim(dt(0).Item("cEmployee").ToString) = "Y"
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Raises the toolbar item's event by the item's name.</summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add" : RaiseEvent frmAdd()
                Case "Edit" : RaiseEvent frmEdit()
                Case "Save" : RaiseEvent frmSave()
                Case "Refresh" : RaiseEvent frmRefresh()
                Case "Delete" : RaiseEvent frmDelete()
                Case "Browse" : RaiseEvent frmBrowse()
                Case "Search" : RaiseEvent frmFind()
                Case "Exit" : RaiseEvent frmExit()
                Case "Excel" : RaiseEvent frmExcel()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Clears the form for a new agent ("I"); Refresh, Exit and the navigator rest meanwhile.</summary>
    Private Sub frmidbiagentmast_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each loItem As Object In brMainMenu.Items
            If loItem.name = "Refresh" Or loItem.name = "Exit" Then loItem.enabled = False
        Next
        DNFillDisplay.Enabled = False
        ctxtAgentCode.Focus()
    End Sub

    ''' <summary>The navigator's buttons step through the agents by code; a step past either end does nothing.</summary>
    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim lnPos As Integer = DNFillDisplay.Position
        Select Case e.Button.ButtonType.ToString
            Case "First" : lnPos = 0
            Case "Last" : lnPos = moDataTable.Rows.Count - 1
            Case "Next" : lnPos += 1
            Case "Prev" : lnPos -= 1
        End Select
        If lnPos >= 0 And lnPos <= moDataTable.Rows.Count - 1 Then DisplayRecords(moDataTable.Rows(lnPos)(0).ToString)
    End Sub

    ''' <summary>Opens the browse list of agents and shows the one picked.</summary>
    Private Sub frmidbiagentmast_frmBrowse() Handles Me.frmBrowse
        Dim loBrowse As New FrmCommonBrowse
        Dim lcQuery As String = ""
        lcQuery &= " Select tblidbiagent.cAgentcode as ""Agent Code"", tblidbiagent.cAgentname as ""Agent Name"", tblidbiagent.cRegioncode as ""Region Code"", "
        lcQuery &= " tblidbiagent.cBranchcode as ""Branch Code"", tblidbiagent.cTeamleaderid as ""Team Leader"", tblidbiagent.cAgentcatg as ""Agent Category"", "
        lcQuery &= " tblidbiagent.cPan as ""PAN"", tblidbiagent.cCity as ""City"", tblidbiagent.cState as ""State"" "
        lcQuery &= " From tblidbiagent tblidbiagent Order by tblidbiagent.cAgentcode "
        With loBrowse
            .pcBrowFormCap = "Browse : NORBENO-Agent Master Details"
            .pcColWidth = "100,200,100,100,100,100,100,150,150"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "cAgentcode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then Exit Sub
            DisplayRecords(.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub
End Class

Partial Public Class frmidbifranchiseemast
    ''' <summary>
    ''' Builds the screen and joins its handlers, which its pieces write without Handles clauses, to their events:
    ''' the toolbar's, the navigator's, the help key of each field and the checks as the user leaves a field.
    ''' </summary>
    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
        moLDToolBar = New LDToolBar
        moDataTable = New DataTable
        moLdcommFunc = New LDcommonFunctions
        AddHandler frmDelete, AddressOf frmidbifranchiseemast_frmDelete
        AddHandler frmEdit, AddressOf frmidbifranchiseemast_frmEdit
        AddHandler frmExit, AddressOf frmidbifranchiseemast_frmExit
        AddHandler frmRefresh, AddressOf frmidbifranchiseemast_frmRefresh
        AddHandler frmSave, AddressOf frmidbifranchiseemast_frmSave
        AddHandler frmFind, AddressOf frmidbifranchiseemast_frmFind
        AddHandler frmExcel, AddressOf frmidbifranchiseemast_frmExcel
        AddHandler DNFillDisplay.ButtonClick, AddressOf DNFillDisplay_ButtonClick
        For Each loControl As Control In {ctxtFranchiseeCode, ctxtFranchiseeName, leRegionCode, leBranchCode, ctxtAddress1, ctxtAddress2, ctxtAddress3, leCityMast,
                                         ctxtPinCode, leStateMast, ctxtCountry, ctxtPhonenumber, ctxtFaxnumber, ctxtMobileNumber, chkSendSMS, ctxtEmailID, ctxtContactPerson}
            AddHandler loControl.KeyDown, AddressOf ctxtFranchiseeCode_KeyDown
        Next
        AddHandler ctxtFranchiseeCode.Leave, AddressOf ctxtFranchiseeCode_Leave
        AddHandler ctxtFranchiseeName.Leave, AddressOf ctxtFranchiseeName_Leave
        AddHandler leRegionCode.LostFocus, AddressOf leRegionCode_LostFocus
        AddHandler leRegionCode.Leave, AddressOf leRegionCode_Leave
        AddHandler leBranchCode.LostFocus, AddressOf leBranchCode_LostFocus
        AddHandler leBranchCode.Leave, AddressOf leBranchCode_Leave
        AddHandler ctxtPinCode.Leave, AddressOf ctxtPinCode_Leave
        AddHandler SizeChanged, AddressOf frmidbifranchiseemast_SizeChanged
        AddHandler KeyDown, AddressOf frmidbifranchiseemast_KeyDown
    End Sub

    Private Sub frmidbifranchiseemast_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    ''' <summary>Builds the toolbar, fills the navigator and the look-ups and shows the first franchisee, read-only.</summary>
    Private Sub frmidbifranchiseemast_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        For Each loLookUp In {leRegionCode, leBranchCode, leCityMast, leStateMast}
            loLookUp.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Next
        Me.Top = 0
        Me.Left = 0
        Try
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, New ArrayList From {"&Add$0", "&Edit$1", "&Delete$2", "&Save$3", "Exce&l$4", "Sear&ch$5", "&Browse$6", "E&xit$7"})
            FillDNFillDisplay()
            FillComboBox()
            If moDataTable.Rows.Count > 0 Then DisplayRecords(moDataTable.Rows(0)(0).ToString)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loItem As Object In brMainMenu.Items
                loItem.enabled = loItem.name <> "Save"
            Next
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FillDNFillDisplay()
        Try
            Dim lcErr As String = ""
            moDataTable = LD_DataTable(" Select tblidbifranchisee.cFranchiseecode as cFranchiseecode From tblidbifranchisee tblidbifranchisee Order by tblidbifranchisee.cFranchiseecode ", gcUserId, gcUserPass, gcDataString(0), lcErr)
            If lcErr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Loads one franchisee by code, with its region's and branch's names; no match leaves the form as it was.</summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcErr As String = ""
            Dim lcQuery As String = ""
            If Lcstr = Nothing Then Exit Sub
            lcQuery &= " Select tblidbifranchisee.cFranchiseecode as cFranchiseecode, tblidbifranchisee.cFranchiseename as cFranchiseename, "
            lcQuery &= " tblidbifranchisee.cRegioncode as CREGIONCODE, tblidbiregion.cRegionname as CREGIONNAME, tblidbifranchisee.cBranchcode as CSBRCODE, "
            lcQuery &= " tblidbisourcebr.cSbrname as CSBRNAME, tblidbifranchisee.cAddress1 as cAddress1, tblidbifranchisee.cAddress2 as cAddress2, "
            lcQuery &= " tblidbifranchisee.cAddress3 as cAddress3, tblidbifranchisee.cCity as cCity, tblidbifranchisee.cState as cState, "
            lcQuery &= " tblidbifranchisee.cPin as cPin, tblidbifranchisee.cCountry as cCountry, tblidbifranchisee.cPhonenumber as cPhonenumber, "
            lcQuery &= " tblidbifranchisee.cFaxnumber as cFaxnumber, tblidbifranchisee.cMobilenumber as cMobilenumber, tblidbifranchisee.cSendsms as cSendsms, "
            lcQuery &= " tblidbifranchisee.cEmailaddress as cEmailaddress, tblidbifranchisee.cContactperson as cContactperson "
            lcQuery &= " From tblidbifranchisee tblidbifranchisee, tblidbiregion tblidbiregion, tblidbisourcebr tblidbisourcebr "
            lcQuery &= " Where tblidbifranchisee.cRegioncode = tblidbiregion.cRegioncode(+) and tblidbifranchisee.cBranchcode = tblidbisourcebr.cSbrcode(+) "
            ' The program's data call takes no bind values (HO and Branch alike): the code's quotes are doubled.
            lcQuery &= " and tblidbifranchisee.cFranchiseecode = '" & Lcstr.Trim.Replace("'", "''") & "' "
            Dim dt As DataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            If lcErr.Trim.Substring(0, 2) <> "99" Then XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            If dt.Rows.Count = 0 Then Exit Sub
            ctxtFranchiseeCode.Text = Trim(dt(0).Item("cFranchiseecode").ToString)
            ctxtFranchiseeName.Text = Trim(dt(0).Item("cFranchiseename").ToString)
            leRegionCode.Text = Trim(dt(0).Item("CREGIONCODE").ToString)
            ctxtRegionName.Text = Trim(dt(0).Item("CREGIONNAME").ToString)
            leBranchCode.Text = Trim(dt(0).Item("CSBRCODE").ToString)
            ctxtBranchName.Text = Trim(dt(0).Item("CSBRNAME").ToString)
            ctxtAddress1.Text = Trim(dt(0).Item("cAddress1").ToString)
            ctxtAddress2.Text = Trim(dt(0).Item("cAddress2").ToString)
            ctxtAddress3.Text = Trim(dt(0).Item("cAddress3").ToString)
            leCityMast.Text = Trim(dt(0).Item("cCity").ToString)
            ctxtPinCode.Text = Trim(dt(0).Item("cPin").ToString)
            leStateMast.Text = Trim(dt(0).Item("cState").ToString)
            ctxtCountry.Text = Trim(dt(0).Item("cCountry").ToString)
            ctxtPhonenumber.Text = Trim(dt(0).Item("cPhonenumber").ToString)
            ctxtFaxnumber.Text = Trim(dt(0).Item("cFaxnumber").ToString)
            ctxtMobileNumber.Text = Trim(dt(0).Item("cMobilenumber").ToString)
            chkSendSMS.Checked = Trim(dt(0).Item("cSendsms").ToString) = "Y"
            ctxtEmailID.Text = Trim(dt(0).Item("cEmailaddress").ToString)
            ctxtContactPerson.Text = Trim(dt(0).Item("cContactperson").ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Raises the toolbar item's event by the item's name.</summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add" : RaiseEvent frmAdd()
                Case "Edit" : RaiseEvent frmEdit()
                Case "Save" : RaiseEvent frmSave()
                Case "Refresh" : RaiseEvent frmRefresh()
                Case "Delete" : RaiseEvent frmDelete()
                Case "Browse" : RaiseEvent frmBrowse()
                Case "Search" : RaiseEvent frmFind()
                Case "Exit" : RaiseEvent frmExit()
                Case "Excel" : RaiseEvent frmExcel()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Clears the form for a new franchisee ("I"); Refresh, Exit and the navigator rest meanwhile.</summary>
    Private Sub frmidbifranchiseemast_frmAdd() Handles Me.frmAdd
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each loItem As Object In brMainMenu.Items
            If loItem.name = "Refresh" Or loItem.name = "Exit" Then loItem.enabled = False
        Next
        DNFillDisplay.Enabled = False
        ctxtRegionName.Enabled = False
        ctxtBranchName.Enabled = False
        ctxtFranchiseeCode.Focus()
    End Sub

    ''' <summary>Opens the browse list of franchisees and shows the one picked.</summary>
    Private Sub frmidbifranchiseemast_frmBrowse() Handles Me.frmBrowse
        Dim loBrowse As New FrmCommonBrowse
        Dim lcQuery As String = ""
        lcQuery &= " Select tblidbifranchisee.cFranchiseecode as ""Franchisee Code"", tblidbifranchisee.cFranchiseename as ""Franchisee Name"", "
        lcQuery &= " tblidbifranchisee.cRegioncode as ""Region Code"", tblidbifranchisee.cBranchcode as ""Branch Code"", tblidbifranchisee.cCity as ""City"", "
        lcQuery &= " tblidbifranchisee.cState as ""State"", tblidbifranchisee.cPin as ""PinCode"" "
        lcQuery &= " From tblidbifranchisee tblidbifranchisee Order by tblidbifranchisee.cFranchiseecode "
        With loBrowse
            .pcBrowFormCap = "Browse : NORBENO-Franchisee Master Details"
            .pcColWidth = "100,200,100,100,150,150,100"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "cFranchiseecode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then Exit Sub
            DisplayRecords(.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub
End Class

''' <summary>
''' The NORBENO source bank branch master (mnuidbisourcebankbranch): its layout and fields are this screen's, but its
''' code pieces are another program's (events nothing raises, another program's resources and data layer) and hold no
''' SQL. Its jobs are written here as its sibling, the source branch master (frmidbisourcebrmast.6.vb), has them: a
''' branch of a source bank (tblidbibank) with its region, city and address, kept in tblidbisourcebkbr through
''' ZENSATRO.SP_IDBISOURCEBKBRMAST with the fields its other version's save names.
''' </summary>
Partial Public Class frmidbisourcebkbrmast
    Private moLDToolBar As New LDToolBar
    Private moDataTable As New DataTable
    Private moLdcommFunc As New LDcommonFunctions
    Private mCucat As String
    Private IsExiting As Boolean

    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub frmidbisourcebkbrmast_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    ''' <summary>Builds the toolbar, fills the navigator and the look-ups and shows the first branch, read-only.</summary>
    Private Sub frmidbisourcebkbrmast_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        For Each loLookUp In {leRegionCode, leCityCode, leBankCode, leCityMast, leStateMast}
            loLookUp.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
        Next
        Me.Top = 0
        Me.Left = 0
        Try
            moLDToolBar.LD_ToolBar(Me, brMainMenu, Bar1, New ArrayList From {"&Add$0", "&Edit$1", "&Delete$2", "&Save$3", "Ex&cel$4", "Sear&ch$5", "&Browse$6", "E&xit$7"})
            FillDNFillDisplay()
            FillComboBox()
            If moDataTable.Rows.Count > 0 Then DisplayRecords(moDataTable.Rows(0)(0).ToString)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loItem As Object In brMainMenu.Items
                loItem.enabled = loItem.name <> "Save"
            Next
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub FillDNFillDisplay()
        Try
            Dim lcErr As String = ""
            moDataTable = LD_DataTable(" Select tblidbisourcebkbr.cSbkbrcode as cSbkbrcode From tblidbisourcebkbr tblidbisourcebkbr Order by tblidbisourcebkbr.cSbkbrcode ", gcUserId, gcUserPass, gcDataString(0), lcErr)
            If lcErr.Trim.Substring(0, 2) <> "99" Then
                XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            If moDataTable.Rows.Count > 0 Then DNFillDisplay.DataSource = moDataTable.DefaultView
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Fills the look-ups under the column names of the layout's look-up columns.</summary>
    Private Sub FillComboBox()
        LD_FillLookUpCombo(leRegionCode, " Select tblidbiregion.cRegionCode as acareascode, tblidbiregion.cRegionname as acareasname from tblidbiregion tblidbiregion ", gcUserId, gcUserPass, gcDataString(0), Nothing)
        LD_FillLookUpCombo(leCityCode, " Select tblidbicity.cCityCode as cityid, tblidbicity.cCityname as city from tblidbicity tblidbicity ", gcUserId, gcUserPass, gcDataString(0), Nothing)
        LD_FillLookUpCombo(leBankCode, " Select tblidbibank.cBankcode as bnkcode, tblidbibank.cBankname as bnkname from tblidbibank tblidbibank ", gcUserId, gcUserPass, gcDataString(0), Nothing)
        LD_FillLookUpCombo(leCityMast, " Select tblidbicity.cCityCode as cityid, tblidbicity.cCityname as city from tblidbicity tblidbicity ", gcUserId, gcUserPass, gcDataString(0), Nothing)
        LD_FillLookUpCombo(leStateMast, " Select tblidbistate.cStatecode as altkey, tblidbistate.cStatename as state from tblidbistate tblidbistate ", gcUserId, gcUserPass, gcDataString(0), Nothing)
    End Sub

    ''' <summary>Loads one branch by code, with the names of its region, city and bank; no match leaves the form as it was.</summary>
    Private Sub DisplayRecords(ByVal Lcstr As String)
        Try
            Dim lcErr As String = ""
            Dim lcQuery As String = ""
            If Lcstr = Nothing Then Exit Sub
            lcQuery &= " Select b.cSbkbrcode as cSbkbrcode, b.cSbkbrname as cSbkbrname, b.cRegioncode as cRegioncode, r.cRegionname as cRegionname, "
            lcQuery &= " b.cCitycode as cCitycode, c.cCityname as cCityname, b.cBankcode as cBankcode, k.cBankname as cBankname, b.cAddress1 as cAddress1, "
            lcQuery &= " b.cAddress2 as cAddress2, b.cAddress3 as cAddress3, b.cCity as cCity, b.cState as cState, b.cPin as cPin, b.cCountry as cCountry, "
            lcQuery &= " b.cPhonenumber as cPhonenumber, b.cFaxnumber as cFaxnumber, b.cContactperson as cContactperson "
            lcQuery &= " From tblidbisourcebkbr b, tblidbiregion r, tblidbicity c, tblidbibank k "
            lcQuery &= " Where b.cRegioncode = r.cRegioncode(+) and b.cCitycode = c.cCitycode(+) and b.cBankcode = k.cBankcode(+) "
            ' The program's data call takes no bind values (HO and Branch alike): the code's quotes are doubled.
            lcQuery &= " and b.cSbkbrcode = '" & Lcstr.Trim.Replace("'", "''") & "' "
            Dim dt As DataTable = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcErr)
            If lcErr.Trim.Substring(0, 2) <> "99" Then XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            If dt.Rows.Count = 0 Then Exit Sub
            ctxtSbkbrCode.Text = Trim(dt(0).Item("cSbkbrcode").ToString)
            ctxtSbkbrname.Text = Trim(dt(0).Item("cSbkbrname").ToString)
            leRegionCode.Text = Trim(dt(0).Item("cRegioncode").ToString)
            ctxtRegionName.Text = Trim(dt(0).Item("cRegionname").ToString)
            leCityCode.Text = Trim(dt(0).Item("cCitycode").ToString)
            ctxtCityName.Text = Trim(dt(0).Item("cCityname").ToString)
            leBankCode.Text = Trim(dt(0).Item("cBankcode").ToString)
            ctxtBankName.Text = Trim(dt(0).Item("cBankname").ToString)
            ctxtAddress1.Text = Trim(dt(0).Item("cAddress1").ToString)
            ctxtAddress2.Text = Trim(dt(0).Item("cAddress2").ToString)
            ctxtAddress3.Text = Trim(dt(0).Item("cAddress3").ToString)
            leCityMast.Text = Trim(dt(0).Item("cCity").ToString)
            leStateMast.Text = Trim(dt(0).Item("cState").ToString)
            ctxtPincode.Text = Trim(dt(0).Item("cPin").ToString)
            ctxtCountry.Text = Trim(dt(0).Item("cCountry").ToString)
            ctxtPhonenumber.Text = Trim(dt(0).Item("cPhonenumber").ToString)
            ctxtFaxNumber.Text = Trim(dt(0).Item("cFaxnumber").ToString)
            ctxtContactPerson.Text = Trim(dt(0).Item("cContactperson").ToString)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Runs the toolbar item's job by the item's name.</summary>
    Private Sub BarManager_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add" : OnAdd()
                Case "Edit" : OnEdit()
                Case "Save" : OnSave()
                Case "Delete" : OnDelete()
                Case "Browse" : OnBrowse()
                Case "Search" : OnFind()
                Case "Exit" : OnExit()
                Case "Excel" : FrmSpreadSheet.ShowDocument(LD_DataTable(" Select * from tblidbisourcebkbr ", gcUserId, gcUserPass, gcDataString(0), ""), Me, True, Nothing, Nothing, False, True, False)
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub OnAdd()
        moLdcommFunc.LD_ClearControls(Me)
        mCucat = "I"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "New")
        For Each loItem As Object In brMainMenu.Items
            If loItem.name = "Refresh" Or loItem.name = "Exit" Then loItem.enabled = False
        Next
        DNFillDisplay.Enabled = False
        ctxtSbkbrCode.Focus()
    End Sub

    Private Sub OnEdit()
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Source Bank Branch Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        mCucat = "U"
        moLdcommFunc.LD_EnableChange(Me, True)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Edit")
        For Each loItem As Object In brMainMenu.Items
            If loItem.name = "Refresh" Or loItem.name = "Exit" Then loItem.enabled = False
        Next
        ctxtSbkbrCode.Enabled = False
        DNFillDisplay.Enabled = False
        ctxtSbkbrname.Focus()
    End Sub

    ''' <summary>Sends the branch with the mode ("I" add, "U" change, "D" delete) to its procedure; "99" is success.</summary>
    Private Function SaveBranch() As String
        Dim laValues As New ArrayList From {"oresult¥O¥C¥", "iuact¥I¥C¥" & mCucat, "icsbkbrcode¥I¥C¥" & ctxtSbkbrCode.Text.Trim,
            "icsbkbrname¥I¥C¥" & ctxtSbkbrname.Text.Trim, "icbankcode¥I¥C¥" & leBankCode.Text.Trim, "icregioncode¥I¥C¥" & leRegionCode.Text.Trim,
            "iccitycode¥I¥C¥" & leCityCode.Text.Trim, "icaddress1¥I¥C¥" & ctxtAddress1.Text.Trim, "icaddress2¥I¥C¥" & ctxtAddress2.Text.Trim,
            "icaddress3¥I¥C¥" & ctxtAddress3.Text.Trim, "iccity¥I¥C¥" & leCityMast.Text.Trim, "icstate¥I¥C¥" & leStateMast.Text.Trim,
            "icpin¥I¥C¥" & ctxtPincode.Text.Trim, "iccountry¥I¥C¥" & ctxtCountry.Text.Trim, "icphonenumber¥I¥C¥" & ctxtPhonenumber.Text.Trim,
            "icfaxnumber¥I¥C¥" & ctxtFaxNumber.Text.Trim, "iccontactperson¥I¥C¥" & ctxtContactPerson.Text.Trim}
        Dim lcReturn As String = LD_ExecProcedure("ZENSATRO.SP_IDBISOURCEBKBRMAST", laValues, gcUserId, gcUserPass, gcDataString(0), 1)
        If lcReturn.Substring(0, 2) <> "99" Then XtraMessageBox.Show(Split(lcReturn, "~")(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        Return lcReturn
    End Function

    ''' <summary>Yes checks the code and name and saves; No goes back to the entry; Cancel drops it and shows the first branch.</summary>
    Private Sub OnSave()
        Dim lnAnswer As DialogResult = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If lnAnswer = DialogResult.Yes Then
            If ctxtSbkbrCode.Text.Trim = "" Or Code_NoJunk(ctxtSbkbrCode.Text) Then
                XtraMessageBox.Show("Master Code Cannot be Blank or Contain Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSbkbrCode.Focus()
                Exit Sub
            End If
            If ctxtSbkbrname.Text.Trim = "" OrElse IsNumeric(ctxtSbkbrname.Text.Trim.Substring(0, 1)) OrElse Code_NoJunk(ctxtSbkbrname.Text) Then
                XtraMessageBox.Show("Master Name Cannot be Blank, Start with Number or Contain Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtSbkbrname.Focus()
                Exit Sub
            End If
            Dim lcReturn As String = SaveBranch()
            If lcReturn.Substring(0, 2) <> "99" Then Exit Sub
            XtraMessageBox.Show(lcReturn.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            FillDNFillDisplay()
            DisplayRecords(ctxtSbkbrCode.Text)
            moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
            moLdcommFunc.LD_EnableChange(Me, False)
            DNFillDisplay.Enabled = True
        ElseIf lnAnswer = DialogResult.No Then
            moLdcommFunc.LD_EnableChange(Me, True)
            ctxtSbkbrCode.Enabled = mCucat = "I"
        Else
            OnCancel()
        End If
    End Sub

    ''' <summary>Drops the entry and shows the first branch again.</summary>
    Private Sub OnCancel()
        mCucat = "X"
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)
        For Each loItem As Object In brMainMenu.Items
            loItem.enabled = loItem.name <> "Save"
        Next
        FillDNFillDisplay()
        If moDataTable.Rows.Count > 0 Then DisplayRecords(moDataTable.Rows(0)(0).ToString)
        DNFillDisplay.Enabled = True
    End Sub

    ''' <summary>Escape drops an entry being added or changed, as the screen's own piece (.2.vb) clears the form on it.</summary>
    Private Sub frmidbisourcebkbrmast_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Escape) AndAlso (mCucat = "I" Or mCucat = "U") Then OnCancel()
    End Sub

    Private Sub OnDelete()
        If moDataTable.Rows.Count = 0 Then
            XtraMessageBox.Show("No Source Bank Branch Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Exit Sub
        End If
        If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        mCucat = "D"
        If SaveBranch().Substring(0, 2) <> "99" Then Exit Sub
        FillDNFillDisplay()
        XtraMessageBox.Show("Source Bank Branch Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        moLDToolBar.LD_EnableDisableToolBar(brMainMenu, "Save")
        moLdcommFunc.LD_ClearControls(Me)
        moLdcommFunc.LD_EnableChange(Me, False)
        If moDataTable.Rows.Count > 0 Then
            DisplayRecords(moDataTable.Rows(0)(0).ToString)
            DNFillDisplay.Enabled = True
        End If
    End Sub

    Private Sub OnBrowse()
        Dim loBrowse As New FrmCommonBrowse
        Dim lcQuery As String = ""
        lcQuery &= " Select b.cSbkbrcode as ""Branch Code"", b.cSbkbrname as ""Branch Name"", b.cBankcode as ""Bank Code"", b.cRegioncode as ""Region Code"", "
        lcQuery &= " b.cCitycode as ""City Code"", b.cCity as ""City"", b.cState as ""State"", b.cPin as ""PinCode"" "
        lcQuery &= " From tblidbisourcebkbr b Order by b.cSbkbrcode "
        With loBrowse
            .pcBrowFormCap = "Browse : NORBENO-Source Bank Branch Master Details"
            .pcColWidth = "100,200,100,100,100,150,150,100"
            .pcBrowQuery = lcQuery
            .pcBrowseInputString = "cSbkbrcode"
            .ShowDialog(Me)
            If .pcBrowRetString = String.Empty Then Exit Sub
            DisplayRecords(.pcBrowRetString)
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    ''' <summary>The Find window over the branches, by code or name; the branch picked is shown.</summary>
    Private Sub OnFind()
        Dim loFind As New frmCommonSearch
        With loFind
            .pcSearchFormCap = "Find : NORBENO-Source Bank Branch Master Details"
            .pcColWidth = "100,200"
            .Height = 348
            .SearchSQL = " Select b.cSbkbrcode as ""Branch Code"", b.cSbkbrname as ""Branch Name"" From tblidbisourcebkbr b "
            .OrderBy = "Order by b.cSbkbrcode"
            .SearchFiledsList = "Source Bank Branch Code§b.cSbkbrcode¥Source Bank Branch Name§b.cSbkbrname"
            .ShowDialog(Me)
            DisplayRecords(Split(.pcSearchRetString, "¥")(0))
            DNFillDisplay.Position = .pnNetPosition
        End With
    End Sub

    Private Sub OnExit()
        If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
        IsExiting = True
        With frmMenu
            .mnucompparameter.Enabled = True
            .mnCompany.Enabled = True
            .mnumandatory.Enabled = True
            .mnuResetDisplay.Enabled = True
            .mnuidbisourcebankbranch.Enabled = True
        End With
        Me.Close()
    End Sub

    Private Sub DNFillDisplay_ButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DNFillDisplay.ButtonClick
        Dim lnPos As Integer = DNFillDisplay.Position
        Select Case e.Button.ButtonType.ToString
            Case "First" : lnPos = 0
            Case "Last" : lnPos = moDataTable.Rows.Count - 1
            Case "Next" : lnPos += 1
            Case "Prev" : lnPos -= 1
        End Select
        If lnPos >= 0 And lnPos <= moDataTable.Rows.Count - 1 Then DisplayRecords(moDataTable.Rows(lnPos)(0).ToString)
    End Sub
End Class

''' <summary>
''' The NORBENO region master (mnuNorbenoRegion): its layout (a code, a name and the grid of regions) is this screen's,
''' but its code is another program's, whose SQL and captions are constants and globals no file declares. Its jobs are
''' written here as the NORBENO state master has them: the regions of tblidbiregion, saved through
''' ZENSATRO.SP_IDBIREGIONMAST; picking a row of the grid shows that region.
''' </summary>
Partial Public Class frmNORBENORegionMast
    Private moLDToolBar As New LDToolBar
    Private moLdcommFunc As New LDcommonFunctions
    Private mCucat As String = ""
    Private IsExiting As Boolean

    Public Sub New()
        WaitForm.Instance("Loading...", Me) = True
        InitializeComponent()
    End Sub

    Private Sub frmNORBENORegionMast_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Not IsExiting Then e.Cancel = True
    End Sub

    Private Sub frmNORBENORegionMast_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        moLdcommFunc.LD_DisableCloseButton(Me.Handle)
        Me.Top = 0
        Me.Left = 0
        Try
            moLDToolBar.LD_ToolBar(Me, barmgridbiregion, Bar1, New ArrayList From {"&Add$0", "&Edit$1", "&Delete$2", "&Save$3", "E&xit$7"})
            cTxtRegionCode.Properties.MaxLength = 10
            cTxtRegionName.Properties.MaxLength = 50
            FillRegions()
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loItem As Object In barmgridbiregion.Items
                loItem.enabled = loItem.name <> "Save"
            Next
            WaitForm.Instance("Loading...") = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Lists the regions in the grid, by code.</summary>
    Private Sub FillRegions()
        Dim lcErr As String = ""
        grConMaindata.DataSource = LD_DataTable(" Select tblidbiregion.cRegioncode as RegionCode, tblidbiregion.cRegionname as RegionName From tblidbiregion tblidbiregion Order by tblidbiregion.cRegioncode ", gcUserId, gcUserPass, gcDataString(0), lcErr).DefaultView
        If lcErr.Trim.Substring(0, 2) <> "99" Then XtraMessageBox.Show(lcErr.Substring(2).Trim, "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
    End Sub

    ''' <summary>Outside an entry, the region of the row the user moves to is shown.</summary>
    Private Sub grVwmaindata_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grVwmaindata.FocusedRowChanged
        If mCucat = "I" Or mCucat = "U" Or e.FocusedRowHandle < 0 Then Exit Sub
        cTxtRegionCode.Text = CStr(grVwmaindata.GetRowCellValue(e.FocusedRowHandle, "regioncode"))
        cTxtRegionName.Text = CStr(grVwmaindata.GetRowCellValue(e.FocusedRowHandle, "regionname"))
    End Sub

    Private Sub barmgridbiregion_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles barmgridbiregion.ItemClick
        Try
            Select Case e.Item.Name
                Case "Add"
                    moLdcommFunc.LD_ClearControls(Me)
                    mCucat = "I"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    moLDToolBar.LD_EnableDisableToolBar(barmgridbiregion, "New")
                    cTxtRegionCode.Focus()
                Case "Edit"
                    If cTxtRegionCode.Text.Trim = "" Then
                        XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    mCucat = "U"
                    moLdcommFunc.LD_EnableChange(Me, True)
                    moLDToolBar.LD_EnableDisableToolBar(barmgridbiregion, "Edit")
                    cTxtRegionCode.Enabled = False
                    cTxtRegionName.Focus()
                Case "Save" : OnSave()
                Case "Delete"
                    If cTxtRegionCode.Text.Trim = "" Then
                        XtraMessageBox.Show("No Master Details Exist", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    If XtraMessageBox.Show("Do You Want To Delete", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
                    mCucat = "D"
                    If SaveRegion() Then XtraMessageBox.Show("Master Details Deleted Successfully", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
                Case "Exit"
                    If XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) <> DialogResult.Yes Then Exit Sub
                    IsExiting = True
                    With frmMenu
                        .mnucompparameter.Enabled = True
                        .mnCompany.Enabled = True
                        .mnumandatory.Enabled = True
                        .mnuResetDisplay.Enabled = True
                        .mnuNorbenoRegion.Enabled = True
                    End With
                    Me.Close()
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>Yes checks the code and name and saves; No goes back to the entry; Cancel drops it.</summary>
    Private Sub OnSave()
        Dim lnAnswer As DialogResult = XtraMessageBox.Show("Do You Want To Save", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNoCancel)
        If lnAnswer = DialogResult.Yes Then
            If cTxtRegionCode.Text.Trim = "" Or Code_NoJunk(cTxtRegionCode.Text) Then
                XtraMessageBox.Show("Master Code Cannot be Blank or Contain Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                cTxtRegionCode.Focus()
                Exit Sub
            End If
            If cTxtRegionName.Text.Trim = "" OrElse IsNumeric(cTxtRegionName.Text.Trim.Substring(0, 1)) OrElse Code_NoJunk(cTxtRegionName.Text) Then
                XtraMessageBox.Show("Master Name Cannot be Blank, Start with Number or Contain Junk Characters", "ZENSATRO - " & Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                cTxtRegionName.Focus()
                Exit Sub
            End If
            SaveRegion(True)
        ElseIf lnAnswer = DialogResult.Cancel Then
            mCucat = ""
            moLdcommFunc.LD_ClearControls(Me)
            moLdcommFunc.LD_EnableChange(Me, False)
            For Each loItem As Object In barmgridbiregion.Items
                loItem.enabled = loItem.name <> "Save"
            Next
        End If
    End Sub

    ''' <summary>Sends the region with the mode ("I" add, "U" change, "D" delete) to its procedure and lists the regions again.</summary>
    Private Function SaveRegion(Optional ByVal pbTellDone As Boolean = False) As Boolean
        Dim laValues As New ArrayList From {"oresult¥O¥C¥", "iuact¥I¥C¥" & mCucat, "icregioncode¥I¥C¥" & cTxtRegionCode.Text.Trim, "icregionname¥I¥C¥" & cTxtRegionName.Text.Trim}
        Dim lcReturn As String = LD_ExecProcedure("ZENSATRO.SP_IDBIREGIONMAST", laValues, gcUserId, gcUserPass, gcDataString(0), 1)
        If lcReturn.Substring(0, 2) <> "99" Then
            XtraMessageBox.Show(Split(lcReturn, "~")(0).Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
            Return False
        End If
        If pbTellDone Then XtraMessageBox.Show(lcReturn.Substring(2), "ZENSATRO - " & Me.Text, MessageBoxButtons.OK)
        If mCucat = "D" Then moLdcommFunc.LD_ClearControls(Me)
        mCucat = ""
        moLdcommFunc.LD_EnableChange(Me, False)
        For Each loItem As Object In barmgridbiregion.Items
            loItem.enabled = loItem.name <> "Save"
        Next
        FillRegions()
        Return True
    End Function
End Class
