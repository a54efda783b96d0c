Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The L&D other masters as frmMenu opens them for the seeded user after an HO login,
' against the local database (db/start.sh, db/118_ld_other_masters.sql). Needs an X display.
Public Class LdOtherMastersTests
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function Member(target As Object, name As String) As Object
        Dim t = target.GetType()
        Dim p = t.GetProperty(name, Hidden)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return t.GetField(name, Hidden).GetValue(target)
    End Function

    ''' <summary>Logs the seeded user in (HO) through frmLogin's own code and opens frmMenu, the default instance the screens name.</summary>
    Private Shared Function LoggedInMenu() As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
        Dim forms = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", Hidden Or BindingFlags.Static).GetValue(Nothing)
        Dim menu As WindowsApplication1.frmMenu = forms.GetType().GetProperty("frmMenu", Hidden).GetValue(forms)
        LoginTests.Answering(Sub() menu.Show())
        Return menu
    End Function

    ''' <summary>Clicks a menu item of frmMenu and gives the screen it opened, with the messages shown on the way.</summary>
    Private Shared Function Open(menu As WindowsApplication1.frmMenu, item As String, ByRef shown As List(Of String)) As Form
        shown = Answering(Sub()
                              CType(Member(menu, item), DevExpress.XtraBars.BarItem).PerformClick()
                              Application.DoEvents()
                          End Sub)
        Return menu.MdiChildren.Last()
    End Function

    ''' <summary>Runs the action, answering each message box it shows with the first of these buttons (by its text,
    ''' e.g. "Yes") that the box offers, else closing it, and the browse window by double-clicking the first row
    ''' that holds one of these values; gives each window's caption and text (the export window's: its sheet's texts; a
    ''' preview's: its rows).</summary>
    Private Shared Function Answering(action As Action, ParamArray answers As String()) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                   If TypeOf f Is WindowsApplication1.FrmCommonBrowse Then
                                       Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Member(f, "grvwBrowse")
                                       Dim row = Enumerable.Range(0, view.RowCount).Where(Function(r) view.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Any(Function(c) answers.Contains(CStr(view.GetRowCellValue(r, c))))).DefaultIfEmpty(-1).First()
                                       shown.Add(f.Text)
                                       If row < 0 Then f.Close() : Continue For
                                       view.FocusedRowHandle = row
                                       Dim rows = f.Controls.Find("grconBrowse", True).Single().Controls.OfType(Of DataGridView)().Single()
                                       GetType(Control).GetMethod("OnDoubleClick", Hidden).Invoke(rows, {EventArgs.Empty})
                                       Continue For
                                   End If
                                   If f.GetType().Name = "FrmSpreadSheet" Then
                                       Dim sheet As DevExpress.Spreadsheet.Worksheet = CType(Member(f, "SpreadsheetCtrl"), DevExpress.XtraSpreadsheet.SpreadsheetControl).ActiveWorksheet
                                       shown.Add(f.Text)
                                       For r = 1 To 20
                                           For Each c In "ABCDEF"
                                               If sheet.Cells(c & r).Value IsNot Nothing Then shown.Add(CStr(sheet.Cells(c & r).Value).Trim())
                                           Next
                                       Next
                                       f.Close()
                                       Continue For
                                   End If
                                   Dim all = AllControls(f).ToList()
                                   Dim text = f.GetType().GetField("msgbox_text", Hidden)
                                   shown.Add(f.Text & ": " & If(text Is Nothing, "", CStr(text.GetValue(f))))
                                   For Each g In all.OfType(Of DataGridView)()
                                       shown.AddRange(g.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value).Trim()))))
                                   Next
                                   Dim button = all.OfType(Of Button).FirstOrDefault(Function(b) answers.Contains(b.Text.Replace("&", "")))
                                   If button IsNot Nothing Then button.PerformClick() Else f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
        Finally
            t.Stop()
        End Try
        Return shown
    End Function

    Private Shared Iterator Function AllControls(parent As Control) As IEnumerable(Of Control)
        For Each c As Control In parent.Controls
            Yield c
            For Each d In AllControls(c)
                Yield d
            Next
        Next
    End Function

    ''' <summary>Clicks the screen's toolbar button with this name (LDToolBar names each button by its caption).</summary>
    Private Shared Function Toolbar(screen As Form, manager As String, name As String, ParamArray answers As String()) As List(Of String)
        Return Toolbar(CType(Member(screen, manager), DevExpress.XtraBars.BarManager), name, answers)
    End Function

    ''' <summary>Clicks the toolbar button with this name on this bar manager (for the screens built on FrmCore, their menu bar's).</summary>
    Private Shared Function Toolbar(bar As DevExpress.XtraBars.BarManager, name As String, ParamArray answers As String()) As List(Of String)
        Return Answering(Sub()
                             bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name).PerformClick()
                             Application.DoEvents()
                         End Sub, answers)
    End Function

    ''' <summary>The first value the query gives, read as the program reads its tables (ModDataCall.LD_DataTable).</summary>
    Private Shared Function Scalar(sql As String) As Object
        Dim program = GetType(WindowsApplication1.frmLogin).Assembly
        Dim g = program.GetType("WindowsApplication1.generalmodule")
        Dim err As String = ""
        Dim args As Object() = {sql, g.GetField("gcUserId").GetValue(Nothing), g.GetField("gcUserPass").GetValue(Nothing), g.GetField("gcDataString").GetValue(Nothing)(0), err}
        Dim table As DataTable = Nothing
        ' A query the database refuses shows the program's error box, which is closed (the table then has no row).
        Dim shown = Answering(Sub() table = program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_DataTable", BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Nothing, args))
        Assert.True(table IsNot Nothing AndAlso table.Rows.Count > 0, String.Join(" | ", shown))
        Return table.Rows(0)(0)
    End Function

    ''' <summary>Clicks the screen's Excel and gives the texts of the newest workbook it wrote to the program's output folder
    ''' under this name.</summary>
    Private Shared Function Exported(screen As Form, pattern As String) As String
        Dim folder = CStr(GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gcLocalOutPutFolder").GetValue(Nothing)).Replace("\", "/")
        IO.Directory.CreateDirectory(folder)
        Dim shown = Toolbar(screen, "brMainMenu", "Excel", "OK")
        Dim written = New IO.DirectoryInfo(folder).GetFiles(pattern).OrderBy(Function(f) f.LastWriteTimeUtc).LastOrDefault()
        Assert.True(written IsNot Nothing, String.Join(" | ", shown))
        Dim text As New Text.StringBuilder
        Using zip = IO.Compression.ZipFile.OpenRead(written.FullName)
            For Each part In zip.Entries
                Using reader As New IO.StreamReader(part.Open())
                    text.Append(reader.ReadToEnd())
                End Using
            Next
        End Using
        Return text.ToString()
    End Function

    ''' <summary>Closes the screens the test opened and enables their menu items again, as each screen's Exit does.</summary>
    Private Shared Sub CloseAll(menu As WindowsApplication1.frmMenu)
        For Each f In menu.MdiChildren
            f.Dispose()
        Next
        For Each item In {"mnuLdCategoryMaster", "mnuLdChequeBookMaster", "mnuCommoditymaster", "mnuLDcustodianmast", "mnuldPrefixNumbermast",
                          "mnuLDRiskProfileMaster", "mnuAMLMasterProfile", "mnuLdFiiIcXlsFieldMaster", "mnuOpeningBalance", "mnuLdInvestorGroup", "mnuLdEmployerMaster", "mnuLDISINMaster", "mnuProspectiveClientMast", "mnuSlipBookDetails"}
            CType(Member(menu, item), DevExpress.XtraBars.BarItem).Enabled = True
        Next
    End Sub

    <Theory>
    <InlineData("mnuLdCategoryMaster", "FrmLDCategoryMaster")>
    <InlineData("mnuLdChequeBookMaster", "FrmLDChequeBookMast")>
    <InlineData("mnuCommoditymaster", "frmCommoditymaster")>
    <InlineData("mnuLDcustodianmast", "frmLDCustodianMaster")>
    <InlineData("mnuldPrefixNumbermast", "frmLDPrefixMast")>
    <InlineData("mnuLDRiskProfileMaster", "frmLDRiskProfileMast")>
    <InlineData("mnuAMLMasterProfile", "FrmLDAMLMasterProfile")>
    <InlineData("mnuOpeningBalance", "FrmLDOpeningBalance")>
    <InlineData("mnuLdFiiIcXlsFieldMaster", "FrmLdFiiIcXlsFieldMaster")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim opened = Open(menu, item, shown)
            Assert.True(opened.GetType().Name = screen AndAlso opened.Visible, String.Join(" | ", shown))
            Assert.True(shown.Count = 0, String.Join(" | ", shown))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub CommodityMasterAddsBrowsesExportsAndDeletesItems()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuCommoditymaster", Nothing)
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "leExchange").EditValue = "MCX"
            Member(screen, "ctxtCommodityitem").Text = "gold"
            ' Opened on no item, the save shows none again, with no error.
            Dim saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.False(saved.Any(Function(m) m.Contains("Object reference")), String.Join(" | ", saved))
            Assert.Equal(1L, CLng(Scalar("select count(*) from tblcommodityitem where cexchangecode = 'MCX' and ccommodityitem = 'GOLD'")))
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "leExchange").EditValue = "MCX"
            Member(screen, "ctxtCommodityitem").Text = "GOLD"
            Assert.Contains(Toolbar(screen, "brMainMenu", "Save", "OK"), Function(m) m.EndsWith("Details already Exist"))
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "leExchange").EditValue = "MCX"
            Member(screen, "ctxtCommodityitem").Text = "gold"
            Assert.Contains(Toolbar(screen, "brMainMenu", "Save", "Yes", "OK"), Function(m) m.EndsWith("Details already Exist"))
            Assert.Equal(1L, CLng(Scalar("select count(*) from tblcommodityitem where ccommodityitem = 'GOLD'")))
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "leExchange").EditValue = "MCX"
            Member(screen, "ctxtCommodityitem").Text = "silver"
            Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            CloseAll(menu)

            ' Opened again, the screen shows a saved item; Browse finds the other, which its Delete removes.
            screen = Open(menu, "mnuCommoditymaster", Nothing)
            Dim exported = Toolbar(screen, "brMainMenu", "Excel", "Yes")
            Assert.True(exported.Contains("GOLD") AndAlso exported.Contains("SILVER"), String.Join(" | ", exported))
            Dim other = If(CStr(Member(screen, "ctxtCommodityitem").Text) = "GOLD", "SILVER", "GOLD")
            Dim browsed = Toolbar(screen, "brMainMenu", "Browse", other)
            Assert.True(other = Member(screen, "ctxtCommodityitem").Text, String.Join(" | ", browsed))
            Dim deleted = Toolbar(screen, "brMainMenu", "Delete", "Yes", "OK")
            Assert.True(0L = CLng(Scalar("select count(*) from tblcommodityitem where ccommodityitem = '" & other & "'")) AndAlso 1L = CLng(Scalar("select count(*) from tblcommodityitem")), String.Join(" | ", deleted))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub RiskProfileMasterAddsEditsExportsBrowsesAndDeletesProfiles()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuLDRiskProfileMaster", Nothing)
            Toolbar(screen, "brMainMenu", "Add")
            Assert.Contains(Toolbar(screen, "brMainMenu", "Save", "OK"), Function(m) m.EndsWith("Firm number cannot be left blank"))
            Member(screen, "ccboFirmnumber").EditValue = "1"
            Member(screen, "ctxtRiskCode").Text = "7"
            Member(screen, "ctxtBFLevelI").Text = "10"
            Member(screen, "ctxtAFLevelI").Text = "15"
            Dim saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True(10 = CDec(Scalar("select coalesce(max(nbhaircutlevel1), 0) from tblriskprofile where nriskprofilecode = 7 and cfirmnumber = '1'")), String.Join(" | ", saved))
            Assert.Equal("7", Member(screen, "ctxtRiskCode").Text)

            Toolbar(screen, "brMainMenu", "Edit")
            Member(screen, "ctxtBFLevelI").Text = "20"
            Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.Equal(20D, CDec(Scalar("select nbhaircutlevel1 from tblriskprofile where nriskprofilecode = 7")))

            ' A second profile; Browse finds the first again.
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "ccboFirmnumber").EditValue = "1"
            Member(screen, "ctxtRiskCode").Text = "8"
            Member(screen, "ctxtBFLevelI").Text = "30"
            Member(screen, "ctxtAFLevelI").Text = "35"
            saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True("8" = Member(screen, "ctxtRiskCode").Text, String.Join(" | ", saved))
            Assert.Contains(">35<", Exported(screen, "RiskProfile_*.xlsx"))
            Dim browsed = Toolbar(screen, "brMainMenu", "Browse", "7")
            Assert.True("7" = Member(screen, "ctxtRiskCode").Text, String.Join(" | ", browsed))

            Toolbar(screen, "brMainMenu", "Delete", "Yes", "OK")
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblriskprofile where nriskprofilecode = 7")))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub CustodianMasterAddsEditsBrowsesExportsAndDeletesParticipants()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuLDcustodianmast", Nothing)
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "ccboFirmnumber").EditValue = "1"
            Member(screen, "leexchange").EditValue = "NSE"
            Assert.Contains(Toolbar(screen, "brMainMenu", "Save", "OK"), Function(m) m.EndsWith("Participant Code Cannot be left blank"))
            Member(screen, "ctxtparticipantcode").Text = "P100"
            Member(screen, "ctxtterminalcode").Text = "T001"
            Member(screen, "ctxtcustodiancode").Text = "C9"
            Member(screen, "ctxtcustinstitution").Text = "ABC CUSTODIAL"
            Dim saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True(1L = CLng(Scalar("select count(*) from tblcustodian where cfirmnumber = '1' and cexchcode = 'NSE' and ccustodian = 'P100' and ccustodianname = 'ABC CUSTODIAL'")), String.Join(" | ", saved))
            Assert.Equal("P100", Member(screen, "ctxtparticipantcode").Text)

            Toolbar(screen, "brMainMenu", "Edit")
            Member(screen, "ctxtcustinstitution").Text = "XYZ CUSTODIAL"
            saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True("XYZ CUSTODIAL" = CStr(Scalar("select max(ccustodianname) from tblcustodian where ccustodian = 'P100'")), String.Join(" | ", saved))

            ' A second participant; Browse finds the first again.
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "ccboFirmnumber").EditValue = "1"
            Member(screen, "leexchange").EditValue = "NSE"
            Member(screen, "ctxtparticipantcode").Text = "P200"
            Member(screen, "ctxtterminalcode").Text = "T001"
            Member(screen, "ctxtcustodiancode").Text = "C8"
            Member(screen, "ctxtcustinstitution").Text = "DEF CUSTODIAL"
            saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True("P200" = Member(screen, "ctxtparticipantcode").Text, String.Join(" | ", saved))
            Dim exported = Toolbar(screen, "brMainMenu", "Excel")
            Assert.True(exported.Contains("P100") AndAlso exported.Contains("P200"), String.Join(" | ", exported))
            Dim browsed = Toolbar(screen, "brMainMenu", "Browse", "P100")
            Assert.True("P100" = Member(screen, "ctxtparticipantcode").Text, String.Join(" | ", browsed))

            Toolbar(screen, "brMainMenu", "Delete", "Yes", "OK")
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblcustodian where ccustodian = 'P100'")))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub PrefixMasterAddsEditsExportsBrowsesAndDeletesASettlementsPrefixes()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuldPrefixNumbermast", Nothing)
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "ccboFirmnumber").EditValue = "1"
            Member(screen, "leexchange").EditValue = "NSE"
            Member(screen, "leBookType").EditValue = "N"
            Assert.Contains(Toolbar(screen, "brMainMenu", "Save", "OK"), Function(m) m.EndsWith("Settlement cannot be left blank"))
            Member(screen, "ctxtSettlement").Text = "2026001"
            Member(screen, "ctxtBillPrefix").Text = "BL"
            Member(screen, "ctxtDeliveryNote").Text = "DN"
            Member(screen, "ctxtContractPrefix").Text = "CN"
            Dim saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True(1L = CLng(Scalar("select count(*) from ldbo.billprefix where firmnumber = '1' and exchange = 'NSE' and groupcode = 'N' and groupname = 'NORMAL' and vallan = '2026001' and billprefix = 'BL'")), String.Join(" | ", saved))

            Toolbar(screen, "brMainMenu", "Edit")
            Member(screen, "ctxtBillPrefix").Text = "BX"
            saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True("BX" = CStr(Scalar("select max(billprefix) from ldbo.billprefix where vallan = '2026001'")), String.Join(" | ", saved))

            ' The settlement's prefixes on a second exchange; Browse finds the first again.
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "ccboFirmnumber").EditValue = "1"
            Member(screen, "leexchange").EditValue = "BSE"
            Member(screen, "leBookType").EditValue = "N"
            Member(screen, "ctxtSettlement").Text = "2026001"
            Member(screen, "ctxtBillPrefix").Text = "BB"
            Member(screen, "ctxtDeliveryNote").Text = "DB"
            Member(screen, "ctxtContractPrefix").Text = "CB"
            saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True(2L = CLng(Scalar("select count(*) from ldbo.billprefix")) AndAlso "BB" = Member(screen, "ctxtBillPrefix").Text, String.Join(" | ", saved))
            Assert.Contains(">BB<", Exported(screen, "ProfileNumber_*.xlsx"))
            Dim browsed = Toolbar(screen, "brMainMenu", "Browse", "BX")
            Assert.True("BX" = Member(screen, "ctxtBillPrefix").Text, String.Join(" | ", browsed))

            Toolbar(screen, "brMainMenu", "Delete", "Yes", "OK")
            Assert.Equal(0L, CLng(Scalar("select count(*) from ldbo.billprefix where exchange = 'NSE'")))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub CategoryMasterAddsEditsBrowsesAndDeletesCategoriesForAFirm()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuLdCategoryMaster", Nothing)
            Dim bar As DevExpress.XtraBars.BarManager = Member(Member(screen, "mnuBarAutomate"), "brMainMenu")
            Toolbar(bar, "Add")
            Member(screen, "chkCboEditFirmNo").EditValue = "1"
            Member(screen, "ctxtCategoryCode").Text = "C1"
            Member(screen, "ctxtSubCategoryCode").Text = "S1"
            Member(screen, "ctxtSchemeCode").Text = "SC1"
            Member(screen, "ctxtDescp").Text = "Category one"
            Dim saved = Toolbar(bar, "Save", "Yes", "OK")
            Assert.True(1L = CLng(Scalar("select count(*) from tblcategorymaster where cfirmnumber = '1' and ccategorycode = 'C1' and csubcategorycode = 'S1' and cscheme = 'SC1' and ccategorydescription = 'Category one'")), String.Join(" | ", saved))
            Assert.Equal("C1", Member(screen, "ctxtCategoryCode").Text)

            Toolbar(bar, "Edit")
            Member(screen, "ctxtDescp").Text = "Category uno"
            saved = Toolbar(bar, "Save", "Yes", "OK")
            Assert.True("Category uno" = CStr(Scalar("select max(ccategorydescription) from tblcategorymaster where ccategorycode = 'C1'")), String.Join(" | ", saved))

            ' A second category; Browse finds the first again.
            Toolbar(bar, "Add")
            Member(screen, "chkCboEditFirmNo").EditValue = "1"
            Member(screen, "ctxtCategoryCode").Text = "C2"
            Member(screen, "ctxtSubCategoryCode").Text = "S2"
            Member(screen, "ctxtSchemeCode").Text = "SC2"
            Member(screen, "ctxtDescp").Text = "Category two"
            Toolbar(bar, "Save", "Yes", "OK")
            Assert.Equal("C2", Member(screen, "ctxtCategoryCode").Text)
            Dim browsed = Toolbar(bar, "Browse", "C1")
            Assert.True("C1" = Member(screen, "ctxtCategoryCode").Text, String.Join(" | ", browsed))

            Dim deleted = Toolbar(bar, "Delete", "Yes", "OK")
            Assert.True(0L = CLng(Scalar("select count(*) from tblcategorymaster where ccategorycode = 'C1'")) AndAlso 1L = CLng(Scalar("select count(*) from tblcategorymaster")), String.Join(" | ", deleted))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub ChequeBookMasterAddsEditsBrowsesAndDeletesABanksBooks()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuLdChequeBookMaster", Nothing)
            Dim bar As DevExpress.XtraBars.BarManager = Member(Member(screen, "mnuBarAutomate"), "brMainMenu")
            Toolbar(bar, "Add")
            Member(screen, "chkCboEditFirmNo").EditValue = "1"
            Member(screen, "ctxtBankCode").Text = "HDFC01"
            Member(screen, "ntxtBookNo").Text = "1"
            Member(screen, "ntxtStartCheque").Text = "100001"
            Member(screen, "ntxtEndCheque").Text = "100050"
            Dim saved = Toolbar(bar, "Save", "Yes", "OK")
            Assert.True(1L = CLng(Scalar("select count(*) from tblchqbook where cfirmnumber = '1' and cbankcode = 'HDFC01' and nbooknumber = 1 and nstartchequeno = 100001 and nendchequeno = 100050")), String.Join(" | ", saved))

            Toolbar(bar, "Edit")
            Member(screen, "ntxtEndCheque").Text = "100060"
            saved = Toolbar(bar, "Save", "Yes", "OK")
            Assert.True(100060 = CDec(Scalar("select max(nendchequeno) from tblchqbook where cbankcode = 'HDFC01'")), String.Join(" | ", saved))

            ' The bank's second book; Browse finds the first again.
            Toolbar(bar, "Add")
            Member(screen, "chkCboEditFirmNo").EditValue = "1"
            Member(screen, "ctxtBankCode").Text = "HDFC01"
            Member(screen, "ntxtBookNo").Text = "2"
            Member(screen, "ntxtStartCheque").Text = "200001"
            Member(screen, "ntxtEndCheque").Text = "200050"
            saved = Toolbar(bar, "Save", "Yes", "OK")
            Assert.True(2L = CLng(Scalar("select count(*) from tblchqbook")), String.Join(" | ", saved))
            Dim browsed = Toolbar(bar, "Browse", "100001")
            Assert.True("1" = Member(screen, "ntxtBookNo").Text, String.Join(" | ", browsed))

            Dim deleted = Toolbar(bar, "Delete", "Yes", "OK")
            Assert.True(0L = CLng(Scalar("select count(*) from tblchqbook where nbooknumber = 1")) AndAlso 1L = CLng(Scalar("select count(*) from tblchqbook")), String.Join(" | ", deleted))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub AmlProfileMasterAddsBrowsesEditsExportsAndDeletesAFirmsProfile()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuAMLMasterProfile", Nothing)
            Assert.Equal("1", Member(screen, "cTxtAMCProfileCode").Text)
            Toolbar(screen, "LDBarManager", "Add")
            Member(screen, "CmbFirmNumber").EditValue = "1"
            Member(screen, "cTxtAMCProfileCode").Text = "5"
            Member(screen, "cTxtDailyJobbing").Text = "1000"
            Member(screen, "cTxtTotalReceipt").Text = "50"
            Member(screen, "cTxtDailyReceipt").Text = "60"
            Member(screen, "cTxtTotalPaymets").Text = "50"
            Member(screen, "cTxtDailyPayment").Text = "5"
            Assert.Contains(Toolbar(screen, "LDBarManager", "Save", "Yes", "OK"), Function(m) m.EndsWith("Daily Receipt Cheque cannot be Greater than Total Receipt in a year."))
            Member(screen, "cTxtDailyReceipt").Text = "5"
            Dim saved = Toolbar(screen, "LDBarManager", "Save", "Yes", "OK")
            Assert.True(1000 = CDec(Scalar("select coalesce(max(ndailyjobbingturnover), 0) from tblamlmaster where namlprofilecode = 5 and cfirmnumber = '1'")), String.Join(" | ", saved))
            Assert.Equal("5", Member(screen, "cTxtAMCProfileCode").Text)
            ' Browse finds the seeded profile, then the new one again.
            Dim browsed = Toolbar(screen, "LDBarManager", "Browse", "1")
            Assert.True("1" = Member(screen, "cTxtAMCProfileCode").Text, String.Join(" | ", browsed))
            browsed = Toolbar(screen, "LDBarManager", "Browse", "5")
            Assert.True("5" = Member(screen, "cTxtAMCProfileCode").Text, String.Join(" | ", browsed))
            Toolbar(screen, "LDBarManager", "Edit")
            Member(screen, "cTxtDailyJobbing").Text = "2000"
            saved = Toolbar(screen, "LDBarManager", "Save", "Yes", "OK")
            Assert.True(2000 = CDec(Scalar("select max(ndailyjobbingturnover) from tblamlmaster where namlprofilecode = 5 and cfirmnumber = '1'")), String.Join(" | ", saved))
            Assert.Contains("AML Profile Code", Toolbar(screen, "LDBarManager", "Excel"))

            saved = Toolbar(screen, "LDBarManager", "Delete", "Yes", "OK")
            Assert.True(0L = CLng(Scalar("select count(*) from tblamlmaster where namlprofilecode = 5")), String.Join(" | ", saved))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub InvestorGroupMasterAddsAndDeletesAFirmsGroup()
        Dim menu = LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Open(menu, "mnuLdInvestorGroup", shown)
            Assert.True(screen.GetType().Name = "frmLDInvestorGroupMast" AndAlso shown.Count = 0, String.Join(" | ", shown))
            Toolbar(screen, "brMainMenu", "Add")
            Assert.Contains(Toolbar(screen, "brMainMenu", "Save", "OK"), Function(m) m.EndsWith("Firm cannot be left blank"))
            Member(screen, "leFirm").EditValue = "1"
            Member(screen, "ctxtGroupId").Text = "G1"
            Member(screen, "ctxtGroupName").Text = "HNI CLIENTS"
            Dim saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True(1L = CLng(Scalar("select count(*) from access_detail_mast where firm_code = '1' and detail_code = 'G1' and detail_name = 'HNI CLIENTS' and deleted = 'No'")), String.Join(" | ", saved))
            Assert.Equal("G1", Member(screen, "ctxtGroupId").Text)

            Toolbar(screen, "brMainMenu", "Delete", "Yes", "OK")
            Assert.Equal(0L, CLng(Scalar("select count(*) from access_detail_mast where deleted = 'No'")))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub ProspectiveClientMasterAddsAndDeletesAFirmsProspect()
        Dim menu = LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Open(menu, "mnuProspectiveClientMast", shown)
            Assert.True(screen.GetType().Name = "FrmLDProspectiveClientMaster" AndAlso shown.Count = 0, String.Join(" | ", shown))
            Toolbar(screen, "brMainMenu", "Add")
            Member(screen, "leFirm").EditValue = "1"
            Member(screen, "ctxtClientCode").Text = "P001"
            Assert.Contains(Toolbar(screen, "brMainMenu", "Save", "OK"), Function(m) m.EndsWith("Client Name cannot be left blank"))
            Member(screen, "ctxtClientName").Text = "RAVI MEHTA"
            Dim saved = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
            Assert.True(1L = CLng(Scalar("select count(*) from pclimast where assl_firm = '1' and client_code = 'P001' and client_name = 'RAVI MEHTA' and deactive = 0")), String.Join(" | ", saved))
            Assert.Equal("P001", Member(screen, "ctxtClientCode").Text)

            Toolbar(screen, "brMainMenu", "Delete", "Yes", "OK")
            Assert.Equal(0L, CLng(Scalar("select count(*) from pclimast where deactive = 0")))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub OpeningBalanceListsAFirmsAccountsForAnExchangeAndBranch()
        Dim menu = LoggedInMenu()
        Try
            Dim screen = Open(menu, "mnuOpeningBalance", Nothing)
            Member(screen, "ChkcmbFirm").EditValue = "1"
            Member(screen, "leexchange").EditValue = "NSE"
            Member(screen, "LeBranch").EditValue = "HO"
            Dim shown = Answering(Sub() CType(Member(screen, "BtnRefresh1"), DevExpress.XtraEditors.SimpleButton).PerformClick(), "OK")
            Dim rows = CType(Member(screen, "grConOpeningBalance"), DevExpress.XtraGrid.GridControl).DataSource
            ' One row for each of the firm's accounts under each of its products.
            Assert.True(rows IsNot Nothing AndAlso CType(rows, DataTable).Rows.Count = CLng(Scalar("select count(*) from ldfibs l, tblproduct p where l.firmnumber = '1' and p.cfirmnumber = '1'")), String.Join(" | ", shown))
            Dim names = CType(rows, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Account Name"))).ToList()
            Assert.Contains("HDFC BANK CURRENT ACCOUNT", names)
            Assert.Contains("TERMINAL ONE", names)
        Finally
            CloseAll(menu)
        End Try
    End Sub

    ''' <summary>The opening balance's Save writes the firm's balances (and, when debits and credits agree, its ledger
    ''' files) and hands their names to Sp_OpeningBalMaster, which keeps the balances; its print previews them.</summary>
    <Fact>
    Public Sub OpeningBalanceSavesAndPrintsAFirmsBalances()
        Dim menu = LoggedInMenu()
        Try
            ' The L&D share the screen copies its files to (the login reads it from the environment) is here the
            ' database's import folder.
            GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gcLDoutput").SetValue(Nothing, "/tmp/ccm/utl_file")
            Dim screen = Open(menu, "mnuOpeningBalance", Nothing)
            Member(screen, "ChkcmbFirm").EditValue = "1"
            Member(screen, "leexchange").EditValue = "NSE"
            Member(screen, "LeBranch").EditValue = "HO"
            Answering(Sub() CType(Member(screen, "BtnRefresh1"), DevExpress.XtraEditors.SimpleButton).PerformClick(), "OK")
            Dim rows = CType(CType(Member(screen, "grConOpeningBalance"), DevExpress.XtraGrid.GridControl).DataSource, DataTable)
            rows.Rows(0)("OpeningBalance") = 1500D
            rows.Rows(0)("DrCr") = "Debit "
            rows.Rows(1)("OpeningBalance") = 1500D
            rows.Rows(1)("DrCr") = "Credit"
            Dim saved = Answering(Sub() CType(Member(screen, "BtnSave"), DevExpress.XtraEditors.SimpleButton).PerformClick(), "OK")
            Assert.True(2L = CLng(Scalar("select count(*) from tblopenbal where cfirmnumber = '1' and cexchcode = 'NSE' and cbranch = 'HO' and nopening = 1500")), String.Join(" | ", saved))
            Assert.Equal(1L, CLng(Scalar("select count(*) from ldbo.fledger where firmnumber = '1' and exchange = 'NSE' and crdr = 'D' and ndebit = 1500 and narration = 'TO OPENING BALANCE B/F'")))
            Assert.Contains(saved, Function(m) m.EndsWith("Opening Balance Saved"))
            ' Its print lists each balance of the exchange and branch in the debit or the credit column.
            Answering(Sub() CType(Member(screen, "BtnPrinter"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            Dim print = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.GetType().Name = "FrmLDOpeningBalPrint")
            Member(print, "LeExchange").Text = "NSE"
            Member(print, "LeBranch").Text = "HO"
            Dim printed = Answering(Sub() CType(Member(print, "SimpleButton1"), DevExpress.XtraEditors.SimpleButton).PerformClick())
            Assert.True(printed.Contains("C001 ANIL KUMAR 1500.00 ") AndAlso printed.Contains("CL01 ASHA RAO  1500.00"), String.Join(" | ", printed))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    ''' <summary>The FII/IC XLS field master adds a client's layout of two selections for a firm: its Save sends the
    ''' layout's file by FTP to the back office's host and hands it to sp_LdFiiCiXls, which keeps its fields.</summary>
    <Fact>
    Public Sub FiiIcXlsFieldMasterSavesBrowsesEditsAndDeletesAClientsLayout()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim menu = LoggedInMenu()
            Try
                Dim screen = Open(menu, "mnuLdFiiIcXlsFieldMaster", Nothing)
                Dim bar As DevExpress.XtraBars.BarManager = Member(Member(screen, "mnuBarAutomate"), "brMainMenu")
                Toolbar(bar, "Add")
                Member(screen, "chkCboEditFirmNo").EditValue = "1"
                Member(screen, "ctxtClientCode").Text = "CL01"
                ' The segment's change lists the firm's exchanges of that segment (the back office's exchange rows).
                Dim listed = Answering(Sub() Member(screen, "cboEditSegment").Text = "Cash Segment")
                Assert.True(listed.Count = 0, String.Join(" | ", listed))
                Dim rows = CType(Member(screen, "beAddRemRow"), DevExpress.XtraEditors.ButtonEdit)
                For Each selection In {"Trade Date", "Quantity"}
                    Member(screen, "leSelection").EditValue = selection
                    Member(screen, "ctxtCaptionHeader").Text = selection.ToUpper()
                    Answering(Sub() rows.PerformClick(rows.Properties.Buttons(0)), "Yes")
                Next
                Dim saved = Toolbar(bar, "Save", "Yes", "OK")
                Assert.True(2L = CLng(Scalar("select count(*) from tblfiixls where cfirmnumber = '1' and cclientcode = 'CL01' and csegment = 'Cash Segment' and cheadervalue in ('TRADE DATE', 'QUANTITY')")), String.Join(" | ", saved))
                Assert.Equal("sum(qty)", CStr(Scalar("select cretrivefield from tblfiixls where cfieldname = 'Quantity'")))
                Assert.Equal(1L, CLng(Scalar("select count(*) from tblfiixlshead where cfirmnumber = '1' and cclientcode = 'CL01'")))
                ' Browse finds it again; Edit changes a selection's caption in the grid.
                Toolbar(bar, "Browse", "CL01")
                Assert.Equal("CL01", Member(screen, "ctxtClientCode").Text)
                Toolbar(bar, "Edit")
                Dim selections As DevExpress.XtraGrid.Views.Grid.GridView = Member(screen, "grVwSelectionCriteria")
                selections.SetRowCellValue(0, CType(Member(screen, "colCaption"), DevExpress.XtraGrid.Columns.GridColumn), "TRADE DT")
                saved = Toolbar(bar, "Save", "Yes", "OK")
                Assert.True(1L = CLng(Scalar("select count(*) from tblfiixls where cclientcode = 'CL01' and cfieldname = 'Trade Date' and cheadervalue = 'TRADE DT'")), String.Join(" | ", saved))
                ' Browse finds it again for its Delete, as a user does.
                Toolbar(bar, "Browse", "CL01")
                Dim deleted = Toolbar(bar, "Delete", "Yes", "OK")
                Assert.True(0L = CLng(Scalar("select count(*) from tblfiixls where cclientcode = 'CL01'")) AndAlso 1L = CLng(Scalar("select count(*) from tblfiixls")), String.Join(" | ", deleted))
            Finally
                CloseAll(menu)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub EmployerMasterAddsAnEmployerForAFirm()
        Dim menu = LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Open(menu, "mnuLdEmployerMaster", shown)
            ' Its list's query is the L&D query builder's, from the hidden string table: only its ORDER BY runs.
            Assert.True(screen.GetType().Name = "FrmLDEmployerMaster" AndAlso shown.All(Function(m) m.Contains("Query :- Order by firmcode,employercode")), String.Join(" | ", shown))
            Dim bar As DevExpress.XtraBars.BarManager = Member(Member(screen, "mnuBarAutomate"), "brMainMenu")
            Toolbar(bar, "Add")
            Member(screen, "chkCboEditFirmNo").EditValue = "1"
            Member(screen, "ctxtEmployerCode").Text = "E1"
            Member(screen, "ctxtEmployerName").Text = "ACME LTD"
            Member(screen, "ctxtAdd1").Text = "1 MAIN ROAD"
            Member(screen, "ntxtPinCode").Text = "400001"
            Assert.Contains(Toolbar(bar, "Save", "Yes", "OK"), Function(m) m.EndsWith("Enter Correct Email-Id"))
            Member(screen, "ctxtEmailIId").Text = "hr@acme.example"
            Dim saved = Toolbar(bar, "Save", "Yes", "OK")
            Assert.True(1L = CLng(Scalar("select count(*) from ldemployermaster where firmcode = '1' and employercode = 'E1' and employername = 'ACME LTD' and address1 = '1 MAIN ROAD'")), String.Join(" | ", saved))
            Assert.Contains(saved, Function(m) m.EndsWith("Employer Saved"))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    ''' <summary>The ISIN master (another program's screen) opens from its menu item with its toolbar; its list and records
    ''' come from the L&D query builder's hidden strings. Only its Close closes it, asking first, and gives the menu item back.</summary>
    <Fact>
    Public Sub IsinMasterOpensFromItsMenuItemAndCloses()
        Dim menu = LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Open(menu, "mnuLDISINMaster", shown)
            Assert.True(screen.GetType().Name = "FrmLDISINMaster" AndAlso screen.Visible AndAlso shown.Count = 0, String.Join(" | ", shown))
            Dim firms As DataTable = CType(Member(screen, "grConFirm"), DevExpress.XtraGrid.GridControl).DataSource
            Assert.Equal("1", CStr(firms.Rows(0)("acprcode")))
            Dim bar As DevExpress.XtraBars.BarManager = Member(screen, "LDBarManager")
            Assert.Equal({"New", "Edit", "Save", "View", "Report", "Refresh", "Close"}, bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Select(Function(i) i.Name).ToArray())
            Assert.False(CType(Member(menu, "mnuLDISINMaster"), DevExpress.XtraBars.BarItem).Enabled)
            ' Only its toolbar's Close closes it.
            Answering(Sub() screen.Close())
            Assert.False(screen.IsDisposed)
            Dim closing = Toolbar(bar, "Close", "Yes")
            Assert.True(screen.IsDisposed AndAlso CType(Member(menu, "mnuLDISINMaster"), DevExpress.XtraBars.BarItem).Enabled, String.Join(" | ", shown) & " || " & String.Join(" | ", closing))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    <Fact>
    Public Sub SlipBookDetailsAddsModifiesBrowsesFindsExportsAndDeletesABookForTwoFirms()
        Dim menu = LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Open(menu, "mnuSlipBookDetails", shown)
            Assert.True(screen.GetType().Name = "FrmLDSlipBookDetails" AndAlso shown.Count = 0, String.Join(" | ", shown))
            Assert.Equal("DEPOSIT BOOK", Member(screen, "CmbBookType").Text)
            Toolbar(screen, "LDBarManager", "New")
            Member(screen, "CmbFirmNumber").EditValue = "1, 2"
            Member(screen, "leexchange").EditValue = "BSE"
            Member(screen, "CmbDepository").EditValue = "N"
            Member(screen, "CmbBookType").EditValue = "BA SLIP BOOK"
            Member(screen, "cTxtBookNumber").Text = "7"
            Member(screen, "cTxtStartNumber").Text = "100"
            Member(screen, "cTxtEndNumber").Text = "120"
            Member(screen, "cTxtEntriesAllowed").Text = "5"
            Member(screen, "cTxtSlipBookUsed").Text = "25"
            ' The end number is below the start plus the slips used: the screen's own message, nothing saved.
            Assert.Contains(Toolbar(screen, "LDBarManager", "Save", "Yes", "OK"), Function(m) m.EndsWith("End Slip Number Problem"))
            Member(screen, "cTxtEndNumber").Text = "200"
            Dim saved = Toolbar(screen, "LDBarManager", "Save", "Yes", "OK")
            Assert.True(2L = CLng(Scalar("select count(*) from tblslipbook where cfirmnumber in ('1', '2') and cbooktype = 'N' and cslipbook = 'BA SLIP BOOK' and nbooknumber = 7 and nendslipnumber = 200 and cexchcode = 'BSE'")), String.Join(" | ", saved))

            Toolbar(screen, "LDBarManager", "Modify")
            Member(screen, "cTxtEndNumber").Text = "300"
            saved = Toolbar(screen, "LDBarManager", "Save", "Yes", "OK")
            Assert.True(2L = CLng(Scalar("select count(*) from tblslipbook where cslipbook = 'BA SLIP BOOK' and nendslipnumber = 300")), String.Join(" | ", saved))

            ' A second book; the first one's row in the grid finds it again (the list of its firms that the row also asks
            ' for is the hidden string table's query, which stops).
            Toolbar(screen, "LDBarManager", "New")
            Member(screen, "CmbFirmNumber").EditValue = "1"
            Member(screen, "leexchange").EditValue = "NSE"
            Member(screen, "CmbDepository").EditValue = "N"
            Member(screen, "CmbBookType").EditValue = "SPEED POST BOOK"
            Member(screen, "cTxtBookNumber").Text = "8"
            Member(screen, "cTxtStartNumber").Text = "1"
            Member(screen, "cTxtEndNumber").Text = "50"
            Member(screen, "cTxtEntriesAllowed").Text = "1"
            Member(screen, "cTxtSlipBookUsed").Text = "0"
            saved = Toolbar(screen, "LDBarManager", "Save", "Yes", "OK")
            Assert.True(1L = CLng(Scalar("select count(*) from tblslipbook where cslipbook = 'SPEED POST BOOK' and nbooknumber = 8")), String.Join(" | ", saved))
            ' The navigator's first button shows the first book.
            Dim navigator As Control = Member(screen, "dnFillDisplay")
            Dim first = navigator.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.OfType(Of Button)()).First(Function(b) b.Text = "|<")
            Answering(Sub() first.PerformClick(), "OK")
            Assert.Equal("DEPOSIT BOOK", Member(screen, "CmbBookType").Text)
            Dim books As DevExpress.XtraGrid.Views.Grid.GridView = Member(screen, "grVwSlipBookDetails")
            Answering(Sub() books.FocusedRowHandle = Enumerable.Range(1, books.RowCount - 1).First(Function(r) CStr(books.GetRowCellValue(r, "Slip Book")) = "BA SLIP BOOK"), "OK")
            Assert.Equal("7", Member(screen, "cTxtBookNumber").Text)
            Assert.Equal("300", Member(screen, "cTxtEndNumber").Text)
            Assert.Contains("BA SLIP BOOK", Toolbar(screen, "LDBarManager", "Print"))

            Dim deleted = Toolbar(screen, "LDBarManager", "Delete", "Yes", "OK")
            Assert.True(0L = CLng(Scalar("select count(*) from tblslipbook where cslipbook = 'BA SLIP BOOK'")) AndAlso 1L = CLng(Scalar("select count(*) from tblslipbook where cslipbook = 'SPEED POST BOOK'")), String.Join(" | ", deleted))
        Finally
            CloseAll(menu)
        End Try
    End Sub

    ''' <summary>A Branch login (the service's host started as BranchLoginTests starts it) lists the opening balance's
    ''' accounts through the service (the screen's query goes to the host, which runs it on the database), and the
    ''' commodity master saves and deletes an item through the service's procedure call.</summary>
    <Fact>
    Public Sub BranchLoginListsAndSavesThroughTheService()
        Dim loginType = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType")
        Using loHost = BranchLoginTests.StartedHost()
            Dim menu As WindowsApplication1.frmMenu = Nothing
            Try
                Using login As New WindowsApplication1.frmLogin()
                    Dim ok As Boolean
                    LoginTests.Answering(Sub()
                                             ok = login.OnLoginLoad()
                                             loginType.SetValue(Nothing, 1)
                                             ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                         End Sub)
                    Assert.True(ok)
                End Using
                menu = New WindowsApplication1.frmMenu()
                LoginTests.Answering(Sub() menu.Show())
                Dim screen = Open(menu, "mnuOpeningBalance", Nothing)
                Member(screen, "ChkcmbFirm").EditValue = "1"
                Member(screen, "leexchange").EditValue = "NSE"
                Member(screen, "LeBranch").EditValue = "HO"
                Dim shown = Answering(Sub() CType(Member(screen, "BtnRefresh1"), DevExpress.XtraEditors.SimpleButton).PerformClick(), "OK")
                Dim rows = CType(Member(screen, "grConOpeningBalance"), DevExpress.XtraGrid.GridControl).DataSource
                Assert.True(rows IsNot Nothing AndAlso CType(rows, DataTable).Rows.Cast(Of DataRow)().Any(Function(r) CStr(r("Account Name")) = "TERMINAL ONE"), String.Join(" | ", shown))

                screen = Open(menu, "mnuCommoditymaster", Nothing)
                Toolbar(screen, "brMainMenu", "Add")
                Member(screen, "leExchange").EditValue = "MCX"
                Member(screen, "ctxtCommodityitem").Text = "copper"
                shown = Toolbar(screen, "brMainMenu", "Save", "Yes", "OK")
                Assert.True(1L = CLng(Scalar("select count(*) from tblcommodityitem where ccommodityitem = 'COPPER'")), String.Join(" | ", shown))
                Toolbar(screen, "brMainMenu", "Browse", "COPPER")
                shown = Toolbar(screen, "brMainMenu", "Delete", "Yes", "OK")
                Assert.True(0L = CLng(Scalar("select count(*) from tblcommodityitem where ccommodityitem = 'COPPER'")), String.Join(" | ", shown))
            Finally
                If menu IsNot Nothing Then CloseAll(menu) : menu.Close()
                loginType.SetValue(Nothing, 0)
                If Not loHost.HasExited Then loHost.Kill() : loHost.WaitForExit()
            End Try
        End Using
    End Sub
End Class
