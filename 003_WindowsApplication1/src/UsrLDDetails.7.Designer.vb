Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ntxtoptions1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblOptions1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldelivery1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfutures1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leoptions1per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lejobbing1per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ledelivery1per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefutures1per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblfutures1per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldelivery1per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbljobbing1per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblOptions1per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldsubbrokerdetailes3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldsubbrokerdetailes2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ledelivery2per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefutures2per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lejobbing2per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ntxtjobbing3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtjobbing2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbljobbing3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbljobbing2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbljobbing2per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldelivery2per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtfutures2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtdelivery2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leoptions2per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblfutures2per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbloptions2per As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldelivery2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfutures2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtoptions2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbloptions2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leoptions3per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lefutures3per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ledelivery3per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lejobbing3per As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lbljobbing3per As DevExpress.XtraLayout.LayoutControlItem
End Class
