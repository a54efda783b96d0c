' Holds the state of a DevExpress XtraForm: a toolbar, helper and validator objects, two
' DataTables, a ToolTip, grid repository editors (lookups, combo boxes, image combo boxes and a
' check edit), and three query helper objects. Every field is created when it is declared, so each
' form instance gets its own copies before the constructor body runs. The constructor sets the
' wait form for this form and then builds the components. Dispose releases the component container
' and then hands off to the base form.
Imports System.ComponentModel
Imports DevExpress.LookAndFeel
Imports DevExpress.Skins
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Designer
Imports DevExpress.XtraEditors.Drawing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils
Imports system.Data
Imports System.Data.SqlClient
Imports TORVEDOR
Imports CCMService.Entity
Imports Oracle.ManagedDataAccess.Client
Imports WindowsApplication1.frmSchedule
Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails


#Region "Variable Declaration"

    Private componentContainer As IContainer
    Dim moLdFormToolBar As New LDToolBar
    ''' <summary>
    ''' Created empty at declaration, so code that reads it before any load sees zero rows rather
    ''' than Nothing.
    ''' </summary>
    Dim mdtRecordList As New DataTable
    Dim moSelectedCourierTable As New DataTable
    Dim moLdCommonFunc As New LDcommonFunctions
    Dim moValidator As New clsValidate
    Dim mcDatedFileSuffix As String = ""
    Dim c37c39f2b9a59d7d09836d7eddb79594e As String = ""
    Dim mcFileLine As String = ""
    Dim c09be18a1b81b28a6a9d6933dc542b1b1 As Char = ChrW(0)
    Dim cf96dba36cb66f2f1f508977544d896c8 As String = ""
    ''' <summary>
    ''' Declared Friend, unlike its neighbours, so code elsewhere in the same assembly can reach
    ''' this lookup editor.
    ''' </summary>
    Friend repoSignatoryLookup As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Dim repoPoaStatusCombo As New RepositoryItemImageComboBox
    Dim c698f9921617832deabecd74731a017aa As New RepositoryItemImageComboBox
    Dim repoFinalPoaCheck As New RepositoryItemCheckEdit
    Dim repoClientNameLookup As New RepositoryItemGridLookUpEdit
    Dim repoSeverityCombo As New RepositoryItemComboBox
    Dim repoPoaProductLookup As New RepositoryItemGridLookUpEdit
    Dim c63d5d45befb36b4d8c21e6231b3036ff As New RepositoryItemComboBox
    Dim ca0e02175be6577749e473d16324366f7 As New RepositoryItemComboBox
    Dim c048172b06ef3e0d89ba70bc6df13b11a As New RepositoryItemGridLookUpEdit
    Dim caca40ddb117a3ff18c8e6325ec9f284c As New RepositoryItemGridLookUpEdit
    Dim c3a34f20ffc3f0415ae8a46dfeacdf639 As New RepositoryItemComboBox
    Dim ca833e96f1b6e3d053e8dedd7a2116e94 As New RepositoryItemGridLookUpEdit
    Dim cf1f6f256409c3ae9ec7b4f20140243cf As Integer = 0
    Dim ced5a6cc4323a803d575b33d38a6ed4ec As Boolean = False
    Dim cdff6fbbc86abf76451f5faaf49a4b903 As String = ""
    Dim c8e37fcded84921abbcd4a09626002146 As String = ""
    ''' <summary>
    ''' Starts at 0, so a restore that runs before any position is stored lands on the first
    ''' position.
    ''' </summary>
    Dim mnSavedPosition As Integer = 0
    Dim c7c68738bfbf808cbb5e47641f31fafe1 As String = ""
    Dim formToolTip As New System.Windows.Forms.ToolTip()
    Dim cd69fa98436b7868c4982720b35ae7c6a As String = ""
    Dim c05d9544e86126865edd64c4b4ca72a97 As Boolean = False
    Dim c5602fbb55cdf22304d734106bc5714e7 As Boolean = False
    Dim moModificationQueries As New clsModification

    Dim moMasterOtherQueries As New clsMasterother

    Dim moMasterLookupQueries As New clsMasterLookup

#End Region

#Region "Internal Method"

    Public Sub New()
        ' Runs before InitializeFormComponents, so the wait form for this form is set while the
        ' controls are built.
        WaitForm.Instance("", Me) = True
        InitializeFormComponents()
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only on an explicit Dispose and only if it was created; on the
        ' finalizer path, disposing is False and the container is left alone.
        If disposing AndAlso componentContainer IsNot Nothing Then
            componentContainer.Dispose()
        End If
        ' Runs on both paths, so the base form always does its own cleanup.
        MyBase.Dispose(disposing)
    End Sub


#End Region

End Class
