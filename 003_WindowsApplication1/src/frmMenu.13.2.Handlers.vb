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

    Private Sub mnuCDSLDebarredEntityMast_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLDebarredEntityMast.ItemClick
        MainformDisplay()
        ' Forms built with New get their depository through DpDetail. Each click makes a fresh
        ' instance, and disabling the item is what stops a second one from opening. The local
        ' variable goes out of scope, but the shown MDI child stays in the application's open
        ' forms.
        Dim objCDSLDebarredEntity As New FrmCDSLDebarredEntityMaster(New DpDetail(Depository.CDSL))
        objCDSLDebarredEntity.MdiParent = Me
        objCDSLDebarredEntity.Show()
        mnuCDSLDebarredEntityMast.Enabled = False
    End Sub

    Private Sub mnuCDSLDepositoryMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLDepositoryMaster.ItemClick
        MainformDisplay()
        Dim objCDSLDepositoryMaster As New FrmCDSLDepositoryMaster(New DpDetail(Depository.CDSL))
        objCDSLDepositoryMaster.MdiParent = Me
        objCDSLDepositoryMaster.Show()
        mnuCDSLDepositoryMaster.Enabled = False
    End Sub

    Private Sub mnuNSDLDebarredMaster_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLDebarredMaster.ItemClick
        MainformDisplay()
        ' The NSDL debarred screen reuses the CDSL form class. The depository passed in DpDetail
        ' is the only difference from the CDSL item.
        Dim objCDSLDebarredEntity As New FrmCDSLDebarredEntityMaster(New DpDetail(Depository.NSDL))
        objCDSLDebarredEntity.MdiParent = Me
        objCDSLDebarredEntity.Show()
        mnuNSDLDebarredMaster.Enabled = False
    End Sub

    ''' <summary>
    ''' The method name does not match the item. The Handles clause ties it to
    ''' mnuCDSLDebarredEntityMaster, a second item that opens its own CDSL debarred form, separate
    ''' from mnuCDSLDebarredEntityMast.
    ''' </summary>
    Private Sub mnuCDSLDebarredEntityMast1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLDebarredEntityMaster.ItemClick

        MainformDisplay()
        Dim objCDSLDebarredEntity As New FrmCDSLDebarredEntityMaster(New DpDetail(Depository.CDSL))
        objCDSLDebarredEntity.MdiParent = Me
        objCDSLDebarredEntity.Show()
        mnuCDSLDebarredEntityMaster.Enabled = False
    End Sub

    Private Sub mnuCDSLSmsProvider_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLSmsProvider.ItemClick
        MainformDisplay()
        Dim objCDSLSmsProvider As New FrmCDSLSmsProvider(New DpDetail(Depository.CDSL))
        objCDSLSmsProvider.MdiParent = Me
        objCDSLSmsProvider.Show()
        mnuCDSLSmsProvider.Enabled = False
    End Sub

    Private Sub mnuCDSLVoucherSeries_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLVoucherSeries.ItemClick
        MainformDisplay()
        Dim objCDSLVoucherSeries As New FrmCDSLVoucherSeriesMast(New DpDetail(Depository.CDSL))
        objCDSLVoucherSeries.MdiParent = Me
        objCDSLVoucherSeries.Show()
        mnuCDSLVoucherSeries.Enabled = False
    End Sub

    Private Sub mnuNSDLVoucherSeries_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLVoucherSeries.ItemClick
        MainformDisplay()
        ' The NSDL voucher series reuses the CDSL form class, with the depository carried in
        ' DpDetail.
        Dim objCDSLVoucherSeries As New FrmCDSLVoucherSeriesMast(New DpDetail(Depository.NSDL))
        objCDSLVoucherSeries.MdiParent = Me
        objCDSLVoucherSeries.Show()
        mnuNSDLVoucherSeries.Enabled = False
    End Sub

    Private Sub mnuCDSLGroupMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLGroupMaster.ItemClick
        MainformDisplay()
        Dim objCDSLGroupMaster As New FrmCDSLGroupMaster(New DpDetail(Depository.CDSL))
        objCDSLGroupMaster.MdiParent = Me
        objCDSLGroupMaster.Show()
        mnuCDSLGroupMaster.Enabled = False
    End Sub

    Private Sub mnuNSDLGroupMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLGroupMaster.ItemClick
        MainformDisplay()
        ' Unlike the other NSDL items, the group master has its own NSDL form class.
        Dim objCDSLGroupMaster As New FrmNSDLGroupMaster(New DpDetail(Depository.NSDL))
        objCDSLGroupMaster.MdiParent = Me
        objCDSLGroupMaster.Show()
        mnuNSDLGroupMaster.Enabled = False
    End Sub

    Private Sub MnuCDSLRejectioMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles MnuCDSLRejectioMaster.ItemClick
        MainformDisplay()
        Dim objfrmCDSLRejectionMaster As New frmCDSLRejectionMaster(New DpDetail(Depository.CDSL))
        objfrmCDSLRejectionMaster.MdiParent = Me
        objfrmCDSLRejectionMaster.Show()
        MnuCDSLRejectioMaster.Enabled = False
    End Sub

    Private Sub mnuCDSLPromotersMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLPromotersMast.ItemClick
        MainformDisplay()
        Dim objCDSLPromotersDefMasters As New frmCDSLPromotersDefMasters(New DpDetail(Depository.CDSL))
        objCDSLPromotersDefMasters.MdiParent = Me
        objCDSLPromotersDefMasters.Show()
        mnuCDSLPromotersMast.Enabled = False
    End Sub

    Private Sub mnuNSDLPromotersMaster_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLPromotersMaster.ItemClick
        MainformDisplay()
        ' The NSDL promoters screen reuses the CDSL form class, with the depository carried in
        ' DpDetail.
        Dim objCDSLPromotersDefMasters As New frmCDSLPromotersDefMasters(New DpDetail(Depository.NSDL))
        objCDSLPromotersDefMasters.MdiParent = Me
        objCDSLPromotersDefMasters.Show()
        mnuNSDLPromotersMaster.Enabled = False
    End Sub

    Private Sub mnuNSDLRejectionMast_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuNSDLRejectionMast.ItemClick
        MainformDisplay()
        ' The NSDL rejection screen reuses the CDSL form class, with the depository carried in
        ' DpDetail.
        Dim objfrmCDSLRejectionMaster As New frmCDSLRejectionMaster(New DpDetail(Depository.NSDL))
        objfrmCDSLRejectionMaster.MdiParent = Me
        objfrmCDSLRejectionMaster.Show()
        mnuNSDLRejectionMast.Enabled = False
    End Sub

    Private Sub mnuCDSLImpPin_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuCDSLImpPin.ItemClick
        MainformDisplay()
        frmImpData.MdiParent = Me
        ' The CDSL PIN import and the LD closure import both use the default instance of
        ' frmImpData. pcImpexpOption is the only thing that tells them apart. It is passed as
        ' literal text, so changing either string changes what reaches the form.
        frmImpData.pcImpexpOption = "CDSL PIN Master (CD12)"
        frmImpData.Show()
        mnuCDSLImpPin.Enabled = False

    End Sub

    Private Sub mnuKRADetails_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuKRADetails.ItemClick
        MainformDisplay()
        FrmKRADetails.MdiParent = Me
        FrmKRADetails.Show()
        mnuKRADetails.Enabled = False
    End Sub

    Private Sub mnuImpLDclosure_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpLDclosure.ItemClick
        MainformDisplay()
        frmImpData.MdiParent = Me
        ' This is the same frmImpData instance as the CDSL PIN import. Clicking this item while
        ' that screen is open replaces its option.
        frmImpData.pcImpexpOption = "LD Closure Date"
        frmImpData.Show()
        mnuImpLDclosure.Enabled = False
    End Sub

    Private Sub mnuaccloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuaccloseletter.ItemClick
        ' All closure letters run on one default instance of frmComRptLet, chosen by pnMenuIndex
        ' 18 to 21. That is why each letter handler disables the sibling letter items too, and not
        ' just itself. The letter handlers never call MainformDisplay.
        frmComRptLet.MdiParent = Me
        frmComRptLet.pnMenuIndex = 18
        ' Index 18 and 19 disable the same five items. Index 20 also disables the segment item,
        ' and 21 adds the NSDL item as well. The items are disabled before Show.
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnuDPcloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDPcloseletter.ItemClick
        frmComRptLet.MdiParent = Me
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
        ' Besides the five items the first two letters disable, this also disables the segment
        ' letter item.
        frmComRptLet.pnMenuIndex = 20
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        mnuSegmentCloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

    Private Sub mnunsdlcloseletter_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnunsdlcloseletter.ItemClick
        frmComRptLet.MdiParent = Me
        ' This disables all seven letter items, the widest set of any letter handler.
        frmComRptLet.pnMenuIndex = 21
        mnuaccloseletter.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnuRptRENRIZALet.Enabled = False
        mnuDPcloseletter.Enabled = False
        mnuSegmentCloseletter.Enabled = False
        mnunsdlcloseletter.Enabled = False
        frmComRptLet.Show()
    End Sub

End Class
