' Declares the per-instance field state of a DevExpress XtraForm that implements IMenuDetails:
' data tables, helper objects, mode flags, cached string and number values, and grid lookup
' editors.
Imports TORVEDOR
Imports TORVEDOR.clsMasterother
Imports TORVEDOR.clsMasterLookup
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Class-level Dim fields are Private. Until assigned, object and String fields are Nothing,
    ''' numeric fields 0 and Booleans False.
    ''' </summary>
    Dim mmenu As LDToolBar
    Dim dtbrok As DataTable
    Dim dtMembertype As DataTable
    Dim objValidate As clsValidate
    Dim CommonFun As LDcommonFunctions
    Private mtooltipCtrl As CCMToolTipCtrl
    Dim mSrhClientcode As String
    Dim msrno As Integer
    Dim mshowalert As Boolean
    Dim mvedit As Boolean
    Dim mTextChanged As String
    Dim mTextChanged1 As String
    Dim mTextChanged2 As String
    ''' <summary>
    ''' As a Char this starts as ChrW(0), not Nothing.
    ''' </summary>
    Dim mposduty As Char

    Dim mfirmcode As String
    Dim mCheckClientcode As Boolean
    Dim CallFromProcess As String
    Dim msrhclosuredt As Integer
    Dim msrhprofdpcumfileno As Integer
    Dim mCategoryNAme As String
    Dim macccode As String
    Dim msrhfirmcode As Integer
    Dim mClosureDate As String
    Dim mclsdt As String
    Dim mclsrem As String
    Dim mcactmode As String
    Dim mDsbrok As String
    Dim mFounddormant As Boolean
    Dim mFormOpenCount As Integer
    Dim mCount As Integer
    Dim mstrigifno As Integer
    Dim mduty As Double
    Dim Newflag As Boolean
    Dim editflag As Boolean
    Dim deleteflag As Boolean
    Dim mupdatecheck As Boolean
    ''' <summary>
    ''' One Dim declares both names As String.
    ''' </summary>
    Dim mstrDPNo, mstrfirmcode As String
    Dim mdpcdslstatus As String
    Dim mdpnsdlstatus As String
    Dim mldstatus As String

    ''' <summary>
    ''' RepositoryItemGridLookUpEdit is a DevExpress in-place editor that lets a grid cell pick a
    ''' value from a drop-down grid. These four stay Nothing until created.
    ''' </summary>
    Dim Rditemgrdproddt As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim rditemgrdbkgroup As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim rditemgrdbkType As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim rdditemgrdexch As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' An image combo box item pairs each stored value with a caption and an optional image.
    ''' </summary>
    Dim mrepoClosineType As RepositoryItemImageComboBox
    Dim dttype As DataTable

    Dim mbackvouchno As Integer
    Dim ccode As String
    Dim excode As String
    Dim msrno1 As Integer
    Dim msubcd As String

    ''' <summary>
    ''' This is the same class whose shared members are imported at the top of the file.
    ''' </summary>
    Dim oDpUpdate As TORVEDOR.clsMasterother
    Private oLookUp As clsMasterLookup

End Class
