Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout

Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControlGroup5 As LayoutControlGroup
    Friend WithEvents LayoutControlItem225 As LayoutControlItem
    Friend WithEvents LayoutControlItem227 As LayoutControlItem
    Friend WithEvents chkldpassonlotbrok As CheckEdit
    Friend WithEvents chkldorderwisebrok As CheckEdit
    Friend WithEvents LabelControl132 As LabelControl
    Friend WithEvents chkldConsolDelivery As CheckEdit
    Friend WithEvents LayoutControlItem228 As LayoutControlItem
    Friend WithEvents LayoutControlItem229 As LayoutControlItem
    Friend WithEvents LayoutControlItem230 As LayoutControlItem
    Friend WithEvents LayoutControlItem231 As LayoutControlItem
    Friend WithEvents LayoutControlGroup6 As LayoutControlGroup
    Friend WithEvents chkldcorporatewitncin As CheckEdit
    Friend WithEvents LabelControl133 As LabelControl
    Friend WithEvents ctxtldcincode As TextEdit
    Friend WithEvents LayoutControlItem236 As LayoutControlItem
    Friend WithEvents LayoutControlItem237 As LayoutControlItem
    Friend WithEvents LayoutControlItem238 As LayoutControlItem
    Friend WithEvents leldamlcategory As LookUpEdit
    Friend WithEvents grplduccaml As LayoutControlGroup
    Friend WithEvents LayoutControlItem232 As LayoutControlItem
    Friend WithEvents EmptySpaceItem27 As EmptySpaceItem
    Friend WithEvents leldmasterpanrelation As LookUpEdit
    Friend WithEvents ctxtldmasterpancode As TextEdit
    Friend WithEvents EmptySpaceItem69 As EmptySpaceItem
    Friend WithEvents LayoutControlGroup8 As LayoutControlGroup
    Friend WithEvents LayoutControlItem255 As LayoutControlItem
    Friend WithEvents LayoutControlItem256 As LayoutControlItem
    Friend WithEvents chkldoptoutflag As CheckEdit
    Friend WithEvents leldDomicile As LookUpEdit
    Friend WithEvents ctxtldAtlasID As TextEdit
    Friend WithEvents LabelControl141 As LabelControl
    Friend WithEvents LayoutControlGroup9 As LayoutControlGroup
    Friend WithEvents LayoutControlItem257 As LayoutControlItem
    Friend WithEvents LayoutControlItem258 As LayoutControlItem
    Friend WithEvents LayoutControlItem259 As LayoutControlItem
    Friend WithEvents LayoutControlItem260 As LayoutControlItem
    Friend WithEvents EmptySpaceItem81 As EmptySpaceItem
    Friend WithEvents tablduserdefined2 As LayoutControlGroup
    Friend WithEvents ctxtldlabelidentifier21 As TextEdit
    Friend WithEvents ctxtldlabelidentifier20 As TextEdit
    Friend WithEvents ctxtldlabelidentifier19 As TextEdit
    Friend WithEvents ctxtldlabelidentifier18 As TextEdit
    Friend WithEvents ctxtldlabelidentifier17 As TextEdit
    Friend WithEvents ctxtldlabelidentifier16 As TextEdit
    Friend WithEvents ctxtldlabelidentifier22 As TextEdit
    Friend WithEvents PanelControl1 As PanelControl
    Friend WithEvents LayoutControlItem262 As LayoutControlItem
End Class
