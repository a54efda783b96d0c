Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtlddrivinglicensenumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldregistrationno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grplddrivinglicensedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldpassportdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtldrationcardno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldrationcardno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldregistrationdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtldvoterid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldvotersIDeetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldvoterid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldclientexchangecode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldSTPdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldclientexchangecode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldplaceofissueofpassport As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldplaceofissueofpassport As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldpassportissueddate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldpassportissueddate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldpassportexpirydate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldpassportexpirydate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtlddrivinglicenseplaceofissue As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbllddrivinglicenseplaceofissue As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbllddrivinglicensenumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddplddrivinglicenseexpirydate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddplddrivinglicenseissueddate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lbllddrivinglicenseissueddate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbllddrivinglicenseexpirydate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldregistrationplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldregistrationplace As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldregistrationdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldregistrationdate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldregauthority As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldregauthority As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lelduccclientcategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lbllduccclientcategory As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtvoteridissuedplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldvoteridissuedplace As DevExpress.XtraLayout.LayoutControlItem
End Class
