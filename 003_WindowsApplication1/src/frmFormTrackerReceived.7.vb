' Lets an operator tick courier entries in a details grid, copy the ticked ones into a
' selected-courier grid stamped with branch, operator, date and reference values, and save them.
' fn_GetCourierdetail fills the details grid from a query text built by
' clsob.getformTrackerReceived and run through CSClever.getDatasets, then adds a route name to
' each row. cmdAccept_Click copies every row whose flag column equals 1 into the selected grid.
' cmdAddnew_Click checks that copy against the details grid, saves in two steps and resets the
' form. rowno, Repgrno, loccode, refcode and _getdate are shared by these handlers, and Option
' Compare Text makes string comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports TORVEDOR
Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

    Dim clstoolbar As LDToolBar
    Dim dtCourierdetais As DataTable
    Dim clscom As LDcommonFunctions
    Dim refcode As String
    Dim newbol, abc As Boolean
    ''' <summary>
    ''' loccode is written into every copied row. Repgrno numbers the copied rows and is not reset
    ''' by cmdAccept_Click, so numbering continues across clicks.
    ''' </summary>
    Dim loccode, Repgrno As Integer
    Dim conType As String
    ''' <summary>
    ''' rowno is the target row index in the selected grid. Both handlers reset it to 0 before
    ''' walking the details grid.
    ''' </summary>
    Dim rowno As Integer
    Dim _getdate As String
    Dim chk As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Dim RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Dim clsob As clsMasterother

    ''' <summary>
    ''' Binds the selected grid to dtCourierdetais and writes the Nth ticked details row into the
    ''' Nth row of that view, by index.
    ''' </summary>
    Private Sub cmdAccept_Click(sender As Object, e As EventArgs) Handles cmdAccept.Click
        Try
            grConSelectedCourier.DataSource = dtCourierdetais.DefaultView

            ' Restarting at 0 makes each click overwrite the selected grid from the top rather
            ' than append to it.
            rowno = 0
            ' Editing is switched on only for the copy and switched off again at the end of the
            ' loop.
            grvwSelectedCourier.OptionsBehavior.Editable = True
            ' conType is read once from the courier lookup, so every copied row gets the same
            ' value.
            conType = lecourieredit.GetColumnValue(localize.getCaption(1501324)).ToString.Trim
            For row = 0 To grvwcourierDetails.RowCount - 1
                ' The late-bound comparison with 1 skips any row whose flag cell holds another
                ' value.
                If grvwcourierDetails.GetRowCellValue(row, localize.getCaption(1331807)) = 1 Then
                    With grvwSelectedCourier
                        .SetRowCellValue(rowno, localize.getCaption(1294439), localize.getCaption(135876))
                        .SetRowCellValue(rowno, localize.getCaption(4964170), loccode)
                        .SetRowCellValue(rowno, localize.getCaption(4964206), Repgrno)
                        .SetRowCellValue(rowno, localize.getCaption(4967546), dtRecgivDate.DateTime.ToString(localize.getCaption(1238486)))
                        .SetRowCellValue(rowno, localize.getCaption(1330443), ctxtBranch.Text)
                        .SetRowCellValue(rowno, localize.getCaption(4812774), ctxtOperator.Text)
                        .SetRowCellValue(rowno, localize.getCaption(4964240), conType)
                        .SetRowCellValue(rowno, localize.getCaption(2236144), lecourieredit.Text)
                        .SetRowCellValue(rowno, localize.getCaption(4964159), ctxtrefcode.Text)
                        ' Index 0 of cmbIOFlag selects one caption value. Any other index selects
                        ' the other.
                        If cmbIOFlag.SelectedIndex = 0 Then
                            .SetRowCellValue(rowno, localize.getCaption(4964251), localize.getCaption(135876))
                        Else
                            .SetRowCellValue(rowno, localize.getCaption(4964251), localize.getCaption(68890))
                        End If
                        .SetRowCellValue(rowno, localize.getCaption(4964265), localize.getCaption(1330456))
                        ' These five cells are copied from the source row under the same column
                        ' name.
                        .SetRowCellValue(rowno, localize.getCaption(14703), grvwcourierDetails.GetRowCellValue(row, localize.getCaption(14703)))
                        .SetRowCellValue(rowno, localize.getCaption(1884281), grvwcourierDetails.GetRowCellValue(row, localize.getCaption(1884281)))
                        .SetRowCellValue(rowno, localize.getCaption(4964225), grvwcourierDetails.GetRowCellValue(row, localize.getCaption(4964225)))
                        .SetRowCellValue(rowno, localize.getCaption(4964790), grvwcourierDetails.GetRowCellValue(row, localize.getCaption(4964790)))
                        .SetRowCellValue(rowno, localize.getCaption(1587427), grvwcourierDetails.GetRowCellValue(row, localize.getCaption(1587427)))
                        ' Starting at Repgrno = 5 with three ticked rows, the copied rows get 5, 6
                        ' and 7, and Repgrno is left at 8.
                        Repgrno = Repgrno + 1
                        rowno = rowno + 1
                    End With
                End If
            Next
            clscom.LD_EnableChange(Me, False)
            grvwSelectedCourier.OptionsBehavior.Editable = False
        Catch ex As Exception
            ' Errors are only logged. No message is shown, and the grid may be left part-filled.
            LDComitem.WriteToErrorFile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the details grid for the current branch and loccode, then looks up a route name for
    ''' each row.
    ''' </summary>
    Private Sub fn_GetCourierdetail()
        Dim dtForm As New DataTable
        Try
            grConCourierDetails.DataSource = Nothing
            ' The columns are cleared so the grid's column set follows whatever the new query
            ' returns.
            grvwcourierDetails.Columns.Clear()
            dtForm = Nothing
            Dim smstatus, SMText, _routeCode As String
            SMText = ""
            smstatus = ""
            _routeCode = ""
            ' newbol, compared with a caption value, chooses between two caption arguments for
            ' query type 12.
            smstatus = clsob.getformTrackerReceived(LDComitem.MenuCode, 12, ctxtBranch.Text.ToString.Trim, loccode, IIf(newbol = localize.getCaption(1725167), localize.getCaption(2193), localize.getCaption(2134)), "", "", "", LDComitem.Flag)
            dtForm = CSClever.getDatasets(smstatus, LDComitem.ConnectionStr, LDComitem.ProviderName, LDComitem.DataSources(0), SMText, LDComitem.Flag)
            ' An empty result shows a message and leaves the grid unbound.
            If dtForm.Rows.Count > 0 Then
                grConCourierDetails.DataSource = dtForm.DefaultView
                With grvwcourierDetails
                    .OptionsView.ColumnAutoWidth = True
                    .OptionsBehavior.Editable = True
                    .Columns(localize.getCaption(14703)).OptionsColumn.ReadOnly = True
                    .Columns(localize.getCaption(1884281)).OptionsColumn.ReadOnly = True
                    .Columns(localize.getCaption(4964824)).OptionsColumn.ReadOnly = True
                    gcdetails.Text = localize.getCaption(4965993)
                    ' Columns 0 and 4 are addressed by position, so they depend on the column
                    ' order the query returns. Column 0 gets the check editor.
                    .Columns(0).Width = 100
                    .Columns(0).ColumnEdit = chk
                    .Columns(4).ColumnEdit = RepositoryItemTextEdit1
                    ' The hidden column is still read below as the key for each route query.
                    .Columns(localize.getCaption(4964225)).Visible = False
                End With
                ' This runs one route query per listed row. A row whose query returns no result
                ' row keeps no route name, and the loop goes on to the next row.
                For i = 0 To grvwcourierDetails.RowCount - 1
                    _routeCode = clsob.getformTrackerReceived(LDComitem.MenuCode, 15, "", 0, "", "", grvwcourierDetails.GetRowCellValue(i, localize.getCaption(4964225)), "", LDComitem.Flag)
                    dtForm = CSClever.getDatasets(_routeCode, LDComitem.ConnectionStr, LDComitem.ProviderName, LDComitem.DataSources(0), SMText, LDComitem.Flag)
                    If dtForm.Rows.Count > 0 Then
                        ' Only the first result row supplies the route name.
                        Dim RouteName As String = dtForm.Rows(0)(localize.getCaption(4966050))
                        grvwcourierDetails.SetRowCellValue(i, localize.getCaption(4964824), RouteName)
                    End If
                Next
            Else
                Dim resg As DialogResult = XtraMessageBox.Show(localize.getCaption(4966063), localize.getCaption(4965855), MessageBoxButtons.OK)
            End If
            ' Reached on both the filled and the empty path, but skipped when an exception is
            ' thrown.
            newbol = False
        Catch ex As Exception
            LDComitem.WriteToErrorFile(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Validates the accepted rows, confirms with the user, saves, and then rebuilds the form.
    ''' </summary>
    Private Sub cmdAddnew_Click() Handles Me.AddnewRequested
        Dim res As String
        Dim _Outstring As String
        Dim atr As Integer
        Try
            GC.Collect()
            ' An empty loccode cell in the first selected row means nothing was accepted, so
            ' saving stops.
            If grvwSelectedCourier.GetRowCellValue(0, localize.getCaption(4964170)).ToString.Trim = "" Then
                Dim resg As DialogResult = XtraMessageBox.Show(localize.getCaption(4966134), localize.getCaption(4965855), MessageBoxButtons.OK)
                Return
            End If
            rowno = 0
            ' Ticked rows are walked in the same order as in cmdAccept_Click, so rowno lines up
            ' with the copied row. If source rows 2 and 5 are ticked, they map to selected rows 0
            ' and 1.
            For atr = 0 To grvwcourierDetails.RowCount - 1
                If grvwcourierDetails.GetRowCellValue(atr, localize.getCaption(1331807)) = 1 Then
                    If grvwcourierDetails.GetRowCellValue(atr, localize.getCaption(1587427)).ToString.Trim <> "" Then
                        ' A source row with a non-blank value whose copied row is blank aborts the
                        ' whole save.
                        If grvwSelectedCourier.GetRowCellValue(rowno, localize.getCaption(1587427)).ToString.Trim = "" Then
                            Dim resg As DialogResult = XtraMessageBox.Show(localize.getCaption(4966211), localize.getCaption(4965855), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Return
                        End If
                    End If
                    rowno = rowno + 1
                End If
            Next
            fn_attchementchanges()
            ' A False result from the date-closing check exits without any message here.
            If LDComitem.LDCheckDateClosing(LDComitem.StartDate, _getdate) = False Then Exit Sub
            ' Yes saves. No returns with nothing changed. Cancel skips saving and resets the form
            ' through the code after this block.
            res = XtraMessageBox.Show(localize.getCaption(1896365), localize.getCaption(4965855), MessageBoxButtons.YesNoCancel)
            If res = DialogResult.Yes Then
                Dim _colValues = New ArrayList
                With _colValues
                    .Add(localize.getCaption(1891))
                    .Add(localize.getCaption(742076) + refcode)
                    .Add(localize.getCaption(1846752) + _getdate)
                    .Add(localize.getCaption(1865047) + LDComitem.ComCode)
                End With
                ' The returned string starts with a two-character status code that is compared
                ' with a caption value. The text after it is shown to the user.
                _Outstring = CSClever.fn_SaveDetails(localize.getCaption(4966314), _colValues, LDComitem.ConnectionStr, LDComitem.ProviderName, LDComitem.DataSources(0), 1)
                If _Outstring.Substring(0, 2) <> localize.getCaption(2104) Then
                    Dim resg As DialogResult = XtraMessageBox.Show(_Outstring.Substring(2), localize.getCaption(4966399), MessageBoxButtons.OK)
                    Return
                Else
                    XtraMessageBox.Show(_Outstring.Substring(2), localize.getCaption(4966399), MessageBoxButtons.OK)
                    _colValues.Clear()
                    ' The second save uses only the focused row's loccode value.
                    atr = grvwSelectedCourier.FocusedRowHandle
                    Dim tagGridList = New ArrayList
                    With tagGridList
                        .Add(localize.getCaption(1891))
                        .Add(localize.getCaption(742076) + refcode)
                        .Add(localize.getCaption(4967747) + grvwSelectedCourier.GetRowCellValue(atr, localize.getCaption(4964170)).ToString.Trim)
                    End With
                    ' Runs only after the first save succeeded. A failure here does not undo the
                    ' first save.
                    _Outstring = CSClever.fn_SaveDetails(localize.getCaption(4966471), tagGridList, LDComitem.ConnectionStr, LDComitem.ProviderName, LDComitem.DataSources(0), 1)
                    If _Outstring.Substring(0, 2) <> localize.getCaption(2104) Then
                        Dim resg As DialogResult = XtraMessageBox.Show(Trim(_Outstring.Substring(2)), localize.getCaption(4965855), MessageBoxButtons.OK)
                        Return
                    Else
                        tagGridList.Clear()
                    End If
                End If
            ElseIf res = DialogResult.No Then
                Return
            ElseIf res = DialogResult.Cancel Then
                ' Cancel clears refcode and the branch label, then disables the toolbar items
                ' carrying the caption tag and enables all the others.
                refcode = localize.getCaption(68896)
                lblBranchName.Text = ""
                clscom.LD_EnableChange(Me, False)
                For Each Item As Object In brmainmenu.Items
                    If Item.Tag = localize.getCaption(71280) Then Item.Enabled = False Else Item.Enabled = True
                Next
            End If
            ' Reached after a successful save or after Cancel. It reloads the grids and dates and
            ' selects the first date row.
            Grid_Details()
            fn_GetDates()
            ' abc is set before the first date row's value is passed to cmdDateSelect_Click.
            abc = True
            cmdDateSelect_Click(grvwDate.GetRowCellValue(0, localize.getCaption(4967512)))
            mnudate.Caption = dtRecgivDate.DateTime
            ' Controls are cleared, the toolbar is reset, and the action buttons are hidden until
            ' the next cycle.
            clscom.LD_ClearControls(Me)
            clstoolbar.LD_EnableDisableToolBar(brmainmenu, localize.getCaption(71280))
            clscom.LD_EnableChange(Me, False)
            grvwSelectedCourier.OptionsBehavior.Editable = False
            cmdAccept.Visible = False
            cmdrefresh.Visible = False
            cmdAddnew.Visible = False
            grvwDate.FocusedRowHandle = 0
            refcode = localize.getCaption(68896)
        Catch ex As Exception
            LDComitem.WriteToErrorFile(ex, Me)
        End Try

    End Sub
End Class
