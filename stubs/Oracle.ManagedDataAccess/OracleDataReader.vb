' Stand-in for Oracle.ManagedDataAccess over Npgsql: reads the rows of a query (an Npgsql reader) or
' of the RefCursors a procedure returned. Column names come back in upper case, as Oracle gives
' unquoted names; numeric getters convert as Oracle's NUMBER columns allow.
Imports Npgsql

Namespace Oracle.ManagedDataAccess.Client
    Public NotInheritable Class OracleDataReader
        Inherits DbDataReader

        Private ReadOnly _inner As DbDataReader
        Private ReadOnly _command As IDisposable

        Friend Sub New(inner As DbDataReader, command As IDisposable)
            _inner = inner
            _command = command
        End Sub

        ''' <summary>All rows of a reader as a table, with Oracle's column names.</summary>
        Friend Shared Function ToTable(r As DbDataReader) As DataTable
            Dim table As New DataTable()
            For i As Integer = 0 To r.FieldCount - 1
                Dim name = r.GetName(i)
                While table.Columns.Contains(name)
                    name &= "1"
                End While
                table.Columns.Add(name, r.GetFieldType(i))
            Next
            Dim values(r.FieldCount - 1) As Object
            While r.Read()
                r.GetValues(values)
                table.Rows.Add(values)
            End While
            table.AcceptChanges()
            Return table
        End Function

        Public Overrides Function GetName(ordinal As Integer) As String
            Dim name = _inner.GetName(ordinal)
            Return If(name = name.ToLowerInvariant(), name.ToUpperInvariant(), name)
        End Function

        Public Overrides Function Read() As Boolean
            Try
                Return _inner.Read()
            Catch ex As Exception
                Throw OracleException.From(ex)
            End Try
        End Function

        Public Overrides Function NextResult() As Boolean
            Try
                Return _inner.NextResult()
            Catch ex As Exception
                Throw OracleException.From(ex)
            End Try
        End Function

        Public Overrides Sub Close()
            _inner.Close()
            If _command IsNot Nothing Then _command.Dispose()
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return _inner.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return _inner.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return _inner.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return _inner.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return _inner.RecordsAffected
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ordinal As Integer) As Object
            Get
                Return GetValue(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(name As String) As Object
            Get
                Return GetValue(GetOrdinal(name))
            End Get
        End Property

        Public Overrides Function GetOrdinal(name As String) As Integer
            Return _inner.GetOrdinal(name)
        End Function

        Public Overrides Function GetValue(ordinal As Integer) As Object
            Return _inner.GetValue(ordinal)
        End Function

        Public Overrides Function GetValues(values() As Object) As Integer
            Return _inner.GetValues(values)
        End Function

        Public Overrides Function IsDBNull(ordinal As Integer) As Boolean
            Return _inner.IsDBNull(ordinal)
        End Function

        Public Overrides Function GetFieldType(ordinal As Integer) As Type
            Return _inner.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetDataTypeName(ordinal As Integer) As String
            Return _inner.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return _inner.GetSchemaTable()
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return New DbEnumerator(Me)
        End Function

        Public Overrides Function GetString(ordinal As Integer) As String
            Return _inner.GetString(ordinal)
        End Function

        Public Overrides Function GetBoolean(ordinal As Integer) As Boolean
            Return Convert.ToBoolean(GetValue(ordinal))
        End Function

        Public Overrides Function GetByte(ordinal As Integer) As Byte
            Return Convert.ToByte(GetValue(ordinal))
        End Function

        Public Overrides Function GetBytes(ordinal As Integer, dataOffset As Long, buffer() As Byte, bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ordinal As Integer) As Char
            Return _inner.GetChar(ordinal)
        End Function

        Public Overrides Function GetChars(ordinal As Integer, dataOffset As Long, buffer() As Char, bufferOffset As Integer, length As Integer) As Long
            Return _inner.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDateTime(ordinal As Integer) As DateTime
            Return Convert.ToDateTime(GetValue(ordinal))
        End Function

        Public Overrides Function GetDecimal(ordinal As Integer) As Decimal
            Return Convert.ToDecimal(GetValue(ordinal))
        End Function

        Public Overrides Function GetDouble(ordinal As Integer) As Double
            Return Convert.ToDouble(GetValue(ordinal))
        End Function

        Public Overrides Function GetFloat(ordinal As Integer) As Single
            Return Convert.ToSingle(GetValue(ordinal))
        End Function

        Public Overrides Function GetGuid(ordinal As Integer) As Guid
            Return _inner.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ordinal As Integer) As Short
            Return Convert.ToInt16(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt32(ordinal As Integer) As Integer
            Return Convert.ToInt32(GetValue(ordinal))
        End Function

        Public Overrides Function GetInt64(ordinal As Integer) As Long
            Return Convert.ToInt64(GetValue(ordinal))
        End Function
    End Class
End Namespace
