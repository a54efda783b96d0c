Imports System.Windows.Forms
Imports Xunit

' The CDSL and NSDL masters, their POA half: the charges, holiday, NBFC POA slip book,
' pledgee, POA category and POA masters and the automated e-mail screens, as frmMenu opens them for the seeded user
' after an HO login, driven through their own toolbars against the local database (db/start.sh,
' db/126_cdsl_nsdl_poa.sql). Needs an X display. The login, answering and toolbar helpers are OtherMastersTests'.
Partial Public Class CdslNsdlMastersTests
    Private Const PoaAny As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.IgnoreCase

    ''' <summary>A field or property of the screen by its name (the designers' controls are fields or WithEvents properties).</summary>
    Private Shared Function PoaMember(target As Object, name As String) As Object
        Dim p = target.GetType().GetProperty(name, PoaAny)
        If p IsNot Nothing Then Return p.GetValue(target)
        Dim t = target.GetType()
        While t IsNot Nothing
            Dim f = t.GetField(name, PoaAny Or Reflection.BindingFlags.DeclaredOnly)
            If f IsNot Nothing Then Return f.GetValue(target)
            t = t.BaseType
        End While
        Throw New MissingMemberException(target.GetType().Name, name)
    End Function

    ''' <summary>Clicks the menu item as the user does; gives the screen it opened (the newest child of that type) and what it showed.</summary>
    Private Shared Function PoaOpened(menu As WindowsApplication1.frmMenu, item As String, screenName As String, ByRef shown As List(Of String)) As Form
        Dim button As DevExpress.XtraBars.BarItem = PoaMember(menu, item)
        shown = OtherMastersTests.Doing(Sub() button.PerformClick(), DialogResult.OK)
        Return menu.MdiChildren.LastOrDefault(Function(f) f.GetType().Name = screenName AndAlso Not f.IsDisposed)
    End Function

    ''' <summary>Closes the screens a test left open and gives their menu items back, so the next test opens them afresh.</summary>
    Private Shared Sub PoaLeave(menu As WindowsApplication1.frmMenu, ParamArray items As String())
        For Each f In menu.MdiChildren
            f.Dispose()
        Next
        For Each item In items
            CType(PoaMember(menu, item), DevExpress.XtraBars.BarItem).Enabled = True
        Next
    End Sub

    ''' <summary>Runs the action and answers each window it shows as the user does: a message box with the button named
    ''' reply (OK where it has none), the browse window by double-clicking the first row holding reply; gives each
    ''' window's caption and text (the browse window's with the value it picked, the spreadsheet's with its cells).</summary>
    Private Shared Function PoaReplying(reply As String, action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 250}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                   If LoginTests.StoppingThumbnails(f) Then Continue For
                                   If TypeOf f Is WindowsApplication1.FrmCommonBrowse Then
                                       Dim grid As DevExpress.XtraGrid.GridControl = f.Controls.Find("grconBrowse", True).Single()
                                       Dim view = CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                                       Dim row = Enumerable.Range(0, view.RowCount).Where(Function(r) view.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Any(Function(c) CStr(view.GetRowCellValue(r, c)) = reply)).DefaultIfEmpty(-1).First()
                                       shown.Add(f.Text & If(row < 0, "", ": " & reply))
                                       If row < 0 Then f.Close() : Continue For
                                       view.FocusedRowHandle = row
                                       GetType(Control).GetMethod("OnDoubleClick", PoaAny).Invoke(grid.Controls.OfType(Of DataGridView)().Single(), {EventArgs.Empty})
                                       Continue For
                                   End If
                                   If f.GetType().Name = "FrmSpreadSheet" Then
                                       Dim sheet As DevExpress.Spreadsheet.Worksheet = CType(PoaMember(f, "SpreadsheetCtrl"), DevExpress.XtraSpreadsheet.SpreadsheetControl).ActiveWorksheet
                                       shown.Add(f.Text & ": " & String.Join("|", From r In Enumerable.Range(1, 20) From c In "ABCDEFGH" Select CStr(sheet.Cells(c & r).Value)))
                                       f.Close()
                                       Continue For
                                   End If
                                   Dim text = f.GetType().GetField("msgbox_text", PoaAny)?.GetValue(f)
                                   shown.Add(f.Text & ": " & CStr(text))
                                   Dim buttons = f.Controls.OfType(Of Button)().ToList()
                                   Dim pick = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = reply), buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK"))
                                   If pick IsNot Nothing Then pick.PerformClick() Else f.Close()
                               Next
                           End Sub
        t.Start()
        Try
            action()
            Application.DoEvents()
        Finally
            t.Stop()
        End Try
        Return shown
    End Function

    ''' <summary>Clicks the screen's toolbar button of that name (the screens built on FrmLdBase have it on their menu bar).</summary>
    Private Shared Function PoaClick(screen As Form, button As String, Optional reply As String = "OK") As List(Of String)
        Dim item = PoaItem(screen, button)
        Assert.True(item.Enabled, button & " is disabled")
        Return PoaReplying(reply, Sub() item.PerformClick())
    End Function

    ''' <summary>The screen's toolbar button of that name.</summary>
    Private Shared Function PoaItem(screen As Form, button As String) As DevExpress.XtraBars.BarItem
        Dim holder As Object = If(screen.GetType().GetProperty("mnuBarAutomate", PoaAny) IsNot Nothing, PoaMember(screen, "mnuBarAutomate"), screen)
        Dim bar = CType(holder.GetType().GetProperties(PoaAny).First(Function(p) p.PropertyType Is GetType(DevExpress.XtraBars.BarManager)).GetValue(holder), DevExpress.XtraBars.BarManager)
        Return bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().First(Function(i) i.Name = button)
    End Function

    ''' <summary>The rows the query gives, read as the program reads its tables.</summary>
    Private Shared Function PoaRows(sql As String) As DataTable
        Return OtherMastersTests.Rows(sql)
    End Function

    ''' <summary>Each menu item of the CDSL and NSDL masters' POA half opens its screen for the seeded user, with no message on the way, and
    ''' leaves the item disabled while the screen is open.</summary>
    <Theory>
    <InlineData("mnuCDSLCharges", "frmCDSLCharges")>
    <InlineData("mnunsdlcharges", "FrmNSDLCharges")>
    <InlineData("mnuLDHolidayMaster", "frmHolidayMaster")>
    <InlineData("mnuCDSLHolidayMaster", "frmHolidayMaster")>
    <InlineData("mnuNSDLHolidayMaster", "frmHolidayMaster")>
    <InlineData("mnuldNbfcPoaslipmast", "frmldNbfcPoaslipbook")>
    <InlineData("mnuLDPledgeeMast", "frmLDPledgeeMaster")>
    <InlineData("mnuLdPoaCategoryMaster", "FrmLdPOACategory")>
    <InlineData("cdslpoa", "frmMasterPOA")>
    <InlineData("nsdlpoa", "frmNSDLPOAmaster")>
    Public Sub PoaMenuItemOpensItsScreen(item As String, screenName As String)
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, item, screenName, shown)
            Assert.True(screen IsNot Nothing AndAlso screen.Visible, String.Join(" | ", shown))
            Assert.True(shown.Count = 0, String.Join(" | ", shown))
            Assert.False(CType(PoaMember(menu, item), DevExpress.XtraBars.BarItem).Enabled)
        Finally
            PoaLeave(menu, item)
        End Try
    End Sub

    ''' <summary>The CDSL and NSDL automated e-mail items open FrmCDSLAutoEmailFax (the L&D automated e-mail screen for the
    ''' depository), named for its depository; its records' query is the hidden string table's (getLDAutomateEmail), so the
    ''' program says so once; closing it gives the item back.</summary>
    <Theory>
    <InlineData("mnuCDSLAutomateEmail", "CDSL Automate Email")>
    <InlineData("mnuNSDLAutomateEmail", "NSDL Automate Email")>
    Public Sub AutomateEmailItemsOpenTheDepositorysAutomatedEmailScreen(item As String, caption As String)
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, item, "FrmCDSLAutoEmailFax", shown)
            Assert.True(screen IsNot Nothing AndAlso screen.Visible, String.Join(" | ", shown))
            Assert.Equal(caption, screen.Text)
            Assert.False(CType(PoaMember(menu, item), DevExpress.XtraBars.BarItem).Enabled)
            PoaReplying("OK", Sub() screen.Close())
            Assert.True(CType(PoaMember(menu, item), DevExpress.XtraBars.BarItem).Enabled)
        Finally
            PoaLeave(menu, item)
        End Try
    End Sub

    ''' <summary>The POA category master through its toolbar: add a category for two firms and save, find it with Browse,
    ''' change its name and save, delete it from its firms.</summary>
    <Fact>
    Public Sub PoaCategoryMasterAddsFindsChangesAndDeletesACategory()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuLdPoaCategoryMaster", "FrmLdPOACategory", shown)
            PoaClick(screen, "Add")
            PoaMember(screen, "chkCboEditFirmNo").EditValue = "1, 2"
            PoaMember(screen, "ctxtCategoryCode").Text = "PC1"
            PoaMember(screen, "ctxtCategoryName").Text = "Margin pledge"
            PoaMember(screen, "dtxtMaxPoaBenefit").Text = "250000"
            Assert.Contains(PoaClick(screen, "Save", "Yes"), Function(m) m.EndsWith("Saved Successfully."))
            Assert.Equal({"1|Margin pledge|250000.00", "2|Margin pledge|250000.00"},
                         PoaRows("select cfirmnumber, ccategoryname, nmaxpoabenefit from ldbo.tblpoacategory where ccategorycode = 'PC1' order by cfirmnumber").Rows.Cast(Of DataRow)().Select(Function(r) $"{r(0)}|{r(1)}|{r(2)}"))

            PoaMember(screen, "ctxtCategoryName").Text = ""
            Assert.Contains(PoaClick(screen, "Browse", "PC1"), Function(m) m.EndsWith(": PC1"))
            Assert.Equal("Margin pledge", PoaMember(screen, "ctxtCategoryName").Text)

            PoaClick(screen, "Edit")
            PoaMember(screen, "ctxtCategoryName").Text = "Margin pledge POA"
            Assert.Contains(PoaClick(screen, "Save", "Yes"), Function(m) m.EndsWith("Updated Successfully."))
            Assert.Equal(2, PoaRows("select 1 from ldbo.tblpoacategory where ccategorycode = 'PC1' and ccategoryname = 'Margin pledge POA'").Rows.Count)

            Assert.Contains(PoaClick(screen, "Delete", "Yes"), Function(m) m.EndsWith("Deleted Successfully."))
            Assert.Equal(0, PoaRows("select 1 from ldbo.tblpoacategory where ccategorycode = 'PC1'").Rows.Count)
        Finally
            PoaLeave(menu, "mnuLdPoaCategoryMaster")
        End Try
    End Sub

    ''' <summary>The L&D holiday master through its toolbar: a holiday without its firm gets the screen's own message; with
    ''' two firms it saves, Browse finds it, Edit changes its description, Delete removes it from its firms.</summary>
    <Fact>
    Public Sub LdHolidayMasterAddsFindsChangesAndDeletesAHoliday()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuLDHolidayMaster", "frmHolidayMaster", shown)
            Assert.Equal("LD Holiday Master", screen.Text)
            ' The seeded holiday is shown.
            Assert.Equal("Republic Day", PoaMember(screen, "ctxtDescription").Text)

            PoaClick(screen, "Add")
            PoaMember(screen, "ddpHolidayDate").EditValue = New Date(2026, 8, 15)
            PoaMember(screen, "ctxtDescription").Text = "Independence Day"
            PoaMember(screen, "leHolidayMarket").EditValue = 1
            Assert.Contains("ZENSATRO - LD Holiday Master: Firm number not be left blank", PoaClick(screen, "Save", "Yes"))
            PoaMember(screen, "ccboFirmnumber").EditValue = "1, 2"
            Assert.Contains("ZENSATRO - LD Holiday Master: Holiday Saved Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal({"1|Independence Day|1", "2|Independence Day|1"},
                         PoaRows("select cfirmnumber, cdescription, nsegment from ldbo.tblholidaymaster where dholiday = date '2026-08-15' order by cfirmnumber").Rows.Cast(Of DataRow)().Select(Function(r) $"{r(0)}|{r(1)}|{r(2)}"))

            Assert.Contains(PoaClick(screen, "Browse", "Republic Day"), Function(m) m.EndsWith(": Republic Day"))
            Assert.Equal("Republic Day", PoaMember(screen, "ctxtDescription").Text)
            Assert.Contains(PoaClick(screen, "Browse", "Independence Day"), Function(m) m.EndsWith(": Independence Day"))
            Assert.Equal("Independence Day", PoaMember(screen, "ctxtDescription").Text)
            ' The firm of the row picked is ticked.
            Assert.Equal("1", CStr(PoaMember(screen, "ccboFirmnumber").EditValue))

            PoaClick(screen, "Edit")
            PoaMember(screen, "ctxtDescription").Text = "Independence Day holiday"
            Assert.Contains("ZENSATRO - LD Holiday Master: Holiday Updated Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal(1, PoaRows("select 1 from ldbo.tblholidaymaster where dholiday = date '2026-08-15' and cdescription = 'Independence Day holiday' and cfirmnumber = '1'").Rows.Count)

            ' Delete removes the holiday of the firm shown.
            Dim firm = CStr(PoaMember(screen, "ccboFirmnumber").EditValue)
            Assert.Equal("15/08/2026", CDate(PoaMember(screen, "ddpHolidayDate").EditValue).ToString("dd/MM/yyyy"))
            Assert.Contains("ZENSATRO - LD Holiday Master: Holiday Deleted Successfully", PoaClick(screen, "Delete", "Yes"))
            Assert.Equal(1, PoaRows("select 1 from ldbo.tblholidaymaster where dholiday = date '2026-08-15'").Rows.Count)
            Assert.Equal(0, PoaRows($"select 1 from ldbo.tblholidaymaster where dholiday = date '2026-08-15' and cfirmnumber = '{firm}'").Rows.Count)
        Finally
            PoaLeave(menu, "mnuLDHolidayMaster")
            PoaRows("delete from ldbo.tblholidaymaster where dholiday = date '2026-08-15'")
        End Try
    End Sub

    ''' <summary>The CDSL holiday master keeps the date typed into its date box (dd/MM/yyyy) for the DP ticked.</summary>
    <Fact>
    Public Sub CdslHolidayMasterSavesATypedDate()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuCDSLHolidayMaster", "frmHolidayMaster", shown)
            PoaClick(screen, "Add")
            PoaMember(screen, "ccboFirmnumber").EditValue = "1"
            PoaMember(screen, "ddpHolidayDate").Text = "14/11/2026"
            PoaMember(screen, "ctxtDescription").Text = "Children Day"
            Assert.Contains("ZENSATRO - CDSL Holiday Master: Holiday Saved Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal(1, PoaRows("select 1 from dpcdsl.tblholiday where dholidaydate = date '2026-11-14' and nfirmnumber = 1").Rows.Count)
        Finally
            PoaLeave(menu, "mnuCDSLHolidayMaster")
            PoaRows("delete from dpcdsl.tblholiday where dholidaydate = date '2026-11-14'")
        End Try
    End Sub

    ''' <summary>The NSDL POA master through its toolbar: add a POA id for the DP and save, find it with Browse, change
    ''' its name, delete it.</summary>
    <Fact>
    Public Sub NsdlPoaMasterAddsFindsChangesAndDeletesAPoaId()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "nsdlpoa", "frmNSDLPOAmaster", shown)
            PoaClick(screen, "Add")
            PoaMember(screen, "leDPID").EditValue = "IN300000"
            PoaMember(screen, "ctxtPOAID").Text = "POA2601"
            PoaMember(screen, "cmbStatus").Text = "ACTIVE"
            PoaMember(screen, "cmbPOAIDtype").Text = "CORPORATE"
            PoaMember(screen, "ctxtDescription").Text = "Sharma Finance POA"
            PoaMember(screen, "ctxtShortname").Text = "SHARMA"
            PoaMember(screen, "dactivedate").EditValue = New Date(2026, 4, 1)
            PoaMember(screen, "dDeactivationdate").EditValue = New Date(2031, 3, 31)
            PoaMember(screen, "nctxtTotalSign").Text = "2"
            PoaMember(screen, "nctxtMinSign").Text = "1"
            Assert.Contains("ZENSATRO - NSDL POA master: Record Saved Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal("A|C|Sharma Finance POA|2|1|2026-04-01",
                         PoaRows("select cpoastatus, cpoaidtype, cpoaname, ntotalnoofsign, nminnoofsign, to_char(dactivationdate, 'YYYY-MM-DD') from tblnsdlpoa where cdpid = 'IN300000' and cpoaid = 'POA2601'").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).Single())

            PoaMember(screen, "ctxtDescription").Text = ""
            Assert.Contains(PoaClick(screen, "Browse", "POA2601"), Function(m) m.EndsWith(": POA2601"))
            Assert.Equal("Sharma Finance POA", PoaMember(screen, "ctxtDescription").Text, ignoreCase:=True)

            PoaClick(screen, "Edit")
            PoaMember(screen, "ctxtDescription").Text = "Sharma Finance Ltd POA"
            Assert.Contains("ZENSATRO - NSDL POA master: Record Updated Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal(1, PoaRows("select 1 from tblnsdlpoa where cpoaid = 'POA2601' and cpoaname = 'Sharma Finance Ltd POA'").Rows.Count)

            ' After a save the screen shows the POA id saved; the user finds it again to delete it.
            Assert.Equal("POA2601", PoaMember(screen, "ctxtPOAID").Text)
            PoaClick(screen, "Browse", "POA2601")
            Assert.Contains("ZENSATRO - NSDL POA master: Record Deleted Successfully", PoaClick(screen, "Delete", "Yes"))
            Assert.Equal(1, PoaRows("select 1 from tblnsdlpoa where cpoaid = 'POA0001'").Rows.Count)
            Assert.Equal(0, PoaRows("select 1 from tblnsdlpoa where cpoaid = 'POA2601'").Rows.Count)
        Finally
            PoaLeave(menu, "nsdlpoa")
        End Try
    End Sub

    ''' <summary>The NBFC POA slip book through its toolbar: a book of the NBFC client for two firms saves, Browse finds it,
    ''' Edit changes its entries allowed, Delete removes it.</summary>
    <Fact>
    Public Sub NbfcPoaSlipBookAddsFindsChangesAndDeletesABook()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuldNbfcPoaslipmast", "frmldNbfcPoaslipbook", shown)
            PoaClick(screen, "Add")
            PoaMember(screen, "ccboFirmnumber").EditValue = "1, 2"
            PoaMember(screen, "ctxtClientCode").Text = "2601"
            PoaMember(screen, "leDepository").EditValue = "CDSL"
            PoaMember(screen, "ctxtBookNo").Text = "7"
            PoaMember(screen, "ctxtStartCheque").Text = "101"
            PoaMember(screen, "ctxtEndCheque").Text = "150"
            PoaMember(screen, "ctxtEntriesAllowed").Text = "5"
            Assert.Contains(PoaClick(screen, "Save", "Yes"), Function(m) m.EndsWith("Slip Book Saved Successfully"))
            Assert.Equal({"1|CDSL|101|150|50", "2|CDSL|101|150|50"},
                         PoaRows("select cfirmnumber, cdepository, nstartchequeno, nendchequeno, ntotalpages from ldbo.tblnbfcpoaslipbook where cclientcode = '2601' and nbooknumber = 7 order by cfirmnumber").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))

            Assert.Contains(PoaClick(screen, "Browse", "2601"), Function(m) m.EndsWith(": 2601"))
            Assert.Equal("7", PoaMember(screen, "ctxtBookNo").Text)

            PoaClick(screen, "Edit")
            PoaMember(screen, "ctxtEntriesAllowed").Text = "9"
            Assert.Contains(PoaClick(screen, "Save", "Yes"), Function(m) m.EndsWith("Slip Book Updated Successfully"))
            ' The book of the firm shown changes.
            Assert.Equal({"1|9", "2|5"}, PoaRows("select cfirmnumber, nentriesallowed from ldbo.tblnbfcpoaslipbook where cclientcode = '2601' order by cfirmnumber").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))

            ' Delete removes the book of the firm shown.
            Assert.Contains(PoaClick(screen, "Delete", "Yes"), Function(m) m.EndsWith("Slip Book Deleted Successfully"))
            Assert.Equal({"2"}, PoaRows("select cfirmnumber from ldbo.tblnbfcpoaslipbook where cclientcode = '2601'").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        Finally
            PoaLeave(menu, "mnuldNbfcPoaslipmast")
            PoaRows("delete from ldbo.tblnbfcpoaslipbook where cclientcode = '2601'")
        End Try
    End Sub

    ''' <summary>The NBFC POA slip book's navigator lists the books in the grid's order, so Next after a clicked grid row
    ''' shows the grid's next book; and once the last book is deleted the grid lists none.</summary>
    <Fact>
    Public Sub NbfcPoaSlipBookNavigatorFollowsTheGridAndTheGridEmptiesAfterTheLastDelete()
        Dim menu = OtherMastersTests.LoggedInMenu()
        ' Stored out of the grid's order: book 9 before book 8.
        PoaRows("insert into ldbo.tblnbfcpoaslipbook values ('1', 2026, '2601', 'CDSL', 9, 201, 250, 5, 50), ('1', 2026, '2601', 'CDSL', 8, 101, 150, 5, 50)")
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuldNbfcPoaslipmast", "frmldNbfcPoaslipbook", shown)
            Dim books As DevExpress.XtraGrid.Views.Grid.GridView = PoaMember(screen, "grvwBookDetails")
            Dim navigator As DevExpress.XtraEditors.DataNavigator = PoaMember(screen, "dnFillDisplay")
            Dim clickRow = Sub(row As Integer)
                               books.FocusedRowHandle = row
                               PoaReplying("OK", Sub() screen.GetType().GetMethod("grvwBookDetails_RowCellClick", PoaAny).Invoke(screen, {books, Nothing}))
                           End Sub
            Assert.Equal({"8", "9"}, Enumerable.Range(0, books.RowCount).Select(Function(r) CStr(books.GetRowCellValue(r, "Book No"))))
            clickRow(0)
            Assert.Equal("8", PoaMember(screen, "ctxtBookNo").Text)
            PoaReplying("OK", Sub() navigator.Buttons.DoClick(navigator.Buttons.Next))
            Assert.Equal("9", PoaMember(screen, "ctxtBookNo").Text)

            Assert.Contains(PoaClick(screen, "Delete", "Yes"), Function(m) m.EndsWith("Slip Book Deleted Successfully"))
            clickRow(0)
            Assert.Equal("8", PoaMember(screen, "ctxtBookNo").Text)
            Assert.Contains(PoaClick(screen, "Delete", "Yes"), Function(m) m.EndsWith("Slip Book Deleted Successfully"))
            Assert.Equal(0, PoaRows("select 1 from ldbo.tblnbfcpoaslipbook where cclientcode = '2601'").Rows.Count)
            Assert.Equal(0, books.RowCount)
        Finally
            PoaLeave(menu, "mnuldNbfcPoaslipmast")
            PoaRows("delete from ldbo.tblnbfcpoaslipbook where cclientcode = '2601'")
        End Try
    End Sub

    ''' <summary>On a Branch login the NSDL POA master adds, finds and deletes a POA id through the service's host.</summary>
    <Fact>
    Public Sub NsdlPoaMasterSavesFindsAndDeletesThroughTheServiceOnABranchLogin()
        Using host = BranchLoginTests.StartedHost()
            Dim menu As WindowsApplication1.frmMenu = Nothing
            Try
                menu = OtherMastersTests.LoggedInMenu(branch:=True)
                Dim shown As List(Of String) = Nothing
                Dim screen = PoaOpened(menu, "nsdlpoa", "frmNSDLPOAmaster", shown)
                Assert.True(screen IsNot Nothing AndAlso shown.Count = 0, String.Join(" | ", shown))
                Assert.Equal("POA0001", PoaMember(screen, "ctxtPOAID").Text)
                PoaClick(screen, "Add")
                PoaMember(screen, "leDPID").EditValue = "IN300000"
                PoaMember(screen, "ctxtPOAID").Text = "POA2602"
                PoaMember(screen, "cmbStatus").Text = "ACTIVE"
                PoaMember(screen, "cmbPOAIDtype").Text = "INDIVIDUAL"
                PoaMember(screen, "ctxtDescription").Text = "Branch POA"
                PoaMember(screen, "dactivedate").EditValue = New Date(2026, 4, 1)
                PoaMember(screen, "dDeactivationdate").EditValue = New Date(2031, 3, 31)
                Assert.Contains("ZENSATRO - NSDL POA master: Record Saved Successfully", PoaClick(screen, "Save", "Yes"))
                Assert.Equal("Branch POA", CStr(PoaRows("select cpoaname from tblnsdlpoa where cpoaid = 'POA2602'").Rows(0)(0)))
                Assert.Contains(PoaClick(screen, "Browse", "POA2602"), Function(m) m.EndsWith(": POA2602"))
                Assert.Equal("Branch POA", PoaMember(screen, "ctxtDescription").Text, ignoreCase:=True)
                Assert.Contains("ZENSATRO - NSDL POA master: Record Deleted Successfully", PoaClick(screen, "Delete", "Yes"))
                Assert.Equal(0, PoaRows("select 1 from tblnsdlpoa where cpoaid = 'POA2602'").Rows.Count)
            Finally
                GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If menu IsNot Nothing Then PoaLeave(menu, "nsdlpoa")
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>The CDSL charges through their toolbar: add a fee structure for the DP with its fee codes' amounts and save
    ''' (its rows go to the procedure as a file in the CDSL output folder, which the login takes from the cdslOutput
    ''' variable), find it with Browse, change its description, delete it.</summary>
    <Fact>
    Public Sub CdslChargesAddFindChangeAndDeleteAFeeStructure()
        Dim folder = Environment.GetEnvironmentVariable("cdslOutput")
        Environment.SetEnvironmentVariable("cdslOutput", "/tmp/ccm/utl_file")
        IO.Directory.CreateDirectory("/tmp/ccm/utl_file/cdsloutput")
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuCDSLCharges", "frmCDSLCharges", shown)
            Assert.Equal("STD", PoaMember(screen, "ctxtMainCode").Text)

            PoaClick(screen, "Add")
            Assert.Equal("12345678", PoaMember(screen, "leDP").Text)
            PoaMember(screen, "ctxtMainCode").Text = "GOLD"
            PoaMember(screen, "ctxtDesc").Text = "Gold plan"
            Dim amc As DevExpress.XtraEditors.LookUpEdit = PoaMember(screen, "leAMC")
            amc.EditValue = "Quarterly"
            PoaReplying("OK", Sub() screen.GetType().GetMethod("leAMC_Validating", PoaAny).Invoke(screen, {amc, New System.ComponentModel.CancelEventArgs()}))
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = PoaMember(screen, "grvwCharges")
            Assert.Equal(2, grid.RowCount)
            grid.SetRowCellValue(0, "FixedAmt", "300")
            grid.SetRowCellValue(1, "FixedAmt", "15")
            grid.SetRowCellValue(1, "MinAmt", "10")
            Assert.Contains("ZENSATRO - CDSL Charges Master: Fees Saved Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal({"1|Gold plan|6|300", "2|Gold plan|6|15"},
                         PoaRows("select nfeescode, cfeesdescription, namccode, nfixedamount from dpcdsl.tblclfees where cfeesmaincode = 'GOLD' order by nfeescode").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))

            PoaMember(screen, "ctxtDesc").Text = ""
            Assert.Contains(PoaClick(screen, "Browse", "GOLD"), Function(m) m.EndsWith(": GOLD"))
            Assert.Equal("Gold plan", PoaMember(screen, "ctxtDesc").Text)

            PoaClick(screen, "Edit")
            PoaMember(screen, "ctxtDesc").Text = "Gold plan 2026"
            Assert.Contains("ZENSATRO - CDSL Charges Master: Fees Updated Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal({"1|Gold plan 2026|300", "2|Gold plan 2026|15"},
                         PoaRows("select nfeescode, cfeesdescription, nfixedamount from dpcdsl.tblclfees where cfeesmaincode = 'GOLD' order by nfeescode").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)))

            Assert.Contains("ZENSATRO - CDSL Charges Master: Fees Deleted Successfully", PoaClick(screen, "Delete", "Yes"))
            Assert.Equal(0, PoaRows("select 1 from dpcdsl.tblclfees where cfeesmaincode = 'GOLD'").Rows.Count)
        Finally
            PoaLeave(menu, "mnuCDSLCharges")
            Environment.SetEnvironmentVariable("cdslOutput", folder)
        End Try
    End Sub

    ''' <summary>The CDSL and NSDL holiday masters (the same screen from their items): a holiday for the firm saves as its
    ''' participant's, Browse finds it by its DP id, Edit changes it, Delete removes it.</summary>
    <Theory>
    <InlineData("mnuCDSLHolidayMaster", "CDSL Holiday Master", "dpcdsl")>
    <InlineData("mnuNSDLHolidayMaster", "NSDL Holiday Master", "dpnsdl")>
    Public Sub DepositoryHolidayMasterAddsFindsAndDeletesAHoliday(item As String, caption As String, schema As String)
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, item, "frmHolidayMaster", shown)
            Assert.Equal(caption, screen.Text)
            PoaClick(screen, "Add")
            PoaMember(screen, "ccboFirmnumber").EditValue = "1"
            PoaMember(screen, "ddpHolidayDate").EditValue = New Date(2026, 10, 2)
            PoaMember(screen, "ctxtDescription").Text = "Gandhi Jayanti"
            Assert.Contains($"ZENSATRO - {caption}: Holiday Saved Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal("Gandhi Jayanti|CCMADMIN", PoaRows($"select cholidaydescription, coperator from {schema}.tblholiday where dholidaydate = date '2026-10-02' and nfirmnumber = 1").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).Single())

            Assert.Contains(PoaClick(screen, "Browse", "Gandhi Jayanti"), Function(m) m.EndsWith(": Gandhi Jayanti"))
            Assert.Equal("Gandhi Jayanti", PoaMember(screen, "ctxtDescription").Text)
            ' Edit keeps the DP id that the record shows in the firm box, hidden since the save.
            PoaClick(screen, "Edit")
            PoaMember(screen, "ctxtDescription").Text = "Bapu Jayanti"
            Assert.Contains($"ZENSATRO - {caption}: Holiday Updated Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal(1, PoaRows($"select 1 from {schema}.tblholiday where dholidaydate = date '2026-10-02' and cholidaydescription = 'Bapu Jayanti'").Rows.Count)
            Assert.Contains($"ZENSATRO - {caption}: Holiday Deleted Successfully", PoaClick(screen, "Delete", "Yes"))
            Assert.Equal(0, PoaRows($"select 1 from {schema}.tblholiday where dholidaydate = date '2026-10-02'").Rows.Count)
        Finally
            PoaLeave(menu, item)
            PoaRows($"delete from {schema}.tblholiday where dholidaydate = date '2026-10-02'")
        End Try
    End Sub

    ''' <summary>The CDSL POA master opens on the DP's first master POA, finds it again with Browse and exports the list.</summary>
    <Fact>
    Public Sub CdslPoaMasterShowsAndFindsAMasterPoa()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "cdslpoa", "frmMasterPOA", shown)
            Assert.True(shown.Count = 0, String.Join(" | ", shown))
            Assert.Equal("2201000000000001", PoaMember(screen, "ctxtMasterPOAID").Text)
            Assert.Equal("SHARMA FINANCE LTD", PoaMember(screen, "ctxtFirstName").Text)
            PoaMember(screen, "ctxtFirstName").Text = ""
            Assert.Contains(PoaClick(screen, "Browse", "2201000000000001"), Function(m) m.EndsWith(": 2201000000000001"))
            Assert.Equal("SHARMA FINANCE LTD", PoaMember(screen, "ctxtFirstName").Text)
            Assert.Equal("MUMBAI", PoaMember(screen, "ctxtCity").Text)
            ' Excel lists the master POAs in the spreadsheet window.
            Assert.Contains(PoaClick(screen, "Excel"), Function(m) m.Contains("2201000000000001|12345678|SHARMA FINANCE LTD|REF2601"))
        Finally
            PoaLeave(menu, "cdslpoa")
        End Try
    End Sub

    ''' <summary>Clicks into an editor's box, types the text and leaves the box with Tab.</summary>
    Private Shared Sub LeaveTyped(box As DevExpress.XtraEditors.TextEdit, text As String)
        OtherMastersTests.ClickIn(box.MaskBox)
        box.MaskBox.Text = text
        GetType(Control).GetMethod("ProcessDialogKey", PoaAny).Invoke(box.MaskBox, {Keys.Tab})
    End Sub

    ''' <summary>The CDSL POA master's unique reference, left with Tab, is copied into the master POA id (its LostFocus, raised once).</summary>
    <Fact>
    Public Sub CdslPoaMasterCopiesTheUniqueReferenceAsItIsLeft()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "cdslpoa", "frmMasterPOA", shown)
            PoaClick(screen, "Add")
            Dim reference As DevExpress.XtraEditors.TextEdit = PoaMember(screen, "ctxtUniqueRef")
            Dim lost = 0
            AddHandler reference.LostFocus, Sub() lost += 1
            LeaveTyped(reference, "2201000000000003")
            Assert.Equal("2201000000000003", PoaMember(screen, "ctxtMasterPOAID").Text)
            Assert.Equal(1, lost)
        Finally
            PoaLeave(menu, "cdslpoa")
        End Try
    End Sub

    ''' <summary>Opens the look-up's list with its button and clicks the row that shows the text.</summary>
    Private Shared Sub PoaPick(box As DevExpress.XtraEditors.LookUpEdit, shown As String)
        GetType(Control).GetMethod("OnClick", PoaAny).Invoke(box.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.OfType(Of Button)()).Single(), {EventArgs.Empty})
        Dim list As DataGridView = GetType(DevExpress.XtraEditors.LookUpEditBase).GetField("_list", PoaAny).GetValue(box)
        Dim row = list.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = shown)
        GetType(DataGridView).GetMethod("OnCellClick", PoaAny).Invoke(list, {New DataGridViewCellEventArgs(0, row.Index)})
    End Sub

    ''' <summary>The CDSL POA master through its toolbar: add a DP's master POA (Add's default status and sub-status kept) and save (its signatory, signature and
    ''' clearing member files go by FTP to the import folder, PK_POAASSIGNMENT.SP_POAASSIGNMENT keeps it), find it with
    ''' Browse, change its city and status (the sub-status picked is the one shown), Escape an Edit (the first master POA is
    ''' shown again), delete it (Delete, then Save).</summary>
    <Fact>
    Public Sub CdslPoaMasterAddsFindsChangesAndDeletesAMasterPoa()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim menu = OtherMastersTests.LoggedInMenu()
            Try
                ' An authorised signatory of REF2601's DP, as the depository's data gives it.
                PoaRows("insert into tblcdslpoaasnames values (12345678, 1, 'A11 SIGNATORY')")
                Dim shown As List(Of String) = Nothing
                Dim screen = PoaOpened(menu, "cdslpoa", "frmMasterPOA", shown)
                ' The second tab lists the DP's signatory and REF2601's stored signature (db/152) under their headers.
                Assert.Equal({"No.=1|Authorised Signatory=A11 SIGNATORY", "Int.Ref=REF2601|Master POA ID=2201000000000001|Sign Number=1|Status=Setup|Scan=1"},
                             From n In {"grVwAuthSign", "grVWNumofSignatures"} Let v = CType(PoaMember(screen, n), DevExpress.XtraGrid.Views.Grid.GridView) From r In Enumerable.Range(0, v.RowCount)
                             Select String.Join("|", From c In v.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)() Select c.Caption & "=" & Convert.ToString(v.GetRowCellValue(r, c))))
                ' Ctrl+A typed in a screen opened in front of it (the courier master's code box) adds there alone.
                Dim courier = PoaOpened(menu, "mnuCDSLCourierMaster", "FrmCDSLCourierMaster", shown)
                Dim code = CType(PoaMember(courier, "ctxtCode"), Control).Controls(0)
                code.Focus()
                GetType(Control).GetMethod("ProcessCmdKey", PoaAny).Invoke(code, {Message.Create(code.Handle, &H100, CType(Keys.A, IntPtr), IntPtr.Zero), Keys.Control Or Keys.A})
                Assert.Equal({True, False}, From f In {courier, screen} Select PoaItem(f, "Save").Enabled)
                ' Alt+M there opens the main window's Master menu.
                GetType(Control).GetMethod("ProcessCmdKey", PoaAny).Invoke(code, {Message.Create(code.Handle, &H104, CType(Keys.M, IntPtr), IntPtr.Zero), Keys.Alt Or Keys.M})
                Dim master = CType(menu.MainMenuStrip.Items("Master"), ToolStripMenuItem)
                Assert.True(master.DropDown.Visible)
                master.HideDropDown()
                ' The courier's Save, No, clears the courier and leaves the POA master's fields.
                PoaMember(courier, "ctxtCode").Text = "CR9"
                PoaClick(courier, "Save", "No")
                Assert.Equal("|SHARMA FINANCE LTD", PoaMember(courier, "ctxtCode").Text & "|" & PoaMember(screen, "ctxtFirstName").Text)
                courier.Dispose()
                Dim kept = "select concat_ws('|', ccity, (select string_agg(casname, ',') from tblcdslpoaasnames), (select string_agg(concat_ws('|', cmasterpoaid, nsignaturenumber, cstatusflag, length(pscannedimage)), ',') from tblcdslpoamultiplesigns where cmasterpoaid like '220100000000000_')) from tblcdslmasterpoa where cmasterpoaid = '2201000000000001'"
                PoaClick(screen, "Add")
                LeaveTyped(PoaMember(screen, "ctxtUniqueRef"), "2201000000000002")
                ' The look-ups list their names; the statement, status and sub-status keep the Monthly, Individual and
                ' Individual-Resident that Add shows.
                For Each pick In {("leDP", "12345678"), ("leOccupation", "BUSINESS"), ("leStatename", "KARNATAKA"), ("leTitle", "MS")}
                    PoaPick(PoaMember(screen, pick.Item1), pick.Item2)
                Next
                PoaMember(screen, "ctxtFirstName").Text = "GUPTA CAPITAL LTD"
                PoaMember(screen, "ctxtPANNumber").Text = "AAACG1234K"
                PoaMember(screen, "ctxtAddress1").Text = "2 MG Road"
                PoaMember(screen, "ctxtCity").Text = "BENGALURU"
                PoaMember(screen, "ctxtCountry").Text = "INDIA"
                PoaMember(screen, "ctxtPinCode").Text = "560001"
                PoaMember(screen, "cmbMappingFlag").Text = "2-Unmap CM Accounts"
                Assert.Contains(PoaClick(screen, "Save", "Yes"), Function(m) m.EndsWith(": Record Saved Successfully"))
                Assert.Equal(3, ftp.Received.Count)
                ' The added POA takes none of REF2601's signatures, which stay with their picture.
                Assert.Equal("MUMBAI|A11 SIGNATORY|2201000000000001|1|S|62", CStr(PoaRows(kept).Rows(0)(0)))
                Assert.Equal("12345678|GUPTA CAPITAL LTD|BENGALURU|KARNATAKA|1|1|1|MS|2|S",
                             PoaRows("select ndpid, caccountname, ccity, cstate, ncustomerstatuscode, ncustomersubstatuscode, nstatementfrequency, ctitle, nmappingflag, cstatusflag from tblcdslmasterpoa where cmasterpoaid = '2201000000000002'").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).Single())

                ' Opened afresh, the screen finds it with Browse and Edit changes its city and status.
                PoaLeave(menu, "cdslpoa")
                screen = PoaOpened(menu, "cdslpoa", "frmMasterPOA", shown)
                Assert.Contains(PoaClick(screen, "Browse", "2201000000000002"), Function(m) m.EndsWith(": 2201000000000002"))
                Assert.Equal("GUPTA CAPITAL LTD", PoaMember(screen, "ctxtFirstName").Text)
                PoaClick(screen, "Edit")
                PoaMember(screen, "ctxtCity").Text = "MYSURU"
                PoaPick(PoaMember(screen, "leStatus"), "Corporate")
                PoaPick(PoaMember(screen, "leSubStatus"), "Corporate Domestic")
                Assert.Equal("Corporate Domestic", PoaMember(screen, "leSubStatus").Text)
                Assert.Contains(PoaClick(screen, "Save", "Yes"), Function(m) m.EndsWith(": Record Updated Successfully"))
                Assert.Equal("MYSURU|2|2|2", CStr(PoaRows("select ccity || '|' || ncustomeroccupation || '|' || ncustomerstatuscode || '|' || ncustomersubstatuscode from tblcdslmasterpoa where cmasterpoaid = '2201000000000002'").Rows(0)(0)))

                ' Escape in an Edit, Yes: the first master POA is shown again.
                PoaClick(screen, "Edit")
                PoaReplying("Yes", Sub() GetType(Control).GetMethod("OnKeyDown", PoaAny).Invoke(screen, {New KeyEventArgs(Keys.Escape)}))
                Assert.Equal("SHARMA FINANCE LTD|Corporate|Corporate Domestic", String.Join("|", From n In {"ctxtFirstName", "leStatus", "leSubStatus"} Select CStr(PoaMember(screen, n).Text)))
                ' REF2601 changed and saved twice keeps its signatory and its signature with its status and picture, listed again.
                For Each city In {"PUNE", "MUMBAI"}
                    PoaClick(screen, "Edit")
                    PoaMember(screen, "ctxtCity").Text = city
                    Assert.Contains(PoaClick(screen, "Save", "Yes"), Function(m) m.EndsWith(": Record Updated Successfully"))
                    Assert.Equal(city & "|A11 SIGNATORY|2201000000000001|1|S|62", CStr(PoaRows(kept).Rows(0)(0)))
                    Assert.Equal(1, CType(PoaMember(screen, "grVWNumofSignatures"), DevExpress.XtraGrid.Views.Grid.GridView).RowCount)
                Next
                PoaClick(screen, "Browse", "2201000000000002")
                Assert.Equal("GUPTA CAPITAL LTD|Corporate Domestic", PoaMember(screen, "ctxtFirstName").Text & "|" & PoaMember(screen, "leSubStatus").Text)

                PoaClick(screen, "Delete")
                Assert.Contains(PoaClick(screen, "Save", "Yes"), Function(m) m.EndsWith(": Record Deleted Successfully"))
                Assert.Equal(0, PoaRows("select 1 from tblcdslmasterpoa where cmasterpoaid = '2201000000000002'").Rows.Count)
                Assert.Equal(1, PoaRows("select 1 from tblcdslmasterpoa where cmasterpoaid = '2201000000000001'").Rows.Count)
            Finally
                PoaLeave(menu, "cdslpoa", "mnuCDSLCourierMaster")
                PoaRows("delete from tblcdslmasterpoa where cmasterpoaid = '2201000000000002'")
                PoaRows("delete from tblcdslpoaasnames where casname = 'A11 SIGNATORY'")
                PoaRows("update tblcdslmasterpoa set ccity = 'MUMBAI' where cmasterpoaid = '2201000000000001'")
            End Try
        End Using
    End Sub

    ''' <summary>The debarred entity master saves an entity in its depository's table, of the firm 2 its code sends (the
    ''' NSDL one under its next code).</summary>
    <Theory>
    <InlineData("mnuCDSLDebarredEntityMaster", "dpcdsl")>
    <InlineData("mnuNSDLDebarredMaster", "dpnsdl")>
    Public Sub DebarredEntityMasterSavesAnEntity(item As String, schema As String)
        Dim opened = OtherMastersTests.Opened(item, "FrmCDSLDebarredEntityMaster")
        Try
            Dim screen = opened.Screen
            Press(screen, "Add")
            OtherMastersTests.Member(screen, "chkCboEditFirmNo").EditValue = "1"
            OtherMastersTests.Type(screen, "cTxtEntityName", "Vikas Traders")
            OtherMastersTests.Type(screen, "cTxtPanNo", "AAAFV1234B")
            OtherMastersTests.Type(screen, "cTxtAddress1", "4 Dalal Street")
            OtherMastersTests.Type(screen, "cTxtCity", "MUMBAI")
            OtherMastersTests.Type(screen, "cTxtPinCode", "400001")
            Assert.Contains("Record Saved Successfully", Press(screen, "Save"))
            Assert.Equal("2|1|AAAFV1234B|MUMBAI|400001|2999-12-31", PoaRows($"select nfirmnumber, coalesce(ncode, 1), cpannumber, ccity, npincode, to_char(denddate, 'YYYY-MM-DD') from {schema}.tbldebarredentity where caccountname = 'Vikas Traders'").Rows.Cast(Of DataRow)().Select(Function(r) String.Join("|", r.ItemArray)).Single())
        Finally
            OtherMastersTests.Leave(opened)
            PoaRows($"delete from {schema}.tbldebarredentity where caccountname = 'Vikas Traders'")
        End Try
    End Sub

    ''' <summary>The CDSL and NSDL SMS message details: Browse finds an SMS code, Excel lists the codes, Edit changes its
    ''' message and Save keeps it (the depository's procedure; the screen shows its answer).</summary>
    <Theory>
    <InlineData("mnuCDSLSMSMessageDetails", "FrmCDSLSMSMessageDetails")>
    <InlineData("mnuNSDLSMSMessageDetails", "FrmNSDLSMSMessageDetails")>
    Public Sub SmsMessageDetailsChangeACodesMessage(item As String, screenName As String)
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim original = PoaRows("select csmsmessage from zensatro.tblsmstype where nsmsoutputtype = '2'").Rows(0)(0)
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, item, screenName, shown)
            Assert.Contains(PoaClick(screen, "Browse", "Bank Detail Change"), Function(m) m.EndsWith(": Bank Detail Change"))
            Assert.Equal("2", PoaMember(screen, "cTxtSMSCode").Text)
            Assert.Contains(PoaClick(screen, "Excel"), Function(m) m.Contains("2|Bank Detail Change"))
            PoaClick(screen, "Edit")
            PoaMember(screen, "MeMessage").Text = "Dear <CLIENTNAME>, your bank is now <BANKNAME>"
            Assert.Contains("SMS Message Details Save: Message Updated Successfully", PoaClick(screen, "Save", "Yes"))
            Assert.Equal("Dear <CLIENTNAME>, your bank is now <BANKNAME>", CStr(PoaRows("select csmsmessage from zensatro.tblsmstype where nsmsoutputtype = '2'").Rows(0)(0)))
        Finally
            PoaLeave(menu, item)
            PoaRows("update zensatro.tblsmstype set csmsmessage = " & If(IsDBNull(original), "null", "'" & CStr(original).Replace("'", "''") & "'") & " where nsmsoutputtype = '2'")
        End Try
    End Sub

    ''' <summary>The CDSL SMS message details: an edit left with Escape (Yes to its question) shows the code's stored
    ''' message again, and a click on another row of the grid shows that row's code.</summary>
    <Fact>
    Public Sub CdslSmsMessageDetailsCancelledEditShowsTheStoredMessage()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = PoaOpened(menu, "mnuCDSLSMSMessageDetails", "FrmCDSLSMSMessageDetails", shown)
            Dim grid As DevExpress.XtraGrid.Views.Grid.GridView = PoaMember(screen, "grVwMessageDetails")
            grid.FocusedRowHandle = 1
            Dim code = PoaMember(screen, "cTxtSMSCode").Text, stored = PoaMember(screen, "MeMessage").Text
            PoaClick(screen, "Edit")
            PoaMember(screen, "MeMessage").Text = "Dear <CLIENTNAME>, not kept"
            PoaReplying("Yes", Sub() GetType(Control).GetMethod("OnKeyDown", PoaAny).Invoke(screen, {New KeyEventArgs(Keys.Escape)}))
            Assert.Equal(stored, PoaMember(screen, "MeMessage").Text)
            grid.FocusedRowHandle = 0
            Assert.NotEqual(code, PoaMember(screen, "cTxtSMSCode").Text)
        Finally
            PoaLeave(menu, "mnuCDSLSMSMessageDetails")
        End Try
    End Sub
End Class
