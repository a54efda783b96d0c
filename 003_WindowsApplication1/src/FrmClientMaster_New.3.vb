' Declares the per-instance state of an XtraForm that implements IMenuDetails: string settings,
' flags and counters, DevExpress in-place editors for grid cells, paired plain and mask-named
' strings, and helper objects. Creating the form runs MyBase.New, then the field initializers in
' declaration order, then a body that may assign settings on goclsDataAccess before calling
' InitializeComponent and InitializeComponentMain, so both calls see every object built here. Any
' method can read or overwrite these fields, and their values last as long as the form. Option
' Compare Text makes =, <>, <, > and Like compare strings case-insensitively in this file, so
' "abc" = "ABC" is True.
Option Compare Text

Imports System.ComponentModel
Imports System.Security.Cryptography.X509Certificates
Imports CCMService.Entity
Imports DevExpress.Data.Mask.Internal
Imports DevExpress.DataProcessing.InMemoryDataProcessor
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Mask
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Utils
Imports System.ServiceModel
Imports System.ServiceModel.Security
Imports TORVEDOR
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports CCMService
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraLayout
Imports DevExpress.Xpo
Imports clientlevel
Imports ekyc
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variable Declaration"

#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' A Dim at class level declares a Private instance field, so every form instance gets its own
    ''' copy and only code in FrmClientMaster_New can reach it. The #Disable Warning BC42105
    ''' directive above has no matching #Enable in this file, so that warning stays silenced to the
    ''' end of the file. A Function that ends without Return then yields the default of its type,
    ''' such as Nothing, 0 or False.
    ''' </summary>
    Dim mcClientcode As String = ""
    Dim gcLDconn As String = ""
    Dim gcCDSLconn As String = ""
    Dim gcNSDLconn As String = ""
    ''' <summary>
    ''' mcRole and mcOption change only by assignment; under Option Compare Text any equality test
    ''' on them ignores letter case.
    ''' </summary>
    Dim mcRole As String = ""
    Dim mcOption As String = ""
    Dim mbgridedit As Boolean = False

    '' CDSL   changes

    Dim bar22, bar23, bar24, bar25, bar26, bar27 As New DevExpress.XtraBars.BarStaticItem
    ''' <summary>
    ''' In VB, Dim a, b As New T gives every listed name its own new object. This line and the one
    ''' above therefore create twelve separate BarStaticItem instances, bar22 to bar33, during field
    ''' initialization, and each appears on screen only once it is linked into a bar.
    ''' </summary>
    Dim bar28, bar29, bar30, bar31, bar32, bar33 As New DevExpress.XtraBars.BarStaticItem

    ''' <summary>
    ''' String.Empty and "" are the same value, so the two initializer styles used across this class
    ''' are interchangeable.
    ''' </summary>
    Dim lcassigndummyrecord As String = String.Empty
    Dim lcstockdummy As String = String.Empty
    Dim mcdpfirmcode As String = ""
    ''' <summary>
    ''' The number in parentheses is the upper bound, not the length, so the array has 1293 slots,
    ''' indexed 0 to 1292, all Nothing until assigned, and index 1293 throws
    ''' IndexOutOfRangeException. An unset slot holds no string object, so calling Trim on it
    ''' throws, although VB's = operator treats Nothing and "" as equal.
    ''' </summary>
    Dim mccmbvalue(1292) As String

    ''' <summary>
    ''' These Booleans keep their values between event handlers and method calls for the life of the
    ''' form; each stays set until some method assigns it again.
    ''' </summary>
    Dim mbRowClick As Boolean = False
    Dim mlNewAddClick As Boolean = False
    Dim mcCallingFormName As String = ""
    Dim mbFlag1 As Boolean = False
    Dim mbFlag2 As Boolean = False
    Dim mbFlag3 As Boolean = False
    Dim mbFlag4 As Boolean = False
    ''' <summary>
    ''' The field is spelled checkrecieptentry, and every reference must use that exact spelling.
    ''' </summary>
    Dim checkrecieptentry As Boolean = False
#End Region

#Region "Class Object"
    ''' <summary>
    ''' One clsClientMaster object is built per form while fields initialize, before the constructor
    ''' body runs. It therefore already exists when InitializeComponent and InitializeComponentMain
    ''' execute, and every method of this form works on that same object and its state.
    ''' </summary>
    Dim goclsClientMaster As New TORVEDOR.clsClientMaster
#End Region

