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

    Private Sub mnuRecieptExport_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuRecieptExport.ItemClick
        frmReceiptFileExport.MdiParent = Me
        frmReceiptFileExport.Show()
        ' There is no role check here; only the menu item is disabled.
        mnuRecieptExport.Enabled = False
    End Sub

    Private Sub mnuCKYCDataReconcile_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCKYCDataReconcile.ItemClick

        Const cModule As String = "CKYCConsentsetting"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub
        ' A new response-file window is created on each click and the item is not disabled, so
        ' repeated clicks open more windows.
        Dim frmckycresp As New frmCKYCResponseFile

        frmckycresp.MdiParent = Me
        frmckycresp.Show()
    End Sub

    Private Sub mnuCKYCConsentsetting_ItemClick(sender As Object, e As ItemClickEventArgs) Handles mnuCKYCConsentsetting.ItemClick

        Const cModule As String = "CKYCConsentsetting"
        Const cModule1 As String = ""
        If Checkrole(cModule, cModule1) = False Then Exit Sub

        ' This window object is reused, so the menu item is disabled once it is shown.
        frmCKYCConsentSetting.MdiParent = Me
        frmCKYCConsentSetting.Show()
        mnuCKYCConsentsetting.Enabled = False
    End Sub

End Class
