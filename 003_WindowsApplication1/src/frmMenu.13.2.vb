' Menu click handlers for the MDI main form, each of which opens a child screen inside this form.
' Most handlers call MainformDisplay first, then get a form, set MdiParent to Me, set any option
' the form needs, call Show and disable the menu item that was clicked. Depository screens are
' created with New and given a DpDetail that selects CDSL or NSDL, so one form class can serve
' both depositories. Most other screens use the Visual Basic default instance named by the class.
' The four letter items all drive one shared frmComRptLet, choose its mode through pnMenuIndex and
' disable overlapping groups of letter items, so the Enabled flags of these menu items are the
' state the handlers share.
Imports DevExpress.Utils
Imports DevExpress.XtraTreeList
Imports DevExpress.Utils.Win
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.ViewInfo
Imports DevExpress.XtraBars
Imports CCMDPBase

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The CDSL and NSDL automate email items both open FrmCDSLAutoEmailFax. The DpDetail passed to
    ''' the constructor is the only thing that selects the depository, so each click builds a new
    ''' form object instead of reusing one.
    ''' </summary>
    Private Sub mnuCDSLAutomateEmail_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLAutomateEmail.ItemClick
        MainformDisplay()
        Dim objCDSLAutoEmailFax As New FrmCDSLAutoEmailFax(New DpDetail(Depository.CDSL))
        objCDSLAutoEmailFax.MdiParent = Me
        objCDSLAutoEmailFax.Show()
        ' Enabled is set only after Show returns. If constructing or showing the form throws, this
        ' line is skipped and the item stays clickable.
        mnuCDSLAutomateEmail.Enabled = False

    End Sub

    ''' <summary>
    ''' Unlike the CDSL item, the NSDL DpDetail is built with an extra text argument besides the
    ''' depository value, and the form receives it only through that object. Only this item is
    ''' disabled, so the CDSL item can still open its own instance at the same time.
    ''' </summary>
    Private Sub mnuNSDLAutomateEmail_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLAutomateEmail.ItemClick
        MainformDisplay()
        Dim objCDSLAutoEmailFax As New FrmCDSLAutoEmailFax(New DpDetail(Depository.NSDL, "NSDL Automate Email"))
        objCDSLAutoEmailFax.MdiParent = Me
        objCDSLAutoEmailFax.Show()
        mnuNSDLAutomateEmail.Enabled = False
    End Sub

    Private Sub mnuLDHolidayMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDHolidayMaster.ItemClick
        MainformDisplay()
        Dim objfrmHolidayMaster As New frmHolidayMaster
        objfrmHolidayMaster.MdiParent = Me
        ' The LD, CDSL and NSDL holiday items each open their own instance of
        ' frmHolidayMaster and differ only in nHolidayindex: 1 here, 2 for CDSL, 3 for NSDL. Each
        ' item is disabled separately, so the other two stay clickable.
        objfrmHolidayMaster.nHolidayindex = 1
        objfrmHolidayMaster.Show()
        ' Disabling only this item means up to three holiday screens can be open together, one per
        ' index.
        mnuLDHolidayMaster.Enabled = False
    End Sub

    Private Sub mnuCDSLHolidayMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLHolidayMaster.ItemClick
        MainformDisplay()
        Dim objfrmHolidayMaster As New frmHolidayMaster
        objfrmHolidayMaster.MdiParent = Me
        ' This is a separate instance from the LD and NSDL holiday items. Only the index
        ' differs.
        objfrmHolidayMaster.nHolidayindex = 2
        objfrmHolidayMaster.Show()
        mnuCDSLHolidayMaster.Enabled = False
    End Sub

    Private Sub mnuNSDLHolidayMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLHolidayMaster.ItemClick
        MainformDisplay()
        Dim objfrmHolidayMaster As New frmHolidayMaster
        objfrmHolidayMaster.MdiParent = Me
        ' This is a separate instance from the LD and CDSL holiday items. Only the index
        ' differs.
        objfrmHolidayMaster.nHolidayindex = 3
        objfrmHolidayMaster.Show()
        mnuNSDLHolidayMaster.Enabled = False
    End Sub

    ''' <summary>
    ''' None of the four letter handlers calls MainformDisplay. frmComRptLet is named by its class,
    ''' so it is the default instance and all four letter items drive the same form object. This one
    ''' uses index 21 and disables the widest group, seven items, including itself and the segment
    ''' close letter item.
    ''' </summary>
    Private Sub mnunsdlcloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlcloseletter.ItemClick
        frmComRptLet.MdiParent = Me
        ' The index is set before Show, so it is already in place when the form's Load runs on
        ' first display. If the form is already showing, Show does not load it again.
        frmComRptLet.pnMenuIndex = 21
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        mnuSegmentCloseletter.Enabled = False
        mnunsdlcloseletter.Enabled = False
        ' Here Show comes after the items are disabled, the reverse of the master screens, so the
        ' menu state changes even if Show throws.
        frmComRptLet.Show()
    End Sub

    Private Sub mnuldNbfcPoaslipmast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldNbfcPoaslipmast.ItemClick
        MainformDisplay()
        ' Naming the class uses the Visual Basic default instance: repeated access returns the
        ' same object, and once that form is closed and disposed, the next access creates a new
        ' one. Nothing is set on it before Show.
        frmldNbfcPoaslipbook.MdiParent = Me
        frmldNbfcPoaslipbook.Show()
        mnuldNbfcPoaslipmast.Enabled = False
    End Sub

    Private Sub mnuLdPoaCategoryMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdPoaCategoryMaster.ItemClick
        MainformDisplay()
        FrmLdPOACategory.MdiParent = Me
        FrmLdPOACategory.Show()
        mnuLdPoaCategoryMaster.Enabled = False
    End Sub

    Private Sub mnuLDPledgeeMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDPledgeeMast.ItemClick
        MainformDisplay()
        frmLDPledgeeMaster.MdiParent = Me
        frmLDPledgeeMaster.Show()
        mnuLDPledgeeMast.Enabled = False
    End Sub

