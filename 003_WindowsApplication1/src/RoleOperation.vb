''' <summary>
''' Checks whether the current database user may perform an action on a form and, when not, shows a
''' denial alert through RoleMessageForm. Each action in CCMRole.Roles maps to a configurable role
''' name. UserHasRole picks that name and a message, then Checkrole queries the Oracle
''' dba_role_privs view for the user's granted roles. An empty role name means the action is
''' unrestricted, and holding DBA or ADMIN grants every action.
''' </summary>
Friend Class RoleOperation

    Implements IDisposable

    Private moCcmRole As CCMRole
    Private moAlertMsg As RoleMessageForm
    Private disposedValue As Boolean
    Public Sub New()
        moCcmRole = New CCMRole
        moAlertMsg = New RoleMessageForm
    End Sub
    ''' <summary>
    ''' Copies each role name and the owner form into the CCMRole created by New(), so the instance
    ''' does not keep the caller's object.
    ''' </summary>
    Public Sub New(ByVal RoleInfo As CCMRole)
        Me.New()
        moCcmRole.AddRoleName = RoleInfo.AddRoleName
        moCcmRole.EditRoleName = RoleInfo.EditRoleName
        moCcmRole.DeleteRoleName = RoleInfo.DeleteRoleName
        moCcmRole.ExcelRoleName = RoleInfo.ExcelRoleName
        moCcmRole.PrintScreenRoleName = RoleInfo.PrintScreenRoleName
        moCcmRole.ExportRoleName = RoleInfo.ExportRoleName
        moCcmRole.moForm = RoleInfo.moForm
    End Sub

    ''' <summary>
    ''' A value outside the listed cases leaves the role name empty, so Checkrole allows it. The
    ''' result is always a Boolean, returned as Object.
    ''' </summary>
    Public Function UserHasRole(ByVal pRoleToVerify As CCMRole.Roles) As Object
        Dim lcRole As String = String.Empty
        Dim lcMsg As String = " User not Authorised " & vbCrLf
        Select Case pRoleToVerify
            Case CCMRole.Roles.Add
                lcRole = moCcmRole.AddRoleName
                lcMsg = lcMsg & "    for Adding Data."
            Case CCMRole.Roles.Edit
                lcRole = moCcmRole.EditRoleName
                lcMsg = lcMsg & "    for Editing Data."
            Case CCMRole.Roles.Delete
                lcRole = moCcmRole.DeleteRoleName
                lcMsg = lcMsg & "    for Deleting Data."
            Case CCMRole.Roles.Excel
                lcRole = moCcmRole.ExcelRoleName
                lcMsg = lcMsg & "  for Exporting Excel."
            Case CCMRole.Roles.PrintScreen
                lcRole = moCcmRole.PrintScreenRoleName
                lcMsg = lcMsg & "  for Taking Printscreen."
            Case CCMRole.Roles.Export
                lcRole = moCcmRole.ExportRoleName
                lcMsg = lcMsg & "  for Exporting Data."
        End Select
        Return Checkrole(lcRole, lcMsg)
    End Function

    Private Function Checkrole(ByVal lcRole As String, ByVal pcMsg As String) As Boolean
        Dim dt As DataTable
        Dim lcstr As String

        If lcRole.Equals(String.Empty) Then
            Return True
        End If

        Try
            lcstr = String.Empty
            ' User id and role name are upper-cased and their single quotes doubled before going
            ' into the SQL text, and granted_role is upper-cased for the comparison. For example,
            ' user o'neil is queried as 'O''NEIL'.
            lcstr = " Select granted_role from dba_role_privs where grantee='" & UCase(gcUserId.Trim()).Replace("'", "''") & "'  and " & " upper(granted_role) in ('DBA','ADMIN','" & UCase(lcRole).Replace("'", "''") & "') "
            dt = GetDataTable(lcstr)
            If Not dt Is Nothing AndAlso dt.Rows.Count > 0 Then
                Return True
            End If
            ' Denial text is 16.2 point when the owner is a FrmCore form and 12 point for any
            ' other owner.
            If TypeOf moCcmRole.moForm Is FrmCore Then
                moAlertMsg.mnMsgFontSize = 16.2
            Else
                moAlertMsg.mnMsgFontSize = 12.0
            End If
            moAlertMsg.ShowAlert(moCcmRole.moForm, pcMsg)
            Return False
        Catch ex As Exception
            CatchOperations(ex, Nothing)
        End Try

    End Function

#Region "IDisposable Support"

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                Me.moCcmRole = Nothing
                If Not Me.moAlertMsg Is Nothing Then
                    Me.moAlertMsg.Dispose()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)

        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
