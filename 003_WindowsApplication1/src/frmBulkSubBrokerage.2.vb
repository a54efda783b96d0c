' Declares the shared state of a DevExpress form: connection, toolbar and helper objects, data
' tables, row-kind flags, a file dialog and a check-box editor. A constructor builds the designer
' controls, and a Dispose override releases them.
Imports WindowsApplication1.CRMClass
Imports WindowsApplication1.LDcommonFunctions.BulkSubBrokerImport

Imports DevExpress.XtraSpreadsheet

Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer

#Region "Local Variables"
    ''' <summary>
    ''' Connection Handle
    ''' </summary>
    ''' <remarks></remarks>
    Dim LDConn As New LDconnection
    Dim LDTB As New LDToolBar
    Dim LDDT As New DataTable
    Dim LDCmnFn As New LDcommonFunctions
#End Region

    ''' <summary>
    ''' These tables start out empty rather than Nothing, so code can read them before they are
    ''' filled.
    ''' </summary>
    Private FileDT As New DataTable
    Private LineDT As New DataTable
    Private BrokerageDT As New DataTable
    Private RankConfigDT As New DataTable
    Private RankDT As New DataTable

    Private ISFutureRow As Boolean = False
    Private ISUpfrontRow As Boolean = False
    Private ISTrailRow As Boolean = False
    Private ISOTRow As Boolean = False
    Private ISAdvanceFeeRow As Boolean = False

    Private LDTbr As LDToolBar = Nothing
    Private CCMToolTipCtrl As CCMToolTipCtrl = Nothing
    Private fileDlg As New OpenFileDialog
    Private Group As String = String.Empty

    Private GridEditRepositoryItemCheckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private CheckValidRateGroup_ClientList As String = ""
    Private FinacialObjectiveGroup_State As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on explicit disposal and only if any exist; the base class
        ' is disposed either way.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
