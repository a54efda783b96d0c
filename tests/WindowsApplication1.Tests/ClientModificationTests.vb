Imports System.Windows.Forms
Imports Xunit

' The client modification screens for nominees, addresses, banks and DP as frmMenu
' opens them for the seeded user after the HO login, against the local database. Needs an X display.
Partial Public Class ClientModificationTests

    ''' <summary>The menu item opens its screen through its handler's own checks, once, as an MDI child.</summary>
    <Theory>
    <InlineData("mnudpmodification", "frmDpDetailsMaster")>
    <InlineData("mnuldBankModification", "frmBankDetailMaster")>
    Public Sub ModificationMenuItemOpensItsScreen(menuItem As String, screen As String)
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
        Dim menu As New WindowsApplication1.frmMenu()
        Dim opened As Form = Nothing, wasShown As Boolean, itemEnabled As Boolean = True
        Try
            Dim shown = LoginTests.Answering(Sub()
                                                 menu.Show()
                                                 Dim item = CType(menu.GetType().GetField("_" & menuItem, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
                                                 item.PerformClick()
                                                 Application.DoEvents()
                                                 opened = menu.MdiChildren.SingleOrDefault()
                                                 wasShown = opened IsNot Nothing AndAlso opened.Visible
                                                 itemEnabled = item.Enabled
                                             End Sub)
            Assert.True(wasShown, String.Join(" | ", shown))
            Assert.Equal(screen, opened.GetType().Name)
            Assert.False(itemEnabled)
        Finally
            LoginTests.Answering(Sub()
                                     If opened IsNot Nothing Then opened.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub

    ''' <summary>
    ''' DP Details Modification as far as its own code runs (the client's details and DP rows come from the hidden
    ''' string table, so no client is shown): its load builds its toolbar (Edit hidden) and leaves only the client code open; Save
    ''' asks before it saves and No keeps the screen as it is; F10 opens the quick search for a client; Escape asks, and
    ''' Yes drops the code typed.
    ''' </summary>
    <Fact>
    Public Sub DpDetailsModificationAsksBeforeSavingAndDropsAnEntryOnEscape()
        Dim opened = OtherMastersTests.Opened("mnudpmodification", "frmDpDetailsMaster")
        Dim screen = opened.Screen
        Try
            Assert.Equal({"New", "Save", "Cancel", "Preview", "History", "Exit"},
                         OtherMastersTests.Buttons(screen).OfType(Of DevExpress.XtraBars.BarButtonItem)().
                             Where(Function(i) i.Visibility = DevExpress.XtraBars.BarItemVisibility.Always).Select(Function(i) i.Name).ToArray())
            Dim code As Control = OtherMastersTests.Member(screen, "ctxtclientcode")
            Assert.True(code.Enabled)
            Assert.False(CType(OtherMastersTests.Member(screen, "leFirm"), Control).Enabled)
            Assert.False(CType(OtherMastersTests.Member(screen, "BtnRefresh"), Control).Enabled)
            Assert.Equal({"Save changes made to this card ?"}, OtherMastersTests.Click(screen, "Save", DialogResult.No))
            Dim press = Sub(key As Keys) GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(screen, {New KeyEventArgs(key)})
            Assert.Equal({"Quick Search"}, OtherMastersTests.Doing(Sub() press(Keys.F10)))
            code.Text = "C0001"
            Dim escape = Sub() press(Keys.Escape)
            Assert.Equal({"Cancel the changes ?"}, OtherMastersTests.Doing(escape, DialogResult.No))
            Assert.Equal("C0001", code.Text)
            Assert.Equal({"Cancel the changes ?"}, OtherMastersTests.Doing(escape, DialogResult.Yes))
            Assert.Equal("", code.Text)
            Assert.True(code.Enabled)
        Finally
            OtherMastersTests.Leave(opened)
        End Try
    End Sub
End Class
