' Drives a form that imports an XML file, exports a response file and shows import statistics as a
' grouped grid and a stacked 3D bar chart. Import normalises the chosen file with
' ProcessXmlOutput, hands it to GenerateXmlToken, saves the response and then calls DisplayStats.
' DisplayStats and ApplyRefreshClick both load a DataTable whose SQL comes from
' objclsdalvezoimport.getreligerimport and pass it to BindStats and WebchrtCntrl. The combo
' fillers use the same SQL builder with other selector numbers, filtering by the client and user
' combos.
Imports System.IO
Imports System.Text
Imports DevExpress.XtraCharts
Imports CCMService.Common
Imports WindowsApplication1.clsUtilityClass
Imports TORVEDOR

Partial Public Class FrmDalvezoImporting
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Set by FillToken from the first cell of its query result.
    ''' </summary>
    Private XmlTokenID As String
    ''' <summary>
    ''' Builds every SQL string used here, so it must be assigned before any query method runs, or
    ''' the call throws.
    ''' </summary>
    Private objclsdalvezoimport As TORVEDOR.clsClientMaster

    ''' <summary>
    ''' Resets the import panel and filters; the response name is "Antwort_" followed by twelve
    ''' timestamp digits, so two resets within one minute give the same name.
    ''' </summary>
    Private Sub iniImportDisplay()
        Me.butedit_ImportFile.Text = String.Empty
        Me.txt_RespFile.Text = "Antwort_" & DateTime.Now.ToString("yyyyMMddHHmm") & ".xml"
        Me.but_downloadResp.Enabled = False

        Me.webbrwXmlData.DocumentText = String.Empty
        Me.dckpnl_Import.Show()
        Me.tabctrl_Stats.SelectedTabPage = Me.tabpgGrid
        Me.but_downloadResp.Enabled = False

        dte_Fromdate.EditValue = Nothing
        dte_Todate.EditValue = Nothing

        cboClientCode.SelectedIndex = -1
        cboHolder.SelectedIndex = 0
        cboUser.SelectedIndex = -1
        cboFileName.SelectedIndex = -1
        rdogrpStatus.SelectedIndex = 1

    End Sub

    ''' <summary>
    ''' Asks for a target folder and joins it with the response file name from txt_RespFile.
    ''' </summary>
    Private Sub ExportDalvezoXML()

        Dim fd As FolderBrowserDialog = New FolderBrowserDialog()

        Try
            If fd.ShowDialog() = DialogResult.OK Then

                Dim filePath As String = fd.SelectedPath & "\" & txt_RespFile.Text

                ' Doubled backslashes are collapsed only after the first two characters, so a UNC
                ' prefix survives; picking the root "C:\" gives "C:\\Antwort_..." and becomes
                ' "C:\Antwort_...".
                If (filePath.Substring(2).Contains("\\")) Then
                    filePath = filePath.Substring(0, 2) & filePath.Substring(2).Replace("\\", "\")
                End If
                Logger.WriteLog(LogCategory.Debug, "DalvezoImportGridView.Instance.ExportSaveXmlTokenResponse() filepath : " & filePath)

                If Not SaveXmlTokenResponse(filePath, Nothing, Nothing, Nothing, CInt(gSetupType), ProductType.Dalvezo, True) Then
                    MsgShow("Antwort Datei erfolgreich exportiert.", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                    ' The audit entry is recorded only when a folder was chosen and the export succeeded.
                    ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Save, MenuNames.mnuImpDalvezoXml)
                End If

                ' Statistics are shown for the path whenever a folder was chosen, whatever the
                ' save returned.
                ShowStatistics(filePath)

            End If

        Catch ex As Exception
            ExceptionOccurred(ex, Me)
        Finally
            ' Disposing in Finally releases the dialog on cancel and on exceptions too.
            fd.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Any exception thrown from validation to the audit call lands in ExceptionOccurred.
    ''' </summary>
    Private Sub Import()

        Try

            If Not validateAll() Then
                Return
            End If

            ' The file is rewritten before the wait form opens, so a parse failure there is
            ' reported without the wait form showing.
            ProcessXmlOutput()

            WaitForm.Instance("Importing File. Please wait...", Me) = True

            ' The mere presence of this app setting switches to batch mode, whatever its value.
            If System.Configuration.ConfigurationManager.AppSettings("DALVEZO_BATCHIMPORT") IsNot Nothing Then

                ' Batch mode imports from the InputXMLs folder under the application base
                ' directory and returns without saving a response or showing statistics.
                Dim pBatchImportStatus As Boolean = GenerateXmlToken(System.AppDomain.CurrentDomain.BaseDirectory & "InputXMLs\", gMenuCode, Nothing, Nothing, CInt(gSetupType), ProductType.Dalvezo)
                WaitForm.Instance("Loading Statistics", Nothing) = False

                Return
            End If

            Dim pImportStatus As Boolean = GenerateXmlToken(XmlFileInfo.FullName, gMenuCode, Nothing, Nothing, CInt(gSetupType), ProductType.Dalvezo)
            ' Every early return below closes the wait form first so it is not left open.
            If Not pImportStatus Then
                WaitForm.Instance("Loading Statistics", Nothing) = False

                MsgShow("No Data Imported. Pl Check The Import Logs", Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)
                Return
            End If

            Dim pPath As String = String.Empty

            ' pPath is passed in empty, and whatever it holds afterwards is shown to the user.
            Dim pSaveXmlstatus As Boolean = ExportSaveXmlTokenResponse(pPath)

            If (Not pSaveXmlstatus) Then
                WaitForm.Instance("Loading Statistics", Nothing) = False
                Return
            End If
            WaitForm.Instance("Loading Statistics", Nothing) = False

            MsgShow(pPath, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Me)

            ' Downloading the response only becomes possible after a successful import and save.
            Me.but_downloadResp.Enabled = True

            DisplayStats()

            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Import, MenuNames.mnuImpDalvezoXml)

        Catch ex As Exception
            ExceptionOccurred(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Loads statistics for the imported file, collapses the parameter panel, then feeds the same
    ''' table to the grid and the chart before disposing it.
    ''' </summary>
    Private Sub DisplayStats()

        Me.tabctrl_Stats.SelectedTabPage = Me.tabpgGrid

        Dim pg_dt As DataTable = Nothing

        fillImportStatus(pg_dt)

        hideParameter()

        BindStats(pg_dt)

        WebchrtCntrl(pg_dt)

        If (pg_dt IsNot Nothing) Then
            pg_dt.Dispose()
        End If

    End Sub

    Private Sub hideParameter()
        ' Wrapping the change in BeginUpdate/EndUpdate applies the visibility switch and hide as
        ' one layout update.
        dockmgrStats.BeginUpdate()
        dckpnl_Parameter.Visibility = DevExpress.XtraBars.Docking.DockVisibility.AutoHide
        dckpnl_Parameter.HideImmediately()
        dockmgrStats.EndUpdate()

    End Sub

    Private Sub fillImportStatus(ByRef pg_dt As DataTable)

        ' Selector 8 is passed the imported file's name and the session id, restricting the query
        ' to this import.
        Dim pSql As String = objclsdalvezoimport.getreligerimport(getstatsdisp, 8, "", "", "", "", "", "", XmlFileInfo.Name, "", gSessionId, gConnection)

        pg_dt = ExecDT(pSql, gConnection)

    End Sub

    ''' <summary>
    ''' The table must contain TRANDATE, FILENAME and TRANTYPE, which are grouped in that order and
    ''' expanded.
    ''' </summary>
    Private Sub BindStats(ByRef pg_dt As DataTable)

        grconImportStats.DataSource = pg_dt

        grVwImportStats.Columns.Item("TRANDATE").GroupIndex = 0
        grVwImportStats.Columns.Item("FILENAME").GroupIndex = 1
        grVwImportStats.Columns.Item("TRANTYPE").GroupIndex = 2
        grVwImportStats.ExpandAllGroups()

        grVwImportStats.Columns.Item("TRANDATE").BestFit()

    End Sub

    ''' <summary>
    ''' Draws nothing for a null or empty table, leaving any earlier chart in place.
    ''' </summary>
    Private Sub WebchrtCntrl(ByRef pg_dt As DataTable)

        If pg_dt Is Nothing Then
            Return
        End If

        If pg_dt.Rows.Count = 0 Then
            Return
        End If

        Dim pSrs As New Series("New", ViewType.StackedBar3D)
        Dim pUpSrs As New Series("Update", ViewType.StackedBar3D)


        ' One chart argument is made for each distinct combination of TRANID, FILENAME and
        ' TRANDATE.
        Dim pData = (From pRow In pg_dt
                     Select TranId = pRow.Field(Of Object)("TRANID"),
                         FileName = pRow.Field(Of Object)("FILENAME"),
                         TranDate = pRow.Field(Of Object)("TRANDATE")).Distinct

        Dim pTrandate As String
        Dim pncnt As Integer
        Dim pupcnt As Integer

        For Each row In pData

            Dim pTranId As Object
            Dim pFileName As Object
            Dim psTrandate As String

            pTranId = row.TranId
            pFileName = row.FileName
            psTrandate = CDate(row.TranDate).ToString("yyyy-MM-dd")
            ' The argument label joins id, formatted date, file name and "New", so both series
            ' share the same arguments and stack into one bar.
            pTrandate = String.Format("{0}-{1}-{2}-{3}", pTranId, psTrandate, pFileName, "New")

            ' Rows match when the first ten characters of TRANDATE's string form equal the
            ' yyyy-MM-dd date; TRANTYPE is trimmed before comparing with "N", and with "U" below.
            pncnt = (From pRow In pg_dt
                     Where pRow.Field(Of Object)("TRANID") = pTranId AndAlso pRow.Field(Of Object)("TRANDATE").ToString().Substring(0, 10) = psTrandate AndAlso pRow.Field(Of Object)("FILENAME") = pFileName AndAlso pRow.Field(Of Object)("TRANTYPE").trim = "N"
                     Select pRow).Count

            pupcnt = (From pRow In pg_dt
                      Where pRow.Field(Of Object)("TRANID") = pTranId AndAlso pRow.Field(Of Object)("TRANDATE").ToString().Substring(0, 10) = psTrandate AndAlso pRow.Field(Of Object)("FILENAME") = pFileName AndAlso pRow.Field(Of Object)("TRANTYPE").trim = "U"
                      Select pRow).Count

            ' With three "N" rows and two "U" rows for one argument, the bar stacks 3 under New
            ' and 2 under Update.
            Dim pipoint As Integer = pSrs.Points.Add(New SeriesPoint(pTrandate, New Double() {pncnt}))
            pUpSrs.Points.Add(New SeriesPoint(pTrandate, New Double() {pupcnt}))

        Next

        ' Clearing first stops the series from piling up when the chart is refreshed.
        chrtctrl_Import.Series.Clear()

        chrtctrl_Import.Series.AddRange({pSrs, pUpSrs})

        Dim pViewNEW = DirectCast(pSrs.View, StackedBar3DSeriesView)

        AdjustedChartView(pViewNEW)

        pViewNEW = DirectCast(pUpSrs.View, StackedBar3DSeriesView)

        AdjustedChartView(pViewNEW)
        chrtctrl_Import.Titles.Clear()

        Dim pChartTitle As ChartTitle = New ChartTitle()
        pChartTitle.Text = " Import Statistics"
        Dim pTitleIndex As Integer = chrtctrl_Import.Titles.Add(pChartTitle)

        chrtctrl_Import.Legend.Visible = True

    End Sub

    ''' <summary>
    ''' BarDepthAuto must be off for the fixed BarDepth of 0.2 to take effect; bars are opaque boxes
    ''' without facets.
    ''' </summary>
    Private Sub AdjustedChartView(ByRef pViewForGL As StackedBar3DSeriesView)

        pViewForGL.BarDepthAuto = False
        pViewForGL.BarDepth = 0.2
        pViewForGL.BarWidth = 0.2
        pViewForGL.Transparency = 0
        pViewForGL.Model = Bar3DModel.Box
        pViewForGL.ShowFacet = False

    End Sub

#Region "Combos"

    Private Sub fillDalvezoclientcode()

        ' Selector 1 takes no filters, and its rows supply the sname values for the client combo.
        Dim pSql = objclsdalvezoimport.getreligerimport(getstatsdisp, 1, "", "", "", "", "", "", "", "", "", gConnection)

        Dim dt = ExecDT(pSql, gConnection)
        Dim pstr() As Object = (From pRow In dt
                                Select pRow("sname")).ToArray
        cboClientCode.Properties.Items.Clear()
        cboClientCode.Properties.Items.AddRange(pstr)
        dt = Nothing

    End Sub

    Private Sub fillDalvezousercode()

        ' Selector 9 is filtered by the trimmed client code, so this must run after a client is
        ' chosen.
        Dim pSql = objclsdalvezoimport.getreligerimport(getstatsdisp, 9, Me.cboClientCode.Text.Trim, "", "", "", "", "", "", "", "", gConnection)

        Dim dt = ExecDT(pSql, gConnection)
        Dim pstr() As Object = (From pRow In dt
                                Select pRow("Excelsoftuserid")).ToArray
        cboUser.Properties.Items.Clear()
        cboUser.Properties.Items.AddRange(pstr)
        dt = Nothing

    End Sub

    Private Sub fillDalvezofilename(Optional ByVal fromdate As String = vbNullString, Optional ByVal todate As String = vbNullString)

        ' Selector 2 filters by the trimmed client and user texts.
        Dim pSql = objclsdalvezoimport.getreligerimport(getstatsdisp, 2, Me.cboClientCode.Text.Trim, Me.cboUser.Text.Trim, "", "", "", "", "", "", "", gConnection)

        Dim dt = ExecDT(pSql, gConnection)
        Dim pstr() As Object = (From pRow In dt
                                Select pRow("FILENAME")).ToArray
        cboFileName.Properties.Items.Clear()
        cboFileName.Properties.Items.AddRange(pstr)
        dt = Nothing

    End Sub

#End Region

    ''' <summary>
    ''' Unlike DisplayStats, this takes its filters from the parameter controls through Reportlog
    ''' and leaves the parameter panel as it is.
    ''' </summary>
    Private Sub ApplyRefreshClick()

        If Not validategrid() Then
            Return
        End If

        WaitForm.Instance("Loading Statistics", Nothing) = True

        Dim pdt As DataTable = ExecDT(Reportlog(), gConnection)

        tabctrl_Stats.SelectedTabPage = Me.tabpgGrid

        BindStats(pdt)

        WebchrtCntrl(pdt)

        WaitForm.Instance("Loading Statistics", Nothing) = False

        If (pdt IsNot Nothing) Then
            pdt.Dispose()
        End If

    End Sub

    Private Sub FillToken()

        ' Selector 3 takes no filters; an empty result makes Rows(0) throw.
        Dim pSql = objclsdalvezoimport.getreligerimport(getstatsdisp, 3, "", "", "", "", "", "", "", "", "", gConnection)
        Dim dt = ExecDT(pSql, gConnection)

        XmlTokenID = GetFix(Of String)(dt.Rows(0)(0))

    End Sub

    Private Sub ProcessXmlOutput()

        ' UTF8Encoding(False) writes no byte order mark.
        Dim unicodeEncoding As Encoding = New UTF8Encoding(False)

        Dim ansiEncoding As Encoding = System.Text.Encoding.GetEncoding(1252)

        Dim lsXml As String
        ' The file is read as code page 1252, and XDocument.Parse throws if the text is not
        ' well-formed XML.
        lsXml = File.ReadAllText(XmlFileInfo.FullName, ansiEncoding)

        Dim xmlDoc As XDocument
        xmlDoc = XDocument.Parse(lsXml)

        ' XDocument.ToString omits the declaration, so it is prepended by hand before the file is
        ' overwritten in place.
        File.WriteAllText(XmlFileInfo.FullName, "<?xml version=" & Chr(34) & "1.0" & Chr(34) & " encoding=" & Chr(34) & "windows-1252" & Chr(34) & "?>" & xmlDoc.ToString(), unicodeEncoding)

    End Sub

    Private Function Reportlog() As String

        ' Passes every filter control; the status group contributes both its selected index and
        ' its edit value.
        Dim pdStr = objclsdalvezoimport.getreligerimport(getstatsdisp, 4, Me.cboClientCode.Text.Trim, Me.cboUser.Text.Trim, dte_Fromdate.Text, dte_Todate.Text, Me.cboHolder.Text.Trim, rdogrpStatus.SelectedIndex, cboFileName.Text.Trim, rdogrpStatus.EditValue, "", gConnection)

        Return pdStr
    End Function

    Private Function FillClientGrid() As String
        Dim sSql As String

        Return sSql
    End Function

End Class
