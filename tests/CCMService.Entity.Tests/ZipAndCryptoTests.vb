Imports System.Data
Imports System.IO
Imports CCMService.Common
Imports CCMService.Entity
Imports Xunit

Public Class ZipAndCryptoTests
    ''' <summary>
    ''' The service's GetDataSet: after the login, ZipFileOperation runs the statements ("sql|table")
    ''' on the database of db/start.sh and zips the DataSet's XML; the client unzips the bytes and
    ''' reads "zip name without extension".xml.
    ''' </summary>
    <Fact>
    Public Sub DataSetGoesIntoZipBytesAndComesBackOnTheClient()
        Dim sql As New ArrayList From {"select 'C001' as CODE, to_date('31/03/2024','dd/mm/yyyy') as OPENED from dual|CLIENT"}
        Dim msg As String = ""
        Dim back As DataSet = RunOnService(Function(zip, name) zip.DataSetToZip(sql, msg, name & ".xml", name & ".zip", New RequestIdentity))
        Assert.Equal("C001", back.Tables("CLIENT").Rows(0)("CODE"))
        Assert.Equal(New Date(2024, 3, 31), CDate(back.Tables("CLIENT").Rows(0)("OPENED")).Date)
    End Sub

    ''' <summary>The service's GetDataTable: one statement's table, zipped the same way.</summary>
    <Fact>
    Public Sub DataTableGoesIntoZipBytesAndComesBackOnTheClient()
        Dim msg As String = ""
        Dim back As DataSet = RunOnService(Function(zip, name) zip.DataTableToZipFile("select 'C002' as CODE from dual", msg, name & ".xml", name & ".zip", New RequestIdentity))
        Assert.Equal("C002", back.Tables(0).Rows(0)("CODE"))
    End Sub

    Private Shared Function RunOnService(zipCall As Func(Of ZipFileOperation, String, ZipFileDetail)) As DataSet
        ' AppPaths' TempFolder and ArchiveFolder (both this folder) must exist, as on the service.
        Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory & "PLACEHOLDER\")
        Dim login As New LoginDetails(CommonCryptoEngine.Encrypt("CCMADMIN"), CommonCryptoEngine.Encrypt("Ccm12345"))
        Dim msg As String = ""
        Assert.True(login.CCMConnect(login, msg), msg)
        Dim name As String = Guid.NewGuid().ToString("N")
        Dim detail As ZipFileDetail
        Using zip As New ZipFileOperation()
            detail = zipCall(zip, name)
        End Using
        login.CCMDisConnect()

        Dim clientDir As String = Path.Combine(Path.GetTempPath(), name)
        Directory.CreateDirectory(clientDir)
        Using ms As New MemoryStream(detail.ZipFileStream)
            Assert.True(New Archive().UnZipToFile(ms, clientDir, Archive.OverWrite.Yes))
        End Using
        Dim back As New DataSet
        back.ReadXml(Path.Combine(clientDir, Archive.FileNameWithoutExten(detail.ZipFileName) & ".xml"))
        Return back
    End Function

    ''' <summary>
    ''' The client appends its salt after AuditGvalue and sends the SQL through EncryptSql with its key
    ''' name; the service decrypts with its own key name and keeps the part before "¬". Credentials
    ''' encrypted on one side under one key name are read on the other under another.
    ''' </summary>
    <Fact>
    Public Sub ClientSqlIsReadByTheServiceAndCredentialsRoundTrip()
        Dim sql As String = "SELECT CLIENT_CODE FROM CLIENT_MASTER WHERE NAME = 'Ünal'"
        Dim sent As String = CommonCryptoEngine.EncryptSql(sql & CommonCryptoEngine.AuditGvalue & "0.7055475", CommonCryptoEngine.OraKey)
        Assert.DoesNotContain("CLIENT_MASTER", sent)
        Assert.Equal(sql, Split(CommonCryptoEngine.DecryptSql(sent, "SQL_KEY_PLACEHOLDER"), "¬")(0))

        Dim host As String = CommonCryptoEngine.Encrypt("sftp.local", "<ENCRYPTION_KEY_HOST>")
        Assert.Equal("sftp.local", CommonCryptoEngine.Decrypt(host, "<FTP_HOST_KEY>"))
        Assert.Throws(Of System.Security.Cryptography.CryptographicException)(Function() CommonCryptoEngine.Decrypt("bm90IGEgY2lwaGVy", "pcUserName"))
    End Sub
End Class
