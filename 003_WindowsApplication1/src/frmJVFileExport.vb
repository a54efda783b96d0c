' Partial designer-generated half of a DevExpress XtraForm that holds the form's per-instance
' state fields, a constructor that builds the designer controls, and a Dispose override that
' releases the designer's component container.
Imports CCMService.Entity

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

    Private WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl

    Private strMachineName As String
    Private strUserid As String
    ''' <summary>
    ''' Each form instance gets its own empty tables and helper objects when it is constructed.
    ''' </summary>
    Dim dtImport As DataTable = New DataTable
    Dim ldToolbar As LDToolBar = New LDToolBar
    Private commFUnctions As LDcommonFunctions = New LDcommonFunctions
    Private blnFastPay As Boolean
    Private blnCFGeneration As Boolean
    Dim selectedCheckbox As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Public tcjvSeriescode As String
    ''' <summary>
    ''' Public flag that stays False until outside code sets it.
    ''' </summary>
    Public boolJVinccm As Boolean = False
    Dim dtMarginData As DataTable = New DataTable
    Private strlog_role As String
    Private strtabname As String
    Private strFastpay As String = String.Empty
    Private strUniquePayAccCode As String
    Private strUniqueClientCode As String
    Private strJVVoucherCode As String
    Private strClientName As String
    Private strBrSubBrCode As String
    Private strAccSubCode As String
    Private strAccountCode_ As String
    Private DblSCTaxValue As Double
    Private strTcClientName As String
    Private strUniquePayAccTc As String
    Private strUniqueClientTc As String
    Private intCellNum As Integer = 0

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it must run before any control is
    ''' used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only an explicit Dispose call releases managed components, and the Nothing check covers
        ' a form with no designer components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on every path so the form's own resources are freed.
        MyBase.Dispose(disposing)
    End Sub
End Class
