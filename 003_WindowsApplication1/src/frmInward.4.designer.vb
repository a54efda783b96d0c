Partial Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents grvwRejectionDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grpformdetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lecourieredit As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl44 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl43 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtformnoTo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtformnofrom As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtSeriesNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl40 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl8 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents leOutDocumentType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtoutInNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl37 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leOutAccountType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtOutwardDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl12 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtOutFormcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtOutBranchCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtOutClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblOutBranchName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbloutclientcode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl10 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtOutSM As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtOutRM As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtoutstatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl20 As DevExpress.XtraEditors.GroupControl
End Class
