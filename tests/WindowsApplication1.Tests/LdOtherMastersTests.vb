Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

' The L&D other masters (group B-LD-other-masters) as frmMenu opens them for the seeded user after an HO login,
' against the local database (db/start.sh, db/118_ld_other_masters.sql). Needs an X display.
Public Class LdOtherMastersTests
    Private Const Hidden As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    Private Shared Function Member(target As Object, name As String) As Object
        Dim t = target.GetType()
        Dim p = t.GetProperty(name, Hidden)
        If p IsNot Nothing Then Return p.GetValue(target)
        Return t.GetField(name, Hidden).GetValue(target)
    End Function

    ''' <summary>Logs the seeded user in (HO) through frmLogin's own code and opens frmMenu, the default instance the screens name.</summary>
    Private Shared Function LoggedInMenu() As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
        Dim forms = GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", Hidden Or BindingFlags.Static).GetValue(Nothing)
        Dim menu As WindowsApplication1.frmMenu = forms.GetType().GetProperty("frmMenu", Hidden).GetValue(forms)
        LoginTests.Answering(Sub() menu.Show())
        Return menu
    End Function

    ''' <summary>Clicks a menu item of frmMenu and gives the screen it opened, with the messages shown on the way.</summary>
    Private Shared Function Open(menu As WindowsApplication1.frmMenu, item As String, ByRef shown As List(Of String)) As Form
        shown = LoginTests.Answering(Sub()
                                         CType(Member(menu, item), DevExpress.XtraBars.BarItem).PerformClick()
                                         Application.DoEvents()
                                     End Sub)
        Return menu.MdiChildren.Last()
    End Function

    Private Shared Sub CloseAll(menu As WindowsApplication1.frmMenu)
        For Each f In menu.MdiChildren
            f.Dispose()
        Next
    End Sub

    <Theory>
    <InlineData("mnuLdCategoryMaster", "FrmLDCategoryMaster")>
    <InlineData("mnuLdChequeBookMaster", "FrmLDChequeBookMast")>
    <InlineData("mnuCommoditymaster", "frmCommoditymaster")>
    <InlineData("mnuLDcustodianmast", "frmLDCustodianMaster")>
    <InlineData("mnuldPrefixNumbermast", "frmLDPrefixMast")>
    <InlineData("mnuLDRiskProfileMaster", "frmLDRiskProfileMast")>
    <InlineData("mnuAMLMasterProfile", "FrmLDAMLMasterProfile")>
    <InlineData("mnuLdFiiIcXlsFieldMaster", "FrmLdFiiIcXlsFieldMaster")>
    <InlineData("mnuOpeningBalance", "FrmLDOpeningBalance")>
    Public Sub MenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = LoggedInMenu()
        Try
            Dim shown As List(Of String) = Nothing
            Dim opened = Open(menu, item, shown)
            Assert.True(opened.GetType().Name = screen AndAlso opened.Visible, String.Join(" | ", shown))
            Assert.Empty(shown)
        Finally
            CloseAll(menu)
        End Try
    End Sub
End Class
