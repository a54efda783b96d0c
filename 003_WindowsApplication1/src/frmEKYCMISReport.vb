' Shows an eKYC MIS report for one firm in a DevExpress grid, with print or Excel export and
' user-defined calculated columns. On load the form opens the connection, builds the toolbar, sets
' today's dates and runs the report once without checking the firm. Later toolbar clicks go
' through BarManagerRptAll_ItemClick to refresh, print, close or open the condition and
' grid-option dialogs. The firm lookup fills itself once when its handle is created.
' Right-clicking a column header saves the layout and shows the layout menu; that menu raises
' NewcolumnName, which adds an unbound column, lets the user edit its expression and saves it
' under report id 7.
Option Compare Text
Imports System.IO
Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR.clsClientReports


Public Class frmEKYCMISReport
    Public Shared mnekycdoucmentno As Integer = 0
    Public Shared mcclientcode As String = ""
    Public Shared mcclientname As String = ""
    Public Shared mcfirmnumber As String = ""
    ''' <summary>
    ''' Supplies the connection string at load and the connection object that sbOracleLogInMode
    ''' opens and closes.
    ''' </summary>
    Dim objeclass As New clientlevel.Cliole
    Dim objils As New newekyc.newekycdata
    Dim blnclosegrid As Boolean
    ''' <summary>
    ''' Set at load from a fixed prefix plus the current date and time, then passed to
    ''' fncFileNameWithPath when a large grid is exported.
    ''' </summary>
    Dim gcFileName As String = String.Empty
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPcrChangesDetailsNew))
    Dim gcstr_connection As String = ""
    ''' <summary>
    ''' Its ButtonClick handler only shows the EmptyCrystalSQL message.
    ''' </summary>
    Friend WithEvents loRepositoryItemButtonEdit As New RepositoryItemButtonEdit
    Public Event buttonClick As ButtonPressedEventHandler

    Private WithEvents moShortCutMenu As New clsShortCutMenu

    Dim objRPTClient As New TORVEDOR.clsClientReports

    ''' <summary>
    ''' Loads the firm list only while DataSource is still Nothing, so a handle that is created
    ''' again does not query the database a second time.
    ''' </summary>
    Private Sub leFirm_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leFirm.HandleCreated
        Try
            Me.leFirm.Visible = True
            Dim gcSql, gcFirm As String
            gcSql = "" : gcFirm = ""
            With Me.leFirm
                If .Properties.DataSource Is Nothing Then
                    gcSql = gcSql & "select distinct a.firm_no,a.firm_name" & ControlChars.NewLine
                    gcSql = gcSql & " from FIRM a ,EKYC_CLIENT b" & ControlChars.NewLine
                    ' Option Compare Text is on, so this test ignores case and also matches
                    ' "Oracle".
                    If mdlOraCon.gcDBType = "ORACLE" Then
                        ' For Oracle, a fresh Rnd value is stored in mdlOraCon.gcEncKey and added
                        ' to the text with the join condition. The whole statement then goes
                        ' through CommonCryptoEngine.EncryptSql, and the text is logged both
                        ' before and after.
                        mdlOraCon.gcEncKey = Rnd()
                        gcSql = gcSql & " AND a.firm_no=b.FIRM_NO" & mdlOraCon.gcEncKey
                        Logger.WriteLog(LogCategory.Detail, "gcEncKey=>" & gcSql)
                        gcSql = CommonCryptoEngine.EncryptSql(gcSql, "CRYPTO_KEY_PLACEHOLDER")
                        Logger.WriteLog(LogCategory.Detail, "gcSql=>" & gcSql)
                    End If
                    ' gcFirm is passed in empty and nothing in this method reads it afterwards;
                    ' only the returned table's DefaultView is bound.
                    .Properties.DataSource = fncOraComboConn(gcSql, gcOraUser, gcOraPwd, gcConn(0), gcFirm, mdlOraCon.gcDBType).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRM_NAME", 20, "Firm Name"))
                    Dim liFnP As Integer

                    liFnP = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FIRM_NO", 10, "Firm NO"))
                    .Properties.DisplayMember = "FIRM_NAME"
                    .Properties.ValueMember = "FIRM_NO"
                    ' FIRM_NO stays a lookup column because it is the ValueMember, so EditValue
                    ' holds the firm number while only FIRM_NAME is shown in the popup.
                    .Properties.Columns("FIRM_NO").Visible = False
                End If
            End With
        Catch ex As Exception
            replaceErrMessage(ex)
        End Try
    End Sub

    Private Sub loRepositoryItemButtonEdit_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles loRepositoryItemButtonEdit.ButtonClick
        Dim resultData As DialogResult
        resultData = XtraMessageBox.Show(EmptyCrystalSQL)
    End Sub

    Private Sub frmAccountMaintenance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The connection string is set up before the report runs, because sbShowReport(2) at
            ' the end of this method queries the database.
            gcstr_connection = objeclass.CCMInitconnection(gcConn(0), gcOraUser, gcOraPwd)

            Dim loToolBar As New LDToolBar
            Dim aryToolBarTags As New ArrayList
            Dim liTooBarTags As Integer
            aryToolBarTags.Add("Print")
            aryToolBarTags.Add("Refresh")
            aryToolBarTags.Add("Close")
            liTooBarTags = aryToolBarTags.Add("Conditional")
            liTooBarTags = aryToolBarTags.Add("ColOptions")
            loToolBar.LD_ToolBar(Me, BarManagerRptAll, Bar1, aryToolBarTags)

            Me.DtpFromDate.DateTime = Now.Date
            Me.DtpToDate.DateTime = Now.Date
            ' Ticking this box disables both date pickers through chkEditEntireDt_CheckedChanged,
            ' so the first report covers all dates.
            Me.chkEditEntireDt.Checked = True
            gcFileName = "eKYC_MIS_Report" & Date.Now.ToString
            Me.Top = 0
            Me.Left = 0
            ' Mode 2 skips the firm check that mode 1 applies, so the form can load before any
            ' firm is chosen.
            sbShowReport(2)

        Catch ex As Exception
            replaceErrMessage(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only when pcAction is "G". True opens the connection if it is closed, and False closes
    ''' it if it is open. Any other action leaves it unchanged.
    ''' </summary>
    Private Function sbOracleLogInMode(ByVal pblnStatus As Boolean, ByVal pcAction As String)
        'To check whether database connection is open or not. if not then open database connection
        If pcAction = "G" Then
            If pblnStatus Then
                If objeclass.gcConn.State = ConnectionState.Closed Then
                    objeclass.gcConn.Open()
                End If
            End If
            If pblnStatus = False Then
                If objeclass.gcConn.State = ConnectionState.Open Then
                    objeclass.gcConn.Close()
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' pnMode 1 comes from the toolbar and needs a firm. Mode 2 comes from Load and skips that
    ''' check. Both values are passed on to getekycreports, which builds the SQL for the chosen
    ''' mode.
    ''' </summary>
    Private Sub sbShowReport(ByVal pnMode As Object)

        '----------------------------------------------------------------------------------------------
        ' Purpose: To display the records based on the report criteria.
        '-----------------------------------------------------------------------------------------------
        Try
            Dim gcSql As String = String.Empty
            If pnMode = 1 Then
                'Validate firm name selection
                If leFirm.EditValue = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Firm Name cannot be Empty", gsAppName & " - " & Text)
                    Exit Sub
                End If
            End If
            Dim loDS As New DataTable

            ' The date flag is 0 when "entire date" is checked and 1 otherwise, so the From and To
            ' texts only matter in the unchecked case. Request status and client code are passed
            ' as the controls' display text.
            gcSql = objRPTClient.getekycreports(gcOWNer, CInt(pnMode), CStr(Me.leFirm.EditValue), CInt(IIf(Me.chkEditEntireDt.Checked = False, 1, 0)), Me.DtpFromDate.Text, Me.DtpToDate.Text, leRequestStatus.Text, ctxtClientCode.Text, gcDBType).ToString()

            loDS = mdlOraCon.fncgcORAGetDS(gcSql, gcDBType)

            If loDS IsNot Nothing Then
                ' The grid is rebound only when rows come back, so an empty result leaves the
                ' previous data on screen with no message.
                If loDS.Rows.Count > 0 Then
                    Me.GrConMain.DataSource = loDS

                    For liColumn As Integer = 0 To Me.GrVwMain.Columns.Count - 1

                        ' Only columns 0 to 18 are shown, each 120 wide, with VisibleIndex shifted
                        ' by one. For example, a 25-column result shows 19 columns and hides
                        ' columns 19 to 24.
                        If liColumn <= 18 Then
                            Me.GrVwMain.Columns(liColumn).Visible = True
                            Me.GrVwMain.Columns(liColumn).Width = 120
                            Me.GrVwMain.Columns(liColumn).VisibleIndex = liColumn + 1
                        Else
                            Me.GrVwMain.Columns(liColumn).Visible = False
                        End If
                    Next
                    mdlOraCon.sbShowSummary(Me.GrVwMain)
                    Dim lcTotalCap As String = "eKYC_Mis_Report"
                    Dim lo_ForStatusCollectionReport = mdlOraCon.fncSetGridCaption(Me.GrVwMain, lcTotalCap)

                    If Me.GrVwMain.Columns.Count > 0 Then
                        ' A count summary goes on column 0 when there are two or more rows. With a
                        ' single row it is added only if that row's second column is not blank, so
                        ' a lone empty row is not counted.
                        If Me.GrVwMain.RowCount = 1 Then
                            If Me.GrVwMain.GetRowCellValue(0, Me.GrVwMain.Columns(1)).ToString().Trim() <> "" Then
                                Me.GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "")
                            End If
                        ElseIf Me.GrVwMain.RowCount > 1 Then
                            Me.GrVwMain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "")
                        End If
                    End If
                    Me.BringToFront()
                    mdlOraCon.sbReleaseMemory()
                End If
            End If
            If loDS IsNot Nothing Then loDS.Dispose()
        Catch ex As Exception
            replaceErrMessage(ex, Me)
        End Try
    End Sub

    Private Sub chkEditEntireDt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEditEntireDt.CheckedChanged
        ' Unticking the box resets both dates to today, so any earlier range is lost and has to be
        ' entered again.
        If Me.chkEditEntireDt.Checked Then
            Me.DtpFromDate.Enabled = False
            Me.DtpToDate.Enabled = False
        Else
            Me.DtpFromDate.Enabled = True
            Me.DtpToDate.Enabled = True
            Me.DtpFromDate.DateTime = Now.Date
            Me.DtpToDate.DateTime = Now.Date
        End If
    End Sub

    Private Sub sbPrint()
        ' Maximum 60000 rows are shown in report.
        'IF Gridview rowcount is more than 60000, showing Error Message For user.'
        If Me.GrVwMain.RowCount > 60000 Then
            Dim lcFileName As String = fncFileNameWithPath(gcFileName)
            ' An empty name means the save dialog was cancelled, so the export is dropped without
            ' a message.
            If lcFileName = "" Then Exit Sub
            Dim lbRes As Boolean = mdlOraCon.fncExportGridViewToExcel(Me.GrVwMain, lcFileName, gcFS)
            If Not lbRes Then
                XtraMessageBox.Show(Me, "Export to excel format failed.", gsAppName & " - " & Text, MessageBoxButtons.OK)
                Exit Sub
            End If
            Dim lresult As DialogResult
            lresult = XtraMessageBox.Show(Me, "Please check the file " & lcFileName & ", Rows Exceeds 60000 in gridview, hence exported in excel format.", gsAppName & " - " & Text, MessageBoxButtons.OK)
        Else
            Dim loDSShow As DataTable
            ' Only visible columns are passed on, so columns hidden by the 19-column rule or by
            ' the user are left out of the printed report.
            loDSShow = mdlOraCon.fncGetVisibleColumns(Me.GrVwMain)         '' Shows Visible Columns to print
            pbUpdateCRSchema(loDSShow, Me, True, Nothing, Nothing, False, True, False)
        End If
    End Sub

    Private Sub sbClose()
        Try
            ' Answering No leaves the form open and unchanged. Yes re-enables the main menu's eKYC
            ' report item before closing.
            If XtraMessageBox.Show(EmptyCloseSQL, gsAppName & " - " & Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                blnclosegrid = True
                My.Forms.frmMain.mnuEkycreport.Enabled = True
                Me.Close()
            End If
        Catch ex As Exception
            replaceErrMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the full path the user picked, or "" on cancel, which sbPrint treats as a signal to
    ''' stop. The dialog always starts with the name "eKYCMIS" and an XLS filter.
    ''' </summary>
    Private Function fncFileNameWithPath(ByVal pcFileName As String) As String
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Excel Files|*.XLS"
        saveFileDialog1.FileName = "eKYCMIS"

        If saveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Return saveFileDialog1.FileName
        End If
        Return ""
    End Function

    Private Sub BarManagerRptAll_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerRptAll.ItemClick
        ' Actions are chosen by the clicked item's image index, not its caption or tag. Changing
        ' the toolbar images therefore changes which action runs, and any index above 4 does
        ' nothing.
        Select Case e.Item.ImageIndex
            Case 0
                sbShowReport(1)
            Case 1
                sbPrint()
            Case 2
                sbClose()
            Case 3
                sbCall_Condition_Form()
            Case 4
                sbOpenGridOption()

        End Select
    End Sub


    Private Sub sbCall_Condition_Form()
        Dim oLocScreen As New FrmExpression
        ' The dialog opens modally, offset 50 right and 100 down from this form, and works
        ' directly on GrVwMain. It is disposed as soon as it closes.
        oLocScreen.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
        oLocScreen.ExpressionGridView = Me.GrVwMain
        Dim dResult As DialogResult
        dResult = oLocScreen.ShowDialog(Me)
        oLocScreen.Dispose()
    End Sub
    Private Sub sbOpenGridOption()
        Dim oLocScreen As New FrmGridOptions
        oLocScreen.Location = New System.Drawing.Point(Me.Location.X + 50, Me.Location.Y + 100)
        oLocScreen.grvOption = Me.GrVwMain
        oLocScreen.ShowDialog(Me)
        oLocScreen.Dispose()
    End Sub

    Private Sub GrConMain_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrConMain.DoubleClick

    End Sub

    Private Sub GrVwMain_PopupMenuShowing(ByVal sender As Object, ByVal e As PopupMenuShowingEventArgs) Handles GrVwMain.PopupMenuShowing
        Dim lcFileName As String = ""
        ' The layout file name is the form caption with gcCli removed, plus gcXtn.
        lcFileName = Me.Text.Replace(gcCli, "").Trim() & gcXtn
        Try
            If Me.GrVwMain.Columns.Count > 0 Then
                ' For a row menu, the clicked row's column 0 value is handed to the shortcut menu
                ' as the client code.
                If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
                    moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                    moShortCutMenu.pcClientCodeProperty = Me.GrVwMain.GetRowCellValue(e.HitInfo.RowHandle, Me.GrVwMain.Columns(0).FieldName)
                End If
            End If
            ' A click on a header or column button saves the current layout first, so the menu's
            ' Reset item has a layout to return to. Report id 7 ties the menu to the same rows
            ' that NewcolumnName reads and writes.
            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.ColumnButton Then
                'Save the layout so that it enables Reset button
                Me.GrVwMain.SaveLayoutToXml(gcDefLayoutPath & gcCli & lcFileName.Replace(".", gcCli), OptionsLayoutBase.FullLayout)
                moShortCutMenu.sbSetMDIForm(Me.MdiParent)
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = lcFileName
                moShortCutMenu.pcReportName = Me.Text
                moShortCutMenu.pccurrentgrid = Me.GrVwMain
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(Me.GrVwMain, e.Menu)
            End If
        Catch ex As Exception
            replaceErrMessage(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' pcNewColumnName holds five gcFS-separated fields: name, caption, width, sum flag and unbound
    ''' type. For example, NETAMT, Net, 90, gcSUMON, gcUNBDINT gives a decimal column 90 wide, shown
    ''' as n2, with a "Sum=" footer. Fewer fields raise an exception, which the Catch reports.
    ''' </summary>
    Private Sub moShortCutMenu_NewcolumnName(ByVal pcNewColumnName As String) Handles moShortCutMenu.NewcolumnName
        Dim lcColumnName As String = ""
        Dim lcCaption As String = ""
        Dim lnWIdth As Integer
        Dim lcSumValue As String = ""
        Dim lcUnboundType As String = ""
        Dim lcSqlText As String = ""
        Try
            If pcNewColumnName.ToString().Trim() <> "" Then
                Dim lcColumnDetails() As String = Split(pcNewColumnName, gcFS, -1, CompareMethod.Text)
                lcColumnName = lcColumnDetails(0).Trim()
                lcCaption = lcColumnDetails(1).Trim()
                lnWIdth = CInt(lcColumnDetails(2).Trim())
                lcSumValue = lcColumnDetails(3).Trim()
                lcUnboundType = lcColumnDetails(4).Trim()
                ' ColumnByFieldName returns Nothing for an unknown name, which fails the TypeOf
                ' test, so the column is added only once.
                If Not TypeOf Me.GrVwMain.Columns.ColumnByFieldName(lcColumnName) Is GridColumn Then
                    Dim olColumn As GridColumn = Me.GrVwMain.Columns.AddField(lcColumnName)
                End If
                ' 50 is beyond the 19 visible slots that sbShowReport uses, so the new column
                ' appears after the report columns.
                Me.GrVwMain.Columns(lcColumnName).VisibleIndex = 50
                Dim loDSForRSCount As DataTable
                Dim lcActDesc As String
                ' An unrecognised type matches no Case, so the column keeps its current
                ' UnboundType and format.
                Select Case lcUnboundType
                    Case gcUNBDINT
                        Me.GrVwMain.Columns(lcColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        Me.GrVwMain.Columns(lcColumnName).DisplayFormat.FormatType = FormatType.Numeric
                        Me.GrVwMain.Columns(lcColumnName).DisplayFormat.FormatString = "{0:n2}"
                    Case gcUNBDCUR
                        Me.GrVwMain.Columns(lcColumnName).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                        Me.GrVwMain.Columns(lcColumnName).DisplayFormat.FormatType = FormatType.Numeric
                        Me.GrVwMain.Columns(lcColumnName).DisplayFormat.FormatString = "{0:c}"
                    Case gcUNBDDATEVALUE
                        Me.GrVwMain.Columns(lcColumnName).UnboundType = DevExpress.Data.UnboundColumnType.DateTime
                    Case gcUNBDTEXT
                        Me.GrVwMain.Columns(lcColumnName).UnboundType = DevExpress.Data.UnboundColumnType.String
                End Select
                Me.GrVwMain.Columns(lcColumnName).Caption = lcCaption
                Me.GrVwMain.Columns(lcColumnName).Width = lnWIdth
                Me.GrVwMain.Columns(lcColumnName).Name = lcColumnName
                ' Only the integer and currency types get a Sum footer; date and text columns are
                ' never summed even when the sum flag is on.
                If lcSumValue = gcSUMON Then
                    If lcUnboundType = gcUNBDINT Or lcUnboundType = gcUNBDCUR Then
                        Me.GrVwMain.Columns(lcColumnName).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                        If lcUnboundType = gcUNBDINT Then

                            Me.GrVwMain.Columns(lcColumnName).SummaryItem.DisplayFormat = "Sum={0:n2}"
                        Else
                            Me.GrVwMain.Columns(lcColumnName).SummaryItem.DisplayFormat = "{0:c}"
                        End If
                    End If
                End If
                ' This query is used to validate the ColumnName and ExpressionValue
                lcSqlText = ""
                lcSqlText = lcSqlText & "SELECT ClientCode, ExpressionValue, CriteriaId"
                lcSqlText = lcSqlText & " FROM VW_EKYCMIS"
                lcSqlText = lcSqlText & " WHERE ReportId = 7"
                lcSqlText = lcSqlText & " AND ExpressionValue IS NOT NULL"
                ' Single quotes in the column name and user id are doubled so they stay inside the
                ' SQL string literals. ROWNUM = 1 keeps at most one earlier criteria row.
                lcSqlText = lcSqlText & " AND ColumnName = '" & lcColumnName.ToUpper().Replace("'", "''") & "'"
                lcSqlText = lcSqlText & " AND ROWNUM = 1"
                lcSqlText = lcSqlText & " AND UserId = '" & gcOraUser.ToUpper().Replace("'", "''") & "'"
                If gcDBType = "ORACLE" Then
                    mdlOraCon.gcEncKey = Rnd()
                    lcSqlText = lcSqlText & " AND a.firm_no=b.FIRM_NO" & mdlOraCon.gcEncKey
                    Logger.WriteLog(LogCategory.Detail, "gcEncKey=>" & lcSqlText)
                    lcSqlText = CommonCryptoEngine.EncryptSql(lcSqlText, "CRYPTO_KEY_PLACEHOLDER")
                    Logger.WriteLog(LogCategory.Detail, "gcSql=>" & lcSqlText)
                End If
                lcActDesc = String.Empty
                ' lcActDesc is read back after the call: its first two characters are a status
                ' code checked against gcRetOk, and the rest is the message shown on failure.
                loDSForRSCount = fncOraComboConn(lcSqlText, gcOraUser, gcOraPwd, gcConn(0), lcActDesc, gcDBType)
                If lcActDesc.Substring(0, 2) <> gcRetOk Then
                    Dim lnRetVal As DialogResult = XtraMessageBox.Show(lcActDesc.Substring(2), gsAppName & " - " & Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If

                If loDSForRSCount.Rows.Count > 0 Then
                    ' An expression saved earlier for this column and user is loaded first, so the
                    ' editor opens with it rather than blank.
                    Me.GrVwMain.Columns(lcColumnName).UnboundExpression = loDSForRSCount.Rows(0)(gcCriteria)
                End If
                Me.GrVwMain.ShowUnboundExpressionEditor(Me.GrVwMain.Columns(lcColumnName))
                Dim aryForUpdateQry As New ArrayList
                Dim lcExpression As String = Me.GrVwMain.Columns(lcColumnName).UnboundExpression
                ' A blank result from the editor is stored as the literal '' so the EXPRESSION
                ' value is never empty.
                If lcExpression.Trim() = Nothing Then
                    lcExpression = "''"
                End If
                ' Each entry is a "FIELD=value" pair for CMT_UNBOUND_COLUMNS. The save uses the
                ' current caption, width and layout name, not the values that were parsed from the
                ' event text.
                Dim lnReportIdx = aryForUpdateQry.Add("REPORT_ID=7")
                aryForUpdateQry.Add("FORM_NAME=frmEKYCMISReport")
                aryForUpdateQry.Add("MODULE=EKYC")
                aryForUpdateQry.Add("USER_ID=" & gcOraUser.ToUpper())
                Dim lnColumnIdx = aryForUpdateQry.Add("COLUMN_NAME=" & lcColumnName.ToUpper())
                Dim lnCaptionIdx = aryForUpdateQry.Add("CAPTION=" & Me.GrVwMain.Columns(lcColumnName).Caption)
                aryForUpdateQry.Add("EXPRESSION=" & lcExpression)
                Dim lnTypeIdx = aryForUpdateQry.Add("UNBOUND_TYPE=" & lcUnboundType)
                Dim lnLayoutIdx = aryForUpdateQry.Add("LAYOUT_NAME=" & moShortCutMenu.LayoutName)
                Dim lnWidthIdx = aryForUpdateQry.Add("COLUMN_WIDTH=" & CStr(Me.GrVwMain.Columns(lcColumnName).Width))
                Dim lnCriteriaIdx As Integer
                ' CRITERIA_ID is sent only when the lookup found an earlier row, so the first save
                ' of a column has no criteria id.
                If loDSForRSCount.Rows.Count > 0 Then
                    lnCriteriaIdx = aryForUpdateQry.Add("CRITERIA_ID=" & loDSForRSCount.Rows(0)("CriteriaId"))
                End If
                Dim lcSavLayOutResult As String = CStr(fncOraSaveRecord("CMT_UNBOUND_COLUMNS", aryForUpdateQry, gcOraUser, gcOraPwd, gcConn(0), 1L))
                If lcSavLayOutResult.Substring(0, 2) <> gcRetOk Then
                    XtraMessageBox.Show(lcSavLayOutResult.Substring(2), gsAppName & " - " & Text, MessageBoxButtons.OK)
                    Exit Sub
                End If
                ' The save result message is shown even on success, and only after that is the
                ' layout written and registered with sbAddKeyValueLaySv under report 7.
                XtraMessageBox.Show(lcSavLayOutResult.Substring(2), gsAppName & " - " & Text, MessageBoxButtons.OK)
                Me.GrVwMain.SaveLayoutToXml(gcDefLayoutPath & gcCli & Text & gcXtn, OptionsLayoutBase.FullLayout) 'Save the layout which enbable Reset button in right click menu.
                sbAddKeyValueLaySv(7, Text & gcExt, moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)

            End If
        Catch ex As Exception
            replaceErrMessage(ex, Me)
        End Try
    End Sub

End Class
