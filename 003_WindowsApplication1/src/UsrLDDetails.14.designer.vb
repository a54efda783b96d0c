Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtldrationcardissuedplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldrationcardissuedplace As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldvoteridissueddate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldvoteridissueddate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldcustodiansebi As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldfundsmanagercode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpldrationcardissueddate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblldrationcardissueddate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldfundsmanagercode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldcustodiansebi As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldstpprovider As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldstpprovider As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkSTPtradebreakup As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem49 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldccemailaddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldclientpassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldenableclientaccess As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldclientpassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldccemailaddress As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldemaildetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grConldnristatus As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldnristatus As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grpldnristatusgrid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldbccemailaddress As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldconfirmationpassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldconfirmationpassword As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblldbccemailaddress As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkldinpersonverification As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grcolnristatusdesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolnriactive As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolnriactiveflag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabpageldbasicdetailsIII As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ntxtldclientinterest As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnonindividualcladd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldnonindividualclientname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldcontactdetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldclientinterest As DevExpress.XtraLayout.LayoutControlItem
End Class
