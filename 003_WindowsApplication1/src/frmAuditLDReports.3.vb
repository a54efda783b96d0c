' Handles column editing, toolbar buttons, keyboard shortcuts, printing and Excel export for the
' audit grid grvwAuditBankDetails. A shortcut-menu event supplies a separator-joined column
' definition. That definition is applied to the grid, looked up in ACC_NEW_SCREEN_COLUMNS, opened
' in the expression editor and written back to that table. The result is then saved as a layout
' file and a database layout. Printing copies the grid's data source, repository items and layout
' into a report preview, and keyboard shortcuts call the same button handlers. Option Compare Text
' makes every string comparison here case-insensitive, including the column type and alignment
' checks.
Option Compare Text

Imports CCMService
Imports System
Imports System.Collections
Imports System.Data.OleDb
Imports System.IO
Imports System.Math
Imports System.Data.SqlClient
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors
Imports System.IO.Compression
Imports WindowsApplication1.FileWrapper
Imports CCMService.Entity
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Filtering
Imports WindowsApplication1.Connection
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet
Imports CCMService.Common
Imports System.Web.Script.Serialization
Imports CCMService.Core
Imports DevExpress.CodeParser
Imports DevExpress.XtraPrinting
Imports TORVEDOR.ConnectionDetails
Imports System.Security.Cryptography

Partial Public Class frmAuditLDReports
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Used only by cmdPrint_Click to apply the chosen style; if it is Nothing there, the style
    ''' call throws and ErrorHandler reports it.
    ''' </summary>
    Friend oReportHelper As ReportHelper

    ''' <summary>
    ''' Raised by the Excel button and Ctrl+C; the form exports nothing itself, and with no
    ''' subscriber RaiseEvent does nothing.
    ''' </summary>
    Public Event ExportToExcel As ExportToExcelEventHandler

