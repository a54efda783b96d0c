' Turns report requests into PDF letters and provides string, hashing and RSA helpers for the rest
' of DataService. Each letter method reads Oracle settings from app config and decrypts two of
' them. It opens a connection and fetches several result sets through locclsreports, converting
' each response with GetDataTable_Auto. It then hands the combined DataSet to savepdf, which
' returns the file path. The Oracle credential fields and Constr are instance state that each
' letter call overwrites before its queries run.
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports System.IO
Imports TORVEDOR.clsReports
Imports System.Net.Security
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Web
Imports System.Xml.Serialization
Imports Oracle.ManagedDataAccess.Client
Imports System.Web.Script.Serialization
Imports DevExpress.XtraReports.UI
Imports System.Text.Json.JsonSerializer
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports System.Configuration
Imports System.Security.Policy
Imports System.Web.Script.Serialization.JavaScriptSerializer
Imports System.Web.UI
Imports Renci.SshNet
Imports System.ServiceModel

Partial Public Class DataService
    Implements IDataService
    ''' <summary>
    ''' Shared by both letter methods and rewritten on every call. They are passed on to savepdf, so
    ''' their values must be set before it runs.
    ''' </summary>
    Dim introraclePassword As String
    Dim introracleUserid As String
    Dim introracleServer As String
    Dim Constr As String
    ''' <summary>
    ''' Report source used by both letter methods. It is called with loccmclsconn and a numeric
    ''' section index to get each response string.
    ''' </summary>
    Dim locclsreports As TORVEDOR.clsClientReports



    ''' <summary>
    ''' Builds the standard letter, the "A" variant, from three sections of getKsBrokDetailsapi
    ''' (index 0, 1 and 2) and returns the path that savepdf reports.
    ''' </summary>
    Public Function generateBcmKsBrokLetter(ldcode As String, ldfirm As String, ldfromdate As String, ldTodate As String, defaultfirm As String, finantialyear As String, mclocaloutputfolder As String) As String Implements IDataService.generateBcmKsBrokLetter

        Common.Logger.WriteLog(Common.LogCategory.Application, "generateBcmKsBrokLetter")
        Common.Logger.WriteLog(Common.LogCategory.Application, "start executing callled ")
        Dim oracleUsername As String = ConfigurationManager.AppSettings("oracleUsername")
        Dim oraclePassword As String = ConfigurationManager.AppSettings("oraclePassword")
        Dim oracleServer As String = ConfigurationManager.AppSettings("oracleServer")
        ' The decrypted oracleUsername setting goes into introraclePassword, and that field is
        ' placed after "User Id=" below. The same pairing is repeated in
        ' generateSpecialBcmKsBrokLetter and passed to savepdf.
        introraclePassword = Decrypt(oracleUsername)
        introracleUserid = Decrypt(oraclePassword)
        introracleServer = oracleServer
        Dim con As New OracleConnection
        ' Constr is also handed to GetDataTable_Auto, so the conversion step uses the same
        ' credentials as this connection.
        Constr = "User Id=" & introraclePassword & ";Password=" & introracleUserid & ";Data Source=" & introracleServer & ";"
        con = New OracleConnection(Constr)
        con.Open()
        ' The opened connection is added to moCallConnections and is not closed in this method.
        moCallConnections.Add(con)
        Dim requestJsonData As String = ""
        Dim responseString As String = ""
        Dim destinationFolder As String = ""
        Dim dtDetails As DataTable = Nothing
        Dim dtDetailsSummary As DataTable = Nothing
        Dim dtDetailsSch_three_Census As DataTable = Nothing
        Dim ds As New DataSet
        Dim qt As New DataTable
        ' qt is reset to Nothing, so it holds only what the index-0 call returns.
        qt = Nothing
        ds = New DataSet
        Common.Logger.WriteLog(Common.LogCategory.Application, "connection established for pdf Generation ")
        ' Index 0 feeds qt, which also goes to savepdf on its own. Index 1 gives the detail table
        ' and index 2 the summary.
        responseString = locclsreports.getKsBrokDetailsapi(loccmclsconn, 0, ldfirm, 1, ldfromdate, ldTodate, "", ldcode, "", 1)
        qt = GetDataTable_Auto(responseString, Constr)
        responseString = ""
        responseString = locclsreports.getKsBrokDetailsapi(loccmclsconn, 1, ldfirm, 1, ldfromdate, ldTodate, "", ldcode, "", 1)
        dtDetails = GetDataTable_Auto(responseString, Constr)
        responseString = ""
        responseString = locclsreports.getKsBrokDetailsapi(loccmclsconn, 2, ldfirm, 1, ldfromdate, ldTodate, "", ldcode, "", 1)
        dtDetailsSummary = GetDataTable_Auto(responseString, Constr)

        ds.Tables.Add(qt)
        ds.Tables.Add(dtDetails)
        ' Only the summary table is checked for Nothing. A missing summary gives a DataSet with
        ' two tables.
        If dtDetailsSummary IsNot Nothing Then
            ds.Tables.Add(dtDetailsSummary)
        End If
        ' "A" selects the layout inside savepdf. The special letter passes "B".
        Dim filePath As String = savepdf(ds, qt, ldfirm, ldfromdate, ldTodate, defaultfirm, finantialyear, mclocaloutputfolder, "A", introraclePassword, introracleUserid, introracleServer)
        Return filePath
    End Function
    ''' <summary>
    ''' Parses a flat JSON array of objects by text splitting, not by a JSON parser. Every value is
    ''' stored as a string column.
    ''' </summary>
    Public Function JsonStringToDataTable(jsonString As String) As DataTable
        Dim dt As DataTable = New DataTable()
        ' Split with no delimiter breaks on spaces. Each space-separated piece is treated as one
        ' object, so a value containing a space spreads across pieces.
        Dim jsona As String() = Split(jsonString.Replace("[", "").Replace("]", ""))
        'add columns in dt datatable
        Dim myheader As List(Of String) = New List(Of String)()
        For Each row As String In jsona
            ' Braces are removed and each piece is split on commas. A value that contains a comma
            ' therefore becomes an extra key:value fragment.
            Dim values As String() = Split(row.Replace("{", "").Replace("}", ""), ",")
            For Each val As String In values
                Try
                    Dim fetch As Integer = val.IndexOf(":")
                    ' fetch - 1 drops the character before the colon, the closing quote of the
                    ' key. For "a":"1", fetch is 3, Substring(0,2) gives "a (with its quote), and
                    ' removing quotes leaves a. A fragment with no colon gives a negative length
                    ' and throws.
                    Dim header As String = val.Substring(0, fetch - 1).Replace("""", "")
                    If Not myheader.Contains(header) Then
                        myheader.Add(header)
                    End If
                Catch ex As Exception
                    Common.Logger.WriteLog(Common.LogCategory.Exception, "json error=" + jsonString + "message=" + ex.Message + " : inner exception=" + ex.StackTrace)
                    ' In the header pass any bad fragment stops the whole parse, after the full
                    ' input is logged.
                    Throw New Exception($"Error parsing value: {val}")
                End Try
            Next
        Next
        ' Columns are created in first-seen key order across all objects, so rows with differing
        ' keys share one schema.
        For Each col As String In myheader 'This is the loop where you add columns 
            dt.Columns.Add(col.Trim) 'and here you insert your columns by columnname 
        Next
        'insert value to row
        For Each row As String In jsona
            Dim values As String() = Split(row.Replace("{", "").Replace("}", ""), ",")
            'insert value to row
            Dim dr As DataRow = dt.NewRow
            ' The value is everything after the colon with quotes removed, so "1" becomes 1.
            ' Fragments that fail here are skipped silently and leave that cell empty.
            For i As Integer = 0 To values.Count - 1
                Try
                    Dim fetch As Integer = values(i).IndexOf(":")
                    Dim header As String = values(i).Substring(0, fetch - 1).Replace("""", "")
                    Dim val As String = values(i).Substring(fetch + 1).Replace("""", "")
                    dr(header.Trim) = val
                Catch ex As Exception
                End Try
            Next
            dt.Rows.Add(dr)
        Next
        Return dt
    End Function


    ''' <summary>
    ''' Builds the special letter, the "B" variant, from seven sections of
    ''' getKsSpecialBrokDetailsapi (index 0 to 6) and three of getKsSpecialBrokgroupDetailsAPI
    ''' (index 0 to 2).
    ''' </summary>
    Public Function generateSpecialBcmKsBrokLetter(ldcode As String, ldfirm As String, ldfromdate As String, ldTodate As String, defaultfirm As String, finantialyear As String, mclocaloutputfolder As String) As String Implements IDataService.generateSpecialBcmKsBrokLetter
        Try
            Common.Logger.WriteLog(Common.LogCategory.Application, "generateSpecialBcmKsBrokLetter")
            Dim oracleUsername As String = ConfigurationManager.AppSettings("oracleUsername")
            Dim oraclePassword As String = ConfigurationManager.AppSettings("oraclePassword")
            Dim oracleServer As String = ConfigurationManager.AppSettings("oracleServer")
            introraclePassword = Decrypt(oracleUsername)
            introracleUserid = Decrypt(oraclePassword)
            introracleServer = oracleServer
            Dim con As New OracleConnection
            Constr = "User Id=" & introraclePassword & ";Password=" & introracleUserid & ";Data Source=" & introracleServer & ";"
            con = New OracleConnection(Constr)
            con.Open()
            moCallConnections.Add(con)
            Dim ds As New DataSet
            Dim qt As New DataTable
            Dim requestJsonData As String = ""
            Dim responseString As String = ""

            ' The same string parameter, ldcode copied into lstrparameter, is sent to all ten
            ' report calls.
            qt = Nothing
            Dim dtDetailsDetailsPart1 As DataTable = Nothing
            Dim dtDetailsDetailsPart2 As DataTable = Nothing
            Dim dtSchduleone As DataTable = Nothing
            Dim dtSchdule_two_debit As DataTable = Nothing
            Dim dtSchdule_two_Credit As DataTable = Nothing
            Dim dtSchdule_three_Credit As DataTable = Nothing
            Dim dtSchdule_three_Debit As DataTable = Nothing
            Dim dtSchdule_three_Census As DataTable = Nothing
            Dim lstrparameter As String = ""
            Dim dtgroupSchdule_two_debit As DataTable = Nothing
            Dim dtgroupSchdule_two_Credit As DataTable = Nothing
            Dim dtgroupSchdule_three_Credit As DataTable = Nothing
            lstrparameter = ldcode
            ds = New DataSet

            responseString = locclsreports.getKsSpecialBrokDetailsapi(loccmclsconn, 0, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            qt = GetDataTable_Auto(responseString, Constr)

            responseString = ""
            responseString = locclsreports.getKsSpecialBrokDetailsapi(loccmclsconn, 1, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            dtSchduleone = GetDataTable_Auto(responseString, Constr)

            responseString = ""
            responseString = locclsreports.getKsSpecialBrokDetailsapi(loccmclsconn, 2, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            dtSchdule_two_debit = GetDataTable_Auto(responseString, Constr)

            responseString = ""
            responseString = locclsreports.getKsSpecialBrokDetailsapi(loccmclsconn, 3, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            dtSchdule_two_Credit = GetDataTable_Auto(responseString, Constr)

            responseString = ""
            responseString = locclsreports.getKsSpecialBrokDetailsapi(loccmclsconn, 4, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            dtSchdule_three_Credit = GetDataTable_Auto(responseString, Constr)

            responseString = ""
            responseString = locclsreports.getKsSpecialBrokDetailsapi(loccmclsconn, 5, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            dtSchdule_three_Debit = GetDataTable_Auto(responseString, Constr)

            responseString = ""
            responseString = locclsreports.getKsSpecialBrokDetailsapi(loccmclsconn, 6, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            dtSchdule_three_Census = GetDataTable_Auto(responseString, Constr)

            responseString = ""
            ' The group API uses its own indexes 0 to 2, for group schedule-two debit,
            ' schedule-two credit and schedule-three credit.
            responseString = locclsreports.getKsSpecialBrokgroupDetailsAPI(loccmclsconn, 0, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            dtgroupSchdule_two_debit = GetDataTable_Auto(responseString, Constr)

            responseString = ""
            responseString = locclsreports.getKsSpecialBrokgroupDetailsAPI(loccmclsconn, 1, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            dtgroupSchdule_two_Credit = GetDataTable_Auto(responseString, Constr)

            responseString = ""
            responseString = locclsreports.getKsSpecialBrokgroupDetailsAPI(loccmclsconn, 2, ldfirm, 1, ldfromdate, ldTodate, "", lstrparameter, "", 1)
            dtgroupSchdule_three_Credit = GetDataTable_Auto(responseString, Constr)

            ds.Tables.Add(qt)
            ' With no schedule-one data the method returns an empty string and no PDF is made. qt
            ' has already been added to the DataSet by then.
            If dtSchduleone Is Nothing Then
                Return ""
            End If
            ds.Tables.Add(dtSchduleone)
            ds.Tables.Add(dtSchdule_two_debit)
            ds.Tables.Add(dtSchdule_two_Credit)
            ds.Tables.Add(dtSchdule_three_Credit)
            ds.Tables.Add(dtSchdule_three_Debit)
            ds.Tables.Add(dtSchdule_three_Census)
            ' The group tables are added as two-credit, three-credit, then two-debit. That differs
            ' from the order they were fetched in, so table positions in ds follow these Add
            ' calls.
            ds.Tables.Add(dtgroupSchdule_two_Credit)
            ds.Tables.Add(dtgroupSchdule_three_Credit)
            ds.Tables.Add(dtgroupSchdule_two_debit)
            Dim filePath As String = savepdf(ds, qt, ldfirm, ldfromdate, ldTodate, defaultfirm, finantialyear, mclocaloutputfolder, "B", introraclePassword, introracleUserid, introracleServer)
            Return filePath
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Despite its name, this computes a SHA-256 digest, not MD5. It encodes the text with code
    ''' page 1252 and returns 64 lowercase hex characters, two for each of the 32 digest bytes.
    ''' </summary>
    Public Shared Function MD5Encrypt(ByVal strText As String) As String
        Dim hash As New System.Security.Cryptography.SHA256CryptoServiceProvider
        Dim buffer As [Byte]() = System.Text.Encoding.GetEncoding(1252).GetBytes(strText)
        buffer = hash.ComputeHash(buffer)
        Dim sb As New System.Text.StringBuilder
        For Each Variable As Byte In buffer
            sb.Append(Variable.ToString("X2").ToLower())
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Returns 64 uppercase hex characters from SHA-256 over the platform's Default encoding.
    ''' Non-ASCII input can therefore hash differently from MD5Encrypt's code page 1252 bytes.
    ''' </summary>
    Public Function SHA256Encode(ByVal inputString As String) As String
        Dim sha256 As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
        Dim bytes As Byte() = System.Text.Encoding.Default.GetBytes(inputString)
        Dim bytesHashed As Byte() = sha256.ComputeHash(bytes)

        Dim sb As New System.Text.StringBuilder()
        For i As Integer = 0 To bytesHashed.Length - 1
            sb.Append(bytesHashed(i).ToString("X2"))
        Next

        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Expects the public key as RSA XML (FromXmlString) and encrypts the UTF-8 bytes of data.
    ''' Returns Base64, or an empty string if key loading or encryption fails for any reason.
    ''' </summary>
    Public Function RSAEncrypt(publicKey As String, data As String) As String
        Dim publickeyString = publicKey
        Dim encyptData = System.Text.Encoding.UTF8.GetBytes(data)

        Using rsa = New RSACryptoServiceProvider()
            Try
                rsa.FromXmlString(publickeyString.ToString())
                ' True selects OAEP padding, which caps the input size for a given key length.
                ' Oversized data throws and ends in the empty-string return.
                Dim encryptedByteArray = rsa.Encrypt(encyptData, True)
                Dim result As String = System.Convert.ToBase64String(encryptedByteArray)
                Return result
            Catch ex As Exception
                Return ""
            Finally
                ' Runs on both the success and failure paths, so the imported key is not kept in
                ' the key container.
                rsa.PersistKeyInCsp = False
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Has the signature of a certificate validation callback. It returns True only when the policy
    ''' errors are None, so any chain, name or missing-certificate error rejects the connection.
    ''' </summary>
    Public Function AcceptAllCertifications(sender As Object, certification As X509Certificate,
                                                      chain As X509Chain, sslPolicyErrors As System.Net.Security.SslPolicyErrors) As Boolean
        If sslPolicyErrors = SslPolicyErrors.None Then
            Return True
        Else
            Return False
        End If
    End Function


End Class
