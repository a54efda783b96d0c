Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents tabldsmsinformation As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grconldreportdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldreportinfo As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grpldreportdetails As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldreferencecode2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldreferencedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldreferencecode2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldreferencecode3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldreferencecode3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldreferencename1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldreferencecode1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldreferencecode1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldreferencename1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldsmsconfirmpassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldreferencename3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldreferencename2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldreferencename2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldreferencename3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldparticipantcode As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldsmsconfirmpassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldsmsdetails1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnseexfocustodian As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldbseexfocustodian As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldbseExfocustodian As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldnseexfocustodian As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldsmsdetails1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldsmsdetails2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldsmsdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldsmsdetails2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldindividualfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldsmspassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldsmsdetails3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldsmsdetails3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldsmspassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldindividualfirstname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldindividuallastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldindividualmiddlename As DevExpress.XtraEditors.TextEdit
End Class
