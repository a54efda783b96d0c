Partial Class frmcdslholdermove
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtactype As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtthname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtshname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtclientcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkdeletefhholder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents BarManagerdata As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents tbcontrol As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagegeneralinfo As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents chkdeleteshholder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkdeletethholder As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ddpdateoffstholder As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpdateof2ndholder As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtreasonfstholder As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtreason2ndhoolder As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtreasonthholder As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpdateofthirdholder As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents tbpagekra As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagecdslinfo As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpagefatca As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents DxValidationProvider1 As CCMDXValidationProvider

    Private Event FormEvent1 As FormEvent1Handler
    Private Event FormEvent2 As FormEvent2Handler
    Private Event FormEvent3 As FormEvent3Handler
End Class
