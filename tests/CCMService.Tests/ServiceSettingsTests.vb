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

    ''' <summary>Rows of a query, read through the service as the client reads them (GetDataTable).</summary>
    Private Function Rows(pcSql As String) As DataRowCollection
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        Dim lcMessage As String = ""
        Assert.True(loService.CCMLogin(lcMessage), lcMessage)
        Dim loData As New DataSet
        Using loZip As New ZipArchive(New MemoryStream(loService.GetDataTable(CommonCryptoEngine.EncryptSql(pcSql), lcMessage).ZipFileStream))
            loData.ReadXml(loZip.Entries(0).Open())
        End Using
        Return If(loData.Tables.Count = 0, New DataTable().Rows, loData.Tables(0).Rows)
    End Function

    ''' <summary>Calls one of the service's pages on the host.</summary>
    Private Shared Function Page(pcPageAndQuery As String) As String
        Using loWeb As New WebClient()
            Return loWeb.DownloadString("http://127.0.0.1:8733/" & pcPageAndQuery)
        End Using
    End Function

    Private Shared Function Sessions(poService As IDataService) As Integer
        Return CInt(poService.ExecuteScalar("SELECT count(*) FROM pg_stat_activity WHERE datname = current_database()", BranchConnString))
    End Function

    <Fact>
    Public Sub TwoHundredLoginsLeaveTheSessionCountWhereItStarted()
        Dim loService As IDataService = moHost.Channel("CCMADMIN", "Ccm12345")
        Dim lcMessage As String = ""
        Assert.True(loService.CCMLogin(lcMessage), lcMessage)
        Dim lnStart As Integer = Sessions(loService)
        For i As Integer = 1 To 200
            Assert.True(loService.CCMLogin(lcMessage), lcMessage)
            Assert.Equal("1", loService.ExecuteScalar("SELECT 1", BranchConnString))
            Assert.Equal("True", loService.OpenConnection(BranchConnString))
        Next
        Assert.Equal(lnStart, Sessions(loService))
    End Sub

    <Fact>
    Public Sub SmsOfTheSmsPageIsLoggedForTheCustomersNumber()
        ' MOBILENO reaches SendSMS as the client number; the number comes from customerinfo, the gateway from gxref.
        Page("emailsms.aspx?MODE=SMS&MOBILENO=9999&MESSAGE=Hello&DEVICE_NAME=TESTER")
        Dim loRow As DataRow = Rows("SELECT phonenumber, serviceplan, message FROM smsinfo WHERE client_no = '9999' AND cre_user = 'TESTER'")(0)
        Assert.Equal("+233000000000", loRow("phonenumber").ToString())
        Assert.Equal("1", loRow("serviceplan").ToString())
        Assert.Equal("Hello", loRow("message").ToString())
    End Sub

    <Fact>
    Public Sub MailOfTheEmailPageGoesToThePickupFolder()
        Dim lcPickup As String = "/tmp/ccm/mail"
        Dim lnBefore As Integer = Directory.GetFiles(lcPickup, "*.eml").Length
        ' MOBILENO reaches SendEmail as the client number (its address is in cfican_cl_master), EMAIL as the mail type.
        Page("emailsms.aspx?MODE=EMAIL&MOBILENO=1&SUBJECT=Statement&MESSAGE=Hello&EMAIL=GENERAL&ATTACHMENT=N&DEVICE_NAME=TESTER")
        Dim laMails() As String = Directory.GetFiles(lcPickup, "*.eml")
        Assert.Equal(lnBefore + 1, laMails.Length)
        Dim lcMail As String = File.ReadAllText(laMails.OrderBy(Function(f) File.GetLastWriteTimeUtc(f)).Last())
        Assert.Contains("customer@localhost", lcMail)
        Assert.Contains("Subject: Statement", lcMail)
        Assert.Equal("0", Rows("SELECT ccm_mail_status FROM cfiles24_mail_history WHERE ccm_created_by = 'TESTER'")(0)(0).ToString())
    End Sub

    <Fact>
    Public Sub CdslResponseDownloadConnectsWithItsSettings()
        ' GCOPSTR and GCKEY are read with the service's Decrypt, GCENCIV as they stand.
        Dim lcAnswer As String = moHost.Channel("CCMADMIN", "Ccm12345").Downloadcdslresponse("12000000", "response.txt")
        Assert.NotNull(lcAnswer)
        Assert.DoesNotContain("ORA-01017", lcAnswer)
    End Sub

    <Fact>
    Public Sub AutoCdslDisPinConnectsWithItsSettings()
        ' encryptUsername and encryptPassword are read with the service's Decrypt, usertype as it stands.
        Dim lcAnswer As String = moHost.Channel("CCMADMIN", "Ccm12345").AutoCDSLdispin("1200000000000001")
        Assert.DoesNotContain("ORA-01017", If(lcAnswer, ""))
        Assert.DoesNotContain("Invalid Data", If(lcAnswer, ""))
    End Sub
End Class
