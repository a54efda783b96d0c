Partial Class frmUtiUserMenuRole
    Inherits DevExpress.XtraEditors.XtraForm

    Private components As System.ComponentModel.IContainer
    Friend WithEvents ccboLoginStatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl

    Friend WithEvents ccbouseridstatus As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ctxtEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ccboUserLock As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ctxtReEnterPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtUserName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtUserID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgCreateUser As DevExpress.Utils.ImageCollection

    Friend WithEvents CcmdxValidationProvider1 As CCMDXValidationProvider
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtDepartment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblDepartment As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leGroup As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents cmdCreateGroup As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents chkPswdExpire As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpinactiveto As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpinactivefrom As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
End Class
