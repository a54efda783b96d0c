Imports System.Windows.Forms
Imports Xunit

' The UCC registration (group A1-client-modification, helper h23e's part): frmMenu's item opens FrmRalsaRioRegistration
' for the seeded user after an HO login, through the handler's own role check; its Refresh checks the criteria with
' the screen's own tips. Needs the local database and an X display.
Partial Public Class ClientModificationTests

    ''' <summary>The menu item opens the screen once, as an MDI child with its toolbar, and closing gives the item back.</summary>
    <Fact>
    Public Sub UccRegistrationOpensFromItsMenuItem()
        Dim menu = InstLoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty("mnulduccregistration", InstAny).GetValue(menu)
        Try
            Dim shown = LoginTests.Answering(Sub()
                                                 button.PerformClick()
                                                 Application.DoEvents()
                                             End Sub)
            Dim opened = menu.MdiChildren.Where(Function(f) f.GetType().Name = "FrmRalsaRioRegistration").ToList()
            Assert.True(opened.Count = 1, String.Join(" | ", shown))
            Assert.True(opened(0).Visible)
            Assert.Empty(shown)
            Assert.False(button.Enabled)
            Dim bar As DevExpress.XtraBars.BarManager = UccField(opened(0), "barMgrUcc")
            Assert.Contains("BtnRefresh", bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Select(Function(i) i.Name))
            ' Refresh with no firm chosen: the screen's own tip, and no query.
            Dim tips As New List(Of String)
            Dim tooltip As DevExpress.Utils.ToolTipController = opened(0).GetType().GetField("moCcmTooltip", InstAny).GetValue(opened(0))
            AddHandler tooltip.BeforeShow, Sub(s, e) tips.Add(e.ToolTip.Trim())
            Assert.Empty(LoginTests.Answering(Sub() UccClick(bar, "BtnRefresh")))
            Assert.Equal({"Please Select Firm Name"}, tips)
            LoginTests.Answering(Sub() opened(0).Close())
            Assert.True(button.Enabled)
        Finally
            For Each f In menu.MdiChildren
                f.Dispose()
            Next
            button.Enabled = True
        End Try
    End Sub

    Private Shared Sub UccClick(bar As DevExpress.XtraBars.BarManager, name As String)
        bar.Items.Cast(Of DevExpress.XtraBars.BarItem)().First(Function(i) i.Name = name).PerformClick()
        Application.DoEvents()
    End Sub

    Private Shared Function UccField(f As Form, name As String) As Object
        Return f.GetType().GetField("_" & name, InstAny)?.GetValue(f)
    End Function
End Class
