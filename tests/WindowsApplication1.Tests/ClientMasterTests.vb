Imports System.Windows.Forms
Imports Xunit

' The client master, with its tabs, as frmMenu opens it for the seeded user after
' the HO login, against the local database (db/start.sh). Needs an X display.
Public Class ClientMasterTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly

    Private Shared Sub LogIn(Optional item As String = Nothing)
        OtherMastersTests.LogIn(item)
    End Sub

    Private Shared Function Member(Of T)(owner As Object, name As String) As T
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim f = owner.GetType().GetField("_" & name, flags)
        If f Is Nothing Then f = owner.GetType().GetField(name, flags)
        Return CType(f.GetValue(owner), T)
    End Function

    ''' <summary>Clicks the menu item as the user does and gives the screen frmMenu's handler opened, with the messages shown.</summary>
    Private Shared Function OpenFromMenu(menu As WindowsApplication1.frmMenu, item As String, ByRef shown As List(Of String)) As Form
        Dim opened As Form = Nothing
        shown = LoginTests.Answering(Sub()
                                         menu.Show()
                                         Member(Of DevExpress.XtraBars.BarItem)(menu, item).PerformClick()
                                         Application.DoEvents()
                                         opened = menu.MdiChildren.SingleOrDefault()
                                     End Sub)
        Return opened
    End Function

    ''' <summary>Closes the screen and the menu as a user does, answering what they show: the toolbar's closing audit
    ''' (ActionAudit's sp_actionauditdetail, through the service on a Branch login) shows its error when the call fails.</summary>
    Private Shared Sub Close(screen As Form, menu As Form)
        LoginTests.Answering(Sub()
                                 screen?.Close()
                                 menu.Close()
                             End Sub)
    End Sub

    Private Shared Function Mode() As String
        Return CStr(Program.GetType("WindowsApplication1.generalmodule").GetField("gcClmastOption").GetValue(Nothing))
    End Function

    ''' <summary>Each item that opens the client master opens it in its own mode: new entry, test entry, retransmission
    ''' and A/c type change; the tabs hold their user controls and these their fields.</summary>
    <Theory>
    <InlineData("MastInfo", "MasterInfo")>
    <InlineData("mnuclientmasternew", "MasterInfo")>
    <InlineData("Clientinfoforretransmit", "RetrasnmitMasterInfo")>
    <InlineData("ClientInfoforacchange", "changeactype")>
    Public Sub MenuItemOpensTheClientMasterInItsMode(item As String, expectedMode As String)
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, item, shown)
        Try
            Assert.NotNull(screen)
            Assert.Equal("FrmClientMaster_New", screen.GetType().Name)
            Assert.True(screen.Visible)
            Assert.Equal(expectedMode, Mode())
            Dim genInfo = Member(Of Control)(screen, "loUsrGenInfo")
            Assert.Same(Member(Of Control)(screen, "tabgeneralinfo"), genInfo.Parent)
            Assert.NotNull(Member(Of Control)(genInfo, "ctxtGenfirstname"))
            Dim ld = Member(Of Control)(screen, "loUsrLDDetails")
            Assert.Same(Member(Of Control)(screen, "tablddetails"), ld.Parent)
            Assert.Same(ld, Member(Of Control)(ld, "ctxtldowncode").Parent.Parent)
            ' The pages of other firms' details stay off the tab strip.
            Assert.NotNull(Member(Of Control)(screen, "tbpagFatcaDetails").Parent)
            Assert.Null(Member(Of Control)(screen, "tbpagStkHoldPg").Parent)
            ' Its load (FrmClientMaster_New.7) ran to its end with no error: a new entry's title, the client code and
            ' name boxes locked until a code is given, the general tab in front. Its CDSL and NSDL DP id look-ups name
            ' procedures (CDSLdpID_Get, NSDLDPID_Get), which the query helper calls.
            Assert.Empty(shown)
            Assert.Equal("IN300001", Field(screen, "loUsrNSDLDetails", "ctxtnsdldpid").Text)
            Assert.Equal("Client Master", screen.Text)
            Assert.False(Member(Of Control)(screen, "ctxtClientCode").Enabled)
            Assert.False(Member(Of Control)(screen, "leAcType").Enabled)
            Assert.Equal("tabgeneralinfo", Member(Of DevExpress.XtraTab.XtraTabControl)(screen, "TabControl").SelectedTabPage.Name)
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>A field marked mandatory for the L&amp;D program (a tblcolumns row, as Set Mandatory Fields marks it) may
    ''' not stay blank on the client master, nor the mobile number where the parameters make it mandatory: the general
    ''' tab's check fails on them with the form's own text, and Save refuses the client with it, until they are filled.</summary>
    <Fact>
    Public Sub FieldMarkedMandatoryMayNotStayBlank()
        LogIn()
        Dim execute = Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        execute.Invoke(Nothing, {"insert into tblcolumns (cprogramselected, ccompcd, ctablename, ccolumnname, ccontrolcaption, ccontrolname, ccontroltype, ncolumnindex, cmandatory) values ('LD', '0000', 'tblLdClDetails', 'cFirstName', 'First Name', 'ctxtGenfirstname', 'TXT', 90, 'Y')"})
        Dim mobileMandatory = Program.GetType("WindowsApplication1.generalmodule").GetField("gcmobilemandatory")
        Dim parameter = mobileMandatory.GetValue(Nothing)
        mobileMandatory.SetValue(Nothing, "Y")
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen As Form = Nothing
        Try
            screen = OpenFromMenu(menu, "MastInfo", shown)
            Dim genInfo = Member(Of Control)(screen, "loUsrGenInfo")
            Dim check = Member(Of DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider)(genInfo, "DxValidationProvider1")
            Dim firstName = Member(Of Control)(genInfo, "ctxtGenfirstname")
            Dim mobile = Member(Of Control)(genInfo, "ctxtGenmobileno")
            Assert.False(check.Validate())
            Assert.Equal({firstName, mobile}, check.GetInvalidControls())
            Assert.Equal("This value is required", check.GetValidationRule(firstName).ErrorText)
            ' Save refuses the new client with the rule's text.
            Press(screen, Keys.Control Or Keys.N)
            Member(Of Control)(screen, "ctxtClientCode").Text = "T22MAN"
            Assert.Equal({"This value is required"}, Press(screen, Keys.Control Or Keys.S))
            firstName.Text = "ASHA"
            mobile.Text = "9800000001"
            Assert.True(check.Validate())
        Finally
            Close(screen, menu)
            mobileMandatory.SetValue(Nothing, parameter)
            execute.Invoke(Nothing, {"delete from tblcolumns where ccontrolname = 'ctxtGenfirstname'"})
        End Try
    End Sub

    ''' <summary>Presses a key on the client master as the user does (its KeyDown, FrmClientMaster_New.89), answering
    ''' what it shows and picking this client code where the client browse list opens; gives the messages' texts.</summary>
    Private Shared Function Press(screen As Form, key As Keys, Optional pick As String = Nothing, Optional first As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim down = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Return OtherMastersTests.Doing(Sub() down.Invoke(screen, {New KeyEventArgs(key)}), pick:=pick, first:=first)
    End Function

    ''' <summary>A field of one of the client master's tabs (loUsrGenInfo, loUsrLDDetails, ...).</summary>
    Private Shared Function Field(Of T As Control)(screen As Form, tab As String, name As String) As T
        Return Member(Of T)(Member(Of Control)(screen, tab), name)
    End Function
    Private Shared Function Field(screen As Form, tab As String, name As String) As Control
        Return Field(Of Control)(screen, tab, name)
    End Function

    ''' <summary>A grid of one of the tabs (its view).</summary>
    Private Shared Function Grid(screen As Form, tab As String, name As String) As DevExpress.XtraGrid.Views.Grid.GridView
        Return Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(Member(Of Control)(screen, tab), name)
    End Function

    ''' <summary>Enters a row on a tab's grid as the user does: the tab, a click on the grid's new-item row, then its cells
    ''' typed (field, value, ...).</summary>
    Private Shared Sub AddRow(screen As Form, tab As String, view As String, ParamArray cells As String())
        Member(Of DevExpress.XtraTab.XtraTabControl)(screen, "TabControl").SelectedTabPage = CType(Member(Of Control)(screen, tab).Parent, DevExpress.XtraTab.XtraTabPage)
        Dim rows = Grid(screen, tab, view)
        Assert.True(rows.OptionsBehavior.Editable)
        Dim newItemRow = rows.GridControl.Controls.OfType(Of Label)().Single()
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(newItemRow, {EventArgs.Empty})
        For i = 0 To cells.Length - 1 Step 2
            OtherMastersTests.OnCell(rows, rows.FocusedRowHandle, cells(i), cells(i + 1), Keys.Tab)
        Next
    End Sub

    ''' <summary>The rows of a tab's grid, their cells of these fields split by "/".</summary>
    Private Shared Function Rows(screen As Form, tab As String, view As String, ParamArray fields As String()) As String()
        Dim shown = Grid(screen, tab, view)
        Return Enumerable.Range(0, shown.RowCount).Select(Function(r) String.Join("/", fields.Select(Function(f) shown.GetRowCellValue(r, f)))).ToArray()
    End Function

    ''' <summary>Ctrl+N, the client code and fields on each tab (general, KRA, FATCA, L&amp;D with two segments, a
    ''' jobbing, delivery, turnover, extra charge and carry forward brokerage, CDSL, NSDL, two other firms on the
    ''' multi-firm tab), Ctrl+S: the messages shown.</summary>
    Private Shared Function EnterNewClient(screen As Form, code As String) As List(Of String)
        Press(screen, Keys.Control Or Keys.N)
        Member(Of Control)(screen, "ctxtClientCode").Text = code
        Field(screen, "loUsrGenInfo", "ctxtGenfirstname").Text = "MEERA"
        Field(screen, "loUsrGenInfo", "ctxtGenlastname").Text = "IYER"
        Field(screen, "loUsrGenInfo", "ctxtGenpan").Text = "AAAPI1234K"
        Field(screen, "loUsrGenInfo", "ctxtGenmobileno").Text = "9800000022"
        Field(screen, "loUsrGenInfo", "ctxtGenpermline1").Text = "12 MG ROAD"
        Field(screen, "loUsrKRADetails", "ctxtfhkraapplno").Text = "KRA22"
        Field(screen, "loUsrFATCADet", "ctxtFatcaPlaceofBirth").Text = "PUNE"
        Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrLDDetails", "leldfirmname").EditValue = "F22"
        Field(screen, "loUsrLDDetails", "ctxtldbranchcode").Text = "BR22"
        Field(screen, "loUsrLDDetails", "ctxtldowncode").Text = code
        Field(screen, "loUsrCDSLDetails", "ctxtcdslboid").Text = "1201090000000022"
        Field(screen, "loUsrNSDLDetails", "ctxtnsdlbranch").Text = "NB22"
        AddRow(screen, "loUsrLDDetails", "grVwldsegmentinformation", "Exchange", "NSE", "Segment", "CAPITAL MARKET", "Status", "A")
        AddRow(screen, "loUsrLDDetails", "grVwldsegmentinformation", "Exchange", "BSE", "Segment", "DERIVATIVES", "Status", "A")
        AddRow(screen, "loUsrLDDetails", "grvwldjobbingbrokerage", "vc_exchange", "NSE", "CJOBBINGBROKCODE", "JB22")
        AddRow(screen, "loUsrLDDetails", "grvwlddeliverybrokerage", "CEXCHCODE", "NSE", "CBOOKTYPE", "N", "BROKCODE", "DL22", "DVALIDUPTO", "2030-03-31")
        AddRow(screen, "loUsrLDDetails", "grvwldturnoverbrokerage", "CEXCHCODE", "BSE", "CBOOKTYPE", "N", "BROKCODE", "TO22")
        AddRow(screen, "loUsrLDDetails", "grvwextrabrokerage", "CEXCHCODE", "NSE", "CBOOKTYPE", "D", "BROKCODE", "EX22")
        AddRow(screen, "loUsrLDDetails", "grvwldcarryforbrokerage", "CEXCHCODE", "NSE", "CBOOKTYPE", "F", "BROKCODE", "CF22", "CGROUPCODE", "G1")
        AddRow(screen, "loUsrMultiFirm", "grVwMultifirmDetails", "LD_FIRMNAME", "F22", "CTXTMFBROKERCODE", code)
        AddRow(screen, "loUsrMultiFirm", "grVwMultifirmDetails", "LD_FIRMNAME", "F23", "CTXTMFBROKERCODE", code & "B")
        Return Press(screen, Keys.Control Or Keys.S)
    End Function

    ''' <summary>Deletes this class's clients (codes T22...) from the client tables, which other classes' reports read,
    ''' through an HO login of its own (a Branch login's test ends without one).</summary>
    Private Shared Sub DeleteTestClients()
        LogIn()
        Dim execute = Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public)
        For Each table In {"tblauditclmast", "tblccmkracldetails", "tblcldetails", "tblldcldetails", "tblcdslcldetails", "tblnsdlcldetails", "tblldclbankdetails", "tblldcldpdetails", "tblclmast"}
            execute.Invoke(Nothing, {"delete from " & table & " where ncommonclientnumber in (select ncommonclientnumber from tblclmast where cclientcode like 'T22%')"})
        Next
        execute.Invoke(Nothing, {"delete from tblclmasttabfields where cclientcode like 'T22%'"})
    End Sub

    ''' <summary>A new client entered on every tab is saved (Ctrl+N, Ctrl+S), and found again through the client
    ''' browse list (Ctrl+E), which shows it on every tab, its segment, brokerage, charge and multi-firm grids' rows too.</summary>
    <Fact>
    Public Sub NewClientIsSavedAndFoundAgain()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            Assert.Equal({"Client T22NEW Saved Successfully"}, EnterNewClient(screen, "T22NEW"))
            Assert.False(Member(Of Control)(screen, "ctxtClientCode").Enabled)
            Field(screen, "loUsrGenInfo", "ctxtGenfirstname").Text = ""
            Assert.Equal({"Browse : Client Master"}, Press(screen, Keys.Control Or Keys.E, "T22NEW"))
            Assert.Equal("T22NEW", Member(Of Control)(screen, "ctxtClientCode").Text)
            Assert.Equal("MEERA IYER", Member(Of Control)(screen, "ctxtclientname").Text)
            Assert.Equal("AAAPI1234K", Field(screen, "loUsrGenInfo", "ctxtGenpan").Text)
            Assert.Equal("12 MG ROAD", Field(screen, "loUsrGenInfo", "ctxtGenpermline1").Text)
            Assert.Equal("KRA22", Field(screen, "loUsrKRADetails", "ctxtfhkraapplno").Text)
            Assert.Equal("PUNE", Field(screen, "loUsrFATCADet", "ctxtFatcaPlaceofBirth").Text)
            Assert.Equal("F22", Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrLDDetails", "leldfirmname").EditValue)
            Assert.Equal("BR22", Field(screen, "loUsrLDDetails", "ctxtldbranchcode").Text)
            Assert.Equal("1201090000000022", Field(screen, "loUsrCDSLDetails", "ctxtcdslboid").Text)
            Assert.Equal("NB22", Field(screen, "loUsrNSDLDetails", "ctxtnsdlbranch").Text)
            Assert.Equal({"NSE/CAPITAL MARKET/A", "BSE/DERIVATIVES/A"}, Rows(screen, "loUsrLDDetails", "grVwldsegmentinformation", "Exchange", "Segment", "Status"))
            Assert.Equal({"NSE/JB22"}, Rows(screen, "loUsrLDDetails", "grvwldjobbingbrokerage", "vc_exchange", "CJOBBINGBROKCODE"))
            Assert.Equal({"NSE/N/DL22"}, Rows(screen, "loUsrLDDetails", "grvwlddeliverybrokerage", "CEXCHCODE", "CBOOKTYPE", "BROKCODE"))
            Assert.Equal(New Date(2030, 3, 31), Grid(screen, "loUsrLDDetails", "grvwlddeliverybrokerage").GetRowCellValue(0, "DVALIDUPTO"))
            Assert.Equal({"BSE/N/TO22"}, Rows(screen, "loUsrLDDetails", "grvwldturnoverbrokerage", "CEXCHCODE", "CBOOKTYPE", "BROKCODE"))
            Assert.Equal({"NSE/D/EX22"}, Rows(screen, "loUsrLDDetails", "grvwextrabrokerage", "CEXCHCODE", "CBOOKTYPE", "BROKCODE"))
            Assert.Equal({"NSE/F/CF22/G1"}, Rows(screen, "loUsrLDDetails", "grvwldcarryforbrokerage", "CEXCHCODE", "CBOOKTYPE", "BROKCODE", "CGROUPCODE"))
            Assert.Equal({"F22/T22NEW", "F23/T22NEWB"}, Rows(screen, "loUsrMultiFirm", "grVwMultifirmDetails", "LD_FIRMNAME", "CTXTMFBROKERCODE"))
            ' Escape leaves the client, empties its grids and turns the L&D tab back to its first page, with no message.
            Assert.Empty(Press(screen, Keys.Escape))
            Assert.Empty(Rows(screen, "loUsrMultiFirm", "grVwMultifirmDetails", "LD_FIRMNAME"))
            Dim ld = Member(Of Control)(screen, "loUsrLDDetails")
            Assert.Same(Member(Of Object)(ld, "tabldbasicdetailsI"), Member(Of DevExpress.XtraLayout.TabbedGroup)(ld, "tabpageLD").SelectedTabPage)
        Finally
            Close(screen, menu)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>A client saved through the client master (Ctrl+S) is taken by Upload And View Documents: its code
    ''' brings its name and the documents its KRA category is offered.</summary>
    <Fact>
    Public Sub SavedClientIsTakenByUploadDocuments()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Dim upload As Form = Nothing
        Try
            Press(screen, Keys.Control Or Keys.N)
            Dim acType = Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcType")
            acType.EditValue = acType.Properties.GetKeyValueByDisplayText("Trading Client")
            Member(Of Control)(screen, "ctxtClientCode").Text = "T22UPL"
            Field(screen, "loUsrGenInfo", "ctxtGenfirstname").Text = "MEERA"
            Field(screen, "loUsrGenInfo", "ctxtGenlastname").Text = "IYER"
            Assert.Equal({"Client T22UPL Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
            LoginTests.Answering(Sub() screen.Close())
            upload = OpenFromMenu(menu, "mnuUploadDocuments", shown)
            Member(Of Control)(upload, "ctxtClientCode").Text = "T22UPL"
            Dim validated = upload.GetType().GetMethod("ctxtClientCode_Validated", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Assert.Empty(LoginTests.Answering(Sub() validated.Invoke(upload, {Nothing, EventArgs.Empty})))
            Assert.Equal("MEERA IYER", Member(Of Control)(upload, "ctxtClientName").Text.Trim())
            Member(Of DevExpress.XtraEditors.LookUpEdit)(upload, "leDocId").EditValue = "1"
            Assert.Equal("PAN CARD", Member(Of Control)(upload, "leDocId").Text)
        Finally
            upload?.Dispose()
            Close(Nothing, menu)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>New (Ctrl+N) frees the A/c type, whose list holds the account types; a client saved (Ctrl+S) with the one
    ''' picked is kept with it, and Client Verify lists it under that type.</summary>
    <Fact>
    Public Sub NewClientIsSavedWithItsAccountTypeAndListedByClientVerify()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Dim verify As (Screen As Form, Button As DevExpress.XtraBars.BarItem) = Nothing
        Try
            Press(screen, Keys.Control Or Keys.N)
            Dim acType = Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcType")
            Assert.True(acType.Enabled)
            acType.EditValue = acType.Properties.GetKeyValueByDisplayText("CDSL and Trading Client")
            Member(Of Control)(screen, "ctxtClientCode").Text = "T22ACT"
            Field(screen, "loUsrGenInfo", "ctxtGenfirstname").Text = "ANITA"
            Assert.Equal({"Client T22ACT Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
            Assert.False(acType.Enabled)
            Assert.Equal(3, CInt(OtherMastersTests.Rows("select naccounttype from tblclmast where cclientcode = 'T22ACT'").Rows(0)(0)))
            Close(screen, menu)
            screen = Nothing
            verify = OtherMastersTests.Opened("VerifyInfi", "frmClientVerify")
            Dim type = OtherMastersTests.Member(Of DevExpress.XtraEditors.LookUpEdit)(verify.Screen, "leAcctType")
            OtherMastersTests.Doing(Sub()
                                        type.EditValue = 3
                                        GetType(Control).GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(type, {New System.ComponentModel.CancelEventArgs()})
                                        OtherMastersTests.Member(Of DevExpress.XtraEditors.SimpleButton)(verify.Screen, "cmdRefresh").PerformClick()
                                    End Sub)
            Assert.True(OtherMastersTests.Member(Of DevExpress.XtraGrid.Views.Grid.GridView)(verify.Screen, "grVwVerifyClient").LocateByValue("CCLIENTCODE", "T22ACT") >= 0)
        Finally
            If screen IsNot Nothing Then Close(screen, menu)
            If verify.Screen IsNot Nothing Then OtherMastersTests.Leave(verify)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>After New (Ctrl+N) the multi-firm tab's grid shows its columns, the firm and the client code; a click on
    ''' its new-item row under the firm column, after a firm's client code was entered, takes the firm next.</summary>
    <Fact>
    Public Sub NewClientsMultiFirmGridShowsItsColumns()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            Press(screen, Keys.Control Or Keys.N)
            Dim firms = Grid(screen, "loUsrMultiFirm", "grVwMultifirmDetails")
            Assert.Equal({"LD_FIRMNAME", "CTXTMFBROKERCODE"}, firms.VisibleColumns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Select(Function(c) c.FieldName))
            AddRow(screen, "loUsrMultiFirm", "grVwMultifirmDetails", "LD_FIRMNAME", "F22", "CTXTMFBROKERCODE", "T22MF")
            OtherMastersTests.OnCell(firms, 0, "CTXTMFBROKERCODE", Nothing)
            Dim cells = firms.GridControl.Controls.OfType(Of DataGridView)().Single()
            Dim firmColumn = cells.GetColumnDisplayRectangle(cells.Columns.Cast(Of DataGridViewColumn)().Single(Function(c) c.DataPropertyName = "LD_FIRMNAME").Index, False)
            Dim newItemRow = firms.GridControl.Controls.OfType(Of Label)().Single()
            Dim click As New MouseEventArgs(MouseButtons.Left, 1, firmColumn.Left + 5 + cells.Left - newItemRow.Left, 5, 0)
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(newItemRow, {click})
            GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(newItemRow, {click})
            Assert.Equal({1, "LD_FIRMNAME"}, {CObj(firms.FocusedRowHandle), firms.FocusedColumn.FieldName})
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>A new client's bank accounts and DP account on the L&amp;D tab (Ctrl+N, Ctrl+S) are kept under its firm in
    ''' the client tables the reports read, and found again with the client (Ctrl+E).</summary>
    <Fact>
    Public Sub NewClientKeepsItsBankAndDpAccounts()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            Press(screen, Keys.Control Or Keys.N)
            Member(Of Control)(screen, "ctxtClientCode").Text = "T22BNK"
            Field(Of DevExpress.XtraEditors.LookUpEdit)(screen, "loUsrLDDetails", "leldfirmname").EditValue = "F22"
            AddRow(screen, "loUsrLDDetails", "grVwldbankdetails", "CBANKCODE", "SBI", "CBANKACCOUNTNUMBER", "30010022", "NBANKACCOUNTTYPE", "1", "CIFSCCODE", "SBIN0000022", "CDEFAULTMODE", "NEFT")
            AddRow(screen, "loUsrLDDetails", "grVwldbankdetails", "CBANKCODE", "CNRB", "CBANKACCOUNTNUMBER", "11220022", "CPOAGIVEN", "N")
            AddRow(screen, "loUsrLDDetails", "grVwdpdetails", "CDPCODE", "CDSL", "CDPID", "12033500", "CBENIFICIARYACCOUNT", "1203350000000022", "CDEFAULT", "Y")
            Assert.Equal({"Client T22BNK Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
            Press(screen, Keys.Control Or Keys.E, "T22BNK")
            Assert.Equal({"SBI/30010022/1/SBIN0000022/NEFT", "CNRB/11220022///"}, Rows(screen, "loUsrLDDetails", "grVwldbankdetails", "CBANKCODE", "CBANKACCOUNTNUMBER", "NBANKACCOUNTTYPE", "CIFSCCODE", "CDEFAULTMODE"))
            Assert.Equal({"CDSL/12033500/1203350000000022/Y"}, Rows(screen, "loUsrLDDetails", "grVwdpdetails", "CDPCODE", "CDPID", "CBENIFICIARYACCOUNT", "CDEFAULT"))
        Finally
            Close(screen, menu)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>A found client's exchange related settings, exchange base and commodity item rows on the L&amp;D tab,
    ''' entered on Edit (Ctrl+E, Ctrl+S), are kept and shown again with the client.</summary>
    <Fact>
    Public Sub EditedClientKeepsItsExchangeSettingsAndCommodities()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            EnterNewClient(screen, "T22EXS")
            Press(screen, Keys.Control Or Keys.E, "T22EXS")
            AddRow(screen, "loUsrLDDetails", "grVwldexchsettings", "EXCHANGE", "NSE", "ExchSubBrokerCode", "SB22", "REFIsProClient", "N")
            AddRow(screen, "loUsrLDDetails", "grVwldexchbase", "EXCHANGE", "BSE", "ExchSegment", "CAPITAL", "BaseStartDate", "2025-04-01", "BaseClientID", "T22EXS")
            AddRow(screen, "loUsrLDDetails", "grvwldcommoditydet", "CEXCHANGE", "MCX", "CCOMMODITYITEM", "GOLD", "CFLAG", "Y")
            Assert.Equal({"Client T22EXS Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
            Press(screen, Keys.Control Or Keys.E, "T22EXS")
            Assert.Equal({"NSE/SB22/N"}, Rows(screen, "loUsrLDDetails", "grVwldexchsettings", "EXCHANGE", "ExchSubBrokerCode", "REFIsProClient"))
            Assert.Equal({"BSE/CAPITAL/T22EXS"}, Rows(screen, "loUsrLDDetails", "grVwldexchbase", "EXCHANGE", "ExchSegment", "BaseClientID"))
            Assert.Equal(New Date(2025, 4, 1), Grid(screen, "loUsrLDDetails", "grVwldexchbase").GetRowCellValue(0, "BaseStartDate"))
            Assert.Equal({"MCX/GOLD/Y"}, Rows(screen, "loUsrLDDetails", "grvwldcommoditydet", "CEXCHANGE", "CCOMMODITYITEM", "CFLAG"))
        Finally
            Close(screen, menu)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>A client found through the browse list (Ctrl+E) is modified and saved (Ctrl+S), then deleted
    ''' (Ctrl+D, Yes), after which the browse list no longer holds it.</summary>
    <Fact>
    Public Sub FoundClientIsModifiedAndDeleted()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            EnterNewClient(screen, "T22MOD")
            Assert.Equal({"Browse : Client Master"}, Press(screen, Keys.Control Or Keys.E, "T22MOD"))
            Field(screen, "loUsrGenInfo", "ctxtGenmobileno").Text = "9811111122"
            Field(screen, "loUsrLDDetails", "ctxtldbranchcode").Text = "BR23"
            Field(screen, "loUsrGenInfo", "ctxtGenlastname").Text = "IYENGAR"
            AddRow(screen, "loUsrMultiFirm", "grVwMultifirmDetails", "LD_FIRMNAME", "F24", "CTXTMFBROKERCODE", "T22MODC")
            Assert.Equal({"Client T22MOD Saved Successfully"}, Press(screen, Keys.Control Or Keys.S))
            ' The name's change is kept for Client Wise Audit (TBLAUDITCLMAST) with its user.
            Assert.Equal("MEERA IYER/MEERA IYENGAR/CCMADMIN", OtherMastersTests.Rows("select coldclientname || '/' || cnewclientname || '/' || cusername from tblauditclmast join tblclmast using (ncommonclientnumber) where cclientcode = 'T22MOD'").Rows(0)(0))
            Field(screen, "loUsrGenInfo", "ctxtGenmobileno").Text = ""
            Press(screen, Keys.Control Or Keys.E, "T22MOD")
            Assert.Equal("9811111122", Field(screen, "loUsrGenInfo", "ctxtGenmobileno").Text)
            Assert.Equal("BR23", Field(screen, "loUsrLDDetails", "ctxtldbranchcode").Text)
            Assert.Equal(3, Grid(screen, "loUsrMultiFirm", "grVwMultifirmDetails").RowCount)
            ' Escape leaves the change and clears the tabs.
            Press(screen, Keys.Escape)
            Assert.Equal("", Field(screen, "loUsrGenInfo", "ctxtGenmobileno").Text)
            Assert.Equal({"Browse : Client Master", "Do You Want To Delete Client T22MOD ?", "Client T22MOD Deleted Successfully"},
                         Press(screen, Keys.Control Or Keys.D, "T22MOD"))
            Press(screen, Keys.Control Or Keys.E, "T22MOD")
            Assert.Equal("", Member(Of Control)(screen, "ctxtClientCode").Text)
        Finally
            Close(screen, menu)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>Save refuses a blank client code with the form's own text, and a new client whose code another
    ''' client has with its own refusal, leaving the entry open.</summary>
    <Fact>
    Public Sub BlankOrDuplicateClientCodeIsRefused()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            Assert.Equal({"Please Fill Client Code"}, EnterNewClient(screen, ""))
            Assert.Equal({"Client T22DUP Saved Successfully"}, EnterNewClient(screen, "T22DUP"))
            Assert.Equal({"Client Already Present"}, EnterNewClient(screen, "t22dup"))
            Assert.True(Member(Of Control)(screen, "ctxtClientCode").Enabled)
        Finally
            Close(screen, menu)
            DeleteTestClients()
        End Try
    End Sub

    ''' <summary>Clicks the screen's toolbar button with this name (LDToolBar's buttons on its BarManager).</summary>
    Private Shared Sub Toolbar(screen As Form, name As String)
        Dim manager = Member(Of DevExpress.XtraBars.BarManager)(screen, "brMainMenu")
        manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name).PerformClick()
    End Sub

    ''' <summary>View NSDL MultiDP Record shows the first migrated NSDL account (db/122_client_master.sql); Browse
    ''' finds the other; Edit and Save correct its address and mobile number: the record goes by FTP into the import
    ''' folder, where sp_savensdlmultidp reads it back into the account, and the screen shows it again. Exit closes the
    ''' screen.</summary>
    <Fact>
    Public Sub NsdlMultiDpRecordIsFoundCorrectedAndSaved()
        Using ftp As New AdminUtilitiesTests.FtpReceiver()
            LogIn("mnuViewNSDLMultiDPRec")
            Dim menu As New WindowsApplication1.frmMenu()
            Dim shown As List(Of String) = Nothing
            Dim screen As Form = Nothing
            shown = OtherMastersTests.Doing(Sub()
                                                menu.Show()
                                                Member(Of DevExpress.XtraBars.BarItem)(menu, "mnuViewNSDLMultiDPRec").PerformClick()
                                                Application.DoEvents()
                                                screen = menu.MdiChildren.Single()
                                            End Sub)
            Try
                Assert.Equal("frmShowMultiDPNSDL", screen.GetType().Name)
                Assert.Empty(shown)
                Assert.Equal("10000001", Member(Of Control)(screen, "ctxtNsdlBoId").Text)
                Assert.Equal("ASHA RAO", Member(Of Control)(screen, "ctxtClientName").Text)
                OtherMastersTests.Doing(Sub() Toolbar(screen, "Browse"), pick:="10000002")
                Assert.Equal("VIKRAM SETH", Member(Of Control)(screen, "ctxtClientName").Text)
                Dim nsdl = Member(Of Control)(screen, "UsrNSDLDetails1")
                Dim address = Member(Of Control)(nsdl, "ctxtnsdladdress1")
                Dim mobile = Member(Of Control)(nsdl, "ctxtnsdlmobile")
                Dim nominee = Member(Of Control)(nsdl, "ctxtnsdlnomineename")
                Assert.Equal("4 PARK STREET", address.Text)
                OtherMastersTests.Doing(Sub() Toolbar(screen, "Edit"))
                address.Text = "9 LAKE ROAD"
                mobile.Text = "9800000099"
                nominee.Text = "RAVI SETH"
                ' No at the prompt sends nothing.
                Assert.Equal({"Do You Want To Save"}, OtherMastersTests.Doing(Sub() Toolbar(screen, "Save"), DialogResult.No))
                Assert.Empty(ftp.Received)
                shown = OtherMastersTests.Doing(Sub() Toolbar(screen, "Save"))
                Assert.Equal({"Do You Want To Save", "Record of client 10000002 Saved Successfully"}, shown)
                Assert.Single(ftp.Received)
                address.Text = ""
                OtherMastersTests.Doing(Sub() Toolbar(screen, "Browse"), pick:="10000002")
                Assert.Equal("9 LAKE ROAD", address.Text)
                Assert.Equal("9800000099", mobile.Text)
                Assert.Equal("RAVI SETH", nominee.Text)
            Finally
                OtherMastersTests.Doing(Sub() Toolbar(screen, "Exit"))
                Close(Nothing, menu)
                ' The account's address, mobile number and nominee as seeded, for the next run.
                Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_Execute", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).
                    Invoke(Nothing, {"update tblnsdlmigration set cimp_values13 = '4 PARK STREET', cimp_values76 = '9800000002', cimp_values31 = null, cimp_values32 = null where cimp_values4 = '10000002'"})
            End Try
            Assert.False(screen.Visible)
        End Using
    End Sub

    ''' <summary>Escape during an edit of an NSDL MultiDP record asks to clear the form; Yes shows the saved record again.</summary>
    <Fact>
    Public Sub NsdlMultiDpEscapeDropsTheEdit()
        LogIn("mnuViewNSDLMultiDPRec")
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "mnuViewNSDLMultiDPRec", shown)
        Try
            Dim address = Member(Of Control)(Member(Of Control)(screen, "UsrNSDLDetails1"), "ctxtnsdladdress1")
            OtherMastersTests.Doing(Sub() Toolbar(screen, "Edit"))
            address.Text = "ANOTHER ROAD"
            Dim escape = GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            Assert.Equal({"Clear Form Details"}, OtherMastersTests.Doing(Sub() escape.Invoke(screen, {New KeyEventArgs(Keys.Escape)})))
            Assert.Equal("12 MG ROAD", address.Text)
        Finally
            OtherMastersTests.Doing(Sub() Toolbar(screen, "Exit"))
            Close(Nothing, menu)
        End Try
    End Sub

    ''' <summary>The PAN check of the KRA tab (generalmodule.pancheckwithAPI) under the HO login: with no PAN-service
    ''' certificate set up (no password, so it looks in the certificate store by serial number), it stops before any
    ''' request, shows its own failure and answers False.</summary>
    <Fact>
    Public Sub PanCheckWithoutCertificateShowsItsFailure()
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu(menu, "MastInfo", shown)
        Try
            Dim answer As String = Nothing
            Dim check = Program.GetType("WindowsApplication1.generalmodule").GetMethod("pancheckwithAPI")
            shown = LoginTests.Answering(Sub() answer = CStr(check.Invoke(Nothing, New Object() {"ABCDE1234F", screen, False})))
            Assert.Equal("False", answer)
            Assert.Equal({"ZENSATRO - PAN Verify"}, shown)
        Finally
            Close(screen, menu)
        End Try
    End Sub

    ''' <summary>A Branch login (through the service's host, started as BranchLoginTests starts it) opens the client
    ''' master from its menu item, whose A/c type lists the account types, and its PAN check goes to the service's
    ''' pancheckwithAPI, which answers what it reaches: with no PAN-service certificate or URL set, the client shows the
    ''' check's failure. A new client is saved through the service too.</summary>
    <Fact>
    Public Sub BranchLoginOpensTheClientMasterAndItsPanCheckAsksTheService()
        Dim lcExe As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "005_CCMService", "host", "bin", New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Name, "bin", "CCMServiceHost.exe"))
        Dim loStart As New Diagnostics.ProcessStartInfo("mono", """" & lcExe & """") With {.UseShellExecute = False, .WorkingDirectory = IO.Path.GetDirectoryName(lcExe)}
        loStart.EnvironmentVariables("MONO_IOMAP") = "all"
        Dim loginType = Program.GetType("WindowsApplication1.generalmodule").GetField("gLoginType")
        ' The service's replies unzip where the program writes them (Utility.XMLDirectory).
        Dim lcOut As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cmoutput\")
        IO.Directory.CreateDirectory(lcOut)
        GetType(WindowsApplication1.Utility).GetField("XMLDirectory").SetValue(Nothing, lcOut)
        Using loHost = Diagnostics.Process.Start(loStart)
            Try
                For i = 1 To 60
                    Try
                        Using loProbe As New Net.Sockets.TcpClient("127.0.0.1", 8733)
                            Exit For
                        End Using
                    Catch ex As Net.Sockets.SocketException
                        Threading.Thread.Sleep(500)
                    End Try
                Next
                Using login As New WindowsApplication1.frmLogin()
                    Dim ok As Boolean
                    LoginTests.Answering(Sub()
                                             ok = login.OnLoginLoad()
                                             loginType.SetValue(Nothing, 1)
                                             ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                         End Sub)
                    Assert.True(ok)
                End Using
                Dim menu As New WindowsApplication1.frmMenu()
                Dim shown As List(Of String) = Nothing
                Dim screen = OpenFromMenu(menu, "MastInfo", shown)
                Try
                    Assert.Equal("FrmClientMaster_New", screen.GetType().Name)
                    Dim answer As String = Nothing
                    Dim check = Program.GetType("WindowsApplication1.generalmodule").GetMethod("pancheckwithAPI")
                    shown = LoginTests.Answering(Sub() answer = CStr(check.Invoke(Nothing, New Object() {"ABCDE1234F", screen, False})))
                    Dim loClient As WindowsApplication1.DataProxy.DataServiceClient = Program.GetType("WindowsApplication1.ServiceEndpoint").GetField("CCMServiceClient").GetValue(Nothing)
                    Dim reply = loClient.pancheckwithAPI("ABCDE1234F", "", "", "", "", "", "", "", "2")
                    ' The service stops at signing the request (no certificate) and answers its error; the client shows it.
                    Assert.StartsWith("Err", reply)
                    Assert.Equal("ZENSATRO - PAN Verify", shown.Last())
                    Assert.Equal("", answer)
                    ' The A/c type's list of account types comes through the service's GetDataTable.
                    Assert.Equal(3, CInt(Member(Of DevExpress.XtraEditors.LookUpEdit)(screen, "leAcType").Properties.GetKeyValueByDisplayText("CDSL and Trading Client")))
                    ' The client's save goes through the service's procedure call, and the client found again shows its grids' rows.
                    Assert.Equal({"Client T22BR Saved Successfully"}, EnterNewClient(screen, "T22BR"))
                    Press(screen, Keys.Control Or Keys.E, "T22BR")
                    Assert.Equal({"F22/T22BR", "F23/T22BRB"}, Rows(screen, "loUsrMultiFirm", "grVwMultifirmDetails", "LD_FIRMNAME", "CTXTMFBROKERCODE"))
                    Assert.Equal({"NSE/N/DL22"}, Rows(screen, "loUsrLDDetails", "grvwlddeliverybrokerage", "CEXCHCODE", "CBOOKTYPE", "BROKCODE"))
                Finally
                    Close(screen, menu)
                End Try
            Finally
                If Not loHost.HasExited Then loHost.Kill() : loHost.WaitForExit()
                loginType.SetValue(Nothing, 0)
                DeleteTestClients()
            End Try
        End Using
    End Sub
End Class
