' Holds the form-level state of a DevExpress XtraForm that implements IMenuDetails: eight public
' menu action events, plus private helper objects, DataTables, strings and flags that the class's
' methods share.
Imports CCMService.Entity
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views
Imports LDBilling
Imports ZENSATRO
Imports TORVEDOR
Imports TORVEDOR.ClientLevel
Imports DevExpress.Utils.Menu


Imports TORVEDOR.Entity.Environment
Imports Microsoft.Office.Interop

Imports TORVEDOR.Service
Imports TORVEDOR.Service.V1

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim m_Ldmasterdetails As TORVEDOR.clsLdmasterdetails
    Dim _LdToolBar As LDToolBar
    Dim c_getcommonFunction As LDcommonFunctions
    ''' <summary>
    ''' Each DataTable field starts as Nothing, so anything that reads it must run after it has been
    ''' assigned.
    ''' </summary>
    Dim _dtProClEntity As DataTable
    Dim _dtEx_Code As DataTable

    ''' <summary>
    ''' Each of the eight events has its own delegate type, so subscribers attach to each action
    ''' separately rather than through one shared handler.
    ''' </summary>
    Public Event MenuAction1 As MenuAction1EventHandler
    Public Event MenuAction2 As MenuAction2EventHandler
    Public Event MenuAction3 As MenuAction3EventHandler
    Public Event MenuAction4 As MenuAction4EventHandler
    Public Event MenuAction5 As MenuAction5EventHandler
    Public Event MenuAction6 As MenuAction6EventHandler
    Public Event MenuAction7 As MenuAction7EventHandler
    Public Event MenuAction8 As MenuAction8EventHandler

    Dim _strTerminalCode As String
    ''' <summary>
    ''' Starts as False, the Boolean default, until set.
    ''' </summary>
    Dim _blnIsLoaded As Boolean
    Dim _ToolTip As CCMToolTipCtrl
    Dim _dtTerminalParameter As DataTable
    Dim _dtFirmNumber As DataTable
    ''' <summary>
    ''' Starts at 0, the Integer default, which is also a valid first row index.
    ''' </summary>
    Dim _intRowIndex As Integer
    ''' <summary>
    ''' Both strings start as Nothing until assigned.
    ''' </summary>
    Dim _strQuery As String
    Dim _strMessage As String

End Class
