' Holds the state of a DevExpress form: a set of Boolean flags that all start False, customer and
' lead identifiers, DataTables for KYC, account and document data, step and record counters, and
' connection and data objects. The constructor builds the designer controls before
' InitializeControls runs. Dispose releases the designer's component container and then hands off
' to the base form.
Imports System.ServiceModel
Imports DevExpress.Pdf
Imports CCMService.Entity
Imports System.IO.Compression
Imports System.Security.Cryptography
Imports System.Text
Imports newekyc

Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports DevExpress.XtraSplashScreen
Imports DevExpress.XtraEditors
Imports ImgeditLibCtl
Imports newekyc.libFetchData

Imports System.ComponentModel


Partial Public Class frmREKYCdetails : Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Dim bTwentyOneDigitLeadLoan As Boolean = False
    Dim bRCTagging As Boolean = False
    Dim bRCDisPoints As Boolean = False
    Dim bRCConsent As Boolean = False
    Dim bRCBlockingPeriod As Boolean = False
    Dim bRCDisSkipbtn As Boolean = False
    Dim bRCPanVerification As Boolean = False
    Dim bRCSkipAddress As Boolean = False
    Dim bLMSModification As Boolean = False
    Dim bFTBoncategory As Boolean = False
    Dim bNomineeagemismatch As Boolean = False
    Dim bIFMSconnection As Boolean = False
    Dim bIFMSlmsconnection As Boolean = False
    Dim bCibilDispoints As Boolean = False
    Dim bCBoDMandatory As Boolean = False
    Dim bCNameBySMS As Boolean = False
    Dim bCNameByEmail As Boolean = False
    Dim bMasterdistrictCcmEnabled As Boolean = False
    Dim bFillErrorFields As Boolean = False
    Dim bAddressMandCcmValue As Boolean = False
    Dim bDisabledChangeLoanCenter As Boolean = False
    Dim bValidateCibilMandatory As Boolean = False
    Dim bLMSforCCMFieldWise As Boolean = False
    Dim bIFMSinLMSDatafetch As Boolean = False
    Dim bFTBonCCMdatafetch As Boolean = False
    Dim bvalidateCCMValue As Boolean = False
    Dim bRCPanDOBMandatory As Boolean = False
    Dim sCurrentId As String = String.Empty
    Dim sCurrentName As String = String.Empty


    Dim dtDetails As New DataTable
    Dim iRecordCount As Integer = 0
    Dim bIsLoaded As Boolean = False
    Dim sbMessage As New System.Text.StringBuilder()
    Dim sCustomerId As String = String.Empty
    Dim sLeadId As String = String.Empty
    ''' <summary>
    ''' This is a field initializer, so the lookup runs once per form instance during construction,
    ''' before InitializeComponent.
    ''' </summary>
    Dim sConfigValue As String = ThreadHelper.GetValueBasedOnColumn(970285)
    Dim sFirstValue As String = ""
    Dim sSecondValue As String = ""
    Dim sThirdValue As String = ""
    Dim dtKycData As New DataTable
    Dim dtAccountData As New DataTable
    Dim dtDocumentData As New DataTable

    Dim iRowIndex As Integer = 0

    Dim bIsModified As Boolean = False
    Public loccmclsconn As New TORVEDOR.clsconnection
    ''' <summary>
    ''' Because this is Shared, one instance is created when the class is first used, and every open
    ''' form reuses it.
    ''' </summary>
    Public Shared oCCMcon As New clientlevel.Cliole
    Dim oNewEkycData As New newekycdata
    ''' <summary>
    ''' The button is created here rather than by the designer, and WithEvents lets Handles clauses
    ''' bind to its events.
    ''' </summary>
    Private WithEvents cmdvalidate As New DevExpress.XtraEditors.SimpleButton

    Dim iCurrentStep As Integer = 0
    Dim iTotalSteps As Integer = 0

    Public m_clsRekycdetails As New TORVEDOR.clsRekycdetails

    Public Sub New()
        InitializeComponent()
        ' This runs after InitializeComponent, so the designer-created controls already exist when
        ' it is called.
        InitializeControls()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, not when the call comes
        ' from finalization.
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
