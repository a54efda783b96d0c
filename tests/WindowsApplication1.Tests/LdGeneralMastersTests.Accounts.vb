Imports System.Windows.Forms
Imports Xunit

' The L&D general masters' setup accounts and MVM margin screens: their jobs through the menu item and the screen's own
' toolbar, after an HO login (LdGeneralMastersTests.vb).
Partial Public Class LdGeneralMastersTests
    ''' <summary>Clicks the menu item and gives the screen it opened (shown: the messages it showed).</summary>
    Private Shared Function Opened(menu As WindowsApplication1.frmMenu, item As DevExpress.XtraBars.BarItem, screen As String, Optional ByRef shown As List(Of String) = Nothing) As Form
        shown = Replying("OK", Sub()
                                   item.PerformClick()
                                   Application.DoEvents()
                               End Sub)
        Return menu.MdiChildren.Single(Function(f) f.GetType().Name = screen)
    End Function

    ''' <summary>Runs the screen's own handler named, with its arguments, answering its messages with reply.</summary>
    Private Shared Function Handle(form As Object, handler As String, reply As String, ParamArray args As Object()) As List(Of String)
        Return Replying(reply, Sub() form.GetType().GetMethod(handler, Any).Invoke(form, args))
    End Function

    <Fact>
    Public Sub SetupAccountsAddsAnAccountWithTwoBanksForTwoFirmsFindsChangesAndDeletesIt()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuSetupAccounts", Any).GetValue(menu)
        ' A bank whose name is longer than the 30 characters that the bank grid's list shows.
        ReportsTests.Execute("insert into zensatro.bankaccts (fibsacct, oowncode, firmnumber) values ('STATE BANK OF INDIA CAPITAL MARKETS BRANCH', 'B09', '1')")
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Opened(menu, item, "frmSetupAccounts", shown)
            Assert.Empty(shown)
            Dim bar As DevExpress.XtraBars.BarManager = Field(screen, "BrMainMenu")
            Dim press = Function(name As String, reply As String) Replying(reply, Sub()
                                                                                    bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().First(Function(i) i.Name = name).PerformClick()
                                                                                    Application.DoEvents()
                                                                                End Sub)
            Assert.Empty(press("Add", "OK"))
            Field(screen, "ccboFirmnumber").EditValue = "1, 2"
            Field(screen, "ctxtAcCode").Text = "SUSP01"
            Field(screen, "ctxtAcName").Text = "SUSPENSE ACCOUNT"
            Field(screen, "ctxtcChequeName").Text = "CCM SUSPENSE"
            Field(screen, "ctxtAddress1").Text = "1 Dalal Street"
            Field(screen, "ctxtCity").Text = "MUMBAI"
            Field(screen, "ctxtPinCode").Text = "400001"
            Field(screen, "ctxtEmailID").Text = "suspense@ccm.example"
            ' The first bank through the bank fields, the second in the grid's new row (Enter), named by its bank.
            Field(screen, "leldBankName").EditValue = "B01"
            Field(screen, "ctxtldbankacno").Text = "50100012345"
            Assert.Empty(Handle(screen, "ctxtldbankacno_Validating", "OK", Field(screen, "ctxtldbankacno"), New System.ComponentModel.CancelEventArgs()))
            Dim banks As DevExpress.XtraGrid.Views.Grid.GridView = Field(screen, "grVwldbankdetails")
            Assert.Empty(Handle(screen, "grVwldbankdetails_KeyDown", "OK", banks, New KeyEventArgs(Keys.Enter)))
            ' Picked by the 30 characters its list shows, the long-named bank gets its code too.
            Replying("OK", Sub() banks.SetRowCellValue(1, "BankName", "STATE BANK OF INDIA CAPITAL MA"))
            Assert.Equal("B09", banks.GetRowCellValue(1, "BankCode"))
            Replying("OK", Sub()
                               banks.SetRowCellValue(1, "BankName", "AXIS")
                               banks.SetRowCellValue(1, "A/C No.", "91702000")
                           End Sub)
            Assert.Equal("B02", banks.GetRowCellValue(1, "BankCode"))
            Assert.Contains(press("Save", "Yes"), Function(m) m.EndsWith(": Account Saved Successfully"))

            ' Listed once per firm in the navigator; found again through it (First, then Next to its row) with both banks.
            Dim listed As DataTable = CType(Field(screen, "DnFillDisplay"), Object).DataSource
            Assert.Equal(2, listed.Select("oowncode = 'SUSP01'").Length)
            Field(screen, "ctxtAcName").Text = ""
            Dim navigator As Control = Field(screen, "DnFillDisplay")
            Dim buttons = navigator.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.OfType(Of Button)()).ToList()
            Dim navigate = Sub(text As String) Assert.Empty(Replying("OK", Sub() GetType(Button).GetMethod("OnClick", Any).Invoke(buttons.First(Function(b) b.Text = text), {EventArgs.Empty})))
            navigate("|<")
            For Each r In listed.Rows.Cast(Of DataRow).TakeWhile(Function(x) CStr(x("oowncode")) <> "SUSP01")
                navigate(">")
            Next
            Assert.Equal("SUSP01", Field(screen, "ctxtAcCode").Text)
            Assert.Equal("SUSPENSE ACCOUNT", Field(screen, "ctxtAcName").Text)
            Assert.Equal("CCM SUSPENSE", Field(screen, "ctxtcChequeName").Text)
            Assert.Equal("1 Dalal Street", Field(screen, "ctxtAddress1").Text)
            Assert.Equal("suspense@ccm.example", Field(screen, "ctxtEmailID").Text)
            Assert.Equal(2, banks.RowCount)
            ' Browse finds it too (the user double-clicks its row).
            Field(screen, "ctxtAcName").Text = ""
            Assert.Contains("Setup Accounts: SUSP01", press("Browse", "SUSP01"))
            Assert.Equal("SUSPENSE ACCOUNT", Field(screen, "ctxtAcName").Text)

            ' The same code again for firm 1, which has it: leaving the code field says so, and the procedure refuses it; Escape
            ' leaves the add.
            press("Add", "OK")
            Field(screen, "ccboFirmnumber").EditValue = "1"
            Field(screen, "ctxtAcCode").Text = "SUSP01"
            Assert.Contains(Handle(screen, "ctxtAcCode_Validating", "OK", Field(screen, "ctxtAcCode"), New System.ComponentModel.CancelEventArgs()), Function(m) m.EndsWith(": Account Code Already Exists For Firm 1,"))
            Field(screen, "ctxtAcName").Text = "AGAIN"
            Field(screen, "ctxtcChequeName").Text = "AGAIN"
            Assert.Contains(press("Save", "Yes"), Function(m) m.EndsWith(": Account Code SUSP01 already exists."))
            Handle(screen, "frmSetupAccounts_KeyDown", "Yes", screen, New KeyEventArgs(Keys.Escape))
            Assert.Equal("SUSP01", Field(screen, "ctxtAcCode").Text)

            ' Its firm grid shows it for firm 2: change its name there only, then delete it in each firm.
            Dim firms As DevExpress.XtraGrid.Views.Grid.GridView = Field(screen, "grvwFirmDetail")
            Assert.Equal(2, firms.RowCount)
            firms.FocusedRowHandle = 1
            Assert.Empty(Handle(screen, "grvwFirmDetail_RowCellClick", "OK", firms, Nothing))
            Assert.Equal("2", Field(screen, "ctxtFirmnumber").Text)
            Assert.Empty(press("Edit", "OK"))
            Field(screen, "ctxtAcName").Text = "SUSPENSE A/C"
            Assert.Contains(press("Save", "Yes"), Function(m) m.EndsWith(": Account Updated Successfully"))
            listed = CType(Field(screen, "DnFillDisplay"), Object).DataSource
            Assert.Equal("SUSPENSE A/C", listed.Select("oowncode = 'SUSP01' AND firmnumber = '2'").Single()("fibsacct"))
            Assert.Equal("SUSPENSE ACCOUNT", listed.Select("oowncode = 'SUSP01' AND firmnumber = '1'").Single()("fibsacct"))
            firms.FocusedRowHandle = 1
            Handle(screen, "grvwFirmDetail_RowCellClick", "OK", firms, Nothing)
            Assert.Contains(press("Delete", "Yes"), Function(m) m.EndsWith(": Account Deleted Successfully"))
            listed = CType(Field(screen, "DnFillDisplay"), Object).DataSource
            Assert.Equal("1", listed.Select("oowncode = 'SUSP01'").Single()("firmnumber"))
            Assert.Equal("1", Field(screen, "ctxtFirmnumber").Text)
            Assert.Contains(press("Delete", "Yes"), Function(m) m.EndsWith(": Account Deleted Successfully"))
            Assert.Empty(CType(CType(Field(screen, "DnFillDisplay"), Object).DataSource, DataTable).Select("oowncode = 'SUSP01'"))
        Finally
            ReportsTests.Execute("delete from zensatro.bankaccts where oowncode = 'B09'")
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub
    ''' <summary>
    ''' Beneficiary Master opens on the stored accounts with no message; Add saves an account for firm 1 (its DP id one
    ''' that firm's depository master holds, as Edit's save checks), which its grid lists and shows when its row is
    ''' clicked; Edit changes it and Delete removes it (ldbo.tblbeneficiarymaster).
    ''' </summary>
    <Fact>
    Public Sub BeneficiaryMasterAddsShowsChangesAndDeletesAnAccount()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldBenefiaryMaster", Any).GetValue(menu)
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Opened(menu, item, "FrmLdBeneficiaryMaster", shown)
            Assert.Empty(shown)
            Assert.Equal(3, Rows(Field(screen, "grConBeneficiaryDetails")).Rows.Count)
            AddAccount(screen, "IN300100", "00099006")
            Field(screen, "cTxtAccDescription").Text = "POOL ONLY"
            Assert.Contains("ZENSATRO -Beneficiary Master: Saved Successfully.", Click(screen, "Save", "Yes"))
            Assert.True(OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "Exit").Enabled, "still in add mode")
            Dim accounts As DevExpress.XtraGrid.Views.Grid.GridView = Field(screen, "grVwBenefiaryAcc")
            Replying("OK", Sub() accounts.FocusedRowHandle = accounts.LocateByValue("Beneficiary Code", "00099006"))
            Assert.Equal("POOL ONLY", Field(screen, "cTxtAccDescription").Text)
            Click(screen, "Edit", "OK")
            Field(screen, "cTxtAccDescription").Text = "POOL TWO"
            Assert.Contains("ZENSATRO -Beneficiary Master: Updated Successfully.", Click(screen, "Save", "Yes"))
            Assert.Equal("POOL TWO", Scalar("select cdescription from ldbo.tblbeneficiarymaster where cbendpcode = '00099006' and cbendpid = 'IN300100' and cmarginexchange = 'NSE'"))
            Replying("OK", Sub() accounts.FocusedRowHandle = accounts.LocateByValue("Beneficiary Code", "00099006"))
            Assert.Contains("ZENSATRO -Beneficiary Master: Deleted Successfully.", Click(screen, "Delete", "Yes"))
            Assert.Equal(0L, CLng(Scalar("select count(*) from ldbo.tblbeneficiarymaster where cbendpcode = '00099006'")))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Beneficiary Master refuses a code the firm has; the box the user typed in keeps the focus (the save's wait window
    ''' takes none), so Escape there asks to refresh and brings the screen back to browse mode.
    ''' </summary>
    <Fact>
    Public Sub BeneficiaryMasterLeavesARefusedAddWithEscape()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldBenefiaryMaster", Any).GetValue(menu)
        Try
            Dim screen = Opened(menu, item, "FrmLdBeneficiaryMaster")
            AddAccount(screen, "12010900", "00099001")
            Dim description As Control = Field(screen, "cTxtAccDescription").MaskBox
            Replying("OK", Sub() OtherMastersTests.ClickIn(description))
            description.Text = "POOL ONLY"
            ' Refused twice: the second save's wait window is a new one, which Mono focused as it showed it.
            For Each time In {1, 2}
                Assert.Contains("ZENSATRO -Beneficiary Master: Beneficiary Code 00099001 already exists.", Click(screen, "Save", "Yes"))
            Next
            ' The user's keys go to the window that Mono's window system focuses.
            Dim focused = Control.FromHandle(GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI").GetMethod("GetFocus", Any).Invoke(Nothing, Nothing))
            Assert.Same(description, focused)
            Dim escape = Message.Create(description.Handle, &H100, New IntPtr(Keys.Escape), IntPtr.Zero)
            Assert.Equal({"ZENSATRO -Beneficiary Master: Do You want to Refresh ."}, Replying("Yes", Sub() GetType(Control).GetMethod("WndProc", Any).Invoke(description, {escape})))
            Assert.True(OtherMastersTests.Buttons(screen).Single(Function(i) i.Name = "Exit").Enabled, "still in add mode")
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    ''' <summary>Beneficiary Master's Add for firm 1: the id and code given, segment REGULAR, product 1 (EQUITY), NSE.</summary>
    Private Shared Sub AddAccount(screen As Form, id As String, code As String)
        Click(screen, "Add", "OK")
        Field(screen, "CmbFirmName").EditValue = "1"
        Field(screen, "cTxtBeneficiaryId").Text = id
        Field(screen, "cTxtBenCode").Text = code
        Field(screen, "CmbSegmentSelection").Text = "REGULAR"
        Field(screen, "LeProductCategory").EditValue = 1D
        Field(screen, "LeMarginExchange").EditValue = "NSE"
    End Sub

    <Fact>
    Public Sub MVMMarginMasterListsTheActiveFirms()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuDerivativesMVMMargin", Any).GetValue(menu)
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Opened(menu, item, "FrmBravaNixsMVMMarginMaster", shown)
            ' Its firm grid lists the active L&D firms (getALLFirmnumber's SQL on ldprdmast); the exchange list, filled
            ' before any firm is chosen from the hidden string table's query, stops with the program's error.
            Assert.Single(Rows(Field(screen, "grConFirm")).Select("ACPRCODE = '1'"))
            Assert.Contains("Procedure      BindcmbExchange", shown.Single())
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub
End Class
