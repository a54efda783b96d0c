' Sets up the LD client import form when it loads. It pins the form to the top-left corner, sends
' the main form's logo and motto controls to the back, and turns on key preview. It then passes a
' list of captions to LDToolBar.LD_ToolBar to build the form's bar, shows each captioned bar item
' with its caption copied into Tag, and finally calls ReportDisplay. Any exception in that
' sequence goes to objErrorLog.ExceptionEmail along with this form. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Imports System.ServiceModel
Imports TORVEDOR

Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors

Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity

Partial Public Class frmLDClientImport
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub frmLDClientImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim ArrCmnHelpContrl As New ArrayList()
        Dim ArrCmmnHlprButtonPrevilege As New ArrayList()
        Dim S_DEFAULT_WIDTH As String = ""
        Dim S_DEFAULT_HEIGHT As String = ""
        Dim barButtons As String = ""
        ' The form is placed at 0,0, and frmMain's logo picture, panels and motto label are sent
        ' behind their sibling controls.
        Me.Top = 0
        Me.Left = 0
        frmMain.PicApexLogo.SendToBack()
        frmMain.PnlCntrApexlogo.SendToBack()
        frmMain.lblapexMoto.SendToBack()
        frmMain.PnlApexMoto.SendToBack()
        Me.KeyPreview = True
        Try
            Dim FormReportList As New List(Of String)
            FormReportList.Add("Client,Details Import Excel")
            FormReportList.Add("Condonation Refund")
            FormReportList.Add("Condonation Settlement")
            FormReportList.Add("Condonation Penality")
            FormReportList.Add("Statement of Perpetration and Consequence of Offences [Receiver]")

            FormReportList.Add("Liquidation Details")
            FormReportList.Add("Liquidation Details [Firm Wise]")

            FormReportList.Add("Pending Liquidation Details")
            FormReportList.Add("LD Client Detail")
            FormReportList.Add("Reversal Report")

            FormReportList.Add("LD Alert Reports")
            FormReportList.Add("LD Summary")
            FormReportList.Add("Client LD Detail[Rptview]")
            FormReportList.Add("Liquidation Details Report [Firm Wise]")
            FormReportList.Add("Liquidation Details Report [Voucher Wise]")
            FormReportList.Add("Printing LD Details")
            FormReportList.Add("Addition LD A & E")
            FormReportList.Add("Liquidation Refund Report")
            FormReportList.Add("Surrender LD Summary")
            FormReportList.Add("Addition LD A & E firmwise")
            FormReportList.Add("New LD A & E")



            FormReportList.Add("Bulk Cn Normalisation")
            FormReportList.Add("Bulk LD Normalisation")


            objLDToolBar = New LDToolBar
            ArrCmnHelpContrl = New ArrayList()
            Dim i As Integer
            ' ArrayList.Add returns the new element's index, so i is 0, fromManageLD is 1 and
            ' frommanagecln is 3, because Condonation takes index 2.
            i = ArrCmnHelpContrl.Add("Zensatro")
            Dim fromManageLD As Integer
            fromManageLD = ArrCmnHelpContrl.Add("Import")
            Dim frommanagecln As Integer
            ArrCmnHelpContrl.Add("Condonation")
            frommanagecln = ArrCmnHelpContrl.Add("Regular Condonation")
            ArrCmnHelpContrl.Add("Security Losses")
            objLDToolBar = New LDToolBar
            ' LD_ToolBar receives this form, its bar manager, Bar1 and the caption list in the
            ' order they were added.
            objLDToolBar.LD_ToolBar(Me, Me.BarManagerRptAll, Me.Bar1, ArrCmnHelpContrl)
            ' Items whose caption is empty or only whitespace are left unchanged. Every other item
            ' is made visible and its Tag is set to the caption text.
            For Each bi In Me.BarManagerRptAll.Items
                If Not bi.Caption.Trim = "" Then
                    bi.Visible = True
                    bi.Tag = bi.Caption
                End If
            Next
            ' ReportDisplay runs only after the bar items are set up. If any earlier step throws,
            ' it is skipped and the catch reports the error instead.
            ReportDisplay()
        Catch ex As Exception
            Call objErrorLog.ExceptionEmail(ex, Me)
        End Try
    End Sub
End Class
