Imports System.Windows.Forms
Imports Xunit

' The L&D brokerage masters as frmMenu opens them for the seeded user after the HO login,
' against the local database (db/start.sh, db/116_ld_brokerage.sql). Needs an X display.
Public Class LdBrokerageTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly

    Private Shared Sub LogIn(Optional item As String = Nothing)
        OtherMastersTests.LogIn(item)
    End Sub

    ''' <summary>Clicks the menu item as the user does: frmMenu's own handler opens the screen.</summary>
    Private Shared Function OpenFromMenu(menu As WindowsApplication1.frmMenu, item As String) As Form
        Dim barItem = CType(menu.GetType().GetField("_" & item, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
        barItem.PerformClick()
        Application.DoEvents()
        Return menu.MdiChildren.Single()
    End Function

    <Theory>
    <InlineData("mnuProductschememaster", "frmProductSchemeMaster")>
    <InlineData("mnucarryBrok", "frmDisplayCarrybrok")>
    <InlineData("mnuConScripBrok", "frmDisplayConScripBrok")>
    <InlineData("mnuutisubbrok", "frmUtisubbrokerMast")>
    <InlineData("mnuExtraChargeMast", "frmLanbeDexExtracharge")>
    <InlineData("mnuDelBrok", "frmDisplayDelbrok")>
    <InlineData("mnuJobBrok", "frmDisplayJobBrok")>
    <InlineData("mnuTurnoverBrok", "frmDisplayTurnover")>
    <InlineData("mnuBrokSchemeMaster", "frmBrokschemeMaster")>
    <InlineData("mnuTerminalBrok", "frmDisplayTerminalBrok")>
    <InlineData("mnuOptWriterBrok", "frmDisplayOptionBrok")>
    <InlineData("mnuNormalDeviceBrok", "frmNormalDeviceBrok")>
    <InlineData("mnuDeliveryDeviceBrok", "frmDeliveryDeviceBrok")>
    <InlineData("mnuclscripbrok", "frmDisplayClScripBrok")>
    <InlineData("mnuldBulkBrokUpdate", "frmLDBulkBrokUpdate")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        LogIn(item)
        Dim menu As New WindowsApplication1.frmMenu()
        Dim opened As Form = Nothing, wasShown As Boolean
        ' The messages the screens still show on opening (Action Audit, General Module) are closed as the user does.
        LoginTests.Answering(Sub()
                                 menu.Show()
                                 opened = OpenFromMenu(menu, item)
                                 wasShown = opened.Visible
                                 opened.Dispose()
                                 menu.Hide()
                             End Sub)
        Assert.Equal(screen, opened.GetType().Name)
        Assert.True(wasShown)
    End Sub

    ''' <summary>Answers the program's questions with Yes (its "Do You Want To Save/Delete") and closes the other messages; gives their texts.</summary>
    Private Shared Function AnsweringYes(action As Action) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                   ' Mono's message box keeps its text in a field of its own.
                                   shown.Add(String.Join("", f.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
                                   Dim yes = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                   If yes IsNot Nothing Then yes.PerformClick() Else f.Close()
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

    Private Shared Sub Click(manager As DevExpress.XtraBars.BarManager, name As String)
        manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name).PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>The toolbar of a screen of the L&D base: its own LDBarManager, or its menu bar's (mnuBarAutomate).</summary>
    Private Shared Function Toolbar(screen As Form) As DevExpress.XtraBars.BarManager
        Dim any = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public
        Dim own = screen.GetType().GetProperty("LDBarManager", any)
        If own IsNot Nothing Then Return CType(own.GetValue(screen), DevExpress.XtraBars.BarManager)
        Dim holder = screen.GetType().GetProperty("mnuBarAutomate", any).GetValue(screen)
        Return CType(holder.GetType().GetProperty("brMainMenu", any).GetValue(holder), DevExpress.XtraBars.BarManager)
    End Function

    Private Shared Function Field(Of T)(screen As Form, name As String) As T
        Return CType(screen.GetType().GetField("_" & name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), T)
    End Function

    <Fact>
    Public Sub SubBrokerIsAddedFoundModifiedAndDeleted()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        LoginTests.Answering(Sub()
                                 menu.Show()
                                 screen = OpenFromMenu(menu, "mnuutisubbrok")
                             End Sub)
        Dim manager = Field(Of DevExpress.XtraBars.BarManager)(screen, "brMainMenu")
        Dim code = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ntxtSubBrokerCode")
        Dim name = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtSubBrokerName")
        Dim grid = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwUTISubBroker")
        Dim names = Function() Enumerable.Range(0, grid.RowCount).Select(Function(i) CStr(grid.GetRowCellValue(i, "CSUBBROKERNAME"))).ToList()
        Try
            For Each added In {("701", "NORTHDESK"), ("702", "SOUTHDESK")}
                LoginTests.Answering(Sub()
                                         Click(manager, "Add")
                                         code.Text = added.Item1
                                         name.Text = added.Item2
                                     End Sub)
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, AnsweringYes(Sub() Click(manager, "Save")))
            Next
            Assert.Contains("NORTHDESK", names())
            Assert.Contains("SOUTHDESK", names())

            LoginTests.Answering(Sub()
                                     Click(manager, "Edit")
                                     code.Text = "701"
                                     name.Text = "NORTH DESK"
                                 End Sub)
            Assert.Equal({"Do You Want To Save", "Master Name Contains Junk Characters"}, AnsweringYes(Sub() Click(manager, "Save")))
            name.Text = "NORTHDESKTWO"
            AnsweringYes(Sub() Click(manager, "Save"))
            Assert.Contains("NORTHDESKTWO", names())

            code.Text = "702"
            name.Text = "SOUTHDESK"
            AnsweringYes(Sub() Click(manager, "Delete"))
            Assert.DoesNotContain("SOUTHDESK", names())
        Finally
            LoginTests.Answering(Sub()
                                     screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    ''' <summary>The first value the query gives, read as the program reads its tables (ModDataCall.LD_DataTable).</summary>
    Private Shared Function Scalar(sql As String) As Object
        Dim g = Program.GetType("WindowsApplication1.generalmodule")
        Dim args As Object() = {sql, g.GetField("gcUserId").GetValue(Nothing), g.GetField("gcUserPass").GetValue(Nothing), g.GetField("gcDataString").GetValue(Nothing)(0), ""}
        Dim table = CType(Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_DataTable", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Nothing, args), DataTable)
        Return If(table.Rows.Count = 0, Nothing, table.Rows(0)(0))
    End Function

    <Fact>
    Public Sub NormalDeviceBrokerageIsSavedThroughItsProcedure()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        ' It opens with no message: its list and slab queries come plain, not encrypted for another data layer.
        Assert.Empty(AnsweringYes(Sub()
                                      menu.Show()
                                      screen = OpenFromMenu(menu, "mnuNormalDeviceBrok")
                                  End Sub))
        Dim manager = Toolbar(screen)
        Dim add = Sub(name As String)
                      AnsweringYes(Sub()
                                       Click(manager, "Add")
                                       Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "chkCboEditFirmNo").EditValue = "1"
                                       Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtBrokCode").Text = "DB1"
                                       Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtBrokName").Text = name
                                       Field(Of DevExpress.XtraEditors.TextEdit)(screen, "dtxtminbrok").Text = "5"
                                       Click(manager, "Save")
                                   End Sub)
                  End Sub
        Try
            add("DEVICE ONE")
            Assert.Equal("DEVICE ONE", Scalar("SELECT cbrokname FROM zensatro.tbldefinebroker WHERE cbrokcode = 'DB1'"))
            ' The code check finds the saved code, so the same code is not saved again.
            add("DEVICE AGAIN")
            Assert.Equal("DEVICE ONE", Scalar("SELECT cbrokname FROM zensatro.tbldefinebroker WHERE cbrokcode = 'DB1'"))
        Finally
            LoginTests.Answering(Sub()
                                     screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    ''' <summary>The normal brokerage saves a code through its procedure, shows the reply's message and leaves Add.</summary>
    <Fact>
    Public Sub NormalBrokerageIsSavedAndLeavesAddMode()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        LoginTests.Answering(Sub()
                                 menu.Show()
                                 screen = OpenFromMenu(menu, "mnuJobBrok")
                             End Sub)
        Dim manager = Toolbar(screen)
        Try
            Dim shown = AnsweringYes(Sub()
                                         Click(manager, "Add")
                                         Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "chkCboEditFirmNo").EditValue = "1"
                                         Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtBrokCode").Text = "NB01"
                                         Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtBrokName").Text = "NORMAL ONE"
                                         Click(manager, "Save")
                                     End Sub)
            Assert.Equal({"Do You Want To Save ?", "Record Saved Successfully"}, shown.Select(Function(m) m.Trim()))
            Assert.False(CType(screen, WindowsApplication1.FrmCore).IsInAddOrEditMode)
            Assert.Equal("NORMAL ONE", Scalar("SELECT cbrokname FROM zensatro.tblldcmbrokerage WHERE cbrokcode = 'NB01'"))
        Finally
            LoginTests.Answering(Sub()
                                     screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    ''' <summary>Logs in and opens the screen from its menu item; the messages it shows on opening are closed.</summary>
    Private Shared Function OpenedAfterLogIn(item As String, ByRef menu As WindowsApplication1.frmMenu) As Form
        LogIn()
        Dim opened As Form = Nothing, shownMenu As New WindowsApplication1.frmMenu()
        AnsweringYes(Sub()
                         shownMenu.Show()
                         opened = OpenFromMenu(shownMenu, item)
                     End Sub)
        menu = shownMenu
        Return opened
    End Function

    Private Shared Sub Close(screen As Form, menu As WindowsApplication1.frmMenu)
        LoginTests.Answering(Sub()
                                 screen.Dispose()
                                 menu.Dispose()
                             End Sub)
    End Sub

    ''' <summary>Adds a code as the user does: Add, the firm, the code and name boxes, Save (Yes); gives the messages shown.</summary>
    Private Shared Function SavedAs(screen As Form, code As String, codeBox As String, nameBox As String, name As String) As IEnumerable(Of String)
        Dim manager = Toolbar(screen)
        Return AnsweringYes(Sub()
                                If Not CType(screen, WindowsApplication1.FrmCore).IsInAddOrEditMode Then Click(manager, "Add")
                                Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "chkCboEditFirmNo").EditValue = "1"
                                Field(Of DevExpress.XtraEditors.TextEdit)(screen, codeBox).Text = code
                                Field(Of DevExpress.XtraEditors.TextEdit)(screen, nameBox).Text = name
                                Click(manager, "Save")
                            End Sub).Select(Function(m) m.Trim()).ToList()
    End Function

    ''' <summary>The turnover brokerage opens with the errors of its two hidden queries only; its slab grid,
    ''' whose query failed, stays empty.</summary>
    <Fact>
    Public Sub TurnoverBrokerageOpensWithAnEmptySlabGrid()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        ' What escapes the screen's load goes to the application's handler, which shows it ("Object reference not set").
        Dim escaped As New List(Of String)
        Dim handler As Threading.ThreadExceptionEventHandler = Sub(s, e) escaped.Add(e.Exception.Message)
        AddHandler Application.ThreadException, handler
        Dim shown = AnsweringYes(Sub()
                                     menu.Show()
                                     screen = OpenFromMenu(menu, "mnuTurnoverBrok")
                                 End Sub)
        RemoveHandler Application.ThreadException, handler
        Try
            Assert.Empty(escaped)
            Assert.Equal(2, shown.Count)
            Assert.All(shown, Sub(m) Assert.Contains("syntax error at or near", m))
            Assert.Equal(0, Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwTurnbrokslab").RowCount)
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>The code check reads the codes the normal brokerage keeps, so a saved code is not saved over.</summary>
    <Fact>
    Public Sub NormalBrokerageRefusesACodeSavedBefore()
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim screen = OpenedAfterLogIn("mnuJobBrok", menu)
        Try
            Assert.Contains("Record Saved Successfully", SavedAs(screen, "NB02", "ctxtBrokCode", "ctxtBrokName", "NORMAL TWO"))
            Assert.Equal({"Do You Want To Save ?"}, SavedAs(screen, "NB02", "ctxtBrokCode", "ctxtBrokName", "NORMAL AGAIN"))
            Assert.Equal("NORMAL TWO", Scalar("SELECT cbrokname FROM zensatro.tblldcmbrokerage WHERE cbrokcode = 'NB02'"))
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>The normal brokerage's minimum (numeric mask "c2") shows an amount typed in the mask's format
    ''' as it is left with Tab, is entered and left again, and the save keeps its text.</summary>
    <Fact>
    Public Sub NormalBrokerageMinimumTakesATypedAmount()
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim screen = OpenedAfterLogIn("mnuJobBrok", menu)
        Try
            AnsweringYes(Sub() Click(Toolbar(screen), "Add"))
            Dim minimum = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "dtxtminbrok")
            For Each typed In {"25", ""}
                OtherMastersTests.ClickIn(minimum.MaskBox)
                OtherMastersTests.TypeAndTab(minimum.MaskBox, typed)
                Assert.False(minimum.ContainsFocus, minimum.ErrorText)
                Assert.Equal(25D.ToString("c2"), minimum.Text)
            Next
            Assert.Contains("Record Saved Successfully", SavedAs(screen, "NB05", "ctxtBrokCode", "ctxtBrokName", "NORMAL FIVE"))
            Assert.Equal(25D.ToString("c2"), Scalar("SELECT nminbrok FROM zensatro.tblldcmbrokerage WHERE cbrokcode = 'NB05'"))
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>The terminal brokerage's row holds the values typed, its default as Y.</summary>
    <Fact>
    Public Sub TerminalBrokerageKeepsTheValuesTyped()
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim screen = OpenedAfterLogIn("mnuTerminalBrok", menu)
        Try
            Dim shown = AnsweringYes(Sub()
                                         Click(Toolbar(screen), "Add")
                                         Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "chkCboEditFirmNo").EditValue = "1"
                                         Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtBrokCode").Text = "TB01"
                                         Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtTerminal").Text = "TERM01"
                                         Field(Of DevExpress.XtraEditors.TextEdit)(screen, "dtxtMinBrok").Text = "5"
                                         Field(Of DevExpress.XtraEditors.ComboBoxEdit)(screen, "CmbMinApplicable").EditValue = ChrW(1044)
                                         Field(Of DevExpress.XtraEditors.CheckEdit)(screen, "chkIsBrokDefault").Checked = True
                                         Click(Toolbar(screen), "Save")
                                     End Sub)
            Assert.Contains("Record Saved Successfully", shown)
            Assert.Equal("1 I TB01 TERM01 Y 5", Scalar("SELECT concat_ws(' ', cfirms, ccucat, cbrokcode, cterminal, cisdefault, nminbrok) FROM zensatro.tbldesktopterminalbrok"))
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>The option writer brokerage's code check reads the codes its save keeps.</summary>
    <Fact>
    Public Sub OptionWriterBrokerageRefusesACodeItHolds()
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim screen = OpenedAfterLogIn("mnuOptWriterBrok", menu)
        Try
            Assert.Contains("OW01", SavedAs(screen, "OW01", "ctxtBrokCode", "ctxtBrokDesc", "OPTION ONE"))
            ' Add shows the program's error first, as it does on screen, and then opens the fields.
            Assert.DoesNotContain("OW01", SavedAs(screen, "OW01", "ctxtBrokCode", "ctxtBrokDesc", "OPTION AGAIN"))
            Assert.Equal("OPTION ONE", Scalar("SELECT cbrokdesc FROM zensatro.tbloptionbroker WHERE cbrok = 'OW01'"))
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>The extra charge is saved through SP_MASTER_EXTRACHARGE and a code it holds is refused.</summary>
    <Fact>
    Public Sub ExtraChargeIsSavedAndACodeItHoldsRefused()
        Dim menu As WindowsApplication1.frmMenu = Nothing
        Dim screen = OpenedAfterLogIn("mnuExtraChargeMast", menu)
        Try
            Assert.Contains("Record Saved Successfully", SavedAs(screen, "XC01", "ctxtChargeCode", "ctxtChargeName", "EXTRA ONE"))
            Assert.Equal({"Do You Want To Save ?"}, SavedAs(screen, "XC01", "ctxtChargeCode", "ctxtChargeName", "EXTRA AGAIN"))
            Assert.Equal("EXTRA ONE", Scalar("SELECT fcdesc FROM zensatro.tblldextracharge WHERE fccode = 'XC01'"))
        Finally
            Close(screen, menu)
        End Try
    End Sub

    <Fact>
    Public Sub ProductSchemeIsAddedWithItsPlatformsModifiedAndDeleted()
        LogIn("mnuProductschememaster")
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        LoginTests.Answering(Sub()
                                 menu.Show()
                                 screen = OpenFromMenu(menu, "mnuProductschememaster")
                             End Sub)
        Dim manager = Field(Of DevExpress.XtraBars.BarManager)(screen, "brMainMenu")
        Try
            LoginTests.Answering(Sub() Click(manager, "Add"))
            Assert.Equal({"Please Enter Product Code"}, AnsweringYes(Sub() Click(manager, "Save")))
            Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtProductCode").Text = "GOLD1"
            Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtProductName").Text = "GOLD PLAN"
            Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtValidityPeriod").Text = "12"
            Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "lefirmType").EditValue = "EQUITY"
            Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAccountType").EditValue = "ONLINE"
            Dim platforms = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwTradePlatform")
            For Each row In {0, 1}
                platforms.SetRowCellValue(row, "NSELECT", "1")
                platforms.SetRowCellValue(row, "CACCOUNTTYPE", "ONLINE")
                platforms.SetRowCellValue(row, "NCHARGEAMOUNT", 10 * (row + 1))
            Next
            Assert.Contains("Record Saved Successfully", AnsweringYes(Sub() Click(manager, "Save")))
            Assert.Equal("GOLD PLAN", Scalar("SELECT cproductname FROM zensatro.tblproductscheme WHERE cproductcode = 'GOLD1'"))
            Assert.Equal(2L, Scalar("SELECT count(*) FROM zensatro.tblproductplatform WHERE cproductcode = 'GOLD1' AND nselect = 1"))
            ' The navigator shows the saved scheme again; Edit changes its name.
            Assert.Equal("GOLD1", Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtProductCode").Text)
            LoginTests.Answering(Sub() Click(manager, "Edit"))
            Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtProductName").Text = "GOLD PLAN TWO"
            Assert.Contains("Record Updated Successfully", AnsweringYes(Sub() Click(manager, "Save")))
            Assert.Equal("GOLD PLAN TWO", Scalar("SELECT cproductname FROM zensatro.tblproductscheme WHERE cproductcode = 'GOLD1'"))

            Assert.Contains("Record Deleted Successfully", AnsweringYes(Sub() Click(manager, "Delete")))
            Assert.Null(Scalar("SELECT cproductname FROM zensatro.tblproductscheme WHERE cproductcode = 'GOLD1'"))
        Finally
            LoginTests.Answering(Sub()
                                     screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub CarryForwardBrokerageIsAddedForTwoFirmsModifiedAndDeleted()
        LogIn()
        CarryForwardAddedModifiedAndDeleted()
    End Sub

    ''' <summary>
    ''' On a Branch login (through the service's host, started as BranchLoginTests starts it) the carry forward brokerage
    ''' saves, modifies and deletes its code through the service, which runs its procedure with the arguments the client hands it.
    ''' </summary>
    <Fact>
    Public Sub CarryForwardBrokerageIsSavedThroughTheServiceOnABranchLogin()
        Dim loginType = Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType")
        Using host = BranchLoginTests.StartedHost()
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
                CarryForwardAddedModifiedAndDeleted()
            Finally
                loginType.SetValue(Nothing, 0)
                If Not host.HasExited Then host.Kill() : host.WaitForExit()
            End Try
        End Using
    End Sub

    ''' <summary>Opens the carry forward brokerage from its menu item, adds a code with a slab typed into its grid for two firms,
    ''' modifies and deletes it.</summary>
    Private Shared Sub CarryForwardAddedModifiedAndDeleted()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        LoginTests.Answering(Sub()
                                 menu.Show()
                                 screen = OpenFromMenu(menu, "mnucarryBrok")
                             End Sub)
        Dim manager = Toolbar(screen)
        Dim name = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtBrokDesc")
        Try
            Dim shown = AnsweringYes(Sub()
                                         Click(manager, "Add")
                                         Field(Of DevExpress.XtraEditors.CheckedComboBoxEdit)(screen, "chkCboEditFirmNo").EditValue = "1, 2"
                                         Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtBrokCode").Text = "CF1"
                                         name.Text = "CARRY ONE"
                                         Field(Of DevExpress.XtraEditors.TextEdit)(screen, "dtxtMinBrok").Text = "5"
                                         Dim slabs = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grVwCarrybrokslab")
                                         OtherMastersTests.OnCell(slabs, 0, "NENDRS", "5000", Keys.Tab)
                                         OtherMastersTests.OnCell(slabs, 0, "NBROKRATE", "0.05", Keys.Enter)
                                         OtherMastersTests.OnCell(slabs, 1, "NENDRS", "99999", Keys.Tab)
                                         OtherMastersTests.OnCell(slabs, 1, "NBROKRATE", "0.5", Keys.Tab)
                                         Click(manager, "Save")
                                     End Sub)
            Assert.Contains("Record Saved Successfully", shown)
            Dim slabsKept = OtherMastersTests.Rows("SELECT nstartrs || '-' || nendrs FROM zensatro.tblcarryfwdbrokdetail WHERE cbrokcode = 'CF1' ORDER BY cfirmnumber, nstartrs")
            Assert.Equal({"1-5000", "5001-99999", "1-5000", "5001-99999"}, slabsKept.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
            Assert.Equal("CARRY ONE", name.Text)

            shown = AnsweringYes(Sub()
                                     Click(manager, "Edit")
                                     name.Text = "CARRY TWO"
                                     Click(manager, "Save")
                                 End Sub)
            Assert.Contains("Record Updated Successfully", shown)
            Assert.Equal(2L, Scalar("SELECT count(*) FROM zensatro.tblcarryfwdbrokmaster WHERE cbrokcode = 'CF1' AND cbrokname = 'CARRY TWO'"))

            shown = AnsweringYes(Sub() Click(manager, "Delete"))
            Assert.Contains("Record Deleted Successfully", shown)
            Assert.Equal(0L, Scalar("SELECT count(*) FROM zensatro.tblcarryfwdbrokmaster WHERE cbrokcode = 'CF1'"))
        Finally
            LoginTests.Answering(Sub()
                                     screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub
    <Fact>
    Public Sub BrokerageSchemeIsAddedFoundModifiedAndDeleted()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            LogIn("mnuBrokSchemeMaster")
            Dim menu As New WindowsApplication1.frmMenu()
            Dim screen As Form = Nothing
            ' It opens on the first scheme (db/121's SPC1) with no error.
            Dim opening = LoginTests.Answering(Sub()
                                                   menu.Show()
                                                   screen = OpenFromMenu(menu, "mnuBrokSchemeMaster")
                                               End Sub)
            Assert.DoesNotContain(opening, Function(caption) caption.Contains("Application Error"))
            Dim manager = Field(Of DevExpress.XtraBars.BarManager)(screen, "brMainMenu")
            Dim desc = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtSchemeDesc")
            Dim acop = Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtACOPcharges")
            Dim jobbing = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwldjobbingbrokerage")
            Try
                Dim firm = Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leFirm")
                ' Leaving the firm fills the grids: a row for each book group of its exchange and product.
                AnsweringYes(Sub()
                                 Click(manager, "Add")
                                 Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtSchemeCode").Text = "SCH7"
                                 desc.Text = "RETAIL SCHEME"
                                 firm.Focus()
                                 firm.EditValue = "1"
                                 acop.Focus()
                                 Application.DoEvents()
                             End Sub)
                Assert.Equal(2, jobbing.RowCount)
                ' Each code is picked from its cell's list: F4 opens it, Enter takes its row.
                OtherMastersTests.OnCell(jobbing, 0, "CJOBBINGBROKCODE", Nothing, Keys.F4, Keys.Enter)
                OtherMastersTests.OnCell(Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwlddeliverybrokerage"), 0, "CDELIVERYBROKCODE", Nothing, Keys.F4, Keys.Enter)
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully"}, AnsweringYes(Sub() Click(manager, "Save")))
                Assert.Equal(4, ftp.Received.Count)
                Assert.Equal("JOB01", Scalar("SELECT string_agg(cjobbingbrokcode, ',') FROM zensatro.tblbrokschemejob WHERE cschemecode = 'SCH7'"))
                Assert.Equal("DEL01", Scalar("SELECT string_agg(cdeliverybrokcode, ',') FROM zensatro.tblbrokschemedel WHERE cschemecode = 'SCH7'"))

                ' Browse finds it again and shows it.
                desc.Text = ""
                OtherMastersTests.Doing(Sub() Click(manager, "Browse"), pick:="SCH7")
                Assert.Equal("RETAIL SCHEME", desc.Text)
                Assert.Equal("JOB01", CStr(jobbing.GetRowCellValue(0, "CJOBBINGBROKCODE")).Trim())

                LoginTests.Answering(Sub()
                                         Click(manager, "Edit")
                                         acop.Text = "25"
                                     End Sub)
                OtherMastersTests.OnCell(jobbing, 1, "CJOBBINGBROKCODE", Nothing, Keys.F4, Keys.Enter)
                Assert.Equal({"Do You Want To Save", "Record Updated Successfully"}, AnsweringYes(Sub() Click(manager, "Save")))
                Assert.Equal(25D, Scalar("SELECT nacopcharges FROM zensatro.tblbrokscheme WHERE cschemecode = 'SCH7'"))
                Assert.Equal(2L, Scalar("SELECT count(*) FROM zensatro.tblbrokschemejob WHERE cschemecode = 'SCH7'"))

                Assert.Contains("Master Details Deleted Successfully", AnsweringYes(Sub() Click(manager, "Delete")))
                Assert.Equal(0L, Scalar("SELECT count(*) FROM zensatro.tblbrokscheme WHERE cschemecode = 'SCH7'"))
                Assert.Equal(0L, Scalar("SELECT count(*) FROM zensatro.tblbrokschemejob WHERE cschemecode = 'SCH7'"))
            Finally
                LoginTests.Answering(Sub()
                                         screen.Dispose()
                                         menu.Dispose()
                                     End Sub)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BrokerageSchemeWithBlankAcopChargesAtTheDefaultMarginRangeIsNotSaved()
        LogIn("mnuBrokSchemeMaster")
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        LoginTests.Answering(Sub()
                                 menu.Show()
                                 screen = OpenFromMenu(menu, "mnuBrokSchemeMaster")
                             End Sub)
        Dim manager = Field(Of DevExpress.XtraBars.BarManager)(screen, "brMainMenu")
        Try
            ' Margin money from 0 to 9999 with the ACOP charges left blank: the save stops with its message.
            LoginTests.Answering(Sub()
                                     Click(manager, "Add")
                                     Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtSchemeCode").Text = "SCH8"
                                     Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ntxtmarginmoneymax").Text = "9999"
                                     Field(Of DevExpress.XtraEditors.TextEdit)(screen, "ctxtACOPcharges").Text = ""
                                 End Sub)
            Dim shown = AnsweringYes(Sub() Click(manager, "Save"))
            Assert.Contains(shown, Function(m) m.Contains("ACOP Charges can not be left blank"))
            Assert.DoesNotContain(shown, Function(m) m.Contains("Do You Want To Save"))
            Assert.Equal(0L, Scalar("SELECT count(*) FROM zensatro.tblbrokscheme WHERE cschemecode = 'SCH8'"))
        Finally
            LoginTests.Answering(Sub()
                                     screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    <Fact>
    Public Sub BulkBrokerageUpdateTakesTheCsvFilesRowsForTheirClients()
        Dim csv = IO.Path.Combine(IO.Path.GetTempPath(), "bulkbrok.csv")
        IO.File.WriteAllLines(csv, {"Terminal Code,Brokerage Code,Exchange,Book Type Code,Valid Up to date,Default Product,",
                                    "T101,JOB01,NSE,N,31/12/2999,0,", "T999,JOB01,NSE,N,31/12/2999,0,"})
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            LogIn()
            Dim menu As New WindowsApplication1.frmMenu()
            Dim screen As Form = Nothing
            LoginTests.Answering(Sub()
                                     menu.Show()
                                     screen = OpenFromMenu(menu, "mnuldBulkBrokUpdate")
                                 End Sub)
            Dim manager = Field(Of DevExpress.XtraBars.BarManager)(screen, "brMainMenu")
            Try
                OtherMastersTests.Doing(Sub() Click(manager, "File"), file:=csv)
                Assert.Contains("bulkbrok.csv", ftp.Received)
                Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leBrokType").EditValue = "JOBBING"
                Assert.Equal({"Please select Firm Number"}, AnsweringYes(Sub() Click(manager, "Import")))
                Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leFirmnumber").EditValue = "1"

                ' Import checks the rows and lists the one whose terminal has no client; nothing changes yet.
                Assert.Equal({"1 Records Valid, 1 Records Failed"}, AnsweringYes(Sub() Click(manager, "Import")))
                Dim failed = Field(Of DevExpress.XtraGrid.Views.Grid.GridView)(screen, "grvwImpDet")
                Assert.Equal(1, failed.RowCount)
                Assert.Equal("Terminal Code Not Found", CStr(failed.GetRowCellValue(0, "Status")))
                Assert.Equal("JOB00", Scalar("SELECT brokcode FROM ldbo.clientjob WHERE code = 'CL01'"))
                ' Another file that is not a CSV: its message, and Transmit waits until a file is uploaded and imported again.
                Dim txt = IO.Path.ChangeExtension(csv, ".txt")
                IO.File.WriteAllText(txt, "x")
                Assert.Equal({"Open", "Incorrect File Format, Please Select .CSV File"}, OtherMastersTests.Doing(Sub() Click(manager, "File"), file:=txt))
                Assert.False(Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdTransmittold").Enabled)
                OtherMastersTests.Doing(Sub() Click(manager, "File"), file:=csv)
                Assert.Equal({"1 Records Valid, 1 Records Failed"}, AnsweringYes(Sub() Click(manager, "Import")))

                ' Transmit sets the client's jobbing code valid up to that date.
                Assert.Equal({"1 Records Updated, 1 Records Failed"}, AnsweringYes(Sub() Field(Of DevExpress.XtraEditors.SimpleButton)(screen, "cmdTransmittold").PerformClick()))
                Assert.Equal("JOB01", Scalar("SELECT string_agg(brokcode, ',') FROM ldbo.clientjob WHERE code = 'CL01' AND dvalidupto = DATE '2999-12-31'"))
            Finally
                LoginTests.Answering(Sub()
                                         screen.Dispose()
                                         menu.Dispose()
                                     End Sub)
            End Try
        End Using
    End Sub
End Class
