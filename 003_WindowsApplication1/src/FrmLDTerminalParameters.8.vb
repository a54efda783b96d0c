' Partial definition of a DevExpress XtraForm that releases its designer components on disposal
' and declares eight public events, from add and edit through find, browse and exit, that other
' code can handle, along with a private close flag.
Imports DevExpress.XtraGrid.Views.Grid
Imports CmEnums
Imports DevExpress.XtraReports.Parameters
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CmFindClass
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraSpellChecker
Imports DevExpress.Utils
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are disposed only on an explicit Dispose call, not during finalization, and
        ' only if the container was ever created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, including when components is Nothing, so the form's
        ' own resources are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#Region "Variables"

    '--------Events for form----------
    Public Event frmAdd As frmAddEventHandler
    Public Event frmEdit As frmEditEventHandler
    Public Event frmDelete As frmDeleteEventHandler
    Public Event frmSave As frmSaveEventHandler
    Public Event frmExcel As frmExcelEventHandler
    Public Event frmFind As frmFindEventHandler
    Public Event frmBrowse As frmBrowseEventHandler
    Public Event frmExit As frmExitEventHandler

    ''' <summary>
    ''' A Boolean field starts as False until some code assigns it.
    ''' </summary>
    Private mbFormClose As Boolean ' Form Close Properties
    '-------------Validator---------------


#End Region

End Class
