' Forwards the toolbar operation interface to the form's own handlers: save, add, browse, delete,
' edit and find call their matching On methods, while Excel, refresh and exit do nothing, and a
' role object names the add, edit and delete permissions.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports WindowsApplication1.Utility
Imports CCMService.Authentication

Partial Public Class frmLDBankMaster
    Inherits FrmLdBase
    Implements IZensatroOperation
    Implements IOperationRole

    Private Sub frmSave() Implements IZensatroOperation.frmSave
        OnSave()
    End Sub

    Private Sub frmAdd() Implements IZensatroOperation.frmAdd
        OnAdd()
    End Sub

    Private Sub frmBrowse() Implements IZensatroOperation.frmBrowse
        OnBrowse()
    End Sub

    Private Sub frmDelete() Implements IZensatroOperation.frmDelete
        OnDelete()
    End Sub

    Private Sub frmEdit() Implements IZensatroOperation.frmEdit
        OnEdit()
    End Sub

    Private Sub frmFind() Implements IZensatroOperation.frmFind
        OnFind()
    End Sub

    ''' <summary>
    ''' Left empty, so Excel export, refresh and exit requests sent through the interface have no
    ''' effect from this form.
    ''' </summary>
    Private Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub

    Private Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    Private Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

#Region "角色"
    ''' <summary>
    ''' Builds a new CCMRole on every call from three fixed names, in add, edit, delete order,
    ''' together with this form.
    ''' </summary>
    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole
        Return New CCMRole("LDBankmasteradd", "LDBankmasteredit", "LDBankmasterdel", Me)
    End Function
#End Region
End Class
