Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtldsubgroup As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldsubgroup As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents tablddetailsgenoptI As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldgeneraloptions As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldclientcategory As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldexposuremargin As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldbillingoptions As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grconexchangerelatedsettings As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwldexchsettings As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grpexchangerelatedsettings As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtparentbroker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblparentbroker As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtinstitutionalclient As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtowntradingac As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtmailinglistincl As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtbrokerageroundoff As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblbrokroundoff As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblmailindlistincl As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblowntradingac As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblinstitutionalcl As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtconsolidatebill As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtchgcfmargininbill As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtprintbill As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtscripwisebill As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtroundoffby As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents ctxtwarehousingclient As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfiiclient As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblroundoffby As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfiiclient As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblwarehousingclient As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblscripwisebill As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblchgcfmargininbill As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblconsolidatebill As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtfinancialmarginac As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtnetworth As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ntxtnetmarginperc As DevExpress.XtraEditors.TextEdit
End Class
