Partial Class frmLDBranchmaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkCommonbranch As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leCity As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leState As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtPincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem23 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SpNoOfCopies As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents LayoutControlItem22 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtAPregno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPanNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grconldsegmentinformation As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldsegmentinformation As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcolsegmentexchange As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolsegmentactivated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolsegmentflag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repocomboyn As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents grcolsegmentagreementdt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repoldagreementdt1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents grcolsegmentclosuredt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repoldsegclosuredt1 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem28 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lebranchkotak As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblbranchmastkotak As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtLocationCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtLOCCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem

    Private Event BranchEvent1 As BranchEvent1Handler
    Private Event BranchEvent2 As BranchEvent2Handler
    Private Event BranchEvent3 As BranchEvent3Handler
    Private Event BranchEvent4 As BranchEvent4Handler
    Private Event BranchEvent5 As BranchEvent5Handler
End Class
