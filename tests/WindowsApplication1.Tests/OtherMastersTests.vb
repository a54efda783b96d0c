Imports System.Windows.Forms
Imports Xunit

' The other masters as frmMenu opens them for the seeded user after the HO login, driven
' through their own toolbars against the local database (db/start.sh, db/120_other_masters.sql). Needs an X display.
Public Class OtherMastersTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly

    ''' <summary>
    ''' Logs in as frmLogin does (a Branch login as frmMenu's relogin brings its type, through gLoginType), as the user
    ''' of a seeded company (the program started with that company's LdMaster.ini), and gives frmMenu, the default
    ''' instance the screens name.
    ''' </summary>
    Friend Shared Function LoggedInMenu(Optional branch As Boolean = False, Optional company As String = "0010") As WindowsApplication1.frmMenu
        ' A new frmMenu after a Branch login, whose menu shows every item, and for the menu whose items are kept.
        LoginTests.StartingAs(company, fresh:=branch OrElse BranchMenu OrElse Not Shown.ContainsKey(company))
        BranchMenu = branch
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Dim shown = LoginTests.Answering(Sub()
                                     ok = LoginTests.LoginLoaded(login)
                                     Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, If(branch, 1, 0))
                                     ok = ok AndAlso login.OnConnect(False, LoginTests.UserOf(company), "Ccm12345") AndAlso login.AfterConnectValidate()
                                 End Sub)
            Assert.True(ok, String.Join(" | ", shown))
        End Using
        Dim forms = Program.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", Any).GetValue(Nothing)
        Dim menu As WindowsApplication1.frmMenu = forms.GetType().GetProperty("frmMenu", Any).GetValue(forms)
        LoginTests.Answering(Sub() menu.Show())
        Application.DoEvents()
        If Not branch AndAlso Not Shown.ContainsKey(company) Then Shown(company) = Buttons(menu).Where(Function(b) b.Visibility = DevExpress.XtraBars.BarItemVisibility.Always).Select(Function(b) b.Name).ToList()
        Return menu
    End Function

    ''' <summary>
    ''' Logs in (HO) through frmLogin's own code, for a test that opens a frmMenu of its own: as the user given (of
    ''' company 0010), else as the user of the seeded company whose menu shows the item (0010's without an item).
    ''' </summary>
    Friend Shared Sub LogIn(Optional item As String = Nothing, Optional user As String = Nothing, Optional password As String = "Ccm12345")
        Dim company = If(item Is Nothing OrElse user IsNot Nothing, "0010", CompanyShowing(item))
        LoginTests.StartingAs(company)
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Dim shown = LoginTests.Answering(Sub() ok = LoginTests.LoginLoaded(login) AndAlso login.OnConnect(False, If(user, LoginTests.UserOf(company)), password) AndAlso login.AfterConnectValidate())
            Assert.True(ok, String.Join(" | ", shown))
        End Using
    End Sub

    ''' <summary>The items each seeded company's menu shows to its user (HO login).</summary>
    Private Shared ReadOnly Shown As New Dictionary(Of String, List(Of String))
    Private Shared BranchMenu As Boolean

    ''' <summary>
    ''' The first seeded company, 0010 first, whose menu shows the item to its user: frmMenu's SetMenuDisplay shows some
    ''' items only for the company codes it names. A Branch login's menu shows every item the user's menu rows name
    ''' (SetMenuDisplay is the HO login's), and the service reads company 0010. 0010 when no company shows it.
    ''' </summary>
    Friend Shared Function CompanyShowing(item As String, Optional branch As Boolean = False) As String
        If branch Then Return "0010"
        For Each company In {"0010", "0001", "0003", "0002", "0011", "0016", "0022", "0035"}
            If Not Shown.ContainsKey(company) Then LoggedInMenu(company:=company)
            If Shown(company).Contains(item) Then Return company
        Next
        Return "0010"
    End Function

    ''' <summary>
    ''' Does one step as the user does and answers each window it opens: a message box with <paramref name="answer"/>
    ''' (its text is kept), the browse window by double-clicking the row whose first cell is <paramref name="pick"/>
    ''' (the Find window once it has searched for it). <paramref name="first"/> sees each window in the same tick, before it
    ''' is answered, and takes it where it gives True.
    ''' </summary>
    Friend Shared Function Doing(action As Action, Optional answer As DialogResult = DialogResult.Yes, Optional pick As String = Nothing, Optional file As String = Nothing, Optional first As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                   If LoginTests.StoppingThumbnails(f) OrElse (first IsNot Nothing AndAlso first(f)) Then Continue For
                                   Dim text = f.GetType().GetField("msgbox_text", Any)
                                   If text IsNot Nothing Then
                                       shown.Add(CStr(text.GetValue(f)))
                                       f.DialogResult = answer
                                   ElseIf TypeOf f Is WindowsApplication1.FrmCommonBrowse OrElse (f.GetType().Name = "frmCommonSearch" AndAlso pick IsNot Nothing) Then
                                       Dim browse = TypeOf f Is WindowsApplication1.FrmCommonBrowse
                                       ' The Find window: the user types the code into its box (its first field) and clicks Go.
                                       If Not browse Then CType(Member(f, "ctxtSreachText"), Control).Text = pick : CType(Member(f, "cmdGo"), DevExpress.XtraEditors.SimpleButton).PerformClick()
                                       Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Member(f, If(browse, "grvwBrowse", "grvwSearch"))
                                       Dim row = Enumerable.Range(0, view.RowCount).Where(Function(r) CStr(view.GetRowCellValue(r, view.Columns(0))) = pick).DefaultIfEmpty(-1).First()
                                       shown.Add(f.Text)
                                       If row < 0 Then f.Close() : Continue For
                                       view.FocusedRowHandle = row
                                       Dim rows = view.GridControl.Controls.OfType(Of DataGridView)().Single()
                                       GetType(Control).GetMethod("OnDoubleClick", Any).Invoke(rows, {EventArgs.Empty})
                                   ElseIf f.GetType().Name = "FrmSpreadSheet" Then
                                       ' The export window: its sheet's texts, as the user reads them.
                                       Dim sheet As DevExpress.Spreadsheet.Worksheet = CType(Member(f, "SpreadsheetCtrl"), DevExpress.XtraSpreadsheet.SpreadsheetControl).ActiveWorksheet
                                       shown.Add(f.Text)
                                       For r = 1 To 40
                                           For Each c In "ABCDEFGH"
                                               Dim v = sheet.Cells(c & r).Value
                                               If v IsNot Nothing Then shown.Add(CStr(v).Trim())
                                           Next
                                       Next
                                       f.Close()
                                   ElseIf file IsNot Nothing AndAlso f.GetType().FullName.EndsWith("CommonDialog+DialogForm") Then
                                       ' The open- or save-file window: the user types the file's path and clicks Open (Save).
                                       shown.Add(f.Text)
                                       Dim all = Descendants(f).ToList()
                                       all.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                                       ' Clicked after this tick, so that a message the window shows on the way is answered too.
                                       f.BeginInvoke(New MethodInvoker(Sub()
                                                                           all.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save")?.PerformClick()
                                                                           If f.Visible Then f.Close()
                                                                       End Sub))
                                   Else
                                       shown.Add(f.Text)
                                       f.Close()
                                   End If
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

    Private Shared Iterator Function Descendants(parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each inner In Descendants(child)
                Yield inner
            Next
        Next
    End Function

    Friend Shared Function Member(screen As Form, name As String) As Object
        Return screen.GetType().GetProperty(name, Any).GetValue(screen)
    End Function

    Friend Shared Function Buttons(screen As Form) As IEnumerable(Of DevExpress.XtraBars.BarItem)
        Dim bar = CType(screen.GetType().GetProperties(Any).First(Function(p) p.PropertyType Is GetType(DevExpress.XtraBars.BarManager)).GetValue(screen), DevExpress.XtraBars.BarManager)
        Return bar.Items.Cast(Of DevExpress.XtraBars.BarItem)()
    End Function

    Friend Shared Function HasButton(screen As Form, button As String) As Boolean
        Return Buttons(screen).Any(Function(i) i.Name = button)
    End Function

    ''' <summary>Clicks the screen's toolbar button of that name (Add, Edit, Delete, Save, Browse, Exit, ...).</summary>
    Friend Shared Function Click(screen As Form, button As String, Optional answer As DialogResult = DialogResult.Yes, Optional pick As String = Nothing) As List(Of String)
        Dim item = Buttons(screen).Single(Function(i) i.Name = button)
        Assert.True(item.Enabled, button & " is disabled")
        Return Doing(Sub() item.PerformClick(), answer, pick)
    End Function

    ''' <summary>Clicks in a box (at x, y of it) as Mono hands a click on to it: its button pressed and let go.</summary>
    Friend Shared Sub ClickIn(box As Control, Optional x As Integer = 5, Optional y As Integer = 5)
        For Each kind In {&H201, &H202}
            GetType(Control).GetMethod("WndProc", Any).Invoke(box, {Message.Create(box.Handle, kind, New IntPtr(If(kind = &H201, 1, 0)), New IntPtr(x Or (y << 16)))})
        Next
    End Sub

    ''' <summary>Types the text into a box key by key, as Mono hands typed characters on to it, then leaves it with Tab.</summary>
    Friend Shared Sub TypeAndTab(box As Control, text As String)
        For Each c In text
            GetType(Control).GetMethod("WndProc", Any).Invoke(box, {Message.Create(box.Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)})
        Next
        GetType(Control).GetMethod("ProcessDialogKey", Any).Invoke(box, {Keys.Tab})
    End Sub

    ''' <summary>Ticks the check cell (of that data column) of a grid's row as the user does, with one click in the cell
    ''' beside its box.</summary>
    Friend Shared Sub Tick(grid As DevExpress.XtraGrid.Views.Grid.GridView, rowHandle As Integer, column As String)
        Dim shown = grid.GridControl.Controls.OfType(Of DataGridView)().Single()
        Dim cell = shown.Rows(rowHandle).Cells.Cast(Of DataGridViewCell)().Single(Function(c) c.OwningColumn.DataPropertyName = column)
        Dim box = shown.GetCellDisplayRectangle(cell.ColumnIndex, cell.RowIndex, False)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, box.Right - 3, box.Top + box.Height \ 2, 0)
        For Each stage In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(stage, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(shown, {click})
        Next
    End Sub

    Friend Shared Sub Type(screen As Form, field As String, text As String)
        Dim box As Control = Member(screen, field)
        box.Text = text
    End Sub

    Friend Shared Function Rows(sql As String) As DataTable
        Return Program.GetType("WindowsApplication1.generalmodule").GetMethod("GetDataTable", {GetType(String)}).Invoke(Nothing, {sql})
    End Function

    ''' <summary>The rows of SQL whose binds (:a, :b, ...) take <paramref name="values"/> in order, through the HO login's connection.</summary>
    Friend Shared Function Rows(sql As String, ParamArray values As Object()) As DataTable
        Dim connection As WindowsApplication1.LDconnection = Program.GetType("WindowsApplication1.modHODataCall").GetField("moRKConnection", Any).GetValue(Nothing)
        Using command As New Oracle.ManagedDataAccess.Client.OracleCommand(sql, connection.gConnectionOpen)
            For Each value In values
                command.Parameters.Add(New Oracle.ManagedDataAccess.Client.OracleParameter("p" & command.Parameters.Count, value))
            Next
            Dim table As New DataTable
            Using adapter As New Oracle.ManagedDataAccess.Client.OracleDataAdapter(command)
                adapter.Fill(table)
            End Using
            Return table
        End Using
    End Function

    ''' <summary>Opens the screen from its menu item as the user does; gives the screen and the menu item (and in
    ''' <paramref name="shown"/> the messages the opening showed).</summary>
    Friend Shared Function Opened(item As String, screenName As String, Optional branch As Boolean = False, Optional ByRef shown As List(Of String) = Nothing) As (Screen As Form, Button As DevExpress.XtraBars.BarItem)
        Dim menu = LoggedInMenu(branch, CompanyShowing(item, branch))
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        shown = Doing(Sub() button.PerformClick())
        Return (menu.MdiChildren.Single(Function(f) f.GetType().Name = screenName AndAlso Not f.IsDisposed), button)
    End Function

    ''' <summary>Closes what a test left open, so the next test opens its screen afresh.</summary>
    Friend Shared Sub Leave(opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem))
        opened.Screen.Dispose()
        opened.Button.Enabled = True
    End Sub

    ''' <summary>
    ''' One master through its toolbar: Exit closes it and gives its menu item back; then add two records and save
    ''' each, find the first again with Browse, change its description and save, export the grid to the spreadsheet
    ''' window, delete the second.
    ''' </summary>
    <Theory>
    <InlineData("mnureason", "frmRejReasonMaster", "ntxtReasonCode", "ctxtReasonDescription", "tblreason", "nreasoncode", "creason", "41", "42", "Signature differs", "Photo missing", "Signature missing")>
    <InlineData("mnuRiskReasonMaster", "frmRiskReasonMaster", "ctxtRiskCode", "ctxtRiskDesc", "tblclriskreasonmast", "criskreasoncode", "criskreasondesc", "RK1", "RK2", "High turnover", "Cash deposits", "Large turnover")>
    <InlineData("mnuCouriermast", "frmCourierMaster", "ctxtCourierCode", "ctxtCourierName", "tblcourier", "ccouriercode", "ccouriername", "CR1", "CR2", "Blue Dart", "Speed Post", "Blue Dart Express")>
    <InlineData("mnuPortfolioMaster", "frmPortfolioMaster", "ctxtPortfolioCode", "ctxtPortfolioDesc", "tblclportfoliomast", "cportfoliocode", "cportfoliodesc", "PF1", "PF2", "Equity", "Debt", "Equity and hybrid")>
    <InlineData("mnuBillCategoryMaster", "frmBillCategoryMaster", "ctxtBillCatCode", "ctxtBillCatDesc", "tblclbillcategory", "cbillcode", "cbillcategory", "BC1", "BC2", "Monthly", "Quarterly", "Monthly bill")>
    <InlineData("mnuISICmaster", "frmISICmaster", "ctxtisiclocalcode", "ctxtisiclocalDesc", "tblccmclisicmast", "clocalisiccode", "clocalisicdesc", "0111", "0112", "Growing of cereals", "Growing of rice", "Growing of wheat")>
    <InlineData("mnujrgschmmaster", "frmVELNEDEXSchemeMaster", "ctxtSchemeCode", "ntxtSchemeCharges", "tblvelnedexscheme", "cscheme", "nschemecharges", "SILVER", "GOLD", "250", "500", "300")>
    <InlineData("mnuAccCategoryMaster", "frmAccCategoryMaster", "ctxtCategoryCode", "ctxtCategoryDesc", "tblclacccategory", "ccategorycode", "ccategorydesc", "LOW", "HIGH", "Low risk", "High risk", "Low risk clients")>
    <InlineData("mnudocproofmaster", "frmCmProofMaster", "ctxtGroupcode", "ctxtGroupDescription", "tblcmproof", "cproofid", "cproofdesc", "ID", "ADDR", "Identity proof", "Address proof", "Proof of identity", "leDocumentDate=O;cmbKRAEntity=Both")>
    <InlineData("mnuEmployee", "frmEmployee", "ctxtEmployeecode", "ctxtEmployeename", "tblempmaster", "cempcode", "cempname", "E001", "E002", "Asha Rao", "Ravi Iyer", "Asha R Rao", "leBranch=MUMBAI;leZonalCode=WESTERN ZONE")>
    <InlineData("mIntroducer", "frmIntroducerInfo", "ctxtIntroducerCode", "ctxtIntroducerName", "tblintroducer", "cintroducercode", "cintroducername", "IN1", "IN2", "Mehta Associates", "Shah Brothers", "Mehta and Associates")>
    <InlineData("mnuproductmast", "FrmProductMaster", "ctxtProductcode", "ctxtProductName", "tblproduct", "cproductcode", "cproductname", "EQ", "MF", "Equity", "Funds", "Equities")>
    <InlineData("mnusubproduct", "FrmSubProductMaster", "ctxtSubProductcode", "ctxtSubProductName", "tblsubproduct", "csubproductcode", "csubproductname", "SP1", "SP2", "Delivery", "Intraday", "Deliveries", "leProductCode=CASH")>
    <InlineData("mnuProfileMaster", "frmProfileMaster", "ctxtProfileCode", "ctxtProfileName", "tblutiprofile", "nprofilecode", "cprofilename", "1", "2", "Conservative", "Aggressive", "Moderate")>
    Public Sub MasterAddsFindsModifiesAndDeletesThroughItsToolbar(item As String, screenName As String, codeBox As String, descBox As String, table As String,
                                                                 codeColumn As String, descColumn As String, first As String, second As String,
                                                                 firstText As String, secondText As String, changedText As String,
                                                                 Optional choice As String = Nothing)
        Dim opened = Me.Opened(item, screenName)
        Try
            Assert.Equal({"Do You Want To Exit"}, Click(opened.Screen, "Exit"))
            Assert.True(opened.Screen.IsDisposed)
            Assert.True(opened.Button.Enabled)
        Finally
            Leave(opened)
        End Try

        opened = Me.Opened(item, screenName)
        Dim screen = opened.Screen
        Try
            For Each row In {(first, firstText), (second, secondText)}
                Click(screen, "Add")
                Type(screen, codeBox, row.Item1)
                Type(screen, descBox, row.Item2)
                ' The look-ups the screen needs picked, as "field=value;field=value".
                For Each pick In If(choice, "").Split({";"c}, StringSplitOptions.RemoveEmptyEntries)
                    CType(Member(screen, pick.Split("="c)(0)), DevExpress.XtraEditors.BaseEdit).EditValue = pick.Split("="c)(1)
                Next
                Dim saved = Click(screen, "Save")
                Assert.Equal(2, saved.Count)
            Next
            Dim stored = Rows($"select {descColumn} from {table} where {codeColumn} in ('{first}', '{second}') order by {codeColumn} = '{second}'")
            Assert.Equal({firstText, secondText}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

            Dim found = Click(screen, "Browse", pick:=first)
            Assert.True(first = CStr(Member(screen, codeBox).Text), String.Join("|", found))
            Assert.Equal(firstText, CStr(Member(screen, descBox).Text))

            Click(screen, "Edit")
            Type(screen, descBox, changedText)
            Click(screen, "Save")
            Assert.Equal(changedText, CStr(Rows($"select {descColumn} from {table} where {codeColumn} = '{first}'").Rows(0)(0)))

            If HasButton(screen, "Excel") Then
                Dim exported = Click(screen, "Excel")
                Assert.Contains(first, exported)
                Assert.Contains(changedText, exported)
            End If

            Click(screen, "Browse", pick:=second)
            Click(screen, "Delete")
            Assert.Equal(0, Rows($"select 1 from {table} where {codeColumn} = '{second}'").Rows.Count)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>A master's Save answered No keeps the new record in the fields, and the next Save adds it.</summary>
    <Theory>
    <InlineData("mnuAccCategoryMaster", "frmAccCategoryMaster", "ctxtCategoryCode", "ctxtCategoryDesc", "select ccategorydesc from tblclacccategory where ccategorycode = 'MID'")>
    <InlineData("mnuBillCategoryMaster", "frmBillCategoryMaster", "ctxtBillCatCode", "ctxtBillCatDesc", "select cbillcategory from tblclbillcategory where cbillcode = 'MID'")>
    <InlineData("mnuISICmaster", "frmISICmaster", "ctxtisiclocalcode", "ctxtisiclocalDesc", "select clocalisicdesc from tblccmclisicmast where clocalisiccode = 'MID'")>
    <InlineData("mnuidbisourcebank", "frmIdbibankmast", "ctxtBankCode", "ctxtBankName", "select cbankname from tblidbibank where cbankcode = 'MID'")>
    <InlineData("mnuEmployee", "frmEmployee", "ctxtEmployeecode", "ctxtEmployeename", "select cempname from tblempmaster where cempcode = 'MID'")>
    <InlineData("mnuCouriermast", "frmCourierMaster", "ctxtCourierCode", "ctxtCourierName", "select initcap(ccouriername) from tblcourier where ccouriercode = 'MID'")>
    <InlineData("mIntroducer", "frmIntroducerInfo", "ctxtIntroducerCode", "ctxtIntroducerName", "select cintroducername from tblintroducer where cintroducercode = 'MID'")>
    <InlineData("mnuNorbenoState", "frmNORBENOStateMast", "ctxtStateCode", "ctxtStateName", "select cstatename from tblnorbenostate where cstatecode = 'MID'")>
    <InlineData("mnuPortfolioMaster", "frmPortfolioMaster", "ctxtPortfolioCode", "ctxtPortfolioDesc", "select cportfoliodesc from tblclportfoliomast where cportfoliocode = 'MID'")>
    <InlineData("mnureason", "frmRejReasonMaster", "ntxtReasonCode", "ctxtReasonDescription", "select creason from tblreason where nreasoncode = 43", "43")>
    <InlineData("mnuRiskReasonMaster", "frmRiskReasonMaster", "ctxtRiskCode", "ctxtRiskDesc", "select criskreasondesc from tblclriskreasonmast where criskreasoncode = 'MID'")>
    <InlineData("mnujrgschmmaster", "frmVELNEDEXSchemeMaster", "ctxtSchemeCode", "ntxtSchemeCharges", "select nschemecharges from tblvelnedexscheme where cscheme = 'MID'", "MID", "75")>
    Public Sub SaveAnsweredNoThenYesAddsTheRecord(item As String, screenName As String, codeBox As String, descBox As String, stored As String, Optional code As String = "MID", Optional text As String = "Medium")
        Dim opened = Me.Opened(item, screenName)
        Try
            Click(opened.Screen, "Add")
            Type(opened.Screen, codeBox, code)
            Type(opened.Screen, descBox, text)
            Assert.Equal({"Do You Want To Save"}, Click(opened.Screen, "Save", answer:=DialogResult.No))
            Assert.Equal(2, Click(opened.Screen, "Save").Count)
            Assert.Equal(text, CStr(Rows(stored).Rows(0)(0)))
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>A click on an employee's row in the list shows that employee, whom Delete then removes.</summary>
    <Fact>
    Public Sub EmployeeRowClickShowsThatEmployeeForDelete()
        Dim opened = Me.Opened("mnuEmployee", "frmEmployee")
        Dim screen = opened.Screen
        Try
            For Each employee In {("E901", "Meena"), ("E902", "Kavita")}
                Click(screen, "Add")
                Type(screen, "ctxtEmployeecode", employee.Item1)
                Type(screen, "ctxtEmployeename", employee.Item2)
                Click(screen, "Save")
            Next
            ' The user clicks E901's row in the list (the grid's view), which the grid control raises as its own Click.
            Dim list = Member(Of DevExpress.XtraGrid.GridControl)(screen, "grEmployeeDetails").Controls.OfType(Of DataGridView)().First()
            list.CurrentCell = list.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(0).Value) = "E901").Cells(0)
            Assert.Empty(Doing(Sub() GetType(Control).GetMethod("OnClick", Any).Invoke(list, {EventArgs.Empty})))
            Assert.Equal("E901", CStr(Member(screen, "ctxtEmployeecode").Text))
            Click(screen, "Delete")
            Assert.Equal({"E902"}, Rows("select cempcode from tblempmaster where cempcode in ('E901', 'E902')").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>The CM proof master shows a proof's KRA entity, found again after another's, and its Edit saves that one.</summary>
    <Fact>
    Public Sub CmProofEditKeepsTheKraEntityShown()
        Dim opened = Me.Opened("mnudocproofmaster", "frmCmProofMaster")
        Dim screen = opened.Screen
        Try
            For Each proof In {("PKN", "Non-Individual"), ("PKB", "Both")}
                Click(screen, "Add")
                Type(screen, "ctxtGroupcode", proof.Item1)
                Type(screen, "ctxtGroupDescription", "Proof" & proof.Item1)
                CType(Member(screen, "leDocumentDate"), DevExpress.XtraEditors.BaseEdit).EditValue = "D"
                CType(Member(screen, "cmbKRAEntity"), DevExpress.XtraEditors.BaseEdit).EditValue = proof.Item2
                Click(screen, "Save")
            Next
            Click(screen, "Browse", pick:="PKN")
            Assert.Equal("Non-Individual", CStr(Member(screen, "cmbKRAEntity").Text))
            Click(screen, "Edit")
            Click(screen, "Save")
            Assert.Equal("N", CStr(Rows("select ckracategory from tblcmproof where cproofid = 'PKN'").Rows(0)(0)))
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>The CM proof master's Save answered No keeps the new proof new, and the next Save adds it.</summary>
    <Fact>
    Public Sub CmProofSaveAnsweredNoThenYesAddsTheProof()
        Dim opened = Me.Opened("mnudocproofmaster", "frmCmProofMaster")
        Dim screen = opened.Screen
        Try
            Click(screen, "Add")
            Type(screen, "ctxtGroupcode", "PNO")
            Type(screen, "ctxtGroupDescription", "ProofPNO")
            CType(Member(screen, "leDocumentDate"), DevExpress.XtraEditors.BaseEdit).EditValue = "D"
            CType(Member(screen, "cmbKRAEntity"), DevExpress.XtraEditors.BaseEdit).EditValue = "Both"
            Assert.Equal({"Do You Want To Save"}, Click(screen, "Save", answer:=DialogResult.No))
            Click(screen, "Save")
            Assert.Equal("ProofPNO", CStr(Rows("select cproofdesc from tblcmproof where cproofid = 'PNO'").Rows(0)(0)))
        Finally
            Leave(opened)
        End Try
    End Sub

    <Fact>
    Public Sub EmptyCodeShowsTheScreensOwnMessage()
        Dim opened = Me.Opened("mnureason", "frmRejReasonMaster")
        Try
            Click(opened.Screen, "Add")
            ' The user leaves the code empty and goes on to the description.
            Dim shown = Doing(Sub() CType(Member(opened.Screen, "ctxtReasonDescription"), Control).Focus(), DialogResult.OK)
            Assert.Equal({"Reject Reason Code can not be Left Empty"}, shown)
            ' The refused code box keeps the focus, so the user types the code at once.
            Assert.True(CType(Member(opened.Screen, "ntxtReasonCode"), Control).ContainsFocus)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>A courier's name typed with a P (or an N) while it is edited moves to no other courier, whose save it would be.</summary>
    <Fact>
    Public Sub CourierEditKeepsItsCourierWhileItsNameIsTyped()
        Dim opened = Me.Opened("mnuCouriermast", "frmCourierMaster")
        Dim screen = opened.Screen
        Try
            Click(screen, "Add")
            Type(screen, "ctxtCourierCode", "CR7")
            Type(screen, "ctxtCourierName", "Pony")
            Click(screen, "Save")
            Click(screen, "Browse", pick:="CR7")
            Click(screen, "Edit")
            ' P pressed in the name box: the screen's key preview sees it before the box does.
            Dim name As Control = Member(screen, "ctxtCourierName")
            Dim key = Message.Create(name.Handle, &H100, New IntPtr(Keys.P), IntPtr.Zero)
            GetType(Control).GetMethod("ProcessKeyMessage", Any).Invoke(name, {key})
            Assert.Equal("CR7", CStr(Member(screen, "ctxtCourierCode").Text))
            Type(screen, "ctxtCourierName", "Pony Express")
            Click(screen, "Save")
            Assert.Equal("PONY EXPRESS", CStr(Rows("select upper(ccouriername) from tblcourier where ccouriercode = 'CR7'").Rows(0)(0)))
            Assert.Equal(0, Rows("select 1 from tblcourier where upper(ccouriername) = 'PONY EXPRESS' and ccouriercode <> 'CR7'").Rows.Count)
            Click(screen, "Delete")
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>A profile's name typed with an N (or a P) while it is added shows no other profile, whose name the box would take.</summary>
    <Fact>
    Public Sub ProfileAddKeepsItsNameWhileItIsTyped()
        Dim opened = Me.Opened("mnuProfileMaster", "frmProfileMaster")
        Dim screen = opened.Screen
        Try
            For Each profile In {("7", "CAUTIOUS"), ("8", "BALANCED")}
                Click(screen, "Add")
                Type(screen, "ctxtProfileCode", profile.Item1)
                Type(screen, "ctxtProfileName", profile.Item2)
                Click(screen, "Save")
            Next
            Click(screen, "Add")
            Type(screen, "ctxtProfileName", "CO")
            ' N pressed in the name box: the screen's key preview sees it before the box does.
            Dim name As Control = Member(screen, "ctxtProfileName")
            Dim key = Message.Create(name.Handle, &H100, New IntPtr(Keys.N), IntPtr.Zero)
            GetType(Control).GetMethod("ProcessKeyMessage", Any).Invoke(name, {key})
            Assert.Equal("CO", name.Text)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>Profile Add proposes the next code; a Save answered No keeps the new profile, which the next Save adds.</summary>
    <Fact>
    Public Sub ProfileAddProposesTheNextCodeAndSavesAfterANo()
        Dim opened = Me.Opened("mnuProfileMaster", "frmProfileMaster")
        Dim screen = opened.Screen
        Try
            Dim code = Rows("select max(nprofilecode) + 1 from tblutiprofile").Rows(0)(0).ToString()
            Assert.Empty(Click(screen, "Add"))
            Assert.Equal(code, CStr(Member(screen, "ctxtProfileCode").Text))
            If code = "" Then code = "20" : Type(screen, "ctxtProfileCode", code)
            Type(screen, "ctxtProfileName", "STEADY")
            Assert.Equal({"Do You Want To Save"}, Click(screen, "Save", answer:=DialogResult.No))
            Assert.Equal(2, Click(screen, "Save").Count)
            Assert.Equal("STEADY", CStr(Rows($"select cprofilename from tblutiprofile where nprofilecode = {code}").Rows(0)(0)))
            Click(screen, "Delete")
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>A bill category saved without a name is refused with the save's answer, not the database's not-null error.</summary>
    <Fact>
    Public Sub BillCategoryWithoutANameIsRefused()
        Dim opened = Me.Opened("mnuBillCategoryMaster", "frmBillCategoryMaster")
        Try
            Click(opened.Screen, "Add")
            Type(opened.Screen, "ctxtBillCatCode", "BC9")
            Assert.Contains("Error: the description is empty", Click(opened.Screen, "Save"))
            Assert.Equal(0, Rows("select 1 from tblclbillcategory where cbillcode = 'BC9'").Rows.Count)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>On a Branch login the reject reason master adds, finds and deletes a reason through the service's host.</summary>
    <Fact>
    Public Sub BranchLoginSavesFindsAndDeletesThroughTheService()
        Using host = BranchLoginTests.StartedHost()
            Dim opened As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
            Try
                opened = Me.Opened("mnureason", "frmRejReasonMaster", branch:=True)
                Dim screen = opened.Screen
                Click(screen, "Add")
                Type(screen, "ntxtReasonCode", "51")
                Type(screen, "ctxtReasonDescription", "Stamp missing")
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, Click(screen, "Save"))
                Assert.Equal("Stamp missing", CStr(Rows("select creason from tblreason where nreasoncode = 51").Rows(0)(0)))

                Type(screen, "ntxtReasonCode", "")
                Assert.Equal({"Browse :Reject Reason Master Details"}, Click(screen, "Browse", pick:="51"))
                Assert.Equal("Stamp missing", CStr(Member(screen, "ctxtReasonDescription").Text))
                Click(screen, "Delete")
                Assert.Equal(0, Rows("select 1 from tblreason where nreasoncode = 51").Rows.Count)
            Finally
                Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If opened.Screen IsNot Nothing Then Leave(opened)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The derivatives market through its toolbar: add a derivative for the ticked firm and save (its short scrip name and
    ''' F and O underlying too), find it with Browse, change its multiplier, export the company list, delete it from all
    ''' firms, exit.
    ''' </summary>
    <Fact>
    Public Sub DerivativeIsAddedFoundModifiedAndDeletedThroughItsToolbar()
        Dim opened = Me.Opened("mnubravaNixsMaster", "FrmBravaNixsMaster")
        Dim screen = opened.Screen
        Try
            Click(screen, "Add")
            Type(screen, "ctxtShortScripName", "NIFTY JAN")
            Type(screen, "cTxtFoUnderlying", "NIFTY")
            Type(screen, "cTxtSearchCode", "NIFTYFUT")
            Type(screen, "cTxtContractMul", "50")
            Type(screen, "SpContractPeriod", "1")
            CType(Member(screen, "DtContractExpiry"), DevExpress.XtraEditors.DateEdit).EditValue = New Date(2027, 1, 28)
            CType(Member(screen, "LeCashSearchCode"), DevExpress.XtraEditors.LookUpEdit).EditValue = "RELIANCE"
            CType(Member(screen, "LeInstrumentType"), DevExpress.XtraEditors.LookUpEdit).EditValue = "FUTIDX"
            ' The user ticks the first firm, and ticks and unticks the second, with Space on their Select cells.
            Dim firms = CType(Member(screen, "GrVwFirmNumber"), DevExpress.XtraGrid.Views.Grid.GridView)
            OnCell(firms, 0, "Select", Nothing, Keys.Space)
            OnCell(firms, 1, "Select", Nothing, Keys.Space, Keys.Space)
            ' A multiplier of zero written with decimals is refused (a tooltip on its box) and nothing is saved.
            Type(screen, "cTxtContractMul", "0.00")
            Assert.Equal({"Do you want to save this Record ?"}, Click(screen, "Save"))
            Type(screen, "cTxtContractMul", "50")
            Assert.Equal({"Do you want to save this Record ?", "Record Saved Successfully"}, Click(screen, "Save"))
            Dim stored = Rows("select firmnumber, multiplier, instrutyp, ccashsearchcode, expirydate, cshortname, code from company where oowncode = 'NIFTYFUT' and category = 'FUTOPT    '")
            Assert.Equal(1, stored.Rows.Count)
            Assert.Equal({"1", "50", "FUTIDX", "RELIANCE", "NIFTY JAN", "NIFTY"}, {CStr(stored.Rows(0)(0)), CStr(stored.Rows(0)(1)), CStr(stored.Rows(0)(2)), CStr(stored.Rows(0)(3)), CStr(stored.Rows(0)(5)), CStr(stored.Rows(0)(6))})
            Assert.Equal(New Date(2027, 1, 28), CDate(stored.Rows(0)(4)))

            Type(screen, "cTxtSearchCode", "")
            Click(screen, "Browse", pick:="1")
            Assert.Equal("NIFTYFUT", CStr(Member(screen, "cTxtSearchCode").Text))
            Assert.Equal("50", CStr(Member(screen, "cTxtContractMul").Text))
            Assert.Equal({"NIFTY JAN", "NIFTY"}, {CStr(Member(screen, "ctxtShortScripName").Text), CStr(Member(screen, "cTxtFoUnderlying").Text)})

            Click(screen, "Edit")
            Type(screen, "cTxtContractMul", "75")
            Assert.Equal({"Do you want to save this Record ?", "Record Saved Successfully"}, Click(screen, "Save"))
            Assert.Equal("75", CStr(Rows("select multiplier from company where oowncode = 'NIFTYFUT'").Rows(0)(0)))
            ' The export is the firms' company list loaded at start-up.
            Dim exported = Click(screen, "Excel")
            Assert.Contains("Own Code", exported)
            Assert.Contains("RELIANCE", exported)

            Assert.Equal({"Do You want to Delete this Record from all Firms ?", "Record Deleted Successfully"}, Click(screen, "Delete"))
            Assert.Equal(0, Rows("select 1 from company where oowncode = 'NIFTYFUT'").Rows.Count)

            Click(screen, "Exit")
            Assert.True(screen.IsDisposed)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>The other menu items open their screens with no message: their lists and look-ups load.</summary>
    <Theory>
    <InlineData("mnuAccCategoryMaster", "frmAccCategoryMaster")>
    <InlineData("mnudocmaster", "frmCmMaster")>
    <InlineData("mnudocproofmaster", "frmCmProofMaster")>
    <InlineData("mnuEmployee", "frmEmployee")>
    <InlineData("mIntroducer", "frmIntroducerInfo")>
    <InlineData("mnuproductmast", "FrmProductMaster")>
    <InlineData("mnusubproduct", "FrmSubProductMaster")>
    <InlineData("mnuProfileMaster", "frmProfileMaster")>
    <InlineData("ProfileInfo", "frmProfileSetting")>
    <InlineData("mnubravaNixsMaster", "FrmBravaNixsMaster")>
    Public Sub MenuItemOpensItsScreen(item As String, screenName As String)
        Dim menu = LoggedInMenu(company:=CompanyShowing(item))
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        Dim shown = Doing(Sub() button.PerformClick(), DialogResult.OK)
        Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = screenName AndAlso Not f.IsDisposed)
        Leave((screen, button))
        Assert.True(shown.Count = 0, String.Join(" | ", shown))
    End Sub

    ''' <summary>
    ''' Master Label: pick a firm, Refresh lists its labels, rename one and Save: the file goes to the FTP host and
    ''' SP_CMMASTERLABEL stores the labels; Exit closes it.
    ''' </summary>
    <Fact>
    Public Sub MasterLabelSavesAFirmsLabelsThroughTheFtpHost()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = Me.Opened("mnulabel", "frmMasterLabel")
            Dim screen = opened.Screen
            Try
                Dim firm = CType(Member(screen, "leldfirmname"), DevExpress.XtraEditors.LookUpEdit)
                firm.Focus()
                firm.EditValue = "1"
                Doing(Sub() CType(Member(screen, "ccboMasterSelection"), Control).Focus())
                Assert.False(firm.Enabled)
                Dim refresh = CType(Member(screen, "hleRefresh"), DevExpress.XtraEditors.HyperLinkEdit)
                Assert.Empty(Doing(Sub() refresh.ShowBrowser()))
                Dim view = CType(Member(screen, "grVwMasterLabel"), DevExpress.XtraGrid.Views.Grid.GridView)
                Assert.Equal(2, view.RowCount)
                Dim row = Enumerable.Range(0, 2).Single(Function(r) CStr(view.GetRowCellValue(r, "COLDIDENTIFIER")) = "CFIELD1")
                view.SetRowCellValue(row, "CLABELIDENTIFIER", "Profession")

                Dim save = CType(Member(screen, "hleSave"), DevExpress.XtraEditors.HyperLinkEdit)
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, Doing(Sub() save.ShowBrowser()))
                Assert.Contains("MasterLabel.csv", ftp.Received)
                Dim stored = Rows("select clabelidentifier from ldbo.tblmasterlabelidentifier where cfirmnumber = '1' order by nlabelnumber")
                Assert.Equal({"Profession", "Dependants"}, stored.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))

                Assert.Equal({"Do You Want To Exit"}, Doing(Sub() CType(Member(screen, "hleExit"), DevExpress.XtraEditors.HyperLinkEdit).ShowBrowser()))
                Assert.True(screen.IsDisposed)
            Finally
                Leave(opened)
            End Try
        End Using
    End Sub

    ''' <summary>Master Label: a Save whose file transfer fails (no FTP host set) takes its saving wait form down.</summary>
    <Fact>
    Public Sub MasterLabelSaveHidesItsWaitFormWhenTheTransferFails()
        Dim host = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gcHostname")
        Dim given = host.GetValue(Nothing)
        Dim opened = Me.Opened("mnulabel", "frmMasterLabel")
        Dim screen = opened.Screen
        Try
            Dim firm = CType(Member(screen, "leldfirmname"), DevExpress.XtraEditors.LookUpEdit)
            firm.Focus()
            firm.EditValue = "1"
            Doing(Sub() CType(Member(screen, "ccboMasterSelection"), Control).Focus())
            Assert.Empty(Doing(Sub() CType(Member(screen, "hleRefresh"), DevExpress.XtraEditors.HyperLinkEdit).ShowBrowser()))
            host.SetValue(Nothing, "")
            Dim save = CType(Member(screen, "hleSave"), DevExpress.XtraEditors.HyperLinkEdit)
            Assert.Equal({"Do You Want To Save", "FTP Port Number is not set. Enter it from Parameter option"}, Doing(Sub() save.ShowBrowser()))
            Assert.DoesNotContain(Application.OpenForms.OfType(Of WindowsApplication1.WaitForm)(), Function(f) f.Visible)
        Finally
            host.SetValue(Nothing, given)
            Leave(opened)
        End Try
    End Sub

    ''' <summary>Profile Setting: edit the slab display and the number of checkers, test the connections, save.</summary>
    <Fact>
    Public Sub ProfileSettingSavesAfterItsConnectionTest()
        Dim opened = Me.Opened("ProfileInfo", "frmProfileSetting")
        Dim screen = opened.Screen
        Try
            Click(screen, "Edit")
            Type(screen, "ctxtDisplaySlab", "Y")
            Type(screen, "ntxtNoofCheckers", "2")
            Click(screen, "Connect", DialogResult.OK)
            Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, Click(screen, "Save"))
            Dim stored = Rows("select cshowjobbingbrokerage, nnumberofcheckers, cldusername from tblprofile")
            Assert.Equal({"Y", "2", "CCMADMIN"}, {CStr(stored.Rows(0)(0)), CStr(stored.Rows(0)(1)), CStr(stored.Rows(0)(2))})
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>Profile Setting: Escape answered No leaves the edit as it was, its inputs open.</summary>
    <Fact>
    Public Sub ProfileSettingEscapeAnsweredNoKeepsEditing()
        Dim opened = Me.Opened("ProfileInfo", "frmProfileSetting")
        Try
            Click(opened.Screen, "Edit")
            Dim escape = Sub() GetType(Control).GetMethod("OnKeyDown", Any).Invoke(opened.Screen, {New KeyEventArgs(Keys.Escape)})
            Assert.Equal({"Clear Form Details"}, Doing(escape, DialogResult.No))
            Assert.True(CType(Member(opened.Screen, "ctxtLdUsername"), Control).Enabled)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>CM Document Master: add a document of a proof and save, find it with Browse, modify it, export the list, delete it.</summary>
    <Fact>
    Public Sub DocumentIsAddedFoundModifiedAndDeletedThroughItsToolbar()
        Dim opened = Me.Opened("mnudocmaster", "frmCmMaster")
        Dim screen = opened.Screen
        Try
            Click(screen, "Add")
            CType(Member(screen, "leDocumenttype"), DevExpress.XtraEditors.BaseEdit).EditValue = "POI"
            Type(screen, "ctxtDocumentCode", "PAN")
            Type(screen, "ctxtDocumentDescription", "PAN card")
            Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, Click(screen, "Save"))
            Dim stored = Rows("select ndocumentid, cdocumentdesc from tblcmdocument where cproofid = 'POI' and cdocumentcode = 'PAN'")
            Assert.Equal("PAN card", CStr(stored.Rows(0)(1)))

            Dim found = Click(screen, "Browse", pick:=CStr(stored.Rows(0)(0)))
            Assert.Equal({"Browse :Document Master Details"}, found)
            Assert.Equal("PAN", CStr(Member(screen, "ctxtDocumentCode").Text))

            Click(screen, "Edit")
            Type(screen, "ctxtDocumentDescription", "PAN card copy")
            Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, Click(screen, "Save"))
            Assert.Equal("PAN card copy", CStr(Rows("select cdocumentdesc from tblcmdocument where cdocumentcode = 'PAN'").Rows(0)(0)))
            Dim exported = Click(screen, "Excel")
            Assert.Contains("PAN card copy", exported)

            Click(screen, "Browse", pick:=CStr(stored.Rows(0)(0)))
            Click(screen, "Delete")
            Assert.Equal(0, Rows("select 1 from tblcmdocument where cdocumentcode = 'PAN'").Rows.Count)
        Finally
            Leave(opened)
        End Try
    End Sub

    ''' <summary>
    ''' CM Document Master: a document with its format file, picked through the open-file window; Save sends the file
    ''' to the FTP host and the document keeps its bytes.
    ''' </summary>
    <Fact>
    Public Sub DocumentUploadsItsFormatThroughTheFtpHost()
        Dim picture = IO.Path.Combine(IO.Path.GetTempPath(), "panformat.jpg")
        Using image As New Drawing.Bitmap(8, 8)
            image.Save(picture, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            Dim opened = Me.Opened("mnudocmaster", "frmCmMaster")
            Dim screen = opened.Screen
            Try
                Click(screen, "Add")
                CType(Member(screen, "leDocumenttype"), DevExpress.XtraEditors.BaseEdit).EditValue = "POI"
                Type(screen, "ctxtDocumentCode", "PANF")
                Type(screen, "ctxtDocumentDescription", "PAN card format")
                CType(Member(screen, "chkUploadFormat"), DevExpress.XtraEditors.CheckEdit).Checked = True
                Dim load = CType(Member(screen, "btnLoadDoc"), Control)
                Doing(Sub() GetType(Control).GetMethod("OnClick", Any).Invoke(load, {EventArgs.Empty}), file:=picture)
                Assert.Equal(picture, load.Text)
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, Click(screen, "Save"))
                Assert.Contains("panformat.jpg", ftp.Received)
                Dim stored = Rows("select cuploadformat, cfilename, pdocformat from tblcmdocument where cdocumentcode = 'PANF'")
                Assert.Equal({"Y", "panformat.jpg"}, {CStr(stored.Rows(0)(0)), CStr(stored.Rows(0)(1))})
                Assert.Equal(IO.File.ReadAllBytes(picture), CType(stored.Rows(0)(2), Byte()))
            Finally
                Leave(opened)
            End Try
        End Using
    End Sub

    Friend Shared Function Member(Of T)(screen As Form, name As String) As T
        Return CType(Member(screen, name), T)
    End Function

    ''' <summary>Works a grid's cell as the user does, through the grid shown: focuses the cell, opens its editor with F2 and
    ''' types the text given, then presses the keys (Space ticks a check cell; Enter or Tab leaves the editor; F4 opens a
    ''' look-up cell's list, where Enter takes the row shown).</summary>
    Friend Shared Sub OnCell(view As DevExpress.XtraGrid.Views.Grid.GridView, row As Integer, field As String, text As String, ParamArray strokes As Keys())
        Dim shown = view.GridControl.Controls.OfType(Of DataGridView)().Single()
        shown.CurrentCell = shown.Rows(row).Cells.Cast(Of DataGridViewCell)().Single(Function(c) String.Equals(c.OwningColumn.DataPropertyName, field, StringComparison.OrdinalIgnoreCase))
        ' A key goes to the grid as a command key first (F4, an open list's keys), then as a dialog key (Tab, Enter in an
        ' editor, Escape) and else to its KeyDown.
        Dim press = Sub(k As Keys)
                        If CBool(GetType(Control).GetMethod("ProcessCmdKey", Any).Invoke(shown, {New Message(), k})) Then Return
                        If Not CBool(GetType(DataGridView).GetMethod("ProcessDialogKey", Any).Invoke(shown, {k})) Then
                            GetType(DataGridView).GetMethod("OnKeyDown", Any).Invoke(shown, {New KeyEventArgs(k)})
                        End If
                    End Sub
        If text IsNot Nothing Then
            press(Keys.F2)
            Assert.True(shown.EditingControl IsNot Nothing, field & " takes no typing")
            shown.EditingControl.Text = text
        End If
        For Each k In strokes
            press(k)
        Next
    End Sub

    Friend Shared Function Press(screen As Form, button As String, Optional file As String = Nothing, Optional answer As DialogResult = DialogResult.Yes) As List(Of String)
        Return Doing(Sub() Member(Of DevExpress.XtraEditors.SimpleButton)(screen, button).PerformClick(), answer, file:=file)
    End Function

    ''' <summary>Gives an editor its value (a combo box its text) and leaves it, as the user does; gives the messages shown.</summary>
    Friend Shared Function Choose(screen As Form, editor As String, value As Object, Optional answer As DialogResult = DialogResult.Yes) As List(Of String)
        Dim box = Member(Of DevExpress.XtraEditors.BaseEdit)(screen, editor)
        If TypeOf value Is String AndAlso TypeOf box Is DevExpress.XtraEditors.ComboBoxEdit Then box.Text = CStr(value) Else box.EditValue = value
        Return Doing(Sub() GetType(Control).GetMethod("OnValidating", Any).Invoke(box, {New System.ComponentModel.CancelEventArgs()}), answer)
    End Function
End Class
