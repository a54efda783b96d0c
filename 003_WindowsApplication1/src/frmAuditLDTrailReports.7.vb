' Lets the user print the audit grid as a report and pick a style scheme for the grid. Print
' copies the on-screen view's data and layout into the report's grid, wraps its headers, applies
' the chosen scheme, fills the company header fields and shows a preview. The style combo is
' filled from the form's appearance format names, and changing it restyles the on-screen grid once
' that grid has data.
Imports TORVEDOR
Imports DevExpress.XtraEditors
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Design
Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    ' The form's appearances (muXAppearances), which the designer piece creates and the print and style routines read.
    Private ReadOnly Property gridAppearances As DevExpress.XtraGrid.Design.XAppearances
        Get
            Return muXAppearances
        End Get
    End Property

#Region "Form events"
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        ' Printing needs a bound grid with at least one row; otherwise the click does nothing.
        If Me.grvwAuditBankDetails.DataSource Is Nothing Then Exit Sub
        If Me.grvwAuditBankDetails.RowCount = 0 Then Exit Sub
        Try
            CFOpenForm()
            Dim lstrfilterOptions As String = ""
            ' The Using block disposes the report once the modal preview dialog closes.
            Using rptObj As New RptCyteVoAudit

            With rptObj
                .ntxtReportRepNo.Text = 495
                .ntxtPageRepNo.Text = 495
                .ctxtReportCompanyName.Text = GetCustomCompFullName
                .ctxtPageCompanyName.Text = GetCustomCompFullName
                ' Each address part is trimmed and joined with the text from
                ' LookupLangFieldName(5403).
                .ctxtAddress123.Text = GetCompAdd1.Trim + LookupLangFieldName(5403) + GetCompAdd2.Trim + LookupLangFieldName(5403) + GetCompAdd3.Trim
                .ctxtCityPinCode.Text = GetCompCity.Trim + LookupLangFieldName(5403) + GetCompPinCode.Trim
                .ctxtState.Text = GetCompState.Trim
                .gcConRptClientQry.DataSource = Me.grvwAuditBankDetails.DataSource
                ' AutoWidth is turned off before Assign copies this view, so the report view takes
                ' that setting too; the screen view also keeps it off afterwards.
                Me.grvwAuditBankDetails.OptionsPrint.AutoWidth = False
                .grVwRptClientQry.Assign(Me.grvwAuditBankDetails, True)
                For i As Integer = 0 To .grVwRptClientQry.Columns.Count - 1
                    .grVwRptClientQry.Columns(i).AppearanceHeader.TextOptions.WordWrap = True
                Next i
                ' The report grid gets the same scheme as the one selected for the screen grid.
                Me.gridAppearances.LoadScheme(cboStyleFormats.Text, .grVwRptClientQry)
                lstrfilterOptions = LookupLangFieldName(4684091)
                .ctxtReportHeader.Text = lstrfilterOptions
                .ctxtPageHeader.Text = lstrfilterOptions
                .ShowPreviewDialog()
            End With
            End Using
        Catch ex As Exception
            HandleException(ex, Me)
        End Try
    End Sub
#End Region

#Region "Procedure and function"

    Private Delegate Sub BindIgnoreDead()

    Private Sub ClearRecord()
        ' Both dates reset to the current date and time.
        Me.dtxtDatefrom.EditValue = Date.Now
        Me.dtxtDateTo.EditValue = Date.Now
        Me.nchkIgnoreBoth.CheckState = CheckState.Checked
        Me.grAuditBankDetails.DataSource = Nothing
    End Sub

    Private Delegate Sub AssignReport()

    Private Sub BindFormatStyles()
        Me.cboStyleFormats.Properties.Items.Clear()
        With Me.cboStyleFormats
            .Properties.Items.Add(LookupLangFieldName(5403))
            Me.cboStyleFormats.Properties.Items.AddRange(Me.gridAppearances.FormatNames)
            ' The first item is the lookup text and scheme names follow, so index 1 is the first
            ' scheme; with three format names there are four items and index 1 is selected.
            If .Properties.Items.Count > 1 Then .SelectedIndex = 1
        End With
    End Sub

    Private Sub cboStyleFormats_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboStyleFormats.EditValueChanged
        ' ForceInitialize makes sure the main view exists before its data source is checked.
        Me.grAuditBankDetails.ForceInitialize()
        If Me.grAuditBankDetails.MainView.DataSource Is Nothing Then Exit Sub
        Me.gridAppearances.LoadScheme(cboStyleFormats.Text, Me.grAuditBankDetails.MainView)
    End Sub

#End Region

#Region "Designer"
    Private Sub nchkReportonAll_CheckStateChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nchkReportonAll.CheckStateChanged
        ' The report type combo is enabled only when the box is unchecked; checked or
        ' indeterminate disables it.
        If Me.nchkReportonAll.CheckState = CheckState.Unchecked Then
            Me.ccboReportType.Enabled = True
        Else
            Me.ccboReportType.Enabled = False
        End If
    End Sub
#End Region
End Class
