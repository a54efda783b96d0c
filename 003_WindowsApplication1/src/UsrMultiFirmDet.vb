' Declares the members of a DevExpress user control: grid columns, in-place repository editors,
' two tab pages, panels holding grid controls and their views, a lookup editor with its label, and
' a style controller, followed by a few private state fields. The class is marked
' DesignerGenerated and holds no methods, so it only declares fields. Every control field is
' declared Friend WithEvents, which lets methods of the class handle their events through Handles
' clauses and lets code in the same assembly reach them directly. None of the fields gets a value
' at declaration, so each is Nothing, or 0 for the Integer, until assigned.
Imports TORVEDOR.clsUserRights
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraPrinting
Imports CCMService
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A grid column is bound to data by its FieldName and placed by its VisibleIndex, so neither
    ''' the field name nor the order of these declarations tells which data a column shows or where
    ''' it appears.
    ''' </summary>
    Friend WithEvents GridColumn332 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn333 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' Repository items are in-place editor templates: a column uses one through its ColumnEdit
    ''' property, and one item may serve several columns, so changing its properties changes every
    ''' column that uses it.
    ''' </summary>
    Friend WithEvents RepositoryItemComboBox2 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridColumn334 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn335 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn336 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn337 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A text-edit repository item can carry a mask, a maximum length or display formatting, and
    ''' these apply to every cell edited through it.
    ''' </summary>
    Friend WithEvents repomfbranchcode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn301 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repomffamilycode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn338 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repomfdealercode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn339 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn340 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn341 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn342 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn343 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn344 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemctxtcdslbackofffreezreason As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn345 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn346 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn347 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn348 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn349 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn302 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn319 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repotxtldspan As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn321 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A combo box repository item offers a list of values, but with its default text edit style
    ''' the user can still type a value that is not in the list, so code reading the cell should not
    ''' assume a listed value.
    ''' </summary>
    Friend WithEvents cmbspaninton As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents GridColumn322 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn356 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn359 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn363 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn365 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn366 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn367 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn368 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn369 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn370 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn371 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn372 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn373 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn374 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn375 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn376 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn377 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn378 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn386 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repomfspancharge As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn387 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repomfcurrdealcode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn401 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn400 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn388 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn389 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox3 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    ''' <summary>
    ''' A date-edit repository item edits cell values as dates through a calendar dropdown, so the
    ''' bound field must accept a date value.
    ''' </summary>
    Friend WithEvents RepositoryItemDateEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    ''' <summary>
    ''' An XtraTabPage sits in the TabPages collection of an XtraTabControl and shows its child
    ''' controls only while it is the selected page.
    ''' </summary>
    Friend WithEvents XtraTbMultifirmSubBrok As DevExpress.XtraTab.XtraTabPage
    ''' <summary>
    ''' A PanelControl groups child controls so they can be docked, shown or hidden together.
    ''' </summary>
    Friend WithEvents pnlldmfsubbrk1and2 As DevExpress.XtraEditors.PanelControl
    ''' <summary>
    ''' A GridControl shows data through a view such as a GridView; the columns belong to the view,
    ''' while the control's DataSource supplies the rows.
    ''' </summary>
    Friend WithEvents grconmfSubbrk1and2 As DevExpress.XtraGrid.GridControl
    ''' <summary>
    ''' Row and cell events such as value changes and focused-row changes are raised by the view,
    ''' not by the GridControl, so handlers attach to view fields like this one.
    ''' </summary>
    Friend WithEvents grVwMFSubbrk1and2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn213 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn214 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn215 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn216 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn217 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn218 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn219 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn220 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn221 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn222 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn223 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn224 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A spin-edit repository item edits numbers with up and down buttons; when its MinValue and
    ''' MaxValue are both 0 it imposes no range limit on the entered value.
    ''' </summary>
    Friend WithEvents RepoLdMFspneditBrok2 As DevExpress.XtraEditors.Repository.RepositoryItemSpinEdit
    Friend WithEvents GridColumn225 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn226 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn227 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn228 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn229 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn230 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn231 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColFirm As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A second panel with its own grid and view; its columns are separate from those of the first
    ''' grid, so a change to one grid's columns leaves the other unchanged.
    ''' </summary>
    Friend WithEvents pnlldmfsubbrk3and4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grconMFSubbrk3and4 As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwMFSubbrk3and4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn232 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn233 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repomfsubcode1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn234 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn235 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn236 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn237 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn238 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn239 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn240 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn241 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn242 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn243 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn244 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn245 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn246 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn247 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn248 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn249 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn250 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn255 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colFirmNumber As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A second tab page; its grid and view declared next have their own column set.
    ''' </summary>
    Friend WithEvents XtraTbUserDefine As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconMFUserDefine As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwMFUserDefine As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn297 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn298 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn299 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn300 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn304 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn402 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn26 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn27 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn29 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn30 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn31 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn32 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn33 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn34 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents lblcoptofupi As DevExpress.XtraEditors.LabelControl
    ''' <summary>
    ''' A LookUpEdit shows rows from its DataSource in a dropdown, displays the DisplayMember and
    ''' stores the ValueMember in EditValue, so code that needs the selected key should read
    ''' EditValue rather than Text.
    ''' </summary>
    Friend WithEvents leMFOptofUPI As DevExpress.XtraEditors.LookUpEdit
    ''' <summary>
    ''' A StyleController holds appearance and border settings shared by every editor whose
    ''' StyleController property points to it, so editing it restyles all of those editors at once.
    ''' </summary>
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents GridColumn35 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn36 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn37 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn38 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents SLBMType1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn40 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn41 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn42 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn39 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn43 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn45 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn49 As DevExpress.XtraGrid.Columns.GridColumn
    ''' <summary>
    ''' A button-edit repository item raises ButtonClick when one of its buttons is pressed, and
    ''' cell-level button actions are handled through that event.
    ''' </summary>
    Friend WithEvents Repobpennydrop As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents Repoldmfslbmsegment As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn53 As DevExpress.XtraGrid.Columns.GridColumn

    ''' <summary>
    ''' Dim at class level declares a Private field; no object is created here, so it stays Nothing
    ''' until assigned and its members can be called only after that.
    ''' </summary>
    Dim validate As clsValidate

    ''' <summary>
    ''' Private Integer field that holds 0 until code assigns it.
    ''' </summary>
    Dim mfadditionalbankclickid As Integer

    ''' <summary>
    ''' Private String field that is Nothing until assigned; VB string functions such as Len treat
    ''' Nothing as an empty string, but calling an instance method on it throws a
    ''' NullReferenceException.
    ''' </summary>
    Private MyMultiFirmDetLayoutTabName As String

    ''' <summary>
    ''' Neither this field nor the next is created at declaration; each is Nothing until assigned
    ''' and must be set before any member is used.
    ''' </summary>
    Dim cliole As clientlevel.Cliole
    Dim clsmaster As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' Private field with no initializer, so it is Nothing until assigned and any member access
    ''' before that throws a NullReferenceException.
    ''' </summary>
    Dim eKYCdata As ekyc.ekycdata

End Class
