Imports System.ComponentModel
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports TORVEDOR
Imports DevExpress.CodeParser
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.Spreadsheet
Imports LdSchil


Partial Public Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These initializers run right after MyBase.New(), so the helpers and tables already exist
    ''' when InitializeComponent runs.
    ''' </summary>
    Dim clsmaster As New clsLdmasterdetails
    Private ToolBar As LDToolBar = New LDToolBar
    Private CF As New LDcommonFunctions
    Private DT_HeadDetail As New DataTable
    Private CCMTT As New CCMToolTipCtrl 'This is the CCM Tooltip control which is used to show all tooltips on buttons
    Dim dt2 As New DataTable
    Dim dtcol As New DataTable
    Private CCMTT2 As New CCMToolTipCtrl
    Dim dtRowView As New DataTable
    Dim dtGrid As New DataTable
#Region " Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        ' Raised before InitializeComponent so the wait indicator covers the time spent
        ' building the controls.
        WaitForm.Instance("", Me) = True

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose; the finalizer path skips them.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base form is disposed last, on both paths.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer

#End Region
End Class
