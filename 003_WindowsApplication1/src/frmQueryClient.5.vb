' Prints, exports and refreshes the client query grids on this form. Printing builds one report
' per checked entry in ChkDetailSelection. Each report takes either the whole grid's data or, when
' rows are selected, a copy holding only those rows, made by cpyClGrCon. cpyClGrCon clones the
' view layout into a hidden grid and fills it with a copy of the selected rows. Exporting on the
' first tab writes the select grid's IEPF folio values to a file under UserReportPath and copies
' it to the path picked in frmMenu's save dialog; other tabs export grvwAllDetails. Option Compare
' Text makes the Select Case string matches in cmdPrint_Click case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils.Menu
Imports System.IO
Imports CCMService.Entity
Imports DevExpress.XtraSpreadsheet
Imports System.Drawing.Printing
Imports DevExpress.Utils
Imports DevExpress.XtraExport
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPdfViewer
Imports System.Text
Imports DevExpress.XtraSpreadsheet.Commands
Imports System.Diagnostics
Imports DevExpress.XtraGrid.Export
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Design
Imports DevExpress.XtraReports.UI

Partial Public Class frmQueryClient
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Field Variables"
    ''' <summary>
    ''' Appearance scheme store; LoadScheme applies the scheme named in cboStyleFormats to each
    ''' report's grid view.
    ''' </summary>
    Private xAppearanceSchemesAll As XAppearances
    ''' <summary>
    ''' Two-dimensional table whose first column of each row supplies one export format name for
    ''' cboExport.
    ''' </summary>
    Private LstStateArray As String(,)
    ''' <summary>
    ''' IsLD, IsCDSL and IsNSDL gate whether the matching detail grid may be printed; IsSelect gates
    ''' printing as a whole.
    ''' </summary>
    Private IsLD As Boolean
    Private IsCDSL As Boolean
    Private IsNSDL As Boolean
    Private IsSelect As Boolean

#End Region

