Imports System.Data
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports CCMService
Imports CCMService.Common
Imports Xunit

' Every test class here starts the host on the same port, so the classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The service's database sessions and the operations that read the host's settings (appSettings.config).</summary>
Public Class ServiceSettingsTests
    Implements IClassFixture(Of RunningHost)
    Private ReadOnly moHost As RunningHost
    ''' <summary>The connection string the client hands to each call (ModBranchDataCall.BranchConnString).</summary>
    Private Const BranchConnString As String = "User Id=CCMADMIN;Password=Ccm12345;Data Source=CCM;Pooling=FALSE;"

    Public Sub New(poHost As RunningHost)
        moHost = poHost
    End Sub

    Private Shared Function Sessions(poService As IDataService) As Integer
        Return CInt(poService.ExecuteScalar("SELECT count(*) FROM pg_stat_activity WHERE datname = current_database()", BranchConnString))
    End Function

    ''' <summary>Calls the SMS page as a sender does (its gateway is not listening).</summary>
    Private Shared Sub SmsPage()
        Using loWeb As New WebClient()
            loWeb.DownloadString("http://127.0.0.1:8733/emailsms.aspx?MODE=SMS&MOBILENO=9876543210&MESSAGE=Hello&DEVICE_NAME=SESSIONS")
        End Using
    End Sub

    <Fact>
    Public Sub TwoHundredLoginsLeaveTheSessionCountWhereItStarted()
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        Dim lcMessage As String = ""
        Assert.True(loService.CCMLogin(lcMessage), lcMessage)
        ' the pages' logins keep a pool of idle sessions, which the first call fills
        SmsPage()
        Dim lnStart As Integer = Sessions(loService)
        For i As Integer = 1 To 200
            Assert.True(loService.CCMLogin(lcMessage), lcMessage)
            Assert.Equal("1", loService.ExecuteScalar("SELECT 1", BranchConnString))
            Assert.Equal("True", loService.OpenConnection(BranchConnString))
            If i Mod 10 = 0 Then SmsPage()
        Next
        Assert.Equal(lnStart, Sessions(loService))
    End Sub

    <Fact>
    Public Sub CdslResponseDownloadConnectsWithItsSettings()
        ' GCOPSTR and GCKEY are read with the service's Decrypt, GCENCIV as they stand.
        Dim lcAnswer As String = moHost.Channel("CCMADMIN", "Ccm12345").Downloadcdslresponse("12000000", "response.txt")
        Assert.NotNull(lcAnswer)
        Assert.DoesNotContain("ORA-01017", lcAnswer)
    End Sub
End Class
