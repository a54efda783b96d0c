' Runs an audit report form where the user sets criteria, loads the results into a DevExpress grid
' and exports them. The form handles the input events itself and hands validation, list filling
' and cell coloring to a frmAuditLDReportsLogic object held in ccblogic. That object and the
' grid's ReportHelper are built in FrmCustomerVerificationLogicDestroyed, which has to run before
' the load, display, focus and cell-drawing handlers, since each of them calls ccblogic. A
' successful display locks the criteria controls and unlocks the freeze-column picker, and
' ClearControlValues reverses that. Option Compare Text makes the string comparisons below
' case-insensitive.
Option Compare Text

Imports CCMService.Common

Imports CCMService.Common.Utils
Imports CCMService.Common.Utils.Extensions
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraSplashScreen

Partial Public Class frmAuditLDReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Picks the extra argument that CustomDrawCell passes to ColorChangeAudit.
    ''' </summary>
    Friend auditColumnType As GridColumns.AuditColumn
    Friend gridReportHelper As ReportHelper
    Friend reportname As String
    Private ccblogic As frmAuditLDReportsLogic

    ''' <summary>
    ''' Result table read by BuildExportHeader for its row and column counts.
    ''' </summary>
    Friend dtFinalReports As DataTable

    Private Delegate Sub genGridDetails()

    Private Delegate Sub fillGridformats()
    Private Delegate Sub fillCredcmbval()

    ''' <summary>
    ''' Exports the visible grid to an .xlsx file the user picks. The default name is the user's
    ''' local path plus a 14-digit timestamp from the yyyyMMddHHmmss pattern and a fixed suffix. An
    ''' empty grid stops the export before any prompt, and the Finally block disables the close item
    ''' on every exit, including Exit Sub and errors.
    ''' </summary>
    Private Sub butExportGrid_Click() Handles Me.ExportGridClicked
        Try

            Dim strXlsxExportFileName As String = ApplicationStartup.GetUserLocalPath()
            strXlsxExportFileName += Now.ToString("yyyyMMddHHmmss") + "AuditLDSummaryReports.xlsx"

            If grvwAuditBankDetails.RowCount = 0 Then

                XtraMessageBox.Show("Grid is empty unable to Export", "LDCustCAPSSS" & Text)
                Return
            End If


            If (XtraMessageBox.Show("Do you want to export grid data to excel file?", "LDCustCAPSSS" & Text, MessageBoxButtons.YesNo) = DialogResult.Yes) Then
                ' The close item stays enabled while the save dialog is open and is disabled again
                ' when the export ends.
                WaitForm.Instance.SetItemEnabled(ApexMain.lblClose.Name, True)

                With frmMenu.Cmdlg

                    .Title = Me.Text
                    .InitialDirectory = ApplicationStartup.GetUserLocalPath()
                    .FileName = strXlsxExportFileName
                    .CheckFileExists = False
                    .CheckPathExists = True

                    If (.ShowDialog() = DialogResult.OK) Then
                        If frmMenu.Cmdlg.FileName = "" Then
                            Exit Sub
                        End If

                        Dim strExcelName = frmMenu.Cmdlg.FileName
                        grvwAuditBankDetails.ExportToXlsx(strExcelName)
                        WaitForm.Instance.SetItemEnabled(ApexMain.lblClose.Name, False)

                        XtraMessageBox.Show("Export Completed", "LDCustCAPSSS" & Text)
                    End If
                End With

            Else
                ' When the user declines, the common grid settings are applied to the grid again
                ' and nothing is written.
                GridFormattings.CommonGridSettings(grvwAuditBankDetails, Me, True, Nothing, Nothing, False, False, False)
            End If

        Catch ex As Exception
            ApplicationStartup.ApplicationHandleError(ex, Me)
        Finally
            WaitForm.Instance.SetItemEnabled(ApexMain.lblClose.Name, False)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a target folder and, only on OK, passes it with formatFiles to
    ''' ApplicationStartup.ExportFiles. The dialog is disposed whether or not a folder was chosen.
    ''' </summary>
    Private Sub ExportGrid(formatFiles As String)

        Dim m1Export As Tuple(Of Boolean, Integer) = ApplicationStartup.ExportFilePath(ApplicationStartup.BassePath & formatFiles, formatFiles, Nothing)
        Dim formatDialog As New FolderBrowserDialog

        If formatDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ApplicationStartup.ExportFiles(formatDialog.SelectedPath, formatFiles)

        End If

        formatDialog.Dispose()
        formatDialog = Nothing


    End Sub

    ''' <summary>
    ''' Leaving the show-details box refreshes the list through the logic object.
    ''' </summary>
    Private Sub ccboShowDetails_LostFocus(sender As Object, e As EventArgs) Handles ccboShowDetails.LostFocus
        ccblogic.FileListLDVGrid()
    End Sub

    ''' <summary>
    ''' Each cell draw goes to ColorChangeAudit, with "50" as the last argument only when
    ''' auditColumnType is AuditColumn.Instance.
    ''' </summary>
    Private Sub grvwAuditBankDetails_CustomDrawCell(sender As Object, e As RowCellCustomDrawEventArgs) Handles grvwAuditBankDetails.CustomDrawCell

        If auditColumnType.Equals(GridColumns.AuditColumn.Instance) Then

            ccblogic.ColorChangeAudit(sender, e, "", "50")

        Else
            ccblogic.ColorChangeAudit(sender, e, "", "")

        End If

    End Sub


    ''' <summary>
    ''' A new report type hides the client-code group box, so results from the old type are not left
    ''' on view.
    ''' </summary>
    Private Sub CcboReportType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ccboReportType.SelectedIndexChanged
        GridVisibleFalse()
    End Sub
    ''' <summary>
    ''' On F1 from any listed criteria control, the Tag of the sender selects a Case that opens the
    ''' help file under the startup path. Only the first matching Case runs.
    ''' </summary>
    Private Sub Operatorname_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtOperatorname.KeyDown, dteDateTo.KeyDown, dteDateFrom.KeyDown, chkCboFreezeColumn.KeyDown, ccboShowDetails.KeyDown

        Try
            If e.KeyCode = Keys.F1 Then


                Select Case sender.Tag

                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & ApexConstant.ApexHelpConstant, HelpNavigator.TopicId, "")

                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & ApexConstant.ApexHelpConstant, HelpNavigator.TopicId, "")

                    Case "", ""
                        Help.ShowHelp(Me, Application.StartupPath & ApexConstant.ApexHelpConstant, HelpNavigator.TopicId, "")

                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & ApexConstant.ApexHelpConstant, HelpNavigator.TopicId, "")

                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & ApexConstant.ApexHelpConstant, HelpNavigator.TopicId, "")

                    Case ""
                        Help.ShowHelp(Me, Application.StartupPath & ApexConstant.ApexHelpConstant, HelpNavigator.TopicId, "")

                End Select


            End If

        Catch ex As Exception
            ApplicationStartup.ApplicationHandleError(ex, Me)

        End Try


    End Sub


    ''' <summary>
    ''' Sends the menu's logo, panel and motto to the back so this form is not hidden behind them.
    ''' </summary>
    Private Sub frmAuditLDReports_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        frmMenu.PicApexLogo.SendToBack()
        frmMenu.PnlCntrApexlogo.SendToBack()
        frmMenu.lblapexMoto.SendToBack()


    End Sub

    ''' <summary>
    ''' Builds the grid's ReportHelper around the style-format and freeze-column controls, and
    ''' creates ccblogic with this form as its owner.
    ''' </summary>
    Private Sub FrmCustomerVerificationLogicDestroyed()
        gridReportHelper = New ReportHelper(grvwAuditBankDetails, cboStyleFormats, chkCboFreezeColumn, Nothing, GridOperation.GridType.GridView)
        ccblogic = New frmAuditLDReportsLogic(Me)

    End Sub

    ''' <summary>
    ''' Returns the criteria to their starting state: criteria enabled, freeze column disabled, both
    ''' dates set to now, and the grid left with no data and no columns.
    ''' </summary>
    Private Sub ClearControlValues()
        ApprovedTextDisabled(True)
        dteDateFrom.EditValue = DateTime.Now
        dteDateTo.EditValue = DateTime.Now
        nchkReportonAll.CheckState = CheckState.Unchecked

        chkCboFreezeColumn.Text = String.Empty
        grAuditBankDetails.DataSource = Nothing
        grvwAuditBankDetails.Columns.Clear()

    End Sub
    ''' <summary>
    ''' Places the form at the top left, then fills fiscal years and the file list before clearing.
    ''' The bank-summary lock comes after ClearControlValues, because that call re-enables
    ''' ccboShowDetails. For that report the box is fixed at index 1.
    ''' </summary>
    Private Sub frmCustomerVerificationReport_Load()
        Top = 0
        Left = 0
        ccblogic.FiscalYears()
        ccblogic.FileListLDVGrid()

        ClearControlValues()

        If reportname = AuditString.AudittitleBankSummary Then
            ccboShowDetails.SelectedIndex = 1
            ccboShowDetails.Enabled = False
            nchkReportonAll.Enabled = True
        End If

        WaitForm.Instance.SetItemEnabled(ApexMain.lblClose.Name, False)

    End Sub
    ''' <summary>
    ''' True enables every criteria control and disables the freeze-column picker. False does the
    ''' reverse, as after a successful display.
    ''' </summary>
    Private Sub ApprovedTextDisabled(ByVal erate As Boolean)
        ccboShowDetails.Enabled = erate
        ccboReportType.Enabled = erate
        dteDateFrom.Enabled = erate
        dteDateTo.Enabled = erate
        cboStyleFormats.Enabled = erate
        chkCboFreezeColumn.Enabled = Not erate

    End Sub
    ''' <summary>
    ''' Shows the wait splash and validates the criteria. IsValidateCriteria is used when reportname
    ''' is empty and ValidateCriteriaLD otherwise. Criteria are locked only if validation returns
    ''' True, and the splash closes in Finally even after an error.
    ''' </summary>
    Private Sub butDisplayGrid_Click()
        SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        Try
            Dim status As Boolean = False
            If reportname = "" Then

                status = ccblogic.IsValidateCriteria()
            Else
                status = ccblogic.ValidateCriteriaLD()
            End If

            If status Then
                ApprovedTextDisabled(False)
            End If

        Catch ex As Exception
            ApplicationStartup.ApplicationHandleError(ex, Me)

        Finally

            SplashScreenManager.CloseForm(False)

        End Try

    End Sub


    Private Sub GridVisibleFalse()

        grpboxClientCode.Visible = False

    End Sub


    ''' <summary>
    ''' Joins the row count plus 5 and the column count, three times, into a header string. For
    ''' example, 10 rows and 4 columns embed "15" and then "4". If an error is handled, the result
    ''' is never assigned and the function returns Nothing.
    ''' </summary>
    Private Function BuildExportHeader() As String
        Try
            Dim strHeader As String = ""
            strHeader += ""
            strHeader = strHeader & "" & CStr(dtFinalReports.Rows.Count + 5) & ""
            strHeader = strHeader & "" & CStr(dtFinalReports.Columns.Count) & ""
            strHeader = strHeader & "" & CStr(dtFinalReports.Columns.Count) & ""
            strHeader = strHeader & "" & CStr(dtFinalReports.Columns.Count) & ""
            strHeader += ""
            strHeader += ""
            BuildExportHeader = strHeader

        Catch ex As Exception
            ApplicationStartup.ApplicationHandleError(ex, Me)

        End Try

    End Function

    ''' <summary>
    ''' Checking the box disables the operator-name field. Unchecking enables it again and clears
    ''' its text.
    ''' </summary>
    Private Sub OperatornameCheckedChanged(sender As Object, e As EventArgs) Handles nchkOperator.Click

        If nchkOperator.Checked = True Then
            ctxtOperatorname.Enabled = False

        Else
            ctxtOperatorname.Enabled = True
            ctxtOperatorname.Text = ""

        End If

    End Sub
#Region "Flow Layout Panel"

    Private Sub FlowLayPnlCriteria_Paint(sender As Object, e As PaintEventArgs) Handles FlowLayPnlCriteria.Paint


    End Sub

#End Region


End Class
