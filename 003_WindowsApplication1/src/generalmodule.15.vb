' Handles the database-bound licence: RequestLic writes an encrypted request file describing the
' Oracle database (DBID, NAME, CREATED); updateLic stores a returned licence file as a blob in
' tblccmlic; and CheckLicence decrypts that blob, matches its DBID against v$database and enforces
' the TODATE plus GRACEDAY window. Apex_Encrypt and Apex_Decrypt are a matched TripleDES-ECB pair,
' and Decrypt strips six trailing characters that Encrypt appends. The three public functions
' share only the tblccmlic table, the v$database query and the application base directory. Option
' Compare Text makes every string comparison in the file case-insensitive, including the file-name
' check in updateLic.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Pkcs
Imports System.Net
Imports System.Net.Security

Partial Module generalmodule

    Public Enum LoginType
        HO = 0
        Branch = 1
    End Enum
    ''' <summary>
    ''' Returns True only when a stored licence exists, decrypts to XML, carries this database's
    ''' DBID and is not past its grace period; errorMess gets a "01" prefix for a rule failure and
    ''' "02" for any exception.
    ''' </summary>
    Public Function CheckLicence(ByRef errorMess As String) As Boolean

        Try

            Dim sql As String
            Dim SQLLic As String
            sql = String.Empty
            errorMess = String.Empty
            Dim lcpublicKey As String = "aa"
            Dim lcResult As String = Apex_Decrypt("EgLA/87Sm27hXTyeoYGvck2Ad8oghkHpzvluCn93VTApqLizQe8zeD1nF2o14pnWuhQO5Nfqt2+QOPwoO5vnNgFzxNZR3topXhYg/nx32oznLAEgaRd7LgmF+xMpEOAYh4nluupBtENvLwmvY4umrbbnDn5kdJn+nBMJ89vk4ErS2Bwd8PtbelVu72nO3jJX3bdzPVWbfxiapGaTeCL+UEWyO4MLEXnuKOumJKSwD99zxQzIxBrUraNzG7camolqvTa9CkFo1SI=", "LICENCE_KEY_PLACEHOLDER")
            Dim dtLic As New DataTable
            Dim dtdbid As New DataTable
            Dim lcXmlDoc As New XmlDocument

            ' Taking the date from the database server, formatted without time, keeps the check
            ' independent of the client clock and compares whole days.
            sql = " Select plicense,To_Char(Sysdate,'dd-Mon-yyyy') as dSysDate from tblccmlic"

            dtLic = GetDataTable(sql)
            If dtLic.Rows.Count = 0 Then
                ' With no row there is nothing to decrypt, so the check stops before touching
                ' v$database.
                errorMess = "01" + "Licence Not Found"
                Return False
            End If

            sql = " Select DBID,NAME,To_Char(CREATED, 'dd/mm/yyyy hh12:mi:ss PM') As CREATED "
            sql = sql & " From v$database "
            ' An empty result makes Rows(0) below throw, which lands in the catch as "02".
            dtdbid = GetDataTable(sql)

            ' The blob bytes are read as UTF-8 text, expected to be Base64 output of Apex_Encrypt;
            ' if decryption fails it yields an empty string and Load throws, again ending in the
            ' catch.
            SQLLic = Apex_Decrypt(Encoding.UTF8.GetString(dtLic.Rows(0).Item("PLICENSE")), "LICENCE_KEY_PLACEHOLDER")

            lcXmlDoc.Load(New StringReader(SQLLic))

            ' The DBID ties a licence to one database, so a licence copied to another instance
            ' fails here and both values are shown.
            If dtdbid.Rows(0).Item("DBID").ToString() <> lcXmlDoc.SelectSingleNode("root/row/DBID").InnerText Then
                errorMess = "01" + "Invalid Licence " & Environment.NewLine & dtdbid.Rows(0).Item("DBID").ToString() & Environment.NewLine & lcXmlDoc.SelectSingleNode("root/row/DBID").InnerText
                Return False
            End If

            'grace day date added
            'Invalid License if no grace day validity
            If Convert.ToDateTime(lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText).AddDays(Convert.ToInt32(lcXmlDoc.SelectSingleNode("root/row/GRACEDAY").InnerText)) < Convert.ToDateTime(dtLic.Rows(0).Item("dSysDate")) Then
                ' Example: TODATE 10-Jan with GRACEDAY 5 stays valid through 15-Jan; on 16-Jan,
                ' 15-Jan is earlier than the system date and the licence is refused.
                errorMess = "01" + "Licence Expired"
                Return False
            End If

            ' Warns from ten days before TODATE onward; because this test also holds once TODATE
            ' has passed, a licence in its grace period shows both this message and the next one.
            If Convert.ToDateTime(lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText).AddDays(-10) < Convert.ToDateTime(dtLic.Rows(0).Item("dSysDate")) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Your Licence is Expiring On " & lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText, "ZENSATRO - Login")
            End If

            ' Past TODATE but not past TODATE plus GRACEDAY, login still succeeds, with the final
            ' grace date reported.
            If Convert.ToDateTime(lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText) < Convert.ToDateTime(dtLic.Rows(0).Item("dSysDate")) Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Your Licence is Running On Grace Period And Expires on " & Convert.ToDateTime(lcXmlDoc.SelectSingleNode("root/row/TODATE").InnerText).AddDays(Convert.ToInt32(lcXmlDoc.SelectSingleNode("root/row/GRACEDAY").InnerText)), "ZENSATRO - Login")
            End If

            Return True

        Catch ex As Exception
            errorMess = "02" & "Invalid Licence 1"
            ' The exception text goes to licerr.txt in the application folder, overwriting any
            ' earlier one, since errorMess gives no detail.
            File.WriteAllText(AppDomain.CurrentDomain.BaseDirectory + "licerr.txt", ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Appends the first six digits of the current tick count before encrypting, so the same text
    ''' gives different ciphertext at different times; returns Base64, or an empty string on any
    ''' failure.
    ''' </summary>
    Friend Function Apex_Encrypt(ByVal EncryptString As String) As String
        Try
            'We purposely add since then different answer would be encrypted to ensure privacy
            Dim data As Byte() = UTF8Encoding.UTF8.GetBytes( _
                String.Format("{0}{1}", EncryptString, DateTime.Now.Ticks.ToString().Substring(0, 6)))
            Dim key As String = String.Format("", "LICENCE_KEY_PLACEHOLDER")
            'Create a MD5 to TripleDES Conversion
            Dim md5__1 As New MD5CryptoServiceProvider()
            ' The MD5 digest is 16 bytes, a length TripleDES accepts as a two-key key, so any
            ' string can be turned into a key this way.
            Dim keys As Byte() = md5__1.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
            md5__1.Clear()

            Dim tripleDES As New TripleDESCryptoServiceProvider()
            'DES is symmentric cypher 
            'Key Size = 168bit,3DES operates on Datablock of 64bits
            'Well Block of 64bit = 8 Bytes
            'Key must be 128 or 168 bit long 
            tripleDES.Key = keys
            'Cipher Mode = Electronic CodeBook , a deterministic algorithm
            tripleDES.Mode = CipherMode.ECB
            'Define Padding  Scheme
            tripleDES.Padding = PaddingMode.PKCS7
            Dim tdesEncrypt As ICryptoTransform = tripleDES.CreateEncryptor()

            Dim result As Byte() = tdesEncrypt.TransformFinalBlock( _
                data, 0, data.Length)

            Return Convert.ToBase64String(result, 0, result.Length)
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Reverses Apex_Encrypt for a Base64 string s, then drops the last six characters; for example
    ''' plaintext "abc" stored as "abc123456" comes back as "abc". Input that is not Base64, does
    ''' not decrypt or is shorter than six characters gives an empty string.
    ''' </summary>
    Friend Function Apex_Decrypt(ByVal s As String, ByVal k As String) As String
        Try
            Dim data As Byte() = Convert.FromBase64String(s)

            Dim key As String = String.Format("", k)
            'Create a MD5 to TripleDES Conversion
            Dim md5__1 As New MD5CryptoServiceProvider()
            Dim keys As Byte() = md5__1.ComputeHash(UTF8Encoding.UTF8.GetBytes(key))
            md5__1.Clear()
            Dim tripleDES As New TripleDESCryptoServiceProvider()

            'DES is symmentric cypher 
            'Key Size = 168bit,3DES operates on Datablock of 64bits
            'Well Block of 64bit = 8 Bytes
            'Key must be 128 or 168 bit long 
            tripleDES.Key = keys

            'Cipher Mode = Electronic CodeBook , a deterministic algorithm
            tripleDES.Mode = CipherMode.ECB
            'Define Padding  Scheme
            tripleDES.Padding = PaddingMode.PKCS7
            Dim cTransform As ICryptoTransform = tripleDES.CreateDecryptor()
            Dim result As Byte() = cTransform.TransformFinalBlock(data, 0, data.Length)
            ' Dropping six characters assumes the appended suffix is six single-byte UTF-8 digits,
            ' as Apex_Encrypt writes.
            Return UTF8Encoding.UTF8.GetString(result, 0, result.Length - 6)
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Builds the request from the first v$database row, so the licence issued for it can be
    ''' matched by DBID in CheckLicence; the "99" prefix marks a success message for the caller.
    ''' </summary>
    Public Function RequestLic() As String
        Dim SQL As String
        SQL = String.Empty

        SQL = " Select DBID,NAME,To_Char(CREATED, 'dd/mm/yyyy hh12:mi:ss PM') As CREATED "
        SQL = SQL & " From v$database "
        Dim dtLic As New DataTable
        dtLic = GetDataTable(SQL)

        Dim myStringBuilder As New StringBuilder()
        ' The XML shape root/row/field is the same one CheckLicence reads back from an issued
        ' licence.
        Dim myXmlWriter As XmlWriter = XmlWriter.Create(myStringBuilder, New XmlWriterSettings())
        myXmlWriter.WriteStartDocument()
        myXmlWriter.WriteStartElement("root")
        myXmlWriter.WriteStartElement("row")
        myXmlWriter.WriteElementString("DBID", dtLic.Rows(0).Item("DBID").ToString())
        myXmlWriter.WriteElementString("NAME", dtLic.Rows(0).Item("NAME").ToString())
        myXmlWriter.WriteElementString("CREATED", dtLic.Rows(0).Item("CREATED").ToString())
        myXmlWriter.WriteEndElement()
        myXmlWriter.WriteEndElement()
        myXmlWriter.WriteEndDocument()
        myXmlWriter.Close()

        Dim lcXmlString As String = String.Empty
        Dim lcEncString As String = String.Empty
        lcEncString = Apex_Encrypt(myStringBuilder.ToString())

        If Not Directory.Exists(AppDomain.CurrentDomain.BaseDirectory + "lic") Then
            Directory.CreateDirectory(AppDomain.CurrentDomain.BaseDirectory + "lic")
        End If

        ' The file name embeds the trimmed DBID, giving one request file per database, rewritten
        ' on each call.
        Dim writer As New StreamWriter(String.Format("{0}\Lic\{1}", AppDomain.CurrentDomain.BaseDirectory, "LicReqCCM" & dtLic.Rows(0).Item("DBID").ToString().Trim()) + ".lic")
        writer.WriteLine(lcEncString)
        writer.Close()
        Dim mess As String
        mess = String.Empty
        mess = "LicReqCCM" & dtLic.Rows(0).Item("DBID").ToString().Trim() & ".Lic is Generated in " & AppDomain.CurrentDomain.BaseDirectory & "Lic"
        Return "99" + mess
    End Function
    ''' <summary>
    ''' Lets the user pick a licence file, checks its name against this database's DBID and writes
    ''' the file into tblccmlic; returns the value from LD_ExecuteBlob, and 0 on cancel, name
    ''' mismatch or error.
    ''' </summary>
    Public Function updateLic() As Integer
        Try
            Dim nRecDeleted As Integer = 0
            With frmMenu
                .Cmdlg.Title = ("ZENSATRO License")
                .Cmdlg.InitialDirectory = AppDomain.CurrentDomain.BaseDirectory
                .Cmdlg.CheckFileExists = False
                .Cmdlg.CheckPathExists = True
                .Cmdlg.ShowDialog()
            End With
            If frmMenu.Cmdlg.FileName = "" Then
                ' False converts to 0 for the Integer return.
                Return False
            End If

            Dim lcSafeFileName As String
            lcSafeFileName = frmMenu.Cmdlg.SafeFileName
            Dim lcFileName As String
            lcFileName = frmMenu.Cmdlg.FileName

            Dim sql As String = " Select DBID,NAME,To_Char(CREATED, 'dd/mm/yyyy hh12:mi:ss PM') As CREATED "
            sql = sql & " From v$database "
            Dim dtdbid As New DataTable
            dtdbid = GetDataTable(sql)

            ' Only a file named LicGenCCM plus this DBID plus .Lic is accepted; under Option
            ' Compare Text the case of the name does not matter.
            If lcSafeFileName <> "LicGenCCM" & dtdbid.Rows(0).Item("DBID") & ".Lic" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Invalid License File", "ZENSATRO - License")
                Return False
            End If


            Dim BlobData As String = ""

            Try
                sql = ("select plicense from tblccmlic")
                dtdbid = GetDataTable(sql)
                If dtdbid.Rows.Count > 0 Then
                    sql = ""
                    ' The update has no WHERE clause, so it replaces plicense in every row,
                    ' keeping the table at whatever rows it had; an insert is used only when the
                    ' table is empty.
                    sql = (sql & "update tblccmlic set plicense=:BlobParameter")
                Else
                    sql = ""
                    sql = (sql & "Insert into tblccmlic (plicense) values (:BlobParameter)")
                End If
                ' The path of the chosen file, not its contents, is passed along with the
                ' parameter name.
                nRecDeleted = LD_ExecuteBlob(sql, "BlobParameter", lcFileName)

                If nRecDeleted = 0 Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("License Not Updated", "ZENSATRO - License")
                    Return nRecDeleted
                End If
                DevExpress.XtraEditors.XtraMessageBox.Show("License Updated", "ZENSATRO - License")
                Return nRecDeleted
            Catch ex As Exception
                DevExpress.XtraEditors.XtraMessageBox.Show("License Not Updated " & ex.Message, "ZENSATRO - License")
                Return nRecDeleted
            End Try

        Catch ex As Exception
            ' Falling out of the function here returns the default Integer 0.
            DevExpress.XtraEditors.XtraMessageBox.Show("License Not Updated " & ex.Message, "ZENSATRO - License")
        End Try
    End Function


    Public Structure OSVERSIONINFO
        Public dwOSVersionInfoSize As Long
        Public dwMajorVersion As Long
        Public dwMinorVersion As Long
        Public dwBuildNumber As Long
        Public dwPlatformId As Long
        Public szCSDVersion As String
    End Structure

    ''' <summary>
    ''' Field order and types follow the Win32 WTS_PROCESS_INFO layout; the two IntPtr fields point
    ''' to unmanaged memory, not managed strings.
    ''' </summary>
    Public Structure WTS_PROCESS_INFO
        Public SessionID As Integer
        Public ProcessId As Integer
        Public pProcessName As IntPtr
        Public pUserSid As IntPtr
    End Structure

End Module
