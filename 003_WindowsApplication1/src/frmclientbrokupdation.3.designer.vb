Partial Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barStaticItemfrmInwardDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarMaker As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents ImgBankMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnTransmitInLD As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents leFirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtNsdlBoId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCdslBoId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtclientcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLdCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leAcType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grconldjobbingbrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldjobbingbrokerage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcoljobbexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbbooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbbrokcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbvalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbprodcd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CmdShowSign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cTxtNsdlStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LblNsdlStatus As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtCdslStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl106 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cTxtLdStatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl105 As DevExpress.XtraEditors.LabelControl

    Private Event RecordSelected As RecordSelectedEventHandler

End Class
