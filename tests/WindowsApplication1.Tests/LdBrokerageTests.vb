Imports System.Windows.Forms
Imports Xunit

' The L&D brokerage masters (group B-LD-brokerage) as frmMenu opens them for the seeded user after the HO login,
' against the local database (db/start.sh, db/116_ld_brokerage.sql). Needs an X display.
Public Class LdBrokerageTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly

    Private Shared Sub LogIn()
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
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
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        LogIn()
        Dim menu As New WindowsApplication1.frmMenu()
        Dim opened As Form = Nothing, wasShown As Boolean
        ' The messages the screens still show on opening (Action Audit, General Module) are closed as the user does.
        LoginTests.Answering(Sub()
                                 menu.Show()
                                 opened = OpenFromMenu(menu, item)
                                 wasShown = opened.Visible
                                 opened.Close()
                                 menu.Hide()
                             End Sub)
        Assert.Equal(screen, opened.GetType().Name)
        Assert.True(wasShown)
    End Sub
End Class
