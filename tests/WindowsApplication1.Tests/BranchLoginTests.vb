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

    ''' <summary>Logs the seeded user in through the service, as a Branch login.</summary>
    Private Shared Sub BranchLogIn()
        Using login As New WindowsApplication1.frmLogin()
            Dim ok As Boolean
            ' The Branch type reaches the login control as frmMenu's relogin brings it (through gLoginType).
            Dim shown = LoginTests.Answering(Sub()
                                                 ok = login.OnLoginLoad()
                                                 Global_("gLoginType").SetValue(Nothing, 1)
                                                 ok = ok AndAlso login.OnConnect(False, "CCMADMIN", "Ccm12345") AndAlso login.AfterConnectValidate()
                                             End Sub)
            Assert.True(ok, String.Join(" | ", shown))
        End Using
    End Sub

    <Fact>
    Public Sub SeededUserLogsInThroughTheServiceAndQueries()
        Using loHost As Process = StartedHost()
            Try
                BranchLogIn()
                Assert.Equal("0010", Global_("gCompanyinfo").GetValue(Nothing)(16))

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

    ''' <summary>
    ''' With web file upload on, a Branch login's download (FtpDownload, as the retransmit fetches its NSDL files) has the
    ''' service fetch the file from the company's FTP host (127.0.0.1:2121) into the service's Download folder, and reads
    ''' it from there.
    ''' </summary>
    <Fact>
    Public Sub BranchDownloadComesThroughTheService()
        ' A content of its own each run, so that a file an earlier run left is not taken for it.
        Dim lcName As String = "NSDLPOABR1416.csv", lcContent As String = "BR1416,KAVITA DESAI,IN300001," & Guid.NewGuid().ToString("N")
        Dim lcLocal As String = Path.Combine(Path.GetTempPath(), "nsdloutput")
        Directory.CreateDirectory(lcLocal)
        Using loHost As Process = StartedHost(), loFtp As New AdminUtilitiesTests.FtpReceiver()
            Try
                BranchLogIn()
                File.WriteAllText(Path.Combine("/tmp/ccm/utl_file", lcName), lcContent)
                Global_("gcwebfileupload").SetValue(Nothing, "Y")
                Dim ok As Boolean
                Assert.Empty(LoginTests.Answering(Sub() ok = Program.GetType("WindowsApplication1.generalmodule").GetMethod("FtpDownload").Invoke(Nothing, {lcLocal, lcName})))
                Assert.True(ok)
                Assert.Equal(lcContent, File.ReadAllText(Path.Combine(lcLocal, lcName)))
            Finally
                Global_("gcwebfileupload").SetValue(Nothing, "N")
                Global_("gLoginType").SetValue(Nothing, 0)
                If Not loHost.HasExited Then loHost.Kill() : loHost.WaitForExit()
            End Try
        End Using
    End Sub
End Class