#Region "Control Events"
    ''' <summary>
    ''' Refresh reruns the whole form load handler rather than reloading a single grid; any
    ''' exception goes to PublicSub.CatchEx.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdRefresh.Click
        Try
            frmQueryClient_Load(Me, EventArgs.Empty)
        Catch ex As Exception
            PublicSub.CatchEx(ex, Me)
        End Try
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdPrint.Click
        Try
            ' With IsSelect False nothing is printed and only the no-data message appears.
            If IsSelect = True Then
                PublicSub.SetWaitCursor()

                Dim headerText As String = ""

                ' Each checked item opens its own modal preview, one after another in list order,
                ' so two checked items give two previews.
                For i As Integer = 0 To ChkDetailSelection.Properties.Items.Count - 1
                    If ChkDetailSelection.Properties.Items.Item(i).CheckState = CheckState.Checked Then

                        ' A report is built for every checked item, but for the LD, CDSL and NSDL
                        ' cases it is only filled and shown when the matching flag is True.
                        Dim rpt As New RptQueryClient
                        With rpt
                            .logoPageHeader.ImageUrl = MyCompanyIdUrl.SetCompanyLogo

                            ' The same constant fills both the report-level and page-level number
                            ' boxes.
                            Const xsc As Integer = 495
                            .ntxtReportRepNo.Text = xsc
                            .ntxtPageRepNo.Text = xsc

                            .ctxtReportCompanyName.Text = Reg_CompanyName
                            .ctxtPageCompanyName.Text = Reg_CompanyName
                            .ctxtAddress123.Text = AppCompanyAdd1.Trim() & ", " & AppCompanyAdd2.Trim() & ", " & AppCompanyAdd3.Trim()
                            .ctxtCityPinCode.Text = AppCompanyCity.Trim() & ", " & AppCompanyPincode.Trim()
                            .ctxtState.Text = AppCompanyState.Trim()
                        End With

                        ' The checked item's value, trimmed, decides which grid feeds this report;
                        ' an unmatched value leaves the report unshown.
                        Select Case ChkDetailSelection.Properties.Items(i).Value.ToString.Trim

                            Case DisplayResult.DisplayQueryAll

                                ' No selected rows means the report binds to the grid's own data
                                ' source; otherwise it binds to a copy holding only the selected
                                ' rows, so selecting 3 of 10 rows prints those 3.
                                If grvwAllDetails.SelectedRowsCount = 0 Then
                                    rpt.gcConRptClientQry.DataSource = grConAllDetails.DataSource
                                Else
                                    rpt.gcConRptClientQry.DataSource = cpyClGrCon(grConAllDetails).DataSource
                                End If

                                ' AutoWidth is switched off on the source view before Assign
                                ' copies its settings, so the report's view keeps fixed column
                                ' widths.
                                grvwAllDetails.OptionsPrint.AutoWidth = False

                                ' Assign with True copies the on-screen view's layout and event
                                ' handlers onto the report's grid view.
                                rpt.grVwRptClientQry.Assign(DirectCast(grvwAllDetails, BaseView), True)
                                'Putting Style and Format in Query Detail Window
                                xAppearanceSchemesAll.LoadScheme(cboStyleFormats.Text, rpt.gcConRptClientQry.MainView)

                                headerText = DisplayQueryHeader.DisplayNameAll
                                rpt.ctxtReportHeader.Text = headerText
                                rpt.ctxtPageHeader.Text = headerText

                                rpt.ShowPreviewDialog()

                            Case DisplayResult.DisplayQueryLD

                                ' The LD, CDSL and NSDL branches repeat the All branch step for
                                ' step, each with its own grid and header.
                                If Me.IsLD Then
                                    If grVwLDDetails.SelectedRowsCount = 0 Then
                                        rpt.gcConRptClientQry.DataSource = grConLDDetails.DataSource
                                    Else
                                        rpt.gcConRptClientQry.DataSource = cpyClGrCon(grConLDDetails).DataSource
                                    End If

                                    grVwLDDetails.OptionsPrint.AutoWidth = False
                                    rpt.grVwRptClientQry.Assign(DirectCast(grVwLDDetails, BaseView), True)
                                    xAppearanceSchemesAll.LoadScheme(cboStyleFormats.Text, rpt.gcConRptClientQry.MainView)
                                    headerText = DisplayQueryHeader.DisplayNameLD
                                    rpt.ctxtReportHeader.Text = headerText
                                    rpt.ctxtPageHeader.Text = headerText
                                    rpt.ShowPreviewDialog()
                                End If

                            Case DisplayResult.DisplayQueryCDSL

                                If Me.IsCDSL = True Then

                                    If grVwCDSLDetails.SelectedRowsCount = 0 Then
                                        rpt.gcConRptClientQry.DataSource = grConCDSLDetails.DataSource
                                    Else
                                        rpt.gcConRptClientQry.DataSource = cpyClGrCon(grConCDSLDetails).DataSource
                                    End If

                                    grVwCDSLDetails.OptionsPrint.AutoWidth = False
                                    rpt.grVwRptClientQry.Assign(DirectCast(grVwCDSLDetails, BaseView), True)
                                    xAppearanceSchemesAll.LoadScheme(cboStyleFormats.Text, rpt.gcConRptClientQry.MainView)
                                    headerText = DisplayQueryHeader.DisplayNameCDSL
                                    rpt.ctxtReportHeader.Text = headerText
                                    rpt.ctxtPageHeader.Text = headerText
                                    rpt.ShowPreviewDialog()
                                End If

                            Case DisplayResult.DisplayQueryNSDL

                                If Me.IsNSDL = True Then

                                    If grVwNSDLDetails.SelectedRowsCount = 0 Then
                                        rpt.gcConRptClientQry.DataSource = grConNSDLDetails.DataSource
                                    Else
                                        rpt.gcConRptClientQry.DataSource = cpyClGrCon(grConNSDLDetails).DataSource
                                    End If
                                    grVwNSDLDetails.OptionsPrint.AutoWidth = False
                                    rpt.grVwRptClientQry.Assign(DirectCast(grVwNSDLDetails, BaseView), True)
                                    xAppearanceSchemesAll.LoadScheme(cboStyleFormats.Text, rpt.gcConRptClientQry.MainView)
                                    headerText = DisplayQueryHeader.DisplayNameNSDL
                                    rpt.ctxtReportHeader.Text = headerText
                                    rpt.ctxtPageHeader.Text = headerText
                                    rpt.ShowPreviewDialog()
                                End If

                        End Select

                    End If
                Next
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("Do not have any data to print!", "Demo Registrar Co - " & Me.Text)
            End If
            ' The print action is audited even when the no-data message was shown and nothing was
            ' previewed.
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Print, frmMenu.menuclquery)
        Catch ex As Exception
            PublicSub.CatchEx(ex, Me)
        End Try
    End Sub
#End Region

#Region "Private Functions"
    ''' <summary>
    ''' Returns an empty table unless the view's data source is a DataView; on any exception the
    ''' error is reported and Nothing is returned.
    ''' </summary>
    Private Function cpyClGrData(ByVal grvw As GridView) As System.Data.DataTable
        Try
            Dim cpyTbl As New System.Data.DataTable
            If TypeOf grvw.DataSource Is DataView Then
                Dim selTbl As DataTable = DirectCast(grvw.DataSource, DataView).Table
                ' Clone copies only the schema, so the new table starts with no rows and matching
                ' columns.
                cpyTbl = selTbl.Clone
                ' Rows are added in the order GetSelectedRows returns them, each through its
                ' ItemArray values, so the copy is detached from the source table.
                For Each xRowHandel As Integer In grvw.GetSelectedRows
                    Dim xRow As DataRow = grvw.GetDataRow(xRowHandel)
                    cpyTbl.Rows.Add(xRow.ItemArray)
                Next
                ' AcceptChanges marks the copied rows unchanged, so the table reads as freshly
                ' loaded data.
                cpyTbl.AcceptChanges()
            End If
            Return cpyTbl
        Catch ex As Exception
            PublicSub.CatchEx(ex, Me)
            Exit Function
        End Try
    End Function


    ''' <summary>
    ''' cloneClientGrid: Clone client grid
    ''' </summary>
    ''' <param name="sGrid">Source Grid</param>
    ''' <returns>Object of new grid</returns>
    ''' <remarks></remarks>
    Private Function cloneClientGrid(ByVal sGrid As DevExpress.XtraGrid.GridControl) As DevExpress.XtraGrid.GridControl
        ' The new grid gets its own GridView, and Assign with False copies the source view's
        ' settings without its event handlers.
        Dim nGrid As New GridControl
        nGrid.MainView = New GridView(nGrid)
        nGrid.MainView.Assign(sGrid.MainView, False)
        ' Each call adds one more hidden grid to the form's Controls; nothing here removes it.
        Me.Controls.Add(nGrid)
        nGrid.Visible = False
        Return nGrid
    End Function

    ''' <summary>
    ''' Pairs a hidden layout clone with a table of only the selected rows; the print code reads
    ''' just the returned grid's DataSource.
    ''' </summary>
    Private Function cpyClGrCon(ByVal sGrid As DevExpress.XtraGrid.GridControl) As DevExpress.XtraGrid.GridControl
        Dim nGrid As DevExpress.XtraGrid.GridControl = cloneClientGrid(sGrid)
        Dim dt As DataTable = cpyClGrData(sGrid.MainView)
        nGrid.DataSource = dt
        Return nGrid
    End Function

#End Region

#Region "Export"

    Private Sub expStateInit()
        Dim i As Integer
        ' Only column 0 of each LstStateArray row is added, so the combo gets one entry per row.
        For i = 0 To LstStateArray.GetLength(0) - 1
            Dim intItem As Integer = cboExport.Properties.Items.Add(LstStateArray.GetValue(i, 0))
        Next
        ' The first entry becomes the default selection, which needs at least one row in
        ' LstStateArray.
        cboExport.SelectedIndex = 0

    End Sub
#End Region

#Region "Open Folder and Shwo file"
    ''' <summary>
    ''' OpenFileFolder:    Open Folder and Shwo file
    ''' </summary>
    ''' <param name="exportFilePath">Full path of location including file name </param>
    ''' <remarks></remarks>
    Private Sub OpenFileFolder(ByVal exportFilePath As String)
        ' Nothing opens unless the user answers Yes.
        If XtraMessageBox.Show(ComMessages.OPEN_EXPORT_FOLDER, ComMessages.Folder_Open, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
            Try
                'Start the process.
                Dim pWns32 As New Process()
                pWns32.StartInfo.FileName = exportFilePath
                ' The path is started with the Open verb, so the shell opens it with the
                ' application associated with its type; any failure shows the folder location
                ' error.
                pWns32.StartInfo.Verb = "Open"
                pWns32.StartInfo.WindowStyle = ProcessWindowStyle.Normal
                pWns32.Start()

            Catch ex As Exception
                Dim lResult As DialogResult = XtraMessageBox.Show(Me, ComMessages.FOLDER_LOCATION_ERROR, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.[Error])
            End Try
        End If
    End Sub

#End Region

#Region "Excel Export"

    ''' <summary>
    ''' ExportGridEx : Export Grid function standard procedure for all Screen
    ''' </summary>
    ''' <param name="exporter">Type of format</param>
    ''' <remarks></remarks>
    Private Sub ExportGridEx(ByVal exporter As IExportProvider)
        Try
            Dim currentCursor As Cursor = Cursor.Current
            Cursor.Current = Cursors.WaitCursor

            ' The form is repainted before the export starts, so the screen is drawn cleanly while
            ' the export runs.
            Me.FindForm().Refresh()

            ' The export always reads grVwLDDetails, whichever tab is active.
            Dim link As BaseExportLink = DirectCast(Me.grVwLDDetails.CreateExportLink(exporter), BaseExportLink)
            ' ExpandAll False exports group rows in their current expanded or collapsed state
            ' instead of opening every group.
            TryCast(link, GridViewExportLink).ExpandAll = False
            ' The progress handler is attached only while ExportTo runs and removed afterwards, so
            ' it does not pile up across repeated exports.
            AddHandler link.Progress, AddressOf Grid_CustomExportProgress
            link.ExportTo(True)

            ' The exporter is disposed here, so a caller must pass a new provider on each call.
            exporter.Dispose()
            RemoveHandler link.Progress, AddressOf Grid_CustomExportProgress
            Cursor.Current = currentCursor
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Export, frmMenu.menuclquery)


        Catch ex As Exception
            PublicSub.CatchEx(ex, Me)
        End Try
    End Sub

    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExport.Click
        Dim obj As Object
        Dim dt As System.Data.DataTable

        Try
            ' Tab 0 exports folio values from the select grid; any other tab exports the full
            ' details grid.
            If (TabControl.SelectedTabPageIndex = 0) Then
                Dim FilName As String
                Dim mdCurrDate As Date

                Dim exportExcelFilePath As String
                Dim exportFilePath As String = ""

                obj = Nothing

                dt = TryCast(grVwSelect.DataSource, DataView).ToTable
                ' obj holds one entry for each row in grVwSelect's data, so zero rows leads to the
                ' hold message.
                obj = dt.Rows.Cast(Of Object)().Where(Function(f) Not f Is Nothing).Select(Function(p) p.Item(ClientGridColumnsName.colIEPFFolio)).ToArray

                If obj.Length = 0 Then

                    ShowMessageBox(ComMessages.MsgSelectedrowhold, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    Me.grVwSelect.Focus()
                    Exit Sub

                Else

                    FilName = ComMessages.fClientFile

                    mdCurrDate = Now

                    ' The name is fClientFile plus a timestamp with unpadded day, month, two-digit
                    ' year and 12-hour time, followed by the xlsx extension.
                    FilName = FilName + mdCurrDate.ToString("dMyyhms") + ReportType.XlsxType

                    exportFilePath = UserReportPath & "\" & FilName
                    ' Append False replaces any existing file of this name; each line written is
                    ' one trimmed folio value.
                    Dim stwr As New StreamWriter(exportFilePath, False, System.Text.Encoding.[Default])


                    For Each lcsr In obj
                        stwr.WriteLine(lcsr.Item(ClientGridColumnsName.colIEPFFolio).ToString.Trim)
                    Next
                    stwr.Close()

                    ' The save dialog is frmMenu's shared Cmdlg, started in UserReportPath with
                    ' the generated name.
                    With frmMenu
                        .Cmdlg.Title = ComMessages.SaveRpt
                        .Cmdlg.InitialDirectory = UserReportPath
                        .Cmdlg.FileName = FilName
                        .Cmdlg.CheckFileExists = False
                        .Cmdlg.CheckPathExists = True
                        .Cmdlg.ShowDialog()
                    End With

                    ' An empty file name from the dialog ends the export quietly, leaving the
                    ' working file in UserReportPath.
                    If frmMenu.Cmdlg.FileName = "" Then Exit Sub
                    exportExcelFilePath = frmMenu.Cmdlg.FileName

                    ' The copy is skipped when the chosen path is the working file itself,
                    ' compared case-insensitively; File.Copy does not overwrite, so an existing
                    ' target throws and goes to CatchEx.
                    If Not String.Equals(Path.GetFullPath(exportFilePath), Path.GetFullPath(exportExcelFilePath), StringComparison.OrdinalIgnoreCase) Then
                        File.Copy(exportFilePath, exportExcelFilePath)
                    End If

                    Dim lResult As DialogResult = XtraMessageBox.Show(Me, ComMessages.CopySucess, "Demo Registrar Co - " & Me.Text, MessageBoxButtons.OK)
                    Exit Sub
                End If

            Else
                ' Above 60000 rows the grid goes straight to a generated xlsx path without the
                ' export dialog; at 60000 or fewer the export dialog lets the user choose.
                If (grvwAllDetails.RowCount > 60000) Then
                    Dim exportpath As String = ""
                    exportpath = fnGetExportPath(ComMessages.fClientFile)

                    Dim ret As Boolean = ExportMyGrid(grvwAllDetails, exportpath, ReportType.XlsxType)
                    Dim lResult As DialogResult = XtraMessageBox.Show(Me, ComMessages.CopySucess, "Demo Registrar Co - " & Me.Text, MessageBoxButtons.OK)

                Else
                    ExportDialog.ShowDialog(grvwAllDetails, Me, True, Nothing, Nothing, False, False, False)
                End If
            End If
        Catch ex As Exception
            PublicSub.CatchEx(ex, Me)
        End Try
    End Sub

#End Region
End Class