#Region "Global Variable"
    ''' <summary>
    ''' Unlike the Dim fields, these four strings are Public, so any code holding a reference to the
    ''' form can read or replace them at any time, whether before the form is shown or afterward. No
    ''' declaration here links them to the connection fields above, so they change only when
    ''' assigned.
    ''' </summary>
    Public tcSqlsource As String = ""
    Public tcSqluser As String = ""
    Public tcSQlpassword As String = ""
    Public tcSqlUsercredential As String = ""
    Dim mlNewClick As Boolean = False
    Dim mlAddClick As Boolean = False
#End Region

#Region "Repository Data"
    ''' <summary>
    ''' A RepositoryItem is an in-place editor definition, not a control. It takes effect in a grid
    ''' only once set as a column's ColumnEdit or returned from a CustomRowCellEdit handler. One
    ''' item can serve several columns at once, so changing a property on it changes every column
    ''' that uses it.
    ''' </summary>
    Dim repoleomaster1 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleomaster2 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleomaster3 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleomaster4 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' A RepositoryItemGridLookUpEdit shows the rows of its DataSource in a dropdown grid, writes
    ''' the chosen row's ValueMember field into the cell and displays its DisplayMember field. Until
    ''' DataSource is set, the dropdown has no rows to pick.
    ''' </summary>
    Dim repoleCategory As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' A RepositoryItemCheckedComboBoxEdit lets several items be checked at once. By default its
    ''' value is one string listing the checked items' values joined by SeparatorChar, a comma
    ''' unless changed, so checking two items stores a single string holding both rather than a
    ''' list.
    ''' </summary>
    Dim repocheckedit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    Dim repoleClasification As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleContinuity As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' With no mask configured, a RepositoryItemTextEdit accepts any text, so any numeric meaning
    ''' of the cell has to be enforced where the value is read or validated.
    ''' </summary>
    Dim repocharges As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repocorrmode As New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit
    ''' <summary>
    ''' Clearing a date editor leaves the cell without a date, so code reading the cell has to
    ''' handle Nothing or DBNull before converting to DateTime.
    ''' </summary>
    Dim repodate As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    ''' <summary>
    ''' A RepositoryItemComboBox stores the chosen or typed text itself. Unless its TextEditStyle is
    ''' DisableTextEditor, a user can enter text that is not in Items.
    ''' </summary>
    Dim repopaymode As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim repogrouptype As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repobankname As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repobankaccounttype As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleniabbs As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp1 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp2 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' A new RepositoryItemButtonEdit carries one ellipsis button by default. This field is plain
    ''' Dim rather than WithEvents, so its ButtonClick can be handled only through AddHandler, not
    ''' through a Handles clause.
    ''' </summary>
    Dim repobpenny As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''mITRaise Changes
    Friend WithEvents Repobpennydrop As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''mITRaise Changes end
    Dim Repobpennydropconfirm As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repologintype As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    Dim repoclntmasterlookup As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repocnomreltype As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox

    ''' <summary>
    ''' Friend makes the field visible to the whole assembly, and WithEvents lets methods of this
    ''' class subscribe with a Handles clause that names it. If the field is later given a new
    ''' editor object, Handles subscriptions move to the new object, while AddHandler subscriptions
    ''' stay on the old one.
    ''' </summary>
    Friend WithEvents Repoletxtpoaname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Repoletxtpoapan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Repoletxtpoamobile As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' This field is declared with Dim, unlike the WithEvents editors around it, so no Handles
    ''' clause can name it and events on it must be hooked with AddHandler.
    ''' </summary>
    Dim Repoletxtpoamobileresi As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Repoletxtpoaadd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Repoletxtpoaemailid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Repoletxtpoacommon As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents Repoletxtpoaaadhar As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    ''' <summary>
    ''' Numbered editors such as repoGridLookUp3 to repoGridLookUp9 are distinct objects whose roles
    ''' come only from the code that configures and attaches them; the number does not say which
    ''' column uses them.
    ''' </summary>
    Dim repoGridLookUp3 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp4 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp5 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp6 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp7 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp8 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp9 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' These are three separate date editors, so setting a format or range on one does not change
    ''' the others.
    ''' </summary>
    Dim repoDateEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Dim repoDateEdit2 As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Dim repoDateEdit3 As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit

    ''' <summary>
    ''' This block, down to repolensdlguarrelid, holds one editor per cell field, grouped by the
    ''' HOLDER, nom and guar parts of their names. Every field is its own object, so a setting such
    ''' as MaxLength or a mask has to be applied to each one separately.
    ''' </summary>
    Friend WithEvents repolensdlHOLDERname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERPAN As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERMAPIN As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' A RepositoryItemLookUpEdit lists DataSource rows in a simple column list rather than a full
    ''' grid view. Like the grid lookups, it stores the chosen row's ValueMember field in the cell.
    ''' </summary>
    Friend WithEvents repolensdlHOLDERPANFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlHOLDERISDCode As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlHOLDERMOBILE As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDEREMAIL As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERFATHERHUSBAND As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERNOOFAUTHSIGN As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' A RepositoryItemCheckEdit writes ValueChecked or ValueUnchecked into the cell, which are
    ''' True and False by default. If the bound column holds other values, such as strings, those
    ''' two properties must be set to match, or the box will not reflect the stored data.
    ''' </summary>
    Friend WithEvents repolensdlHOLDERAUTHORIZATION As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERCORRFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERPERMFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERSMS As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERSAMEASPERM As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERSAMEASCORR As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERADD1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERADD2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERADD3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERCITY As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERPIN As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlHOLDERDOB As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolensdlHOLDERNAMECHGRSN As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlHOLDEREMAILFAMILY As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERMOBILEFAMILY As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERSANNUALRPT As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERAADHARUIDAI As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDERNMGUAR1STHLD As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlHOLDEROTHEREMAIL As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' The name is spelled HOLDEERREASONFORUID. Any Handles clause or reference must use those
    ''' exact letters, since VB identifiers ignore case but not spelling.
    ''' </summary>
    Friend WithEvents repolensdlHOLDEERREASONFORUID As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlNOMCORRFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlNOMPERMFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlnomname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomadd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomadd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomadd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomPin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomCity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomMobile As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomPhone As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomEmail As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomPan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomrelid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomdob As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    ''' <summary>
    ''' repolensdlnomminor, repolenomminor and repoleldnomminor are three separate check editors, so
    ''' changing one's settings or handlers leaves the other two untouched.
    ''' </summary>
    Friend WithEvents repolensdlnomminor As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlincapind As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlnomRelation As New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents repolensdlNomPassportOCI As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlNompershare As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlNomDrivingLic As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomUID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlnomVID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlNMGUARCORRFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlNMGUARPERMFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolensdlguarname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguaradd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguaradd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguaradd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarPin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarCity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarMobile As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarPhone As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarEmail As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarPan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolensdlguarrelid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    ''' <summary>
    ''' This is a second set of nominee and guardian editors under the repole and repolecdsl
    ''' prefixes, and its members are separate objects from the repolensdl set above. Values and
    ''' settings on one set never carry over to the other.
    ''' </summary>
    Friend WithEvents repoleCDSlnomCORRFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleCDSLnomPERMFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomrelationship As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomresidual As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomminor As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    ''' <summary>
    ''' repolecdslincapind is a check editor, while repolenomcdslincap further down is a grid
    ''' lookup. Despite the similar names, the cells hold different value types: a Boolean pair here
    ''' and a looked-up ValueMember there.
    ''' </summary>
    Friend WithEvents repolecdslincapind As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomcountry As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomstatus As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomfname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenommname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomlname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomadd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomadd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomadd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomPin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomCity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomState As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' The PAN-named fields in this block are ButtonEdits rather than plain TextEdits, so each
    ''' carries a clickable button, one ellipsis by default. Because they are WithEvents, their
    ''' ButtonClick can be bound with Handles.
    ''' </summary>
    Friend WithEvents repolenomPan As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repolenomEmail As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomFax As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomISD As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomPhone As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomdob As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolenomsetupdate As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolenomUID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomuidverification As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomRelid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomPerShare As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomReason As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleNomPassportOCI As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleNomDrivingLic As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslnomguarCORRFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolecdslnomguarPERMFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomguarrelationship As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarresidual As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarcountry As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarstatus As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarfname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarmname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarlname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguaradd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguaradd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguaradd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarCity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarState As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPan As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    ''' <summary>
    ''' repolenomguarPan and repolenomguarPanLD are two independent ButtonEdits, so a handler bound
    ''' to one does not fire for the other.
    ''' </summary>
    Friend WithEvents repolenomguarPanLD As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repolenomguarEmail As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarFax As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarISD As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPhone As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarUID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarDOB As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolenomguaruidverification As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomguarRelid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarPerShare As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarReason As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
