Option Compare Text

Imports DevExpress.XtraBars.Docking
Imports DevExpress.XtraTreeList
Imports System.ServiceModel
Imports DevExpress.XtraEditors.ButtonEdit
Imports DevExpress.Utils

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuMailmerge_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuMailmerge.ItemClick
        Call MainformDisplay()
        FrmMailMergeNewRichedit.MdiParent = Me
        FrmMailMergeNewRichedit.Show()
    End Sub


    Private Sub mnuPOAExport_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPOAExport.ItemClick
        Dim lcmenuname As String = "ExportPOA"
        Dim lcformName As String = "Export POA Details"
        Dim lcview As Boolean
        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmexpdata.MdiParent = Me
            ' frmexpdata is shared with the NSDL POA modification export. The option set here
            ' decides which export the instance performs.
            frmexpdata.pcImpExpOption = "Export POA"
            frmexpdata.Show()
            mnuPOAExport.Enabled = False
        End If
    End Sub

    Private Sub mnuexpnsdlmodclpoa_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuexpnsdlmodclpoa.ItemClick
        Dim lcmenuname As String = "NSDLPOASignModify"
        Dim lcformName As String = ""
        Dim lcview As Boolean
        lcview = CheckRole(lcmenuname, lcformName)
        If lcview = False Then
            Exit Sub
        Else
            Call MainformDisplay()
            frmexpdata.MdiParent = Me
            frmexpdata.pcImpExpOption = "NSDL POA Modification"
            frmexpdata.Show()
            mnuexpnsdlmodclpoa.Enabled = False
        End If
    End Sub

End Class
