Partial Public Class frmEKYCVerification
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
        InitializeVerificationForm()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)

    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Shared oCCMcon As New clientlevel.Cliole
    Public Shared oLdcon As New clientlevel.Cliole
    Public Shared strzoomformclose As String = ""
    Public Shared lorejectiondetail As New DataTable
    Public Shared tcSqlsource As String = ""
    Public Shared tcSqluser As String = ""
    Public Shared tcSQlpassword As String = ""


    Private mstimer As New Timer
    Dim cefkycdata As New newekyc.newekycdata
    Dim cenewekycdetailgiven As Boolean = False
    Dim cedocdetail As New DataTable
    Dim ceekycrecord As New TORVEDOR.clsEkycdetails
    Private ceborrowerdt As New DataTable
    Private ceekycdataloaddt As New DataTable
    Dim ceekycrecordmastercount As Integer = 0
    Dim ceBDtaken As Integer = 0

    Private keyinbdget As Boolean = False
    Private ceisadvocateload As Boolean = False
    Private ceisteleloadingblankloadrecord As Boolean = False
    Private ceisbulkradioselect As Boolean = False
    Private cestatecode As String = String.Empty
    Private ceselcttoherid As String = String.Empty
    Dim ceL_concorrect As String = ""
    Dim ceT_concorrect As String = ""
    Dim ceOT_concorrect As String = ""
    Dim ce_AutoReversal As String = ""
    Dim cecalltobeneficiary As Boolean = False
    Dim ceautoallocate As Boolean = False
    Dim cetimenotselect As Boolean = False
End Class
