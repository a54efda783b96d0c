' Opens depository master, import and letter forms as MDI children of the menu form, with one
' handler per menu item. Most handlers return without doing anything when the group code is
' "2193". Otherwise they call ResetAllItems, create or fetch the child form, set Me as its
' MdiParent, show it and disable the clicked item. Forms shared by both depositories get a
' CCMDPBase.DpDetail built with Depository.CDSL or Depository.NSDL. Default-instance forms are
' told which variant to show through an index or option field set before Show. Option Compare Text
' makes the "=" string tests in this file compare as text rather than binary.
Option Compare Text

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

#Region "DW Menu Clicks"

#Region "NSDL/CDSL Debarred Entity Master"
    ''' <summary>
    ''' The NSDL and CDSL debarred-entity items both open FrmCDSLDebarredEntityMaster, and the
    ''' Depository inside the DpDetail is the only difference between them.
    ''' </summary>
    Private Sub mnuNSDLDebarredMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLDebarredMaster.ItemClick
        ' The exit comes before ResetAllItems, so a click from group "2193" leaves every menu item
        ' as it was.
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' Each click builds a new instance. Disabling the item below keeps another click from
        ' creating a second copy while the item stays disabled.
        Dim frmdebarredentitymaster As New FrmCDSLDebarredEntityMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        ' MdiParent has to be set before Show so the form opens inside this MDI frame rather than
        ' as a separate top-level window.
        frmdebarredentitymaster.MdiParent = Me
        frmdebarredentitymaster.Show()
        ' The item is disabled after ResetAllItems has run, so this is the last change made to it
        ' in the handler.
        mnuNSDLDebarredMaster.Enabled = False
    End Sub
    Private Sub mnuCDSLDebarredEntityMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLDebarredEntityMaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        Dim frmdebarredentitymaster As New FrmCDSLDebarredEntityMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        frmdebarredentitymaster.MdiParent = Me
        frmdebarredentitymaster.Show()
        mnuCDSLDebarredEntityMaster.Enabled = False
    End Sub
#End Region

