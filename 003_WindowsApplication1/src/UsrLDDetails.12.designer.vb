Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents chkchargeMTMmargin As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem43 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldsalestrades As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldsalestrade As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkldtradingmember As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem29 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ntxtcashpercentageratio As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcashpercentageratio As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldclientmapinid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldclientmapinid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem46 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lelddematstatusquo As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lbllddematstatusquo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkldeconfirmation As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkHRT As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldfamily As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkldlasclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem45 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem47 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItemHRTCHECK As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldinternetsoftwareprovider As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblldinternetsoftwareprovider As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldinternettradingclient As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldinternettradingclient As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldenableexchangemarginrules As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldenableexchange As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldpostspanmargintomarginac As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldpostspanmargintomarginac As DevExpress.XtraLayout.LayoutControlItem

    Friend WithEvents grcolsegmentexchange As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolsegmentactivated As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolsegmentflag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolproddescription As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolproductflag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolstausquo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolproductcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabldbasicdetailsII As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtldpassportnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpldrationcarddetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblldpassportnumber As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldregistrationno As DevExpress.XtraEditors.TextEdit
End Class
