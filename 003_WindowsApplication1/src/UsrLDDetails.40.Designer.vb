Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents chkld3nmsameascorresp As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlItem169 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkld3nmsameaspermanan As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpldthguardiandetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpldthnomineedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem244 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldthnomdob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem243 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ddpldthguardob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem245 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthguarprefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnompan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem197 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem247 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem240 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem246 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthnomname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomadd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomtel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnommobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldthnomstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtldthnomcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnompin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomadd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomadd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguaradd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguartel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarmobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarfax As DevExpress.XtraEditors.TextEdit
End Class
