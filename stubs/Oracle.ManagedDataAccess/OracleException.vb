' Stand-in for Oracle.ManagedDataAccess over Npgsql: OracleException carries the ORA- number that
' the PostgreSQL error (SQLSTATE) stands for, for the numbers the project's code checks.
Imports Npgsql

Namespace Oracle.ManagedDataAccess.Client
    <Serializable>
    Public NotInheritable Class OracleException
        Inherits DbException

        Private ReadOnly _number As Integer

        Friend Sub New(number As Integer, message As String, inner As Exception)
            MyBase.New("ORA-" & number.ToString("00000") & ": " & message, inner)
            _number = number
        End Sub

        ''' <summary>The ORA- error code without its prefix.</summary>
        Public ReadOnly Property Number As Integer
            Get
                Return _number
            End Get
        End Property

        ''' <summary>Wraps a PostgreSQL / Npgsql failure as the Oracle error it stands for.</summary>
        Friend Shared Function From(ex As Exception) As Exception
            Dim pg = TryCast(ex, PostgresException)
            If pg IsNot Nothing Then
                Return New OracleException(NumberFor(pg.SqlState), pg.MessageText, ex)
            End If
            If TypeOf ex Is NpgsqlException Then
                ' ORA-12541: no listener (the server cannot be reached)
                Return New OracleException(12541, ex.Message, ex)
            End If
            Return ex
        End Function

        Private Shared Function NumberFor(sqlState As String) As Integer
            Select Case sqlState
                Case "28P01", "28000" : Return 1017     ' invalid username/password; logon denied
                Case "23505" : Return 1                 ' unique constraint violated
                Case Else : Return 20000                ' any other error raised by the database
            End Select
        End Function
    End Class
End Namespace
