' Declares the state of a DevExpress XtraForm: a toolbar and a common-function helper, four
' DataTables, grid repository editors, edit and new mode flags, and strings for pending changes,
' plus nine toolbar events the form can raise. The constructor sets WaitForm.Instance for this
' form before InitializeComponent builds the designer controls, and Dispose releases the
' designer's component container before the base form.
Imports DevExpress.XtraEditors.Repository

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFormInventory
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose, and only if the designer created
        ' one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths, so the inherited form's resources are released whether or not a
        ' container existed.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim p_toolBar As LDToolBar = New LDToolBar

    ''' <summary>
    ''' Every table starts empty when the form is constructed, with no columns or rows.
    ''' </summary>
    Dim p_dtblinvinware As DataTable = New DataTable
    Dim p_dtblinvinwaredetails As DataTable = New DataTable
    Dim p_dtblinwaremaster As DataTable = New DataTable
    Dim p_dtblinwaredetails As DataTable = New DataTable


    Dim p_Comm As LDcommonFunctions = New LDcommonFunctions
    Dim p_strSelect As String
    Dim p_intCurrRow As Integer
    Dim p_blnEditMode As Boolean
    Dim p_blnNewMode As Boolean
    Dim p_MaxAmount As String = ""
    Dim p_cellname As String = ""
    Dim p_Colname As String = ""
    Dim p_ActExtra As Char = ""

    Public Event ToolbarNew As ToolbarNewEventHandler
    Public Event ToolbarEdit As ToolbarEditEventHandler
    Public Event ToolbarDelete As ToolbarDeleteEventHandler
    Public Event ToolbarSave As ToolbarSaveEventHandler
    Public Event ToolbarCancel As ToolbarCancelEventHandler
    Public Event ToolbarFind As ToolbarFindEventHandler
    Public Event ToolbarPrint As ToolbarPrintEventHandler
    Public Event ToolbarRefresh As ToolbarRefreshEventHandler
    Public Event ToolbarExit As ToolbarExitEventHandler

    ''' <summary>
    ''' Each form instance gets its own editor objects, and the two check-edit fields are separate
    ''' instances.
    ''' </summary>
    Dim cmbrepositoryitemlookupedit As RepositoryItemLookUpEdit = New RepositoryItemLookUpEdit
    Dim txtrepositoryitemtextedit As RepositoryItemTextEdit = New RepositoryItemTextEdit
    Dim chkrepositoryitemcheckedit As RepositoryItemCheckEdit = New RepositoryItemCheckEdit
    Dim chkrepositoryitemcheckedits As RepositoryItemCheckEdit = New RepositoryItemCheckEdit
    Dim ntxtrepositoryitemtextedit As RepositoryItemTextEdit = New RepositoryItemTextEdit

    Dim gblnClosing As Boolean = False
    Dim p_intrec As Integer = 0
    Private p_blnuodatachanged As Boolean

    Dim p_stradd As String
    Dim p_strdel As String = ""
    Dim p_strupd As String = ""
    Dim p_intmaxinvnwno As Integer = 0
    Dim p_strPrevDSTRRSNO As String = ""

    Dim p_clsMasterCompanySetting As TORVEDOR.clsMasterClientsetting = New TORVEDOR.clsMasterClientsetting
    Dim p_clsmasterlookup As TORVEDOR.clsMasterLookup = New TORVEDOR.clsMasterLookup

    Public Sub New()
        ' This is set before InitializeComponent, so it is already in place while the designer
        ' controls are being created.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

End Class
