' Holds the operation names a form uses for its add, edit, delete, Excel, print-screen, export and
' import permissions. The names are either passed in directly or looked up for a menu. The menu
' constructors store the form and call SetMenuRoles. SetMenuRoles builds a query from the menu
' name or index and the current user, runs it, and maps each returned role name onto the matching
' field. Any role that is neither passed nor found stays an empty string.
Option Compare Text

Imports CCMService.Common

Public Class CCMRole
    Public AddRoleName As String = String.Empty
    Public EditRoleName As String = String.Empty
    Public DeleteRoleName As String = String.Empty
    Public ExcelRoleName As String = String.Empty
    Public PrintScreenRoleName As String = String.Empty
    Public ExportRoleName As String = String.Empty
    Public ImportRoleName As String = String.Empty
    ''' <summary>
    ''' Handed to fbShowErrorInfo when the role lookup fails.
    ''' </summary>
    Public moForm As Object = Nothing

    ''' <summary>
    ''' SetMenuRoles uses only the member names, upper-cased and compared with FS_ROLENAME; it never
    ''' reads the numeric values.
    ''' </summary>
    Public Enum Roles As Integer
        Add = 5
        Edit = 10
        Delete = 15
        Excel = 20
        PrintScreen = 25
        Export = 30
        Import = 35
    End Enum

    Public Sub New()

    End Sub

    Public Sub New(pcAddRoleName As String, pcEditRoleName As String, pcDeleteRoleName As String, pcForm As Object)
        AddRoleName = pcAddRoleName
        EditRoleName = pcEditRoleName
        DeleteRoleName = pcDeleteRoleName
        moForm = pcForm
    End Sub

    Public Sub New(pcAddRoleName As String, pcEditRoleName As String, pcDeleteRoleName As String, pcExcelRoleName As String, pcPrintScreenRoleName As String, pcForm As Object)
        ' Chains to the four-argument constructor, so the add, edit and delete names and the form
        ' are set before the Excel and print-screen names.
        Me.New(pcAddRoleName, pcEditRoleName, pcDeleteRoleName, pcForm)
        ExcelRoleName = pcExcelRoleName
        PrintScreenRoleName = pcPrintScreenRoleName
    End Sub

    Public Sub New(pcAddRoleName As String, pcEditRoleName As String, pcDeleteRoleName As String, pcExcelRoleName As String, pcPrintScreenRoleName As String, pcExportRoleName As String, pcImportRoleName As String, pcForm As Object)
        Me.New(pcAddRoleName, pcEditRoleName, pcDeleteRoleName, pcExcelRoleName, pcPrintScreenRoleName, pcForm)
        ExportRoleName = pcExportRoleName
        ImportRoleName = pcImportRoleName
    End Sub

    ''' <summary>
    ''' Only the index is passed, so the menu name in the query becomes an empty string.
    ''' </summary>
    Public Sub New(pnMenuIndex As Integer, pcForm As Object)
        moForm = pcForm
        SetMenuRoles(, pnMenuIndex)
    End Sub

    ''' <summary>
    ''' The index keeps its default of 0 here.
    ''' </summary>
    Public Sub New(pcMenuName As String, pcForm As Object)
        moForm = pcForm
        SetMenuRoles(pcMenuName)
    End Sub

    Private Sub SetMenuRoles(Optional ByVal pcMenuName As String = Nothing, Optional ByVal pnMenuIndex As Integer = 0)
        ' A missing name becomes empty so that the Replace call below does not fail on Nothing.
        pcMenuName = If(pcMenuName Is Nothing, String.Empty, pcMenuName)
        ' Single quotes in the menu name and user id are doubled, the SQL escape for a quote
        ' inside a string literal; for example, O'Brien becomes O''Brien. The index is numeric and
        ' is appended as it is.
        Dim lsql As String = fsGetMenuRolesList & pcMenuName.Replace("'", "''") & fsGetMenuRolesListExtendCondition & CStr(pnMenuIndex) & fsGetMenuRolesListUserCondition & Replace(CStr(gcUserId), "'", "''") & fsGetMenuRolesListOrderBy

        ' For this connection type, a random number is appended as an extra condition and the
        ' whole statement is encrypted before it runs. The trace log records the statement before
        ' and after encryption.
        If gcConnectionType = fsUserSecurityFileName Then
            gnRndNumber = CStr(Rnd())
            lsql = lsql & fsGetUserRolesListExtendCondition & gnRndNumber
            Logger.WriteLog(LogCategory.TraceLog, sFncName & lsql)
            lsql = CommonCryptoEngine.EncryptSql(lsql, "<SQL_ENCRYPTION_KEY>")
            Logger.WriteLog(LogCategory.TraceLog, sFncName & lsql)
        End If
        Dim loTable As DataTable = Nothing

        Try
            loTable = ExcuteSQLToDatableForRead(lsql, gcConnectionType)
            ' If the result is Nothing or an empty table, every role name keeps its current value.
            If Not loTable Is Nothing AndAlso loTable.Rows.Count > 0 Then
                For Each Row As Object In loTable.Rows
                    ' Role names are trimmed and upper-cased before they are compared. If several
                    ' rows carry the same role, the last row wins.
                    Dim RoleName = Row!FS_ROLENAME.ToString().ToUpper().Trim()
                    If RoleName = Roles.Add.ToString.ToUpper().Trim() Then
                        AddRoleName = Row!FS_OPERATIONNAME.ToString
                    ElseIf RoleName = Roles.Edit.ToString.ToUpper().Trim() Then
                        EditRoleName = Row!FS_OPERATIONNAME.ToString
                    ElseIf RoleName = Roles.Delete.ToString.ToUpper().Trim() Then
                        DeleteRoleName = Row!FS_OPERATIONNAME.ToString
                    ElseIf RoleName = Roles.PrintScreen.ToString.ToUpper().Trim() Then
                        PrintScreenRoleName = Row!FS_OPERATIONNAME.ToString
                    ElseIf RoleName = Roles.Excel.ToString.ToUpper().Trim() Then
                        ExcelRoleName = Row!FS_OPERATIONNAME.ToString
                    ElseIf RoleName = Roles.Export.ToString.ToUpper().Trim() Then
                        ExportRoleName = Row!FS_OPERATIONNAME.ToString
                    ElseIf RoleName = Roles.Import.ToString.ToUpper().Trim() Then
                        ImportRoleName = Row!FS_OPERATIONNAME.ToString
                    End If
                Next
            End If
        Catch ex As Exception
            ' After a failure the error is reported against moForm, and any fields already
            ' assigned from earlier rows keep those values.
            fbShowErrorInfo(ex, moForm)
        Finally
            ' Runs whether or not the query succeeded, so the table is always disposed.
            If loTable IsNot Nothing Then loTable.Dispose()
            loTable = Nothing
        End Try
    End Sub
End Class
