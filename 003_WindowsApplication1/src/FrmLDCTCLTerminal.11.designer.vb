Imports DevExpress.XtraEditors
Partial Public Class FrmLDCTCLTerminal
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents LDBarManager As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents grVwFirm As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cTxtUserID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtLeasedLineID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CboMarketSegment As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents LayoutControl5 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ChkSuccess As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cTxtODMApInDet As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtODAuthPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtODRegNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtODSubBroker As DevExpress.XtraEditors.TextEdit
    Friend WithEvents CboODPurpose As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cTxtODPayment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents cTxtODNcfm As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DtODDisable As DevExpress.XtraEditors.DateEdit
    Friend WithEvents CmbODStatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents DtODAlloted As DevExpress.XtraEditors.DateEdit
    Friend WithEvents CboODRelationship As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cTxtODCtclNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem30 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem31 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem32 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem33 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem34 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem35 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem36 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem38 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem39 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem40 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem41 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem42 As DevExpress.XtraLayout.LayoutControlItem
End Class
