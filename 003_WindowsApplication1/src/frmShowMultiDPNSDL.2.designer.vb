Partial Class frmShowMultiDPNSDL
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents Bar2 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar3 As DevExpress.XtraBars.Bar
    Friend WithEvents Bar4 As DevExpress.XtraBars.Bar
    Friend WithEvents BarStaticItem1 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarstatus As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barStaticItemfrmInwardDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarMaker As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents UsrNSDLDetails1 As WindowsApplication1.UsrNSDLDetails
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtNsdlBoId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl42 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtclientcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents imgBankMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtPAN As DevExpress.XtraEditors.TextEdit
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents stcTextController As DevExpress.XtraEditors.StyleController
    Private WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Private WithEvents ddpGenDOB As DevExpress.XtraEditors.DateEdit
End Class