#End Region

#Region "variable"
    ''' <summary>
    ''' The numbered mcValue, mnValue and mbFlag fields carry no meaning in their names. Their roles
    ''' are fixed only by the methods that read and write them, so every use must be traced before
    ''' one is changed or reused.
    ''' </summary>
    Dim mcValue1 As String = ""
    Dim mnValue1 As Integer = 0
    Dim mcValue2 As String = ""
    Dim mbFlag5 As Boolean = False
    ''' <summary>
    ''' mbFlag6 is the only Boolean in these declarations that starts True, while every other flag
    ''' begins False. A test on this one therefore passes before any method has assigned it.
    ''' </summary>
    Dim mbFlag6 As Boolean = True
    Dim mcValue3 As String = ""
    Dim mnValue2 As Integer = 0
    Dim mcValue4 As String = ""
    Dim mcValue5 As String = ""
    Dim mbFlag7 As Boolean = False
    Dim mbFlag8 As Boolean = False
    Dim mbFlag9 As Boolean = False
    Dim mbFlag10 As Boolean = False
    Dim mbFlag11 As Boolean = False

    Dim mnBankAccountType As Integer = 0 ''Get BankType Id
    ''' <summary>
    ''' mbjobbrok is a different field from mbjobbbrok, which is declared lower down with one more
    ''' b. The two hold separate values, and mixing them up still compiles.
    ''' </summary>
    Dim mbjobbrok As Boolean = False

    ''Old Accounts FUL Scheme
    Dim boolchkbounce As Boolean = False
    Dim boolchkunclear As Boolean = False
    Dim boolchkrefundable As Boolean = False
    Dim boolupdatebrokonscheme As Boolean = False

    ''' <summary>
    ''' Although its name ends in flag, lcreversalbrokflag is a String. Tests on it are text
    ''' comparisons, which are case-insensitive under Option Compare Text, so a stored "a" equals
    ''' "A".
    ''' </summary>
    Dim lcreversalbrokflag As String = ""
    Dim lcleadid As String = ""
    Dim mbFlag12 As Boolean = False
    Dim mnValue3 As Integer = 0
    Dim mcValue6 As String = ""
    Dim mnValue4 As Integer = 0

    '' CDSL IDProof changes 23/11/2020
    ''For keeping old job value no change no save
    Dim mnOldjob2 As Integer = 0, mnOldjob3 As Integer = 0, mnOldjob4 As Integer = 0 ''CDSL IDProof changes 23/11/2020
    ''For keeping old Deletelog value no change no save
    Dim mnOlddel1 As Integer = 0, mnOlddel2 As Integer = 0, mnOlddel3 As Integer = 0, mnOlddel4 As Integer = 0 ''CDSL IDProof changes 23/11/2020
    ''For keeping old IDProofOption value no change no save
    Dim mnOldopt1 As Integer = 0, mnOldopt2 As Integer = 0, mnOldopt3 As Integer = 0, mnOldopt4 As Integer = 0 ''CDSL IDProof changes 23/11/2020
    ''For keeping old IDProofOption value no change no save
    Dim mnOldfut1 As Integer = 0, mnOldfut2 As Integer = 0, mnOldfut3 As Integer = 0, mnOldfut4 As Integer = 0 ''CDSL IDProof changes 23/11/2020
    Dim mnValue5 As Integer = 0

    ''' <summary>
    ''' These three fields cover indexes 2 to 4, like the mnOldjob set, whereas the del, opt and fut
    ''' sets cover indexes 1 to 4.
    ''' </summary>
    Dim mnOldSLBM2 As Integer = 0, mnOldSLBM3 As Integer = 0, mnOldSLBM4 As Integer = 0

    Dim mnFocusrow As Integer = 0
    Dim mbValidDOB As Boolean = False

    ''NSE Changes
    Dim mbjobbbrok As Boolean = False
    '' End of NSE Changes

    Dim mbHoldererNametagged As Boolean = False
    ''' <summary>
    ''' The letters H, F and S and the numbers 1 to 3 are all that tell these tagged flags apart.
    ''' Each is a separate Boolean starting False, and no declaration keeps them in step with
    ''' mbHoldererNametagged or mbNomererNametagged.
    ''' </summary>
    Dim mbCDSLNSDLHNametagged As Boolean = False
    Dim mbCDSLNSDLFNametagged As Boolean = False
    Dim mbCDSLNSDLSNametagged As Boolean = False

    Dim mbNomererNametagged As Boolean = False
    Dim mbCDSLNSDL1NOmNametagged As Boolean = False
    Dim mbCDSLNSDL2NOmNametagged As Boolean = False
    Dim mbCDSLNSDL3NOmNametagged As Boolean = False

    Dim mbCDSLNSDL1NOmguarNametagged As Boolean = False
    Dim mbCDSLNSDL2NOmguarNametagged As Boolean = False
    Dim mbCDSLNSDL3NOmguarNametagged As Boolean = False

    Dim mnValue6 As Integer = 0
    Dim mnValue7 As Integer = 0
    ''' <summary>
    ''' Like the other helper objects here, goclsValidate is created once per form during field
    ''' initialization and is shared by every method that uses it.
    ''' </summary>
    Dim goclsValidate As New clsValidate
    Dim mcValue7 As String = ""

    Dim mlchklegal As Boolean = False
    Dim mlchkbankedit As Boolean = False
    ''' <summary>
    ''' mlEditClick sits alongside mlNewClick and mlAddClick; the three Booleans persist
    ''' independently, so setting one does not clear the others.
    ''' </summary>
    Dim mlEditClick As Boolean = False
    Dim mbSegEdit As Boolean = False
    Dim mbMulEdit As Boolean = False
    Dim mbValidChecked As Boolean = False

    Dim boolstockdeldp As Boolean = False
    Dim mnValue8 As Integer = 0
    Dim mcValue8 As String = ""
    Dim mcValue9 As String = ""

    Dim mcbankcode As String = ""
    Dim mbbankreject As Boolean = False
    Dim mcbankfirmcode As String = ""

    ''' <summary>
    ''' From here down to mcthPerIdmaskaadharnumber, the strings come in pairs that differ only by
    ''' mask in the name, one pair per prefix such as ld, ldnom, ldgur, fhkra or shcorrId. Each is
    ''' an independent field, so setting one member of a pair leaves its partner at whatever value
    ''' it held before.
    ''' </summary>
    Dim mcldmaskaadharnumber As String = ""
    Dim mcldaadharnumber As String = ""
    Dim mcldnommaskaadharnumber As String = ""
    Dim mcldnomaadharnumber As String = ""
    Dim mcldgurmaskaadharnumber As String = ""
    Dim mcldguraadharnumber As String = ""
    Dim mcfhkraaadharnumber As String = ""
    Dim mcfhkramaskaadharnumber As String = ""
    Dim mcshkraaadharnumber As String = ""
    Dim mcshkramaskaadharnumber As String = ""
    Dim mcthkraaadharnumber As String = ""
    Dim mcthkramaskaadharnumber As String = ""
    Dim mcfhcorrIdaadharnumber As String = ""
    Dim mcfhcorrIdmaskaadharnumber As String = ""
    Dim mcshcorrIdaadharnumber As String = ""
    Dim mcshcorrIdmaskaadharnumber As String = ""
    Dim mcthcorrIdaadharnumber As String = ""
    Dim mcthcorrIdmaskaadharnumber As String = ""
    Dim mcfhPerIdaadharnumber As String = ""
    Dim mcfhPerIdmaskaadharnumber As String = ""
    Dim mcshPerIdaadharnumber As String = ""
    Dim mcshPerIdmaskaadharnumber As String = ""
    Dim mcthPerIdaadharnumber As String = ""
    Dim mcthPerIdmaskaadharnumber As String = ""
    ''' <summary>
    ''' An ArrayList holds items as Object, so values read back need CStr or CType before string
    ''' use. It starts empty rather than Nothing, so Count is 0 and Add works at once. mcDINUID and
    ''' mcmaskDINUID are separate lists, and index i in one lines up with index i in the other only
    ''' if both are filled in the same order.
    ''' </summary>
    Dim mcDINUID As New ArrayList
    Dim mcmaskDINUID As New ArrayList
    Dim mcDINUID1 As String = ""
    Dim mcmaskDINUID1 As String = ""
    Dim mcpoaUID As String = ""
    Dim mcmaskpoaUID As String = ""
    ''' <summary>
    ''' mcdppoaUID and mcmaskdppoaUID follow the same rules as the DINUID lists: their items are
    ''' Objects, both start empty, and nothing links the two except the order in which code adds to
    ''' them.
    ''' </summary>
    Dim mcdppoaUID As New ArrayList
    Dim mcmaskdppoaUID As New ArrayList
    Dim mcdppoaUID1 As String = ""
    Dim mcmaskdppoaUID1 As String = ""

    ''' <summary>
    ''' Private here has the same effect as Dim on the fields above; both declare instance fields
    ''' visible only inside this class.
    ''' </summary>
    Private mcotherbillnouid As String = ""
    Private mcmaskotherbillnouid As String = ""
    Private mccdslfhaadharnumber As String = ""
    Private mccdslfhmaskaadharnumber As String = ""
    Private mccdslshaadharnumber As String = ""
    Private mccdslshmaskaadharnumber As String = ""
    Private mccdslthaadharnumber As String = ""
    Private mccdslthmaskaadharnumber As String = ""
    Private mccdslguraadharnumber As String = ""
    Private mccdslgurmaskaadharnumber As String = ""
    ''' <summary>
    ''' Each of nominees 1 to 3 has a plain and a mask field for the nominee and another pair for
    ''' that nominee's guardian. That gives four strings per nominee and twelve across the three.
    ''' </summary>
    Private mccdsl1nmaadharnumber As String = ""
    Private mccdsl1nmmaskaadharnumber As String = ""
    Private mccdsl1nmguraadharnumber As String = ""
    Private mccdsl1nmgurmaskaadharnumber As String = ""
    Private mccdsl2nmaadharnumber As String = ""
    Private mccdsl2nmmaskaadharnumber As String = ""
    Private mccdsl2nmguraadharnumber As String = ""
    Private mccdsl2nmgurmaskaadharnumber As String = ""
    Private mccdsl3nmaadharnumber As String = ""
    Private mccdsl3nmmaskaadharnumber As String = ""
    Private mccdsl3nmguraadharnumber As String = ""
    Private mccdsl3nmgurmaskaadharnumber As String = ""
    '''''''''''''''''''''''''''''''''''''''''''''''''''
    Private mcnsdl1nmaadharnumber As String = ""
    ''' <summary>
    ''' The nsdl prefix has only nominee pairs 1 to 3, six strings in all, with no guardian pairs
    ''' like the cdsl set above.
    ''' </summary>
    Private mcnsdl1nmmaskaadharnumber As String = ""
    Private mcnsdl2nmaadharnumber As String = ""
    Private mcnsdl2nmmaskaadharnumber As String = ""
    Private mcnsdl3nmaadharnumber As String = ""
    Private mcnsdl3nmmaskaadharnumber As String = ""
    '''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''FATCA CHANGES NEW CDSL
    Private mcfatca1idproof1 As String = ""
    Private mcmaskfatca1idproof1 As String = ""
    ''' <summary>
    ''' This block declares 24 strings: groups 1 to 3, each with proof slots 1 to 4, and every slot
    ''' paired with a mask-named field. Group and slot numbers appear only in the names, so code has
    ''' to address each field by name rather than by index.
    ''' </summary>
    Private mcfatca1idproof2 As String = ""
    Private mcmaskfatca1idproof2 As String = ""
    Private mcfatca1idproof3 As String = ""
    Private mcmaskfatca1idproof3 As String = ""
    Private mcfatca1idproof4 As String = ""
    Private mcmaskfatca1idproof4 As String = ""
    Private mcfatca2idproof1 As String = ""
    Private mcmaskfatca2idproof1 As String = ""
    Private mcfatca2idproof2 As String = ""
    Private mcmaskfatca2idproof2 As String = ""
    Private mcfatca2idproof3 As String = ""
    Private mcmaskfatca2idproof3 As String = ""
    Private mcfatca2idproof4 As String = ""
    Private mcmaskfatca2idproof4 As String = ""
    Private mcfatca3idproof1 As String = ""
    Private mcmaskfatca3idproof1 As String = ""
    Private mcfatca3idproof2 As String = ""
    Private mcmaskfatca3idproof2 As String = ""
    Private mcfatca3idproof3 As String = ""
    Private mcmaskfatca3idproof3 As String = ""
    Private mcfatca3idproof4 As String = ""
    Private mcmaskfatca3idproof4 As String = ""
    ''' FATCA COMPLETE
    Private lnmaxamount As Long = 0, lnminamount As Long = 0
