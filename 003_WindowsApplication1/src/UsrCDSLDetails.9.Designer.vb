Partial Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ctxtcdslpermanentcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslpermanentcity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslpermanentstate As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslpermanentstate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem711 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem697 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem699 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem700 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem701 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem702 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem704 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem705 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem707 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem708 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem709 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpcdslforeignaddress As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grConcdslmultiplereffornri As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcdslmultiplereffornri As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblcdslmultiplereffornri As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConcdslfeesdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcdslfeesdetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblcdslfeesdetails As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grConcdslboasnames As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwcdslboasnames As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblcdslboasnames As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslforeignaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslforeignaddr1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslforeignaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslforeignaddr2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslforeignaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslforeignaddr3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslforeigncity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslforeigncity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslforeigncountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcdslforeigncountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chksameascorreaddrflag As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chksameascorreaddrflagcdsl As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem102 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslpermanentpin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem103 As DevExpress.XtraLayout.LayoutControlItem
End Class
