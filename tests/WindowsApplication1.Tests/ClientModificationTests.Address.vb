Imports System.Windows.Forms
Imports Xunit

' Client Address Modification (frmAddressChangeMaster) as frmMenu opens it for the seeded user after the HO login.
Partial Public Class ClientModificationTests

    ''' <summary>Its menu item opens the screen, whose Load lists the clients of the client master on its navigator
    ''' (db/138's among them) and shows the PAN-wise list; N and P page through the clients, and F10's quick search
    ''' finds a client by its code and shows it as the client master keeps it, with its CDSL and NSDL addresses.</summary>
    <Fact>
    Public Sub AddressChangeOpensPagesAndFindsAClient()
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim part = Function(o As Object, name As String) o.GetType().GetProperty(name, flags).GetValue(o)
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As WindowsApplication1.frmAddressChangeMaster = Nothing
        Try
            Dim shown = LoginTests.Answering(Sub()
                                                 menu.Show()
                                                 CType(part(menu, "mnuAddressMast"), DevExpress.XtraBars.BarItem).PerformClick()
                                                 Application.DoEvents()
                                                 screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmAddressChangeMaster)().SingleOrDefault()
                                             End Sub)
            Assert.True(screen IsNot Nothing AndAlso screen.Visible, String.Join(" | ", shown))
            Assert.False(CType(part(menu, "mnuAddressMast"), DevExpress.XtraBars.BarItem).Enabled)
            Assert.True(CType(part(screen, "pnlPANWiseModify"), Control).Visible)
            Dim navigator = CType(part(screen, "DnFillDisplay"), DevExpress.XtraEditors.DataNavigator)
            Dim clients = CType(navigator.DataSource, DataTable)
            Dim row = clients.Rows.Cast(Of DataRow)().ToList().FindIndex(Function(r) r(1).ToString() = "AC1381")
            Assert.True(row >= 0)
            Assert.Equal("AC1382", clients.Rows(row + 1)(1).ToString())
            Dim press = Sub(key As Keys) screen.GetType().GetMethod("OnKeyDown", flags).Invoke(screen, {New KeyEventArgs(key)})
            navigator.Position = row + 1
            LoginTests.Answering(Sub() press(Keys.P))
            Assert.Equal(row, navigator.Position)
            LoginTests.Answering(Sub() press(Keys.N))
            Assert.Equal(row + 1, navigator.Position)

            ' F10: the quick search lists the clients whose code holds the text typed, and the pick is shown.
            Dim found = AddressQuickSearch(screen, "AC1381")
            Assert.True("AC1381" = CType(part(screen, "ctxtclientcode"), Control).Text, String.Join(" | ", found))
            Assert.Equal("KAVITA DESHPANDE", CType(part(screen, "ctxtClientName"), Control).Text)
            Assert.Equal("kavita.d@localhost", CType(part(screen, "ctxtGencorreemail"), Control).Text)
            Assert.Equal("1201090000001381", CType(part(screen, "ctxtCdslBoId"), Control).Text)
            Assert.Equal("12 LAKE VIEW ROAD", CType(part(screen, "ctxtcdslcorraddress1"), Control).Text)
            Assert.Equal("411001", CType(part(screen, "ctxtcdslcorrpincode"), Control).Text)
            Assert.Equal("12 LAKE VIEW ROAD", CType(part(screen, "ctxtnsdladdress1"), Control).Text)
            Assert.Equal(row, navigator.Position)
        Finally
            LoginTests.Answering(Sub()
                                     If screen IsNot Nothing Then screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    ''' <summary>Presses F10 on the address change and picks the client of this code in the quick search it opens, as a
    ''' user does: it opens on every client with its search box taking the typing (else it is closed unpicked), the
    ''' text typed there filters the list and the first row found is picked; gives the messages shown.</summary>
    Private Shared Function AddressQuickSearch(screen As Form, code As String) As List(Of String)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' The search is taken in the tick that would close it, so nothing closes it first.
        Return LoginTests.Answering(Sub() screen.GetType().GetMethod("OnKeyDown", flags).Invoke(screen, {New KeyEventArgs(Keys.F10)}),
                                    Function(f)
                                        Dim search = TryCast(f, WindowsApplication1.frmQuickSearch)
                                        If search Is Nothing Then Return False
                                        Dim box = CType(search.GetType().GetProperty("ctxtSearch", flags).GetValue(search), Control)
                                        Dim grid = CType(search.GetType().GetProperty("grdClients", flags).GetValue(search), DataGridView)
                                        If Not box.ContainsFocus OrElse grid.Rows.Count < 2 Then
                                            search.Close()
                                            Return True
                                        End If
                                        box.Text = code
                                        grid.CurrentCell = grid.Rows(0).Cells(0)
                                        search.GetType().GetMethod("PickClient", flags).Invoke(search, Nothing)
                                        Return True
                                    End Function)
    End Function

    ''' <summary>ADDRMOD1 (entered through the client master's save, db/139) found with F10; Add frees its fields; Save
    ''' refuses a second address line without a first and, on Yes, keeps its changed permanent and correspondence
    ''' address (its L&amp;D part, the only one it has) in the client master's details and shows it again as kept, its
    ''' change closed; the row is read back from the database; Exit closes the screen.</summary>
    <Fact>
    Public Sub AddressChangeSavesAClientsAddress()
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim menu = InstLoggedInMenu()
        Dim button = CType(menu.GetType().GetProperty("mnuAddressMast", flags).GetValue(menu), DevExpress.XtraBars.BarItem)
        Dim screen As WindowsApplication1.frmAddressChangeMaster = Nothing
        Try
            LoginTests.Answering(Sub()
                                     button.PerformClick()
                                     Application.DoEvents()
                                     screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmAddressChangeMaster)().Single()
                                 End Sub)
            Dim field = Function(name As String) CType(screen.GetType().GetProperty(name, flags).GetValue(screen), DevExpress.XtraEditors.TextEdit)
            Dim toolbar = Function(name As String) AdminUtilitiesTests.AnsweringYes(Sub() CType(screen.GetType().GetProperty("brMainMenu", flags).GetValue(screen), DevExpress.XtraBars.BarManager).Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(i) i.Name = name).PerformClick())
            Dim found = AddressQuickSearch(screen, "ADDRMOD1")
            Assert.True("ADDRMOD1" = field("ctxtclientcode").Text, String.Join(" | ", found))
            Assert.False(field("ctxtGenpermline1").Enabled)

            Assert.Empty(toolbar("Add"))
            Assert.True(field("ctxtGenpermline1").Enabled)
            ' A second line with no first one is refused with the save's own message, and the change stays open.
            field("ctxtGenpermline2").EditValue = "NEAR GATE"
            Assert.Contains("Enter Line 1 of Address", toolbar("Save"))
            Assert.True(field("ctxtGenpermline1").Enabled)
            field("ctxtGenpermline2").EditValue = ""
            field("ctxtGenpermline1").EditValue = "7 RIVER SIDE"
            field("ctxtGenpermcity").EditValue = "NASHIK"
            field("ctxtGenpermpin").EditValue = "422001"
            field("ctxtGencorreline1").EditValue = "9 HILL TOP"
            field("ctxtGencorrecity").EditValue = "PUNE"
            Dim saved = toolbar("Save")
            Assert.True(saved.Any(Function(m) m.Contains("Do you want to save this Record?")) AndAlso saved.Any(Function(m) m.Contains("Save Successfully")), String.Join(" | ", saved))
            Assert.False(field("ctxtGenpermline1").Enabled)
            Assert.Equal("7 RIVER SIDE", field("ctxtGenpermline1").Text)

            Dim row = OtherMastersTests.Rows("select d.cclientaddress1, d.cclientcity, d.cclientpin, d.ccorrosaddress1, d.ccorroscity, d.cmobilenumber from zensatro.tblcldetails d" &
                                             " join zensatro.tblclmast m on m.ncommonclientnumber = d.ncommonclientnumber where m.cclientcode = 'ADDRMOD1'").Rows.Cast(Of DataRow)().Single()
            Assert.Equal({"7 RIVER SIDE", "NASHIK", "422001", "9 HILL TOP", "PUNE", "9800001391"}, row.ItemArray.Select(Function(v) CStr(v)).ToArray())

            ' Exit closes the screen and gives the menu item back.
            toolbar("Exit")
            Assert.True(screen.IsDisposed)
            Assert.True(button.Enabled)
        Finally
            ReportsTests.Execute("update zensatro.tblcldetails set cclientaddress1 = null, cclientcity = null, cclientpin = null, ccorrosaddress1 = null, ccorroscity = null" &
                                 " where ncommonclientnumber = (select ncommonclientnumber from zensatro.tblclmast where cclientcode = 'ADDRMOD1')")
            For Each x In menu.MdiChildren
                x.Dispose()
            Next
            button.Enabled = True
        End Try
    End Sub

    ''' <summary>Nominee Details opens frmNomineeDetails once its role is checked (db/138 names it; the seeded user
    ''' holds it through DBA); its CDSL nominee's number of shares rules which nominees may be entered.</summary>
    <Fact>
    Public Sub NomineeDetailsOpensAndItsSharesRuleTheNominees()
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
        Dim part = Function(o As Object, name As String) o.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(o)
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As WindowsApplication1.frmNomineeDetails = Nothing
        Try
            Dim shown = LoginTests.Answering(Sub()
                                                 menu.Show()
                                                 CType(part(menu, "mnuNomineeDetails"), DevExpress.XtraBars.BarItem).PerformClick()
                                                 Application.DoEvents()
                                                 screen = menu.MdiChildren.OfType(Of WindowsApplication1.frmNomineeDetails)().SingleOrDefault()
                                             End Sub)
            Assert.True(screen IsNot Nothing AndAlso screen.Visible, String.Join(" | ", shown))
            Assert.True(shown.Count = 0, String.Join(" | ", shown))
            Assert.False(CType(part(menu, "mnuNomineeDetails"), DevExpress.XtraBars.BarItem).Enabled)

            ' The CDSL nominee's number of shares: 0 with a second nominee named is refused and cleared; 0 alone
            ' closes the second and third nominees' groups, another number opens them.
            Dim shares = CType(part(screen, "ctxtcdslnomperofshares"), Control)
            Dim validate = Function() LoginTests.Answering(Sub() shares.GetType().GetMethod("OnValidating", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(shares, {New System.ComponentModel.CancelEventArgs()}))
            CType(part(screen, "ctxtcdsl2ndnomfirstname"), Control).Text = "RAVI"
            shares.Text = "0"
            Assert.Equal({"Account Desk"}, validate())
            Assert.Equal("", shares.Text)
            CType(part(screen, "ctxtcdsl2ndnomfirstname"), Control).Text = ""
            shares.Text = "0"
            Assert.Empty(validate())
            Assert.False(CType(part(screen, "grpcdsl2ndNomineedet"), DevExpress.XtraLayout.LayoutControlGroup).Enabled)
            shares.Text = "2"
            validate()
            Assert.True(CType(part(screen, "grpcdsl2ndNomineedet"), DevExpress.XtraLayout.LayoutControlGroup).Enabled)
        Finally
            LoginTests.Answering(Sub()
                                     If screen IsNot Nothing Then screen.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub
End Class
