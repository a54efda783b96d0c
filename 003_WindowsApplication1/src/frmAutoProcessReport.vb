' Lets the user pick a firm and a date range, fetches the auto-process report as XML through
' goReports, turns it into a DataTable and shows it in the grid. Toolbar clicks are routed by
' image index to viewing, exporting or closing. The firm lookup is filled once, when its handle is
' created, and its FirmNumber value is what ViewData sends. Export takes one of two paths
' depending on the grid's row count. The grid's right-click handler saves the grid layout to XML
' and builds a layout menu from the shared shortcut-menu object.
Option Compare Text
Imports TORVEDOR
Imports LDUtilities
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo

Public Class frmAutoProcessReport
    ''' <summary>
    ''' Set during Load to a fixed prefix followed by the current date and time, then passed to
    ''' to_file when exporting.
    ''' </summary>
    Dim gcReportPath As String = String.Empty
    ''' <summary>
    ''' Set to True in Exitproc once the user confirms closing.
    ''' </summary>
    Private ClosingForm As Boolean
    Private gcReportName As String
    ''' <summary>
    ''' One shortcut-menu object is reused for every grid popup; its properties are overwritten each
    ''' time in grvwpmla_PopupMenuShowing.
    ''' </summary>
    Private WithEvents moShortCutMenu As clsShortCutMenu = New clsShortCutMenu
    Private goReports As New clsClientReports
    Private goClientacct As New clsLdmasterdetails

    ''' <summary>
    ''' Escape asks for confirmation, and on Yes only unbinds the grid data; the form itself stays
    ''' open.
    ''' </summary>
    Private Sub frmLicensedRepsReport_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Try
            If e.KeyCode = Keys.Escape Then
                Dim resulttext = XtraMessageBox.Show(LogMessage.MsgExit, LogMessage.ExitReportCaption, MessageBoxButtons.YesNo)
                If resulttext = DialogResult.Yes Then
                    Me.grcompmla.DataSource = Nothing
                End If
            End If
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub
    Private Sub frmClientAccountListing_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try

            Me.DtpFromDate.EnterMoveNextControl = True
            Me.DtpToDate.EnterMoveNextControl = True
            ' The advancing-caret date mask moves the caret to the next date part as digits are
            ' typed, so a date can be keyed without separators.
            CType(Me.DtpFromDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            CType(Me.DtpToDate.Properties, DevExpress.XtraEditors.Repository.RepositoryItemTextEdit).Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
            Dim oToolBar As New LDToolBar
            Dim arrToolBarButtons As New ArrayList
            arrToolBarButtons.Add(LDToolBar.enumtoolbarbuttons.TBBClear)
            ' ItemClick dispatches on each item's ImageIndex, which LDToolBar assigns, so the
            ' positions returned by Add are not what selects the action.
            Dim intViewReport As Integer = arrToolBarButtons.Add(LDToolBar.enumtoolbarbuttons.TBBView)
            Dim intExportButton As Integer = arrToolBarButtons.Add(LDToolBar.CoeToolBarLD2.TBBExportToExcel)
            oToolBar.LD_ToolBar(Me, Me.BarManagerpmlarpt, Me.Bar1, arrToolBarButtons)
            Me.DtpFromDate.DateTime = Now.Date
            Me.DtpToDate.DateTime = Now.Date
            gcReportPath = "\                     " & System.DateTime.Now.ToString
            Top = 0
            Left = 0
        Catch ex As System.Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' ImageIndex 0 views, 1 exports and 2 exits; any other index does nothing.
    ''' </summary>
    Private Sub BarManagerpmlarpt_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerpmlarpt.ItemClick
        Select Case e.Item.ImageIndex
            Case 0
                ViewData()
            Case 1
                ExportData()
            Case 2
                Exitproc()
        End Select
    End Sub

    ''' <summary>
    ''' Requires a chosen firm, then sends the firm, both dates converted with CStr, the Chktrandate
    ''' value as a string and the shared firm setting to the server. The XML reply is converted to a
    ''' table, bound to the grid and formatted; an empty table shows a no-data message.
    ''' </summary>
    Private Sub ViewData()
        Try
            Dim strRetValue As String = String.Empty
            Dim dttempTable As New DataTable
            Dim dtResultTable As New DataTable
            Me.grcompmla.DataSource = Nothing
            Dim strerror As String = String.Empty
            dttempTable = New DataTable
            ' If no firm is chosen, a message is shown and nothing is fetched.
            If Me.leFirm.EditValue = "" Then
                Dim eResult As DialogResult = XtraMessageBox.Show(LogMessage.MsgSelectFirmNumber, LogMessage.ReportCaption & Me.Text)
                Exit Sub
            End If

            strRetValue = goReports.getautoprocessreports(goConnection, Me.leFirm.EditValue.ToString.Trim, CStr(Me.DtpFromDate.DateTime), CStr(Me.DtpToDate.DateTime), CStr(gUpdatedBy(16)), CStr(Chktrandate.EditValue), gAllFirmNumber)
            dtResultTable = LDFunctions.getDTfromXML(strRetValue, gcLoginId, gcSessionId, gRow(0), strerror, gAllFirmNumber)
            If dtResultTable IsNot Nothing Then
                Select Case dtResultTable.Rows.Count
                    Case Is > 0
                        ' Each pass binds the same table and applies the same layout, so the grid
                        ' ends in the same state as after a single pass.
                        For iRow As Integer = 0 To dtResultTable.Rows.Count - 1
                            Me.grcompmla.DataSource = dtResultTable
                            If Me.grvwpmla.RowCount = 0 Then
                                Dim eResult As DialogResult = XtraMessageBox.Show(LogMessage.NoReportData, LogMessage.ReportCaption & Me.Text)
                            End If
                            Dim strGCaption As String
                            For iCol As Integer = 0 To Me.grvwpmla.Columns.Count - 1
                                Select Case iCol
                                    ' Only the first 25 columns (indexes 0 to 24) are shown, each
                                    ' 100 wide and placed at its index plus one; for example,
                                    ' column 24 gets VisibleIndex 25 and column 25 is hidden.
                                    Case Is <= 24
                                        Me.grvwpmla.Columns(iCol).Visible = True
                                        Me.grvwpmla.Columns(iCol).Width = 100
                                        Me.grvwpmla.Columns(iCol).VisibleIndex = iCol + 1
                                    Case Else
                                        Me.grvwpmla.Columns(iCol).Visible = False
                                End Select
                            Next
                            TrimGridData(Me.grvwpmla)
                            strGCaption = "Currency Summary Report"
                            SetGridColumnCaptions(Me.grvwpmla, strGCaption)
                            Me.grvwpmla.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                            ' A count summary goes on column 0. With exactly one row it is added
                            ' only when that row's column 1 value is non-blank after trimming;
                            ' with two or more rows it is always added. For example, a single row
                            ' whose column 1 is empty gets no count.
                            If Me.grvwpmla.Columns.Count > 0 Then
                                If Me.grvwpmla.RowCount = 1 Then
                                    If Me.grvwpmla.GetRowCellValue(0, Me.grvwpmla.Columns(1)).ToString.Trim <> "" Then
                                        Me.grvwpmla.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "")
                                    End If
                                ElseIf Me.grvwpmla.RowCount > 1 Then

                                    Me.grvwpmla.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "")
                                End If
                            End If
                            MyBase.BringToFront()
                            lfchkpermission()
                        Next
                    Case Else
                        Dim eResult As DialogResult = XtraMessageBox.Show(LogMessage.NoReportData, LogMessage.ReportCaption & Me.Text)
                End Select
            End If
        Catch ex As System.Exception
            LogError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Re-enables both date pickers and resets them to today's date.
    ''' </summary>
    Private Sub frmLicensedRepsReport_Closed(ByVal sender As Object, ByVal e As System.EventArgs)
        Me.DtpFromDate.Enabled = True
        Me.DtpToDate.Enabled = True
        Me.DtpFromDate.DateTime = Now.Date
        Me.DtpToDate.DateTime = Now.Date
    End Sub

    ''' <summary>
    ''' On a Yes answer, it flags the form as closing, re-enables this report's item on the main
    ''' form's child menu, closes the form, forces a garbage collection, disposes the form and
    ''' disposes the shared connection's gcConn.
    ''' </summary>
    Private Sub Exitproc()
        Try
            Dim eResult As DialogResult = XtraMessageBox.Show(LogMessage.MsgExit, LogMessage.CloseReportCaption & Me.Text, MessageBoxButtons.YesNo)
            If eResult = DialogResult.Yes Then
                ClosingForm = True
                CType(MainForm.ModulForm.MenuChildForm.mnuAutoprocessStatusReport, DevExpress.XtraBars.BarItem).Enabled = True
                Me.Close()
                System.GC.Collect()
                System.GC.SuppressFinalize(Me)
                Me.Dispose(True)
                goConnection.gcConn.Dispose()
                Me.Close()
            End If
        Catch ex As System.Exception
            LogError(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Grids with more than 60000 rows are written directly to a file chosen in a save dialog;
    ''' cancelling that dialog returns an empty name and aborts the export. For example, 60000 rows
    ''' take the SetExportSettings path, while 60001 rows take the file path.
    ''' </summary>
    Private Sub ExportData()
        If Me.grvwpmla.RowCount > 60000 Then
            Dim sFile = to_file(gcReportPath)
            If sFile = "" Then Exit Sub
            Dim com = ExportGridToExcel(Me.grvwpmla, sFile, "")
            XtraMessageBox.Show(Me, LogMessage.SuccessExport, LogMessage.ReportCaption & Me.Text, MessageBoxButtons.OK)
        Else
            SetExportSettings(Me.grvwpmla, Me, True, Nothing, Nothing, False, True, False)
        End If
    End Sub
    ''' <summary>
    ''' Opens the grid options dialog offset 50 right and 100 down from this form, handing it the
    ''' report grid to configure.
    ''' </summary>
    Private Sub menu_Configuration_Click()
        Dim frm = New FrmGridOptions
        frm.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        frm.grvOption = Me.grvwpmla
        Dim eResult As DialogResult = frm.ShowDialog(Me)
    End Sub