#End Region

#Region "Repository Data 2"
    ''' <summary>
    ''' A RepositoryItemImageComboBox stores the Value of the picked ImageComboBoxItem and shows its
    ''' Description. Matching respects the type of the item values, so an item whose Value is the
    ''' Integer 1 does not match a cell holding the String "1".
    ''' </summary>
    Dim repocorr As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim repoaddtype As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim repoHoldtype As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim repoDelimiter As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim repoDelete As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim repoBoolean As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim repoleaddtype As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleaddtypetelprefix As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleaddtypefaxprefix As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleaddtypemobprefix As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoleaddtypeResidence As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoImageComboBox1 As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim repoImageComboBox2 As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim repoGridLookUp10 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp11 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' Despite the buteditverify name, this is a RepositoryItemGridLookUpEdit declared WithEvents.
    ''' The cell receives the ValueMember of the row picked in its dropdown, and its events can be
    ''' handled with Handles.
    ''' </summary>
    Friend WithEvents repobuteditverify As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp12 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp13 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp14 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp15 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp16 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp17 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp18 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp19 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp20 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp21 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp22 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp23 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp24 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp25 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' repoComboBox1 to repoComboBox8 are free-text combo editors, and the Items each one offers
    ''' come only from the code that fills it.
    ''' </summary>
    Dim repoComboBox1 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim repoComboBox2 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim repoGridLookUp26 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' repoCheckEdit1 and repoCheckEdit2 are plain Dim check editors, so their events need
    ''' AddHandler.
    ''' </summary>
    Dim repoCheckEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim repoGridLookUp27 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp28 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp29 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp30 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp31 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp32 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp33 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp34 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp35 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoComboBox3 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim repoComboBox4 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim repoGridLookUp36 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp37 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoComboBox5 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim repoGridLookUp38 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp39 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp40 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp41 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoCheckEdit2 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim repoComboBox6 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim repoComboBox7 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim repoGridLookUp42 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp43 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp44 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp45 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp46 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp47 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp48 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp49 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoComboBox8 As New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Dim repoGridLookUp50 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp51 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp52 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp53 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    ''' <summary>
    ''' The repotxtkra editors in this block are WithEvents, so their events can be bound with
    ''' Handles. repoTextEdit1 and repoGridLookUp54 to repoGridLookUp56 are declared among them with
    ''' Dim and cannot be bound that way.
    ''' </summary>
    Friend WithEvents repotxtkrapan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtHUFCopan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrauid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraRelId As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repoTextEdit1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraadd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrapin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkracity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraotherstate As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repoGridLookUp54 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp55 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp56 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repotxtkradesignation As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkramobileno As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraemailid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkranameasperpan As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkraeid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrarefid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repotxtkrarefcode As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    ''Email Id changes
    Dim Repolecdslemail As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' Repolecdslemail above, along with repolecdslphone, repolecdslisd, repoletxtoccu and
    ''' repoletxtholdisd, are Dim fields rather than WithEvents, so their events can be hooked only
    ''' with AddHandler.
    ''' </summary>
    Dim repolecdslphone As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repolecdslisd As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repoletxtoccu As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repoletxtholdisd As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit

    Dim repoGridLookUp57 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp58 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp59 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp60 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp61 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp62 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp63 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp64 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoGridLookUp65 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' repoTextEdit2 to repoTextEdit4 are independent text editors, so a setting such as MaxLength
    ''' on one does not reach the others.
    ''' </summary>
    Dim repoTextEdit2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repoTextEdit3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repoTextEdit4 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repoGridLookUp66 As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit

    ''' <summary>
    ''' The repolecdslholder editors in this block are distinct objects from the repolensdlHOLDER
    ''' editors earlier. A rule applied to one set must be repeated for the other.
    ''' </summary>
    Friend WithEvents repolecdslHOLDERCORRFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolecdslHOLDERPERMFLAG As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolecdslholdercountry As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolecdslholderPanVerCode As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolecdslholderaicode As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolecdslholdertitle As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholdersuffix As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderitcircle As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderreason As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderfname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholdermname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderlname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderlfahusname As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderadd1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderadd2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderadd3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderPin As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderCity As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderState As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' repolecdslholderPan is a ButtonEdit while the neighbouring holder fields are TextEdits, so
    ''' this cell shows an editor button and raises ButtonClick.
    ''' </summary>
    Friend WithEvents repolecdslholderPan As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repolecdslholderEmail As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderDob As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolecdslholderISD As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderPhone As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolecdslholderUID As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' repocdslholderuidverification is a grid lookup, so its cell holds a ValueMember from its
    ''' DataSource. By contrast, repolenomuidverification is a check editor that writes its
    ''' ValueChecked or ValueUnchecked pair.
    ''' </summary>
    Friend WithEvents repocdslholderuidverification As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomdriving As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenompassport As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomNo As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomchperadd As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomchcorradd As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomdelete As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomsetup As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repolenompanbut As New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents repolenomcdslincap As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarNo As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repolenomguarchperadd As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomguarchcorradd As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repolenomguardelete As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleldguardob As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repoleldsameasperadd As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleldsameascoradd As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleldguarddelete As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleldnomdelete As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleldnomidproof As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repoleldnomproofnumber As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldnomprefix As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldguarprefix As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldnomtel2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldnomtel3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldguartel2 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldguartel3 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldnomvid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldguarvid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldguarsameasperadd As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleldguarsameascoradd As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleldnomrelid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repoleldguarrelid As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    ''' <summary>
    ''' repoleldnomstate and repoleldguarstate are grid lookups, whereas repolenomState and
    ''' repolenomguarState above are free-text editors. State cells therefore hold a looked-up key
    ''' in one set and typed text in the other.
    ''' </summary>
    Friend WithEvents repoleldnomstate As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repoleldguarstate As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repoleldnomdob As New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents repoleldnomrelation As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repoleldnomminor As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repoleCDSLHUFCOrelation As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
