Imports System.Windows.Forms
Imports Xunit

' NSDL POA Modification, its POA signature display, Commodity Details Modification and Institutional Client
' Modification as frmMenu opens them for the seeded user after an HO login, driven through their own toolbars and buttons
' against the local database (db/start.sh, db/153_nsdl_poa_commodity.sql: clients NSDLPOA1 and COMMOD1). Saves send
' their file by FTP (AdminUtilitiesTests.FtpReceiver). Needs an X display.
Public Class NsdlPoaCommodityTests
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase

    ''' <summary>Client NSDLPOA1's POA rows and contact details as db/153 seeds them, whichever test ran first.</summary>
    Private Shared Sub SeededNsdlClient()
        OtherMastersTests.Rows("delete from tblnsdlclpoa where ncommonclientnumber = :a", 15301)
        OtherMastersTests.Rows("insert into tblnsdlclpoa values (:a, :b, :c, :d, :e, :f, :g, null)", 15301, "IN300000", "F", "A", "C", "POACOR01", New Date(2025, 5, 1))
        OtherMastersTests.Rows("update tblnsdlcldetails set cmobilenumber = :a, cpoamodified = null where ncommonclientnumber = :b", "9800015301", 15301)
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
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuNSDLPOAmod", "frmNSDLPOAModification", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.Empty(shown)
            SeededNsdlClient()
            OtherMastersTests.Click(screen, "Browse", pick:="NSDLPOA1")
            Assert.Equal("NSDLPOA1", CType(OtherMastersTests.Member(screen, "ctxtClientCode"), Control).Text)
            Assert.Equal("SECOND HOLDER", CType(OtherMastersTests.Member(screen, "ctxtSecondHolderName"), Control).Text)
            ' The holder list offers the client's two holders.
            Assert.Equal(2, CType(screen.GetType().GetField("repolensdlholder", Any).GetValue(screen), DevExpress.XtraEditors.Repository.RepositoryItemComboBox).Items.Count)
            Assert.Equal("9800015301", CType(OtherMastersTests.Member(screen, "ctxtNSDLMobile"), Control).Text)
            Dim view = CType(OtherMastersTests.Member(screen, "grvwnsdlpoadet"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal("POACOR01", CStr(view.GetRowCellValue(0, "CPOAID")))
            Assert.Equal("ALPHA BROKING LTD", CStr(view.GetRowCellValue(0, "CPOANAME")))

            OtherMastersTests.Click(screen, "Edit")
            Typing(view, 0, "DEL", 1D)
            Assert.Empty(Typing(view, 0, "DDEACTIVATIONDATE", Nothing))
            Assert.Equal(2, view.RowCount)
            For Each cell In {({"CHOLDERFLAG", "01"}), ({"CADDDELFLAG", "ADD"}), ({"CPOATYPE", "INDIVIDUAL"}), ({"CPOAID", "POAIND01"}), ({"CPOANAME", Nothing})}
                Assert.Empty(Typing(view, 1, cell(0), cell(1)))
            Next
            Assert.Equal("RAVI KUMAR POA", CStr(view.GetRowCellValue(1, "CPOANAME")))
            CType(OtherMastersTests.Member(screen, "chkAllowEdit"), DevExpress.XtraEditors.CheckEdit).Checked = False
            CType(OtherMastersTests.Member(screen, "ctxtNSDLMobile"), Control).Text = "9811115301"
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                ' The screen shows the procedure's text after its result code 99: none.
                Assert.Equal({"Do You Want To Save", ""}, OtherMastersTests.Click(screen, "Save"))
                Assert.Single(ftp.Received)
            End Using
            Dim poas = OtherMastersTests.Rows("select cholderflag, cadddelflag, cpoatype, cpoaid, dcreationdate from tblnsdlclpoa where ncommonclientnumber = :a", 15301)
            Assert.Equal("F A I POAIND01 " & Today.ToString("yyyy-MM-dd"), String.Join(" ", poas.Rows.Cast(Of DataRow)().Single().ItemArray.Select(Function(v) If(TypeOf v Is Date, CDate(v).ToString("yyyy-MM-dd"), CStr(v)))))
            Assert.Equal("9811115301", CStr(OtherMastersTests.Rows("select cmobilenumber from tblnsdlcldetails where ncommonclientnumber = :a", 15301).Rows(0)(0)))

            Dim cleared = OtherMastersTests.Doing(Sub() GetType(Control).GetMethod("OnKeyDown", Any).Invoke(screen, {New KeyEventArgs(Keys.Escape)}))
            Assert.Equal({"Clear Form Details"}, cleared)
            Dim transmit = CType(OtherMastersTests.Member(screen, "btnTransmittoDP"), DevExpress.XtraEditors.SimpleButton)
            Assert.True(transmit.Enabled)
            Assert.Equal({"Do You Want To Transmit in DP", ""}, OtherMastersTests.Doing(Sub() transmit.PerformClick()))
            Assert.Equal("T", CStr(OtherMastersTests.Rows("select cpoamodified from tblnsdlcldetails where ncommonclientnumber = :a", 15301).Rows(0)(0)))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Browse finds the client with its categories and the commodity items of the L&amp;D master (those it deals
    ''' in flagged Y); Edit, another item flagged Yes and the commodity category changed, saved on Yes (the file by FTP);
    ''' Transmit in LD sends the rows.</summary>
    <Fact>
    Public Sub CommodityDetailsModificationSavesAndTransmitsTheClientsItems()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuCommDetailsMod", "frmCommodityDetMod", shown:=shown)
        Dim screen = opened.Screen
        Try
            Assert.Empty(shown)
            ' The client as db/153 seeds it, and the L&D commodity master's items (the
            ' commodity master screen's, removed again at the end).
            OtherMastersTests.Rows("update tblldcldpbank set ccommoditycategory = :a, ccommoditytransmitted = null where ncommonclientnumber = :b", "HED", 15311)
            OtherMastersTests.Rows("delete from tblldclcommodityitems where ncommonclientnumber = :a and ccommodityitem <> :b", 15311, "COPPER")
            OtherMastersTests.Rows("insert into tblcommodityitem values (:a, :b), (:c, :d), (:e, :f)", "MCX", "COPPER", "MCX", "ZINC", "NCDEX", "GUARSEED")
            OtherMastersTests.Click(screen, "Browse", pick:="COMMOD1")
            Assert.Equal("LDCOM1", CType(OtherMastersTests.Member(screen, "ctxtLdCode"), Control).Text)
            Dim category = CType(OtherMastersTests.Member(screen, "leldcommoditycategory"), DevExpress.XtraEditors.LookUpEdit)
            Assert.Equal("HED", CStr(category.EditValue))
            Dim view = CType(OtherMastersTests.Member(screen, "grvwldcommoditydet"), DevExpress.XtraGrid.Views.Grid.GridView)
            Dim flags = Function() Enumerable.Range(0, view.RowCount).ToDictionary(Function(r) CStr(view.GetRowCellValue(r, "CCOMMODITYITEM")), Function(r) CStr(view.GetRowCellValue(r, "CFLAG")))
            Assert.Equal("Y", flags()("COPPER"))
            Assert.Equal("N", flags()("ZINC"))

            OtherMastersTests.Click(screen, "Edit")
            Dim zinc = Enumerable.Range(0, view.RowCount).Single(Function(r) CStr(view.GetRowCellValue(r, "CCOMMODITYITEM")) = "ZINC")
            Typing(view, zinc, "CFLAG", "Y")
            category.EditValue = "SPC"
            Using ftp As New AdminUtilitiesTests.FtpReceiver()
                Assert.Equal({"Do You Want To Save", ""}, OtherMastersTests.Click(screen, "Save"))
                Assert.Single(ftp.Received)
            End Using
            Dim items = OtherMastersTests.Rows("select ccommodityitem, cflag from tblldclcommodityitems where ncommonclientnumber = :a", 15311).Rows.Cast(Of DataRow)().ToDictionary(Function(r) CStr(r(0)), Function(r) CStr(r(1)))
            Assert.Equal("Y", items("ZINC"))
            Assert.Equal("Y", items("COPPER"))
            Assert.Equal("N", items("GUARSEED"))
            Assert.Equal("SPC", CStr(OtherMastersTests.Rows("select ccommoditycategory from tblldcldpbank where ncommonclientnumber = :a", 15311).Rows(0)(0)))
            Assert.Equal("Y", flags()("ZINC"))

            Dim transmit = CType(OtherMastersTests.Member(screen, "btnTransmitInLD"), DevExpress.XtraEditors.SimpleButton)
            Assert.Equal({"Do You Want To Transmit In Ld", ""}, OtherMastersTests.Doing(Sub() transmit.PerformClick()))
            Assert.Equal("Y", CStr(OtherMastersTests.Rows("select ccommoditytransmitted from tblldcldpbank where ncommonclientnumber = :a", 15311).Rows(0)(0)))
        Finally
            OtherMastersTests.Rows("delete from tblcommodityitem where ccommodityitem in (:a, :b, :c)", "COPPER", "ZINC", "GUARSEED")
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>The POA signature display as the client master's NSDL tab opens it (setpara with the client's number,
    ''' name and holder, then Show): it lists the holder's active POAs with a signature, and a click on one shows it.</summary>
    <Fact>
    Public Sub PoaSignatureDisplayListsTheHoldersPoasAndShowsTheSignatureClicked()
        OtherMastersTests.LoggedInMenu()
        Dim display As New WindowsApplication1.frmNSDLPOASignDisplay()
        Try
            SeededNsdlClient()
            display.setpara(15301, "NSDL POA CLIENT", "F")
            Assert.Empty(LoginTests.Answering(Sub() display.Show()))
            Assert.Equal("NSDL POA CLIENT", CType(OtherMastersTests.Member(display, "lblclientname"), Control).Text)
            Dim view = CType(OtherMastersTests.Member(display, "grVWNSDLpoaDet"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal(1, view.RowCount)
            Assert.Equal("POACOR01", CStr(view.GetRowCellValue(0, "CPOAID")))
            Dim rows = CType(OtherMastersTests.Member(display, "grConNSDLpoaDet"), Control).Controls.OfType(Of DataGridView)().Single()
            Dim click As New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
            Assert.Empty(LoginTests.Answering(Sub() GetType(DataGridView).GetMethod("OnCellMouseClick", Any).Invoke(rows, {click})))
            Assert.NotNull(CType(OtherMastersTests.Member(display, "PicNSDLpoasign"), DevExpress.XtraEditors.PictureEdit).EditValue)
        Finally
            display.Dispose()
        End Try
    End Sub

    ''' <summary>Leaving the POA id of a row: the POA id a holder already has under that POA type is refused and
    ''' cleared; one the POA master doesn't know is refused and gets no name.</summary>
    <Fact>
    Public Sub NsdlPoaModificationRefusesAPoaIdTheHolderHasOrTheMasterLacks()
        Dim opened = OtherMastersTests.Opened("mnuNSDLPOAmod", "frmNSDLPOAModification")
        Dim screen = opened.Screen
        Try
            SeededNsdlClient()
            OtherMastersTests.Click(screen, "Browse", pick:="NSDLPOA1")
            Dim view = CType(OtherMastersTests.Member(screen, "grvwnsdlpoadet"), DevExpress.XtraGrid.Views.Grid.GridView)
            OtherMastersTests.Click(screen, "Edit")
            Typing(view, 0, "DCREATIONDATE", Nothing)
            Typing(view, 0, "DDEACTIVATIONDATE", Nothing)
            For Each cell In {({"CHOLDERFLAG", "01"}), ({"CADDDELFLAG", "ADD"}), ({"CPOATYPE", "CORPORATE"}), ({"CPOAID", "POACOR01"})}
                Typing(view, 1, cell(0), cell(1))
            Next
            Assert.Equal({"ZENSATRO - NSDL POA Modification"}, Typing(view, 1, "CPOANAME", Nothing))
            Assert.Equal("", CStr(view.GetRowCellValue(1, "CPOAID")))

            Typing(view, 1, "CPOAID", "POAXXX99")
            Assert.Equal({"ZENSATRO - NSDL POA Modification"}, Typing(view, 1, "CPOANAME", Nothing))
            Assert.Equal("", Convert.ToString(view.GetRowCellValue(1, "CPOANAME")))
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub

    ''' <summary>Browse lists a client's POA row whose POA id the POA master lacks.</summary>
    <Fact>
    Public Sub NsdlPoaModificationListsAPoaTheMasterLacks()
        Dim opened = OtherMastersTests.Opened("mnuNSDLPOAmod", "frmNSDLPOAModification")
        Try
            SeededNsdlClient()
            OtherMastersTests.Rows("insert into tblnsdlclpoa values (:a, :b, :c, :d, :e, :f, :g, null)", 15301, "IN300000", "S", "A", "I", "POAXXX99", New Date(2025, 6, 1))
            OtherMastersTests.Click(opened.Screen, "Browse", pick:="NSDLPOA1")
            Dim view = CType(OtherMastersTests.Member(opened.Screen, "grvwnsdlpoadet"), DevExpress.XtraGrid.Views.Grid.GridView)
            Assert.Equal({"POACOR01", "POAXXX99"}, Enumerable.Range(0, view.RowCount).Select(Function(r) CStr(view.GetRowCellValue(r, "CPOAID"))))
        Finally
            OtherMastersTests.Leave(opened)
            SeededNsdlClient()
        End Try
    End Sub

    ''' <summary>Institutional Client Modification (no job completes here) opens from its menu item with no message and takes the item.</summary>
    <Fact>
    Public Sub InstitutionalClientModificationOpensFromItsMenuItem()
        Dim shown As List(Of String) = Nothing
        Dim opened = OtherMastersTests.Opened("mnuInstitutionalClient", "frmInstitutionalClient", shown:=shown)
        Try
            Assert.Empty(shown)
            Assert.True(opened.Screen.Visible)
            Assert.False(opened.Button.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
