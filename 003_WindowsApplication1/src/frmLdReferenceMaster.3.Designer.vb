Partial Class frmLdReferenceMaster
    Inherits WindowsApplication1.FrmLdBase
    Implements IZensatroOperation, IOperationRole

    Friend WithEvents SimpleLabelItem16 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem17 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem18 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem19 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem20 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents leDesignation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtDirectorId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents layctrlItmDirectorId As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents leGender As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leMaritalStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem22 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents leNationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leOtherNationality As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leResidentialStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtNameAsPerPan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leOccupation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtOccupationOther As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leAddressProof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtAgeProof As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem12 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem23 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem28 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem29 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem30 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem31 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents ctxtFatcaTaxPayID1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leFatcaTaxResidence1 As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem24 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem26 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtFatcaIDNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxpay5remark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxpay4remark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxpay3remark As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFatcaTaxpay2remark As DevExpress.XtraEditors.TextEdit
End Class
