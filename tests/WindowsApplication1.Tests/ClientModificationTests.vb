Imports System.Windows.Forms
Imports Xunit

' The client modification screens (group A1-client-modification, its nominee, address, bank and DP half) as frmMenu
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
End Class
