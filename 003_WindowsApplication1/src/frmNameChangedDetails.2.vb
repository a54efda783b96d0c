' Holds the per-instance state of a DevExpress form: data tables, helper and service objects,
' account-name strings and status flags, all created as fields when the form is constructed. The
' constructor raises a wait indicator before building the designer controls. Dispose releases the
' designer's component container before handing off to the base form.
Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports [Framework].BusinessService
Imports WindowsApplication1.TORVEDOR
Partial Public Class frmNameChangedDetails
    Inherits DevExpress.XtraEditors.XtraForm
    Dim frmGOTToolbar As LDToolBar = New LDToolBar()  'LDToolbar
    Dim dtNote As DataTable = New DataTable()
    Dim dtInfo As DataTable = New DataTable
    Dim gcoCommon As LDcommonFunctions = New LDcommonFunctions
    Dim Validate As New clsValidate
    Dim scAppCode As String = ""
    Dim scSectionCode As String = ""
    Dim scModuleCode As String = ""
    Dim scAmemcode As Char
    Dim scAppcode_Amendment As String = ""
    Dim scSectioncode_Amendment As String = "" 'START | FOR CLIENT  ADDITION
    Dim scModuleCode_Amendment As String = "" 'END | FOR CLIENT  ADDITION
    Dim blnIsDoubleclicked As Boolean = False  'ADDED 10DECEMBER2024
    ' START ADDED 09-26-2018
    Public mnBankAccountType As Integer = 0
    Public mcmultifirm As String = ""
    Dim mnNewBankacctno As Integer = 0
    Dim msOldAccounNameOrig As String = "" 'ADDED 23DEC2021
    Dim msOldAccounNameNew As String = ""  'ADDED 23DEC2021
    Friend blnStatusFlag As Boolean = False
    Dim ttpHint As New ToolTip
    Dim msTempValue As String = ""
    Dim blnIsProcessing As Boolean = False
    ' END ADDED 09-26-2018
#Region "PRIVATE DECLARATIONS"
    ''' <summary>
    ''' Each form instance gets its own service objects, created during field initialization before
    ''' the constructor body runs.
    ''' </summary>
    Dim objModify As New TORVEDOR.clsModification()
    Dim MasterClientService As New TORVEDOR.clsClientMaster()
    Dim MasterLookUpService As New TORVEDOR.clsMasterLookup()
#End Region

    Public Sub New()
        ' Set before InitializeComponent, so the indicator is already showing while the controls
        ' are built.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components is Nothing when the designer added no components, so the check skips
        ' disposing a container that does not exist.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
