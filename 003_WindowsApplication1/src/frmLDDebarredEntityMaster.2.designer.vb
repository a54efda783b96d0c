Partial Class frmLDDebarredEntityMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents cTxtMiddleName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtFirstName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CmbFirmNumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LeCity As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents cTxtApprovedBy As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtRaisedBy As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtRemarks As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtBankAcNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtPenalty As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtOrderNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtOrderSource As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtOtherActionBy As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtRegistrationNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents DtDOB As DevExpress.XtraEditors.DateEdit
    Friend WithEvents DtOrderDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cTxtDebEntryBasis As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cmbDebActionBy As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents BtnVerify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnPanVerify As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cTxtPan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtPanName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtClientcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
End Class
