Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtCDSLDDPICode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lycntlNSDLDDPICode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lycntlCDSLDDPICode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtNSDLDDPIID As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtCDSLDDPIID As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents GridColumn28 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkMinintradaybrok As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblMinintradaybrok As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem15 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents grcolASBASTATUS As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolASBADate As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents leldnomineeprefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldshnomprefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldthnomprefix As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtldguaradd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup14 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents EmptySpaceItem22 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkldguarsameascorres As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup16 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem112 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem72 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkldguarsameasperm As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem125 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkUIDVerificationflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem333 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldguaradd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem338 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldguarPin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguaradd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguarISDNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguarPhone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguarEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguarUID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguarReason As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguarPan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem339 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem340 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem341 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem342 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem343 As DevExpress.XtraLayout.LayoutControlItem
End Class
