' Click handlers on the MDI parent open child forms under it. Report items build a fresh frmRptAll
' on every click and set pnMenuIndex to pick the report, with no connection check. The other items
' first return when gstrACS equals pcdisconnect, and many call unloadchildform. They then show the
' form and disable their own menu item. Under Option Compare Text, the gstrACS test and every
' other string comparison here ignore case.
Option Compare Text

Imports TORVEDOR

Partial Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnurptactionaudit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptactionaudit.ItemClick
        ' Each click makes a new frmRptAll, so two report items, or the same item twice, give
        ' separate windows. The report is told apart only by pnMenuIndex, which is set before
        ' Show. This handler uses 41.
        Dim gcmenuloader As New frmRptAll
        gcmenuloader.MdiParent = Me
        gcmenuloader.pnMenuIndex = 41
        gcmenuloader.Show()
    End Sub
    Private Sub mnuidbiexport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuidbiexport.ItemClick
        ' When the test matches, the handler exits before unloadchildform or Show, and the menu
        ' item stays enabled.
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        ' unloadchildform runs before the shared form gets its new option and is shown.
        unloadchildform()
        ' The same default instance serves the NORBENO export, the client response import and the
        ' third-party export. Only pcImpExpOption tells them apart, so it is set before every
        ' Show.
        frmpcdatacollectionentryrpt.MdiParent = Me
        frmpcdatacollectionentryrpt.pcImpExpOption = pcimportexportid.exportidbi
        frmpcdatacollectionentryrpt.Show()
        ' The item is disabled only after Show. Any earlier exit leaves it clickable.
        mnuidbiexport.Enabled = False
    End Sub
    Private Sub mnuDalvezoPCR_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDalvezoPCR.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        ' Unlike the export handlers, this one does not call unloadchildform before showing its
        ' form.
        frmLIVpcRaise.MdiParent = Me
        frmLIVpcRaise.Show()
        mnuDalvezoPCR.Enabled = False
    End Sub
    Private Sub mnurptPCRModifyLet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnurptPCRModifyLet.ItemClick
        ' No connection check here. The handler also disables the welcome and both
        ' modification-letter items, not just its own, and all of them before Show.
        frmpcmodificationletrptall.MdiParent = Me
        frmpcmodificationletrptall.pnMenuIndex = 22
        mnuEvlaliaWelcome.Enabled = False
        mnuaddmodifylet.Enabled = False
        mnumodificationLet.Enabled = False
        mnurptPCRModifyLet.Enabled = False
        frmpcmodificationletrptall.Show()
    End Sub
    Private Sub mnuImpDalvezoXml_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpDalvezoXml.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        ' This item also needs authenticatess to pass, and that check runs only after the
        ' connection check. On False, nothing is shown and the item stays enabled.
        If authenticatess(15029, "Y"c) = False Then
            Exit Sub
        End If
        frmpullrgxmldata.MdiParent = Me
        frmpullrgxmldata.Show()
        mnuImpDalvezoXml.Enabled = False
    End Sub
    Private Sub mnuRgClResponse_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRgClResponse.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        unloadchildform()
        frmpcdatacollectionentryrpt.MdiParent = Me
        ' This is the same form as the NORBENO export, here set to the client response import
        ' option.
        frmpcdatacollectionentryrpt.pcImpExpOption = pcimportexportid.impdalvezoid
        frmpcdatacollectionentryrpt.Show()
        mnuRgClResponse.Enabled = False
    End Sub
    Private Sub mnuRgDPThirdPartyExp_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRgDPThirdPartyExp.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        unloadchildform()
        frmpcdatacollectionentryrpt.MdiParent = Me
        ' This is the same shared form, here set to the third-party export option.
        frmpcdatacollectionentryrpt.pcImpExpOption = pcimportexportid.exportrgdpthirdparty
        frmpcdatacollectionentryrpt.Show()
        mnuRgDPThirdPartyExp.Enabled = False
    End Sub
    Private Sub mnuDalvezoSeriesBlock_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuDalvezoSeriesBlock.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        unloadchildform()
        ' The connection check and unloadchildform run before the default instance is shown.
        frmdalvezoseriesblock.MdiParent = Me
        frmdalvezoseriesblock.Show()
        mnuDalvezoSeriesBlock.Enabled = False
    End Sub
    Private Sub mnuImpDalvezoSign_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpDalvezoSign.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        ' Unlike its import neighbours that show a form, this handler does not call
        ' unloadchildform.
        frmimagesesign.MdiParent = Me
        frmimagesesign.Show()
        mnuImpDalvezoSign.Enabled = False
    End Sub
    Private Sub mnuRptInOutAudit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptInOutAudit.ItemClick
        Dim gcmenuloader As New frmRptAll
        gcmenuloader.MdiParent = Me
        ' Same pattern as the other report items, with menu index 42.
        gcmenuloader.pnMenuIndex = 42
        gcmenuloader.Show()
    End Sub
    Private Sub mnuRptUserGroupProfile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptUserGroupProfile.ItemClick
        Dim gcmenuloader As New frmRptAll
        gcmenuloader.MdiParent = Me
        ' This uses menu index 35.
        gcmenuloader.pnMenuIndex = 35
        gcmenuloader.Show()
    End Sub
    Private Sub mnuRptAuditUserGroupProfileR_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuRptAuditUserGroupProfileR.ItemClick
        Dim gcmenuloader As New frmRptAll
        gcmenuloader.MdiParent = Me
        ' This uses menu index 38.
        gcmenuloader.pnMenuIndex = 38
        gcmenuloader.Show()
    End Sub
    Private Sub mnuUtiuserprofile_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUtiuserprofile.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        unloadchildform()
        ' This follows the guarded pattern: connection check, unloadchildform, show, then disable
        ' the item.
        frmutiuserprofile.MdiParent = Me
        frmutiuserprofile.Show()
        mnuUtiuserprofile.Enabled = False
    End Sub
    Private Sub mnuAuditUserlistReport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuAuditUserlistReport.ItemClick
        Dim gcmenuloader As New frmRptAll
        gcmenuloader.MdiParent = Me
        ' This uses menu index 37.
        gcmenuloader.pnMenuIndex = 37
        gcmenuloader.Show()
    End Sub
    Private Sub mnuutiGroupVerify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutiGroupVerify.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        unloadchildform()
        ' Each click creates its own frmutiusergroupverify rather than reusing a default instance.
        ' gcverifyoption is set before Show, and it is the only thing that separates group, level
        ' and profile verification.
        Dim frmverify As New frmutiusergroupverify
        frmverify.MdiParent = Me
        frmverify.gcverifyoption = verifytransgroup
        frmverify.Show()
        mnuutiGroupVerify.Enabled = False
    End Sub
    Private Sub mnuutiUserlevelVerify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutiUserlevelVerify.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        unloadchildform()
        Dim frmverify As New frmutiusergroupverify
        frmverify.MdiParent = Me
        ' This sets the level option. It is otherwise identical to the group handler.
        frmverify.gcverifyoption = verifytranslevel
        frmverify.Show()
        mnuutiUserlevelVerify.Enabled = False
    End Sub
    Private Sub mnuUserOracleAudit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUserOracleAudit.ItemClick
        Dim gcmenuloader As New frmRptAll
        gcmenuloader.MdiParent = Me
        ' This uses menu index 39.
        gcmenuloader.pnMenuIndex = 39
        gcmenuloader.Show()
    End Sub
    Private Sub mnuutiProfileVerify_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuutiProfileVerify.ItemClick
        If gstrACS = pcdisconnect Then
            Exit Sub
        End If
        unloadchildform()
        Dim frmverify As New frmutiusergroupverify
        frmverify.MdiParent = Me
        ' This sets the profile option on a fresh verify form.
        frmverify.gcverifyoption = verifytransprofile
        frmverify.Show()
        mnuutiProfileVerify.Enabled = False
    End Sub
    Private Sub mnuUserProfileAudit_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuUserProfileAudit.ItemClick
        Dim gcmenuloader As New frmRptAll
        gcmenuloader.MdiParent = Me
        ' This uses menu index 40. Like the other report items, it neither disables its menu item
        ' nor checks the connection.
        gcmenuloader.pnMenuIndex = 40
        gcmenuloader.Show()
    End Sub
End Class
