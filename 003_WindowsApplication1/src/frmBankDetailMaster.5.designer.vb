Partial Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LabelControl105 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents CmdShowSign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents leOptofUPI As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblupiopt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl47 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lemupiopt As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtldmfbankupiid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblupi As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents ddatepennydrop As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtcdslpennyname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtpennydrop As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslname As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dnsdlpennydate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtnsdlpannyname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlpennyflag As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlBankName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtnsdlPin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlIFSCCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lensdlbankactype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtnsdlMICRNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtnsdlacno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnnsdlverify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btncdslverify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblcdslpeny As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcdslpennyname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblnsdlpennyname As DevExpress.XtraEditors.LabelControl
End Class
