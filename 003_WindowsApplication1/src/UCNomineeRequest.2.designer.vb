Partial Class UCNomineeRequest
	Inherits UCRequestModuleBase

	Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
	Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
	Friend WithEvents ctxtNomEmail As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ntxtNomMobNo As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ntxtNomResNo As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ntxtNomPinCode As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtNomCity As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtNomState As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtNomCountry As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtNomAdd3 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtNomAdd2 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtNomAdd1 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtNomPan As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtNomName As DevExpress.XtraEditors.TextEdit
	Friend WithEvents chkIsMinor As DevExpress.XtraEditors.CheckEdit
	Friend WithEvents ntxtGuarFaxNo As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ntxtGuarPinCode As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ntxtGuarMobNo As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ntxtGuarResNo As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtGuarCity As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtGuarState As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtGuarCountry As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtGuarAdd3 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtGuarAdd2 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtGuarAdd1 As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtGuarPan As DevExpress.XtraEditors.TextEdit
	Friend WithEvents ctxtGuarName As DevExpress.XtraEditors.TextEdit
	Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
	Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
	Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
	Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents layitmCountry_Nom As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents layitmCity_Nom As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
	Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
	Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
	Friend WithEvents SimpleLabelItem18 As DevExpress.XtraLayout.SimpleLabelItem
	Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
	Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
	Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem

End Class
