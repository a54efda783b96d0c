' Masks sensitive values, either in memory or as SQL text. Sends an HTML mail built from a
' database lookup, then runs a follow-up statement based on that lookup. Also checks a license
' stored in the database. The SMTP and sender fields must be set before SendRecordMail runs, and
' mbMaskingEnabled switches both masking functions off together. Each query this file runs is
' built by concatenation; when ce4dc038864d223403afc3866e268177f is on, the query gets a random
' Rnd suffix, is logged in plain form, and is then encrypted. Option Compare Text makes each
' string comparison and Select Case here case-insensitive.
Option Compare Text
Imports WindowsApplication1
Imports LdSchil
Imports System.Net
Imports System.Net.Mail
Imports System.Text
Imports System.Security.Cryptography
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports System.Linq
Imports System.Drawing.Printing
Imports DevExpress.Spreadsheet
Imports System.Xml
Imports CCMService.Common

Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0
    ''' <summary>
    ''' SMTP settings copied into a new SmtpClient on every SendRecordMail call; nothing here
    ''' validates them.
    ''' </summary>
    Public mcSmtpUserName As String
    Public mcSmtpPassword As String
    Public mcSmtpHost As String
    Public mnSmtpPort As Integer
    Public mcMailFromAddress As String
    ''' <summary>
    ''' Concatenated twice into the lookup query of SendRecordMail.
    ''' </summary>
    Public c2c83a4086a41b74774c5ad3ca797af24 As String
    ''' <summary>
    ''' Inserted twice into the mail body after one literal is removed from it with Replace.
    ''' </summary>
    Public ca0d1228318bf298549b1313dd3552ef4 As String
    ''' <summary>
    ''' When False, MaskFieldValue and BuildMaskedColumnSql both return their input untouched.
    ''' </summary>
    Public mbMaskingEnabled As Boolean
    Public mbSmtpEnableSsl As Boolean
    ''' <summary>
    ''' Masks value according to fieldType; unknown types come back unchanged, and a blank value, or
    ''' one equal to the given literal, becomes an empty string.
    ''' </summary>
    Public Function MaskFieldValue(ByVal fieldType As String, ByVal value As String) As String
        If Not mbMaskingEnabled Then Return value
        ' Both sides of Or are always evaluated, and value.Trim is called on value directly.
        If value.Trim.Length = 0 Or value.Trim = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38878) Then Return ""
        Select Case fieldType
            ' Keeps the first and last characters of the untrimmed value and pads the literal
            ' between them with asterisks to the trimmed length minus 2, so a 6-character value
            ' gets a 4-wide middle.
            Case ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1382032), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1389111)
                ' Only a one-character trimmed value reaches this return, since empty values
                ' already left at the blank check.
                If value.Trim.Length - 2 < 0 Then Return value
                ' PadRight never shortens the literal, so the result is longer than value whenever
                ' the literal is wider than the requested width.
                Return value.First & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(810261).PadRight(value.Trim.Length - 2, "*"c) & value.Last

            Case ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1395383)
                ' Only a separator after the first character takes this branch; at index 5, the
                ' result is the first character, a middle padded to width 4, then everything from
                ' the separator on.
                If value.IndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67749)) > 0 Then
                    Return value.First & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(810261).PadRight(value.IndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67749)) - 1, "*"c) & value.Substring(value.IndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(67749)))
                Else
                    ' A missing separator, or one at index 0, masks everything after the first
                    ' character up to the trimmed length.
                    Return value.First & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(810261).PadRight(value.Trim.Length - 1, "*"c)
                End If

            Case ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1714405)
                ' Values under 12 trimmed characters are returned unmasked, which keeps
                ' Substring(8, 4) in range.
                If value.Trim.Length < 12 Then
                    Return value
                Else
                    ' For "ABCDEFGHIJKL", the result is "AB", the literal, then "IJKL"; characters
                    ' 2 to 7 and anything past 11 are dropped.
                    Return value.Substring(0, 2) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602009) & value.Substring(8, 4)
                End If
            Case Else
                Return value
        End Select
    End Function

    ''' <summary>
    ''' Builds the SQL counterpart of MaskFieldValue for the same field types. A
    ''' new field type must be added to both.
    ''' </summary>
    Public Function BuildMaskedColumnSql(ByVal fieldType As String, ByVal columnExpression As String) As String
        If Not mbMaskingEnabled Then
            Return columnExpression
        End If

        ' The upper-cased check combined with Option Compare Text means case never matters when
        ' deciding to wrap; the wrapped expression is also what Case Else returns.
        If columnExpression.ToUpper.IndexOf(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2741661)) < 0 Then columnExpression = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602022) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(808409)
        Select Case fieldType
            Case ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1382032), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1389111)
                ' The column expression is embedded three times, so it must be repeatable and free
                ' of side effects in SQL.
                Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602033) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602048) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602095) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602130)

            Case ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1395383)
                ' Embeds the column expression four times.
                Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602143) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602160) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602207) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602260) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602277)

            Case ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1714405)
                ' Embeds the column expression three times.
                Return ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5877968) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602300) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602373) & columnExpression & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602460)
            Case Else
                Return columnExpression
        End Select
    End Function
    ''' <summary>
    ''' Looks up one row for recordId, mails an HTML body built from it to toAddress, then runs a
    ''' second statement using that row; the lookup must return a row or the method throws.
    ''' </summary>
    Public Sub SendRecordMail(ByVal recordId As Integer, ByVal toAddress As String, ByVal subject As String)
        Dim mail As New MailMessage()
        mail.From = New MailAddress(mcMailFromAddress)
        mail.To.Add(toAddress)
        mail.IsBodyHtml = True
        mail.Subject = subject

        ' The formatted current time is inserted into the lookup query, so the lookup depends on
        ' when the call runs.
        Dim dateText As String = Now.ToString(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(4628973))
        Dim errorText As String = String.Empty
        Dim resultTable As New DataTable
        Dim sql As String = ""
        ' recordId and the text pieces are concatenated straight into the SQL, with
        ' c2c83a4086a41b74774c5ad3ca797af24 used twice.
        sql = sql & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2732870) & c2c83a4086a41b74774c5ad3ca797af24 & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(741892) & recordId & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602477) & c2c83a4086a41b74774c5ad3ca797af24 & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(741892) & dateText & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602568)
        ' The plain SQL is logged before encryption, so the debug log holds the readable query.
        If ce4dc038864d223403afc3866e268177f = 1 Then
            c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
            sql += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & c9e1d9eb1ef70a0b2b9ab74a7f540f22d
            Logger.WriteLog(LogCategory.DebugLog, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & sql) : sql = CommonCryptoEngine.EncryptSql(sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
        End If
        ' mcDataStrings must have at least one element.
        resultTable = DatabaseCalls.QueryDataTable(sql, mcLoginUserName, mcLoginPassword, mcDataStrings(0), errorText, ce4dc038864d223403afc3866e268177f)
        ' The message is disposed here because SendCompleted, which otherwise disposes it, is
        ' never attached on this path.
        If errorText <> String.Empty OrElse resultTable Is Nothing OrElse resultTable.Rows.Count = 0 Then
            mail.Dispose()
            Throw New InvalidOperationException(If(errorText <> String.Empty, errorText, "The lookup returned no row."))
        End If
        ' The body repeats the same block twice, each with the first row's two columns, separated
        ' by the same literal.
        Dim body As String = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602617)
        body = body & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963346)
        body = body & (ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602779) & ca0d1228318bf298549b1313dd3552ef4.Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5743831), "") & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602832) & resultTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602877)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602916) & resultTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602929)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602942))
        body = body & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963346)
        body = body & (ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602975) & ca0d1228318bf298549b1313dd3552ef4.Replace(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5743831), "") & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602832) & resultTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602877)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602916) & resultTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602929)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602942))
        mail.Body = body

        Dim smtp As New SmtpClient
        smtp.Credentials = New System.Net.NetworkCredential(mcSmtpUserName, mcSmtpPassword)
        smtp.Host = mcSmtpHost
        smtp.Port = mnSmtpPort
        smtp.EnableSsl = mbSmtpEnableSsl
        ' An empty token is passed only because SendAsync requires a user-state argument; the
        ' handler ignores it.
        Dim userToken As String = String.Empty
        ' SendAsync returns before the mail is sent, and send failures are reported only through
        ' SendCompleted, whose handler here only releases the client and the message. The logging
        ' statement below therefore runs whether or not the mail goes out.
        AddHandler smtp.SendCompleted, Sub(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
                                           ' Disposing here rather than after SendAsync keeps the
                                           ' message alive until the asynchronous send finishes.
                                           mail.Dispose()
                                           smtp.Dispose()
                                       End Sub
        smtp.SendAsync(mail, userToken)

        sql = String.Empty
        ' Uses the first row's same two columns plus mcLoginUserName, so it relies on the lookup
        ' result computed above.
        sql = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603022) & resultTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602877)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603230) & mcLoginUserName & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(741892) & resultTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6602929)) & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(764842)
        ' Unlike the lookup, this path also logs the encrypted text.
        If ce4dc038864d223403afc3866e268177f = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
            c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
            sql += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & c9e1d9eb1ef70a0b2b9ab74a7f540f22d
            Logger.WriteLog(LogCategory.DebugLog, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & sql) : sql = CommonCryptoEngine.EncryptSql(sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
            Logger.WriteLog(LogCategory.DebugLog, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) & sql)
        End If
        Dim affected As Integer
        Try
            ' Runs without the login credentials or data string used for the lookup; any failure
            ' goes to ReportException and is not rethrown, so the caller cannot tell whether this
            ' statement ran.
            affected = DatabaseCalls.ExecuteSqlStatement(sql, Nothing)
        Catch ex As Exception
            ReportException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the stored license matches and has not lapsed; otherwise returns False
    ''' with errorMessage set. Any exception is also turned into False.
    ''' </summary>
    Public Function c26ccfd17bb8c69fbd046071b1c2c8982(ByRef errorMessage As String) As Boolean
        Try
            Dim sql As String = String.Empty
            errorMessage = String.Empty
            Dim extraText As String = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603269)
            sql = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603274)
            Dim licenseTable As New DataTable
            If ce4dc038864d223403afc3866e268177f = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
                sql += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                Logger.WriteLog(LogCategory.DebugLog, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & sql) : sql = CommonCryptoEngine.EncryptSql(sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
                Logger.WriteLog(LogCategory.DebugLog, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) & sql)
            End If
            ' The first query supplies the encoded license bytes and a date column; no row means
            ' no license.
            licenseTable = cb3efc40e45ffad5f666e90c52d97d08e(sql, ce4dc038864d223403afc3866e268177f)
            If licenseTable.Rows.Count = 0 Then
                errorMessage = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603424)
                Return False
            End If
            sql = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603463)
            sql = sql & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603613)
            Dim checkTable As New DataTable
            If ce4dc038864d223403afc3866e268177f = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
                sql += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                Logger.WriteLog(LogCategory.DebugLog, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & sql) : sql = CommonCryptoEngine.EncryptSql(sql, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
                Logger.WriteLog(LogCategory.DebugLog, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) & sql)
            End If
            ' checkTable's row count is never checked, so an empty result throws at the comparison
            ' below and ends in the Catch block.
            checkTable = cb3efc40e45ffad5f666e90c52d97d08e(sql, ce4dc038864d223403afc3866e268177f)
            ' The column is read as a byte array, decoded as UTF-8, and passed with a literal to
            ' c64c61e881662157d64fc725440403c32, which must return XML text.
            Dim licenseXml As String = c64c61e881662157d64fc725440403c32(Encoding.UTF8.GetString(licenseTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603648))), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603665))
            Dim xmlDoc As New XmlDocument()
            xmlDoc.Load(New StringReader(licenseXml))
            ' Under Option Compare Text this equality ignores case; a missing XML node makes
            ' SelectSingleNode return Nothing and lands in the Catch block.
            If Not checkTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603684)).ToString = xmlDoc.SelectSingleNode(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603693)).InnerText Then
                errorMessage = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603720) & Environment.NewLine & checkTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603684)).ToString & Environment.NewLine & xmlDoc.SelectSingleNode(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603693)).InnerText
                Return False
            End If
            ' Fails when the XML date plus the XML day count is earlier than the database date:
            ' with day count 30, a database date 31 days after the XML date fails, while 30 days
            ' still passes.
            If Convert.ToDateTime(xmlDoc.SelectSingleNode(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603757)).InnerText).AddDays(Convert.ToInt32(xmlDoc.SelectSingleNode(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603788)).InnerText)) < Convert.ToDateTime(licenseTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603823))) Then
                errorMessage = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603840)
                Return False
            End If
            ' Only warns and continues; the dialog result is not used.
            If Convert.ToDateTime(xmlDoc.SelectSingleNode(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603757)).InnerText).AddDays(-10) < Convert.ToDateTime(licenseTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603823))) Then
                Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603875) & xmlDoc.SelectSingleNode(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603757)).InnerText, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5628277))
            End If
            ' This warning and the one above can both show: with day count 30, a database date 14
            ' days after the XML date shows both boxes but still returns True.
            If Convert.ToDateTime(xmlDoc.SelectSingleNode(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603757)).InnerText) < Convert.ToDateTime(licenseTable.Rows(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603823))) Then
                Dim dr As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603932) & Convert.ToDateTime(xmlDoc.SelectSingleNode(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603757)).InnerText).AddDays(Convert.ToInt32(xmlDoc.SelectSingleNode(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6603788)).InnerText)), ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(5628277))
            End If
            Return True
        Catch ex As Exception
            ' WriteAllText overwrites the file each time, so it keeps only the latest exception
            ' message, and a failure while writing it escapes this Catch.
            errorMessage = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6604043) : File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory & ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6604082), ex.Message)
            Return False
        End Try
    End Function
End Module
End Namespace
