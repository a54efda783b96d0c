Option Compare Text
' The globals that clsValidate reads and no other file declares, written from its calls: the database kind that
' decides whether a statement is encrypted first (the client works on Oracle through ModDataCall, so gDBTYPE is never
' gPOSTGRESQL here), the connection slots it passes on, the user's info row (index 16: role) with the password-rule
' flag, the six-argument GetDataTable and LogError.
Imports Oracle.ManagedDataAccess.Client

Partial Module generalmodule
    Public Const gPOSTGRESQL As Integer = 2
    Public gDBTYPE As Integer = 0
    Public gConnections(0) As String
    Public gTransactionOpen As OracleTransaction = Nothing
    Public gUccConnectionOpen As New OracleConnection
    Public gUserInfo(16) As String
    Public gPasswordCheck As String = "N"

    ''' <summary>
    ''' Runs the query like GetDataTable(lcSql): ModDataCall routes it on the login type and uses that path's own
    ''' connection, so the connection, transaction and connection string given here are not used.
    ''' </summary>
    Public Function GetDataTable(lcSql As String, poConnection As OracleConnection, poTransaction As OracleTransaction, pcConnection As String, ByRef pcError As String, pnEncrypt As Integer) As DataTable
        Return ModDataCall.LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), pcError)
    End Function

    Public Sub LogError(ex As Exception, sender As Object)
        CatchOperations(ex, sender)
    End Sub
End Module
