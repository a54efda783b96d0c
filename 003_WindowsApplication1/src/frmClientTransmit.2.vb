' Keeps this form's shared state: a helper object, four empty DataTables and three transaction
' code strings that start empty. It also has the constructor that builds the designed controls and
' a Dispose override that frees the component container.
Imports TORVEDOR

Partial Public Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private common As LDcommonFunctions = New LDcommonFunctions
    Public gFranking As String = ""

    Private UDT_tblTable03_Master As New DataTable
    Private UDT_tblTable03_Detail As New DataTable
    Private UDT_tblTable03_Detail_Vuelto As New DataTable
    Private UDT_tblTable05_Detail_Vuelto As New DataTable

    Private MiCodigoTransaccion As String = ""
    Private MiCodigoTransaccionInterna As String = ""
    Private Codigo_Estado_Transaccion As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container can be Nothing when no designer components exist, so it is
        ' disposed only when present and only during explicit disposal.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
