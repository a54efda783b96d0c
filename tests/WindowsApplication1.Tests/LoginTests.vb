Imports System.IO
Imports Xunit

' Drives the client's login through frmLogin's own code, as frmMenu's relogin does (OnLoginLoad, OnConnect,
' AfterConnectValidate), against the local database (db/start.sh) with the seeded user. Needs an X display.
Public Class LoginTests
    <Fact>
    Public Sub SeededUserLogsInThroughFrmLogin()
        ' The login's Load wants CMHOME\ZENSATRO\ZENSATRO.EXE to be the same build as the program itself.
        Dim home = Path.Combine(Path.GetTempPath(), "cmhome-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Path.Combine(home, "ZENSATRO"))
        Dim built = AppDomain.CurrentDomain.BaseDirectory
        File.Copy(Path.Combine(built, "ZENSATRO.exe"), Path.Combine(home, "ZENSATRO", "ZENSATRO.EXE"))
        Environment.SetEnvironmentVariable("CMHOME", home)

        Using login As New WindowsApplication1.frmLogin()
            Assert.True(login.OnLoginLoad())
            Assert.True(login.OnConnect(False, "CCMADMIN", "Ccm12345"))
            Assert.True(login.AfterConnectValidate())
        End Using
    End Sub
End Class
