' Declares the controls and form-level state of a DevExpress form: a grid, two date editors, a
' combo box, three buttons, a select-all check box, labels and style controllers. The constructor
' runs InitializeComponent to build them. Dispose releases the shared components container along
' with the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmEmailSending
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents imgComRptLet As DevExpress.Utils.ImageCollection
    Friend WithEvents txtStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents btnEmail As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btncriteria As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grpReportDest As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblDateTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblStyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblSendOutput As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpFromdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbldatefrom As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CboReportType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ddpTodate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl76 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkSelectAllClient As DevExpress.XtraEditors.CheckEdit

#Region "***Variable Declare***"
    Dim strInitialPath As String
    Dim blnSelectFile As Boolean
    ''' <summary>
    ''' Starts as a new, empty table when the form is constructed.
    ''' </summary>
    Dim dtCheck As New DataTable
    ''' <summary>
    ''' Typed as Object although it holds a check-edit repository item, so callers must cast it
    ''' before use.
    ''' </summary>
    Dim m_itemRepCombo As Object = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Private ObjClass As New TORVEDOR.clsUtility
#End Region

    ''' <summary>
    ''' Field initializers run before this body, so the fields above already exist when
    ''' InitializeComponent runs.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when disposing is False, and skipped when no designer component created the
        ' container.
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

End Class