#Region "Handles Columns for Insert/update for Expressions"

    ''' <summary>
    ''' sMenuItem must hold at least five fields split by GBL_COLUMN_FIELD_SEPARATOR: field name,
    ''' caption, width, alignment and type, in that order. A blank item does nothing. Fewer than
    ''' five fields, or a width that is not numeric, throws and goes to ErrorHandler.
    ''' </summary>
    Private Sub mnuColumnName_Click(ByVal sMenuItem As String) Handles moShortCutMenu.NewcolumnName

        Dim sColumnName As String = ""
        Dim sDispColName As String = ""
        Dim nWidth As Integer
        Dim sAlignment As String = ""
        Dim sColumnType As String = ""
        Dim sSQLstatement As String = ""

        Try

            If sMenuItem.ToString.Trim <> "" Then
                Dim sColumns() As String
                sColumns = Split(sMenuItem, GBL_COLUMN_FIELD_SEPARATOR)
                sColumnName = sColumns(0).Trim
                sDispColName = sColumns(1).Trim
                nWidth = sColumns(2).Trim
                sAlignment = sColumns(3).Trim
                sColumnType = sColumns(4).Trim

                ' The field is added only when missing, so choosing an existing column
                ' reconfigures it instead of adding a duplicate.
                If grvwAuditBankDetails.Columns.ColumnByFieldName(sColumnName) Is Nothing Then
                    grvwAuditBankDetails.Columns.AddField(sColumnName)
                End If

                grvwAuditBankDetails.Columns(sColumnName).VisibleIndex = 50


                ' Currency and numeric both become decimal unbound columns and differ only in
                ' format string. Dates stay strings, and any other type leaves UnboundType
                ' unchanged.
                Select Case sColumnType

                    Case GBL_TYPE_CURRENCY
                        grvwAuditBankDetails.Columns(sColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(sColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwAuditBankDetails.Columns(sColumnName).DisplayFormat.FormatString = GBL_DISPLAY_FORMAT_CURRENCY

                    Case GBL_TYPE_NUMERIC
                        grvwAuditBankDetails.Columns(sColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        grvwAuditBankDetails.Columns(sColumnName).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                        grvwAuditBankDetails.Columns(sColumnName).DisplayFormat.FormatString = GBL_DISPLAY_FORMAT_NUMERICALUE

                    Case GBL_TYPE_BOOLEAN
                        grvwAuditBankDetails.Columns(sColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Boolean

                    Case GBL_TYPE_DATE
                        grvwAuditBankDetails.Columns(sColumnName).UnboundType = DevExpress.Data.UnboundColumnType.String

                End Select
                grvwAuditBankDetails.Columns(sColumnName).Caption = sDispColName
                grvwAuditBankDetails.Columns(sColumnName).Width = nWidth
                grvwAuditBankDetails.Columns(sColumnName).Name = sColumnName

                ' A Sum footer is added only for left-aligned numeric or currency columns.
                ' Currency totals use two fixed decimals, so a total of 1234.5 shows as 1234.50.
                If sAlignment = GBL_SAT_LEFT_ALIGNMENT Then
                    If sColumnType = GBL_TYPE_NUMERIC Or sColumnType = GBL_TYPE_CURRENCY Then
                        grvwAuditBankDetails.Columns(sColumnName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If sColumnType = GBL_TYPE_CURRENCY Then
                            grvwAuditBankDetails.Columns(sColumnName).SummaryItem.DisplayFormat = "{0:f2}"
                        Else
                            grvwAuditBankDetails.Columns(sColumnName).SummaryItem.DisplayFormat = GBL_DISPLAY_FORMAT_NUMERICALUE
                        End If

                    End If
                End If


                ' Apostrophes are doubled so a value stays inside its SQL literal, for example
                ' O'NEIL becomes O''NEIL. Both keys are upper-cased before matching.
                sSQLstatement = ""
                sSQLstatement = sSQLstatement & "SELECT A.* "
                sSQLstatement = sSQLstatement & "FROM ACC_NEW_SCREEN_COLUMNS A "
                sSQLstatement = sSQLstatement & "WHERE 1 = 1 "
                sSQLstatement = sSQLstatement & "AND A.ANA_COL_TYPE IS NOT NULL "
                sSQLstatement = sSQLstatement & "AND A.SCR_ID = '" & sColumnName.ToUpper.Replace("'", "''") & "'"
                sSQLstatement = sSQLstatement & " AND A.ANA_COL_DISP_NAME IS NOT NULL"
                sSQLstatement = sSQLstatement & " AND A.ANA_COL_CODE = '" & gsCompanyCode.ToUpper.Replace("'", "''") & "'"

                Dim sReturnMsg As String = String.Empty
                ' On SQL Server a random number is appended after "--", so the statement text
                ' changes on each call while the query itself is unchanged. The text is logged at
                ' Debug level before and after encryption.
                If gSQLDatabaseType = SQL_SERVER Then
                    gsSqlNonce = Rnd()
                    sSQLstatement = sSQLstatement & "--" & gsSqlNonce
                    Logger.WriteLog(LogCategory.Debug, "Plain SQL: " & sSQLstatement)
                    sSQLstatement = CommonCryptoEngine.EncryptSql(sSQLstatement, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & sSQLstatement)
                End If

                ' sReturnMsg carries a two-character status code followed by a message. On any
                ' other code, the message is shown and the method exits before the update and
                ' layout save.
                Dim oDt As DataTable = SQLExecuteQueryPass3(sSQLstatement, gsCompanyCode, gSQLServerName, gSQLDatabaseNames(0), sReturnMsg, gSQLDatabaseType)
                If sReturnMsg.Substring(0, 2) <> GBL_SUCCESS_CODE Then
                    Dim dlgResult = XtraMessageBox.Show(sReturnMsg.Substring(2), gMsgTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If


                ' When a stored row exists, its expression (the column named by gColNameExpd) is
                ' loaded first so the editor opens on it.
                If oDt.Rows.Count > 0 Then
                    grvwAuditBankDetails.Columns(sColumnName).UnboundExpression = oDt.Rows(0)(gColNameExpd)
                End If


                ' The expression is read back from the column after the editor closes, so whatever
                ' the user left there is what gets stored.
                grvwAuditBankDetails.ShowUnboundExpressionEditor(grvwAuditBankDetails.Columns(sColumnName))
                Dim arr As New ArrayList
                Dim sEditExpr As String

                sEditExpr = grvwAuditBankDetails.Columns(sColumnName).UnboundExpression

                ' Comparing to Nothing treats empty as a match, so an empty or all-space
                ' expression falls back to gColNameExpd.
                If sEditExpr.Trim = Nothing Then
                    sEditExpr = gColNameExpd
                End If

                ' Ordered items for SQLHelper.UpdateData: statement kind, table and SET marker,
                ' then each column joined to its value by GBL_EQUALS and GBL_PARAMETER_SEPARATOR.
                ' The WHERE item comes last.
                arr.Add(GBL_SQL_UPDATE)
                arr.Add(GBL_TABLE_ACC_NEW_SCREEN_COLUMNS)
                arr.Add(GBL_SQL_SET_CLAUSE)

                arr.Add(GBL_COLUMN_ANA_COL_CODE & GBL_EQUALS & GBL_PARAMETER_SEPARATOR & gsCompanyCode.ToUpper)

                arr.Add(GBL_COLUMN_SCR_ID & GBL_EQUALS & GBL_PARAMETER_SEPARATOR & sColumnName.ToUpper)


                arr.Add(GBL_COLUMN_ANA_COL_DISP_NAME & GBL_EQUALS & GBL_PARAMETER_SEPARATOR & grvwAuditBankDetails.Columns(sColumnName).Caption)
                arr.Add(GBL_COLUMN_ANA_COL_NAME & GBL_EQUALS & GBL_PARAMETER_SEPARATOR & sEditExpr)
                arr.Add(GBL_COLUMN_ANA_COL_TYPE & GBL_EQUALS & GBL_PARAMETER_SEPARATOR & sColumnType)

                arr.Add(GBL_COLUMN_LAYOUT_NAME & GBL_EQUALS & GBL_PARAMETER_SEPARATOR & moShortCutMenu.LayoutName)
                ' Caption and width are read back from the grid, so values changed while the
                ' editor was open are the ones stored.
                arr.Add(GBL_COLUMN_ANA_COL_WIDTH & GBL_EQUALS & GBL_PARAMETER_SEPARATOR & grvwAuditBankDetails.Columns(sColumnName).Width)

                ' The row is matched on the ANA_COL_HEADER value of the first row returned by the
                ' lookup above; when the lookup returned no row there is no row to update.
                If oDt.Rows.Count > 0 Then
                    arr.Add(GBL_SQL_WHERE_CLAUSE & GBL_COLUMN_ANA_COL_HEADER & GBL_EQUALS & GBL_PARAMETER_SEPARATOR & oDt.Rows(0)(GBL_COLUMN_ANA_COL_HEADER))


                    Dim sSQLReturn As String
                    ' The result uses the same two-character status prefix. The message text is
                    ' shown on success as well as on failure.
                    sSQLReturn = SQLHelper.UpdateData(GBL_TABLE_ACC_NEW_SCREEN_COLUMNS, arr, gsCompanyCode, gSQLServerName, gSQLDatabaseNames(0), 1)

                    If sSQLReturn.Substring(0, 2) <> GBL_SUCCESS_CODE Then
                        XtraMessageBox.Show(sSQLReturn.Substring(2), GBL_PLO_NO_LP_NO, MessageBoxButtons.OK)
                        Exit Sub
                    Else
                        Dim dlg1 = XtraMessageBox.Show(sSQLReturn.Substring(2), GBL_PLO_NO_LP_NO, MessageBoxButtons.OK)
                    End If
                End If

                ' The layout file name is the grid layout folder plus the form caption and
                ' extension. It is saved even when no table row matched.
                grvwAuditBankDetails.SaveLayoutToXml(gCGridLayouts & Text & GBL_LAYOUT_FILE_EXT, OptionsLayoutBase.FullLayout)

                Dim bResult As Boolean

                bResult = SaveCGridLayoutsTodb(7, Text & GBL_LAYOUT_FILE_EXT, moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
                oDt.Dispose()

            End If
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The dialog receives the live grid view, so its changes apply to the grid directly and the
    ''' dialog result is not used.
    ''' </summary>
    Private Sub cmdColour_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdColour.Click
        Dim ofrm As New FrmExpression
        ofrm.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        ofrm.ExpressionGridView = grvwAuditBankDetails
        Dim result As System.Windows.Forms.DialogResult = ofrm.ShowDialog(Me)
    End Sub
    ''' <summary>
    ''' As with the colour dialog, the options form edits grvwAuditBankDetails in place, opening 50
    ''' and 100 pixels offset from this form.
    ''' </summary>
    Private Sub cmdGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdGrid.Click
        Dim ofrm As New FrmGridOptions
        Dim result As System.Windows.Forms.DialogResult
        ofrm.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        ofrm.grvOption = grvwAuditBankDetails
        result = ofrm.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Ctrl+Escape also satisfies the first Escape check, so the cancel prompt appears before the
    ''' Ctrl branch closes the form.
    ''' </summary>
    Private Sub frmAuditLDReports_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try

            If e.KeyCode = Keys.Escape Then
                Select Case XtraMessageBox.Show("Do you wish to cancel your current task in this Screen?", "Confirm - " + Me.Text, MessageBoxButtons.YesNo)
                    Case Windows.Forms.DialogResult.Yes
                        cmdExit_Click()
                End Select
            End If

            ' Each shortcut focuses its button, as a click would, then calls that button's handler
            ' and stops.
            If e.Control Then
                If e.KeyValue = Keys.Escape Then
                    Me.Close()
                    Exit Sub
                ElseIf e.KeyValue = Keys.E Then
                    cmdExit.Focus()
                    cmdExit_Click(sender, e)
                    Exit Sub
                ElseIf e.KeyValue = Keys.G Then
                    cmdGrid.Focus()
                    cmdGrid_Click(sender, e)
                    Exit Sub
                ElseIf e.KeyValue = Keys.R Then
                    cmdRefresh.Focus()
                    cmdRefresh_Click(sender, e)
                    Exit Sub
                ElseIf e.KeyValue = Keys.L Then
                    cmdColour.Focus()
                    cmdColour_Click(sender, e)
                    Exit Sub
                ElseIf e.KeyValue = Keys.C Then
                    cmdExcel.Focus()
                    cmdExcel_Click(sender, e)
                    Exit Sub
                End If
            End If
        Catch Ex As Exception
            ErrorHandler(Ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Nothing is printed without a data source or when the view has zero rows.
    ''' </summary>
    Private Sub cmdPrint_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrint.Click
        If grvwAuditBankDetails.DataSource Is Nothing Then Exit Sub
        If grvwAuditBankDetails.RowCount = 0 Then
            Exit Sub
        End If
        Try
            Connection.BeginExecutionTimer()
            Dim ReportName As String = ""
            Dim RptOBRBOBWiseAudit As RptCyteVoAudit
            RptOBRBOBWiseAudit = New RptCyteVoAudit
            With RptOBRBOBWiseAudit
                .ntxtReportRepNo.Text = 495
                .ntxtPageRepNo.Text = 495
                .ctxtReportCompanyName.Text = gsCompanyName
                .ctxtPageCompanyName.Text = gsCompanyName
                ' The address parts are joined with separators even when a part is blank.
                .ctxtAddress123.Text = gsAddress1.Trim & GBL_COMMA_SEPARATOR & gsAddress2.Trim & GBL_COMMA_SEPARATOR & gsAddress3.Trim
                .ctxtCityPinCode.Text = gsCity.Trim & GBL_COMMA_SEPARATOR & gsPinCode.Trim
                .ctxtState.Text = gsState.Trim
                ' The report grid is bound to the same data source object, so it prints the same
                ' rows.
                .gcConRptClientQry.DataSource = grvwAuditBankDetails.DataSource
                Dim rItem As Object
                ' Repository items are copied before the layout is restored, so editors referenced
                ' by columns in the layout exist in the report grid.
                For Each rItem In grvwAuditBankDetails.GridControl.RepositoryItems
                    .grVwRptClientQry.GridControl.RepositoryItems.Add(rItem)
                Next
                ' This changes the on-screen grid's print option and happens before its layout is
                ' saved to the stream.
                grvwAuditBankDetails.OptionsPrint.AutoWidth = False
                Using stream As New MemoryStream()
                    grvwAuditBankDetails.SaveLayoutToStream(stream)
                    ' The stream must be rewound, otherwise the restore reads from its end and
                    ' finds no layout.
                    stream.Position = 0
                    .grVwRptClientQry.RestoreLayoutFromStream(stream)
                End Using
                ' The style from cboStyleFormats is applied after the restore, so the restored
                ' layout does not overwrite it.
                oReportHelper.GridOperation.GridApperance.ApplyStyle(cboStyleFormats.Text, .grVwRptClientQry)
                ReportName = "Brokerage Audit Report"
                .ctxtReportHeader.Text = ReportName
                .ctxtPageHeader.Text = ReportName
                .ShowPreviewDialog()
            End With
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Checking Report on All disables the report-type choice, and unchecking enables it again.
    ''' </summary>
    Private Sub nchkReportonAll_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkReportonAll.CheckStateChanged
        ccboReportType.Enabled = Not nchkReportonAll.Checked
    End Sub

    ''' <summary>
    ''' Exceptions thrown by ExportToExcel subscribers surface here and go to ErrorHandler.
    ''' </summary>
    Private Sub cmdExcel_Click(sender As System.Object, e As System.EventArgs) Handles cmdExcel.Click
        Try
            RaiseEvent ExportToExcel()
        Catch ex As Exception
            ErrorHandler(ex, Me)
        End Try
    End Sub

End Class
