' Decides whether the current user may perform one of six actions on a form, and shows an alert
' when the answer is no. The constructor copies the six role names and the owning form from a
' CCMRole into a private CCMRole. Check_Role_Access maps the requested action to its role name and
' a localized denial message. Cls_CheckAccess_Onrolename then runs a query for a matching row,
' encrypting it first on one connection type. A denial is shown through a RoleMessageForm owned by
' this object and released by Dispose.
Option Compare Text
Imports WindowsApplication1
Namespace Global.A
Friend Class CCMRoleMaster : Implements IDisposable

    Dim mCC As New CCMRole
    Private olMsgFrm As New RoleMessageForm

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Only the six role names and moForm are taken from pCCMRole; any other member of mCC keeps
    ''' its default value.
    ''' </summary>
    Public Sub New(ByVal pCCMRole As CCMRole)
        Me.New()
        mCC.AddRoleName = pCCMRole.AddRoleName
        mCC.EditRoleName = pCCMRole.EditRoleName
        mCC.DeleteRoleName = pCCMRole.DeleteRoleName
        mCC.ExcelRoleName = pCCMRole.ExcelRoleName
        mCC.PrintScreenRoleName = pCCMRole.PrintScreenRoleName
        mCC.ExportRoleName = pCCMRole.ExportRoleName
        mCC.moForm = pCCMRole.moForm
    End Sub
    ''' <summary>
    ''' A value outside the six cases leaves lcRoleName empty, which the check treats as allowed.
    ''' The message starts with a shared prefix and each case appends its action-specific text.
    ''' </summary>
    Public Function Check_Role_Access(ByVal penmRoles As CCMRole.Roles)
        Dim lcRoleName As String = String.Empty
        Dim lcMsg As String = mLng.Read_Lng(1129005)
        Select Case penmRoles
            Case CCMRole.Roles.Add
                lcRoleName = mCC.AddRoleName
                lcMsg &= mLng.Read_Lng(1129052)
            Case CCMRole.Roles.Edit
                lcRoleName = mCC.EditRoleName
                lcMsg &= mLng.Read_Lng(1129093)
            Case CCMRole.Roles.Delete
                lcRoleName = mCC.DeleteRoleName
                lcMsg &= mLng.Read_Lng(1129136)
            Case CCMRole.Roles.Excel
                lcRoleName = mCC.ExcelRoleName
                lcMsg &= mLng.Read_Lng(1129181)
            Case CCMRole.Roles.PrintScreen
                lcRoleName = mCC.PrintScreenRoleName
                lcMsg &= mLng.Read_Lng(1129226)
            Case CCMRole.Roles.Export
                lcRoleName = mCC.ExportRoleName
                lcMsg &= mLng.Read_Lng(1129277)
        End Select

        Return Cls_CheckAccess_Onrolename(lcRoleName, lcMsg)
    End Function
    Private Function Cls_CheckAccess_Onrolename(ByVal pcRoleName As String, ByVal pcMsg As String) As Boolean
        ' An empty role name grants access at once, with no query and no alert.
        If pcRoleName.Equals(String.Empty) Then Return True
        Dim lcsql As String = String.Empty
        Dim ldt As DataTable

        Try
            ' The user name is trimmed and both it and the role name are upper-cased before being
            ' placed between fixed text fragments.
            lcsql = mLng.Read_Lng(1129320) & UCase(m.cUser.Trim) & mLng.Read_Lng(1129433) & UCase(pcRoleName) & mLng.Read_Lng(811026)
            ' Option Compare Text makes this comparison case-insensitive. Only on this connection
            ' type does the query get a random suffix, kept in m.cRnd, and get encrypted before it
            ' is run. Both the plain and the encrypted text go to the debug log.
            If (m.conType = mLng.Read_Lng(38015)) Then
                m.cRnd = Rnd()
                lcsql += mLng.Read_Lng(38018) & m.cRnd
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, mLng.Read_Lng(38023) & lcsql)
                lcsql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcsql, mLng.Read_Lng(38056))
                CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, mLng.Read_Lng(38089) & lcsql)
            End If
            ldt = m.Read_SQL(lcsql, m.conType)
            ' Any returned row grants access; a Nothing table or zero rows falls through to the
            ' denial alert.
            If Not ldt Is Nothing AndAlso ldt.Rows.Count > 0 Then
                Return True
            End If
            ' FrmCore owners get a larger message font; RoleMessageForm reads the size when it
            ' builds the alert's message label.
            If TypeOf (mCC.moForm) Is FrmCore Then
                olMsgFrm.mnMsgFontSize = 16.2
            Else
                olMsgFrm.mnMsgFontSize = 12
            End If

            olMsgFrm.ShowAlert(mCC.moForm, pcMsg)
            Return False
        Catch ex As Exception
            m.Write_Err(ex, Nothing)
            Return False
        End Try
    End Function

#Region " IDisposable Support "
    ' To detect redundant calls

    Private disposedValue As Boolean

    ' IDisposable
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' The guard makes a second Dispose do nothing. mCC is only dropped, while the message form
        ' is disposed.
        If Not Me.disposedValue Then
            If disposing Then
                mCC = Nothing
                If olMsgFrm IsNot Nothing Then olMsgFrm.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
End Namespace
