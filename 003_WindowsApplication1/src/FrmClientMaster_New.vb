' Declares the form-level state of FrmClientMaster_New, a DevExpress XtraForm that implements
' IMenuDetails: lookup DataTables, Boolean flags, DevExpress repository editors, status-bar items
' and Usr-prefixed detail objects. Because the class is Partial, every part of the class shares
' these fields, and code in any part may read or set them. Reference fields start as Nothing,
' Booleans as False and numeric fields as 0 until assigned. Class-level Dim and Private fields are
' private to the form, Friend fields are visible to the whole assembly, and Public fields are
' visible to any caller. Importing the classes TORVEDOR.clsClientMaster and
' System.Windows.Forms.AxHost lets their shared members and nested types be used without
' qualification.
Imports System.Data.SqlClient
Imports CCMService
Imports CCMService.Entity
Imports System.Security.Cryptography
Imports System.ServiceModel
Imports System.Windows.Forms.AxHost
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports clientlevel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraNavBar
Imports TORVEDOR.clsClientMaster
Imports TORVEDOR
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Validations
Imports Microsoft.VisualBasic.ApplicationServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Standard Windows Forms container type for non-visual components attached to the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Private ltbmain As LDToolBar
    Friend mcscreenright As String
    Friend mcMenucode As String
    ''' <summary>
    ''' Public, so any code holding the form can read or set it; as a Double it stores whole numbers
    ''' exactly only up to 9,007,199,254,740,992, which is 2 to the 53rd.
    ''' </summary>
    Public mnpcommonclientnumber As Double
    Dim dtexchglnmap As DataTable
    Private mbFORMVALIDATE As Boolean
    ''' <summary>
    ''' The twelve BarStaticItem fields are DevExpress bar items that show fixed text or an image,
    ''' and each is Nothing until an instance is assigned.
    ''' </summary>
    Private stbarItem1 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem2 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem3 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem4 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem5 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem6 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem7 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem8 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem9 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem10 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem11 As DevExpress.XtraBars.BarStaticItem
    Private stbarItem12 As DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' Declared Double, so comparing it with an Integer such as String.Length widens the Integer
    ''' first; for example, 10 compares equal to 10.0.
    ''' </summary>
    Dim mnMobileNoLen As Double
    ''' <summary>
    ''' The array is Nothing until assigned, so reading its Length or indexing it before then throws
    ''' NullReferenceException.
    ''' </summary>
    Dim mcmobilenovalidatefirmcode As String()
    Private mnGridFocus As Integer
    Public CExchangeid As String
    Friend dtClientGrpLookup As DataTable
    Dim dsExechangeSet As DataSet
    Dim dtcm072table As DataTable
    Dim mbValidate As Boolean
    Dim mbFormLoad As Boolean
    Dim mcValidatename As String
    Friend minclientsegmentsaveobject As Boolean
    Friend minclientedulevelsaveobjectpass As Boolean
    Friend ckycappno As String
    Dim mbCltCodeAvailFlag As Boolean
    Dim mbSubbrokNameValidateFlag As Boolean
    Dim clclientmaster As TORVEDOR.clsClientMaster
    Friend CHKFORPARENTKRA As Boolean
    Friend fromkraclicklbl As Boolean
    ''' <summary>
    ''' Repository items hold DevExpress in-place editor settings that grid columns or other editors
    ''' can share; Friend lets other classes in the assembly reach them.
    ''' </summary>
    Friend repoCheckedCombo1 As RepositoryItemCheckedComboBoxEdit
    Friend repoCheckedCombo2 As RepositoryItemCheckedComboBoxEdit
    Friend repoButtonEdit1 As RepositoryItemButtonEdit
    Friend repoDateEdit4 As RepositoryItemDateEdit
    Friend mbIsClientCodeAvailable As Boolean
    Friend lcsearchclientcode As String
    Friend lnSelectedRow As Integer
    Friend lnSelectedColumn As Integer
    Friend lcSearchcdslclientcode As String
    ''' <summary>
    ''' Friend Booleans like this start as False, so any check on them reads False until some code
    ''' sets them.
    ''' </summary>
    Friend mbtransaction As Boolean
    Friend mbAccountTypeHasAdditionalId As Boolean
    Friend lcsearchnmlcode As String
    Private mnSearchRowHandle As Integer
    Private lcsearchguarclientcode As String
    Private lcsearchcdslguarclientcode As String
    Private dtClientSearch As DataTable
    Private dtGuardianSearch As DataTable
    Friend mcbankbranchvalidateFlag As Boolean
    Friend mcbranchNameValidateFlag As Boolean
    Friend lbDefaultTabVisibleBank As Boolean
    Friend lbDefaultTabVisibleTrading As Boolean
    Friend lbDefaultTabVisibleMarg As Boolean
    Dim lbDefaultTabVisibleMapin As Boolean
    Private dtBankLookup As DataTable
    Private dtBranchLookup As DataTable
    Private dtAccountTypeLookup As DataTable
    Friend lcbrokschemeflag As String
    Private mbfifsfoValidateFlag As Boolean
    Friend mnSchemeId As Integer
    Friend mcSchemeName As String
    Friend mnOldjob1 As Integer
    Friend mnOldSLBM1 As Integer
    Friend mbdelbrok As Boolean
    Friend mboptbrok As Boolean
    Friend mbfutbrok As Boolean
    Friend mbslbmbrok As Boolean
    Friend mbcurfutbrok As Boolean
    Friend mbcuroptbrok As Boolean
    Friend mbcomfutbrok As Boolean
    Friend mbcomoptbrok As Boolean
    Friend mbbrokchanged As Boolean
    Private mblFatcaValidateFlag As Boolean
    Friend mbFatcaDataChanged As Boolean
    Private mnLastNodeLevel As Integer
    Private FindResultCount As Integer
    Private mclsvalid As clsValidate
    Private mcpannoverify As String
    Private mbPersonalEmalvalidateflag As Boolean
    Private mbCorrEmalvalidateflag As Boolean
    Private mbValidatemobileno As Boolean
    Private mbValidatetaxstatus As Boolean
    Private mbClientCodenotexisting As Boolean
    Private mbValidateAadharflag As Boolean
    Friend mnBankRowIndex As Integer
    Friend mcbankname As String
    Friend mcbankbranch As String
    Friend mbbankchanged As Boolean
    ''' <summary>
    ''' The eight RepositoryItemImageComboBox fields hold combo-box editor settings in which each
    ''' item pairs a value with a display text and an optional image.
    ''' </summary>
    Friend repoImageCombo1 As RepositoryItemImageComboBox
    Friend repoImageCombo2 As RepositoryItemImageComboBox
    Friend repoImageCombo3 As RepositoryItemImageComboBox
    Friend repoImageCombo4 As RepositoryItemImageComboBox
    Friend repoImageCombo5 As RepositoryItemImageComboBox
    Friend repoImageCombo6 As RepositoryItemImageComboBox
    Friend repoImageCombo7 As RepositoryItemImageComboBox
    Friend repoImageCombo8 As RepositoryItemImageComboBox
    ''' <summary>
    ''' Typed Object, so code must cast it to a specific repository item type before using members
    ''' specific to that type, unless late binding is allowed.
    ''' </summary>
    Friend repoItemObject As Object
    Friend repoComboBox9 As RepositoryItemComboBox
    ''' <summary>
    ''' The numbered RepositoryItemGridLookUpEdit fields hold settings for lookup editors whose
    ''' dropdown is a grid, each Nothing until created.
    ''' </summary>
    Friend repoGridLookUp67 As RepositoryItemGridLookUpEdit
    Friend repoComboBox10 As RepositoryItemComboBox
    Friend repoGridLookUp68 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp69 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp70 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp71 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp72 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp73 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp74 As RepositoryItemGridLookUpEdit
    Friend repoTextEdit5 As RepositoryItemTextEdit
    Friend repoTextEdit6 As RepositoryItemTextEdit
    Friend repoTextEdit7 As RepositoryItemTextEdit
    Friend repoTextEdit8 As RepositoryItemTextEdit
    Friend repoTextEdit9 As RepositoryItemTextEdit
    Friend repoGridLookUp75 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp76 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp77 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp78 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp79 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp80 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp81 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp82 As RepositoryItemGridLookUpEdit
    Friend repoGridLookUp83 As RepositoryItemGridLookUpEdit
    Friend repoTextEdit10 As RepositoryItemTextEdit
    Friend repoTextEdit11 As RepositoryItemTextEdit
    Friend repoTextEdit12 As RepositoryItemTextEdit
    Friend repoGridLookUp84 As RepositoryItemGridLookUpEdit
    Dim mclsMasterlookup As TORVEDOR.clsMasterLookup
    ''' <summary>
    ''' These Public detail fields expose the Usr-prefixed objects to any code holding the form, and
    ''' each starts as Nothing.
    ''' </summary>
    Public loUsrGenInfo As UsrGenInfo
    Public loUsrKRADetails As UsrKRADetails
    Public loUsrFATCADet As UsrFATCADet
    Public loUsrLDDetails As UsrLDDetails
    Public loUsrCDSLDetails As UsrCDSLDetails
    Public loUsrNSDLDetails As UsrNSDLDetails
    Public loUsrNORBENODetails As UsrNORBENODet
    Public loUsrJVDetails As UsrJVDetails
    Public loUsrMultiFirm As UsrMultiFirmDet
    Public loUsrSpecDetails As UsrSpecDet
    Public loUsrStockHolding As UsrStockHolding
    Public loUsrDalveZoDet As UsrDalveZoDet
    Dim mcstockupload As Boolean
    Dim mclookupenable As Boolean
    ''' <summary>
    ''' A Long is 64-bit and holds values up to 9,223,372,036,854,775,807, well beyond the Integer
    ''' maximum of 2,147,483,647.
    ''' </summary>
    Dim lnRecordId As Long
    Dim lcDefaultExchange As String
    Dim mcleadgenerationcode As String
    ''' <summary>
    ''' These fields are typed by clientlevel.Cliole and ekyc.ekycdata and are Nothing until
    ''' assigned, so members read through them before then throw NullReferenceException.
    ''' </summary>
    Dim clclient As clientlevel.Cliole
    Dim clclientekyc As ekyc.ekycdata
End Class
