Partial Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtldbrcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl18 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldbankmicr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtldbankacno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leldBankName As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leldBankCMS As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GroupControl4 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConFirmDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFirmDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblFirmnumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtFirmnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ccboFirmnumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents GroupControl13 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl22 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ctxtTelNo3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtTelNo2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents Imagecollection As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtgstnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leSourceBank As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leGSTType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leCountry As DevExpress.XtraEditors.LookUpEdit
End Class
