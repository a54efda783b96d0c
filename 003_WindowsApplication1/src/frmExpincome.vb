Imports TORVEDOR
Imports DevExpress.Spreadsheet
Imports DevExpress.Spreadsheet.Export
Imports DevExpress.XtraEditors
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors.Repository

Partial Public Class frmExpincome
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, never from the finalizer,
        ' and the container stays Nothing when the designer added no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs in every case so the base form still frees its window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim formstatus As String = String.Empty
    Dim sidChk As Boolean = False

    Dim oToolBar As LDToolBar = Nothing
    Dim oValidate As clsValidate = Nothing
    Dim oTooltip As CCMToolTipCtrl = Nothing
    Dim gRejectionDetail As RejectionDetailList = Nothing

    Dim ofile As New System.Windows.Forms.OpenFileDialog
    Dim FileToUpload As String = String.Empty
    Dim objclsldmasterdetails As New clsLdmasterdetails
    Dim gClsExpenseIncome As New clsImportExport
    Public modispose As Boolean = False
    Dim FinanceYear As Integer = 0
    Dim cPLKey As String = ""
    Dim cBSKey As String = ""
    Dim cBESKey As String = ""
    Dim CProductCodeKey As String = ""
    Dim cUniqueCodeKey As String = ""
End Class
