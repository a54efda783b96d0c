Partial Class FrmCustodianMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControl4 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtpangir As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxttelephone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtisd As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtstdcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpincode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecity As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtotherstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leState As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecountry As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cTxtAddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lbladdress As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TxtIsdno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents txtedit As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem21 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtinstitute As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtcustodiancode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtInstitution As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtparticipantcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leexchange As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents Exchange As DevExpress.XtraLayout.LayoutControlItem
End Class
