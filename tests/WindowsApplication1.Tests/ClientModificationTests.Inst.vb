Imports System.Windows.Forms
Imports Xunit

' The client modifications of institutional clients (group A1-client-modification, helper h23b's part): each menu
' item opens its screen for the seeded user after an HO login, through the menu handler's own checks, and the
' brokerage change loads the brokerage set for a client. Needs the local database and an X display.
Partial Public Class ClientModificationTests
    Private Shared ReadOnly InstProgram As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly
    Private Const InstAny As Reflection.BindingFlags = Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static

    ''' <summary>Logs in as frmLogin does and gives frmMenu, the default instance the screens name.</summary>
    Private Shared Function InstLoggedInMenu() As WindowsApplication1.frmMenu
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            Assert.Empty(LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()))
            Assert.True(ok)
        End Using
        Dim forms = InstProgram.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", InstAny).GetValue(Nothing)
        Dim menu As WindowsApplication1.frmMenu = forms.GetType().GetProperty("frmMenu", InstAny).GetValue(forms)
        menu.Show()
        Application.DoEvents()
        Return menu
    End Function

    <Theory>
    <InlineData("mnuldclbrokchange", "FrmCyteVoforInstclient")>
    Public Sub InstMenuItemOpensItsScreen(item As String, screen As String)
        Dim menu = InstLoggedInMenu()
        Dim button As DevExpress.XtraBars.BarItem = menu.GetType().GetProperty(item, InstAny).GetValue(menu)
        Try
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
            button.Enabled = True
        End Try
    End Sub
End Class
