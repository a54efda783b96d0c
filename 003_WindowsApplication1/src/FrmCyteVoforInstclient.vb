' Declares the controls and per-instance state of a DevExpress XtraForm. The controls are a tab
' page holding a grid and its columns, four buttons, two radio groups, and check boxes alongside
' multi-select combo boxes. The private state is data tables, strings, flags and lookup editors.
' Because the controls are declared WithEvents, any Handles clause in the partial class binds to
' them automatically, and assigning a new object to one of these fields moves that event wiring to
' the new object. No field has an initializer, so each starts at its type's default until other
' code assigns it.
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Imports TORVEDOR.Common
Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend access lets any code in the same assembly reach these controls, not only the form
    ''' itself.
    ''' </summary>
    Friend WithEvents tbpgCarry As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconldcarryforwardbrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldcarryforbrokerage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcolcarryforexchange As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolcarryforbooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolcarryforbrokcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolcarryforvalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolcarryforproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolcarryforgrpcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents Broktranno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A StyleController holds shared appearance settings, so every editor that references it
    ''' changes look together when the controller is edited.
    ''' </summary>
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents rdgrpclienttype As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkEntirebranch As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents stccCheckController As DevExpress.XtraEditors.StyleController
    Friend WithEvents chkentirefamily As DevExpress.XtraEditors.CheckEdit
    ''' <summary>
    ''' A CheckedComboBoxEdit lets the user tick several items in one drop-down, unlike the
    ''' single-choice RadioGroup controls declared nearby.
    ''' </summary>
    Friend WithEvents ccbofamily As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents ccboBranch As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldclientcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkentireclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ccboclient As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblclientname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents Rdgrprecselection As DevExpress.XtraEditors.RadioGroup

    ''' <summary>
    ''' These object references, the DataTables and the strings start as Nothing, and the Integer
    ''' starts at 0, so code reading them first must allow for those values.
    ''' </summary>
    Private ldtoolbar As LDToolBar
    Private ldoraconn As LDconnection
    Private lddsaddbrok As DataTable
    Private lddsadddeliverybrok As DataTable
    Private lddsadddbrokclient As DataTable
    Private LDCommonFunction As LDcommonFunctions
    Private istrlogedinfrmcode As Integer
    Private strbrokercode As String
    Private strbrokranno As String
    Private strbrokcategorycode As String
    ''' <summary>
    ''' The seven Boolean flags start as False, so anything reading them before assignment sees
    ''' every option unset.
    ''' </summary>
    Private blnchkBranch As Boolean
    Private blnchkfamily As Boolean
    Private blnchkClient As Boolean
    Private blnchkcarryEX As Boolean
    Private blnchkTOEX As Boolean
    Private blnchkdelivery As Boolean
    Private blnchkJobbing As Boolean
    Private dtreplicateclient As DataTable
    ''' <summary>
    ''' RepositoryItemGridLookUpEdit is a DevExpress in-place editor definition. One instance can be
    ''' assigned to grid columns so their cells open a drop-down grid for picking a value.
    ''' </summary>
    Private rpobranch As RepositoryItemGridLookUpEdit
    Private rpofamily As RepositoryItemGridLookUpEdit
    Private rpousercode As RepositoryItemGridLookUpEdit
    Private rpogroupcode As RepositoryItemGridLookUpEdit
    Private rpoBrokcode As RepositoryItemGridLookUpEdit
End Class
