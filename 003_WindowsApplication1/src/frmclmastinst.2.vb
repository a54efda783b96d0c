' Declares the state of a DevExpress XtraForm: grid repository editors, an empty data table,
' helper objects and flags, all created as fields when the form is built and kept for its
' lifetime. The constructor runs the designer setup, and Dispose releases the designer's component
' container before handing off to the base form.
Imports DevExpress.Utils
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports TORVEDOR
Imports System.ServiceModel
Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim repositoryItemsystem As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
    ''' <summary>
    ''' A repository item is an editor template that several grid columns can share, so changing one
    ''' of these changes every column that uses it.
    ''' </summary>
    Dim repositoryItemyesno As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
    Dim repositoryItemvipfam As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
    ''' <summary>
    ''' Typed as Object, so its check-edit members need a cast, or late binding when Option Strict
    ''' is off.
    ''' </summary>
    Dim repositoryItemcheckedit As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Dim dtblclosereasontbl As System.Data.DataTable = New System.Data.DataTable()
    Dim ldToolbar As LDToolBar = New LDToolBar()
    Dim ld As LDcommonFunctions = New LDcommonFunctions()
    Dim RibbonRow As Integer = 0
    Dim validate As clsValidate = New clsValidate()
    Dim returnrow As Integer = 0
    Dim repositoryItemGridLookUpaccountmaster As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Dim repositoryItemGridLookUpprogressionmaster As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Dim repositoryItemGridLookUpproduct As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
    Dim repositoryItemComboBoxintroducedby As DevExpress.XtraEditors.Repository.RepositoryItemComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
    ''' <summary>
    ''' Friend makes these two editors reachable from the whole assembly, while the Dim fields stay
    ''' private to the class.
    ''' </summary>
    Friend RepositoryItemImageComboBox_ptype As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
    Friend repositoryItemclienttype As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()

    Dim trnglobal As Boolean = False
    Dim clbln As Boolean = False
    Dim blnflag As Boolean = False
    Dim keyvalue As String = ""
    Dim processlock As Boolean = False
    Dim blnlock As Boolean = False
    Dim lockcodeinstvalue As Integer = 0
    Dim objmasteroth As TORVEDOR.clsMasterother = New TORVEDOR.clsMasterother()
    Dim objutil As TORVEDOR.clsUtility = New TORVEDOR.clsUtility()
    Dim objMasterlookup As TORVEDOR.clsMasterLookup = New TORVEDOR.clsMasterLookup()
    Dim objLdmasterDetails As TORVEDOR.clsLdmasterdetails = New TORVEDOR.clsLdmasterdetails()

    ''' <summary>
    ''' VB runs the field initializers before this body, so the editors above already exist when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is disposed only on an explicit Dispose, not from the
        ' finalizer, and only if the designer created one.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path.
        MyBase.Dispose(disposing)
    End Sub

End Class
