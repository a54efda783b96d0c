Partial Class frmidbiagentmast
    Inherits DevExpress.XtraEditors.XtraForm

    Public Sub New()
        WaitForm.Instance("", Me) = True
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private WithEvents ctxtAgentName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents imgNORBENOAgentMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents GrpAddressDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblPincode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCountry As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblState As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblCityname As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAddressDetails As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAddress1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GrpBankDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents chkEmployee As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ctxtMICRCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMICRCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBranchName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtBranchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAccountNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblBankName As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAccountNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtBankName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents grpAgentInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lblPANNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtPANNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAgentCategoryName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblAgentCategoryCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leAgentCategoryCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtTeamLeaderDSTName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblTeamLeaderDSTCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leTeamLeaderDSTCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtNORBENOBarnchName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblBranchCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leBranchCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtNORBENOCityName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblCityCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leCityCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ctxtNORBENORegionName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblRegionCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leRegionCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblAgentCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtAgentCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkSendSMS As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblEmailId As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtEmailID As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblMobileNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMobileNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents lblFaxNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblContactPerson As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblPhonenumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtContactPerson As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtFaxnumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPhonenumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents leCityMast As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leStateMast As DevExpress.XtraEditors.LookUpEdit

    Private toolbar As LDToolBar = New LDToolBar()

    Private dtMain As DataTable = New DataTable()
    Private cls As LDcommonFunctions = New LDcommonFunctions()

End Class
