Imports System.Windows.Forms
Imports Xunit

' The screens the login leads to, as frmMenu opens them for the seeded user after the HO login, against
' the local database (db/start.sh, db/112_login_screens.sql). Needs an X display.
Public Class LoginScreensTests
    Private Shared Function LogIn(password As String) As Boolean
        Using form As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            LoginTests.Answering(Sub()
                                     ok = form.OnLoginLoad()
                                     ' The HO login, whichever login type an earlier test left (frmMenu's relogin sets it).
                                     GetType(WindowsApplication1.frmLogin).Assembly.GetType("WindowsApplication1.generalmodule").GetField("gLoginType").SetValue(Nothing, 0)
                                     ok = ok AndAlso form.OnConnect(False, "CCMADMIN", password) AndAlso form.AfterConnectValidate()
                                 End Sub)
            Return ok
        End Using
    End Function

    ''' <summary>
    ''' Opens Change Password from its menu item, types the old and the new password, presses Change, then Exit. The
    ''' menu is the program's own frmMenu (My.Forms), whose item the screen's Exit enables again.
    ''' </summary>
    Private Shared Function ChangePassword(oldPassword As String, newPassword As String, Optional confirm As String = Nothing) As List(Of String)
        Dim forms = GetType(WindowsApplication1.frmMenu).Assembly.GetType("WindowsApplication1.My.MyProject").GetProperty("Forms", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing)
        Dim menu = CType(forms.GetType().GetProperty("frmMenu").GetValue(forms), WindowsApplication1.frmMenu)
        Return LoginTests.Answering(
            Sub()
                menu.Show()
                Dim item = CType(menu.GetType().GetField("_mnuChgPassword", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(menu), DevExpress.XtraBars.BarItem)
                item.PerformClick()
                Application.DoEvents()
                Dim screen = menu.MdiChildren.OfType(Of WindowsApplication1.FrmChangePswd)().Single()
                Dim find = Function(name As String) screen.Controls.Find(name, True).Single()
                find("ctxtOldPassword").Text = oldPassword
                find("ctxtNewPassword").Text = newPassword
                find("ctxtConfirmPassword").Text = If(confirm, newPassword)
                CType(find("cmdChange"), Button).PerformClick()
                CType(find("cmdExit"), Button).PerformClick()
                menu.Hide()
            End Sub)
    End Function

    <Fact>
    Public Sub ChangePasswordFromTheMenuChangesTheLoginsPassword()
        Assert.True(LogIn("Ccm12345"))
        Try
            ' A confirmation that differs from the new password by a trailing space is refused: the password stays.
            Assert.Equal({"ZENSATRO - Change Password"}, ChangePassword("Ccm12345", "Ccm@2026x", "Ccm@2026x "))
            Assert.True(LogIn("Ccm12345"))
            Assert.Equal({"ZENSATRO - Change Password"}, ChangePassword("Ccm12345", "Ccm@2026x"))
            Assert.False(LogIn("Ccm12345"))
            Assert.True(LogIn("Ccm@2026x"))
            ' Back to the seeded password, the same way.
            Assert.Equal({"ZENSATRO - Change Password"}, ChangePassword("Ccm@2026x", "Ccm12345"))
            Assert.True(LogIn("Ccm12345"))
        Finally
            ' The other tests log in with the seeded password: a step that failed above gives it back.
            If Not LogIn("Ccm12345") AndAlso LogIn("Ccm@2026x") Then ChangePassword("Ccm@2026x", "Ccm12345")
        End Try
    End Sub
End Class
