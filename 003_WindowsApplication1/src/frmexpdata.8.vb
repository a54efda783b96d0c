Option Compare Text

Imports System.Text.RegularExpressions

Partial Public Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

#Region "JSON"
    Public Function JsonStringToDataTable(jsonString As String) As DataTable
        Dim dt As New DataTable()
        'Remove the brackets []
        Dim jsonRows = Regex.Split(jsonString.Replace("[", "").Replace("]", ""), "}\s*,\s*{")
        Dim columnNamesList = New List(Of String)
        'Header: Get the column names
        For Each row In jsonRows
            ' Split the record into its comma-separated name value pairs.
            Dim jsonColumns = Split(row.Replace("{", "").Replace("}", ""), ",")
            For Each column In jsonColumns
                Try
                    Dim keyValue = column.IndexOf(":")
                    ' Drops the character just before the colon, usually the closing quote: in
                    ' "id":5 the colon is at index 4, so Substring(0, 3) gives "id and then id.
                    ' With no colon, IndexOf gives -1 and Substring throws, which is rethrown
                    ' below.
                    Dim key = column.Substring(0, keyValue - 1).Replace("""", "")
                    If Not columnNamesList.Contains(key) Then
                        columnNamesList.Add(key)
                    End If
                Catch ex As Exception
                    Throw New Exception(String.Format("Error Parsing Column Name : {0}", column))
                End Try
            Next
            ' Only the first record supplies column names, so keys that appear only in later
            ' records get no column.
            Exit For
        Next
        'DataTable: Add the column names.
        For Each columnName In columnNamesList
            dt.Columns.Add(columnName.Trim())
        Next
        'Populate the data table: add the data rows.
        For Each row In jsonRows
            'Remove the curly braces {}
            Dim jsonColumns = Split(row.Replace("{", "").Replace("}", ""), ",")
            Dim newRow As DataRow = dt.NewRow()
            ' A piece whose key has no column, or that has no colon, throws and is skipped by the
            ' empty Catch, so that value is lost.
            For index = 0 To jsonColumns.Count - 1
                Try
                    'Split each json column into name value pair
                    Dim keyValue = jsonColumns(index).IndexOf(":")
                    Dim key = jsonColumns(index).Substring(0, keyValue - 1).Replace("""", "")
                    ' Values are stored as text with quotes removed, untrimmed.
                    Dim value = jsonColumns(index).Substring(keyValue + 1).Replace("""", "")
                    'Add to the data row
                    newRow(key.Trim()) = value
                Catch ex As Exception

                End Try
            Next
            dt.Rows.Add(newRow)
        Next
        'return the data table
        Return dt
    End Function
#End Region

End Class
