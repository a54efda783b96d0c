' Lists report rows for a firm chosen in a lookup, queried over a date range, and lets the user
' export them, reshape the grid and add computed columns. The toolbar is built on load, and its
' clicks are routed by image index to a refresh, an export, an exit, an expression editor or a
' grid-options dialog. The refresh takes the firm number and dates, gets SQL text from gcdbfunc,
' runs it through the shared server settings and binds the result to grvwpmla. Right-clicking a
' header saves the layout and builds a shortcut menu; that menu's NewcolumnName event adds an
' unbound column, fetches its stored expression, lets the user edit it, then saves the definition
' and layout. Option Compare Text makes every string comparison here case-insensitive, including
' the "OK" status checks and the Select Case on column types.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports TORVEDOR

Public Class frmPMLAReport
    Inherits DevExpress.XtraEditors.XtraForm
    ''' <summary>
    ''' Set on load to the report name followed by the current date and time, and passed to
    ''' FileNameToSave when a large grid is exported.
    ''' </summary>
    Private msexport As String = String.Empty
    ''' <summary>
    ''' Set only after the user confirms an exit from the toolbar, just before the form closes.
    ''' </summary>
    Private bmexitclicked As Boolean
    Private PSFILEPATH As String
    ''' <summary>
    ''' Declared WithEvents so that its NewcolumnName event reaches moShortCutMenu_newcolumnname.
    ''' </summary>
    Private WithEvents moShortCutMenu As New clsShortCutMenu
    ''' <summary>
    ''' Builds SQL text for the report query and for the stored-expression lookup; the returned
    ''' strings are run by _GetDataTable and _getDataset.
    ''' </summary>
    Dim gcdbfunc As New TORVEDOR.clsClientReports
    ''' <summary>
    ''' Supplies the firm-list SQL for leFirm; moShortCutMenu_newcolumnname declares a local
    ''' ArrayList with the same name, which hides this field inside that method.
    ''' </summary>
    Dim objclsfunc As New clsLdmasterdetails

    ''' <summary>
    ''' Escape only unbinds the grid after confirmation; the form stays open. Select Case 1 always
    ''' takes Case 1, so its body runs unconditionally.
    ''' </summary>
    Private Sub frmPMLAReport_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try

            If e.KeyCode = Keys.Escape Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("DO YOU SURELY WANT TO CLOSE THE WINDOW ?", "W-GST", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    Select Case 1
                        Case 1

                            Me.grcompmla.DataSource = Nothing

                    End Select


                End If


            End If

        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The five toolbar keys are handed to LD_ToolBar, and BarManagerpmlarpt_ItemClick later tells
    ''' the buttons apart only by their image index.
    ''' </summary>
    Private Sub frmPMLAReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim objToolBar As New LDToolBar()
            Dim alstToolStrips As New ArrayList
            alstToolStrips.Add("BTN_REFRESH")
            alstToolStrips.Add("BTN_DELETE")
            alstToolStrips.Add("BTN_OPTION")
            alstToolStrips.Add("BTN_EXPRESSION")
            alstToolStrips.Add("BTN_EXIT")
            objToolBar.LD_ToolBar(Me, BarManagerpmlarpt, Bar1, alstToolStrips)
            DtpFromDate.DateTime = Now.Date
            DtpToDate.DateTime = Now.Date
            ' Checking the box disables both date pickers through chkEditEntireDt_CheckedChanged
            ' if the value actually changes.
            chkEditEntireDt.Checked = True
            msexport = "PMLAReport" & System.DateTime.Now.ToString
            ' Places the form at the top-left corner of its container.
            Me.Top = 0
            Me.Left = 0

        Catch ex As Exception
            ExceptionHandle(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Image indexes map to actions: 0 refresh, 1 export, 2 exit, 3 expression editor, 4 grid
    ''' options. Changing a button's image therefore changes what it does.
    ''' </summary>
    Private Sub BarManagerpmlarpt_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarManagerpmlarpt.ItemClick
        Select Case e.Item.ImageIndex
            Case 0
                call_dataenntrybtn()
            Case 1
                call_option()
            Case 2
                call_exitbtn()
            Case 3
                call_ExpressionEditor()
            Case 4
                call_deletebtn()
        End Select
    End Sub

    ''' <summary>
    ''' Checks the firm, builds the query, then binds and formats the grid. The state of
    ''' chkEditEntireDt is not passed on; only the two picker dates go to getpmlareports.
    ''' </summary>
    Private Sub call_dataenntrybtn()
        Try
            Dim RstrWHRECLAUSE As String = String.Empty
            Dim dsEnTry As New DataTable
            Dim dtPmlaReport As New DataTable
            Dim retition As String = String.Empty
            dsEnTry = New DataTable
            ' An empty firm selection stops here, before any SQL is built.
            If leFirm.EditValue = "" Then
                Select Case DevExpress.XtraEditors.XtraMessageBox.Show("FIRMNUMBER SHOULD NOT BE NULL", _
                                                                   "CMS - " + Me.Text)

                End Select

                Exit Sub
            End If
            ' leFirm.EditValue holds the firm number, because leFirm_HandleCreated sets the
            ' firm-number column as the lookup's ValueMember.
            RstrWHRECLAUSE = gcdbfunc.getpmlareports(gcSERVER, leFirm.EditValue.ToString.Trim, DtpFromDate.DateTime, DtpToDate.DateTime, _cServer)

            dtPmlaReport = _GetDataTable(RstrWHRECLAUSE, gc_Module, gc_CmdType, gcCmCompParam(0), retition, _cServer)
            ' A Nothing result skips binding and leaves the grid as it was.
            If dtPmlaReport IsNot Nothing Then
                Select Case 1
                    Case 1
                        ' The body runs once for each returned row, and each pass rebinds and
                        ' reformats the grid to the same end state. With zero rows the grid keeps
                        ' its previous data source. For example, 3 rows mean three identical
                        ' passes.
                        For Ct As Integer = 0 To dtPmlaReport.Rows.Count - 1
                            grcompmla.DataSource = dtPmlaReport
                            For ctclientgrid = 0 To grvwpmla.Columns.Count - 1
                                ' Columns 0 to 20 are shown at width 100 with VisibleIndex shifted
                                ' up by one; any later column is hidden. For example, with 25
                                ' columns, indexes 21 to 24 are hidden.
                                If ctclientgrid <= 20 Then
                                    grvwpmla.Columns(ctclientgrid).Visible = True
                                    grvwpmla.Columns(ctclientgrid).Width = 100
                                    grvwpmla.Columns(ctclientgrid).VisibleIndex = ctclientgrid + 1
                                Else
                                    grvwpmla.Columns(ctclientgrid).Visible = False
                                End If
                            Next
                            Call ControlProperty(grvwpmla)
                            Dim ExpFld As String = "TOTAL"
                            Call Gridtotal(grvwpmla, ExpFld)
                            grvwpmla.OptionsSelection.MultiSelectMode = GridMultiSelectMode.RowSelect
                            If grvwpmla.Columns.Count > 0 Then
                                ' A single row gets the record-count summary only if its second
                                ' column is not blank. If the grid has just one column, Columns(1)
                                ' throws and the Catch below handles it.
                                If grvwpmla.RowCount = 1 Then

                                    If Not grvwpmla.GetRowCellValue(0, grvwpmla.Columns(1)).ToString.Trim = "" Then
                                        grvwpmla.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "Total Records = {0}")
                                    End If
                                ElseIf grvwpmla.RowCount > 1 Then
                                    grvwpmla.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, "Total Records = {0}")
                                End If
                            End If
                            Me.BringToFront()
                            clear()
                        Next
                End Select
            End If
        Catch ex As Exception
            ExceptionHandle(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Unchecking re-enables the pickers and resets both to today, so any dates picked earlier are
    ''' discarded.
    ''' </summary>
    Private Sub chkEditEntireDt_CheckedChanged(sender As Object, e As EventArgs) Handles chkEditEntireDt.CheckedChanged
        If chkEditEntireDt.Checked = True Then

            DtpFromDate.Enabled = False
            DtpToDate.Enabled = False
        Else

            DtpFromDate.Enabled = True
            DtpToDate.Enabled = True
            DtpFromDate.DateTime = Now.Date
            DtpToDate.DateTime = Now.Date
        End If

    End Sub
    Private Sub call_exitbtn()
        Try


            If DevExpress.XtraEditors.XtraMessageBox.Show(" DO YOU SURELY WANT TO CLOSE ?", "CMS- " _
                                       + Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Select Case 1
                    Case 1
                        Me.bmexitclicked = True
                        ' Re-enables the main menu entry before closing so that the report can be
                        ' opened again.
                        frmMain.mnuPMLAREPORT.Enabled = True
                        Me.Close()
                        GC.Collect()
                        GC.SuppressFinalize(Me)
                        Dispose(True)   ' ---release allocated resource.
                        ' Also disposes the connection object held by gcSERVER, not just this
                        ' form's resources.
                        gcSERVER.gcConn.Dispose()

                        Me.Close()
                End Select


            End If
        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the expression editor modally, offset 50 and 100 pixels from this form, and bound to
    ''' grvwpmla.
    ''' </summary>
    Private Sub call_ExpressionEditor()
        Dim newForm As New FrmExpression
        newForm.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        newForm.ExpressionGridView = grvwpmla
        newForm.ShowDialog(Me)
    End Sub

    Private Sub call_option()
        ' Above 60000 rows, for example 60001, the whole grid goes straight to an Excel file and
        ' the general export options are skipped. If the save dialog is cancelled, an empty path
        ' is passed to GridviewtoExcel.
        If grvwpmla.RowCount > 60000 Then
            Dim sFileName2 As String = FileNameToSave(msexport)
            Dim obj As Boolean = GridviewtoExcel(grvwpmla, sFileName2, "Export-ALL")
            Dim dr17 As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show(Me, "Data is more than 60000 recs. so Exported to excel only", "CMS - " + Me.Text, MessageBoxButtons.OK)
        Else
            ShowGridExportOptions(grvwpmla, Me, True, Nothing, Nothing, False, True, False)
        End If
    End Sub

    ''' <summary>
    ''' Despite its name, this opens the grid-options dialog on grvwpmla modally, at the same offset
    ''' as the expression editor.
    ''' </summary>
    Private Sub call_deletebtn()
        Dim frmvar As New FrmGridOptions
        frmvar.Location = New Point(Me.Location.X + 50, Me.Location.Y + 100)
        frmvar.grvOption = grvwpmla
        frmvar.ShowDialog(Me)

    End Sub

    ''' <summary>
    ''' Returns the chosen path, or "" if the dialog is cancelled; the dialog offers only .xls and
    ''' starts with the name "Hline".
    ''' </summary>
    Private Function FileNameToSave(ByVal sFileName As String) As String
        Dim savedlg As New SaveFileDialog
        savedlg.Filter = "Excel Worksheets (*.xls)|*.xls"
        savedlg.FileName = "Hline"
        If savedlg.ShowDialog() = DialogResult.OK Then
            Return savedlg.FileName
        Else
            Return ""
        End If
    End Function

    Private Sub grvwpmla_PopupMenuShowing(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwpmla.PopupMenuShowing
        Dim DeFFileName As String = ""
        ' The layout file name is the caption with hyphens removed, plus .xml. For example, a
        ' caption of "PMLA - REPORT" gives "PMLA  REPORT.xml" with two inner spaces, since Trim
        ' affects only the ends.
        DeFFileName = Me.Text.Replace("-", "").Trim + ".xml"
        Try
            If Me.grvwpmla.Columns.Count > 0 Then
                Select Case 1
                    Case 1
                        ' On a row menu, the right-clicked row's first-column value is passed to
                        ' the shortcut menu as pcClientCodeProperty.
                        If e.MenuType = DevExpress.XtraGrid.Views.Grid.GridMenuType.Row Then
                            Me.moShortCutMenu.sbSetMDIForm(MyBase.MdiParent)
                            Me.moShortCutMenu.pcClientCodeProperty = CStr(Me.grvwpmla.GetRowCellValue(e.HitInfo.RowHandle, Me.grvwpmla.Columns(0).FieldName))
                        End If
                End Select

            End If
            ' On a header or group-panel click, the current layout is saved first so the layout
            ' menu works from what is on screen. Replacing backslashes keeps the name a single
            ' file inside LayoutPath.
            If e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.GroupPanel Or e.HitInfo.HitTest = DevExpress.XtraGrid.Views.Grid.ViewInfo.GridHitTest.Column Then
                grvwpmla.SaveLayoutToXml(LayoutPath + "\" + DeFFileName.Replace("\", "-"), DevExpress.Utils.OptionsLayoutBase.FullLayout)
                Me.moShortCutMenu.sbSetMDIForm(MyBase.MdiParent)
                ' Report id 7 is the same id passed to GSTCmpAUD when a column definition is
                ' saved.
                Me.moShortCutMenu.pnReportId = CStr(7)
                Me.moShortCutMenu.pcXmlFileName = DeFFileName
                Me.moShortCutMenu.pcReportName = Me.Text
                moShortCutMenu.pccurrentgrid = grvwpmla
                e.Menu = Me.moShortCutMenu.fnCreateLayoutMenu(grvwpmla, e.Menu)
            End If
        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' The event text holds five fields separated by the literal "Export-ALL": column, caption,
    ''' width, format flag and type. For example, "NETAMT Export-ALL Net Amount Export-ALL 90
    ''' Export-ALL a Export-ALL b" gives column NETAMT, caption "Net Amount" and width 90. Fewer
    ''' fields, or a width that is not numeric, throw and go to the Catch.
    ''' </summary>
    Private Sub moShortCutMenu_newcolumnname(ByVal newcolumnName As String) Handles moShortCutMenu.NewcolumnName
        Dim column As String = ""
        Dim caption As String = ""
        Dim colwidth As Integer
        Dim ctrlformat As String = ""
        Dim Exprss As String = ""
        Dim TotEXPRess As String = ""
        Try
            If newcolumnName.ToString.Trim = "" Then
            Else
                Select Case 1
                    Case 1
                        Dim arr() As String = Split(newcolumnName, "Export-ALL")
                        column = arr(0).Trim()
                        caption = arr(1).Trim()
                        colwidth = arr(2).Trim()
                        ctrlformat = arr(3).Trim()
                        Exprss = arr(4).Trim()

                        ' An existing column of that name is reused; otherwise one is added.
                        If Not grvwpmla.Columns.ColumnByFieldName(column) Is Nothing Then
                        Else
                            grvwpmla.Columns.AddField(column)
                        End If
                        ' A VisibleIndex of 50 places the column at or near the end of the visible
                        ' columns.
                        grvwpmla.Columns.Item(column).VisibleIndex = 50
                        ' gcsum gives decimal values with two decimals and grouping, gcsumint
                        ' gives decimal values in fixed-point format, gcstring sets a Boolean type
                        ' and gcDATE a String type. Any other value leaves the unbound type
                        ' unchanged.
                        Select Case Exprss
                            Case gcsum
                                grvwpmla.Columns.Item(column).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                                grvwpmla.Columns.Item(column).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                grvwpmla.Columns(column).DisplayFormat.FormatString = "{0:n2}"
                            Case gcsumint
                                grvwpmla.Columns.Item(column).UnboundType = DevExpress.Data.UnboundColumnType.Decimal
                                grvwpmla.Columns.Item(column).DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
                                grvwpmla.Columns(column).DisplayFormat.FormatString = "{0:f}"
                            Case gcstring
                                grvwpmla.Columns.Item(column).UnboundType = DevExpress.Data.UnboundColumnType.Boolean
                            Case gcDATE
                                grvwpmla.Columns.Item(column).UnboundType = DevExpress.Data.UnboundColumnType.String

                        End Select
                        grvwpmla.Columns.Item(column).Caption = caption
                        grvwpmla.Columns.Item(column).Width = colwidth
                        grvwpmla.Columns.Item(column).Name = column
                        ' A Sum footer is added only when the format flag equals gcTHR and the
                        ' type is one of the two numeric ones.
                        If ctrlformat = gcTHR Then
                            If Exprss = gcsum Or Exprss = gcsumint Then
                                grvwpmla.Columns.Item(column).SummaryItem.SummaryType = DevExpress.Data.SummaryItemType.Sum
                                If Exprss = gcsum Then
                                    grvwpmla.Columns.Item(column).SummaryItem.DisplayFormat = "{0:n2}"
                                Else
                                    grvwpmla.Columns.Item(column).SummaryItem.DisplayFormat = "{0:f}"
                                End If
                            End If
                        End If
                        ' Looks up any expression already stored for this column name and module,
                        ' both in upper case.
                        TotEXPRess = gcdbfunc.getshortcutmenu(gcSERVER, column.ToUpper, gc_Module.ToUpper, _cServer)
                        Dim retition As String = String.Empty
                        Dim dsEnTry As DataTable

                        dsEnTry = _getDataset(TotEXPRess, gc_Module, gc_CmdType, gcCmCompParam(0), retition, _cServer)
                        ' The status string starts with "OK" on success; otherwise the text after
                        ' those two characters is shown. A status shorter than two characters
                        ' throws and goes to the Catch.
                        If Not retition.Substring(0, 2) = "OK" Then
                            Select Case DevExpress.XtraEditors.XtraMessageBox.Show(retition.Substring(2), "CMS - " + Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

                            End Select


                            Return
                        End If

                        ' A stored expression pre-fills the column before the editor opens, so the
                        ' value read afterwards is whatever the editor left.
                        If dsEnTry.Rows.Count > 0 Then
                            grvwpmla.Columns.Item(column).UnboundExpression = dsEnTry.Rows(0)("expression")
                        End If

                        grvwpmla.ShowUnboundExpressionEditor(grvwpmla.Columns(column))

                        Dim objclsfunc As New ArrayList
                        Dim UnExprss As String = grvwpmla.Columns.Item(column).UnboundExpression
                        ' VB treats Nothing as an empty string here, so a blank expression is
                        ' saved as "0".
                        If UnExprss.Trim = Nothing Then
                            UnExprss = "0"
                        End If
                        ' Parameters are added as prefixed strings in a fixed order; changedby
                        ' comes from the stored row, or is empty if there is none.
                        objclsfunc.Add(gc_EntityName)
                        objclsfunc.Add(gc_operation_SAVE)
                        objclsfunc.Add(gctype_layout)
                        objclsfunc.Add(gctype_gcModule & gc_Module.ToUpper)
                        objclsfunc.Add(gctype_UserTransaction & column.ToUpper)
                        objclsfunc.Add(gctype_fieldcaption & grvwpmla.Columns.Item(column).Caption)
                        objclsfunc.Add(gctype_layexp & UnExprss)
                        objclsfunc.Add(gctype_FieldType & Exprss)
                        objclsfunc.Add(gctype_FieldName & moShortCutMenu.LayoutName)
                        objclsfunc.Add(gctype_fieldwidth & grvwpmla.Columns.Item(column).Width)
                        objclsfunc.Add(gctype_CHANGEDBY & If(dsEnTry.Rows.Count > 0, dsEnTry.Rows(0)("changedby"), String.Empty))
                        ' The result text starts with "OK" on success. The message after the
                        ' prefix is shown either way, but the layout is saved and audited only on
                        ' success.
                        Dim paramList As String = GblFunProcparaLst(_Postallcondition, objclsfunc, gc_Module, gc_CmdType, gcCmCompParam(0), 1)
                        If Not paramList.Substring(0, 2) = "OK" Then
                            Select Case DevExpress.XtraEditors.XtraMessageBox.Show(paramList.Substring(2), "CMS - " + Me.Text, MessageBoxButtons.OK)

                            End Select


                            Return
                        Else
                            Select Case DevExpress.XtraEditors.XtraMessageBox.Show(paramList.Substring(2), "CMS - " + Me.Text, MessageBoxButtons.OK)

                            End Select


                            ' Unlike the popup handler, this uses the caption unchanged as the
                            ' layout file name.
                            grvwpmla.SaveLayoutToXml(LayoutPath + "\" + Me.Text + ".xml", DevExpress.Utils.OptionsLayoutBase.FullLayout)


                            Dim tempAUD As Boolean
                            ' Records the change under report id 7 with the current layout name
                            ' and its default-layout flag.
                            tempAUD = GSTCmpAUD(7, Me.Text + gcAudCol, moShortCutMenu.LayoutName, moShortCutMenu.IsDefaultLayout)
                        End If

                End Select
            End If
        Catch ex As Exception
            ExceptionHandle(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' The firm list loads only while DataSource is Nothing, so a recreated handle does not query
    ''' again or add duplicate lookup columns. Users see firm names, while EditValue carries the
    ''' hidden firm number.
    ''' </summary>
    Private Sub leFirm_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFirm.HandleCreated
        Try
            leFirm.Visible = True
            Dim sql As String = ""
            Dim retition As String = ""
            With Me.leFirm
                If .Properties.DataSource Is Nothing Then
                    sql = objclsfunc.getALLFirmnumber(gcSERVER, 4, _cServer)
                    .Properties.DataSource = _getDataset(sql, gc_Module, gc_CmdType, gcCmCompParam(0), retition, _cServer).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(gc_Column_firmname, 20, LeFirmheader))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(gc_Column_firmnumber, 10, LEFirmnumberheader))
                    .Properties.DisplayMember = gc_Column_firmname
                    .Properties.ValueMember = gc_Column_firmnumber
                    .Properties.Columns(gc_Column_firmnumber).Visible = False
                End If
            End With
        Catch ex As Exception
            ExceptionHandle(ex, Nothing)
        End Try
    End Sub


End Class
