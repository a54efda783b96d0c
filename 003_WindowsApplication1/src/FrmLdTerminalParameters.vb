' Declares only state for a partial DevExpress XtraForm class, with eight public events, helper
' objects, DataTables and flags, and no methods that read or raise them.
Imports System.Data
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmLdTerminalParameters
    Inherits DevExpress.XtraEditors.XtraForm

    'Descriptif requis par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Class-level Dim fields are Private and, lacking initializers, start as Nothing.
    ''' </summary>
    Dim ToolBarProperty As WindowsApplication1.LDToolBar
    Dim CommonFunctions As WindowsApplication1.LDcommonFunctions
    ''' <summary>
    ''' One Dim declares two separate DataTable fields, both Nothing at first.
    ''' </summary>
    Dim DtTerminalFrimNumber, DtTerminalParam As DataTable

    ''' <summary>
    ''' RaiseEvent on any of these events does nothing when no handler is attached.
    ''' </summary>
    Public Event EvnCurrentFormLoaded As EvnCurrentFormLoadedEventHandler
    Public Event EvnSaveDevTerminalFieldClick As EvnSaveDevTerminalFieldClickEventHandler
    Public Event EvnDltDevTerminalParamGValueClick As EvnDltDevTerminalParamGValueClickEventHandler
    Public Event EvnDataNavigatorClick As EvnDataNavigatorClickEventHandler
    Public Event EvnbtnCancelDevTerminalFieldClick As EvnbtnCancelDevTerminalFieldClickEventHandler
    Public Event EvnbtnNewDevTerminalFieldClick As EvnbtnNewDevTerminalFieldClickEventHandler
    Public Event EvnGrConFirmNumberDoubleClick As EvnGrConFirmNumberDoubleClickEventHandler
    Public Event EvngrLookUpConnameChanged As EvngrLookUpConnameChangedEventHandler

    Dim GLToolTipTextESH As String

    ''' <summary>
    ''' Being a Boolean, this flag starts as False.
    ''' </summary>
    Dim GLBlnIsBlankCodeChecked As Boolean
    Dim TerminalParamToolTipCtrl As WindowsApplication1.CCMToolTipCtrl
    Dim DtExchange As DataTable
    Dim DTAppearancCode As DataTable

End Class
