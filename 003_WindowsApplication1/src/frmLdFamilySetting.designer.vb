Partial Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private ToolBar As LDToolBar = New LDToolBar
    Private dtDocument As DataTable = New DataTable
    Private Functions As LDcommonFunctions = New LDcommonFunctions
    Private dtLdFamilyDetail As DataTable = New DataTable
    Dim Insertmode As Boolean = False
    Dim result As Boolean = False
    Dim ISAdd As Boolean = False
    Dim ISEdit As Boolean = False
    Dim ISNew As Boolean = False

    Dim Utility As New TORVEDOR.clsUtility
    Dim cls As New TORVEDOR.clsLdmasterdetails


End Class
