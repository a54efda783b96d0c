' The shared members that LocationTrio's look-ups call through commonFunctions (the project's LDcommonFunctions):
' the query runs through the login's own data path (generalmodule.GetDataTable: HO straight to the database,
' Branch through the service, which gets the SQL encrypted by ModBranchDataCall).
Partial Public Class LDcommonFunctions
    ''' <summary>
    ''' "Y" makes LocationTrio encrypt its look-up SQL itself (with the Rnd1 suffix); the data path
    ''' already encrypts what goes to the service, so it is "N".
    ''' </summary>
    Public Shared AllowEncrypt As String = "N"
    Public Shared Rnd1 As Single
    Public Shared gcSearchString As String = ""

    Public Shared Function ExecuteSelectQuery(pcQuery As String, pcAllowEncrypt As String) As DataTable
        Return GetDataTable(pcQuery)
    End Function

    ''' <summary>
    ''' A DBNull cell becomes String.Empty, 0 or DateTime.MinValue (as generalmodule.CheckForNull gives).
    ''' </summary>
    Public Shared Function NullToEmpty(Of T)(value As Object) As T
        Return CType(CheckForNull(Of T)(value), T)
    End Function
End Class
