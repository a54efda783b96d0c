' Checks the cash-segment code when the SLBM trade box is validated, passing it to Status with the
' table name LDCASHSEGMENT. A failed check with no modification flag set shows an alert, clears
' the cash-segment box and returns focus to it.
Option Compare Text
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraCharts.Native
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors
Partial Public Class frmBulkSubBrokerage
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Any one of these four flags being True suppresses the deactivated-party alert in the handler
    ''' below.
    ''' </summary>
    Private isClientCodeModified As Boolean
    Private isSlbmTradeModified As Boolean
    Private isObSchemeModified As Boolean
    Private isGSchemeModified As Boolean
    Private Sub ctxtldcashsegment_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldslbmtrade.Validating
        Try
            ' A blank value in the control that raised the event skips the lookup, so nothing is
            ' cleared.
            If sender.Text.Trim = "" Then
                Exit Sub
            End If
            Dim tbalm As String = "LDCASHSEGMENT"
            Dim dcm As String = ctxtldcashsegment.Text
            Dim dcm1 As String = ""
            Dim dvcm As Boolean = Status(tbalm, dcm, dcm1, "")
            ' The warning fires only when the status lookup fails and none of the four flags is set;
            ' any one set keeps the cash-segment entry.
            If Not dvcm And Not isClientCodeModified And Not isSlbmTradeModified And Not isGSchemeModified And Not isObSchemeModified Then
                Dim numres As DialogResult = XtraMessageBox.Show(txt_events_not_allowed_from_deactive_party, cxt_Msg_header_alert)
                ctxtldcashsegment.Text = ""
                ctxtldcashsegment.Focus()
            End If
        Catch ex As Exception
            XtraMessageBox.Show(ex.Message, cxt_Msg_header_alert)
            ' Setting Cancel keeps focus on the control after any exception from the lookup or the
            ' alert.
            e.Cancel = True
        End Try
    End Sub

End Class
