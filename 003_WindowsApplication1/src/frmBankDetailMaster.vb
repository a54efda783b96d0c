' Holds the state of a DevExpress form that implements IMenuDetails: WithEvents editors, grid
' repository editors, DataTables, lookup helper objects and six public events. It declares no
' methods, so its fields are shared by whatever code in the class reads or writes them.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraPrinting
Imports LdSchil.QRCodeLibrary
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these editors with a Handles clause, and assigning a new
    ''' instance to the field moves those handlers to it.
    ''' </summary>
    Private WithEvents ctxtCdslBoId As DevExpress.XtraEditors.TextEdit
    Private WithEvents ctxtNsdlBoId As DevExpress.XtraEditors.TextEdit
    Private WithEvents chkDefaultBankChange As DevExpress.XtraEditors.CheckEdit
    Private WithEvents chkTransmittoDP As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblnsdlpenny As DevExpress.XtraEditors.LabelControl

    ''' <summary>
    ''' Dim at class level declares private fields, visible only inside this class.
    ''' </summary>
    Dim objToolBar As LDToolBar
    Dim obendt As DataTable
    Dim obldbankdetailDA As DataTable
    Dim objValidation As clsValidate
    Dim stype As String
    Dim pnDoctyp As Integer
    Dim pbMass As Boolean
    Dim pbmassmt As Boolean
    Dim str As String
    Dim Clierecon As String
    Dim mcBankName As String
    Dim mcMode As Char
    ''' <summary>
    ''' Each event has its own delegate type, so its handlers must match that delegate's signature,
    ''' and raising an event with no subscribers does nothing.
    ''' </summary>
    Public Event BankEvent1 As BankEvent1EventHandler
    Public Event BankEvent2 As BankEvent2EventHandler
    Public Event BankEvent3 As BankEvent3EventHandler
    Public Event BankEvent4 As BankEvent4EventHandler
    Public Event BankEvent5 As BankEvent5EventHandler
    Public Event BankEvent6 As BankEvent6EventHandler
    Dim cmbcurrency1 As String
    Dim cmbcurrency2 As String
    ''' <summary>
    ''' These DevExpress repository items are in-place editors that grid columns reference through
    ''' ColumnEdit, so one instance can serve every cell of a column instead of being placed on the
    ''' form as a control.
    ''' </summary>
    Dim repleBankName As RepositoryItemLookUpEdit
    Dim repleAcType As RepositoryItemLookUpEdit
    Dim repgleMicr As RepositoryItemGridLookUpEdit
    Dim repgleIfsc As RepositoryItemGridLookUpEdit
    Dim repleProdDesc As RepositoryItemLookUpEdit
    Dim replePoaFlag As RepositoryItemLookUpEdit
    Dim repicbDefaultMode As RepositoryItemImageComboBox
    Dim repicbStatus As RepositoryItemImageComboBox
    Dim repchkSelect As RepositoryItemCheckEdit
    Dim reptxtAcNo As RepositoryItemTextEdit
    Dim reptxtBrCode As RepositoryItemTextEdit
    ''' <summary>
    ''' Friend makes this editor reachable from any code in the same assembly, unlike the private
    ''' Dim fields around it.
    ''' </summary>
    Friend repgleBankName As RepositoryItemGridLookUpEdit
    Dim repleUpiOpt As RepositoryItemLookUpEdit
    Friend repgleCity As RepositoryItemGridLookUpEdit
    Friend repgleBranch As RepositoryItemGridLookUpEdit
    Dim reptxtUpiId As RepositoryItemTextEdit
    Dim repdtPennyDate As RepositoryItemDateEdit
    Dim reptxtPennyName As RepositoryItemTextEdit
    Dim reptxtPennyFlag As RepositoryItemTextEdit
    Dim lookupgripfields As String
    Dim bankid As Integer
    Dim isUserRight As Boolean
    Dim GetRights As String
    Dim nFirmId As Integer
    Dim nSelectedRow As Integer
    Dim panno As String
    Dim firmname As String
    Dim nBankCount As Integer
    Dim rights As String
    Dim mcOldDefault As String
    Dim pbPanPopulated As Boolean
    Dim mn_rel_id As Int32
    Dim boid1 As String
    Dim nsdlboid As String
    Dim dtmf As DataTable
    Dim dtpandao As DataTable
    Friend pbicicibankchanges As Boolean
    Dim toolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A public field, so code outside the assembly can read and overwrite it.
    ''' </summary>
    Public mnpcommonclientnumber As Double
    Dim pbcloseedit As Boolean
    Dim cdslrcode As String
    Dim adminbank As Boolean
    Dim clientdetails As TORVEDOR.clsClientMaster
    Dim objmasterLookup As TORVEDOR.clsMasterLookup
    Dim objclientlevel As clientlevel.Cliole
    Dim ekycdta As ekyc.ekycdata
    Dim objOldValue As Object
    Dim objNewValue As Object
End Class
