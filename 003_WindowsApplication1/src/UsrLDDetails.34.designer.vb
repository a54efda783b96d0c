Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents leldEmailFamily As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldmobilefamily As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtSpanChargeCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCurDealerCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLdSpanCharge As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtLdCurrDealCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem566 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem567 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents Reporejdate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents LayoutControlGroupfatca As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtSubscriptionCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem722 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem723 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem724 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grcolnplanbased As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem183 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents Repoldclosuredt As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents chkOrderHistory As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItemorderhistry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtemailauthperson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtmobileauthperson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtstockcostdr As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblstockcostdr As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblmobileauthperson As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblemailauthperson As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem9 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ChkLDCommOpt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grcolroundoffstamp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents grcolcstampincdec As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ctxtRelId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents usrcdslde As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtldspanshortfall As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldspanshortfallmast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup10 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem19 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtldguruid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnomuid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem17 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem35 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtdeclarationdate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents EmptySpaceItem21 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
End Class