#End Region

#Region "Lookup Variable"
    ''' <summary>
    ''' goclsMasterLookup is one clsMasterLookup per form; it is built before the constructor body
    ''' and shared by every method that calls it.
    ''' </summary>
    Dim goclsMasterLookup As New TORVEDOR.clsMasterLookup
    Dim mbFlag13 As Boolean = False
    ''' <summary>
    ''' mnLongValue1 is a 64-bit Long, so it holds values above Integer.MaxValue, 2,147,483,647,
    ''' without overflow. Converting such a value to Integer throws OverflowException.
    ''' </summary>
    Dim mnLongValue1 As Long = 0
    Dim mcValue10 As String = ""
    Dim mcValue11 As String = ""
    Dim strIFSCCOde As String = ""
    ''' <summary>
    ''' Eighteen strings follow: first, middle and last name parts, marked F, M and L, for nominees
    ''' 1 to 3 and for each nominee's guardian. Each part is a separate field, so a full name exists
    ''' only where code joins the three.
    ''' </summary>
    Dim str1stNomFName As String = ""
    Dim str1stNomMName As String = ""
    Dim str1stNomLName As String = ""
    Dim str2ndNomFName As String = ""
    Dim str2ndNomMName As String = ""
    Dim str2ndNomLName As String = ""
    Dim str3rdNomFName As String = ""
    Dim str3rdNomMName As String = ""
    Dim str3rdNomLName As String = ""
    Dim str1stNomGuardFName As String = ""
    Dim str1stNomGuardMName As String = ""
    Dim str1stNomGuardLName As String = ""
    Dim str2ndNomGuardFName As String = ""
    Dim str2ndNomGuardMName As String = ""
    Dim str2ndNomGuardLName As String = ""
    Dim str3rdNomGuardFName As String = ""
    Dim str3rdNomGuardMName As String = ""
    Dim str3rdNomGuardLName As String = ""
    ''' <summary>
    ''' goclsCliole and goclsEkycData are created during field initialization. If either constructor
    ''' throws, the exception escapes New FrmClientMaster_New before InitializeComponent runs, and
    ''' the form is never built.
    ''' </summary>
    Dim goclsCliole As New clientlevel.Cliole
    Dim goclsEkycData As New ekyc.ekycdata
