' Stand-in for Oracle.ManagedDataAccess over Npgsql: fills DataSets/DataTables through OracleCommand
' (System.Data's DbDataAdapter does the filling).
Namespace Oracle.ManagedDataAccess.Client
    Public NotInheritable Class OracleDataAdapter
        Inherits DbDataAdapter

        Public Sub New()
        End Sub

        Public Sub New(selectCommand As OracleCommand)
            Me.SelectCommand = selectCommand
        End Sub

        Public Sub New(selectCommandText As String, selectConnection As OracleConnection)
            SelectCommand = New OracleCommand(selectCommandText, selectConnection)
        End Sub

        Public Sub New(selectCommandText As String, selectConnectionString As String)
            SelectCommand = New OracleCommand(selectCommandText, New OracleConnection(selectConnectionString))
        End Sub

        Public Shadows Property SelectCommand As OracleCommand
            Get
                Return CType(MyBase.SelectCommand, OracleCommand)
            End Get
            Set(value As OracleCommand)
                MyBase.SelectCommand = value
            End Set
        End Property
    End Class
End Namespace
