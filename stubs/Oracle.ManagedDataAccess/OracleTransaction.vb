' Stand-in for Oracle.ManagedDataAccess over Npgsql: a transaction on the PostgreSQL connection.
Imports Npgsql

Namespace Oracle.ManagedDataAccess.Client
    Public NotInheritable Class OracleTransaction
        Inherits DbTransaction

        Private _connection As OracleConnection
        Friend Npg As NpgsqlTransaction

        Friend Sub New(connection As OracleConnection, npg As NpgsqlTransaction)
            _connection = connection
            Me.Npg = npg
        End Sub

        Public Shadows ReadOnly Property Connection As OracleConnection
            Get
                Return _connection
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return _connection
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                Return Npg.IsolationLevel
            End Get
        End Property

        Public Overrides Sub Commit()
            Try
                Npg.Commit()
            Catch ex As Exception
                Throw OracleException.From(ex)
            Finally
                Ended()
            End Try
        End Sub

        Public Overrides Sub Rollback()
            Try
                Npg.Rollback()
            Catch ex As Exception
                Throw OracleException.From(ex)
            Finally
                Ended()
            End Try
        End Sub

        Private Sub Ended()
            If _connection IsNot Nothing AndAlso _connection.CurrentTransaction Is Me Then _connection.CurrentTransaction = Nothing
            _connection = Nothing
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso Npg IsNot Nothing Then
                Npg.Dispose()
                Ended()
            End If
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
