' Holds the state of a DevExpress form (a toolbar, a DataTable, add and edit flags, SQL text
' fields, six public events and three grid editors), builds its controls through
' InitializeComponent and frees its designer components on disposal. Field initializers run before
' the constructor body, so these objects exist before any control is built.
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmCommodityDetMod
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim oToolBar As New LDToolBar

    Dim ldtCommodityDetailList As New DataTable
    Dim oclsCommon As New LDcommonFunctions

    Dim sIDWant As String

    ''' <summary>
    ''' Both flags start as False, because that is the Boolean default.
    ''' </summary>
    Dim bAddStatus As Boolean
    Dim bEditStatus As Boolean

    Dim sSqlLd As String = ""
    Dim sSqlZensaTro As String = ""

    ''' <summary>
    ''' Each event's signature comes from its own delegate type.
    ''' </summary>
    Public Event CommodityEvent1 As CommodityEvent1Handler
    Public Event CommodityEvent2 As CommodityEvent2Handler
    Public Event CommodityEvent3 As CommodityEvent3Handler
    Public Event CommodityEvent4 As CommodityEvent4Handler
    Public Event CommodityEvent5 As CommodityEvent5Handler
    Public Event CommodityEvent6 As CommodityEvent6Handler

    Dim sSqlclient As String
    Dim sqlconsignor As String
    Dim sqlconsignor_Parti As String = ""
    Dim clientcode1 As String = ""
    Dim clientcct1 As String
    Dim linecode1 As String = ""

    ' ### GRID LOOKUP

    Dim dtClientName As New DataTable
    Dim iRowCount As Integer

    ''' <summary>
    ''' These editors are created when the form is constructed, but they are not yet attached to any
    ''' grid.
    ''' </summary>
    Friend grdlkpClientName As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend grdlkpCCTName As New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend cmbStatus As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' AndAlso skips the call when the designer created no container and components is Nothing.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on every call, whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub
End Class
