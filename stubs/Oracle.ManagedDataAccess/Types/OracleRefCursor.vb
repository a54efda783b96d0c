' Stand-in for Oracle.ManagedDataAccess over Npgsql: the value of a RefCursor output parameter,
' holding the rows fetched from the PostgreSQL refcursor.
Imports Oracle.ManagedDataAccess.Client

Namespace Oracle.ManagedDataAccess.Types
    Public NotInheritable Class OracleRefCursor
        Implements IDisposable

        Private ReadOnly _table As DataTable

        Friend Sub New(table As DataTable)
            _table = table
        End Sub

        Public Function GetDataReader() As OracleDataReader
            Return New OracleDataReader(_table.CreateDataReader(), Nothing)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            _table.Dispose()
        End Sub
    End Class
End Namespace
