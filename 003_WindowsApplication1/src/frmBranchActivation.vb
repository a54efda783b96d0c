' Declares the designer-side part of a DevExpress form: grid views and columns, select-all check
' boxes, login type and user fields, an extra permissions tab, and form-level working fields. The
' constructor builds the controls, makes the shared wait form visible, lets pending messages run,
' and then calls Form_Load, so loading happens before the form is shown. Dispose releases the
' designer's component container.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports TORVEDOR

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents Repochkldfirm As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents cfirmnumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents chkSelectAllBrok As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkselectAllProfile As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkselectallBranch As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblUserCreated As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtUserCreatedAS As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbllogintype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboLoginType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents tbpagOther As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConOtherPermit As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwOherPermit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn

    Dim dtbranch As New DataTable
    Dim cm As LDcommonFunctions = New LDcommonFunctions()
    Dim strAddress As String
    Dim blBoolCheck As Boolean = False
    Dim rImgcb As New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Dim scmdFormAccess As String
    Dim clsMasterothers As New clsMasterother
    Dim clsmasterdetls As New clsLdmasterdetails

    Sub New()
        ' This call is required for the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        WaitForm.Instance.Visible = True
        ' Processing pending messages here gives the wait form a chance to paint before Form_Load
        ' runs on the same thread.
        My.Application.DoEvents()
        ' Must stay after InitializeComponent, because the controls are only created there.
        Form_Load()

    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' When disposing is False, as when called from a finalizer, the components container is
        ' left alone.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub
End Class
