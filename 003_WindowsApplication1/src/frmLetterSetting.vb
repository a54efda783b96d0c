' Partial part of an XtraForm that holds a public DataTable, two flags, three in-place repository
' editors and two helper objects, with a constructor that sets WaitForm.Instance for this form
' before building controls and a Dispose override that releases the component container.
Imports System.Data.OleDb
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraCharts
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Container
Imports Microsoft.VisualBasic.ApplicationServices

Partial Public Class frmLetterSetting
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Created at declaration, so it is never Nothing, even before data is loaded.
    ''' </summary>
    Public moDataTable As DataTable = New DataTable()
    Dim mbShown As Boolean = False
    Dim mbClosing As Boolean = False
    Private PriorityCheckEditRepository As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
    Private RepositoryportletComboBox As New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit()
    Private nextreportMarketComboBox As New DevExpress.XtraEditors.Repository.RepositoryItemCheckedComboBoxEdit()

    Private objUtility As New TORVEDOR.clsUtility()
    Private objclsDetails As New TORVEDOR.clsLdmasterdetails

    Public Sub New()
        ' This runs before InitializeComponent, so it is set before any control exists.
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on explicit disposal and only if it was created; the base
        ' Dispose runs in every case.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
