Partial Class frmexpdata
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents pcMain As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblDpcode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ledpcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BarManagerExpData As DevExpress.XtraBars.BarManager

    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl

    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl

    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl

    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents Stylelbl As DevExpress.XtraEditors.StyleController

    Friend WithEvents pcdate As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ddpDateFrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblFromdate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddpDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbltodate As DevExpress.XtraEditors.LabelControl

    Friend WithEvents grpMain As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ChartBar As DevExpress.XtraCharts.ChartControl
    Friend WithEvents lblPercent As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblUrec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblSrec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTrec As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImgList As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlKRADetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents dtKRAappdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leucccategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchksignmodified As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkpoaModified As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlpoamodification As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents chkSelectAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblkramodifed As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkkramodified As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdImportPANList As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkInstaClient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlckycEmpCode As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblckycempcode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leckycempcdoe As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents pnlUserID As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblUserID As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtOperator As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbckycoption As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboclientstatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblclstatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GrMain2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents PicEdit As DevExpress.XtraEditors.PictureEdit
End Class
