' Sets up the form's per-instance data tables, counter and text fields, builds the designer
' controls on construction, and releases the designer's component container on disposal.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors

Partial Public Class frmClientReTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private common As LDcommonFunctions = New LDcommonFunctions
    Private tempTableClient As DataTable = New DataTable
    Private tempTableClientEmail As DataTable = New DataTable
    Private tempTableClientAttachment As DataTable = New DataTable
    Private tempTableAttachment As DataTable = New DataTable

    Private MAILCount As Integer = 0
    Private branch_Name As String = ""
    Private attention_email As String = ""
    Private access_email As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is skipped when disposal comes from the finalizer (disposing False) or
        ' when the designer created no components, but the base disposal still runs.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
