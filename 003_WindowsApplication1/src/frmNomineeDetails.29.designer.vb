Partial Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents ctxtldthguaradd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguaradd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarprefix As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthguarname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chk3ldnmguardsameascorres As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkld3nmguardsameaspermanan As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents grpthnomineedetail As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtldthnomrelid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomemail As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldthnomproof As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtldthnomsharepercentage As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomvid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomuid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkldthnomineeminor As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents leldthnomstate As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtldthnompager As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomfax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnommobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomtel2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomtel3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomtel1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomcity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldthnomadd3 As DevExpress.XtraEditors.TextEdit
End Class
