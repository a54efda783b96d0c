Partial Class UsrGenInfoMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtGenresidence As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGencorrecity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGencorreline3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcorreline3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcorrecity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConDummy As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwDummy As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ctxtGenpermpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtGencorrepin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCorrepin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpdummygrid As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lbldummy As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpgeninfobasicclientinfo As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblfirstname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbllastname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblisdstdno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblpan As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfathername As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblmothermaidenname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblresidentno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblmobile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblpermenantline1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblpermenantline2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblpermenantline3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblpermenantcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcorreemail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblpermenantcountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblpermenantpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtGenofficeno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblofficeno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leGenprefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblprefix As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grColclientcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolclientname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolclnumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ctxtGenfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblfax As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leGencorrestate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcorrestate As DevExpress.XtraLayout.LayoutControlItem
End Class
