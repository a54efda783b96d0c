Option Compare Text

Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTreeList
Imports System.ServiceModel
Imports DevExpress.XtraEditors.ButtonEdit
Imports DevExpress.Utils

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuIMPKRA_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuIMPKRA.ItemClick
        Dim lcmenuname As String = "ImportKraResponce"
        Dim lcformName As String = ""
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmImpData.MdiParent = Me
            ' frmImpData is one default instance shared by several import menus. pcImpexpOption
            ' must be set before each Show to choose which import it runs.
            frmImpData.pcImpexpOption = "KRA Response"
            frmImpData.Show()
            mnuBank.Enabled = False
        End If


    End Sub

    Private Sub clverifyforretransm_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles clverifyforretransm.ItemClick
        Dim lcmenuname As String = "Transmittedclientverify"
        Dim lcformName As String = "Modified Client Verification"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmClientVerify.MdiParent = Me
            VerifyInfi.Enabled = False
            frmClientVerify.gcVerifyoption = "Modified Client Verify"
            frmClientVerify.Show()
            clverifyforretransm.Enabled = False
        End If
    End Sub

    Private Sub mnuImpdpb9_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuImpdpb9.ItemClick
        Dim lcmenuname As String = "Importcdsldpb9"
        Dim lcformName As String = "BO Details DPS9"
        Dim lcview As Boolean

        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmImpData.MdiParent = Me
            frmImpData.pcImpexpOption = "BO Details DPS9"
            frmImpData.Show()
            mnuImpdpb9.Enabled = False
        End If
    End Sub

    Private Sub mnuMailmerge_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailmerge.ItemClick
        Call MainformDisplay()
        FrmMailMergeNewRichedit.MdiParent = Me
        FrmMailMergeNewRichedit.Show()
    End Sub


End Class
