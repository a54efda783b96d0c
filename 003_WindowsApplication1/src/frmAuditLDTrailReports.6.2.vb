' Resets the audit filter inputs, previews the grid's audit rows as a printable report, and
' applies named style schemes to grid views. Printing copies the on-screen view's data and layout
' into the report's own grid view, then applies the selected scheme and opens a preview. The style
' list is filled from moapp's format names, and picking a style reapplies it to the on-screen grid
' once data is bound.
Imports System.Data.SqlClient
Imports System.Web.Mail
Imports DevExpress.XtraSpreadsheet.Menu
Imports DevExpress.BarCodes
Imports DevExpress.Tutorials
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both dates get the current date and time, and the grid's results are unbound so no earlier
    ''' rows remain on screen.
    ''' </summary>
    Private Sub clearform()
        dtxtDatefrom.EditValue = Date.Now
        dtxtDateTo.EditValue = Date.Now
        nchkIgnoreBoth.CheckState = CheckState.Checked
        grAuditBankDetails.DataSource = Nothing
    End Sub

    '**************************************************************************** 
    '****************************************************8 Audit Trail Form ****** 
    '**************************************************************************** 
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        ' Nothing to print when no data is bound or the view shows zero rows.
        If grvwAuditBankDetails.DataSource Is Nothing Then Exit Sub
        If grvwAuditBankDetails.RowCount = 0 Then Exit Sub
        Try
            SetCompanydetails()
            Dim rptheadname As String = ""
            Using rpt As New RptCyteVoAudit
            With rpt
                .ntxtReportRepNo.Text = 495
                .ntxtPageRepNo.Text = 495
                .ctxtReportCompanyName.Text = gcCompanyName
                .ctxtPageCompanyName.Text = gcCompanyName
                .ctxtAddress123.Text = Trim(gccompanyAdd1) & " " & Trim(gcCompanyAdd2) & " " & Trim(gcCompanyAdd3)
                .ctxtCityPinCode.Text = Trim(gcCompanyCity) & " " & Trim(gcCompanypin)
                .ctxtState.Text = Trim(gcCompanyState)
                .gcConRptClientQry.DataSource = grvwAuditBankDetails.DataSource
                ' Auto width is turned off before the layout is copied, so columns keep their own
                ' widths instead of shrinking to the page.
                grvwAuditBankDetails.OptionsPrint.AutoWidth = False
                .grVwRptClientQry.Assign(grvwAuditBankDetails, True)
                For cntcol = 0 To .grVwRptClientQry.Columns.Count - 1
                    .grVwRptClientQry.Columns(cntcol).AppearanceHeader.TextOptions.WordWrap = True
                Next

                ' The scheme is loaded after the layout is copied, so the chosen style is not
                ' overwritten by the copy.
                moapp.LoadScheme(cboStyleFormats.Text, .grVwRptClientQry)
                rptheadname = "LD Brokerage Audit Details"
                .ctxtReportHeader.Text = rptheadname
                .ctxtPageHeader.Text = rptheadname
                ' The preview is modal, and the report is disposed by the Using block once the
                ' preview closes.
                .ShowPreviewDialog()
            End With
            End Using
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub InitStyles()
        cboStyleFormats.Properties.Items.Clear()
        With cboStyleFormats
            ' A blank first entry stands for no style; index 1 selects the first real format when
            ' there is one.
            .Properties.Items.Add(" ")
            .Properties.Items.AddRange(moapp.FormatNames)
            If .Properties.Items.Count > 1 Then .SelectedIndex = 1
        End With
    End Sub
    Private Sub cboStyleFormats_EditValueChanged(sender As Object, e As EventArgs) Handles cboStyleFormats.EditValueChanged
        ' Forces the grid to initialize so its main view can be checked for bound data before a
        ' scheme is applied.
        grAuditBankDetails.ForceInitialize()
        If Not grAuditBankDetails.MainView.DataSource Is Nothing Then moapp.LoadScheme(cboStyleFormats.Text, grAuditBankDetails.MainView)
    End Sub

    Private Sub nchkReportonAll_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkReportonAll.CheckStateChanged
        ' The report type can be chosen only when the box is unchecked; both checked and
        ' indeterminate states disable it.
        If nchkReportonAll.CheckState = CheckState.Unchecked Then
            ccboReportType.Enabled = True
        Else
            ccboReportType.Enabled = False

        End If
    End Sub

    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()

End Class