#Region "Function "
    ''' <summary>
    ''' Offers an .xls save dialog with a default file name. It returns the chosen path, or an empty
    ''' string if the user does not press OK.
    ''' </summary>
    Private Function to_file(ByVal srptname As String) As String
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "Excel |*.xls"
        saveFileDialog1.FileName = "Auto_process_Report"

        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Return saveFileDialog1.FileName
        End If
        Return ""
    End Function

#End Region

    Private Sub grvwpmla_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwpmla.PopupMenuShowing
        Dim strXmlFileName As String = ""
        ' The layout file name is the form caption with a fixed title removed, followed by
        ' "Auto_process_Report". For example, a caption equal to that exact title yields just
        ' "Auto_process_Report".
        strXmlFileName = Me.Text.Replace("Client Account Listing Auto Process Status Report", "").Trim & "Auto_process_Report"
        Try
            If Me.grvwpmla.Columns.Count > 0 Then
                ' On a row menu, the first column's value in the clicked row becomes the shortcut
                ' menu's client code.
                Select Case True
                    Case e.MenuType = GridMenuType.Row
                        moShortCutMenu.sbSetMDIForm(MyBase.MdiParent)
                        moShortCutMenu.pcClientCodeProperty = CType(Me.grvwpmla.GetRowCellValue(e.HitInfo.RowHandle, Me.grvwpmla.Columns(0).FieldName), String)
                End Select
            End If
            ' Column-header and cell hits save the full current layout under GridViewDefault with
            ' slashes stripped from the name. They then configure the shortcut menu with report id
            ' 7 and replace the grid's menu with the layout menu. A cell hit on a row can
            ' therefore set both the client code and the layout menu.
            If e.HitInfo.HitTest = GridHitTest.Column Or e.HitInfo.HitTest = GridHitTest.RowCell Then
                Me.grvwpmla.SaveLayoutToXml(appcpath & "\GridViewDefault\" & strXmlFileName.Replace("/", ""), DevExpress.Utils.OptionsLayoutBase.FullLayout)

                moShortCutMenu.sbSetMDIForm(MyBase.MdiParent)
                moShortCutMenu.pnReportId = 7
                moShortCutMenu.pcXmlFileName = strXmlFileName
                moShortCutMenu.pcReportName = Me.Text
                moShortCutMenu.pccurrentgrid = Me.grvwpmla
                e.Menu = moShortCutMenu.fnCreateLayoutMenu(Me.grvwpmla, e.Menu)
            End If
        Catch ex As Exception
            LogError(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' A handle can be created more than once, so the lookup is filled only while its DataSource is
    ''' Nothing, which keeps the columns from being added again.
    ''' </summary>
    Private Sub leFirm_HandleCreated(sender As Object, e As EventArgs) Handles leFirm.HandleCreated
        Try
            Me.leFirm.Visible = True
            Dim StrServerdata As String = ""
            Dim StrError As String = ""
            With Me.leFirm
                If .Properties.DataSource Is Nothing Then

                    StrServerdata = goClientacct.getALLFirmnumber(goConnection, 4, gAllFirmNumber)
                    .Properties.DataSource = LDFunctions.getLookupDTfromXML(StrServerdata, gcLoginId, gcSessionId, gRow(0), StrError, gAllFirmNumber).DefaultView
                    .Properties.ShowPopupShadow = False
                    Dim intIndex1 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FirmName", 20, "FirmName"))
                    Dim intindex2 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("FirmNumber", 10, "FirmNumber"))
                    ' FirmName is displayed while the hidden FirmNumber is the EditValue that
                    ' ViewData passes to the report query.
                    .Properties.DisplayMember = "FirmName"
                    .Properties.ValueMember = "FirmNumber"
                    .Properties.Columns("FirmNumber").Visible = False
                End If
            End With
        Catch ex As System.Exception
            LogError(ex, Nothing)
        End Try
    End Sub
End Class
