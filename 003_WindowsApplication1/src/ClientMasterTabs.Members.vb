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
