Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tbPage As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblsubbrokvaliddt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItemuid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tabnsdldetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lensdlcategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents tabpagensdl As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents tabnsdlprimarydetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpnsdlcategoryinfo As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblnsdlcategory As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpnsdlacopeningdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents grpnsdlbankdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblnsdlacopeningdt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdldpid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdldpid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdldprefno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdldprefno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpnsdlboiddetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtnsdlemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlemail As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpnsdladdressdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtnsdlboid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlboid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpnsdlacclosingdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblnsdlacclosingdt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlotherdetstatus As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlotherdetstatus As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lensdloccupation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnsdloccupation As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlprimaryname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlprimaryname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlshortname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlshortname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlfatherhusbandname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlfatherhusbandname As DevExpress.XtraLayout.LayoutControlItem
End Class
