' Members that the client master's other tabs' pieces (UsrFATCADet, ...) call and no file holds: the query helpers and
' settings of the program they were written in, each handing on to this program's own helper.

''' <summary>The other program's query settings that the FATCA tab's look-ups (UsrFATCADet.9) pass: its queries go
''' unencrypted (DB_TYPE 0) over this program's own connection.</summary>
Friend Module ClientMasterTabsGlobals
    Friend DB_TYPE As Integer
    Friend rnd_code As Single
    Friend pconntype As String = ""
    Friend pconnstring As String = ""
    Friend pDBProvider As String() = {""}
End Module

''' <summary>The other program's query helper: this program's LD_DataTable under the signed-in login; a query that
''' fails gives its error in pcError and no rows.</summary>
Friend NotInheritable Class clsCore
    Friend Shared Function GetDataTable(ByVal pcSql As String, ByVal pcConnType As String, ByVal pcConnString As String, ByVal pcProvider As String, ByRef pcError As String, ByVal pnType As Integer) As DataTable
        Return If(LD_DataTable(pcSql, gcUserId, gcUserPass, gcDataString(0), pcError), New DataTable)
    End Function
End Class

''' <summary>The other program's data-scope settings that the FATCA tab's exchange and FFI flag look-ups
''' (UsrFATCADet.3) pass: an Oracle database, its queries unscoped (scopeMode 0), over this program's own connection.</summary>
Friend Module ClientMasterFatcaScope
    Friend dbtipe As String = "ORACLE"
    Friend scopeMode As Integer
    Friend scopeId As String = ""
    Friend db01 As String = ""
    Friend db02 As String = ""
    Friend dbUser As String() = {""}

    ''' <summary>The query's rows through this program's LD_DataTable; a query that fails gives its error in pcError and no rows.</summary>
    Friend Function GetDTRowScope(ByVal pcSql As String, ByVal pcDb1 As String, ByVal pcDb2 As String, ByVal pcUser As String, ByRef pcError As String, ByVal pnScope As Integer) As DataTable
        Return clsCore.GetDataTable(pcSql, pcDb1, pcDb2, pcUser, pcError, pnScope)
    End Function
End Module
