' Holds the state and construction of an address-change form built on a DevExpress XtraForm that
' implements IMenuDetails. Its fields start at fixed defaults for each new instance, and these
' include a toolbar, data tables and client-master and lookup helpers. The constructor builds the
' controls first and then calls InitForm.
Imports TORVEDOR
Partial Public Class frmAddressChangeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

#Region "Variables"
    Private ToolBar As LDToolBar = New LDToolBar
    Private dtAsset As DataTable = New DataTable
    Private dtLastTran As DataTable = New DataTable
    Private lc As LDcommonFunctions = New LDcommonFunctions
    Private sModuleCode As String = ""
    Private sDatesAllowed As String = ""
    Private nAccNoLimit As Integer = 0
    Private sVehicleCode As String = ""
    Private sStateCode As String = ""
    Private cPLANtype As Char = "N"c
    Private cPlanCatName As Char = "N"c
    Private bisView As Boolean = False
    Private bPLANLoaded As Boolean = False
    Private bUpAlready As Boolean = False
    Private bExpandAlready As Boolean = False
    Private withValidation As Boolean = False
    Private isAlreadyFocus As Boolean = False
    Private strTransmitDate As String = ""
    Private dtPlanType As String = ""
    Private bDateChnage As Boolean = False
    Private bExcludeBeneficiary As Boolean = False
    Private bExcludeMaturedPolicy As Boolean = False
    Private sMasterCtrl As TORVEDOR.clsClientMaster = New TORVEDOR.clsClientMaster
    Private clsML As New TORVEDOR.clsMasterLookup
#End Region

    Sub New()
        ' This is set before the controls are built, so it spans both InitializeComponent and
        ' InitForm, and nothing in this constructor resets it.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
        ' This must follow InitializeComponent so that the designer-created controls exist when
        ' InitForm runs.
        InitForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose(True), not during finalization, and
        ' the base Dispose then runs in both cases.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
