Partial Class frmSMSSetting
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents imgCharges As DevExpress.Utils.ImageCollection
    Friend WithEvents stcTextcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents stcLabelcontroller As DevExpress.XtraEditors.StyleController
    Friend WithEvents BrMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents brToolBar As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents gcSMSProvider As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwSMSProvider As DevExpress.XtraGrid.Views.Grid.GridView

    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtFlashMsg As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFlashCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPassword As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtUserID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMsgSender As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtMsgCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPhoneCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPasswdCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtUserCaption As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtProviderLink As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFeesMainCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl13 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl22 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator

    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection

    Private Delegate Sub SettingEvent1Handler()
    Private Event SettingEvent1 As SettingEvent1Handler
    Private Delegate Sub SettingEvent2Handler()
    Private Event SettingEvent2 As SettingEvent2Handler
    Private Delegate Sub SettingEvent3Handler()
    Private Event SettingEvent3 As SettingEvent3Handler

    ' Joined from frmSMSSetting.vb, the other version: the designer's component container.
    Private components As System.ComponentModel.IContainer
End Class
