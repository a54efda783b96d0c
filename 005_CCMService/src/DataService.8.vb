' Turns a DataTable into a JSON array of column-keyed objects, and runs a stored-procedure check
' for one id, mapping its reply to a success flag and message. DoLDCheck passes pCS as the
' connection string, so pCS must be set first.
Imports System.Data
Imports System.Web.Script.Serialization
Imports Oracle.ManagedDataAccess.Client
Imports System.Configuration

Partial Public Class DataService
    Implements IDataService

    Private pCS As String

    Public Function ConvertDataTabletoString(dt As DataTable) As String

        Dim aJavaScriptSerializer As JavaScriptSerializer = New JavaScriptSerializer()
        ' Each row becomes one dictionary, so two rows with columns A and B give
        ' [{"A":..,"B":..},{"A":..,"B":..}]; an empty table gives [].
        Dim rows As List(Of Dictionary(Of String, [Object])) = New List(Of Dictionary(Of String, [Object]))()
        For Each dr As DataRow In dt.Rows
            Dim row As Dictionary(Of String, [Object]) = New Dictionary(Of String, [Object])()
            For Each col As DataColumn In dt.Columns
                row.Add(col.ColumnName, dr(col))

            Next
            rows.Add(row)
        Next
        Return aJavaScriptSerializer.Serialize(rows)

    End Function

    Private Function DoLDCheck(OraCnn As OracleConnection, clcl_id As String) As Tuple(Of Boolean, String)

        Try

            Dim LDSTDCodes As String = ConfigurationManager.AppSettings("LDCheckCodes")

            ' Parameters are passed as name|value strings.
            Dim pProcParams As ArrayList = New ArrayList()
            With pProcParams
                .Add("pCustomQuery_Code|" & "115")
                .Add("psDataClasses|" & "NM_MDTest_LD")
                .Add("psMetaTags|" & "Error - No LD Submitted Detected")
                .Add("pnKeyExtCaseId|" & "0")
                .Add("")
                .Add("")
                .Add("pnKeyMbr|" & clcl_id)

            End With

            Dim r As String = ExecuteProcedure_Async("pkg_ldstd_process.prc_ldstd_check", pProcParams, 1, pCS, True)

            ' A "00" prefix means success; otherwise the text after the two-character code is
            ' returned, with one known message reworded.
            If r.Substring(0, 2) <> "00" Then

                If r.Substring(2).Trim = "No LD Submitted Detected" Then
                    Return New Tuple(Of Boolean, String)(False, "No OOA Submitted Detected")
                Else
                    Return New Tuple(Of Boolean, String)(False, r.Substring(2))
                End If

            Else
                Return New Tuple(Of Boolean, String)(True, String.Empty)
            End If

        Catch ex As Exception
            ' Any exception, including a reply shorter than two characters, returns False with the
            ' exception text.
            Return New Tuple(Of Boolean, String)(False, ex.Message)
        End Try

    End Function

End Class
