' Loads a set of string settings from the database in two dependent queries and keeps them in
' public module fields for other code to read. The routine first fetches one key value, then
' appends that value to the end of a second query whose first row fills all nine fields. Both
' queries pass through the same optional step that, for one mode value, appends a random number,
' logs the text, encrypts it and logs it again before execution. Option Compare Text makes those
' mode comparisons case-insensitive.
Option Compare Text

Imports WindowsApplication1
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Authentication
Imports CCMService.Common
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports System.Data.Common
Imports DevExpress.XtraScheduler
Imports DevExpress.Utils
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.Commands
Imports DevExpress.XtraReports.UI
Imports System.Math
Imports DevExpress.XtraEditors.Calendar
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPivotGrid
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports LdSchil
Imports System.ServiceModel
Imports System.Text.Json.Nodes
Imports Oracle.ManagedDataAccess.Client

Namespace Global.A
Partial Module c7f04194d4a9fa2e68032f4981205acf0
    ''' <summary>
    ''' Holds the key read by the first query, then is overwritten by the same column from the
    ''' second query's first row; it is the only field stored without Trim.
    ''' </summary>
    Public cadf210a23309bbc98f5ba31314764451 As String
    ''' <summary>
    ''' This and the following seven fields change only when the second query returns a row; after
    ''' an early exit or an exception they keep their earlier values.
    ''' </summary>
    Public cb9908012e92dac0082297bd6aacdcf9c As String
    Public c06fecd1f268bb39e89f64ccc86eda158 As String
    Public cac07cbc82ba877fb5d1342fd42a57077 As String
    Public c925fed1a7a23b1646113849ca06f5822 As String
    Public c72274402b4241ce4ebf59a69c8c100ef As String
    Public ccff05539f476dbb422853090af79981c As String
    Public ca607df792691dd2c44924923e4898013 As String
    Public cc250a83d795f74bcec56035f08902854 As String
    ''' <summary>
    ''' Runs the two lookups in this order because the second query's text ends with the value the
    ''' first produces, and returns silently when either query finds no rows.
    ''' </summary>
    Public Sub caa95913840f9cf2d2f3bec232efd05ba()
        Dim dtTable As DataTable
        Dim pp As String = ""
        Dim vStrSQL As String = ""
        Dim ttemp As String = ""
        Try
            vStrSQL = ""
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822180)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822253)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822314)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822407)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822543)
            ' When the mode matches, a new Rnd() value (a Single from 0 up to but not including 1)
            ' is stored in the shared field and appended after a separator text. The plain text is
            ' logged, EncryptSql transforms it with a fixed lookup key, and the encrypted text is
            ' logged and then executed.
            If ce4dc038864d223403afc3866e268177f = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
                vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                Logger.WriteLog(LogCategory.Debug, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & vStrSQL)
                vStrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(vStrSQL, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
                Logger.WriteLog(LogCategory.Debug, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) & vStrSQL)
            End If
            ' The same mode value used in the comparison is passed to the executing routine along
            ' with the text.
            dtTable = cb3efc40e45ffad5f666e90c52d97d08e(vStrSQL, ce4dc038864d223403afc3866e268177f)
            ' Without a row there is no key to continue with, so the routine ends and no field
            ' changes.
            If dtTable.Rows.Count() = 0 Then
                Exit Sub
            Else
                ' Only the first row is read and extra rows are ignored; the table reference is
                ' dropped before the variable is reused.
                cadf210a23309bbc98f5ba31314764451 = dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963733)).ToString
                dtTable = Nothing
            End If
            vStrSQL = ""
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822675)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822750)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822819)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822890)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2822949)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2823022)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2823081)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2823148)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2823209)
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2823270)
            ' The key is appended directly as the last part of the SQL text, so a key of 42 makes
            ' the text end in 42.
            vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(2823329) & cadf210a23309bbc98f5ba31314764451
            ' Same optional suffix, log and encrypt step as for the first query, with a fresh
            ' Rnd() value.
            If ce4dc038864d223403afc3866e268177f = ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38015) Then
                c9e1d9eb1ef70a0b2b9ab74a7f540f22d = Rnd()
                vStrSQL += ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38018) & c9e1d9eb1ef70a0b2b9ab74a7f540f22d
                Logger.WriteLog(LogCategory.Debug, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38023) & vStrSQL)
                vStrSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(vStrSQL, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38056))
                Logger.WriteLog(LogCategory.Debug, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(38089) & vStrSQL)
            End If
            dtTable = cb3efc40e45ffad5f666e90c52d97d08e(vStrSQL, ce4dc038864d223403afc3866e268177f)
            ' Exiting here leaves the key field holding the first query's value while the other
            ' eight keep their earlier values.
            If dtTable.Rows.Count() = 0 Then
                Exit Sub
            Else
                cadf210a23309bbc98f5ba31314764451 = dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963733)).ToString
                ' Each value is converted with ToString and trimmed of leading and trailing
                ' spaces; column names come from the same lookup as the query text.
                cb9908012e92dac0082297bd6aacdcf9c = Trim(dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963758)).ToString)
                c06fecd1f268bb39e89f64ccc86eda158 = Trim(dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963791)).ToString)
                cac07cbc82ba877fb5d1342fd42a57077 = Trim(dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963826)).ToString)
                c925fed1a7a23b1646113849ca06f5822 = Trim(dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963847)).ToString)
                c72274402b4241ce4ebf59a69c8c100ef = Trim(dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963884)).ToString)
                ccff05539f476dbb422853090af79981c = Trim(dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963907)).ToString)
                ca607df792691dd2c44924923e4898013 = Trim(dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963938)).ToString)
                cc250a83d795f74bcec56035f08902854 = Trim(dtTable(0).Item(ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(1963963)).ToString)
            End If
        Catch ex As Exception
            ' Any failure, such as a failed query or a missing column, is reported and logged
            ' rather than rethrown, and fields assigned before the failure keep their new values.
            ReportException(ex, Nothing)
            Logger.WriteLog(LogCategory.Debug, ccdeda7cb7de18ad0e3a33e70934b377d.cda349dbc7c82f72eec74e03f8d61da9b(6607799))
        End Try
    End Sub
End Module
End Namespace
