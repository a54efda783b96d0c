' Declares the controls and private state of a DevExpress XtraForm: status-bar items, a bank
' account-type lookup, a status combo box, remark and date editors, layout items, two validation
' providers, an image collection and a style controller. It also holds a toolbar, two DataTables,
' mode and authorization values, and flags.
Imports DevExpress.Utils
Imports Brividor.Validity.Library
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports WindowsApplication1.CCMProxy
Imports DevExpress.XtraBars

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmNachRegistrationEntry
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets event handlers in this class attach to these controls through Handles
    ''' clauses, and rebinds them whenever a field is reassigned.
    ''' </summary>
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarstatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barStaticItemfrmInwardDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarMaker As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents leBankActype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents FilteringUIContext1 As DevExpress.Utils.Filtering.FilteringUIContext
    ''' <summary>
    ''' Two providers are declared, one of the custom CCMDXValidationProvider type and one standard
    ''' DXValidationProvider.
    ''' </summary>
    Friend WithEvents DxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents DxValidationProvider2 As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents imgNachrRegEntry As DevExpress.Utils.ImageCollection
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents CboStatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem27 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblModdate As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents dModdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem

    ''' <summary>
    ''' Dim fields in a class are Private. They start as Nothing, and stay so until they are
    ''' assigned.
    ''' </summary>
    Dim atoolbar As LDToolBar
    Dim dtDatasourceBankActypeAC As DataTable
    Dim dtDatasourceClient As DataTable
    ''' <summary>
    ''' Integer fields such as this and MakerChecker start at 0.
    ''' </summary>
    Dim iListMode As Integer
    Dim LDCom As LDcommonFunctions
    Dim clsValidate As Validation.clsValidate
    Dim AuthorizationRights As String
    Dim MakerChecker As Integer
    ''' <summary>
    ''' Both Boolean flags start as False.
    ''' </summary>
    Dim blnListview As Boolean
    Dim blnFormLoaded As Boolean
    ''' <summary>
    ''' String fields start as Nothing, not as an empty string.
    ''' </summary>
    Dim strClientCode As String

End Class
