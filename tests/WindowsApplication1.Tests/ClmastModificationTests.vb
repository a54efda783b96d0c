Imports System.Windows.Forms
Imports Xunit

' The client master modification screen (group A2-clmast-modification-PCR, its modification half) as frmMenu opens it for
' the seeded user after the HO login, against the local database (db/start.sh, db/130_clmast_modification.sql). Needs an
' X display.
Partial Public Class ClmastModificationTests
    Private Shared Sub LogIn(user As String, password As String)
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub() ok = login.OnLoginLoad() AndAlso login.OnConnect(False, user, password) AndAlso login.AfterConnectValidate())
            Assert.True(ok)
        End Using
    End Sub

    ''' <summary>Logs in, clicks the menu item as the user does (frmMenu's own handler opens the screen) and gives the screen and the messages it showed.</summary>
    Private Shared Function OpenFromMenu(item As String, ByRef shown As List(Of String)) As Form
        LogIn("CCMADMIN", "Ccm12345")
        Dim menu As New WindowsApplication1.frmMenu()
        Dim screen As Form = Nothing
        shown = LoginTests.Answering(Sub()
                                         menu.Show()
                                         Dim barItem = CType(menu.GetType().GetField("_" & item, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
                                         barItem.PerformClick()
                                         Application.DoEvents()
                                         screen = menu.MdiChildren.Single()
                                     End Sub)
        Return screen
    End Function

    Private Shared Sub Close(screen As Form)
        Dim menu = screen.MdiParent
        LoginTests.Answering(Sub()
                                 screen.Dispose()
                                 menu.Dispose()
                             End Sub)
    End Sub

    <Fact>
    Public Sub MenuItemOpensTheModificationScreen()
        Dim shown As List(Of String) = Nothing
        Dim opened = OpenFromMenu("mnuclmastmodification", shown)
        Try
            Assert.Equal("frmClmastModification", opened.GetType().Name)
            Assert.True(opened.Visible)
            Assert.DoesNotContain(shown, Function(caption) caption.Contains("Application Error"))
        Finally
            Close(opened)
        End Try
    End Sub

    ''' <summary>The toolbar's Edit asks for a client first (CheckClientSelected, its own message) and leaves Save off.</summary>
    <Fact>
    Public Sub EditWithoutAClientAsksForOne()
        Dim shown As List(Of String) = Nothing
        Dim screen = OpenFromMenu("mnuclmastmodification", shown)
        Try
            Dim menuBar = CType(screen.GetType().GetField("_brMainMenu", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(screen), DevExpress.XtraBars.BarManager)
            Dim edit = menuBar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(item) item.Name = "Edit")
            Dim save = menuBar.Items.Cast(Of DevExpress.XtraBars.BarItem)().Single(Function(item) item.Name = "Save")
            Assert.Equal({"ZENSATRO - Client Modification"}, LoginTests.Answering(Sub() edit.PerformClick()))
            Assert.False(save.Enabled)
        Finally
            Close(screen)
        End Try
    End Sub
End Class
