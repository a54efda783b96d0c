Imports System.Windows.Forms
Imports Xunit

' NSDL POA Modification, its POA signature display, Commodity Details Modification and Institutional Client
' Modification (group A2-KYC-modification, issue 30) as frmMenu opens them for the seeded user after an HO login, driven through their own toolbars and buttons
' against the local database (db/start.sh, db/153_nsdl_poa_commodity.sql: clients NSDLPOA1 and COMMOD1). Saves send
' their file by FTP (AdminUtilitiesTests.FtpReceiver). Needs an X display.
Public Class NsdlPoaCommodityTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase

    Private Shared Function Member(target As Object, name As String) As Object
        Dim p = target.GetType().GetProperty(name, Any)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return target.GetType().GetField(name, Any).GetValue(target)
    End Function

    ''' <summary>Clicks the menu item; gives the screen it opened.</summary>
    Private Shared Function Opened(menu As WindowsApplication1.frmMenu, item As String, screenName As String) As Form
        Dim button As DevExpress.XtraBars.BarItem = Member(menu, item)
        Assert.Empty(LoginTests.Answering(Sub() button.PerformClick()))
        Return menu.MdiChildren.Last(Function(f) f.GetType().Name = screenName AndAlso Not f.IsDisposed)
    End Function

    ''' <summary>Clicks the screen's toolbar item, answering as the user does (Yes, and the browse window's row).</summary>
    Private Shared Function Toolbar(screen As Form, name As String, Optional pick As String = Nothing) As List(Of String)
        Dim manager = CType(Member(screen, "brMainMenu"), DevExpress.XtraBars.BarManager)
        Dim item = manager.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name)
        Return OtherMastersTests.Doing(Sub() item.PerformClick(), DialogResult.Yes, pick)
    End Function

    ''' <summary>The rows of a query, read through the program's own LD_DataTable under the signed-in login.</summary>
    Private Shared Function Rows(sql As String) As List(Of DataRow)
        Dim call_ = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_DataTable", Any)
        Dim g = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule")
        Dim args = {sql, g.GetField("gcUserId").GetValue(Nothing), g.GetField("gcUserPass").GetValue(Nothing), CType(g.GetField("gcDataString").GetValue(Nothing), String())(0), ""}
        Return CType(call_.Invoke(Nothing, args), DataTable).Rows.Cast(Of DataRow).ToList()
    End Function

    ''' <summary>Client NSDLPOA1's POA rows and contact details as db/153 seeds them, whichever test ran first.</summary>
    Private Shared Sub SeededNsdlClient()
        ReportsTests.Execute("delete from tblnsdlclpoa where ncommonclientnumber = 15301")
        ReportsTests.Execute("insert into tblnsdlclpoa values (15301, 'IN300000', 'F', 'A', 'C', 'POACOR01', date '2025-05-01', null)")
        ReportsTests.Execute("update tblnsdlcldetails set cmobilenumber = '9800015301', cpoamodified = null where ncommonclientnumber = 15301")
    End Sub

    Private Shared Sub Leave(menu As WindowsApplication1.frmMenu, item As String)
        For Each f In menu.MdiChildren
            f.Dispose()
        Next
        CType(Member(menu, item), DevExpress.XtraBars.BarItem).Enabled = True
    End Sub

    ''' <summary>The user moves to a column of the grid's row and types its value, as the grid's editors give it.</summary>
    Private Shared Function Typing(view As DevExpress.XtraGrid.Views.Grid.GridView, row As Integer, field As String, value As Object) As List(Of String)
        Return LoginTests.Answering(Sub()
                                        view.FocusedRowHandle = row
                                        view.FocusedColumn = view.Columns(field)
                                        If value IsNot Nothing Then view.SetRowCellValue(row, field, value)
                                    End Sub)
    End Function

    ''' <summary>Browse finds the NSDL client with its holders, contact details and POA rows; Edit, a POA row added for
    ''' the first holder (its name and activation date filled on leaving the POA id), the old one's DEL ticked and the
    ''' mobile number changed with the contact fields unlocked, saved on Yes; Escape clears the form and Transmit in DP
    ''' sends the modification.</summary>
    <Fact>
    Public Sub NsdlPoaModificationFindsAClientAndSavesAndTransmitsItsPoas()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            SeededNsdlClient()
            Dim screen = Opened(menu, "mnuNSDLPOAmod", "frmNSDLPOAModification")
            Toolbar(screen, "Browse", "NSDLPOA1")
            Assert.Equal("NSDLPOA1", CType(Member(screen, "ctxtClientCode"), Control).Text)
            Assert.Equal("SECOND HOLDER", CType(Member(screen, "ctxtSecondHolderName"), Control).Text)
            Assert.Equal("9800015301", CType(Member(screen, "ctxtNSDLMobile"), Control).Text)
            Dim view = CType(Member(screen, "grvwnsdlpoadet"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal("POACOR01", CStr(view.GetRowCellValue(0, "CPOAID")))
            Assert.Equal("ALPHA BROKING LTD", CStr(view.GetRowCellValue(0, "CPOANAME")))

            Toolbar(screen, "Edit")
            Typing(view, 0, "DEL", 1D)
            Assert.Empty(Typing(view, 0, "DDEACTIVATIONDATE", Nothing))
            Assert.Equal(2, view.RowCount)
            For Each cell In {({"CHOLDERFLAG", "01"}), ({"CADDDELFLAG", "ADD"}), ({"CPOATYPE", "INDIVIDUAL"}), ({"CPOAID", "POAIND01"}), ({"CPOANAME", Nothing})}
                Assert.Empty(Typing(view, 1, cell(0), cell(1)))
            Next
            Assert.Equal("RAVI KUMAR POA", CStr(view.GetRowCellValue(1, "CPOANAME")))
            CType(Member(screen, "chkAllowEdit"), DevExpress.XtraEditors.CheckEdit).Checked = False
            CType(Member(screen, "ctxtNSDLMobile"), Control).Text = "9811115301"
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim saved = Toolbar(screen, "Save")
                Assert.Equal({"Do You Want To Save", "Record Saved Successfully (2 POA rows)"}, saved)
                Assert.Single(ftp.Received)
            End Using
            Dim poas = Rows("select cholderflag, cadddelflag, cpoatype, cpoaid, dcreationdate from tblnsdlclpoa where ncommonclientnumber = 15301")
            Assert.Equal("F A I POAIND01 " & Today.ToString("yyyy-MM-dd"), String.Join(" ", poas.Single().ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd"), CStr(v)))))
            Assert.Equal("9811115301", CStr(Rows("select cmobilenumber from tblnsdlcldetails where ncommonclientnumber = 15301").Single()(0)))

            Dim cleared = OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("OnKeyDown", Any).Invoke(screen, {New KeyEventArgs(Keys.Escape)}))
            Assert.Equal({"Clear Form Details"}, cleared)
            Dim transmit = CType(Member(screen, "btnTransmittoDP"), DevExpress.XtraEditors.SimpleButton)
            Assert.True(transmit.Enabled)
            Assert.Equal({"Do You Want To Transmit in DP", "Transmitted in DP"}, OtherMastersTests.Doing(Sub() transmit.PerformClick()))
            Assert.Equal("T", CStr(Rows("select cpoamodified from tblnsdlcldetails where ncommonclientnumber = 15301").Single()(0)))
        Finally
            Leave(menu, "mnuNSDLPOAmod")
        End Try
    End Sub

    ''' <summary>Browse finds the client with its categories and the commodity items of the L&amp;D master (those it deals
    ''' in flagged Y); Edit, another item flagged Yes and the commodity category changed, saved on Yes (the file by FTP);
    ''' Transmit in LD sends the rows.</summary>
    <Fact>
    Public Sub CommodityDetailsModificationSavesAndTransmitsTheClientsItems()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            ' The client as db/153 seeds it, and the L&D commodity master's items (the
            ' commodity master screen's, removed again at the end).
            ReportsTests.Execute("update tblldcldpbank set ccommoditycategory = 'HED', ccommoditytransmitted = null where ncommonclientnumber = 15311")
            ReportsTests.Execute("delete from tblldclcommodityitems where ncommonclientnumber = 15311 and ccommodityitem <> 'COPPER'")
            ReportsTests.Execute("insert into tblcommodityitem values ('MCX', 'COPPER'), ('MCX', 'ZINC'), ('NCDEX', 'GUARSEED')")
            Dim screen = Opened(menu, "mnuCommDetailsMod", "frmCommodityDetMod")
            Toolbar(screen, "Browse", "COMMOD1")
            Assert.Equal("LDCOM1", CType(Member(screen, "ctxtLdCode"), Control).Text)
            Assert.Equal("HED", CStr(CType(Member(screen, "leldcommoditycategory"), DevExpress.XtraEditors.LookUpEdit).EditValue))
            Dim view = CType(Member(screen, "grvwldcommoditydet"), DevExpress.XtraGrid.Views.Grid.GridView)
            Dim flags = Function() Enumerable.Range(0, view.RowCount).ToDictionary(Function(r) CStr(view.GetRowCellValue(r, "CCOMMODITYITEM")), Function(r) CStr(view.GetRowCellValue(r, "CFLAG")))
            Assert.Equal("Y", flags()("COPPER"))
            Assert.Equal("N", flags()("ZINC"))

            Toolbar(screen, "Edit")
            Dim zinc = Enumerable.Range(0, view.RowCount).Single(Function(r) CStr(view.GetRowCellValue(r, "CCOMMODITYITEM")) = "ZINC")
            Typing(view, zinc, "CFLAG", "Y")
            CType(Member(screen, "leldcommoditycategory"), DevExpress.XtraEditors.LookUpEdit).EditValue = "SPC"
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Dim saved = Toolbar(screen, "Save")
                Assert.Equal("Do You Want To Save", saved(0))
                Assert.StartsWith("Record Saved Successfully", saved(1))
                Assert.Single(ftp.Received)
            End Using
            Dim items = Rows("select ccommodityitem, cflag from tblldclcommodityitems where ncommonclientnumber = 15311").ToDictionary(Function(r) CStr(r(0)), Function(r) CStr(r(1)))
            Assert.Equal("Y", items("ZINC"))
            Assert.Equal("Y", items("COPPER"))
            Assert.Equal("N", items("GUARSEED"))
            Assert.Equal("SPC", CStr(Rows("select ccommoditycategory from tblldcldpbank where ncommonclientnumber = 15311").Single()(0)))
            Assert.Equal("Y", flags()("ZINC"))

            Dim transmit = CType(Member(screen, "btnTransmitInLD"), DevExpress.XtraEditors.SimpleButton)
            Dim sent = OtherMastersTests.Doing(Sub() transmit.PerformClick())
            Assert.Equal("Do You Want To Transmit In Ld", sent(0))
            Assert.StartsWith("Transmitted in LD", sent(1))
            Assert.Equal("Y", CStr(Rows("select ccommoditytransmitted from tblldcldpbank where ncommonclientnumber = 15311").Single()(0)))
        Finally
            ReportsTests.Execute("delete from tblcommodityitem where ccommodityitem in ('COPPER', 'ZINC', 'GUARSEED')")
            Leave(menu, "mnuCommDetailsMod")
        End Try
    End Sub

    ''' <summary>The POA signature display as the client master's NSDL tab opens it (setpara with the client's number,
    ''' name and holder, then Show): it lists the holder's active POAs with a signature, and a click on one shows it.</summary>
    <Fact>
    Public Sub PoaSignatureDisplayListsTheHoldersPoasAndShowsTheSignatureClicked()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Dim display As New WindowsApplication1.frmNSDLPOASignDisplay()
        Try
            SeededNsdlClient()
            display.setpara(15301, "NSDL POA CLIENT", "F")
            Assert.Empty(LoginTests.Answering(Sub() display.Show()))
            Assert.Equal("NSDL POA CLIENT", CType(Member(display, "lblclientname"), Control).Text)
            Dim view = CType(Member(display, "grVWNSDLpoaDet"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(1, view.RowCount)
            Assert.Equal("POACOR01", CStr(view.GetRowCellValue(0, "CPOAID")))
            Dim rows = CType(Member(display, "grConNSDLpoaDet"), Control).Controls.OfType(Of DataGridView)().Single()
            Dim click As New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
            Assert.Empty(LoginTests.Answering(Sub() GetType(DataGridView).GetMethod("OnCellMouseClick", Any).Invoke(rows, {click})))
            Assert.NotNull(CType(Member(display, "PicNSDLpoasign"), DevExpress.XtraEditors.PictureEdit).EditValue)
        Finally
            display.Dispose()
            Leave(menu, "mnuNSDLPOAmod")
        End Try
    End Sub

    ''' <summary>Leaving the POA id of a row: the POA id a holder already has under that POA type is refused and
    ''' cleared; one the POA master doesn't know is refused and gets no name.</summary>
    <Fact>
    Public Sub NsdlPoaModificationRefusesAPoaIdTheHolderHasOrTheMasterLacks()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            SeededNsdlClient()
            Dim screen = Opened(menu, "mnuNSDLPOAmod", "frmNSDLPOAModification")
            Toolbar(screen, "Browse", "NSDLPOA1")
            Dim view = CType(Member(screen, "grvwnsdlpoadet"), DevExpress.XtraGrid.Views.Grid.GridView)
            Toolbar(screen, "Edit")
            Typing(view, 0, "DCREATIONDATE", Nothing)
            Typing(view, 0, "DDEACTIVATIONDATE", Nothing)
            For Each cell In {({"CHOLDERFLAG", "01"}), ({"CADDDELFLAG", "ADD"}), ({"CPOATYPE", "CORPORATE"}), ({"CPOAID", "POACOR01"})}
                Typing(view, 1, cell(0), cell(1))
            Next
            Dim shown = Typing(view, 1, "CPOANAME", Nothing)
            Assert.Equal({"ZENSATRO - NSDL POA Modification"}, shown)
            Assert.Equal("", CStr(view.GetRowCellValue(1, "CPOAID")))

            Typing(view, 1, "CPOAID", "POAXXX99")
            Assert.Equal({"ZENSATRO - NSDL POA Modification"}, Typing(view, 1, "CPOANAME", Nothing))
            Assert.Equal("", Convert.ToString(view.GetRowCellValue(1, "CPOANAME")))
        Finally
            Leave(menu, "mnuNSDLPOAmod")
        End Try
    End Sub

    ''' <summary>Institutional Client Modification opens with the controls its field pieces declare laid out on it (its
    ''' code pieces, other programs', stay out of the build: it has no toolbar or job here).</summary>
    <Fact>
    Public Sub InstitutionalClientModificationOpensWithItsControls()
        Dim menu = OtherMastersTests.LoggedInMenu()
        Try
            Dim screen = Opened(menu, "mnuInstitutionalClient", "frmInstitutionalClient")
            Assert.False(CType(Member(menu, "mnuInstitutionalClient"), DevExpress.XtraBars.BarItem).Enabled)
            Assert.Same(screen, CType(Member(screen, "CtxtldClientcode"), Control).FindForm())
            Assert.Same(CType(Member(screen, "GrvwInstitutional"), Object), CType(Member(screen, "GrConInstitutional"), DevExpress.XtraGrid.GridControl).MainView)
            Assert.Contains(CType(Member(screen, "grcolexchange"), DevExpress.XtraGrid.Columns.GridColumn), CType(Member(screen, "GrvwInstitutional"), DevExpress.XtraGrid.Views.Grid.GridView).Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)())
        Finally
            Leave(menu, "mnuInstitutionalClient")
        End Try
    End Sub
End Class
