Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControlItem119 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chknsdlnmguardaddraspermnt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem120 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpnsdlnmguardianDOB As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblnsdlnmguardianDOB As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlnmguardianpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlnmguardianpin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem63 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lensdlforeignpreference As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnsdlforeignpreference As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Btnnsdlviewpoasign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem132 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabnsdlbackofficedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grConnsdlpoadet As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwnsdlpoadet As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblnsdlpoadetgrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConnsdlremmissierdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwnsdlremmissierdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblnsdlremmissierdetails As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlfreezeacremark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlfreezeacremark As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpnsdlfreezeacc As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents chknsdlfreezeac As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tabnsdlbackofficedetI As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lensdlspeedeuserpsw As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnsdlspeedeuserpsw As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtnsdladvanceamt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdladvanceamt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpnsdlfinancialdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpnsdlfintranftold As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ntxtnsdlinterestrate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlinterestrate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lensdlfintranftold As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnsdlfintranftold As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpnsdlspeededetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lensdlspeedesmartcarduser As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblnsdlspeedesmartcarduser As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtnsdlrbirefno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnsdlsebiregno As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnsdlitdeductionstatus As DevExpress.XtraLayout.LayoutControlItem
End Class
