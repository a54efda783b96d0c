' Option Compare Text makes string comparisons here case-insensitive. The form's load, Escape-key
' and closing handlers share the report object, data table, title and report-mode flag declared
' below. Load builds a fresh report and table, reloads the report with the mode flag raised, then
' clears the form. Escape either unbinds the grid or hides the filter panel, depending on the
' active menu index. Closing is cancelled unless allowed elsewhere.
Option Compare Text

Imports CCMService.Entity
Imports System.Windows.Forms
Imports DevExpress.XtraEditors

Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    Dim p_oReport As clsReport
    Dim p_oDt As DataTable
    Dim p_sTitle As String
    Dim _WithCashonbank As Boolean
    ''' <summary>
    ''' Report-mode flag, True only while the load handler runs Formload and ReportReload, then
    ''' reset to False.
    ''' </summary>
    Dim lblnReportMode As Boolean

    Private Sub frmRptAll_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            p_bActiveForm = True
            ' Closing is cancelled unless the toolbar's Close set mblnCancel, but Clear still runs
            ' below, so a cancelled close still clears the form.
            If mblnCancel = False Then
                e.Cancel = True
            End If

            Call Clear()

        Catch ex As Exception
            ShowErrMsg(ex, Me)
        End Try
    End Sub

    Private Sub frmRptAll_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                ' For these enquiry and rates menus, Escape only unbinds the grid and leaves the
                ' form open.
                If pnMenuIndex = ID_ENQ_SALES Or pnMenuIndex = ID_ENQ_DISC_SERIES Or pnMenuIndex = ID_ENQ_COMMISSION Or pnMenuIndex = ID_ENQ_OVERRIDE Or pnMenuIndex = ID_ENQ_OVERRIDE_SERIES Or pnMenuIndex = ID_ENQ_DATA_TRANSFER Or pnMenuIndex = ID_RATES Then

                    If XtraMessageBox.Show("Are you sure you want to close the form?", "Confirmation" & Text, MessageBoxButtons.OKCancel) = Windows.Forms.DialogResult.OK Then
                        grConMain.DataSource = Nothing
                    End If

                Else

                    ' For any other menu, confirming hides the filter panel behind the grid so the
                    ' grid shows again.
                    If XtraMessageBox.Show("Are you sure you want to close the form?", "Confirmation" & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        UsrRptComFilter1.Visible = False
                        UsrRptComFilter1.SendToBack()
                        grConMain.BringToFront()
                    End If

                End If

            End If

        Catch ex As Exception
            ShowErrMsg(ex, Me)
        End Try
    End Sub

    Private Sub frmRpt_CCMS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            p_oReport = New clsReport
            p_oDt = New DataTable
            ' The flag is raised before Formload and ReportReload, so both run while it is True.
            lblnReportMode = True
            Dim bLoaded = Formload()
            Call ReportReload()

            ' The title is set only when the reload found records; otherwise it stays as it was,
            ' Nothing on a first load.
            If p_oReport.p_bRecordfound Then
                p_sTitle = FORM_RPT_COMMISSION_RECONCILE
            End If
            Call Clear()
            lblnReportMode = False
        Catch ex As Exception
            ShowErrMsg(ex, Me)
        End Try
    End Sub

End Class
