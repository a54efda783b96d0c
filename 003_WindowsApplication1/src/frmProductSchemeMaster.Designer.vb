Partial Public Class frmProductSchemeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Dim repitextedit1 As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim repichkedit1 As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit

    Dim Strprdcode As String = ""
    Dim strprdname As String = ""
    Dim strcode As String = ""
    Dim strgstpercent As String = ""
    Dim strproductgr As String = ""
    Dim stradvdutypercent As String = ""
    Dim straduty As String = ""
    Dim stradvcess As String = ""
    Dim stradvexcise As String = ""
    Dim indproductid As Integer = 0

    Dim objtoolbar1 As New LDToolBar
    Dim dt2 As New DataTable
    Dim dtprdlist As New DataTable
    Dim objldcom As New LDcommonFunctions
    Dim objldmas As New TORVEDOR.clsLdmasterdetails

End Class
