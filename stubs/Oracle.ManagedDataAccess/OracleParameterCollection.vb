' Stand-in for Oracle.ManagedDataAccess over Npgsql: the parameters of an OracleCommand, found by
' position or by name (a leading ":" and the case of the name do not matter).
Namespace Oracle.ManagedDataAccess.Client
    Public NotInheritable Class OracleParameterCollection
        Inherits DbParameterCollection

        Private ReadOnly _items As New List(Of OracleParameter)

        Public Overloads Function Add(param As OracleParameter) As OracleParameter
            _items.Add(param)
            Return param
        End Function

        Public Overloads Function Add(name As String, val As Object) As OracleParameter
            Return Add(New OracleParameter(name, val))
        End Function

        Public Overloads Function Add(name As String, dbType As OracleDbType) As OracleParameter
            Return Add(New OracleParameter(name, dbType))
        End Function

        Public Overloads Function Add(name As String, dbType As OracleDbType, size As Integer) As OracleParameter
            Return Add(New OracleParameter(name, dbType, size))
        End Function

        Public Overloads Function Add(name As String, dbType As OracleDbType, direction As ParameterDirection) As OracleParameter
            Return Add(New OracleParameter(name, dbType, direction))
        End Function

        Public Overloads Function Add(name As String, dbType As OracleDbType, val As Object, direction As ParameterDirection) As OracleParameter
            Return Add(New OracleParameter(name, dbType, val, direction))
        End Function

        Public Overloads Function Add(name As String, dbType As OracleDbType, size As Integer, val As Object, direction As ParameterDirection) As OracleParameter
            Return Add(New OracleParameter(name, dbType, size, val, direction))
        End Function

        Public Overrides Function Add(value As Object) As Integer
            _items.Add(CType(value, OracleParameter))
            Return _items.Count - 1
        End Function

        Public Overrides Sub AddRange(values As Array)
            For Each v In values
                Add(v)
            Next
        End Sub

        Default Public Shadows Property Item(index As Integer) As OracleParameter
            Get
                Return _items(index)
            End Get
            Set(value As OracleParameter)
                _items(index) = value
            End Set
        End Property

        Default Public Shadows Property Item(parameterName As String) As OracleParameter
            Get
                Dim i = IndexOf(parameterName)
                If i < 0 Then Throw New IndexOutOfRangeException("Parameter not found: " & parameterName)
                Return _items(i)
            End Get
            Set(value As OracleParameter)
                _items(IndexOf(parameterName)) = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot As Object
            Get
                Return _items
            End Get
        End Property

        Public Overrides ReadOnly Property IsFixedSize As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized As Boolean
            Get
                Return False
            End Get
        End Property

        Public Overrides Sub Clear()
            _items.Clear()
        End Sub

        Public Overrides Function Contains(value As Object) As Boolean
            Return _items.Contains(TryCast(value, OracleParameter))
        End Function

        Public Overrides Function Contains(value As String) As Boolean
            Return IndexOf(value) >= 0
        End Function

        Public Overrides Sub CopyTo(array As Array, index As Integer)
            CType(_items, ICollection).CopyTo(array, index)
        End Sub

        Public Overrides Function GetEnumerator() As IEnumerator
            Return _items.GetEnumerator()
        End Function

        Protected Overrides Function GetParameter(index As Integer) As DbParameter
            Return _items(index)
        End Function

        Protected Overrides Function GetParameter(parameterName As String) As DbParameter
            Return Item(parameterName)
        End Function

        Public Overrides Function IndexOf(value As Object) As Integer
            Return _items.IndexOf(TryCast(value, OracleParameter))
        End Function

        Public Overrides Function IndexOf(parameterName As String) As Integer
            Dim name = If(parameterName, "").TrimStart(":"c)
            Return _items.FindIndex(Function(p) String.Equals(p.BindName, name, StringComparison.OrdinalIgnoreCase))
        End Function

        Public Overrides Sub Insert(index As Integer, value As Object)
            _items.Insert(index, CType(value, OracleParameter))
        End Sub

        Public Overrides Sub Remove(value As Object)
            _items.Remove(TryCast(value, OracleParameter))
        End Sub

        Public Overrides Sub RemoveAt(index As Integer)
            _items.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveAt(parameterName As String)
            _items.RemoveAt(IndexOf(parameterName))
        End Sub

        Protected Overrides Sub SetParameter(index As Integer, value As DbParameter)
            _items(index) = CType(value, OracleParameter)
        End Sub

        Protected Overrides Sub SetParameter(parameterName As String, value As DbParameter)
            _items(IndexOf(parameterName)) = CType(value, OracleParameter)
        End Sub
    End Class
End Namespace
