Partial Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents LayoutControlItem344 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem350 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem351 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem352 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldguarState As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem353 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem356 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents dldguarDOB As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem357 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem76 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtldguarFax As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem358 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem77 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents ctxtldguarcountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguarCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem359 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem360 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldnomineecountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtguardianname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtldguarStatus As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtLDNomProofIDNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblldNomproofID As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtSHNomProofIDNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblSHNomProofIDNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtldthnomproofIDNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leldthnomproofIDNo As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leldnomineerelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldthnomrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldshnomrelation As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leldguarRelationship As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkLDHybridClient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblHybridClient As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents chkLD5050FullLimit As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lbl5050FullLimit As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup17 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grconldnominee As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldnominee As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grconldnmguardian As DevExpress.XtraGrid.GridControl
End Class
