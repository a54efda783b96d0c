Partial Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents lblcdslshemailid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshemailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslThemailid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslthemailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslnomrelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslnomrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslnomresidualflag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslnomresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslnomperofshares As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslnomperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshnomrelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslshnomrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslshnomresidualflag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslshnomresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslshnomperofshares As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshnomperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslthnomrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslthnomresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslthnomperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslgurrelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslgurrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslgurresidualflag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslgurresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslgurperofshares As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslgurperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslshgurrelation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslshgurrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslshgurresidualflag As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lecdslshgurresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdslshgurperofshares As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslshgurperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdslthgurrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lecdslthgurresidualflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdslthgurperofshares As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem204 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem209 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtcdsl2ndnomReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl2nmstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtcdsl2ndnmguarReasoncode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lecdsl2ndnmguarstatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblcdsl2nmstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdsl2ndnomReasoncode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcdsl2ndnmguarstatus As DevExpress.XtraLayout.LayoutControlItem
End Class
