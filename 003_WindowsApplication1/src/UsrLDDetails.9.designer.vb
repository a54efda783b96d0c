Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents leldclientpaycategory As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grpldotherdetails2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblclientpaycategory As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConldincome As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldincome As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblldincomegrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grcolyear As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolincome As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolnetworth As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolamlprofile As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents leldclientriskprofile As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblclientriskprofile As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem16 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents lblsubbrokvaliddt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldsubbrokvaliddate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ntxtjobbing1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbljobbing1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldsubbrokvaliddate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtNBFCpaymentratio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldNBFCpaymenteetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblNBFCpaymentratio As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldNBFCfinancialpickup As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblNBFCfinancialpickup As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxttotalsanctionedlimit As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbltotalsanctionedlimit As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtlimitfundingperscrip As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lbllimitfundingperscrip As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents tablddetailsgenoptV As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grConldbankdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldbankdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grpldbankdetailsgrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grcolbankname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolaccountno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolbanktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolbankbranch As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolmicrcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolpoa As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolbankrtgsname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolifsccode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolproductdesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolbancode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolactype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextra As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoladddelflag As DevExpress.XtraGrid.Columns.GridColumn
End Class
