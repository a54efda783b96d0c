' Holds the role codes that gate the add, edit, delete, Excel, print-screen, export and import
' actions for one form or menu. The codes either come straight from a chain of constructors, where
' each longer overload calls the shorter one and then fills its extra fields, or are looked up in
' the roles lookup table by menu name or index through AssignRoleNames. Any role that is not
' supplied or found stays an empty string. The form object is kept so that lookup errors can be
' reported against it. Option Compare Text makes string comparisons in this file case-insensitive.
Option Compare Text

Public Class CCMRole

    ''' <summary>
    ''' The values rise in steps of 5 from 5 to 35, and nothing in this class reads them.
    ''' </summary>
    Public Enum Roles
        Add = 5
        Edit = 10
        Delete = 15
        Excel = 20
        PrintScreen = 25
        Export = 30
        Import = 35
    End Enum

    'Members
    Public AddRoleName As String = String.Empty
    Public EditRoleName As String = String.Empty
    Public DeleteRoleName As String = String.Empty
    Public ExcelRoleName As String = String.Empty
    Public PrintScreenRoleName As String = String.Empty
    Public ExportRoleName As String = String.Empty
    Public ImportRoleName As String = String.Empty
    ''' <summary>
    ''' This is the form handed to CatchOperations when the role lookup throws.
    ''' </summary>
    Public moForm As Object = Nothing

    Public Sub New()
        'blank constructor
    End Sub

    Public Sub New( _
        ByVal pcAddRoleName As String, _
        ByVal pcEditRoleName As String, _
        ByVal pcDeleteRoleName As String, _
        ByVal pcForm As Object _
        )
        AddRoleName = pcAddRoleName
        EditRoleName = pcEditRoleName
        DeleteRoleName = pcDeleteRoleName
        moForm = pcForm
    End Sub
    Public Sub New( _
        ByVal pcAddRoleName As String, _
        ByVal pcEditRoleName As String, _
        ByVal pcDeleteRoleName As String, _
        ByVal pcExcelRoleName As String, _
        ByVal pcPrintScreenRoleName As String, _
        ByVal pcForm As Object _
        )
        ' Reuses the four-argument overload, so the Export and Import names keep their empty
        ' defaults.
        Me.New(pcAddRoleName, pcEditRoleName, pcDeleteRoleName, pcForm)
        ExcelRoleName = pcExcelRoleName
        PrintScreenRoleName = pcPrintScreenRoleName
    End Sub
    Public Sub New( _
        ByVal pcAddRoleName As String, _
        ByVal pcEditRoleName As String, _
        ByVal pcDeleteRoleName As String, _
        ByVal pcExcelRoleName As String, _
        ByVal pcPrintScreenRoleName As String, _
        ByVal pcExportRoleName As String, _
        ByVal pcImportRoleName As String, _
        ByVal pcForm As Object _
        )
        ' The chain runs through both shorter overloads before the export and import names are set
        ' here.
        Me.New(pcAddRoleName, pcEditRoleName, pcDeleteRoleName, pcExcelRoleName, pcPrintScreenRoleName, pcForm)
        ExportRoleName = pcExportRoleName
        ImportRoleName = pcImportRoleName
    End Sub

    Sub New(ByVal pnMenuIndex As Integer, ByVal pcForm As Object)
        ' The form is stored before the lookup, so an exception inside AssignRoleNames can still
        ' be reported against it.
        moForm = pcForm
        ' Passing Nothing for the name leaves it empty, so only the menu index can match a menu
        ' row.
        AssignRoleNames(Nothing, pnMenuIndex)
    End Sub

    Sub New(ByVal pcMenuName As String, ByVal pcForm As Object)
        moForm = pcForm
        ' The menu index defaults to 0 here.
        AssignRoleNames(pcMenuName)
    End Sub
    Private Sub AssignRoleNames(Optional ByVal pcMenuName As String = Nothing, Optional ByVal pnMenuIndex As Integer = 0)
        ' Converting Nothing to an empty string keeps the concatenated SQL text well formed.
        If pcMenuName Is Nothing Then pcMenuName = String.Empty

        ' Here I gonna get all the rolenames for my current module from the tblcmroleslookup table
        Dim lcSql As String = "select nroleindex       as ""RoleIndex"", " & _
                              "       crolecode        as ""RoleCode"", " & _
                              "       croledescription as ""RoleDesc"", " & _
                              "       nmenuindex       as ""MenuIndex"", " & _
                              "       croletype        as ""RoleType"" " & _
                              "  from tblcmroleslookup " & _
                              " where nmenuindex in " & _
                              "       (select nmenuindex " & _
                              "          from tblmenu " & _
                              "         where upper(trim(ccontrolname)) = upper('" & Replace(pcMenuName, "'", "''") & "') " & _
                              "            or nmenuindex = " & pnMenuIndex & _
                              "           and upper(trim(coperator)) = upper(trim('" & Replace(gcUserId, "'", "''") & "'))) "

        ' Declared outside Try so that Finally can dispose of it.
        Dim loTbl As DataTable = Nothing

        Try

            loTbl = GetDataTable(lcSql)

            If Not loTbl Is Nothing Then
                If loTbl.Rows.Count > 0 Then
                    ' Rows are applied in order, so if two rows share a role type, the later row's
                    ' code wins. Role types not listed below are ignored.
                    For Each row In loTbl.Rows
                        ' For example, a RoleType of " mod " trims and uppercases to "MOD", so
                        ' that row's RoleCode goes to EditRoleName.
                        Select Case row("RoleType").ToString().ToUpper().Trim()
                            Case "ADD"
                                ' Assign the roleName
                                AddRoleName = row("RoleCode").ToString()
                            Case "MOD"
                                EditRoleName = row("RoleCode").ToString()
                            Case "DEL"
                                DeleteRoleName = row("RoleCode").ToString()
                            Case "PRNSCR"
                                PrintScreenRoleName = row("RoleCode").ToString()
                            Case "EXCEL"
                                ExcelRoleName = row("RoleCode").ToString()
                            Case "EXPORT"
                                ExportRoleName = row("RoleCode").ToString()
                            Case "IMPORT"
                                ImportRoleName = row("RoleCode").ToString()
                        End Select
                    Next
                End If
            End If

        Catch ex As Exception
            ' The error goes to CatchOperations instead of being rethrown, and any names already
            ' assigned are kept.
            CatchOperations(ex, moForm)
        Finally
            ' This runs whether or not the query or the loop failed.
            If loTbl IsNot Nothing Then loTbl.Dispose()
            loTbl = Nothing
        End Try


    End Sub


End Class
