' Listens for key presses on this report form, checks for R or F3, and sends any exception from
' that check to the shared crash log together with the form.
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraExport
Imports Renci.SshNet
Imports System.Windows.Forms
Imports DevExpress.XtraGrid.Views.Grid
Imports Lidgers.frmLedger
Imports DevExpress.Utils.VisualEffects
Imports DevExpress.XtraReports.UI
Imports DevExpress.DataProcessing.InMemoryDataProcessor
Imports DevExpress.XtraEditors
Imports DevExpress.Pdf.Native.BouncyCastle.Utilities
Imports DevExpress.XtraCharts.Designer.Native
Imports DevExpress.DataAccess.Native.Sql
Imports DevExpress.ClipboardSource.SpreadsheetML

Partial Public Class frmComRptClmast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub frmComRptClmast_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            ' KeyValue is the key code without modifier flags, so R pressed with Ctrl or Shift
            ' matches here just like a plain R.
            If e.KeyValue = Keys.R Or e.KeyValue = Keys.F3 Then

            End If
        Catch ex As Exception
            ' The exception is reported and not rethrown, so a failure here never stops the form's
            ' key handling.
            gobjCrashLog.PublishException(ex, Me)
        End Try
    End Sub
End Class
