Imports DevExpress.XtraGrid.Views.Grid

Partial Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GroupControl32 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents BtnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GrConOutwardEntry As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwOutwardEntry As GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepoOutSend As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BtnOutUpdate As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LeCourierName1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl63 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents BtnPrint As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents PanelControl6 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl64 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ChkPrint As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl65 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents DtOutFromDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ButtonRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ctxtOtherReason As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl66 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LeReferenceNo As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GroupControl28 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents CmbAuditorRemarks As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents CmbteleRemarks As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl58 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl57 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl56 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl54 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ChkAuditor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkTelcaller As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents GrpConDpscheme As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtINRemark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LblRemarks As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtInSM As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtASM As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtAVP As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl60 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtInRM As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl67 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl62 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtReceivedDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbAttempt As DevExpress.XtraEditors.ComboBoxEdit
End Class
