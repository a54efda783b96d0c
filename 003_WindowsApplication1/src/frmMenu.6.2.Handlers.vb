Imports DevExpress.XtraBars
Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuExpCDSLFront_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuExpCDSLFront.ItemClick
        If Not Checkrole("Exportbodetforcdslfrontoffice", "Export BO Details for CDSL Front Office") Then Exit Sub
        MainformDisplay()
        ' frmexpdata is shared by all export handlers in the same way, with pcImpExpOption written
        ' before Show on each click.
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "BO Details for CDSL Front-Office"
        frmexpdata.Show()
        mnuExpCDSLFront.Enabled = False
    End Sub

    Private Sub mnuexpCDSLBack_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuexpCDSLBack.ItemClick
        If Not Checkrole("Exportbodetforcdslbackoffice", "Export BO Details for CDSL Back Office") Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "BO Details for CDSL Back-Office"
        frmexpdata.Show()
        mnuexpCDSLBack.Enabled = False
    End Sub

    Private Sub mnuexpNSDLFront_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuexpNSDLFront.ItemClick
        If Not Checkrole("Exportbodetfornsdlfrontoffice", "Export BO Details for NSDL Front Office") Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "BO Details for NSDL Front-Office"
        frmexpdata.Show()
        mnuexpNSDLFront.Enabled = False
    End Sub

    Private Sub mnuexpNSDLClientPoaMapping_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuexpNSDLClientPoaMapping.ItemClick
        If Not Checkrole("Exportpoadetfornsdlfront", "Export POA Details for NSDL Front Office") Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "NSDL Client Poa Mapping Front-Office"
        frmexpdata.Show()
        mnuexpNSDLClientPoaMapping.Enabled = False
    End Sub

    Private Sub mnuutiexport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuutiexport.ItemClick
        If Not Checkrole("ExportAsiancerc", "Export Asian CERC File") Then Exit Sub
        MainformDisplay()
        frmexpdata.MdiParent = Me
        frmexpdata.pcImpExpOption = "Asian CERC Export File"
        frmexpdata.Show()
        mnuutiexport.Enabled = False

    End Sub

End Class
