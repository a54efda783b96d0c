Imports System.Windows.Forms
Imports Xunit

' The L&D general masters (group B-LD-general-masters): each menu item of frmMenu opens its screen for the seeded
' user after an HO login, through the menu handler's own checks. Needs the local database and an X display.
Public Class LdGeneralMastersTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly
    Private Const Any As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ''' <summary>Logs in as frmLogin does and gives frmMenu, the default instance the screens name.</summary>
    Private Shared Function LoggedInMenu() As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Assert.Empty(LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()))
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
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = LoggedInMenu()
        Try
            Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, Any).GetValue(menu)
            Dim shown = LoginTests.Answering(Sub()
                                                 button.PerformClick()
                                                 Application.DoEvents()
                                             End Sub)
            Dim opened = menu.MdiChildren.Where(Function(f) f.GetType().Name = screen).ToList()
            Assert.True(opened.Count = 1, String.Join(" | ", shown))
            Assert.True(opened(0).Visible)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
        End Try
    End Sub
End Class
