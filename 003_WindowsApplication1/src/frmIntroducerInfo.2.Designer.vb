Partial Class frmIntroducerInfo
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents imgIntroducerInformation As DevExpress.Utils.ImageCollection
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents pnGrid As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grIntroducerMasterDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwIntroducerMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents pnDetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents gcIntroducerInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblRs As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ntxtIntroducerCommission As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblIntroducerCommission As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtIntroducerPan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerFaxno As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblIntroducerFaxno As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIntroducerPAN As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtIntroducerEmailId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerMobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblIntroducerCountry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtIntroducerCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents dnFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ctxtIntroducerTelephoneNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerState As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtIntroducerCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblIntroducerTelephone As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIntroducerMobile As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lbllblIntroducerEmailid As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIntroducerPincode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIntroducerState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIntroducerCity As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIntroducerAddress As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIntroducername As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblIntroducerCode As DevExpress.XtraEditors.LabelControl

    Private Delegate Sub Notification1Handler()
    Private Event Notification1 As Notification1Handler
    Private Delegate Sub Notification2Handler()
    Private Event Notification2 As Notification2Handler
    Private Delegate Sub Notification3Handler()
    Private Event Notification3 As Notification3Handler
End Class
