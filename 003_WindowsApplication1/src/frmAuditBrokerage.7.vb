' Prints the brokerage audit grid as a landscape preview report with a company header, resets the
' filter inputs, and fills the style list whose choice restyles both the on-screen grid and the
' printed copy. Text comparison makes string checks here case-insensitive, including the F1 help
' lookup by control Tag. Print and restyle both go through the shared appearances object.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Card
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Design
Imports DevExpress.XtraGrid
Imports DevExpress.XtraReports.UI
Imports System.Xml.Serialization
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports DevExpress.XtraBars
Partial Public Class frmAuditBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ' The form's appearances (moAppearances), which its first piece creates and the print and style routines read.
    Private ReadOnly Property XAppearances1 As XAppearances
        Get
            Return moAppearances
        End Get
    End Property

    Private Sub cmdPrint_Click(sender As Object, e As EventArgs) Handles cmdPrint.Click
        ' Printing stops quietly when the grid has no data source or no rows, so no empty report
        ' is built.
        If Me.grvwAuditBankDetails.DataSource Is Nothing Then Exit Sub
        If grvwAuditBankDetails.RowCount = 0 Then
            Exit Sub
        End If
        Try
            CommonFn.SetLandscapeWithPaper()
            Dim strSummaryofrecordsloaded As String = ""
            Dim rptAuditBankDetails As New RptCyteVoAudit
            With rptAuditBankDetails
                ' The integer is implicitly converted to its text form for both the report and
                ' page fields.
                .ntxtReportRepNo.Text = 495
                .ntxtPageRepNo.Text = 495
                .ctxtReportCompanyName.Text = CommonFn.CompanyDetails.companyname
                .ctxtPageCompanyName.Text = CommonFn.CompanyDetails.companyname
                ' The three address lines are trimmed and stacked with line breaks, as are
                ' city/pin and country below.
                .ctxtAddress123.Text = CommonFn.CompanyDetails.Address1.Trim & ControlChars.NewLine & CommonFn.CompanyDetails.Address2.Trim & ControlChars.NewLine & CommonFn.CompanyDetails.Address3.Trim
                .ctxtCityPinCode.Text = CommonFn.CompanyDetails.CityPinCode.Trim & ControlChars.NewLine & CommonFn.CompanyDetails.Country.Trim
                .ctxtState.Text = CommonFn.CompanyDetails.State.Trim

                ' The report grid is bound to the same data source as the on-screen grid, so it
                ' prints the rows currently loaded.
                rptAuditBankDetails.gcConRptClientQry.DataSource = grAuditBankDetails.DataSource
                ' Set before Assign so the copied layout keeps column widths instead of fitting
                ' the page; the setting also stays on the form's view.
                Me.grvwAuditBankDetails.OptionsPrint.AutoWidth = False
                .grVwRptClientQry.Assign(Me.grvwAuditBankDetails, True)
                ' Runs after Assign so the chosen style is applied over the appearance copied from
                ' the form's view.
                Me.XAppearances1.LoadScheme(Me.cboStyleFormats.Text, rptAuditBankDetails.gcConRptClientQry.MainView)
                strSummaryofrecordsloaded = "Brokerage Audit"
                .ctxtReportHeader.Text = strSummaryofrecordsloaded
                .ctxtPageHeader.Text = strSummaryofrecordsloaded
                .ShowPreviewDialog()
            End With
        Catch ex As Exception
            ' Any failure while building or previewing goes to the common handler, and no report
            ' is shown.
            CommonFn.HandleException(ex, Me)
            Return
        End Try
    End Sub

    Private Sub RefreshDetails()
        ' Both dates are reset to the current date and time, and the grid is emptied until a new
        ' search.
        Me.dtxtDatefrom.EditValue = Date.Now
        Me.dtxtDateTo.EditValue = Date.Now
        Me.nchkIgnoreBoth.CheckState = CheckState.Checked
        Me.grAuditBankDetails.DataSource = Nothing
    End Sub

    Private Sub LoadStyleformats()
        Me.cboStyleFormats.Properties.Items.Clear()
        With Me.cboStyleFormats
            .Properties.Items.Add("<Default Format>")
            .Properties.Items.AddRange(Me.XAppearances1.FormatNames)
            ' Index 0 is the default placeholder, so index 1 picks the first named scheme; with no
            ' named schemes nothing is selected here.
            If .Properties.Items.Count > 1 Then
                .SelectedIndex = 1
            End If
        End With

    End Sub
    Private Delegate Sub SearchDetailsDelegate()
    Private Delegate Sub LoadDetailsDelegate()

    Private Sub cboStyleFormats_EditValueChanged(sender As Object, e As EventArgs) Handles cboStyleFormats.EditValueChanged
        ' Forces the grid to create its main view before that view's data source is checked.
        Me.grAuditBankDetails.ForceInitialize()
        ' Parsed as (DataSource Is Nothing) = False, so the scheme is applied only when the grid
        ' is bound.
        If Me.grAuditBankDetails.MainView.DataSource Is Nothing = False Then
            Me.XAppearances1.LoadScheme(cboStyleFormats.Text, Me.grAuditBankDetails.MainView)
        End If
    End Sub

    Private Sub Base_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtOperatorname.KeyDown, ctxtAccountname.KeyDown, ctxtAccountCode.KeyDown, ccboShowDetails.KeyDown, chkCboFreezeColumn.KeyDown
        Try
            If e.KeyCode = Keys.F1 Then
                ' The Tag is read late-bound and matched case-insensitively; tags not listed open
                ' no help.
                Select Case sender.tag
                    Case "strAccountCode"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\Help.chm", HelpNavigator.TopicId, "85")
                    Case "strAccountName"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\Help.chm", HelpNavigator.TopicId, "84")
                    Case "strBrokerId", "strBrokerName"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\Help.chm", HelpNavigator.TopicId, "1228")
                    Case "Operatorname"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\Help.chm", HelpNavigator.TopicId, "1229")
                    Case "dolessthan"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\Help.chm", HelpNavigator.TopicId, "79")
                    Case "showdetailed"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\Help.chm", HelpNavigator.TopicId, "16")
                    Case "ccboShowDetails"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\Help.chm", HelpNavigator.TopicId, "17")
                    Case "chkCboFreezeColumn"
                        Help.ShowHelp(Me, Application.StartupPath & "\Help\Help.chm", HelpNavigator.TopicId, "1492")
                End Select
            End If
        Catch ex As Exception
            ' Errors opening help are reported through the common handler rather than escaping the
            ' key handler.
            CommonFn.HandleException(ex, Me)

        End Try
    End Sub
End Class
