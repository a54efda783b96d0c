Imports System.Diagnostics
Imports System.IO
Imports System.Net.Sockets
Imports Xunit

' Drives the client's Branch login through frmLogin's own code against the service's host (started here as
' tests/CCMService.Tests starts it; it needs the local database of db/start.sh), then calls the service through
' the client's own proxy (DataProxy, the client ServiceEndpoint keeps after the login). Needs an X display.
Public Class BranchLoginTests
    Private Shared ReadOnly Program As Reflection.Assembly = GetType(WindowsApplication1.frmLogin).Assembly

    Private Shared Function Global_(name As String) As Reflection.FieldInfo
        Return Program.GetType("WindowsApplication1.generalmodule").GetField(name)
    End Function

    ''' <summary>Starts the service's host (as tests/CCMService.Tests does) and waits for its port 8733.</summary>
    Friend Shared Function StartedHost() As Process
        Dim lcExe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "005_CCMService", "host", "bin", New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Name, "bin", "CCMServiceHost.exe"))
        Dim loStart As New ProcessStartInfo("mono", """" & lcExe & """") With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(lcExe)}
        loStart.EnvironmentVariables("MONO_IOMAP") = "all"
        ' The replies unzip under the program's base directory, which the test runner gives without its ending separator;
        ' the folder is written as the program writes it (Utility.XMLDirectory).
        Dim lcOut As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "cmoutput\")
        Directory.CreateDirectory(lcOut)
        GetType(WindowsApplication1.Utility).GetField("XMLDirectory").SetValue(Nothing, lcOut)
        Dim loHost As Process = Process.Start(loStart)
        For i As Integer = 1 To 60
            Try
                Using loProbe As New TcpClient("127.0.0.1", 8733)
                    Exit For
                End Using
            Catch ex As SocketException
                Threading.Thread.Sleep(500)
            End Try
        Next
        Return loHost
    End Function

    <Fact>
    Public Sub SeededUserLogsInThroughTheServiceAndQueries()
        Using loHost As Process = StartedHost()
            Try
                Using login As New WindowsApplication1.frmLogin()
                    Dim ok As Boolean
                    ' The Branch type reaches the login control as frmMenu's relogin brings it (through gLoginType).
                    Dim shown = LoginTests.Answering(Sub()
                                                         ok = login.OnLoginLoad()
                                                         Global_("gLoginType").SetValue(Nothing, 1)
                                                         ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                                     End Sub)
                    Assert.Empty(shown)
                    Assert.True(ok)
                    Assert.Equal("0010", Global_("gCompanyinfo").GetValue(Nothing)(16))
                End Using

                Dim loClient As WindowsApplication1.DataProxy.DataServiceClient = Program.GetType("WindowsApplication1.ServiceEndpoint").GetField("CCMServiceClient").GetValue(Nothing)
                Dim loUnzip As New WindowsApplication1.ZipFileOperation_Client()
                Dim lcError As String = ""
                ' The program's own data call, which on a Branch login goes through the proxy's GetDataTable.
                Dim laArgs() As Object = {"SELECT username FROM user_users", "", "", "", ""}
                Dim loUser As Data.DataTable = Program.GetType("WindowsApplication1.ModDataCall").GetMethod("LD_DataTable", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, laArgs)
                Assert.Equal("99", laArgs(4))
                Assert.Equal("CCMADMIN", loUser.Rows(0)(0).ToString().ToUpperInvariant())
                Dim loParams As New ArrayList From {"p_result|1|0|", "p_operator|0|1|CCMADMIN", "p_menu|1|1|"}
                Dim loTemp As New ArrayList From {CCMService.Common.CommonCryptoEngine.EncryptSql("SELECT ccontrolname FROM tblmenu WHERE coperator = 'CCMADMIN'|MENU")}
                Dim loMenu = loClient.ExecuteProcedureTemp("sp_getmenu", loParams, 1, loTemp, lcError, "Data Source=CCM;User Id=ccmadmin;Password=Ccm12345;")
                Assert.Equal("OK", lcError)
                Assert.True(loUnzip.ZipFileAsDataSet(loMenu).Tables("MENU").Rows.Count > 0)
                ' The program's credential check (profile settings, depository logins), which on a Branch login asks the service's TestDPConnect.
                Dim laCheck() As Object = {"CCMADMIN", "Ccm12345", "CCM", ""}
                Assert.True(Program.GetType("WindowsApplication1.ModDataCall").GetMethod("DP_Connect", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).Invoke(Nothing, laCheck), laCheck(3))
            Finally
                Global_("gLoginType").SetValue(Nothing, 0)
                If Not loHost.HasExited Then loHost.Kill() : loHost.WaitForExit()
            End Try
        End Using
    End Sub
End Class
