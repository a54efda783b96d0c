Partial Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend WithEvents ddpcdslguardiandob As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblcdslguardiandob As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grcolholderno As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolholdername As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolholdermasterpoaid As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolmasterpoaholder As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolmasterpoaid As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcolmasterpoaname As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents tabcdslnomineedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtcdslnmguardianpan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnmguardianpan As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslnomineeaddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grpcdslnomineedetails As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblnomineeaddress2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslnomineefirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnomineefirstname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpcdslnomineeguardian As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtcdslnomineelastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineemiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnomineemiddlename As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnomineelastname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslnomineeaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineeaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnomineeaddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnomineeaddress3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslnomineecity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineepan As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnomineeuid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnomineepan As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnomineeuid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnomineecity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslnmguardianaddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianlastname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianmiddlename As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianfirstname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblnmguardianfirstname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnmguardianmiddlename As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnmguardianlastname As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblnmguardianaddress1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtcdslnmguardiancity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianaddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtcdslnmguardianaddress2 As DevExpress.XtraEditors.TextEdit
End Class
