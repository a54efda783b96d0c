Partial Class FrmAgentMaster
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents GrpAgentMaster As DevExpress.XtraEditors.GroupControl
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents ctxtPermanentEmailid As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAgentAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAgentAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAgentAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblcAgentcode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAgentcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents BarDockControl1 As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ctxtAgentLastName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAgentMiddleName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAgentMobile As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAgentTeleNo As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtCorrespondenceEmailId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrespondencePinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrespondenceAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrespondenceAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCorrespondenceAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtAccountType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankAccount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankBranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtSMName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeeAddressProof As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPANNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeeZone As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeeBranch As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtQualification As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtRSMName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leRSMCode As DevExpress.XtraEditors.LookUpEdit
End Class
