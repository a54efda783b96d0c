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

End Class
