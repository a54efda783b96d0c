Partial Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents grpldjobbingbrokerage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem37 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpldturnoverbrokerage As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents grpBasicDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ccboFirmnumber As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents ctxtFirmnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFirmnumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tbpageBrokerage As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpgDelivery As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconlddeliverybrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwlddeliverybrokerage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcoldelivexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivbooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivchargecode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivvalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoldelivprodcd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tbpgJobbing As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconldjobbingbrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldjobbingbrokerage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcoljobbexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbbooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbbrokcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbvalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbprodcd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tbpgExtra As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconldextrabrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwextrabrokerage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcolextraexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextrabooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextrachargecode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextravalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextraproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextragroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolextraprodcd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tbpgTurnover As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grconldturnoverbrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldturnoverbrokerage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcolturnoverexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnoverbooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnoverchargecode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnovervalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnoverproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnovergroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolturnoverprodcd As DevExpress.XtraGrid.Columns.GridColumn

End Class
