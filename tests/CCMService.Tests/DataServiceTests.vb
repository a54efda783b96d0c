Imports System.Data
Imports System.Diagnostics
Imports System.IO
Imports System.IO.Compression
Imports System.Net.Sockets
Imports System.ServiceModel
Imports System.Threading
Imports CCMService
Imports CCMService.Authentication
Imports CCMService.Common
Imports CCMService.Entity
Imports Xunit

''' <summary>Starts the service's host (needs the local database of db/start.sh) and ends it after the tests.</summary>
Public Class RunningHost
    Implements IDisposable
    Public Const Url As String = "http://127.0.0.1:8733/DataService.svc"
    Private ReadOnly moHost As Process

    Public Sub New()
        Dim lcConfiguration As String = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory).Name
        Dim lcExe As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "005_CCMService", "host", "bin", lcConfiguration, "bin", "CCMServiceHost.exe"))
        Dim loStart As New ProcessStartInfo("mono", """" & lcExe & """") With {.UseShellExecute = False, .WorkingDirectory = Path.GetDirectoryName(lcExe)}
        loStart.EnvironmentVariables("MONO_IOMAP") = "all"
        moHost = Process.Start(loStart)
        For i As Integer = 1 To 60
            Try
                Using loProbe As New TcpClient("127.0.0.1", 8733)
                    Exit For
                End Using
            Catch ex As SocketException
                Thread.Sleep(500)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' A channel from the contract that carries the login the way the client's proxy does (its user token, with the data
    ''' string the client gives), to this host or to the host at pcUrl.
    ''' </summary>
    Public Function Channel(pcUser As String, pcPassword As String, Optional pcDataString As String = "", Optional pcUrl As String = Url) As IDataService
        Dim loBinding As New BasicHttpBinding() With {.MaxReceivedMessageSize = Integer.MaxValue}
        Dim loFactory As New ChannelFactory(Of IDataService)(loBinding, New EndpointAddress(pcUrl))
        Dim loLogin As New LoginDetails(CommonCryptoEngine.Encrypt(pcUser, "<ENCRYPTION_KEY>"), CommonCryptoEngine.Encrypt(pcPassword, "<ENCRYPTION_KEY>")) With {.DataString = pcDataString}
        loFactory.Endpoint.EndpointBehaviors.Add(New CustomEndpointBehavior(New UserToken("CCM", loLogin)))
        Return loFactory.CreateChannel()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not moHost.HasExited Then moHost.Kill() : moHost.WaitForExit()
    End Sub
End Class

Public Class DataServiceTests
    Implements IClassFixture(Of RunningHost)
    Private ReadOnly moHost As RunningHost

    Public Sub New(poHost As RunningHost)
        moHost = poHost
    End Sub

    ''' <summary>The XML table inside a reply's zip.</summary>
    Private Shared Function Unzip(poDetail As ZipFileDetail) As DataSet
        Dim loData As New DataSet
        Using loZip As New ZipArchive(New MemoryStream(poDetail.ZipFileStream))
            loData.ReadXml(loZip.Entries(0).Open())
        End Using
        Return loData
    End Function

    <Fact>
    Public Sub BranchLoginThenQueryAndProcedureAnswerFromTheDatabase()
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        Dim lcMessage As String = ""
        Assert.True(loService.CCMLogin(lcMessage), lcMessage)

        Dim lcError As String = ""
        Dim loTable As ZipFileDetail = loService.GetDataTable(CommonCryptoEngine.EncryptSql("SELECT username FROM user_users¬1", ""), lcError)
        Assert.True(loTable IsNot Nothing, lcError)
        Assert.Equal("CCMADMIN", Unzip(loTable).Tables(0).Rows(0)(0).ToString().ToUpperInvariant())

        Dim loParams As New ArrayList From {"p_result|1|0|", "p_operator|0|1|CCMADMIN", "p_menu|1|1|"}
        Dim loTemp As New ArrayList From {CommonCryptoEngine.EncryptSql("SELECT ccontrolname FROM tblmenu WHERE coperator = 'CCMADMIN'|MENU", "")}
        Dim loMenu As ZipFileDetail = loService.ExecuteProcedureTemp("sp_getmenu", loParams, 1, loTemp, lcError, "Data Source=CCM;User Id=ccmadmin;Password=Ccm12345;")
        Assert.Equal("OK", lcError)
        Assert.True(Unzip(loMenu).Tables("MENU").Rows.Count > 0)
    End Sub

    <Fact>
    Public Sub WrongPasswordRefusesTheLogin()
        Dim lcMessage As String = ""
        Assert.False(moHost.Channel("CCMADMIN", "wrong").CCMLogin(lcMessage))
        Assert.NotEqual("Successfully Connected.", lcMessage)
    End Sub

    <Fact>
    Public Sub ChangedPasswordRefusesTheOldOne()
        Dim lcMessage As String = ""
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        Assert.True(loService.CCMLogin(lcMessage), lcMessage)
        Try
            Assert.True(loService.ChangePassword("Ccm@2026s"))
            Assert.False(moHost.Channel("CCMADMIN", "Ccm12345").CCMLogin(lcMessage))
            Assert.True(moHost.Channel("CCMADMIN", "Ccm@2026s").CCMLogin(lcMessage), lcMessage)
        Finally
            ' The other tests log in with the seeded password.
            loService = moHost.Channel("CCMADMIN", "Ccm@2026s")
            If loService.CCMLogin(lcMessage) Then loService.ChangePassword("Ccm12345")
        End Try
    End Sub
End Class
