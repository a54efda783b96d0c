' Builds a report query by joining the field p_select, fixed text pieces from GetStringResource,
' the fields p_from and p_from_add_1, optional date bounds and p_condition, then runs it through
' GetSearchingdata. For one database type, the finished text gets a random suffix and is encrypted
' before it runs. The result table is added to resultds, and that same DataSet is returned. Option
' Compare Text makes the database-type equality test case-insensitive.
Option Compare Text

Imports System.Net.Mail
Imports System.Data
Imports Oracle.ManagedDataAccess.Client
Imports ScanLib
Imports ThumbnailLib
Imports ImgeditLib
Imports System.IO.Compression
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports CCMService.Service


Partial Public Class clsquery
    Dim resultdt As DataTable
    Dim resultds As DataSet
    ''' <summary>
    ''' Must be set before comrptUserdefined runs, because it starts the query text and is used as
    ''' it stands.
    ''' </summary>
    Private p_select As String
    Private p_from As String
    ''' <summary>
    ''' This is appended right after a fixed piece of text, so it must hold text that fits at that
    ''' point in the query.
    ''' </summary>
    Private p_from_add_1 As String

    ''' <summary>
    ''' When p_EntireDate is 0, the query is limited by p_FromDate and p_ToDate. Any other value,
    ''' such as 1, drops both bounds. The dates go into the text exactly as given, so their format
    ''' must match what the query expects.
    ''' </summary>
    Public Function comrptUserdefined(ByVal p_EntireDate As Integer, ByVal p_FromDate As String, ByVal p_ToDate As String) As DataSet
        ' Starting from empty discards any text left from an earlier call, since p_sql is shared.
        p_sql = ""
        p_sql += p_select
        p_sql += GetStringResource(5761640)
        p_sql += GetStringResource(5787842)
        p_sql += GetStringResource(5761850)
        p_sql += GetStringResource(5755984)
        p_sql += GetStringResource(5761959)
        p_sql += GetStringResource(5762068)
        p_sql += GetStringResource(5787931)
        p_sql += GetStringResource(5762303)
        p_sql += GetStringResource(5762416)
        p_sql += GetStringResource(5788024)
        p_sql += GetStringResource(5762697)
        p_sql += GetStringResource(5762829)
        p_sql += GetStringResource(5762944)
        p_sql += GetStringResource(5763076)
        p_sql += GetStringResource(5763175)
        p_sql += GetStringResource(5763307)
        p_sql += GetStringResource(5763426)
        p_sql += GetStringResource(5763531)
        p_sql += GetStringResource(5763711)
        p_sql += GetStringResource(5763857)
        p_sql += GetStringResource(5763999)
        p_sql += GetStringResource(5764149)
        p_sql += GetStringResource(5764289)
        p_sql += GetStringResource(5764398)
        p_sql += GetStringResource(5764507)
        p_sql += GetStringResource(5764600)
        p_sql += GetStringResource(5764685)
        p_sql += GetStringResource(5788133)
        p_sql += GetStringResource(5788234)
        p_sql += GetStringResource(5788335)
        p_sql += GetStringResource(5788460)
        p_sql += GetStringResource(5788583)
        p_sql += GetStringResource(5788710)
        p_sql += GetStringResource(5765477)
        p_sql += GetStringResource(974148)
        p_sql += GetStringResource(974213)
        p_sql += GetStringResource(5766035)
        p_sql += GetStringResource(5766247)
        p_sql += GetStringResource(5788829)
        p_sql += GetStringResource(132634) & p_from
        p_sql += GetStringResource(5788948)
        p_sql += GetStringResource(5789003)
        p_sql += GetStringResource(5768247)
        p_sql += GetStringResource(5768320)
        p_sql += GetStringResource(5768409)
        p_sql += GetStringResource(5768458)
        p_sql += GetStringResource(3806734)
        p_sql += GetStringResource(5768553)
        p_sql += GetStringResource(5789080)
        p_sql += GetStringResource(808360) & p_from_add_1

        p_sql += GetStringResource(5779574)
        p_sql += GetStringResource(5779659)

        p_sql += GetStringResource(5780537)
        p_sql += GetStringResource(5780697)

        If p_EntireDate = 0 Then
            p_sql += GetStringResource(970363) & p_FromDate & GetStringResource(970527)
            p_sql += GetStringResource(970560) & p_ToDate & GetStringResource(970722)
        End If

        ' The caller's condition goes after the date bounds and before the closing piece of text.
        p_sql += p_condition

        p_sql += GetStringResource(5781751)

        If GetDatabaseType = GetStringResource(38015) Then
            ' Rnd returns a value from 0 up to but not including 1, and its string form becomes
            ' the suffix.
            SqlRandomId = CStr(Rnd())
            p_sql += GetStringResource(38018) & SqlRandomId
            CCMService.Common.Logger.WriteLog(LogCategory.Debug, GetStringResource(38023) & p_sql)
            ' Encryption comes after the suffix is added, so the suffix is part of the encrypted
            ' text. The two log calls record the text before and after encryption.
            p_sql = CCMService.Common.CommonCryptoEngine.EncryptSql(p_sql, GetStringResource(38056))
            CCMService.Common.Logger.WriteLog(LogCategory.Debug, GetStringResource(38089) & p_sql)
        End If
        resultdt = GetSearchingdata(p_sql, GetDatabaseType)
        ' Each call adds another table to the same shared DataSet.
        resultds.Tables.Add(resultdt)
        Return resultds
    End Function


End Class
