' Holds the field declarations, constructor and disposal logic of a DevExpress XtraForm. Helper
' objects, an empty DataTable and a set of integer and string fields are created per form instance
' by field initializers, before the constructor body runs. A large group of in-place grid editor
' items is declared WithEvents so Handles clauses can bind to their events. The constructor sets a
' WaitForm property for this form first and only then builds the controls through
' InitializeComponent. Dispose releases the components container, when one exists, before handing
' off to the base form.
Imports DevExpress.XtraEditors.Repository
Imports Oracle.ManagedDataAccess.Client
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.ComponentModel

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Stays Nothing unless something assigns it, which is why Dispose tests it before calling
    ''' Dispose on it.
    ''' </summary>
    Private components As IContainer
    ''' <summary>
    ''' Field initializers such as these New expressions run after the base XtraForm constructor and
    ''' before any statement in Sub New, so these helpers already exist when WaitForm and
    ''' InitializeComponent run.
    ''' </summary>
    Dim ToolBar1 As New LDToolBar
    Dim objCommon As New LDcommonFunctions
    ''' <summary>
    ''' Starts with no columns and no rows, so any code reading it before it is filled sees an empty
    ''' table rather than Nothing.
    ''' </summary>
    Dim dtStaffAllocation As New DataTable
    Dim objValidate As New clsValidate
    ''' <summary>
    ''' Zero is the starting value and stays until something assigns a different identifier.
    ''' </summary>
    Dim intNomineeId As Integer = 0
    ''' <summary>
    ''' These string fields start as empty strings rather than Nothing, so Length, Trim or
    ''' comparison calls on them do not throw a null reference before a real value is stored.
    ''' </summary>
    Dim strClientAccNo As String = ""
    Dim strTransMode As String = ""
    Dim strMobileNo As String = ""
    Dim strEmailId As String = ""
    Dim strPanNo As String = ""
    Dim strDpcode As String = String.Empty
    Dim strNomPanNo As String = String.Empty
    Dim strIsNomSame As String = String.Empty
    Dim strRegLevel As String = String.Empty
    Dim strRegDPCode As String = String.Empty
    Dim strHolderBo As String = String.Empty
    Dim strCmbCode As String = String.Empty
    Dim strClientCode As String = String.Empty
    Dim strAadharNo As String = String.Empty
    Dim strValidDrivingLic As String = String.Empty
    Dim strPassportNo As String = String.Empty
    Dim strValidPassport As String = String.Empty
    Dim strPackagePan As String = String.Empty
    Dim strPackageAadhar As String = String.Empty
    Dim strPackageNRI As String = String.Empty
    Dim strOldData As String = String.Empty
    ''' <summary>
    ''' Each form instance gets its own helper objects, so state held inside them is not shared
    ''' between two open copies of this form.
    ''' </summary>
    Dim objClientMaster As New clsClientMaster
    Dim objMaster As New clsMasterLookup

    ''' <summary>
    ''' Repository items are in-place editors that grid columns can use as their cell editors.
    ''' WithEvents lets Handles clauses attach to them, and assigning a new object to one of these
    ''' fields moves those handlers to the new object automatically. Text edits, grid lookups, check
    ''' boxes, date edits and button edits are all created here at construction.
    ''' </summary>
    Friend WithEvents repolenomrelationship As New RepositoryItemTextEdit
    Friend WithEvents repolenomresidual As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomminor As New RepositoryItemCheckEdit
    Friend WithEvents repolenomcountry As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomstatus As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomfname As New RepositoryItemTextEdit
    Friend WithEvents repolenommname As New RepositoryItemTextEdit
    Friend WithEvents repolenomlname As New RepositoryItemTextEdit
    Friend WithEvents repolenomadd1 As New RepositoryItemTextEdit
    Friend WithEvents repolenomadd2 As New RepositoryItemTextEdit
    Friend WithEvents repolenomadd3 As New RepositoryItemTextEdit
    Friend WithEvents repolenomPin As New RepositoryItemTextEdit
    Friend WithEvents repolenomCity As New RepositoryItemTextEdit
    Friend WithEvents repolenomState As New RepositoryItemTextEdit
    Friend WithEvents repolenomPan As New RepositoryItemTextEdit
    Friend WithEvents repolenomEmail As New RepositoryItemTextEdit
    Friend WithEvents repolenomFax As New RepositoryItemTextEdit
    Friend WithEvents repolenomISD As New RepositoryItemTextEdit
    Friend WithEvents repolenomPhone As New RepositoryItemTextEdit
    Friend WithEvents repolenomUID As New RepositoryItemTextEdit
    Friend WithEvents repolenomuidverification As New RepositoryItemCheckEdit
    Friend WithEvents repolenomRelid As New RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomPerShare As New RepositoryItemTextEdit
    Friend WithEvents repolenomReason As New RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomdriving As New RepositoryItemTextEdit
    Friend WithEvents repolenompassport As New RepositoryItemTextEdit
    Friend WithEvents repolenomNo As New RepositoryItemTextEdit
    Friend WithEvents repolenomdob As New RepositoryItemDateEdit
    Friend WithEvents repolenomchperadd As New RepositoryItemCheckEdit
    Friend WithEvents repolenomchcorradd As New RepositoryItemCheckEdit
    Friend WithEvents repolenomdelete As New RepositoryItemCheckEdit
    Friend WithEvents repolenomsetup As New RepositoryItemDateEdit
    Friend WithEvents repolenompanbut As New RepositoryItemButtonEdit
    Friend WithEvents repolenomcdslincap As New RepositoryItemGridLookUpEdit
    ''' <summary>
    ''' This block mirrors the nom editors above with guar in their names, using the same editor
    ''' types for matching fields. One difference is that the Pan editor here is a button edit
    ''' rather than a text edit.
    ''' </summary>
    Friend WithEvents repolenomguarrelationship As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarresidual As New RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarcountry As New RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarstatus As New RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarfname As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarmname As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarlname As New RepositoryItemTextEdit
    Friend WithEvents repolenomguaradd1 As New RepositoryItemTextEdit
    Friend WithEvents repolenomguaradd2 As New RepositoryItemTextEdit
    Friend WithEvents repolenomguaradd3 As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarPin As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarCity As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarState As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarPan As New RepositoryItemButtonEdit
    Friend WithEvents repolenomguarEmail As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarFax As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarISD As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarPhone As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarUID As New RepositoryItemTextEdit
    Friend WithEvents repolenomguaruidverification As New RepositoryItemCheckEdit
    Friend WithEvents repolenomguarRelid As New RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarPerShare As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarReason As New RepositoryItemGridLookUpEdit
    Friend WithEvents repolenomguarNo As New RepositoryItemTextEdit
    Friend WithEvents repolenomguarchperadd As New RepositoryItemCheckEdit
    Friend WithEvents repolenomguarchcorradd As New RepositoryItemCheckEdit
    Friend WithEvents repolenomguardelete As New RepositoryItemCheckEdit
    ''' <summary>
    ''' Check and date editors whose names carry the nsdl prefix, kept as separate instances from
    ''' the ones above. Because they are separate, changing properties on one set, such as its
    ''' format or read-only state, does not affect the other.
    ''' </summary>
    Friend WithEvents repolensdlnomchperadd As New RepositoryItemCheckEdit
    Friend WithEvents repolensdlnomchcorradd As New RepositoryItemCheckEdit
    Friend WithEvents repolensdlnomdelete As New RepositoryItemCheckEdit
    Friend WithEvents repolensdlnomminor As New RepositoryItemCheckEdit
    Friend WithEvents repoleNSDLnomdob As New RepositoryItemDateEdit
    Friend WithEvents repolensdlguarchperadd As New RepositoryItemCheckEdit
    Friend WithEvents repolensdlguarchcorradd As New RepositoryItemCheckEdit
    Friend WithEvents repolensdlguardelete As New RepositoryItemCheckEdit
    Friend WithEvents repoleNSDLguardob As New RepositoryItemDateEdit
    ''' <summary>
    ''' Editors whose names carry the ld prefix. They include grid lookups for id proof, relation
    ''' and state, text edits for prefix, tel2, tel3 and vid, and a button edit.
    ''' </summary>
    Friend WithEvents repoleldguardob As New RepositoryItemDateEdit
    Friend WithEvents repoleldsameasperadd As New RepositoryItemCheckEdit
    Friend WithEvents repoleldsameascoradd As New RepositoryItemCheckEdit
    Friend WithEvents repoleldguarddelete As New RepositoryItemCheckEdit
    Friend WithEvents repoleldnomdelete As New RepositoryItemCheckEdit
    Friend WithEvents repoleldnomidproof As New RepositoryItemGridLookUpEdit
    Friend WithEvents repoleldnomproofnumber As New RepositoryItemTextEdit
    Friend WithEvents repoleldnomprefix As New RepositoryItemTextEdit
    Friend WithEvents repoleldguarprefix As New RepositoryItemTextEdit
    Friend WithEvents repoleldnomtel2 As New RepositoryItemTextEdit
    Friend WithEvents repoleldnomtel3 As New RepositoryItemTextEdit
    Friend WithEvents repoleldguartel2 As New RepositoryItemTextEdit
    Friend WithEvents repoleldguartel3 As New RepositoryItemTextEdit
    Friend WithEvents repoleldnomvid As New RepositoryItemTextEdit
    Friend WithEvents repoleldguarvid As New RepositoryItemTextEdit
    Friend WithEvents repoleldguarsameasperadd As New RepositoryItemCheckEdit
    Friend WithEvents repoleldguarsameascoradd As New RepositoryItemCheckEdit
    Friend WithEvents repoleldnomrelid As New RepositoryItemTextEdit
    Friend WithEvents repoleldguarrelid As New RepositoryItemTextEdit
    Friend WithEvents repoleldnomstate As New RepositoryItemGridLookUpEdit
    Friend WithEvents repoleldguarstate As New RepositoryItemGridLookUpEdit
    Friend WithEvents repoleldnomdob As New RepositoryItemDateEdit
    Friend WithEvents repoleldnomrelation As New RepositoryItemGridLookUpEdit
    Friend WithEvents repoleldnomminor As New RepositoryItemCheckEdit
    Friend WithEvents repolecdslincap As New RepositoryItemGridLookUpEdit
    Friend WithEvents repolensdlincap As New RepositoryItemGridLookUpEdit
    Friend WithEvents repoleldnompanbut As New RepositoryItemButtonEdit

    ''' <summary>
    ''' Integer flag or counter that starts at 0 for every new form instance.
    ''' </summary>
    Dim intCancelCDSL As Integer = 0

    ''' <summary>
    ''' Parameterless constructor used by the designer and by callers that create the form with New.
    ''' </summary>
    Public Sub New()
        ' Assigns True to the parameterised Instance property for this form before any control
        ' exists, so whatever it shows or records is in place while InitializeComponent builds the
        ' controls.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The debugger attribute makes the debugger step over this method and treat it as non-user
    ''' code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call and not when a finalizer runs.
        ' Managed objects such as the container are touched only in that case.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs whether or not disposing is True, so the base form always gets to release its own
        ' resources, including its window handle.
        MyBase.Dispose(disposing)
    End Sub

End Class
