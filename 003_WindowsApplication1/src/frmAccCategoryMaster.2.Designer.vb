Partial Class frmAccCategoryMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GrpSubProductDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents lblProfileCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblProfileName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grConAccCategoryMast As DevExpress.XtraGrid.GridControl
    Friend WithEvents CCATEGORYCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCATEGORYDESC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtRiskLevel As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCategoryCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents NRISKLEVEL As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DEFFECTIVEFROMDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtCategoryDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNonIndReviewPeriod As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIndReviewPeriod As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dtxtEffectivedate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents NINDREVIEWPERIOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NNONINDREVIEWPERIOD As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CINDDOCREQUIRED As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNONINDDOCREQUIRED As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents imgProfileMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents grVwAccCategoryMast As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ccboNonIndDocRequired As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents ccboIndDocRequired As DevExpress.XtraEditors.CheckedComboBoxEdit

    Private Delegate Sub StateChangedEventHandler()
    Private Event StateChanged As StateChangedEventHandler
    Private Delegate Sub DataRequestedEventHandler()
    Private Event DataRequested As DataRequestedEventHandler
    Private Delegate Sub DataCommittedEventHandler()
    Private Event DataCommitted As DataCommittedEventHandler
End Class
