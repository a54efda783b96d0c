Imports LDToolbar
Imports System.Threading
Imports System.Data.SqlClient
Imports CCMToolTip
Imports CCMTooltipScreen
Imports TORVEDOR
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmRgrBulkimpdata
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handler may update controls
    ''' directly.
    ''' </summary>

    Dim StrOutFile As String = ""
    Dim StrCashout As String = ""
    Dim NewTmpFile As String = ""
    Dim blnImporting As Boolean
    Dim dtMainFile As DataSet
    Dim LdToobar As LDToolBar
    Dim dtTmp As DataTable
    Dim gcon As LDconnection
    Dim LdCommon As LDcommonFunctions = New LDcommonFunctions
    Dim temppath As String = ""
    Dim Tmpcashoutrefno As String = ""
    Dim Tmpcashdesprecno As String = ""
    Dim serverPath As String
    Dim Tmprefno As String
    Dim desPath As String
    Dim strReconcileRefno As String
    Dim bankCode As Long
    Dim culcode As String = ""
    Dim Tmpchequeno_Last As String
    Dim lotrefNo As String
    Dim arrImportList As ArrayList

    ''' <summary>
    ''' Code run on these threads must not touch controls directly; label, grid and chart updates
    ''' have to be marshalled back to the UI thread.
    ''' </summary>
    Dim ThrdCostCenterImport As System.Threading.Thread
    Dim ThrdCostCenterExport As System.Threading.Thread
    Dim blnStop As Boolean
    Dim dtErrMsg As DataTable
    Dim ObjClsTooltip As CCMToolTipCtrl
    ''' <summary>
    ''' Inline initializers run before the constructor body, so these objects already exist when
    ''' InitializeComponent and initScreenSetting run.
    ''' </summary>
    Dim validation As clsValidate = New clsValidate
    Dim objImportExport As clsImportExport = New clsImportExport
    Dim objClsLdMasterdetails As clsLdmasterdetails = New clsLdmasterdetails
#Disable Warning CA2214 ' Do not call overridable methods in constructors
#Disable Warning BC42016 ' Conversion from 'Boolean' to 'Long' is not allowed.
    Public Sub New()
#Enable Warning BC42016 ' Conversion from 'Boolean' to 'Long' is not allowed.
#Enable Warning CA2214 ' Do not call overridable methods in constructors

        ' Set visible before InitializeComponent so it is up while the controls are built; nothing
        ' placed above InitializeComponent may use the form's controls, which are still Nothing
        ' there.
        WaitForm.Instance.Visible = True
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must stay after InitializeComponent: any control it uses only exists once that call has
        ' run.
        initScreenSetting()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False the call comes from the finalizer, where managed objects must
        ' not be touched. components is Nothing when the designer created no component needing
        ' disposal.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on both paths, including when disposing is False, so the form's
        ' window handle and child controls are released.
        MyBase.Dispose(disposing)
    End Sub
End Class
