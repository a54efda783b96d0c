' Routes the save and find commands of the shared operations interface to this form's SaveData and
' FindData routines, and builds a role object that names three function codes for the form.
' Callers can drive the form through these two interfaces without using its own methods. Refresh,
' exit and export requests run no code here.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPdfViewer.Commands
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraScheduler.Native
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports DevExpress.XtraVerticalGrid.Events
Imports TORVEDOR.Utils
Imports TORVEDOR.Utils.Common
Partial Public Class frmDisplayCarrybrok
    Inherits FrmLdBase

    Implements IZensatroOperation, IOperationRole

#Region "SystemLeftMenu"

    ''' <summary>
    ''' 保存，抽象方法的实现
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub frmSave() Implements IZensatroOperation.frmSave
        ' Passes no arguments, so SaveData does all the work and handles any outcome.
        SaveData()
    End Sub

    ''' <summary>
    ''' 查询，抽象方法的实现
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub frmFind() Implements IZensatroOperation.frmFind
        FindData()
    End Sub

    ''' <summary>
    ''' 刷新，抽象方法的实现
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub frmRefresh() Implements IZensatroOperation.frmRefresh

    End Sub

    ''' <summary>
    ''' 退出，抽象方法的实现
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub frmExit() Implements IZensatroOperation.frmExit

    End Sub

    ''' <summary>
    ''' 导出，抽象方法的实现
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub frmExcel() Implements IZensatroOperation.frmExcel

    End Sub
#End Region

#Region "RoleGrant"

    Public Function GetOperationRole() As CCMRole Implements IOperationRole.GetOperationRole

        ' The save, search and execute codes are passed in that order, together with this form
        ' instance.
        Return New CCMRole(ccmFun.Carrybrok_Save, ccmFun.Carrybrok_SearchInfo, ccmFun.Carrybrok_Execute, Me)

    End Function

#End Region
End Class
