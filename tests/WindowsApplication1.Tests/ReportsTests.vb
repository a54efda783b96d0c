Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The report screens as the menu opens them for the seeded user after an HO login, against the
' local database (db/start.sh, db/129_reports.sql). Needs an X display.
Public Class ReportsTests
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function Member(target As Object, name As String) As Object
        Dim t = target.GetType()
        Dim p = t.GetProperty(name, Hidden)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return t.GetField(name, Hidden).GetValue(target)
    End Function

    Private Shared Sub Run(target As Object, name As String, ParamArray args As Object())
        target.GetType().GetMethod(name, Hidden).Invoke(target, args)
    End Sub

    ''' <summary>The program's login type: HO (0) or Branch (1), whose data calls go through the service.</summary>
    Private Shared ReadOnly LoginType As FieldInfo = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType")

    ''' <summary>Logs the seeded user in (HO, or Branch through the service's host) through frmLogin's own code and opens frmMenu.</summary>
    Private Shared Function LoggedInMenu(Optional branch As Boolean = False, Optional company As String = "0010") As WindowsApplication1.frmMenu
        LoginTests.StartingAs(company)
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub()
                                     ok = LoginTests.LoginLoaded(login)
                                     ' The Branch type reaches the login control as frmMenu's relogin brings it.
                                     LoginType.SetValue(Nothing, If(branch, 1, 0))
                                     ok = ok AndAlso login.OnConnect(False, LoginTests.UserOf(company), "Ccm12345") AndAlso login.AfterConnectValidate()
                                 End Sub)
            Assert.True(ok)
        End Using
        Dim menu As New WindowsApplication1.frmMenu()
        LoginTests.Answering(Sub() menu.Show())
        Return menu
    End Function

    ''' <summary>Clicks a menu item of frmMenu and gives the screen it opened.</summary>
    Private Shared Function Open(Of T As Form)(menu As WindowsApplication1.frmMenu, item As String) As T
        Dim shown = LoginTests.Answering(Sub() CType(Member(menu, item), DevExpress.XtraBars.BarItem).PerformClick())
        Application.DoEvents()
        Assert.Empty(shown)
        Return menu.MdiChildren.OfType(Of T)().Last()
    End Function

    ''' <summary>Clicks the screen's toolbar button with this name (LDToolBar's buttons on its BarManager).</summary>
    Private Shared Sub Toolbar(screen As Form, name As String, Optional barManager As String = "brMainMenu")
        Dim manager = CType(Member(screen, barManager), DevExpress.XtraBars.BarManager)
        manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name).PerformClick()
    End Sub

    ''' <summary>Runs the action and gives the rows of the grids in the windows it shows modally (the report's
    ''' preview, the spreadsheet), one line of tab-separated cells each, closing those windows.</summary>
    Private Shared Function ShownRows(action As Action) As List(Of String)
        Dim rows As New List(Of String)
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                       For Each g In AllControls(f).OfType(Of DataGridView)()
                                           For Each r As DataGridViewRow In g.Rows
                                               rows.Add(String.Join(vbTab, r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.FormattedValue))))
                                           Next
                                       Next
                                       f.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
        End Try
        Return rows
    End Function

    Private Shared Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each x In AllControls(child)
                Yield x
            Next
        Next
    End Function

    <Fact>
    Public Sub ClientMasterReportListsTheTickedColumnsAndPrintsThem()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmComRptClmast)(menu, "mnurptClmast")
            ' The LD columns of tblColumns, as the user ticks them; Tab on a ticked row heads its column with its whole caption.
            Dim ld = CType(Member(screen, "grVwLdBack"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(2, ld.RowCount)
            For r = 0 To ld.RowCount - 1
                OtherMastersTests.OnCell(ld, r, "NLDSELECT", Nothing, Keys.Space, Keys.Tab)
            Next
            ' Leaving the column tabs lists the ticked columns as sort fields; the user picks the branch.
            Run(screen, "tabMain_Validated", screen, EventArgs.Empty)
            CType(Member(screen, "leSortOrder"), DevExpress.XtraEditors.LookUpEdit).EditValue = "TBLLDCLDETAILS.CBRANCHCODE"
            Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Refresh")))
            Dim details = CType(Member(screen, "GrVwAllDetails"), DevExpress.XtraGrid.Views.Grid.GridView)
            ' Other db files seed clients too: the report's row of C0002 shows its branch.
            Dim c0002 = Enumerable.Range(0, details.RowCount).Single(Function(r) CStr(details.GetRowCellValue(r, "Client Code")) = "C0002")
            Assert.Equal("BR01", details.GetRowCellValue(c0002, "Branch Code"))
            ' Ok prints the rows through the client master report (RptComClmast) and shows its preview.
            Dim printed = ShownRows(Sub() Toolbar(screen, "Ok"))
            Assert.Contains(printed, Function(l) l.Contains("C0002") AndAlso l.Contains("VIKRAM DESAI") AndAlso l.Contains("BR01"))
            Assert.Contains(printed, Function(l) l.Contains("C0001") AndAlso l.Contains("F001"))
            ' Excel puts the rows into the program's spreadsheet window (FrmSpreadSheet).
            Dim exported = ShownRows(Sub() Toolbar(screen, "Excel"))
            Assert.Contains(exported, Function(l) l.Contains("C0002") AndAlso l.Contains("BR01"))
        End Using
    End Sub

    ''' <summary>A ticked column of the client master itself (tblClmast, which the query always names first) is listed
    ''' with the others: the table is not named twice.</summary>
    <Fact>
    Public Sub ClientMasterReportListsATickedColumnOfTheClientMasterTable()
        Using menu = LoggedInMenu()
            Execute("insert into tblcolumns (coperator, cprogramselected, ccompcd, ctablename, ccolumnname, ccontrolcaption) values ('ZENSATRO', 'LD', '0000', 'tblClmast', 'cClientName', 'Account Holder')")
            Try
                Dim screen = Open(Of WindowsApplication1.frmComRptClmast)(menu, "mnurptClmast")
                Dim ld = CType(Member(screen, "grVwLdBack"), DevExpress.XtraGrid.Views.Grid.GridView)
                For r = 0 To ld.RowCount - 1
                    OtherMastersTests.OnCell(ld, r, "NLDSELECT", Nothing, Keys.Space, Keys.Tab)
                Next
                Run(screen, "tabMain_Validated", screen, EventArgs.Empty)
                CType(Member(screen, "leSortOrder"), DevExpress.XtraEditors.LookUpEdit).EditValue = "TBLLDCLDETAILS.CBRANCHCODE"
                Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Refresh")))
                Dim details = CType(Member(screen, "GrVwAllDetails"), DevExpress.XtraGrid.Views.Grid.GridView)
                Dim c0002 = Enumerable.Range(0, details.RowCount).Single(Function(r) CStr(details.GetRowCellValue(r, "Client Code")) = "C0002")
                Assert.Equal("VIKRAM DESAI", details.GetRowCellValue(c0002, "Account Holder"))
            Finally
                Execute("delete from tblcolumns where ccontrolcaption = 'Account Holder'")
            End Try
        End Using
    End Sub
    ''' <summary>The report items that open frmRptAll, with the report index each handler gives it.</summary>
    Public Shared ReadOnly Property RptAllItems As TheoryData(Of String, Integer)
        Get
            Return New TheoryData(Of String, Integer) From {{"mnurptclient", 1}, {"mnurptverify", 2}, {"mnurptnverify", 3}, {"mnuRptInventory", 26}, {"mnuUserlistReport", 36},
                {"mnuRptUserGroupProfile", 35}, {"mnuUserOracleAudit", 39}, {"mnurptFATCA", 48}, {"mnurptageing", 30}, {"mnuCDDClientDetilsRpt", 51},
                {"mnuRptStateChargesReport", 63}, {"mnuRptUTIBankStatus", 56}, {"mnuRptUtiUIDAuth", 54}, {"mnuRptutiCIP", 53}, {"mnurptInwardDetails", 49}, {"mnurptTeleAuditor", 47},
                {"mnuRptCALTENEXUcc", 55}}
        End Get
    End Property

    <Theory, MemberData(NameOf(RptAllItems))>
    Public Sub CommonReportOpensForItsMenuItem(item As String, index As Integer)
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
            Dim screen = Open(Of WindowsApplication1.frmRptAll)(menu, item)
            Assert.Equal(index, CInt(screen.pnMenuIndex))
            Assert.True(screen.Visible)
        End Using
    End Sub

    ''' <summary>The report items whose Refresh lists rows of db/129 (or of the actions the test itself made), with a
    ''' column and a value that one of the rows shows.</summary>
    Public Shared ReadOnly Property RptAllReports As TheoryData(Of String, String, String)
        Get
            Return New TheoryData(Of String, String, String) From {
                {"mnurptactionaudit", "Menu Path", "mnurptactionaudit"},
                {"mnuRptBeneficiaryDetails", "Beneficiary Name", "ASHA RAO"},
                {"mnuAuditUserlistReport", "New UserName", "OPERATOR FIRST"},
                {"mnuRptAuditUserGroupProfileR", "Group ID", "GRP01"},
                {"mnuUserProfileAudit", "New Fail Log Attempt", "5"},
                {"mnuRptInOutAudit", "Source", "H.O."},
                {"mnurptsmsemaillog", "Mobile/Email", "9800000001"},
                {"mnuDocumentDetails", "Documents", "PAN CARD"},
                {"mnuReEkycDataUpdateReport", "Field Value", "9800000011"},
                {"mnuRptPanVerifyDetail", "Status", "EXISTING AND VALID"},
                {"mnurptClientBankDetails", "Bene Account Type Code", "10"},
                {"mnurptckycmodify", "KRA Entity", "CVLKRA"},
                {"mnurptutiuserlogon", "Machine IP", "127.0.0.2"},
                {"mnuRptuserLoginDetails", "UserName", "OPERATOR1"},
                {"mnuCDDClientAuditRpt", "New PAN Number", "ABCPR1234K"},
                {"mnuRptInventory", "Form Number", "RPT0001"},
                {"mnurptageing", "Rejection Id", "PHOTO NOT CLEAR , SIGNATURE MISSING"},
                {"mnurptInwardDetails", "Form Code", "INW0092"},
                {"mnuUserOracleAudit", "ObjectName", "RPTUSER1"}}
        End Get
    End Property

    <Theory, MemberData(NameOf(RptAllReports))>
    Public Sub CommonReportListsItsRowsForItsMenuItem(item As String, column As String, value As String)
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
            Dim screen = Open(Of WindowsApplication1.frmRptAll)(menu, item)
            CType(Member(screen, "ddpFromDate"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
            CType(Member(screen, "ddpTodate"), DevExpress.XtraEditors.DateEdit).EditValue = Date.Today
            ' Preview shows the menu item's report (its clsReport method's own SQL) on the grid.
            LoginTests.Answering(Sub() Toolbar(screen, "Preview", "BarManagerRptAll"))
            Dim grid = CType(Member(screen, "grvwmain"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Contains(value, Enumerable.Range(0, grid.RowCount).Select(Function(i) Convert.ToString(grid.GetRowCellValue(i, column))))
        End Using
    End Sub

    ''' <summary>Runs the program's LD_Execute on the test's own rows.</summary>
    Friend Shared Sub Execute(sql As String)
        GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Nothing, {sql})
    End Sub

    ''' <summary>The report items whose rows the test makes while it runs (a verified and an active client, a user who is
    ''' no DBA, a group holding a menu and one of its roles, a client's inward audit with no old entry date): the SQL that makes them and removes them, and a column and
    ''' value of the report's row.</summary>
    Public Shared ReadOnly Property RptAllOwnRows As TheoryData(Of String, String, String, String, String)
        Get
            Return New TheoryData(Of String, String, String, String, String) From {
                {"mnurptverify", "insert into tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, dverifydate) values (9901, 'RPT901', 'VERIFIED CLIENT', 1, 'V', current_date)",
                 "delete from tblclmast where ncommonclientnumber = 9901", "CLIENTCODE", "RPT901"},
                {"mnurptnverify", "insert into tblclmast (ncommonclientnumber, cclientcode, cclientname, naccounttype, cclientstatus, daccountopendon) values (9902, 'RPT902', 'ACTIVE CLIENT', 1, 'A', current_date)",
                 "delete from tblclmast where ncommonclientnumber = 9902", "CLIENTCODE", "RPT902"},
                {"mnuUserlistReport", "insert into tblutiuser (cuserid, cusername, cuseridstatus, dcreateddate) values ('RPTUSER9', 'REPORT USER NINE', 'A', current_date)",
                 "delete from tblutiuser where cuserid = 'RPTUSER9'", "UserName", "REPORT USER NINE"},
                {"mnuRptUserGroupProfile", "insert into tblutigroup (cgroupid, cgroupname, cmenurole, nmenuroleindex) select 'RPTGRP', 'REPORT GROUP', 'M', nmenuindex from tblcmroleslookup where nroleindex = 1 union all select 'RPTGRP', 'REPORT GROUP', 'R', 1 from dual",
                 "delete from tblutigroup where cgroupid = 'RPTGRP'", "Rights", "ADD"},
                {"mnuRptInOutAudit", "insert into tblclientinwardaudit (nserialno, cclientcode, newnentrymethod, newcsendrecflag, newdstatusdate, olddentrydate, newdentrydate) values (9903, 'RPT903', 3, 'R', current_date, null, current_date)",
                 "delete from tblclientinwardaudit where nserialno = 9903", "Client Code", "RPT903"}}
        End Get
    End Property

    <Theory, MemberData(NameOf(RptAllOwnRows))>
    Public Sub CommonReportListsTheRowsItsMenuItemReports(item As String, insert As String, remove As String, column As String, value As String)
        Execute(insert)
        Try
            Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
                Dim screen = Open(Of WindowsApplication1.frmRptAll)(menu, item)
                CType(Member(screen, "ddpFromDate"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
                CType(Member(screen, "ddpTodate"), DevExpress.XtraEditors.DateEdit).EditValue = Date.Today
                Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Preview", "BarManagerRptAll")))
                Dim grid = CType(Member(screen, "grvwmain"), DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Contains(value, Enumerable.Range(0, grid.RowCount).Select(Function(i) Convert.ToString(grid.GetRowCellValue(i, column))))
            End Using
        Finally
            Execute(remove)
        End Try
    End Sub

    ''' <summary>The report items that report the kind named in the screen's report box (CboReport): the five client
    ''' information reports list their kinds there (frmRptAll's ReportReload), the SSL common report's, hidden, is typed;
    ''' with the kind, a column and a value one of the rows of db/129 shows.</summary>
    Public Shared ReadOnly Property RptAllNamedReports As TheoryData(Of String, String, String, String, Boolean)
        Get
            Return New TheoryData(Of String, String, String, String, Boolean) From {
                {"mnurptTeleAuditor", "Telecaller / Auditor Report", "Form Code", "INW0092", True},
                {"mnuRptUtiUIDAuth", "UID Auth Status", "Client Code", "C0002", True},
                {"mnuRptutiCIP", "CIP Report", "SA Score", "42", True},
                {"mnuCDDClientDetilsRpt", "CDD Report", "PAN Number", "ABCPD5678L", True},
                {"mnurptFATCA", "FATCA Details Report", "Source Of Wealth", "SALARY", True},
                {"mnuRptCALTENEXUcc", "BSE UCC Report", "UCC code", "UCC0002", False}}
        End Get
    End Property

    ''' <summary>Opens the combo's list with its button and clicks the item of that text.</summary>
    Private Shared Sub Pick(box As DevExpress.XtraEditors.ComboBoxEdit, item As String)
        GetType(Control).GetMethod("OnClick", Hidden).Invoke(box.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.OfType(Of Button)()).Single(), {EventArgs.Empty})
        Dim drop = CType(GetType(DevExpress.XtraEditors.PopupBaseEdit).GetField("_drop", Hidden).GetValue(box), ToolStripDropDown)
        Dim list = CType(drop.Items.Cast(Of ToolStripControlHost).Single().Control, ListBox)
        Dim at = list.GetItemRectangle(list.FindStringExact(item))
        OtherMastersTests.ClickIn(list, at.X + 5, at.Y + at.Height \ 2)
        Application.DoEvents()
    End Sub

    <Theory, MemberData(NameOf(RptAllNamedReports))>
    Public Sub CommonReportListsTheRowsOfTheReportNamedInItsReportBox(item As String, report As String, column As String, value As String, listed As Boolean)
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
            Dim screen = Open(Of WindowsApplication1.frmRptAll)(menu, item)
            CType(Member(screen, "ddpFromDate"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
            CType(Member(screen, "ddpTodate"), DevExpress.XtraEditors.DateEdit).EditValue = Date.Today
            Dim box = CType(Member(screen, "CboReport"), DevExpress.XtraEditors.ComboBoxEdit)
            Assert.Equal(listed, box.Visible)
            If listed Then Pick(box, report) Else box.Text = report
            Assert.Equal(report, box.Text)
            Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Preview", "BarManagerRptAll")))
            Dim grid = CType(Member(screen, "grvwmain"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Contains(value, Enumerable.Range(0, grid.RowCount).Select(Function(i) Convert.ToString(grid.GetRowCellValue(i, column))))
        End Using
    End Sub

    ''' <summary>The toolbar the load leaves (Export hidden by its own rule) lists, writes and closes the report.</summary>
    <Fact>
    Public Sub ClientReportShowsTheTransmittedClientsSavesThemAndCloses()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmRptAll)(menu, "mnurptclient")
            Dim bar = CType(Member(screen, "BarManagerRptAll"), DevExpress.XtraBars.BarManager).Items.Cast(Of DevExpress.XtraBars.BarItem)()
            Assert.Equal({"New", "Save", "Print", "Preview", "Close"}, bar.Where(Function(i) i.IsShown).Select(Function(i) i.Caption))
            CType(Member(screen, "ddpFromDate"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
            CType(Member(screen, "ddpTodate"), DevExpress.XtraEditors.DateEdit).EditValue = Date.Today
            ' Preview shows the menu item's report (clsReport.ComRpt1, the transmitted clients) on the grid.
            Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Preview", "BarManagerRptAll")))
            Dim grid = CType(Member(screen, "grvwmain"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(2, grid.RowCount)
            Assert.Equal("C0001", grid.GetRowCellValue(0, "CLIENTCODE"))
            Assert.Equal("ABCPD5678L", grid.GetRowCellValue(1, "PANNUMBER"))
            ' Save shows the grid's rows, under their headers, in the spreadsheet window (frmExcelsheet).
            Dim lines = ShownRows(Sub() Toolbar(screen, "Save", "BarManagerRptAll"))
            Assert.Contains(lines, Function(l) l.Contains("CLIENTCODE"))
            Assert.Contains(lines, Function(l) l.Contains("C0002") AndAlso l.Contains("VIKRAM DESAI"))
            Toolbar(screen, "Close", "BarManagerRptAll")
            Assert.True(screen.IsDisposed)
        End Using
    End Sub

    ''' <summary>The UTI bank status report lists each client with its demat account, holders and banks: the CDSL client's
    ''' beneficiary type comes from the CDSL status look-ups over the depository's link, the NSDL client's dividend bank
    ''' from its NSDL bank details (db/129). On a Branch login the same SQL runs through the service's host.</summary>
    <Theory>
    <InlineData(False)>
    <InlineData(True)>
    Public Sub UtiBankStatusReportListsEachClientsDematAccountAndBanks(branch As Boolean)
        Dim host As Process = If(branch, BranchLoginTests.StartedHost(), Nothing)
        Try
            UtiBankStatusReportLists(branch)
        Finally
            LoginType.SetValue(Nothing, 0)
            If host IsNot Nothing AndAlso Not host.HasExited Then host.Kill() : host.WaitForExit()
        End Try
    End Sub

    Private Shared Sub UtiBankStatusReportLists(branch As Boolean)
        Using menu = LoggedInMenu(branch)
            Dim screen = Open(Of WindowsApplication1.frmRptAll)(menu, "mnuRptUTIBankStatus")
            CType(Member(screen, "ddpFromDate"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
            CType(Member(screen, "ddpTodate"), DevExpress.XtraEditors.DateEdit).EditValue = Date.Today
            Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Preview", "BarManagerRptAll")))
            Dim grid = CType(Member(screen, "grvwmain"), DevExpress.XtraGrid.Views.Grid.GridView)
            Dim row = Function(client As Integer) Enumerable.Range(0, grid.RowCount).Single(Function(r) CInt(grid.GetRowCellValue(r, "NCOMMONCLIENTNUMBER")) = client)
            Dim cdsl = row(2901)
            Assert.Equal("Trading + DP", grid.GetRowCellValue(cdsl, "Trading / Standalone DP"))
            Assert.Equal("Individual", grid.GetRowCellValue(cdsl, "Ben Type"))
            Assert.Equal("Individual-Resident", grid.GetRowCellValue(cdsl, "Ben Sub Type"))
            Assert.Equal("RAHUL K JOSHI", grid.GetRowCellValue(cdsl, "Second holder Name"))
            Assert.Equal("AXIS BANK", grid.GetRowCellValue(cdsl, "Charge Bank Name"))
            Assert.Equal("HDFC BANK", grid.GetRowCellValue(cdsl, "Default Bank Name"))
            ' The trading banks other than the default one, in order.
            Assert.Equal("ICICI BANK", grid.GetRowCellValue(cdsl, "1st Add Bank Name"))
            Assert.Equal("MED", grid.GetRowCellValue(cdsl, "Risk Rating "))
            Assert.Equal("REL2911", grid.GetRowCellValue(cdsl, "REL ID for 2nd holder"))
            Assert.Equal(14000D, CDec(grid.GetRowCellValue(cdsl, "Holding as per Account")))
            Dim nsdl = row(2902)
            Assert.Equal("IN300214", grid.GetRowCellValue(nsdl, "Demat ID"))
            Assert.Equal("00112902", grid.GetRowCellValue(nsdl, "Dividend Bank ACC No"))
            Assert.Equal("Resident", grid.GetRowCellValue(nsdl, "Ben Type"))
        End Using
    End Sub

    ''' <summary>Daily data verify compares each transmitted client's details with the back office's account (db/129: C0001
    ''' alike on both sides, C0002's mobile number another there) and lists both sides of the client that differs.</summary>
    <Fact>
    Public Sub DailyDataVerifyListsTheClientWhoseDetailsDifferFromTheBackOffice()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.FrmDailyDataVerify)(menu, "mnudailyDataVerify")
            CType(Member(screen, "dtxtDatefrom"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
            CType(Member(screen, "dtxtDateTo"), DevExpress.XtraEditors.DateEdit).EditValue = Date.Today
            ' The user works in the second grid, where the compared rows go.
            Dim second = CType(Member(screen, "VgrConDataVerify2"), DevExpress.XtraVerticalGrid.VGridControl)
            Run(screen, "VgrConDataVerify1_Enter", second, EventArgs.Empty)
            ' The own code list left with none ticked: every client is compared.
            CType(Member(screen, "chkcboOwnCode"), DevExpress.XtraEditors.CheckedComboBoxEdit).EditValue = ""
            Assert.Empty(LoginTests.Answering(Sub() CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            ' The wait window that Refresh showed is gone once it is done.
            Assert.DoesNotContain(Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)(), Function(f) f.Visible)
            ' Other tests' transmitted clients may show too: C0002's own code shows on both sides, C0001's on neither.
            Dim rows = CType(second.DataSource, DataTable).Rows.Cast(Of DataRow)().ToList()
            Assert.Equal({"9800000002", "9800000022"}, rows.Where(Function(r) CStr(r("OwnCode")) = "OWN0002").Select(Function(r) CStr(r("MobileNo"))).OrderBy(Function(m) m))
            Assert.DoesNotContain(rows, Function(r) CStr(r("OwnCode")) = "OWN0001")
            Assert.True(CType(Member(screen, "cmdExport"), Control).Enabled)
            ' Print previews the second grid's rows through ReportLdDailyDataVerify.
            Dim printed = ShownRows(Sub() CType(Member(screen, "cmdPrint"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            Assert.Contains(printed, Function(l) l.Contains("MobileNo") AndAlso l.Contains("9800000022"))
        End Using
    End Sub

    ''' <summary>The report items that open frmcomrpt, with the report index each handler gives it.</summary>
    Public Shared ReadOnly Property ComRptItems As TheoryData(Of String, Integer)
        Get
            Return New TheoryData(Of String, Integer) From {{"mnuutireport1", 4}, {"mnuutireport2", 5}, {"mnuutireport3", 6}, {"mnuutireport4", 20}, {"mnurptduplicatemobile", 24}, {"mnurptduplicateemail", 25},
                {"mnuidbiclientdetails", 11}, {"mnurptUCCExport", 46}, {"mnurptkra", 29}, {"mnurptutifatca", 31}, {"mnurptutipoa", 27}, {"mnurptutisa", 28}, {"mnuutireport11", 17},
                {"mnuutireport13", 18}, {"mnuutireport6", 8}, {"mnuutirpt10", 10}, {"mnuutirpt11", 9}, {"mnuutirpt12", 7}, {"mnuutirpt7", 19}, {"mnuutirpt8", 16}, {"mnuutirpt9", 15}}
        End Get
    End Property

    <Theory, MemberData(NameOf(ComRptItems))>
    Public Sub ReportCriteriaScreenOpensForItsMenuItem(item As String, index As Integer)
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
            Dim screen = Open(Of WindowsApplication1.frmcomrpt)(menu, item)
            Assert.Equal(index, screen.pnMenuIndex)
            Assert.True(screen.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub ReportCriteriaScreenRefusesAnEmptyFromDate()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmcomrpt)(menu, "mnuutireport1")
            Dim from = CType(Member(screen, "ddpFromdate"), DevExpress.XtraEditors.DateEdit)
            from.EditValue = Nothing
            Assert.Empty(LoginTests.Answering(Sub() Run(screen, "btnOk_Click", screen, EventArgs.Empty)))
            Assert.NotEqual("", from.ErrorText)
        End Using
    End Sub

    ''' <summary>Exit asks before it closes the screen: answered No, the screen stays; answered Yes (the question's Yes
    ''' button clicked), it closes.</summary>
    <Fact>
    Public Sub ReportCriteriaScreenClosesOnlyWhenExitIsConfirmed()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmcomrpt)(menu, "mnuutireport1")
            Dim exitButton = CType(Member(screen, "btnExit"), DevExpress.XtraEditors.SimpleButton)
            Assert.Single(LoginTests.Answering(Sub() exitButton.PerformClick()))
            Assert.False(screen.IsDisposed)
            Dim timer As New Timer With {.Interval = 300}
            AddHandler timer.Tick, Sub()
                                       For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                           Dim yes = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                           If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
                                       Next
                                   End Sub
            timer.Start()
            Try
                exitButton.PerformClick()
            Finally
                timer.Stop()
            End Try
            Assert.True(screen.IsDisposed)
        End Using
    End Sub

    ''' <summary>Account Accepted's first button shows the wait window with the text it gives it (ProgressPanel1.Description)
    ''' and runs its query, which names another program's voucher tables (mgrahead): the database's error, after which the
    ''' wait window goes.</summary>
    <Fact>
    Public Sub ReportCriteriaScreensFirstButtonShowsTheWaitWindowAndRunsItsQuery()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmcomrpt)(menu, "mnuutireport1")
            Try
                Dim waiting As New List(Of String)
                Dim shown = OtherMastersTests.Doing(Sub() CType(Member(screen, "btncriteria"), DevExpress.XtraEditors.SimpleButton).PerformClick(),
                                                    first:=Function(f)
                                                               waiting.AddRange(Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)().Where(Function(w) w.Visible).Select(Function(w) w.Caption))
                                                               Return False
                                                           End Function)
                Assert.Contains("Executing Please wait ....", waiting)
                Assert.DoesNotContain(Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)(), Function(f) f.Visible)
                Assert.Contains(shown, Function(m) m.Contains("from mgrahead"))
            Finally
                WindowsApplication1.WaitForm.Instance() = False
            End Try
        End Using
    End Sub

    ''' <summary>FATCA Report (0010) runs its query past the function it names (fn_utikradetails, db/189) to the next
    ''' piece no db file holds, the database's error; Form Flow (0002) appends the screen's "N/A" condition to its SQL,
    ''' as its siblings do: the database's syntax error.</summary>
    <Theory>
    <InlineData("mnurptutifatca", "function zensatro.fn_utiformstatus(numeric) does not exist")>
    <InlineData("mnuutirpt12", "syntax error at or near ""N""")>
    Public Sub UtiReportRunsItsQueryToTheNextPieceNoDbFileHolds(item As String, message As String)
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
            Dim screen = Open(Of WindowsApplication1.frmcomrpt)(menu, item)
            Try
                Dim shown = OtherMastersTests.Doing(Sub() CType(Member(screen, "btnOk"), DevExpress.XtraEditors.SimpleButton).PerformClick())
                Assert.Contains(shown, Function(m) m.Contains(message))
            Finally
                WindowsApplication1.WaitForm.Instance() = False
            End Try
        End Using
    End Sub

    <Theory>
    <InlineData("mnuRptBrokReduction", GetType(WindowsApplication1.FrmBrokRedemReport))>
    <InlineData("mnuRptAccountSummary", GetType(WindowsApplication1.frmRptAccountSummary))>
    <InlineData("mnuAuditDetails", GetType(WindowsApplication1.frmauditqueryclient))>
    <InlineData("RptClientMasterAudittrail", GetType(WindowsApplication1.frmAuditLDReports))>
    <InlineData("mnuldclbrokreport", GetType(WindowsApplication1.frmAuditLDReports))>
    <InlineData("mnuPCRReports", GetType(WindowsApplication1.frmPCRReports))>
    <InlineData("mnudailyDataVerify", GetType(WindowsApplication1.FrmDailyDataVerify))>
    <InlineData("mnuldclbrokaudittrailrpt", GetType(WindowsApplication1.frmAuditLDTrailReports))>
    <InlineData("mnucytevoaudit", GetType(WindowsApplication1.frmAuditBrokerage))>
    Public Sub ReportScreenOpensForItsMenuItem(item As String, screen As Type)
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
            Dim shown = LoginTests.Answering(Sub() CType(Member(menu, item), DevExpress.XtraBars.BarItem).PerformClick())
            Application.DoEvents()
            Assert.Contains(menu.MdiChildren, Function(f) f.GetType() Is screen AndAlso f.Visible)
            Assert.Empty(shown)
        End Using
    End Sub
    ''' <summary>The SSL MIS and STCI WMS reports open from their menu items; their lookups read tables of other programs,
    ''' so their loads show the program's error messages (README, report screens).</summary>
    <Theory>
    <InlineData("mnuRptSSLMIS", GetType(WindowsApplication1.frmSSLMISReport))>
    <InlineData("mnuSTCIwmsReport", GetType(WindowsApplication1.frmSTCIwmsReport))>
    Public Sub OtherProgramsReportOpensForItsMenuItem(item As String, screen As Type)
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
            Dim shown = LoginTests.Answering(Sub() CType(Member(menu, item), DevExpress.XtraBars.BarItem).PerformClick())
            Application.DoEvents()
            Assert.Contains(menu.MdiChildren, Function(f) f.GetType() Is screen AndAlso f.Visible)
            Assert.NotEmpty(shown)
            For Each f In menu.MdiChildren.Where(Function(x) x.GetType() Is screen)
                f.Dispose()
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ClientWiseAuditListsAClientsChangesAndExportsThem()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmauditqueryclient)(menu, "RptClientWiseAudit")
            CType(Member(screen, "ctxtClientCode"), DevExpress.XtraEditors.TextEdit).Text = "C0002"
            ' The dates as their boxes give them (01-Jan-2000), which the query reads as dd/mm/yyyy, as Oracle does.
            CType(Member(screen, "ddpfromdt"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2000, 1, 1)
            CType(Member(screen, "ddptodt"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2099, 12, 31)
            ' Refresh lists the client's audited fields (TBLAUDITFIELDS) and the changes their audit table holds.
            Assert.Empty(LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty)))
            Dim audit = CType(Member(screen, "grvwAuditDetails"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(1, audit.RowCount)
            Assert.Equal("Client Name", audit.GetRowCellValue(0, "FIELDNAME"))
            Assert.Equal("VIKRAM DESSAI", audit.GetRowCellValue(0, "OLDVALUE"))
            Assert.Equal("VIKRAM DESAI", audit.GetRowCellValue(0, "NEWVALUE"))
            Dim exported = ShownRows(Sub() Run(screen, "cmdExcel_Click", screen, EventArgs.Empty))
            Assert.Contains(exported, Function(l) l.Contains("VIKRAM DESSAI") AndAlso l.Contains("CCMADMIN"))
            ' Refresh on a code that no client has keeps none of the previous client's fields.
            CType(Member(screen, "ctxtClientCode"), DevExpress.XtraEditors.TextEdit).Text = "NOSUCH"
            LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty))
            Assert.Equal(0, CType(Member(screen, "grvwFieldList"), DevExpress.XtraGrid.Views.Grid.GridView).RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub LdClientBrokerageAuditListsTheNewSettingsPrintsAndExportsThem()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmAuditLDReports)(menu, "mnuldclbrokreport")
            ' The first report (carry forward brokerage) of today: the client's setting that the back office lacks.
            Assert.Equal("CARRY BROKERAGE EDIT", CType(Member(screen, "ccboReportType"), DevExpress.XtraEditors.ComboBoxEdit).Text)
            Assert.Empty(LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty)))
            Dim grid = CType(Member(screen, "grvwAuditBankDetails"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(1, grid.RowCount)
            Assert.Equal("C0001", grid.GetRowCellValue(0, "Client Code"))
            Assert.Equal("CB01", grid.GetRowCellValue(0, "New Brok. Code"))
            ' Print previews the rows through RptCyteVoAudit; Excel (not customized) shows them in the spreadsheet window.
            Assert.Contains(ShownRows(Sub() Run(screen, "cmdPrint_Click", screen, EventArgs.Empty)), Function(l) l.Contains("C0001") AndAlso l.Contains("CB01"))
            Assert.Contains(ShownRows(Sub() Run(screen, "cmdExcel_Click", screen, EventArgs.Empty)), Function(l) l.Contains("C0001") AndAlso l.Contains("EQUITY"))
            ' The delivery brokerage report lists that type's settings only: the client has none, which it says.
            CType(Member(screen, "ccboReportType"), DevExpress.XtraEditors.ComboBoxEdit).SelectedIndex = 1
            Assert.Equal({"Criteria Problem"}, LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty)))
        End Using
    End Sub

    <Fact>
    Public Sub PcrReportsListARequestsAuditTrailAndTheRequestsAndExportThem()
        Using menu = LoggedInMenu(company:=OtherMastersTests.CompanyShowing("mnuPCRReports"))
            Dim screen = Open(Of WindowsApplication1.frmPCRReports)(menu, "mnuPCRReports")
            Dim audit = CType(Member(screen, "grvwAuditTrail"), DevExpress.XtraGrid.Views.Grid.GridView)
            ' The Audit Trail tab's Refresh without a PCR number stops at the screen's message.
            Assert.Equal({"PCR Reports"}, LoginTests.Answering(Sub() Toolbar(screen, "Refresh", "BarManagerRptAll")))
            Assert.Equal(0, audit.RowCount)
            ' With one, it lists the request's status changes with the user's employee name.
            CType(Member(screen, "ctxtPCRNo"), DevExpress.XtraEditors.TextEdit).Text = "PCR0001"
            Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Refresh", "BarManagerRptAll")))
            Assert.Equal(4, audit.RowCount)
            Assert.Equal({"Punched", "Scan Verified", "Dispatch", "Verified"}, Enumerable.Range(0, 4).Select(Function(i) CStr(audit.GetRowCellValue(i, "Status"))))
            Assert.Equal("CCM ADMINISTRATOR", audit.GetRowCellValue(0, "EmpName"))
            ' The MIS Report tab lists every request with its stages over the entire date range (db/164's requests of other screens among them).
            Dim tabs = CType(Member(screen, "tabmain"), DevExpress.XtraTab.XtraTabControl)
            tabs.SelectedTabPage = CType(Member(screen, "tbpagMISReports"), DevExpress.XtraTab.XtraTabPage)
            Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Refresh", "BarManagerRptAll")))
            Dim mis = CType(Member(screen, "grvwMIS"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal({"PCR0001", "PCR0002"}, Enumerable.Range(0, mis.RowCount).Select(Function(i) CStr(mis.GetRowCellValue(i, "PCRNo"))).Where(Function(p) p.StartsWith("PCR000")))
            Assert.Equal("Bank Request", mis.GetRowCellValue(0, "RequestType"))
            Assert.Equal("Call Confirm", mis.GetRowCellValue(1, "CallStatus"))
            ' Export shows the rows in the spreadsheet window.
            Assert.Contains(ShownRows(Sub() Toolbar(screen, "Export", "BarManagerRptAll")), Function(l) l.Contains("PCR0002") AndAlso l.Contains("VIKRAM DESAI"))
        End Using
    End Sub

    <Fact>
    Public Sub LdAuditTrailListsTheAuditsOfItsDatesAndPrintsThem()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmAuditLDTrailReports)(menu, "mnuldclbrokaudittrailrpt")
            ' One day (db/129 seeds an audit on 5 and one on 6 January 2026): Refresh lists that day's audit.
            CType(Member(screen, "dtxtDatefrom"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2026, 1, 5)
            CType(Member(screen, "dtxtDateTo"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2026, 1, 5)
            Assert.Empty(LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty)))
            Dim grid = CType(Member(screen, "grvwAuditBankDetails"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(1, grid.RowCount)
            Assert.Equal("CCMADMIN", grid.GetRowCellValue(0, "auditoperatorid"))
            Assert.Equal("Carry forward brokerage checked", grid.GetRowCellValue(0, "auditremarks"))
            ' Print previews the rows through RptCyteVoAudit.
            Assert.Contains(ShownRows(Sub() Run(screen, "cmdPrint_Click", screen, EventArgs.Empty)), Function(l) l.Contains("Carry forward brokerage checked"))
            ' Two days list both audits; ticking Account keeps that account's.
            CType(Member(screen, "dtxtDateTo"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2026, 1, 6)
            Assert.Empty(LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty)))
            Assert.Equal(2, grid.RowCount)
            CType(Member(screen, "nchkIgnoreBoth"), DevExpress.XtraEditors.CheckEdit).Checked = False
            CType(Member(screen, "nchkAccount"), DevExpress.XtraEditors.CheckEdit).Checked = True
            CType(Member(screen, "ctxtAccountCode"), DevExpress.XtraEditors.TextEdit).Text = "C0002"
            Assert.Empty(LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty)))
            Assert.Equal("OPERATOR1", grid.GetRowCellValue(0, "auditoperatorid"))
            Assert.Equal(1, grid.RowCount)
            ' A day without audits says so.
            CType(Member(screen, "dtxtDatefrom"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2026, 1, 7)
            CType(Member(screen, "dtxtDateTo"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2026, 1, 7)
            Assert.Equal({"Audit Bank Details"}, LoginTests.Answering(Sub() Run(screen, "cmdRefresh_Click", screen, EventArgs.Empty)))
            ' Exit asks before it closes the screen.
            Assert.Single(LoginTests.Answering(Sub() CType(Member(screen, "cmdExit"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
        End Using
    End Sub

    ''' <summary>The L&D audit trail's date boxes, whose edit format is a hidden string (Nothing), take a date typed and left
    ''' with Tab; a click on Refresh lists that day's audit.</summary>
    <Fact>
    Public Sub LdAuditTrailTakesTypedDates()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmAuditLDTrailReports)(menu, "mnuldclbrokaudittrailrpt")
            For Each name In {"dtxtDatefrom", "dtxtDateTo"}
                Dim box = CType(Member(screen, name), DevExpress.XtraEditors.DateEdit)
                OtherMastersTests.ClickIn(box.MaskBox)
                box.MaskBox.Text = "2026-01-05"
                Run(box.MaskBox, "ProcessDialogKey", Keys.Tab)
            Next
            Assert.Empty(LoginTests.Answering(Sub() OtherMastersTests.ClickIn(CType(Member(screen, "cmdRefresh"), Control))))
            Assert.Equal(1, CType(Member(screen, "grvwAuditBankDetails"), DevExpress.XtraGrid.Views.Grid.GridView).RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub DataMismatchReportOpensAndLoadsNoComparisonWithoutASubtype()
        Using menu = LoggedInMenu()
            Dim shown = LoginTests.Answering(Sub() CType(Member(menu, "mnuDatamissmatchReport"), DevExpress.XtraBars.BarItem).PerformClick())
            Application.DoEvents()
            Dim screen = menu.MdiChildren.OfType(Of WindowsApplication1.FrmDatamismatchReport)().Last()
            Assert.True(screen.Visible)
            ' Its subtype list's query (ld_oauth_token, ldmast) is cut short in the file, so the load says so once.
            Assert.Single(shown)
            ' Show with no subtype ticked loads no comparison; Close asks first.
            Dim tabs = CType(Member(screen, "tabMismatchdata"), DevExpress.XtraTab.XtraTabControl)
            Assert.Empty(LoginTests.Answering(Sub() Toolbar(screen, "Show", "BarManagerRptAll")))
            Assert.Equal(0, tabs.TabPages.Count)
            Assert.Single(LoginTests.Answering(Sub() Toolbar(screen, "Close", "BarManagerRptAll")))
        End Using
    End Sub

    <Fact>
    Public Sub BrokerageAuditListsItsReportTypesAndStopsOnTheOtherProgramsQuery()
        Using menu = LoggedInMenu()
            Dim screen = Open(Of WindowsApplication1.frmAuditBrokerage)(menu, "mnucytevoaudit")
            Dim types = CType(Member(screen, "ccboReportType"), DevExpress.XtraEditors.ComboBoxEdit)
            Assert.Equal(5, types.Properties.Items.Count)
            Assert.Equal("Audit Commission Result", types.Text)
            ' Refresh sends the other program's SQL Server query (WITH (NOLOCK), its remittance tables): the error is shown.
            Assert.Single(LoginTests.Answering(Sub() CType(Member(screen, "cmdRefresh"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
            Assert.Equal(0, CType(Member(screen, "grvwAuditBankDetails"), DevExpress.XtraGrid.Views.Grid.GridView).RowCount)
            ' Exit asks before it closes the screen.
            Assert.Single(LoginTests.Answering(Sub() CType(Member(screen, "cmdExit"), DevExpress.XtraEditors.SimpleButton).PerformClick()))
        End Using
    End Sub
End Class
