Partial Class frmSIPclientDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer

    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dPeriodTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dPeriodfrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ctxtBranchregion As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtUCCcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBranchname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtSIPrefno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAuthoUser As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAuthoStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFreqauncy As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grconSIPclientdet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSIPclientDet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmbSIPstatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar5 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImgSIP As DevExpress.Utils.ImageCollection
    Friend WithEvents leTriggerDate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents RepoleScripCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepoleScripName As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtTenure As DevExpress.XtraEditors.TextEdit

    Private Event DetailsNotify1 As DetailsNotify1Handler
    Private Event DetailsNotify2 As DetailsNotify2Handler
    Private Event DetailsNotify3 As DetailsNotify3Handler
    Private Event DetailsNotify4 As DetailsNotify4Handler

End Class