#Region "letter"
#End Region

    ''' <summary>
    ''' Index 18 disables five items: itself, the DP close letter item and three other letter items.
    ''' The segment and NSDL close letter items stay enabled. Clicking one of them while the shared
    ''' form is open sets a new pnMenuIndex on that same object.
    ''' </summary>
    Private Sub mnuaccloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuaccloseletter.ItemClick
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 18
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuDPcloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPcloseletter.ItemClick
        frmComRptLet.MdiParent = Me
        ' Index 19 disables the same five-item group as index 18, so the two items lock each other
        ' out while the segment and NSDL items stay clickable.
        frmComRptLet.pnMenuIndex = 19
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuSegmentCloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSegmentCloseletter.ItemClick
        frmComRptLet.MdiParent = Me
        ' Index 20 adds itself to the five-item group, making six. The NSDL close letter item is
        ' the only letter item left enabled.
        frmComRptLet.pnMenuIndex = 20
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        mnuSegmentCloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuTradingMemberDetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuTradingMemberDetails.ItemClick
        MainformDisplay()
        ' This is another default-instance screen with no options set. Opening it again after it
        ' is closed depends on the item being re-enabled, because this handler leaves it disabled.
        FrmLdTradingMemberMaster.MdiParent = Me
        FrmLdTradingMemberMaster.Show()
        mnuTradingMemberDetails.Enabled = False
    End Sub


    Private Sub mnucdslpledgeemaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucdslpledgeemaster.ItemClick
        MainformDisplay()
        Dim objfrmPledgePreference As New frmPledgePreference
        objfrmPledgePreference.MdiParent = Me
        ' The CDSL and NSDL pledgee items each open their own instance of frmPledgePreference and
        ' pass 2 and 3. No handler in this file sets 1.
        objfrmPledgePreference.nPledgeindex = 2
        objfrmPledgePreference.Show()
        ' Each pledgee item disables only itself, so the CDSL and NSDL screens can be open side by
        ' side.
        mnucdslpledgeemaster.Enabled = False
    End Sub

    Private Sub mnunsdlpledgeemaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlpledgeemaster.ItemClick
        MainformDisplay()
        Dim objfrmPledgePreference As New frmPledgePreference
        objfrmPledgePreference.MdiParent = Me
        ' This opens its own form object, separate from the CDSL pledgee item, so each form
        ' keeps its own index.
        objfrmPledgePreference.nPledgeindex = 3
        objfrmPledgePreference.Show()
        mnunsdlpledgeemaster.Enabled = False
    End Sub
    Private Sub mnuCTCLTermMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCTCLTermMast.ItemClick
        MainformDisplay()
        ' WinForms rejects setting MdiParent on a form that is itself an MDI container and throws
        ' ArgumentException, so IsMdiContainer must be cleared first. Moving this line after the
        ' MdiParent assignment would make that assignment fail.
        FrmLDGCTCLTerminalMast.IsMdiContainer = False
        FrmLDGCTCLTerminalMast.MdiParent = Me
        FrmLDGCTCLTerminalMast.Show()
        mnuCTCLTermMast.Enabled = False

    End Sub

    Private Sub mnuNeatTerminalRegistration_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNeatTerminalRegistration.ItemClick
        MainformDisplay()
        ' The pattern matches the other master screens: the default instance, an MDI child of this
        ' form, and the item disabled after Show.
        FrmNeatTerminalRegistration.MdiParent = Me
        FrmNeatTerminalRegistration.Show()
        mnuNeatTerminalRegistration.Enabled = False
    End Sub

    ''' <summary>
    ''' The method name does not match the item it serves. The Handles clause alone binds it to
    ''' mnuldBulkBrokUpdate, which is also the item disabled below, so renaming that menu item means
    ''' updating both places.
    ''' </summary>
    Private Sub mnuldclbrokchangefile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldBulkBrokUpdate.ItemClick
        MainformDisplay()
        frmLDBulkBrokUpdate.MdiParent = Me
        frmLDBulkBrokUpdate.Show()
        mnuldBulkBrokUpdate.Enabled = False
    End Sub

    Private Sub mnuLDRiskProfileMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDRiskProfileMaster.ItemClick
        MainformDisplay()
        frmLDRiskProfileMast.MdiParent = Me
        frmLDRiskProfileMast.Show()
        mnuLDRiskProfileMaster.Enabled = False
    End Sub

    Private Sub mnuldPrefixNumbermast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuldPrefixNumbermast.ItemClick
        MainformDisplay()
        ' No options are passed, so the prefix screen depends only on its own state and on what
        ' MainformDisplay has already done.
        frmLDPrefixMast.MdiParent = Me
        frmLDPrefixMast.Show()
        mnuldPrefixNumbermast.Enabled = False
    End Sub

    Private Sub mnuLDcustodianmast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDcustodianmast.ItemClick
        MainformDisplay()
        frmLDCustodianMaster.MdiParent = Me
        frmLDCustodianMaster.Show()
        mnuLDcustodianmast.Enabled = False
    End Sub

    Private Sub mnuLdCategoryMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdCategoryMaster.ItemClick
        MainformDisplay()
        ' If the default instance was disposed when the user closed it, this access builds a new
        ' form, so values left on the old one do not carry over.
        FrmLDCategoryMaster.MdiParent = Me
        FrmLDCategoryMaster.Show()
        mnuLdCategoryMaster.Enabled = False
    End Sub

    Private Sub mnuLdChequeBookMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdChequeBookMaster.ItemClick
        MainformDisplay()
        FrmLDChequeBookMast.MdiParent = Me
        FrmLDChequeBookMast.Show()
        mnuLdChequeBookMaster.Enabled = False
    End Sub

    Private Sub mnuAMLMasterProfile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAMLMasterProfile.ItemClick
        MainformDisplay()
        ' The AML profile screen follows the plain default-instance pattern. Only its own menu
        ' item is locked, and other masters stay available.
        FrmLDAMLMasterProfile.MdiParent = Me
        FrmLDAMLMasterProfile.Show()
        mnuAMLMasterProfile.Enabled = False
    End Sub

    Private Sub mnuLdFiiIcXlsFieldMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdFiiIcXlsFieldMaster.ItemClick
        MainformDisplay()
        FrmLdFiiIcXlsFieldMaster.MdiParent = Me
        FrmLdFiiIcXlsFieldMaster.Show()
        mnuLdFiiIcXlsFieldMaster.Enabled = False
    End Sub

    Private Sub mnuOpeningBalance_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuOpeningBalance.ItemClick
        MainformDisplay()
        ' The opening balance screen is shown without any options, exactly like the neighbouring
        ' master screens.
        FrmLDOpeningBalance.MdiParent = Me
        FrmLDOpeningBalance.Show()
        mnuOpeningBalance.Enabled = False
    End Sub

    Private Sub mnuLdInvestorGroup_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdInvestorGroup.ItemClick
        MainformDisplay()
        frmLDInvestorGroupMast.MdiParent = Me
        frmLDInvestorGroupMast.Show()
        mnuLdInvestorGroup.Enabled = False
    End Sub

    Private Sub mnuProspectiveClientMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuProspectiveClientMast.ItemClick
        MainformDisplay()
        ' Every handler in this run differs only in the form class and the menu item it disables.
        ' A new screen of this kind needs the same four steps in the same order.
        FrmLDProspectiveClientMaster.MdiParent = Me
        FrmLDProspectiveClientMaster.Show()
        mnuProspectiveClientMast.Enabled = False
    End Sub

    Private Sub mnuInstrumentMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInstrumentMaster.ItemClick
        MainformDisplay()
        FrmLdInstrumentMaster.MdiParent = Me
        FrmLdInstrumentMaster.Show()
        mnuInstrumentMaster.Enabled = False
    End Sub

    Private Sub mnuLdEmployerMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLdEmployerMaster.ItemClick
        MainformDisplay()
        FrmLDEmployerMaster.MdiParent = Me
        FrmLDEmployerMaster.Show()
        mnuLdEmployerMaster.Enabled = False
    End Sub

    Private Sub mnuLDISINMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDISINMaster.ItemClick
        MainformDisplay()
        FrmLDISINMaster.MdiParent = Me
        FrmLDISINMaster.Show()
        mnuLDISINMaster.Enabled = False
    End Sub

    Private Sub mnuDerivativesMVMMargin_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDerivativesMVMMargin.ItemClick
        MainformDisplay()
        ' The class name does not follow the prefix used by the neighbouring forms, but the wiring
        ' is the same: default instance, MDI child, item disabled after Show.
        FrmBravaNixsMVMMarginMaster.MdiParent = Me
        FrmBravaNixsMVMMarginMaster.Show()
        mnuDerivativesMVMMargin.Enabled = False
    End Sub

    Private Sub mnuSlipBookDetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuSlipBookDetails.ItemClick
        MainformDisplay()
        FrmLDSlipBookDetails.MdiParent = Me
        FrmLDSlipBookDetails.Show()
        mnuSlipBookDetails.Enabled = False
    End Sub

    Private Sub mnuDirectClient_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDirectClient.ItemClick
        MainformDisplay()
        ' As elsewhere, the menu item is the only guard against a second request for this screen,
        ' and it is cleared only after the form is displayed.
        FrmLdDirectClientMaster.MdiParent = Me
        FrmLdDirectClientMaster.Show()
        mnuDirectClient.Enabled = False
    End Sub

    ''' <summary>
    ''' The parameters have no ByVal keyword, but in Visual Basic that is the default, so the
    ''' signature means the same as in the other handlers.
    ''' </summary>
    Private Sub mnuClientFeesMidification_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuClientFeesMidification.ItemClick
        MainformDisplay()
        FrmClientFeesModification.MdiParent = Me
        FrmClientFeesModification.Show()
        mnuClientFeesMidification.Enabled = False
    End Sub
    ''' <summary>
    ''' This item and mnuCDSLDebarredEntityMaster further down both open FrmCDSLDebarredEntityMaster
    ''' with a CDSL DpDetail. Each disables only itself, so two CDSL debarred screens can be open at
    ''' once.
    ''' </summary>
    Private Sub mnuCDSLDebarredEntityMast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLDebarredEntityMast.ItemClick
        MainformDisplay()
        Dim objCDSLDebarredEntity As New FrmCDSLDebarredEntityMaster(New CCMDPBase.DpDetail(Depository.CDSL))
        objCDSLDebarredEntity.MdiParent = Me
        objCDSLDebarredEntity.Show()
        mnuCDSLDebarredEntityMast.Enabled = False
    End Sub

    Private Sub mnuCDSLDepositoryMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLDepositoryMaster.ItemClick
        MainformDisplay()
        Dim objCDSLDepositoryMaster As New FrmCDSLDepositoryMaster(New CCMDPBase.DpDetail(Depository.CDSL))
        objCDSLDepositoryMaster.MdiParent = Me
        objCDSLDepositoryMaster.Show()
        mnuCDSLDepositoryMaster.Enabled = False
    End Sub

    ''' <summary>
    ''' The NSDL debarred screen reuses the CDSL-named form class. Only the DpDetail depository
    ''' differs, and the local variable keeps its CDSL name while holding the NSDL screen.
    ''' </summary>
    Private Sub mnuNSDLDebarredMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLDebarredMaster.ItemClick
        MainformDisplay()
        Dim objCDSLDebarredEntity As New FrmCDSLDebarredEntityMaster(New CCMDPBase.DpDetail(Depository.NSDL))
        objCDSLDebarredEntity.MdiParent = Me
        objCDSLDebarredEntity.Show()
        mnuNSDLDebarredMaster.Enabled = False
    End Sub

    Private Sub mnuCDSLDebarredEntityMast1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLDebarredEntityMaster.ItemClick

        ' This produces the same result as the other CDSL debarred handler, but it is bound to a
        ' different menu item and disables only that item.
        MainformDisplay()
        Dim objCDSLDebarredEntity As New FrmCDSLDebarredEntityMaster(New CCMDPBase.DpDetail(Depository.CDSL))
        objCDSLDebarredEntity.MdiParent = Me
        objCDSLDebarredEntity.Show()
        mnuCDSLDebarredEntityMaster.Enabled = False
    End Sub

    Private Sub mnuCDSLSmsProvider_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLSmsProvider.ItemClick
        MainformDisplay()
        ' Only a CDSL version of the SMS provider screen is opened in this file. The depository
        ' still reaches the form through DpDetail.
        Dim objCDSLSmsProvider As New FrmCDSLSmsProvider(New CCMDPBase.DpDetail(Depository.CDSL))
        objCDSLSmsProvider.MdiParent = Me
        objCDSLSmsProvider.Show()
        mnuCDSLSmsProvider.Enabled = False
    End Sub

    Private Sub mnuCDSLGroupMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLGroupMaster.ItemClick
        MainformDisplay()
        Dim objCDSLGroupMaster As New FrmCDSLGroupMaster(New CCMDPBase.DpDetail(Depository.CDSL))
        objCDSLGroupMaster.MdiParent = Me
        objCDSLGroupMaster.Show()
        mnuCDSLGroupMaster.Enabled = False
    End Sub

    ''' <summary>
    ''' Unlike the rejection, promoters and voucher series screens, NSDL groups use their own class,
    ''' FrmNSDLGroupMaster, which still receives an NSDL DpDetail.
    ''' </summary>
    Private Sub mnuNSDLGroupMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLGroupMaster.ItemClick
        MainformDisplay()
        Dim objCDSLGroupMaster As New FrmNSDLGroupMaster(New CCMDPBase.DpDetail(Depository.NSDL))
        objCDSLGroupMaster.MdiParent = Me
        objCDSLGroupMaster.Show()
        mnuNSDLGroupMaster.Enabled = False
    End Sub

    Private Sub MnuCDSLRejectioMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MnuCDSLRejectioMaster.ItemClick
        MainformDisplay()
        ' The CDSL and NSDL rejection items share frmCDSLRejectionMaster, and the DpDetail alone
        ' decides the depository. Each click creates a new object.
        Dim objfrmCDSLRejectionMaster As New frmCDSLRejectionMaster(New CCMDPBase.DpDetail(Depository.CDSL))
        objfrmCDSLRejectionMaster.MdiParent = Me
        objfrmCDSLRejectionMaster.Show()
        MnuCDSLRejectioMaster.Enabled = False
    End Sub

    Private Sub mnuCDSLPromotersMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLPromotersMast.ItemClick
        MainformDisplay()
        ' The promoters screen is one class for both depositories. This handler and the NSDL one
        ' below differ only in the Depository value and in the menu item they disable.
        Dim objCDSLPromotersDefMasters As New frmCDSLPromotersDefMasters(New CCMDPBase.DpDetail(Depository.CDSL))
        objCDSLPromotersDefMasters.MdiParent = Me
        objCDSLPromotersDefMasters.Show()
        mnuCDSLPromotersMast.Enabled = False
    End Sub

    Private Sub mnuNSDLPromotersMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLPromotersMaster.ItemClick
        MainformDisplay()
        Dim objCDSLPromotersDefMasters As New frmCDSLPromotersDefMasters(New CCMDPBase.DpDetail(Depository.NSDL))
        objCDSLPromotersDefMasters.MdiParent = Me
        objCDSLPromotersDefMasters.Show()
        mnuNSDLPromotersMaster.Enabled = False
    End Sub

    Private Sub mnuNSDLRejectionMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLRejectionMast.ItemClick
        MainformDisplay()
        ' This is the NSDL counterpart of the CDSL rejection handler: the same class, an NSDL
        ' DpDetail and its own menu item.
        Dim objfrmCDSLRejectionMaster As New frmCDSLRejectionMaster(New CCMDPBase.DpDetail(Depository.NSDL))
        objfrmCDSLRejectionMaster.MdiParent = Me
        objfrmCDSLRejectionMaster.Show()
        mnuNSDLRejectionMast.Enabled = False
    End Sub

    Private Sub mnuCDSLVoucherSeries_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLVoucherSeries.ItemClick
        MainformDisplay()
        ' The voucher series screens use FrmCDSLVoucherSeriesMast for both depositories and build
        ' DpDetail through the imported name instead of the qualified one.
        Dim objCDSLVoucherSeries As New FrmCDSLVoucherSeriesMast(New DpDetail(Depository.CDSL))
        objCDSLVoucherSeries.MdiParent = Me
        objCDSLVoucherSeries.Show()
        mnuCDSLVoucherSeries.Enabled = False
    End Sub

    Private Sub mnuNSDLVoucherSeries_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLVoucherSeries.ItemClick
        MainformDisplay()
        ' The NSDL voucher series is a separate instance from the CDSL one, so both can be open
        ' together while each disables only its own item.
        Dim objCDSLVoucherSeries As New FrmCDSLVoucherSeriesMast(New DpDetail(Depository.NSDL))
        objCDSLVoucherSeries.MdiParent = Me
        objCDSLVoucherSeries.Show()
        mnuNSDLVoucherSeries.Enabled = False
    End Sub


    Private Sub mnuCDSLImpPin_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLImpPin.ItemClick
        MainformDisplay()
        Dim objfrmImpData As New frmImpData
        objfrmImpData.MdiParent = Me
        ' The CDSL PIN import and the LD closure import each open their own instance of
        ' frmImpData. pcImpexpOption is the only thing that tells them apart. It is passed as
        ' literal text, so changing either string changes what reaches the form.
        objfrmImpData.pcImpexpOption = "CDSL PIN Master (CD12)"
        objfrmImpData.Show()
        ' Only the CDSL PIN item is disabled. The LD closure import stays available and opens its
        ' own frmImpData.
        mnuCDSLImpPin.Enabled = False

    End Sub

    Private Sub mnuKRADetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuKRADetails.ItemClick
        MainformDisplay()
        ' The KRA screen is a default instance, unlike the two frmImpData handlers around it,
        ' which create a new object on each click.
        FrmKRADetails.MdiParent = Me
        FrmKRADetails.Show()
        mnuKRADetails.Enabled = False
    End Sub
    Private Sub mnuImpLDclosure_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpLDclosure.ItemClick
        MainformDisplay()
        Dim objfrmImpData As New frmImpData
        objfrmImpData.MdiParent = Me
        ' This is a separate frmImpData instance from the CDSL PIN import, so that screen keeps
        ' its own option.
        objfrmImpData.pcImpexpOption = "LD Closure Date"
        objfrmImpData.Show()
        ' Disabling this item after Show keeps the closure import to a single open copy from this
        ' menu item, apart from the CDSL PIN import screen.
        mnuImpLDclosure.Enabled = False
    End Sub
End Class
