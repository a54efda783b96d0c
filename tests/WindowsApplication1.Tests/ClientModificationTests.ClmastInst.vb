Imports System.Windows.Forms
Imports Xunit

' The institutional client master (frmclmastinst) as frmMenu opens it for the seeded user after the HO login.
Partial Public Class ClientModificationTests

    ''' <summary>Institutional Client Master opens frmclmastinst with its toolbar and disables its menu item.</summary>
    <Fact>
    Public Sub InstitutionalClientMasterOpensFromItsMenuItem()
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
        Dim menu As New WindowsApplication1.frmMenu()
        Dim opened As Form = Nothing, itemEnabled As Boolean = True
        Try
            Dim shown = LoginTests.Answering(Sub()
                                                 menu.Show()
                                                 Dim item = CType(menu.GetType().GetField("_mnuinstclmastnew", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
                                                 item.PerformClick()
                                                 Application.DoEvents()
                                                 opened = menu.MdiChildren.SingleOrDefault()
                                                 itemEnabled = item.Enabled
                                             End Sub)
            Assert.True(opened IsNot Nothing AndAlso opened.Visible, String.Join(" | ", shown))
            Assert.Empty(shown)
            Assert.Equal("frmclmastinst", opened.GetType().Name)
            Assert.False(itemEnabled)
            Dim bars = CType(opened.GetType().GetField("_brMainMenu", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(opened), DevExpress.XtraBars.BarManager)
            Assert.Equal({"New", "Save", "Edit", "Browse", "Find", "Export", "Close"}, bars.Items.Cast(Of DevExpress.XtraBars.BarItem).Select(Function(i) i.Name).ToArray())
        Finally
            LoginTests.Answering(Sub()
                                     If opened IsNot Nothing Then opened.Dispose()
                                     menu.Dispose()
                                 End Sub)
        End Try
    End Sub
End Class
