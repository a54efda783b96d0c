Imports System.Windows.Forms
Imports Xunit

' The L&D general masters: each menu item of frmMenu opens its screen for the seeded
' user after an HO login, through the menu handler's own checks. Needs the local database and an X display.
Public Class LdGeneralMastersTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ''' <summary>Logs in as frmLogin does and gives frmMenu, the default instance the screens name.</summary>
    Private Shared Function LoggedInMenu(Optional branch As Boolean = False) As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Assert.Empty(LoginTests.Answering(Sub()
                                                  ok = login.OnLoginLoad()
                                                  If branch Then Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 1)
                                                  ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                              End Sub))
            Assert.True(ok)
        End Using
        Dim forms = Program.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", Any).GetValue(Nothing)
        Dim menu As WindowsApplication1.frmMenu = forms.GetType().GetProperty("frmMenu", Any).GetValue(forms)
        menu.Show()
        Application.DoEvents()
        Return menu
    End Function

    <Theory>
    <InlineData("mnuldBenefiaryMaster", "FrmLdBeneficiaryMaster")>
    <InlineData("mnuLDCourier", "FrmLDCourOrIntroOrAnalystMaster")>
    <InlineData("mnuLDIntroducer", "FrmLDCourOrIntroOrAnalystMaster")>
    <InlineData("mnuLdAnalystMast", "FrmLDCourOrIntroOrAnalystMaster")>
    <InlineData("mnuldDebarredEntityMast", "frmLDDebarredEntityMaster")>
    <InlineData("mnuldDepositoryMast", "frmLDDepositoryMaster")>
    <InlineData("mnuldfamily", "frmLDfamilymaster")>
    <InlineData("mnuTradingMemberDetails", "FrmLdTradingMemberMaster")>
    <InlineData("mnuldregion", "frmLDRegionmaster")>
    <InlineData("mnuLDNarrationMaster", "FrmLdNarrationmaster")>
    <InlineData("mnujrgJVTransfer", "frmLDJVTransfer")>
    <InlineData("mnuAccountGroup", "frmLDAccGroupMaster")>
    <InlineData("mnuldproduct", "frmLdProductmaster")>
    <InlineData("mnuldteamleader", "frmLdTeamleader")>
    <InlineData("mnuldbankmaster", "frmLDBankMaster")>
    <InlineData("mnuexchangecreation", "FrmLdExchangeCreation")>
    <InlineData("mnubooktypesetup", "FrmLdBookTypeSetup")>
    <InlineData("mnuldsubgrpmaster", "frmLdSubgroupmaster")>
    <InlineData("mnuInstrumentMaster", "FrmLdInstrumentMaster")>
    <InlineData("mnuLDAutomateEmail", "FrmLdAutomateEmail")>
    <InlineData("mnuDerivativesMVMMargin", "FrmBravaNixsMVMMarginMaster")>
    <InlineData("mnulddealer", "frmLDDealermaster")>
    <InlineData("mnuldzonal", "frmLDZonalmaster")>
    <InlineData("mnulddefaultfamilysetting", "frmLdFamilysetting")>
    <InlineData("mnuldrefmast", "frmLdReferenceMaster")>
    <InlineData("mnuSetupAccounts", "frmSetupAccounts")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = OtherMastersTests.LoggedInMenu(company:=OtherMastersTests.CompanyShowing(item))
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
        Try
            Dim shown = LoginTests.Answering(Sub()
                                                 button.PerformClick()
                                                 Application.DoEvents()
                                             End Sub)
            Dim opened = menu.MdiChildren.Where(Function(f) f.GetType().Name = screen).ToList()
            Assert.True(opened.Count = 1, String.Join(" | ", shown))
            Assert.True(opened(0).Visible)
        Finally
            ' Disposed here, the screens don't give their menu item back as their Exit does.
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            button.Enabled = True
        End Try
    End Sub

    ''' <summary>Runs the action and answers each message box it shows with the button named reply (OK where it has
    ''' none), as the user does, and a browse window by double-clicking the first row that holds reply; gives each
    ''' window's caption and text (a browse window's with the value it picked, a spreadsheet's with its cells).</summary>
    Private Shared Function Replying(reply As String, action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList()
                                   If TypeOf f Is WindowsApplication1.FrmCommonBrowse Then
                                       If Not f.Visible Then Continue For
                                       Dim grid As DevExpress.XtraGrid.GridControl = f.Controls.Find("grconBrowse", True).Single()
                                       Dim view = CType(grid.MainView, DevExpress.XtraGrid.Views.Grid.GridView)
                                       Dim row = Enumerable.Range(0, view.RowCount).Where(Function(r) view.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Any(Function(c) CStr(view.GetRowCellValue(r, c)) = reply)).DefaultIfEmpty(-1).First()
                                       shown.Add(f.Text & If(row < 0, "", ": " & reply))
                                       If row < 0 Then f.Close() : Continue For
                                       view.FocusedRowHandle = row
                                       GetType(Control).GetMethod("OnDoubleClick", Any).Invoke(grid.Controls.OfType(Of DataGridView)().Single(), {EventArgs.Empty})
                                       Continue For
                                   End If
                                   If f.GetType().Name = "frmCommonSearch" Then
                                       ' The Find window: reply is the field's caption and the start typed ("LD-CourierName=ravi"); Go, and the first row found is double-clicked.
                                       Field(f, "leSearchFiled").Text = reply.Split("="c)(0)
                                       Field(f, "ctxtSreachText").Text = reply.Split("="c)(1)
                                       Field(f, "cmdGo").PerformClick()
                                       Dim view As DevExpress.XtraGrid.Views.Grid.GridView = Field(f, "grvwSearch")
                                       shown.Add(f.Text & ": " & view.RowCount)
                                       If view.RowCount = 0 Then f.Close() : Continue For
                                       view.FocusedRowHandle = 0
                                       GetType(Control).GetMethod("OnDoubleClick", Any).Invoke(view.GridControl.Controls.OfType(Of DataGridView)().Single(), {EventArgs.Empty})
                                       Continue For
                                   End If
                                   If f.GetType().Name = "FrmSpreadSheet" Then
                                       Dim sheet As DevExpress.Spreadsheet.Worksheet = CType(Field(f, "SpreadsheetCtrl"), DevExpress.XtraSpreadsheet.SpreadsheetControl).ActiveWorksheet
                                       shown.Add(f.Text & ": " & String.Join("|", From r In Enumerable.Range(1, 20) From c In "ABCDEF" Select CStr(sheet.Cells(c & r).Value)))
                                       f.Close()
                                       Continue For
                                   End If
                                   Dim text = f.GetType().GetField("msgbox_text", Any)?.GetValue(f)
                                   shown.Add(f.Text & ": " & CStr(text))
                                   Dim buttons = f.Controls.OfType(Of Button)().ToList()
                                   Dim pick = If(buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = reply), buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = "OK"))
                                   If pick IsNot Nothing Then pick.PerformClick() Else f.Close()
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

    Private Shared Function Field(form As Form, name As String) As Object
        Return form.GetType().GetProperty(name, Any).GetValue(form)
    End Function

    ''' <summary>Clicks the screen's toolbar button by its caption, as LD_ToolBar names it.</summary>
    Private Shared Function Click(form As Form, button As String, reply As String) As List(Of String)
        Dim holder As Object = If(form.GetType().GetProperty("LDBarManager", Any) IsNot Nothing, form, Field(form, "mnuBarAutomate"))
        Dim bar As DevExpress.XtraBars.BarManager = holder.GetType().GetProperty(If(holder Is form, "LDBarManager", "brMainMenu"), Any).GetValue(holder)
        Dim item = bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().First(Function(i) i.Name = button)
        Return Replying(reply, Sub()
                                   item.PerformClick()
                                   Application.DoEvents()
                               End Sub)
    End Function

    Private Shared Sub Navigate(form As Form, button As String)
        Dim navigator As Control = Field(form, "dnFillDisplay")
        Dim buttons = navigator.Controls.Cast(Of Control).SelectMany(Function(c) c.Controls.OfType(Of Button)())
        Assert.Empty(Replying("OK", Sub() GetType(Button).GetMethod("OnClick", Any).Invoke(buttons.First(Function(b) b.Text = button), {EventArgs.Empty})))
    End Sub

    Private Shared Function Rows(grid As Object) As DataTable
        Return CType(grid.DataSource, DataTable)
    End Function

    <Fact>
    Public Sub DepositoryMasterAddsFindsChangesAndDeletesAParticipant()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldDepositoryMast", Any).GetValue(menu)
        Try
            ' It opens on the participants there are (its load reads the first).
            Assert.Empty(Replying("OK", Sub()
                                            item.PerformClick()
                                            Application.DoEvents()
                                        End Sub))
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "frmLDDepositoryMaster")

            ' Add for both firms; an empty name first gets the screen's own message.
            Click(screen, "Add", "OK")
            Field(screen, "CmbFirmName").EditValue = "1, 2"
            Field(screen, "cTxtDpCode").Text = "IN300999"
            Field(screen, "cTxtPinCode").Text = "400001"
            Field(screen, "cTxtAddress1").Text = "1 Dalal Street"
            Assert.Contains("ZENSATRO -Depository Master: Dp Name Cannot be left Blank.", Click(screen, "Save", "Yes"))
            Field(screen, "cCtxtDpName").Text = "Central Depository Participant"
            Dim saved = Click(screen, "Save", "Yes")
            Assert.Contains("ZENSATRO -Depository Master: Record Saved Successfully", saved)
            Dim grid = Rows(Field(screen, "grConDepository"))
            Assert.Equal(2, grid.Select("[DP Code] = 'IN300999'").Length)
            Assert.Equal("Central Depository Participant", Field(screen, "cCtxtDpName").Text)

            ' The same code again for a firm that has it: the procedure refuses it.
            Click(screen, "Add", "OK")
            Field(screen, "CmbFirmName").EditValue = "1"
            Field(screen, "cTxtDpCode").Text = "IN300999"
            Field(screen, "cCtxtDpName").Text = "Again"
            Field(screen, "cTxtPinCode").Text = "400001"
            Assert.Contains("ZENSATRO -Depository Master: DP Code IN300999 already exists for the firm.", Click(screen, "Save", "Yes"))
            ' Escape leaves the add, as the user does.
            Replying("Yes", Sub() screen.GetType().GetMethod("frmLDDepositoryMaster_KeyDown", Any).Invoke(screen, {screen, New KeyEventArgs(Keys.Escape)}))

            ' Find it again through Browse (the user double-clicks its row), then change it.
            Field(screen, "cCtxtDpName").Text = ""
            Assert.Contains("Browse : Depository Participant Master: IN300999", Click(screen, "Browse", "IN300999"))
            Assert.Equal("IN300999", Field(screen, "cTxtDpCode").Text)
            Assert.Equal("Central Depository Participant", Field(screen, "cCtxtDpName").Text)
            Click(screen, "Edit", "OK")
            Field(screen, "cCtxtDpName").Text = "Renamed Participant"
            ' The update then shows the first participant (db/117's), whose empty fields it trims with no error.
            Dim updated = Click(screen, "Save", "Yes")
            Assert.Contains("ZENSATRO -Depository Master: Record Updated Successfully", updated)
            Assert.False(updated.Any(Function(m) m.Contains("DBNull")), String.Join(" | ", updated))
            ' Browse shows the participant of the firm of its row: the change is that firm's.
            grid = Rows(Field(screen, "grConDepository"))
            Assert.Equal(1, grid.Select("[DP Code] = 'IN300999' AND [Depository Name] = 'Renamed Participant'").Length)

            ' Delete it from the firm shown (the navigator's last row is one of its firms).
            Navigate(screen, ">|")
            Assert.Equal("IN300999", Field(screen, "cTxtDpCode").Text)
            Assert.Contains("ZENSATRO -Depository Master:  Record Deleted Successfully", Click(screen, "Delete", "Yes"))
            Assert.Single(Rows(Field(screen, "grConDepository")).Select("[DP Code] = 'IN300999'"))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    <Fact>
    Public Sub DebarredEntityMasterAddsChangesAndDeletesAnEntityOfTwoFirms()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldDebarredEntityMast", Any).GetValue(menu)
        Dim open = Function() As Form
                       Assert.Empty(Replying("OK", Sub()
                                                       item.PerformClick()
                                                       Application.DoEvents()
                                                   End Sub))
                       Return menu.MdiChildren.Single(Function(f) f.GetType().Name = "frmLDDebarredEntityMaster")
                   End Function
        Try
            Dim screen = open()
            Click(screen, "Add", "OK")
            Field(screen, "CmbFirmNumber").EditValue = "1, 2"
            Field(screen, "cTxtEntityName").Text = "RAMESH TRADERS"
            Field(screen, "cTxtReason").Text = "SEBI ORDER"
            Assert.Contains("ZENSATRO -Debarred Entity Master: Saved Successfully.", Click(screen, "Save", "Yes"))
            Assert.Equal(2L, CLng(Scalar("select count(*) from ldbo.tbldebarredentity where caccountname = 'RAMESH TRADERS' and dstartdate = current_date")))
            screen.Dispose()
            item.Enabled = True

            ' Opened again, it shows the entity in both firms; Edit changes it in the firms ticked, Delete removes it.
            screen = open()
            Assert.Equal(2, Rows(Field(screen, "grConDebbaredEntity")).Rows.Count)
            Assert.Equal("RAMESH TRADERS", Field(screen, "cTxtEntityName").Text)
            Click(screen, "Edit", "OK")
            Field(screen, "cTxtMiddleName").Text = "KUMAR"
            Assert.Contains("ZENSATRO -Debarred Entity Master: Updated Successfully.", Click(screen, "Save", "Yes"))
            Assert.Equal(2L, CLng(Scalar("select count(*) from ldbo.tbldebarredentity where csecondname = 'KUMAR'")))
            Assert.Contains("ZENSATRO -Debarred Entity Master: Deleted Successfully.", Click(screen, "Delete", "Yes"))
            Assert.Equal(0L, CLng(Scalar("select count(*) from ldbo.tbldebarredentity")))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    <Fact>
    Public Sub TradingMemberMasterAddsFindsChangesAndDeletesAClientCode()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuTradingMemberDetails", Any).GetValue(menu)
        Try
            Assert.Empty(Replying("OK", Sub()
                                            item.PerformClick()
                                            Application.DoEvents()
                                        End Sub))
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmLdTradingMemberMaster")
            ' It opens on the seeded trading member, its firm ticked.
            Assert.Equal(1, Rows(Field(screen, "grConFirm")).Select("FirmNumber = '1'").Single()("Select"))
            Assert.Equal("TMC00", Field(screen, "cTxtTMClientCode").Text)
            ' Browse finds it again (the user double-clicks its row).
            Field(screen, "cTxtTradingMember").Text = ""
            Assert.Contains("Browse : Trading Member Master: TMC00", Click(screen, "Browse", "TMC00"))
            Assert.Equal("TM00", Field(screen, "cTxtTradingMember").Text)
            ' Excel shows the grid's rows in a spreadsheet.
            Assert.Contains(Click(screen, "Excel", "OK"), Function(m) m.Contains("|TMC00|"))

            Click(screen, "Add", "OK")
            Field(screen, "ChkCmbFirm").EditValue = "1"
            Field(screen, "leexchange").EditValue = "NSE"
            Field(screen, "cTxtTradingMember").Text = "TM01"
            Field(screen, "cTxtTMClientCode").Text = "TMC01"
            Field(screen, "cTxtReplaceClientCode").Text = "C002"
            Assert.Contains("ZENSATRO -Trading Member Master:  Record Saved Successfully", Click(screen, "Save", "Yes"))

            ' Find it again in the screen's grid: focusing its row shows it and ticks its firm.
            Dim grid = Rows(Field(screen, "grConTradingMember"))
            Dim row = grid.Rows.IndexOf(grid.Select("CTMClientCode = 'TMC01'").Single())
            Replying("OK", Sub() Field(screen, "grVwTradingMember").FocusedRowHandle = row)
            Assert.Equal("TM01", Field(screen, "cTxtTradingMember").Text)
            Assert.Equal("BINA SHAH", Field(screen, "cTxtReplaceClientName").Text)

            ' Change the client that stands for it; one the firm doesn't have is refused before the save.
            Click(screen, "Edit", "OK")
            Field(screen, "cTxtReplaceClientCode").Text = "C999"
            Assert.Contains("ZENSATRO - Trading Member Master:  Replace Client Code Does not exist in Selected Firm", Click(screen, "Save", "Yes"))
            Field(screen, "cTxtReplaceClientCode").Text = "C001"
            Assert.Contains("ZENSATRO -Trading Member Master:  Record Updated Successfully", Click(screen, "Save", "Yes"))
            Assert.Equal("C001", Rows(Field(screen, "grConTradingMember")).Select("CTMClientCode = 'TMC01'").Single()("ClientCode"))

            Assert.Contains("ZENSATRO -Trading Member Master:  Record Deleted Successfully", Click(screen, "Delete", "Yes"))
            Assert.Empty(Rows(Field(screen, "grConTradingMember")).Select("CTMClientCode = 'TMC01'"))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    <Theory>
    <InlineData("mnuLDCourier", "Courier")>
    <InlineData("mnuLDIntroducer", "Introducer")>
    <InlineData("mnuLdAnalystMast", "Analyst")>
    Public Sub CourierIntroducerAndAnalystMastersSaveFindChangeAndDeleteACode(menuItem As String, kind As String)
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(menuItem, Any).GetValue(menu)
        Try
            Replying("OK", Sub()
                               item.PerformClick()
                               Application.DoEvents()
                           End Sub)
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmLDCourOrIntroOrAnalystMaster")
            Click(screen, "Add", "OK")
            Field(screen, "chkCboEditFirmNo").EditValue = "1, 2"
            Field(screen, "ctxtCode").Text = "I01"
            Field(screen, "ctxtName").Text = "Ravi " & kind
            Field(screen, "ctxtAdd1").Text = "1 Park Road"
            Field(screen, "ntxtPincode").Text = "400001"
            Assert.Contains(Click(screen, "Save", "Yes"), Function(m) m.EndsWith(kind & " Master: Saved Successfully."))
            ' Find it again through Browse, change its name and delete it.
            Field(screen, "ctxtName").Text = ""
            Assert.Contains(Click(screen, "Browse", "I01"), Function(m) m.EndsWith(kind & ": I01"))
            Assert.Equal("Ravi " & kind, Field(screen, "ctxtName").Text)
            ' And through Find: the start of its name typed, Go, its row (one a firm) picked.
            Field(screen, "ctxtName").Text = ""
            Assert.Contains(Click(screen, "Find", "LD-" & If(kind = "Analyst", kind, "Courier") & "Name=ravi"), Function(m) m.EndsWith(": 2"))
            Assert.Equal("Ravi " & kind, Field(screen, "ctxtName").Text)
            Click(screen, "Edit", "OK")
            Field(screen, "ctxtName").Text = "Ravi K " & kind
            Assert.Contains(Click(screen, "Save", "Yes"), Function(m) m.EndsWith(kind & " Master: Updated Successfully."))
            Assert.Equal(2L, CLng(Scalar("select count(*) from ldbo.tbl" & kind & " where c" & kind & "code = 'I01' and c" & kind & "name = 'Ravi K " & kind & "'")))
            Assert.Contains(Click(screen, "Delete", "Yes"), Function(m) m.EndsWith(kind & " Master: Deleted Successfully."))
            Assert.Equal(0L, CLng(Scalar("select count(*) from ldbo.tbl" & kind & " where c" & kind & "code = 'I01'")))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub
    <Fact>
    Public Sub ZonalMasterAddsFindsChangesAndDeletesAZone()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldzonal", Any).GetValue(menu)
        Try
            ' It opens on the first zone, each zone a firm's, with no message.
            Assert.Empty(Replying("OK", Sub()
                                            item.PerformClick()
                                            Application.DoEvents()
                                        End Sub))
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "frmLDZonalmaster")

            ' Add for both firms; an empty name first gets the screen's own message.
            Click(screen, "Add", "OK")
            Field(screen, "chkCboEditFirmNo").EditValue = "1, 2"
            Field(screen, "ctxtZonalCode").Text = "SOUTH"
            Field(screen, "ctxtAdd1").Text = "1 Mount Road"
            Assert.Contains("ZENSATRO - Ld Zonal Master: Zonal Name cannot be blank.", Click(screen, "Save", "Yes"))
            Field(screen, "ctxtZonalName").Text = "Southern Zone"
            Assert.Contains("ZENSATRO - Ld Zonal Master: Saved Successfully.", Click(screen, "Save", "Yes"))
            Dim grid = Rows(Field(screen, "grConAllData"))
            Assert.Equal(2, grid.Select("Code = 'SOUTH'").Length)

            ' Find it again in the screen's grid: focusing its row shows it and ticks its firm.
            Dim row = grid.Rows.IndexOf(grid.Select("Code = 'SOUTH' AND FirmNumber = '2'").Single())
            Replying("OK", Sub() Field(screen, "grVWAllData").FocusedRowHandle = row)
            Assert.Equal("Southern Zone", Field(screen, "ctxtZonalName").Text)
            Assert.Equal("2", CStr(Field(screen, "chkCboEditFirmNo").EditValue))

            Click(screen, "Edit", "OK")
            Field(screen, "ctxtZonalName").Text = "South Zone"
            Assert.Contains("ZENSATRO - Ld Zonal Master: Updated Successfully.", Click(screen, "Save", "Yes"))
            Assert.Equal(2, Rows(Field(screen, "grConAllData")).Select("Code = 'SOUTH' AND Name = 'South Zone'").Length)

            ' The save shows the first zone again: find it and delete it from the firms its firm grid ticks (both).
            grid = Rows(Field(screen, "grConAllData"))
            Replying("OK", Sub() Field(screen, "grVWAllData").FocusedRowHandle = grid.Rows.IndexOf(grid.Select("Code = 'SOUTH' AND FirmNumber = '1'").Single()))
            Assert.Contains("ZENSATRO - Ld Zonal Master: Deleted Successfully.", Click(screen, "Delete", "Yes"))
            Assert.Empty(Rows(Field(screen, "grConAllData")).Select("Code = 'SOUTH'"))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    <Fact>
    Public Sub FamilySettingStartsAnEntryAndChecksItsFirmBranchAndFamily()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnulddefaultfamilysetting", Any).GetValue(menu)
        Try
            Replying("OK", Sub()
                               item.PerformClick()
                               Application.DoEvents()
                           End Sub)
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "frmLdFamilysetting")
            Dim bar As DevExpress.XtraBars.BarManager = Field(screen, "brMainMenu")
            Dim press = Function(name As String, reply As String) Replying(reply, Sub()
                                                                                    bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().First(Function(i) i.Name = name).PerformClick()
                                                                                    Application.DoEvents()
                                                                                End Sub)
            ' Save starts a new entry (after its question); Confirm checks the firm, branch and family in turn.
            Assert.Contains(press("sf_btnSave", "Yes"), Function(m) m.Contains("Do you want to continue?"))
            Assert.Contains(press("sf_btnConfirm", "OK"), Function(m) m.Contains("Please Select the Firm Name"))
            Field(screen, "leldfirmname").EditValue = "1"
            Assert.Contains(press("sf_btnConfirm", "OK"), Function(m) m.Contains("Please Select the Branch.."))
            Field(screen, "ctxtbranchcode").Text = "HO"
            Assert.Contains(press("sf_btnConfirm", "OK"), Function(m) m.Contains("Please Select the Family Code"))
            ' The rest of the save reads the family's grids, which its hidden-string queries fill (README).
            ' Close asks first, closes the screen and gives the menu item back.
            item.Enabled = False
            Assert.Contains(press("sf_btnclose", "Yes"), Function(m) m.Contains("Do you want to close this screen?"))
            Assert.True(screen.IsDisposed)
            Assert.True(item.Enabled)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    ''' <summary>Exit on the toolbar of FrmCore's screens asks first, closes the screen and gives its menu item back (the
    ''' reference master's records, which Add and the navigator need, come from the hidden string table, README).</summary>
    <Theory>
    <InlineData("mnuldrefmast", "frmLdReferenceMaster")>
    <InlineData("mnuldzonal", "frmLDZonalmaster")>
    <InlineData("mnuLdPoaCategoryMaster", "FrmLdPOACategory")>
    <InlineData("mnucarryBrok", "frmDisplayCarrybrok")>
    Public Sub ExitClosesTheScreenAndGivesItsMenuItemBack(menuItem As String, screenName As String)
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(menuItem, Any).GetValue(menu)
        Try
            Replying("OK", Sub()
                               item.PerformClick()
                               Application.DoEvents()
                           End Sub)
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = screenName)
            Assert.False(item.Enabled)
            Assert.Equal({"ZENSATRO - " & screen.Text & ":  Do You Want To Exit ?   "}, Click(screen, "Exit", "Yes"))
            Assert.True(screen.IsDisposed)
            Assert.True(item.Enabled)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    <Fact>
    Public Sub SetupAccountsAddAsksForTheFirmBeforeItsSave()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuSetupAccounts", Any).GetValue(menu)
        Try
            Replying("OK", Sub()
                               item.PerformClick()
                               Application.DoEvents()
                           End Sub)
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "frmSetupAccounts")
            Dim bar As DevExpress.XtraBars.BarManager = Field(screen, "BrMainMenu")
            Dim press = Function(name As String, reply As String) Replying(reply, Sub()
                                                                                    bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().First(Function(i) i.Name = name).PerformClick()
                                                                                    Application.DoEvents()
                                                                                End Sub)
            ' Exit asks first (No keeps the screen); Add (through its role check) opens a new account for the firms to be
            ' chosen; Save wants the firm first.
            Assert.Contains(press("Exit", "No"), Function(m) m.Contains("Do You Want To Exit"))
            Assert.False(screen.IsDisposed)
            press("Add", "OK")
            Assert.True(CType(Field(screen, "ccboFirmnumber"), Control).Visible)
            Assert.Contains(press("Save", "OK"), Function(m) m.Contains("Firm number not be left blank"))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    ' On a Branch login the zonal master saves and deletes a zone through the service's host.
    <Fact>
    Public Sub ZonalMasterSavesAndDeletesThroughTheServiceOnABranchLogin()
        Using host = BranchLoginTests.StartedHost()
            Dim menu As WindowsApplication1.frmMenu = Nothing
            Dim item As DevExpress.XtraBars.BarItem = Nothing
            Try
                menu = LoggedInMenu(branch:=True)
                item = menu.GetType().GetProperty("mnuldzonal", Any).GetValue(menu)
                Replying("OK", Sub()
                                   item.PerformClick()
                                   Application.DoEvents()
                               End Sub)
                Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "frmLDZonalmaster")
                Click(screen, "Add", "OK")
                Field(screen, "chkCboEditFirmNo").EditValue = "1"
                Field(screen, "ctxtZonalCode").Text = "BRZON"
                Field(screen, "ctxtZonalName").Text = "Branch Zone"
                Assert.Contains("ZENSATRO - Ld Zonal Master: Saved Successfully.", Click(screen, "Save", "Yes"))
                Dim grid = Rows(Field(screen, "grConAllData"))
                Replying("OK", Sub() Field(screen, "grVWAllData").FocusedRowHandle = grid.Rows.IndexOf(grid.Select("Code = 'BRZON'").Single()))
                Assert.Contains("ZENSATRO - Ld Zonal Master: Deleted Successfully.", Click(screen, "Delete", "Yes"))
                Assert.Empty(Rows(Field(screen, "grConAllData")).Select("Code = 'BRZON'"))
            Finally
                Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                If menu IsNot Nothing Then
                    For Each f In menu.MdiChildren
                        f.Dispose()
                    Next
                End If
                If item IsNot Nothing Then item.Enabled = True
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub
    ' The bank master keeps its banks in BANK@CMLDLINK through sp_ldbankmast (db/182): it opens with no
    ' message, adds a bank (for the login's default firm, which its save sends in place of the firms ticked), refuses
    ' the same code again, changes it and deletes it.
    <Fact>
    Public Sub BankMasterAddsChangesAndDeletesABank()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldbankmaster", Any).GetValue(menu)
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Opened(menu, item, "frmLDBankMaster", shown)
            Assert.DoesNotContain(shown, Function(m) m.Contains("Error"))
            Dim shownTips = Tips(screen)
            Dim fill = Sub()
                           Assert.Empty(Click(screen, "Add", "OK"))
                           Field(screen, "chkCboEditFirmNo").EditValue = "1, 2"
                           Field(screen, "ctxtBankCode").Text = "HDFC1"
                           Field(screen, "CtxtBankName").Text = "HDFC BANK"
                           Field(screen, "CmbPaymentMode").Text = "NEFT"
                           Field(screen, "ctxtAdd1").Text = "1 BANK STREET"
                           Field(screen, "ntxtPinCode").Text = "400001"
                       End Sub
            fill()
            Assert.Equal({"ZENSATRO - Ld Bank Master:  Do You Want To Save ?   ", "ZENSATRO - Ld Bank Master: Saved Successfully."}, Click(screen, "Save", "Yes"))
            Assert.Equal("1|HDFC BANK|NEFT", CStr(Scalar("select firmnumber || '|' || fibsacct || '|' || cpaymentmode from ldbo.bank where oowncode = 'HDFC1'")))
            Assert.Equal("HDFC1", Field(screen, "ctxtBankCode").Text)
            ' Browse and Find list the firm's banks.
            Assert.Contains(Click(screen, "Browse", "HDFC1"), Function(m) m.EndsWith(": HDFC1"))
            Assert.Contains(Click(screen, "Find", "LD-BankCode=HDFC1"), Function(m) m.EndsWith(": 1"))
            fill()
            Click(screen, "Save", "Yes")
            Assert.Contains("Bank code already exists.", shownTips)
            Click(screen, "Save", "No")
            Click(screen, "Edit", "OK")
            Field(screen, "CtxtBankName").Text = "HDFC BANK MUMBAI"
            Assert.Contains("ZENSATRO - Ld Bank Master: Updated Successfully.", Click(screen, "Save", "Yes"))
            Assert.Equal("HDFC BANK MUMBAI", CStr(Scalar("select fibsacct from ldbo.bank where oowncode = 'HDFC1'")))
            Assert.Contains("ZENSATRO - Ld Bank Master: Deleted Successfully.", Click(screen, "Delete", "Yes"))
            Assert.Equal(0L, CLng(Scalar("select count(*) from ldbo.bank")))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    ' The team leader master's check for a code that exists and its save (db/182): its records come from the
    ' hidden string table (README), so it opens on that query's error; Add for both firms saves the team leader.
    <Fact>
    Public Sub TeamLeaderMasterSavesATeamLeaderForBothFirms()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldteamleader", Any).GetValue(menu)
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Opened(menu, item, "frmLdTeamleader", shown)
            Dim shownTips = Tips(screen)
            Dim fill = Sub()
                           Click(screen, "Add", "OK")
                           Field(screen, "chkCboEditFirmNo").EditValue = "1, 2"
                           Field(screen, "ctxtTeamLeaderCode").Text = "TL001"
                           Field(screen, "CtxtTeamLeaderName").Text = "LEADER ONE"
                           Field(screen, "ctxtAdd1").Text = "2 MG ROAD"
                       End Sub
            fill()
            shown = Click(screen, "Save", "Yes")
            Assert.Equal("ZENSATRO - Ld / Teamleader: Saved Successfully.", shown(1))
            Assert.Equal(2L, CLng(Scalar("select count(*) from ldteamleadermaster where gteamleader = 'TL001' and teamname = 'LEADER ONE'")))
            fill()
            Click(screen, "Save", "Yes")
            Assert.Contains("Take Leader code already exists.", shownTips)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    ' The product master (db/182) opens on its builder's tables with no message and keeps a product for both
    ' firms through cmdm_GetIns_LDPRODMAST; it shows the message after the reply's "99~".
    <Fact>
    Public Sub ProductMasterSavesAProductForBothFirms()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldproduct", Any).GetValue(menu)
        Try
            Dim shown As List(Of String) = Nothing
            Dim screen = Opened(menu, item, "frmLdProductmaster", shown)
            Assert.Empty(shown)
            Assert.Empty(Click(screen, "Add", "OK"))
            Field(screen, "chkCboEditFirmNo").EditValue = "1, 2"
            Field(screen, "ntxtProductCode").Text = "77"
            Field(screen, "ctxtProductName").Text = "EQUITY CASH"
            Assert.Contains("ZENSATRO - Product Master: Saved Successfully.", Click(screen, "Save", "Yes"))
            Assert.Equal(2L, CLng(Scalar("select count(*) from ldprodmast where ccodeno = '77' and cproddesc = 'EQUITY CASH'")))
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    ' The sub-group master: closing its firm list refills its branches through getLDSubgroupmaster, whose
    ' query the hidden string table gives (the database's syntax error at the firms, README); the list that query leaves
    ' holds no table, which its branch check now counts as no branch, so closing the list again does not end the program.
    <Fact>
    Public Sub SubGroupMasterFirmListClosesTwiceOnItsBranchQuerysError()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuldsubgrpmaster", Any).GetValue(menu)
        Try
            Dim screen = Opened(menu, item, "frmLdSubgroupmaster")
            Dim shownTips = Tips(screen)
            Click(screen, "Add", "OK")
            Field(screen, "chkCboEditFirmNo").EditValue = "1, 2"
            ' Opened and closed as the user does once the firms are ticked (the list's own popup).
            Dim firms As DevExpress.XtraEditors.PopupBaseEdit = Field(screen, "chkCboEditFirmNo")
            For i = 1 To 2
                Dim shown = Replying("OK", Sub()
                                               firms.ShowPopup()
                                               Application.DoEvents()
                                               firms.ClosePopup()
                                               Application.DoEvents()
                                           End Sub)
                Assert.Contains("syntax error at or near ""'2'""", Assert.Single(shown))
            Next
            Field(screen, "ctxtSubGrpCode").Text = "SG01"
            Field(screen, "CtxtSubGrpName").Text = "Sub Group One"
            Click(screen, "Save", "Yes")
            Assert.Equal("No Branch Exists.", shownTips.Last())
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    ''' <summary>The first value the query gives, as the program reads its tables (LdBrokerageTests.Scalar).</summary>
    Private Shared Function Scalar(sql As String) As Object
        Return GetType(LdBrokerageTests).GetMethod("Scalar", Any).Invoke(Nothing, {sql})
    End Function

    ''' <summary>The screen's tips, as the user reads them beside its boxes.</summary>
    Private Shared Function Tips(screen As Form) As List(Of String)
        Dim shown As New List(Of String)
        Dim tooltip As DevExpress.Utils.ToolTipController = screen.GetType().GetField("moCcmTooltip", Any).GetValue(screen)
        AddHandler tooltip.BeforeShow, Sub(s, e) shown.Add(e.ToolTip.Trim())
        Return shown
    End Function

    ' The exchange master saves an exchange for the firms chosen through sp_ldexchangecreation; its records come from
    ' the hidden string table (README), so its own check for a code that exists is where the user meets it again.
    <Fact>
    Public Sub ExchangeMasterSavesAnExchangeForItsFirms()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuexchangecreation", Any).GetValue(menu)
        Try
            Replying("OK", Sub()
                               item.PerformClick()
                               Application.DoEvents()
                           End Sub)
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = "FrmLdExchangeCreation")
            Dim shownTips = Tips(screen)
            Dim fill = Sub()
                           Click(screen, "Add", "OK")
                           Field(screen, "chkCboEditFirmNo").EditValue = "1, 2"
                           Field(screen, "ctxtExchangeCode").Text = "NCX"
                           Field(screen, "CtxtExchangeName").Text = "New Commodity Exchange"
                           Field(screen, "leOperationType").EditValue = "N"
                           Field(screen, "leCCCMCode").EditValue = "NSE"
                           Field(screen, "cboDownloadCode").Text = "NCX1"
                           Field(screen, "ctxtWapOption").Text = "Y"
                           Field(screen, "ntxtOrderPreference").Text = "1"
                       End Sub
            fill()
            Field(screen, "CtxtExchangeName").Text = ""
            Click(screen, "Save", "Yes")
            Assert.Contains("Enter the exchange name.", shownTips)
            fill()
            Assert.Contains("ZENSATRO - Exchange Creation: Saved Successfully.", Click(screen, "Save", "Yes"))
            Assert.Equal(2L, CLng(Scalar("select count(*) from ldbo.tblexchangecreation where code = 'NCX' and cexchangename = 'New Commodity Exchange'")))
            ' The same code again: the screen's check finds it before the save.
            fill()
            Assert.DoesNotContain("ZENSATRO - Exchange Creation: Saved Successfully.", Click(screen, "Save", "Yes"))
            Assert.Contains("CEXCHANGENAME code already exists.", shownTips)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub
    ' The sub-group master and the book type setup check their fields before the save; the branches of the one and
    ' the exchanges of the other come from the hidden string table (README), so the save stops on that check.
    <Theory>
    <InlineData("mnuldsubgrpmaster", "frmLdSubgroupmaster", "ctxtSubGrpCode", "CtxtSubGrpName", "No Branch Exists.")>
    <InlineData("mnubooktypesetup", "FrmLdBookTypeSetup", "ctxtDematBookType", "ctxtCDSLBookType", "Exchange Name Can Not be Empty")>
    Public Sub SaveStopsOnTheListTheHiddenStringsFill(menuItem As String, screenName As String, code As String, name As String, tip As String)
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(menuItem, Any).GetValue(menu)
        Try
            Replying("OK", Sub()
                               item.PerformClick()
                               Application.DoEvents()
                           End Sub)
            Dim screen = menu.MdiChildren.Single(Function(f) f.GetType().Name = screenName)
            Dim shownTips = Tips(screen)
            Click(screen, "Add", "OK")
            Field(screen, "chkCboEditFirmNo").EditValue = "1"
            Field(screen, code).Text = "SG01"
            Field(screen, name).Text = "Sub Group One"
            Dim shown = Click(screen, "Save", "Yes")
            Assert.Equal(tip, shownTips.Last())
            Assert.Single(shown)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub
    ' The account group master (another program's screen) fills its look-ups and navigator from its tables (db/117);
    ' only its grid's given SQL, which names acprcode in both its tables, stops with the database's error. Its Add and
    ' Delete check role names that come from the hidden string table, so its save is not reached (README).
    <Fact>
    Public Sub AccountGroupMasterLoadsItsListsFromItsTables()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnuAccountGroup", Any).GetValue(menu)
        Try
            Dim shown = Replying("OK", Sub()
                                           item.PerformClick()
                                           Application.DoEvents()
                                       End Sub)
            Assert.Contains("column reference ""acprcode"" is ambiguous", Assert.Single(shown))
            Assert.Single(menu.MdiChildren, Function(f) f.GetType().Name = "frmLDAccGroupMaster")
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub

    ' The dealer master: closing its firm list clears the entry for the firms ticked, which the list keeps, so
    ' Save goes past its firm check; it stops at the branch, whose list the hidden string table fills (README).
    <Fact>
    Public Sub DealerMasterKeepsTheFirmsTickedAsItsListCloses()
        Dim menu = LoggedInMenu()
        Dim item As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnulddealer", Any).GetValue(menu)
        Try
            Dim screen = Opened(menu, item, "frmLDDealermaster")
            Dim shownTips = Tips(screen)
            Click(screen, "Add", "OK")
            Dim firms As DevExpress.XtraEditors.PopupBaseEdit = Field(screen, "chkCboEditFirmNo")
            firms.ShowPopup()
            Dim drop = CType(GetType(DevExpress.XtraEditors.PopupBaseEdit).GetField("_drop", Any).GetValue(firms), ToolStripDropDown)
            Dim list = CType(drop.Items.Cast(Of ToolStripControlHost).Single().Control, CheckedListBox)
            For i = 0 To list.Items.Count - 1
                Dim at = list.GetItemRectangle(i)
                OtherMastersTests.ClickIn(list, 5, at.Top + 3)
                Application.DoEvents()
            Next
            firms.ClosePopup()
            Application.DoEvents()
            Assert.Equal("CCM COMMODITIES LTD, CCM SECURITIES LTD", firms.Text)
            Field(screen, "ctxtDealerCode").Text = "DLR1"
            Field(screen, "CtxtDealerName").Text = "RAVI DEALER"
            Click(screen, "Save", "Yes")
            Assert.Equal("Branch Code should not be empty", shownTips.Last())
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            item.Enabled = True
        End Try
    End Sub
End Class
