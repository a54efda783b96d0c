Imports DevExpress

Partial Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControlItem20 As XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup5 As XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem26 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem25 As XtraLayout.LayoutControlItem
    Friend WithEvents lestockkrastatus As XtraEditors.LookUpEdit
    Friend WithEvents lestockkaf As XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem16 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem27 As XtraLayout.LayoutControlItem
    Friend WithEvents ddpstockkradate As XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem28 As XtraLayout.LayoutControlItem
    Friend WithEvents leproxygender As XtraEditors.LookUpEdit
    Friend WithEvents leproxystate As XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem29 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem30 As XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtProxyrelation As XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem9 As XtraLayout.LayoutControlItem
    Friend WithEvents grpctrlmargintrading As XtraLayout.LayoutControlGroup
    Friend WithEvents CBANKCODE As XtraGrid.Columns.GridColumn
    Friend WithEvents CBANKACCOUNTNUMBER As XtraGrid.Columns.GridColumn
    Friend WithEvents repoleldsslbankname As XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents GridColumn1 As XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As XtraGrid.Columns.GridColumn
    Friend WithEvents repoleldsslcbseries As XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents RepositoryItemTextEdit1 As XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents leStockNriCategory As XtraEditors.LookUpEdit
    Friend WithEvents lblstocknricategory As XtraLayout.LayoutControlItem
    Friend WithEvents GridColumn3 As XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As XtraGrid.Columns.GridColumn
    Friend WithEvents lestockBankname As XtraEditors.LookUpEdit
    Friend WithEvents ddpChequeDate As XtraEditors.DateEdit
    Friend WithEvents ctxttotalchqamount As XtraEditors.TextEdit
    Friend WithEvents ctxtChequeNumber As XtraEditors.TextEdit
    Friend WithEvents ctxtSeriesCode As XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem14 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As XtraLayout.LayoutControlItem
    Friend WithEvents ctxtDepositBankCode As XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup6 As XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem34 As XtraLayout.LayoutControlItem
    Friend WithEvents chkMultipleCheck As XtraEditors.CheckEdit
    Friend WithEvents StyleController As XtraEditors.StyleController
    Friend WithEvents LayoutControlItem1 As XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem35 As XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As XtraLayout.LayoutControlGroup
End Class
