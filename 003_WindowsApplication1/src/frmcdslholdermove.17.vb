' Loads the nominee rows for the current client number into the nominee grid of the CDSL details
' control, then left-aligns its columns. One of two query builds is chosen by mbmodifyrecord, and
' both end with ccomclno embedded as text. For Oracle, the query gets a random trailing comment
' and is encrypted by CommonCryptoEngine before DatabaseHelper runs it. Any failure is passed to
' GlobalVariables.HandleError instead of propagating.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common
Imports DevExpress.XtraSpreadsheet.Model
Imports D = DevExpress.Spreadsheet

Partial Public Class frmcdslholdermove
    Inherits XtraForm
    ''' <summary>
    ''' Builds, optionally encrypts and runs the nominee query, then binds the grid and aligns it;
    ''' it returns nothing and reports results only through the grid's data source.
    ''' </summary>
    Public Sub ShowcdslnomineeRecord()
        Dim iwSNo As Integer = 0
        Dim lcquery As String = ""
        Dim DBops As String = String.Empty
        Dim loLD As New LDcommonFunctions

        Try

            ' The two branches produce different query text; only mbmodifyrecord decides which is
            ' used.
            If mbmodifyrecord = False Then
                lcquery = ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                ' Replace doubles each single quote in the client number so it stays a literal
                ' character inside the quoted value; for example O'Neil becomes O''Neil.
                lcquery = lcquery & "" & Replace(ccomclno, "'", "''") & "'"
                lcquery = lcquery & ""
                lcquery = lcquery & ""

            Else
                lcquery = ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & ""
                lcquery = lcquery & "" & Replace(ccomclno, "'", "''") & "'"
                lcquery = lcquery & ""
                lcquery = lcquery & ""

            End If
            ' Option Compare Text makes this comparison case-insensitive, so "oracle" or "Oracle"
            ' also take this path.
            If GlobalVariables.DatabaseType = "ORACLE" Then
                ' Rnd returns a Single from 0 up to but not including 1; placed after " --" it
                ' becomes an SQL line comment, changing the query text between calls without
                ' changing what it selects.
                GlobalVariables.QueryRandomSuffix = Rnd()
                lcquery = lcquery & " --" & GlobalVariables.QueryRandomSuffix

                ' The query is logged at debug level both before and after encryption.
                Logger.WriteLog(LogCategory.Debug, "Before encrypting Query- ShowcdslnomineeRecord - " & lcquery)
                ' Encryption comes after the suffix is appended, so the random comment is part of
                ' the encrypted text.
                lcquery = CommonCryptoEngine.EncryptSql(lcquery, "<HASH_KEY>")
                Logger.WriteLog(LogCategory.Debug, "After encrypting Query- ShowcdslnomineeRecord - " & lcquery)

            End If
            ' The result is checked for Nothing below before use.
            Dim dsnominee As DataTable = DatabaseHelper.GetDataTable(lcquery, GlobalVariables.ConnectionString, GlobalVariables.ConnectionString, GlobalVariables.ServerNames(0), DBops, GlobalVariables.DatabaseType)
            If Not dsnominee Is Nothing Then
                ' With zero rows the data source is not replaced, so a grid bound by an earlier
                ' call keeps showing its old rows.
                If dsnominee.Rows.Count > 0 Then
                    loUsrCDSLDetails.grconcdslnominee.DataSource = dsnominee.DefaultView
                End If
            End If
            If Not dsnominee Is Nothing Then dsnominee.Dispose()
            ' Alignment runs whenever the grid has any data source, including one left from a
            ' previous call when this query returned no rows.
            If Not loUsrCDSLDetails.grconcdslnominee.DataSource Is Nothing Then


                SetColumnAlignment("SNo", "Left")
                SetColumnAlignment("Column1", "Left")
                SetColumnAlignment("SCHEME_LEVEL", "Left")
                SetColumnAlignment("SCHEME_NAME", "Left")
                SetColumnAlignment("NO_CNT", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
                SetColumnAlignment("", "Left")
            End If

        Catch ex As Exception
            ' Exceptions from building, running or binding the query end up here; the method then
            ' returns normally with the grid unchanged from the failure point.
            GlobalVariables.HandleError(ex, Nothing)
        End Try
    End Sub

End Class
