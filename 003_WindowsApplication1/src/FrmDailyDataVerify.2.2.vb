' Shows one query's result split across two linked vertical grids so matching records can be
' compared, with differing values highlighted. AssignGridData sorts the rows by their first column
' and puts those with column 11 equal to "P" or column 10 equal to "F" in VgrConDataVerify1, and
' all other keyed rows in VgrConDataVerify2. It keeps the full table in modtdata for the
' export-all command. Scrolling, row focus and record focus in either grid are copied to the other
' grid through GetOtherVGridCtrl. CurrentGridCtrl tracks the grid last entered or right-clicked,
' and export, print and best fit act on that grid.
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraVerticalGrid.Events
Imports System.Drawing.Drawing2D
Imports DevExpress.XtraEditors.Controls

Imports DevExpress.XtraReports.UI


Partial Public Class FrmDailyDataVerify
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The form closes only when this is True, so only the Exit button and Ctrl+E can close it;
    ''' FormClosing cancels every other close attempt.
    ''' </summary>
    Dim mbFormClose As Boolean = False
    ''' <summary>
    ''' Set for the whole of AssignGridData so that replacing the data sources does not start record
    ''' syncing between the grids.
    ''' </summary>
    Dim IsDataLoading As Boolean = False

    ''' <summary>
    ''' The grid that export, print, best fit and the data check act on.
    ''' </summary>
    Public Property CurrentGridCtrl() As VGridControl
        Get
            ' Falls back to the first grid until a grid has been entered or right-clicked.
            If moCurrentGrCtrl Is Nothing Then
                moCurrentGrCtrl = VgrConDataVerify1
            End If
            Return moCurrentGrCtrl
        End Get
        Set(ByVal value As VGridControl)
            ' Keeps the report helper's export target on the same grid, so export follows
            ' whichever grid the user last used.
            If Not moRptHelper Is Nothing Then moRptHelper.GridViewToExport = value
            moCurrentGrCtrl = value
        End Set
    End Property

    Public Sub New()
        Me.InitializeComponent()
        OnInitialise()
    End Sub

    Private Sub cmdRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        OnRefresh()
    End Sub

    Private Sub cmdExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExport.Click
        OnExport()
    End Sub

    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        OnPrintRpt()
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        mbFormClose = True
        Me.Close()
    End Sub

    Private Sub FrmDailyDataVerify_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.Finalize()
        SetWorkingSet()
        frmMenu.mnudailyDataVerify.Enabled = True
    End Sub

    Private Sub FrmDailyDataVerify_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Any close that did not first set mbFormClose, such as the window's close box, is
        ' cancelled here.
        If Not mbFormClose Then e.Cancel = True
        SetWorkingSet()
    End Sub

    Private Sub FrmDailyDataVerify_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        With e
            ' Ctrl+R refreshes, Ctrl+E closes the form, Ctrl+X exports and Ctrl+P prints, matching
            ' the command buttons.
            If (.Control And (.KeyCode = Keys.R)) Then
                OnRefresh()
            ElseIf (.Control And (.KeyCode = Keys.E)) Then
                mbFormClose = True
                Me.Close()
            ElseIf (.Control And (.KeyCode = Keys.X)) Then
                OnExport()
            ElseIf (.Control And (.KeyCode = Keys.P)) Then
                OnPrintRpt()
            End If
        End With
    End Sub

    Private Sub dtxtDateTo_InvalidValue(ByVal sender As Object, ByVal e As DevExpress.XtraEditors.Controls.InvalidValueExceptionEventArgs) Handles dtxtDateTo.InvalidValue, dtxtDatefrom.InvalidValue
        ' Ignore stops the date editors from raising their own error for an invalid entry.
        e.ExceptionMode = DevExpress.XtraEditors.Controls.ExceptionMode.Ignore
    End Sub

    Private Sub dtxtDatefrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtxtDatefrom.Validating, dtxtDateTo.Validating
        ' ValidateDate's result is not used here, so focus is never held in the date box;
        ' ValidateOnRefresh uses the same check to block a refresh.
        ValidateDate()
    End Sub

    Private Sub VgrConDataVerify1_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles VgrConDataVerify1.ShowingEditor, VgrConDataVerify2.ShowingEditor
        ' Only rows whose XtraRowTypeID equals 1 are restricted. In those rows only the field
        ' named Select can open an editor, and other row types keep the grid's default behaviour.
        If Not sender.FocusedRow.XtraRowTypeID.Equals(1) Then Exit Sub
        e.Cancel = Not sender.FocusedRow.Properties.FieldName.Equals("Select")
    End Sub

    Private Sub VgrConDataVerify1_TopVisibleRowIndexChanged(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.IndexChangedEventArgs) Handles VgrConDataVerify1.TopVisibleRowIndexChanged, VgrConDataVerify2.TopVisibleRowIndexChanged
        ' Mirrors vertical scrolling so the same field rows stay side by side in both grids.
        GetOtherVGridCtrl(sender).TopVisibleRowIndex = e.NewIndex
    End Sub

    Private Sub VgrConDataVerify1_FocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.FocusedRowChangedEventArgs) Handles VgrConDataVerify1.FocusedRowChanged, VgrConDataVerify2.FocusedRowChanged
        ' Each grid has its own rows, so the other grid's row of the same field is focused.
        Dim lRow As BaseRow = TryCast(sender, VGridControl).FocusedRow
        ' Rows with no field name, such as category rows, have no match in the other grid and are
        ' skipped.
        If lRow Is Nothing OrElse lRow.Properties.FieldName = "" Then Exit Sub
        GetOtherVGridCtrl(sender).FocusedRow = GetOtherVGridCtrl(sender).GetRowByFieldName(lRow.Properties.FieldName)
    End Sub

    Private Sub VgrConDataVerify1_FocusedRecordChanged(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.IndexChangedEventArgs) Handles VgrConDataVerify1.FocusedRecordChanged, VgrConDataVerify2.FocusedRecordChanged
        ' Both flags stop syncing while the grids are being built or refilled, when data sources
        ' and records change before both tables exist.
        If IsInitializing Then Exit Sub
        If IsDataLoading Then Exit Sub
        SelectProperRecord(sender, e)
    End Sub

    Private Sub cboViewmode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboViewmode.SelectedIndexChanged
        If cboViewmode.SelectedIndex < 0 Then Exit Sub
        ' The combo's index is used directly as the LayoutStyle value, so the order of the combo
        ' items must match the order of the layout styles.
        VgrConDataVerify1.LayoutStyle = cboViewmode.SelectedIndex
        VgrConDataVerify1.BestFit()
        VgrConDataVerify2.LayoutStyle = cboViewmode.SelectedIndex
        VgrConDataVerify2.BestFit()
    End Sub

    Private Sub VgrConDataVerify2_CustomDrawRowValueCell(ByVal sender As Object, ByVal e As CustomDrawRowValueCellEventArgs) Handles VgrConDataVerify1.CustomDrawRowValueCell, VgrConDataVerify2.CustomDrawRowValueCell
        ' Paints the mismatch highlight first and then the cell text. Handled = True turns off the
        ' grid's own drawing, so the text drawn here is the only text in the cell.
        OnCustomDrawRowValueCell(sender, e)
        DrawString(e)
        e.Handled = True
    End Sub

    Private Sub VgrConDataVerify1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles VgrConDataVerify1.MouseDown, VgrConDataVerify2.MouseDown
        ' Only a right click opens the popup menu; other buttons keep the grid's normal handling.
        If Not e.Button.Equals(Windows.Forms.MouseButtons.Right) Then Exit Sub
        OnGridMouseDown(sender, e)
    End Sub

#Region "ToolTip Related Function"
    Private Sub VgrConDataVerify1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles VgrConDataVerify1.Enter, VgrConDataVerify2.Enter
        CurrentGridCtrl = sender
    End Sub
#End Region

#Region "Date controls"
    Private Sub dtxtDatefrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles dtxtDatefrom.KeyDown, dtxtDateTo.KeyDown
        If Not e.KeyCode.Equals(Keys.Escape) Then Exit Sub
        ' Escape clears both dates whichever date box has focus.
        dtxtDatefrom.DateTime = Nothing
        dtxtDateTo.DateTime = Nothing
    End Sub
#End Region

#Region "Checked combo Branch and Client code Code"
    Private Sub chkcboOwnCode_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles chkcboOwnCode.ButtonClick
        ' FillOwnCode loads the list only once, so the button, the mouse wheel and Up/Down run a
        ' query only until the combo has a data source.
        FillOwnCode()
    End Sub

    Private Sub chkcboOwnCode_Properties_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles chkcboOwnCode.MouseWheel
        FillOwnCode()
    End Sub

    Private Sub chkcboOwnCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles chkcboOwnCode.KeyDown
        If Not (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) Then Exit Sub
        FillOwnCode()
    End Sub
#End Region

#Region "Grid PopUp Menu Region"
    Private Sub mnuExport_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExport.ItemClick
        OnExport()
    End Sub

    Private Sub mnuPrint_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuPrint.ItemClick
        OnPrintRpt()
    End Sub

    Private Sub mnuBestFit_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuBestFit.ItemClick
        ' Acts on CurrentGridCtrl, the grid that was right-clicked to open this menu.
        CurrentGridCtrl.BestFit()
    End Sub

    Private Sub mnuExportAlldata_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles mnuExportAlldata.ItemClick
        ExportAllData()
    End Sub
#End Region

#Region "Report Method"
    Private Sub OnInitialise()
        ' The report helper starts out pointed at the first grid, matching the default of
        ' CurrentGridCtrl.
        moRptHelper = New ReportHelper(VgrConDataVerify1, cboStyleFormats, Nothing, CboExport, GridOperation.GridType.VGridControl)
        moHelper = New FrmDailydataverify_Helper(Me)
        moCcmToolTip = New CCMToolTipCtrl
        ' Index 2 goes through cboViewmode_SelectedIndexChanged, so both grids start in that
        ' layout style and are best-fitted.
        cboViewmode.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' Lines up the other grid on the record that has the same first-column key as the newly
    ''' focused record. For example, if key 101 is record 3 in one grid and record 0 in the other,
    ''' the other grid scrolls so record 0 is its left visible record. Only the first match is used,
    ''' and nothing moves when no row has that key.
    ''' </summary>
    Private Sub SelectProperRecord(ByVal sender As Object, ByVal e As DevExpress.XtraVerticalGrid.Events.IndexChangedEventArgs)
        Dim drw = Nothing
        With TryCast(sender.DataSource, DataTable)
            drw = .Rows(e.NewIndex).Item(0)
        End With
        If GetOtherVGridCtrl(sender).DataSource Is Nothing Then Exit Sub
        Dim lodr As Object = (From odr As Object In TryCast(GetOtherVGridCtrl(sender).DataSource, DataTable).Rows
                            Where odr.Item(0).Equals(drw) Select odr).FirstOrDefault
        If lodr Is Nothing Then Exit Sub
        Dim lindex As Integer = (TryCast(GetOtherVGridCtrl(sender).DataSource, DataTable)).Rows.IndexOf(lodr)
        GetOtherVGridCtrl(sender).LeftVisibleRecord = lindex
    End Sub

    Private Sub AssignGridData(ByVal pcQuery As String)
        IsDataLoading = True
        Dim ltDataTable As DataTable = Nothing
        Try
            modtdata = GetDataTable(pcQuery)
            If modtdata Is Nothing Then Exit Sub
            ' Example: a row with column 11 "P" and column 10 "X" goes to grid 1, a row with "Q"
            ' and "F" also goes to grid 1, and a row with "Q" and "X" goes to grid 2. Rows with a
            ' null key go to neither grid but stay in modtdata.
            Dim lSortedRow = (From Row In modtdata
                              Where Not IsDBNull(Row.Item(0)) AndAlso (Row.Item(11).Equals("P") OrElse Row.Item(10).Equals("F"))
                              Order By Row.Item(0)
                              Select Row)
            ' CopyToDataTable throws on an empty sequence, so an empty group leaves that grid's
            ' DataSource as the Nothing set by GetData.
            If lSortedRow.Count <> 0 Then
                ltDataTable = lSortedRow.CopyToDataTable()
                VgrConDataVerify1.DataSource = ltDataTable
                VgrConDataVerify1.BestFit()
            End If
            Dim lSortedRows = (From Row In modtdata
                              Where Not IsDBNull(Row.Item(0)) AndAlso (Not (Row.Item(11).Equals("P") OrElse Row.Item(10).Equals("F")))
                              Order By Row.Item(0)
                              Select Row)
            If lSortedRows.Count <> 0 Then
                ltDataTable = lSortedRows.CopyToDataTable()
                VgrConDataVerify2.DataSource = ltDataTable
                VgrConDataVerify2.BestFit()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            If ltDataTable IsNot Nothing Then
                ltDataTable.Dispose()
            End If
            ltDataTable = Nothing
            ' Clearing the flag in Finally keeps record syncing working after a failed or empty
            ' load.
            IsDataLoading = False
        End Try
    End Sub

    Private Sub OnRefresh()
        ' The wait form is closed in Finally, so it also closes when validation or loading stops
        ' early or throws.
        DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        Try
            If Not ValidateOnRefresh() Then Exit Sub
            If Not GetData() Then Exit Sub
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm(False)
        End Try
    End Sub

    Private Sub OnExport()
        ' Checks CurrentGridCtrl, so the message appears when the grid last used has no data, even
        ' if the other grid has some.
        If Not CheckDataPresent(" No data present to Export. ") Then Exit Sub
        moRptHelper.ExportFile(False, Nothing, Nothing, Nothing, Nothing, "Export")
    End Sub

    Private Sub OnPrintRpt()
        If CurrentGridCtrl.DataSource Is Nothing Then Exit Sub
        SetCompanydetails()
        Dim lcCompanyName As String = ""
        ' Builds a fresh report and binds it to the current grid's data with the style scheme
        ' picked in cboStyleFormats. The report is disposed after its preview dialog closes.
        With New ReportLdDailyDataVerify
            .ntxtReportRepNo.Text = CStr(495)
            .ntxtPageRepNo.Text = CStr(495)
            .ctxtReportCompanyName.Text = gcCompanyName
            .ctxtPageCompanyName.Text = gcCompanyName
            ' Joins the three address lines with single spaces after trimming each one.
            .ctxtAddress123.Text = gccompanyAdd1.Trim & " " & gcCompanyAdd2.Trim & " " & gcCompanyAdd3.Trim
            .ctxtCityPinCode.Text = gcCompanyCity.Trim & " " & gcCompanypin.Trim
            .ctxtState.Text = gcCompanyState.Trim
            .VGrConDailyData.DataSource = CurrentGridCtrl.DataSource
            moRptHelper.GridOperation.GridApperance.LoadScheme(cboStyleFormats.Text, .VGrConDailyData)
            lcCompanyName = "Northwind Securities Audit Details"
            .ctxtReportHeader.Text = lcCompanyName
            .ctxtPageHeader.Text = lcCompanyName
            .ShowPreviewDialog()
            .Dispose()
        End With
    End Sub
#End Region

#Region "Layout Controls Method"
    Private Sub FillOwnCode()
        ' After the first successful load, the list is kept for the life of the form and the query
        ' never runs again.
        If chkcboOwnCode.Properties.DataSource IsNot Nothing Then Exit Sub
        ' The popup is closed while the list loads, and it is reopened only after the data is
        ' bound.
        chkcboOwnCode.ClosePopup()
        DevExpress.XtraSplashScreen.SplashScreenManager.ShowForm(Me, GetType(WaitForm), True, True, False)
        DevExpress.XtraSplashScreen.SplashScreenManager.Default.SetWaitFormDescription("Loading ClientCode..")
        Try
            Dim lcQuery As String = moHelper.FillOwnCode_Query
            Dim ltDataTable As DataTable = GetDataTable(lcQuery)
            ' Binds the result using its columns 0 and 1.
            AssignDataSrcToChkCombo(chkcboOwnCode, ltDataTable, 0, 1)
            chkcboOwnCode.ShowPopup()
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            DevExpress.XtraSplashScreen.SplashScreenManager.CloseForm()
        End Try
    End Sub
    Private Sub SetTodayDate()
        dtxtDatefrom.EditValue = Today.Date
        dtxtDateTo.EditValue = Today.Date
    End Sub
#End Region

    ''' <summary>
    ''' For the record being drawn, finds its counterpart in the other grid in three steps: same key
    ''' and same column 1; then same key with column 10 equal to this record's column 2; then same
    ''' key with column 11 equal to "P". Grid 2 never holds a row with column 11 "P", so the last
    ''' step can match only while grid 2 cells are drawn. Drawing continues only when
    ''' ValidateOnCustomDrawCell returns True.
    ''' </summary>
    Private Sub OnCustomDrawRowValueCell(ByVal sender As Object, ByVal e As CustomDrawRowValueCellEventArgs)
        If Not ValidateOnCustomDrawCell(sender, e) Then Exit Sub
        Dim lSortedValue As Object
        With TryCast(sender.DataSource, DataTable)
            Dim prkey = .Rows(e.RecordIndex).Item(0)
            Dim lposition = .Rows(e.RecordIndex).Item(1)
            Dim [Ctype] = .Rows(e.RecordIndex).Item(2)
            lSortedValue = (From odr As Object In TryCast(GetOtherVGridCtrl(sender).DataSource, DataTable).Rows
                                Where odr.Item(0).Equals(prkey) AndAlso odr.Item(1).Equals(lposition) Select odr).FirstOrDefault
            ' The first step that finds a row stops the search, and that row is compared in
            ' AssignColor.
            If lSortedValue Is Nothing Then
                lSortedValue = (From odr As Object In TryCast(GetOtherVGridCtrl(sender).DataSource, DataTable).Rows
                                Where odr.Item(0).Equals(prkey) And odr.Item(10).Equals([Ctype]) Select odr).FirstOrDefault
                If lSortedValue Is Nothing Then
                    lSortedValue = (From odr As Object In TryCast(GetOtherVGridCtrl(sender).DataSource, DataTable).Rows
                                    Where odr.Item(0).Equals(prkey) And odr.Item(11).Equals("P") Select odr).FirstOrDefault
                    If lSortedValue IsNot Nothing Then
                        AssignColor(lSortedValue, e)
                    End If
                Else
                    AssignColor(lSortedValue, e)
                End If
            Else
                AssignColor(lSortedValue, e)
            End If
        End With
    End Sub

    Private Sub DrawString(ByVal e As CustomDrawRowValueCellEventArgs)
        ' Skipped when the cell text is DBNull.
        If IsDBNull(e.CellText) Then Exit Sub
        Using Brush As SolidBrush = New SolidBrush(e.Appearance.ForeColor)
            e.Graphics.DrawString(e.CellText, e.Appearance.Font, Brush, e.Bounds)
        End Using
    End Sub

    ''' <summary>
    ''' Compares the drawn cell's text with the same field in the counterpart row, with both sides
    ''' trimmed. For example, "12.50 " and "12.50" count as equal, but "12.50" and "12.5" do not.
    ''' </summary>
    Private Sub AssignColor(ByVal pdtrow As Object, ByVal e As CustomDrawRowValueCellEventArgs)
        If IsDBNull(e.CellText) Then Exit Sub
        If Not pdtrow(e.Row.Properties.FieldName).ToString.Trim.Equals(e.CellText.Trim) Then
            ' Fills the cell with a gradient that runs left to right from its normal back colour
            ' to red. The text is then drawn again because the fill covers it.
            Using LgrBrush = New Drawing2D.LinearGradientBrush(e.Bounds, e.Appearance.BackColor, Color.Red, LinearGradientMode.Horizontal)
                e.Graphics.FillRectangle(LgrBrush, e.Bounds)
            End Using
            DrawString(e)
        End If
    End Sub

    Private Sub OnGridMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim lvGrCtrl As VGridControl = TryCast(sender, VGridControl)
        CurrentGridCtrl = lvGrCtrl
        ' Sets the current grid before showing the menu so the menu commands act on the grid that
        ' was clicked, and opens the menu at the click point converted to screen coordinates.
        mnuPopUpgrid.ShowPopup(lvGrCtrl.PointToScreen(e.Location))
    End Sub

    ''' <summary>
    ''' Exports every row the last query returned, including rows with a null key that neither
    ''' comparison grid shows, through the hidden vGrExportAlldata grid.
    ''' </summary>
    Private Sub ExportAllData()
        vGrExportAlldata.DataSource = Nothing
        If modtdata Is Nothing OrElse modtdata.Rows.Count = 0 Then
            ZensatroShowMessage(" No data present to Export. ", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Exit Sub
        End If
        vGrExportAlldata.DataSource = modtdata
        ' The helper's export target stays on this grid until CurrentGridCtrl is next set by
        ' entering or right-clicking a comparison grid.
        moRptHelper.GridViewToExport = vGrExportAlldata
        moRptHelper.ExportFile(False, Nothing, Nothing, Nothing, Nothing, "Export")
    End Sub

    Private Function GetData() As Boolean
        Try
            ' Both grids are cleared first, so an empty or failed load leaves no rows from the
            ' previous query on screen.
            VgrConDataVerify1.DataSource = Nothing
            VgrConDataVerify2.DataSource = Nothing
            Dim lcQuery As String = GetDataQuery()
            AssignGridData(lcQuery)
            ' Checks only CurrentGridCtrl, so Export and Print follow whether that grid got rows,
            ' not the other grid.
            Dim lbDataExist As Boolean = CheckDataPresent()
            cmdExport.Enabled = lbDataExist
            cmdPrint.Enabled = lbDataExist
            Return lbDataExist
        Catch ex As Exception
            CatchOperations(ex, Me)
            Return False
        End Try
    End Function

    Private Function GetOtherVGridCtrl(ByVal pVgridCtrl As VGridControl) As VGridControl
        ' Any grid other than VgrConDataVerify2, including vGrExportAlldata, is mapped to
        ' VgrConDataVerify2.
        Return CType(IIf(pVgridCtrl.Equals(VgrConDataVerify2), VgrConDataVerify1, VgrConDataVerify2), VGridControl)
    End Function

#Region "Validations"
    Private Function ValidateOnRefresh() As Boolean
        With Me
            If Not ValidateDate() Then Return False
        End With
        Return True
    End Function

#End Region

    Private Function CheckDataPresent(Optional ByVal pcMsg As String = Nothing, Optional ByVal pGrCtrl As VGridControl = Nothing) As Boolean
        If pGrCtrl Is Nothing Then pGrCtrl = CurrentGridCtrl
        ' With no grid to check, the data check passes.
        If pGrCtrl Is Nothing Then Return True
        ' Uses a general "No data found." message when the caller gives none.
        pcMsg = IIf(pcMsg Is Nothing, " No data found.", pcMsg)
        If pGrCtrl.DataSource Is Nothing Then
            ZensatroShowMessage(pcMsg, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
            Return False
        End If
        Return True
    End Function
End Class