#Region "CDSL SMS Provider Master"
    Private Sub mnuCDSLSmsProvider_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLSmsProvider.ItemClick
        ' This is the same group-code guard written as an If Not block instead of an early Exit
        ' Sub. The steps inside follow the same order as the other handlers.
        If Not pnGroupCode = "2193" Then
            ResetAllItems()
            Dim frmsmsprovider As New FrmCDSLSmsProvider(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
            frmsmsprovider.MdiParent = Me
            frmsmsprovider.Show()
            mnuCDSLSmsProvider.Enabled = False
        End If


    End Sub
#End Region

#Region "CDSL NSDL Voucher Series Master"
    Private Sub mnuCDSLVoucherSeries_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLVoucherSeries.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        Dim frm_Vchr_series As New FrmCDSLVoucherSeriesMast(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        frm_Vchr_series.MdiParent = Me
        frm_Vchr_series.Show()
        mnuCDSLVoucherSeries.Enabled = False
    End Sub

    Private Sub mnuNSDLVoucherSeries_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLVoucherSeries.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' The NSDL voucher series item reuses FrmCDSLVoucherSeriesMast and differs from the CDSL
        ' item only in the depository passed in.
        Dim frm_Vchr_series As New FrmCDSLVoucherSeriesMast(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        frm_Vchr_series.MdiParent = Me
        frm_Vchr_series.Show()
        mnuNSDLVoucherSeries.Enabled = False
    End Sub
#End Region
#Region "CDSL Group Master "
    Private Sub mnuCDSLGroupMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLGroupMaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        Dim frmCdslGrp_master As New FrmCDSLGroupMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        frmCdslGrp_master.MdiParent = Me
        frmCdslGrp_master.Show()
        mnuCDSLGroupMaster.Enabled = False
    End Sub
    Private Sub mnuNSDLGroupMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLGroupMaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' The NSDL group master has its own form class, FrmNSDLGroupMaster, where most NSDL items
        ' in this file reuse the CDSL form.
        Dim frmNSdlGrp_master As New FrmNSDLGroupMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        frmNSdlGrp_master.MdiParent = Me
        frmNSdlGrp_master.Show()
        mnuNSDLGroupMaster.Enabled = False
    End Sub
#End Region

#Region "CDSL NSDL Automate Email And Fax"
    Private Sub mnuCDSLAutomateEmail_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLAutomateEmail.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        Dim frm_Cdsl_email As New FrmCDSLAutoEmailFax(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        frm_Cdsl_email.MdiParent = Me
        frm_Cdsl_email.Show()
        mnuCDSLAutomateEmail.Enabled = False
    End Sub

    Private Sub mnuNSDLAutomateEmail_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLAutomateEmail.ItemClick
        ' The group code is read through Otherbse.Credential here, not through the unqualified
        ' pnGroupCode used by most handlers.
        If Otherbse.Credential.pnGroupCode <> "2193" Then
            ResetAllItems()
            ' This is the only DpDetail built with a second argument, "03". The CDSL
            ' automate-email handler passes the depository alone.
            Dim frm As New FrmCDSLAutoEmailFax(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL, "03"))
            frm.MdiParent = Me
            frm.Show()
            Me.mnuNSDLAutomateEmail.Enabled = False
        End If
    End Sub
#End Region

#Region "CDSL NSDL Holiday Master"
    Private Sub mnuLDHolidayMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuLDHolidayMaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' frmHolidayEntryMaster is the VB default instance, so all three holiday items share one
        ' form object. nHolidayindex picks the variant (1 here, 2 for CDSL, 3 for NSDL) and is
        ' assigned before Show so the value is in place when the form is shown.
        frmHolidayEntryMaster.MdiParent = Me
        frmHolidayEntryMaster.nHolidayindex = 1
        frmHolidayEntryMaster.Show()
        mnuLDHolidayMaster.Enabled = False
    End Sub

    Private Sub mnuCDSLHolidayMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLHolidayMaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' Index 2 marks the CDSL holiday variant on the shared default instance.
        frmHolidayEntryMaster.MdiParent = Me
        frmHolidayEntryMaster.nHolidayindex = 2
        frmHolidayEntryMaster.Show()
        mnuCDSLHolidayMaster.Enabled = False
    End Sub

    Private Sub mnuNSDLHolidayMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLHolidayMaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        frmHolidayEntryMaster.MdiParent = Me
        ' Index 3 marks the NSDL holiday variant.
        frmHolidayEntryMaster.nHolidayindex = 3
        frmHolidayEntryMaster.Show()
        mnuNSDLHolidayMaster.Enabled = False
    End Sub


#End Region
#Region "Cdsl & nsdl Pledge Acceptance Notice and Confirmation Account Mapping"
    Private Sub mnucdslpledgeemaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnucdslpledgeemaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' This is the default instance of frmPledgeAccountMapping, and nPledgeindex selects the
        ' depository: 2 for CDSL here, 3 for NSDL below. These match the holiday indexes used for
        ' the same depositories.
        frmPledgeAccountMapping.MdiParent = Me
        frmPledgeAccountMapping.nPledgeindex = 2
        frmPledgeAccountMapping.Show()
        mnucdslpledgeemaster.Enabled = False
    End Sub
    Private Sub mnunsdlpledgeemaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlpledgeemaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        frmPledgeAccountMapping.MdiParent = Me
        ' Index 3 selects the NSDL pledge mapping on the same shared form object as the CDSL item.
        frmPledgeAccountMapping.nPledgeindex = 3
        frmPledgeAccountMapping.Show()
        mnunsdlpledgeemaster.Enabled = False
    End Sub

#End Region
#Region "CDSL Rejection Master"
    Private Sub MnuCDSLRejectioMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles MnuCDSLRejectioMaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' The CDSL and NSDL rejection items both build frmCDSLRejectionMaster, and each passes its
        ' own depository.
        Dim frmCDSLRejection_Master As New frmCDSLRejectionMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        frmCDSLRejection_Master.MdiParent = Me
        frmCDSLRejection_Master.Show()
        MnuCDSLRejectioMaster.Enabled = False
    End Sub

#Region "NSDL Rejection Master"
    Private Sub mnuNSDLRejectionMast_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLRejectionMast.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' The NSDL rejection master reuses the CDSL form class with Depository.NSDL.
        Dim frmNSDLRejectionMaster As New frmCDSLRejectionMaster(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        frmNSDLRejectionMaster.MdiParent = Me
        frmNSDLRejectionMaster.Show()
        mnuNSDLRejectionMast.Enabled = False
    End Sub


#End Region

#End Region

#Region "ODIN Derivatives MVM Margin"
    Private Sub mnuDerivativesMVMMargin_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDerivativesMVMMargin.ItemClick
        ' Like the NSDL automate-email handler, this one takes its group code from
        ' Otherbse.Credential.
        If Otherbse.Credential.pnGroupCode <> "2193" Then
            ResetAllItems()
            frmDerivativeMVMMargin.MdiParent = Me
            frmDerivativeMVMMargin.Show()
            mnuDerivativesMVMMargin.Enabled = False
        End If
    End Sub
#End Region

#Region "Direct Client Login Via CDSL"
    Private Sub mnuDirectClient_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDirectClient.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' The direct-client item opens the frmCDSLDPClosure default instance without passing any
        ' index or depository.
        frmCDSLDPClosure.MdiParent = Me
        frmCDSLDPClosure.Show()
        mnuDirectClient.Enabled = False

    End Sub
#End Region

#Region "CDSL Instrument Master"
    Private Sub mnuInstrumentMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuInstrumentMaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' The FrmCDSLInstrumentMaster default instance is shown as is, with no DpDetail passed.
        FrmCDSLInstrumentMaster.MdiParent = Me
        FrmCDSLInstrumentMaster.Show()
        mnuInstrumentMaster.Enabled = False
    End Sub


#End Region

#Region "CDSL Promoters Defaulter Master"
    Private Sub mnuCDSLPromotersMast_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLPromotersMast.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' frmCDSLPromotersDefMasters gets a CDSL DpDetail here, and the NSDL promoter item builds
        ' the same class with NSDL.
        Dim frmPromoters_Master As New frmCDSLPromotersDefMasters(New CCMDPBase.DpDetail(CCMDPBase.Depository.CDSL))
        frmPromoters_Master.MdiParent = Me
        frmPromoters_Master.Show()
        mnuCDSLPromotersMast.Enabled = False
    End Sub

#End Region


#Region "NSDL Promoter Default Master"
    Private Sub mnuNSDLPromotersMaster_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLPromotersMaster.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' The NSDL promoter default master reuses frmCDSLPromotersDefMasters and passes
        ' Depository.NSDL.
        Dim frmPromotersNSDl_Master As New frmCDSLPromotersDefMasters(New CCMDPBase.DpDetail(CCMDPBase.Depository.NSDL))
        frmPromotersNSDl_Master.MdiParent = Me
        frmPromotersNSDl_Master.Show()
        mnuNSDLPromotersMaster.Enabled = False

    End Sub
#End Region

#Region "CDSL IMPORT PIN"
    Private Sub mnuCDSLImpPin_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLImpPin.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ' ImportCode is a default instance shared with the Holding Closure item. pcImpexpOption
        ' selects the import, "103" here and "122" there, and it must be assigned before Show.
        ImportCode.MdiParent = Me
        ImportCode.pcImpexpOption = "103"
        ImportCode.Show()
        mnuCDSLImpPin.Enabled = False
    End Sub

#End Region

#Region "KRA Details"
    Private Sub mnuKRADetails_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuKRADetails.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        frmKRAData.MdiParent = Me
        frmKRAData.Show()
        mnuKRADetails.Enabled = False
    End Sub

#End Region

#Region "Holding Closure"
    Private Sub mnuImpLDclosure_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpLDclosure.ItemClick
        If pnGroupCode = "2193" Then Exit Sub
        ResetAllItems()
        ImportCode.MdiParent = Me
        ' Option "122" on the shared ImportCode instance distinguishes this import from the PIN
        ' import's "103".
        ImportCode.pcImpexpOption = "122"
        ImportCode.Show()
        mnuImpLDclosure.Enabled = False
    End Sub
#End Region

#Region "Account Closure "
    Private Sub mnuaccloseletter_ItemClick(sender As System.Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuaccloseletter.ItemClick
        ' This handler has no group-code check and no ResetAllItems call, so it runs for every
        ' group. It sets pnMenuIndex to 18 on the frmAcccloseModifyLetters default instance and
        ' disables all five letter items together, so none of them can be clicked again while they
        ' stay disabled. Show is called only after the items are disabled.
        frmAcccloseModifyLetters.MdiParent = Me
        frmAcccloseModifyLetters.pnMenuIndex = 18
        Me.mnuaccloseletter.Enabled = False
        Me.mnuaddmodifylet.Enabled = False
        Me.mnumodificationLet.Enabled = False
        Me.mnuRptRENRIZALet.Enabled = False
        Me.mnuDPcloseletter.Enabled = False
        frmAcccloseModifyLetters.Show()

    End Sub

#End Region

#End Region

End Class
