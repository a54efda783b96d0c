Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports CCMBusinessLogic.BusinessLogicLayer
Imports CCMBusinessEntities
Imports CCMBusinessEntities.GeneralEntity
Imports DevExpress.Spreadsheet
Imports CCMService.CCMWebService
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraSpreadsheet.Commands
Imports DevExpress.XtraSpreadsheet.Model
Imports DevExpress.XtraBars
Imports BarItem = DevExpress.XtraBars.BarItem

Partial Public Class frmMenu
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub mnuUpdateLicense_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuUpdateLicense.ItemClick
        ' Only a Yes answer calls updateLic. Any other answer returns without calling it.
        If XtraMessageBox.Show("Do you want to Import License File", "ZENSATRO - License", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            updateLic()
        Else
            Exit Sub
        End If
    End Sub


    Private Sub mnuDomainname_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuDomainname.ItemClick
        Const cModule As String = "Domainname"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        FrmDomainName.MdiParent = Me
        FrmDomainName.Show()
        mnuDomainname.Enabled = False
    End Sub

    Private Sub mnuAutoSMSsetting_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuAutoSMSsetting.ItemClick
        frmAutosmsmailsetting.MdiParent = Me
        frmAutosmsmailsetting.Show()
        mnuAutoSMSsetting.Enabled = False
    End Sub

    Private Sub mnuDishonorExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuDishonorExport.ItemClick
        frmDishonorEntry.MdiParent = Me
        frmDishonorEntry.Show()
        mnuDishonorExport.Enabled = False
    End Sub
    Private Sub mnuCommoditymaster_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCommoditymaster.ItemClick
        frmCommoditymaster.MdiParent = Me
        frmCommoditymaster.Show()
        mnuCommoditymaster.Enabled = False

    End Sub

End Class
