' One portion of a DevExpress form class: it releases designer components on disposal, declares
' layout and editor controls, and declares private menu-action events and form-level state fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmLdBackOfficeTerminal
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit dispose; during finalization,
        ' disposing is false and other objects may already be collected.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own resources are released even when
        ' there are no components.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    ''' <summary>
    ''' WithEvents lets methods of this class bind to these controls' events through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtBlankCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem

    ''' <summary>
    ''' Being Private, these events can only be raised and handled inside this class.
    ''' </summary>
    Private Event frmAdd As frmAddEventHandler
    Private Event frmEdit As frmEditEventHandler
    Private Event frmDelete As frmDeleteEventHandler
    Private Event frmSave As frmSaveEventHandler
    Private Event frmExcel As frmExcelEventHandler
    Private Event frmFind As frmFindEventHandler
    Private Event frmBrowse As frmBrowseEventHandler
    Private Event frmExit As frmExitEventHandler
    Private mbFormClose As Boolean
    Dim mncount As Integer
    Dim moFirm As String
    Dim lcDeleteRow As String
End Class