#End Region

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Construction runs in this order: MyBase.New builds the XtraForm, this class's field
    ''' initializers run in declaration order, the optional goclsDataAccess assignments follow, and
    ''' then InitializeComponent and InitializeComponentMain are called. An exception from any of
    ''' these steps propagates to the code that wrote New FrmClientMaster_New.
    ''' </summary>
    Public Sub New()
        ' MyBase.New must stay the first statement, since VB allows a base constructor call only
        ' there. The field initializers run right after it, before the If below.
        MyBase.New()

        ' Application.ProductName comes from the running application's assembly attributes. Trim
        ' drops surrounding whitespace, so a name made only of spaces also enters this branch,
        ' while any other name skips all six assignments and leaves goclsDataAccess as it was.
        If Application.ProductName.Trim = "" Then
            ' Indexes 0, 1 and 2 are written, so gcSQlsource must already be an indexable
            ' collection with at least three slots; otherwise this line throws and the form is not
            ' created.
            goclsDataAccess.gcSQlsource(0) = ""
            goclsDataAccess.gcSQlsource(1) = ""
            goclsDataAccess.gcSQlsource(2) = ""

            goclsDataAccess.gcAcctaXLDetails = ""

            ' Application.StartupPath is the folder of the running executable, without a trailing
            ' separator. The + operator between two Strings concatenates, so the stored value
            ' begins with that folder path.
            goclsDataAccess.gcVaultUnZipFolder = Application.StartupPath + ""
            goclsDataAccess.gcVaultSource = ""

        End If

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        InitializeComponentMain()

    End Sub
#End Region

End Class
