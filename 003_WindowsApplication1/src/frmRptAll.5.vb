' Lays out the report grid view grvwmain by picking one arrangement per value of myIndex in a
' single Select Case inside Other2. Most reports follow one recipe: show the first N source
' columns in source order at width 100 with column 0 at 80, pass a title from getMessages to
' setGVToExcel, call SetPLU, switch to row selection, add a count summary on column 0 when there
' is data, and bring the form to the front. Other reports set captions and widths column by column
' instead, and some also size the container grConMain. Captions, titles and format strings all
' come from getMessages with the shared g_Lan and pnDBName. Option Compare Text makes the string
' equality tests on gArrSetting(16) and CboReport.Text compare as text, so letter case does not
' decide which branch runs.
Option Compare Text

Imports DevExpress.XtraReports
Imports DevExpress.XtraReports.UI
Imports System.Data.OleDb
Imports DevExpress.XtraEditors

Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reshapes the columns of grvwmain for the report chosen by the form-level myIndex. Some cases
    ''' also read pnMenuIndex, gArrSetting(16) or CboReport.Text. Nearly every case reads grid
    ''' columns by position, so those columns must already exist when this runs. A myIndex with no
    ''' matching Case, such as 11, 40 or 70, falls through the Select with no Case Else, so the only
    ''' change left behind is ColumnAutoWidth being turned off.
    ''' </summary>
    Private Sub Other2()
        ' All cases run inside this Try, so the first exception, for example from a failed column
        ' lookup, skips the rest of that case and goes to CatchException1. Layout changes already
        ' applied before the failure stay on the grid.
        Try
            ' Turned off before any case runs so that the Width values assigned below keep their
            ' set sizes instead of being scaled to fit the view. This also lets wide layouts such
            ' as case 7 or case 21 extend past the visible area.
            Me.grvwmain.OptionsView.ColumnAutoWidth = False
            ' Select Case matches by value, so the Case labels below do not need to be in numeric
            ' order (29 sits between 4 and 5, and 55 comes after 59). No value appears twice, so
            ' each myIndex reaches at most one branch.
            Select Case myIndex
                ' Template layout showing source columns 0 to 8, nine columns in all. The
                ' following cases repeat these steps and differ only in the visible-column cutoff
                ' and the title id.
                Case 1
                    ' Walks every grid column once. The cutoff decides visibility. With 12
                    ' columns, indexes 0 to 8 are shown and 9 to 11 are hidden. With only 5
                    ' columns, all five are shown and the cutoff is never reached, so a cutoff
                    ' larger than the column count simply shows everything.
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        ' The comparison is inclusive, so a cutoff of 8 keeps nine columns visible
                        ' because counting starts at 0.
                        If I <= 8 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            ' Each shown column gets a display position one past its source index,
                            ' so column 0 gets 1 and column 8 gets 9. The on-screen order
                            ' therefore follows the data source order regardless of any earlier
                            ' reordering.
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            ' Columns past the cutoff are only hidden, not removed. They remain in
                            ' the Columns collection, so the later lookups by index in this method
                            ' still find them.
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    ' Must follow the loop. The loop gives every shown column a width of 100, and
                    ' putting this line before it would let column 0 be reset to 100 instead of
                    ' 80.
                    Me.grvwmain.Columns(0).Width = 80
                    ' The title text for this report is fetched by numeric id for the current
                    ' language and database name. Each template case uses its own id here, while
                    ' the summary text further down shares one id across all of them.
                    Dim _RVal As String = getMessages(6270043, g_Lan, pnDBName)
                    ' Called only after visibility and widths are final, so setGVToExcel receives
                    ' the grid in its finished layout together with the title.
                    setGVToExcel(grvwmain, _RVal)
                    ' SetPLU also receives the grid after the layout is set. Its position between
                    ' setGVToExcel and the selection change is the same in every template case.
                    SetPLU(grvwmain)
                    ' Selection is set to whole rows rather than individual cells. This setting
                    ' only matters when multi-selection is enabled on the view, which is not set
                    ' in this method.
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    ' Guards the summary block against a grid with no columns, since the lines
                    ' below index Columns(0) and Columns(1).
                    If Me.grvwmain.Columns.Count > 0 Then
                        ' With exactly one row, that row's column 1 is inspected before a count is
                        ' shown. If row 0 holds "  " in column 1, Trim gives "" and no summary is
                        ' added. If it holds "A01", the summary is added. With zero rows neither
                        ' branch runs, so an empty result never gets a count summary.
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                ' Puts a Count summary on column 0. The second argument is the
                                ' summary's display format text, taken from getMessages, so the
                                ' counted number is shown inside that localized text.
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            ' Two or more rows always get the count summary, without inspecting
                            ' any cell values.
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    ' Raises this form above its siblings once the layout is finished. Only the
                    ' template-style cases do this; cases that only set widths or captions leave
                    ' the form's z-order unchanged.
                    Me.BringToFront()
                ' Same template as case 1, but the cutoff of 5 shows source columns 0 to 5 (six
                ' columns) and a different title id is used.
                Case 2
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 5 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6271839, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 6, so seven columns (0 to 6) are shown before
                ' the rest are hidden.
                Case 3
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 6 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6273555, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 21, showing 22 columns. All but column 0 are
                ' 100 wide, giving 80 + 21 × 100 = 2180 units of visible column width.
                Case 4
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 21 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6275299, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 25, so 26 columns are shown. Its label sits out
                ' of numeric order but is matched by value like the others.
                Case 29
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 25 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6277325, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 20, showing 21 columns, with its own title id.
                Case 5
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 20 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6279867, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 10, showing 11 columns (0 to 10).
                Case 6
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 10 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6280279, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Assigns a caption and width to each of columns 0 to 34 by position, so the bound
                ' data must supply at least 35 columns; a missing index ends the case in the
                ' Catch. No visibility, title, summary or BringToFront steps run here.
                Case 7
                    ' Captions replace whatever the data source supplied, and each one comes from
                    ' its own getMessages id.
                    Me.grvwmain.Columns(0).Caption = getMessages(1879495, g_Lan, pnDBName)
                    Me.grvwmain.Columns(0).Width = 90
                    ' Stops end users from grouping rows by column for this report. The setting is
                    ' made on the view, so it remains in force after this method returns.
                    Me.grvwmain.OptionsCustomization.AllowGroup = False
                    Me.grvwmain.Columns(1).Caption = getMessages(1881871, g_Lan, pnDBName)
                    Me.grvwmain.Columns(1).Width = 90
                    Me.grvwmain.Columns(2).Caption = getMessages(130960, g_Lan, pnDBName)
                    Me.grvwmain.Columns(2).Width = 150
                    Me.grvwmain.Columns(3).Caption = getMessages(6282083, g_Lan, pnDBName)
                    Me.grvwmain.Columns(3).Width = 90
                    Me.grvwmain.Columns(4).Caption = getMessages(6282106, g_Lan, pnDBName)
                    Me.grvwmain.Columns(4).Width = 90
                    Me.grvwmain.Columns(5).Caption = getMessages(6282129, g_Lan, pnDBName)
                    Me.grvwmain.Columns(5).Width = 90
                    Me.grvwmain.Columns(6).Caption = getMessages(6282160, g_Lan, pnDBName)
                    Me.grvwmain.Columns(6).Width = 90
                    Me.grvwmain.Columns(7).Caption = getMessages(6282177, g_Lan, pnDBName)
                    Me.grvwmain.Columns(7).Width = 90
                    Me.grvwmain.Columns(8).Caption = getMessages(6282196, g_Lan, pnDBName)
                    Me.grvwmain.Columns(8).Width = 90
                    Me.grvwmain.Columns(9).Caption = getMessages(6282221, g_Lan, pnDBName)
                    ' From column 9 onward every third column (9, 12, 15 and so on up to 33) is
                    ' 120 wide and the others are 90.
                    Me.grvwmain.Columns(9).Width = 120
                    Me.grvwmain.Columns(10).Caption = getMessages(6282236, g_Lan, pnDBName)
                    Me.grvwmain.Columns(10).Width = 90
                    Me.grvwmain.Columns(11).Caption = getMessages(6282253, g_Lan, pnDBName)
                    Me.grvwmain.Columns(11).Width = 90
                    Me.grvwmain.Columns(12).Caption = getMessages(6282278, g_Lan, pnDBName)
                    Me.grvwmain.Columns(12).Width = 120
                    Me.grvwmain.Columns(13).Caption = getMessages(6282293, g_Lan, pnDBName)
                    Me.grvwmain.Columns(13).Width = 90
                    Me.grvwmain.Columns(14).Caption = getMessages(6282312, g_Lan, pnDBName)
                    Me.grvwmain.Columns(14).Width = 90
                    Me.grvwmain.Columns(15).Caption = getMessages(6282337, g_Lan, pnDBName)
                    Me.grvwmain.Columns(15).Width = 120
                    Me.grvwmain.Columns(16).Caption = getMessages(6282352, g_Lan, pnDBName)
                    Me.grvwmain.Columns(16).Width = 90
                    Me.grvwmain.Columns(17).Caption = getMessages(6282371, g_Lan, pnDBName)
                    Me.grvwmain.Columns(17).Width = 90
                    Me.grvwmain.Columns(18).Caption = getMessages(6282396, g_Lan, pnDBName)
                    Me.grvwmain.Columns(18).Width = 120
                    Me.grvwmain.Columns(19).Caption = getMessages(6282411, g_Lan, pnDBName)
                    Me.grvwmain.Columns(19).Width = 90
                    Me.grvwmain.Columns(20).Caption = getMessages(6282428, g_Lan, pnDBName)
                    Me.grvwmain.Columns(20).Width = 90
                    Me.grvwmain.Columns(21).Caption = getMessages(6282453, g_Lan, pnDBName)
                    Me.grvwmain.Columns(21).Width = 120
                    Me.grvwmain.Columns(22).Caption = getMessages(6282468, g_Lan, pnDBName)
                    Me.grvwmain.Columns(22).Width = 90
                    Me.grvwmain.Columns(23).Caption = getMessages(6282485, g_Lan, pnDBName)
                    Me.grvwmain.Columns(23).Width = 90
                    Me.grvwmain.Columns(24).Caption = getMessages(6282510, g_Lan, pnDBName)
                    Me.grvwmain.Columns(24).Width = 120
                    Me.grvwmain.Columns(25).Caption = getMessages(6282525, g_Lan, pnDBName)
                    Me.grvwmain.Columns(25).Width = 90
                    Me.grvwmain.Columns(26).Caption = getMessages(6282542, g_Lan, pnDBName)
                    Me.grvwmain.Columns(26).Width = 90
                    Me.grvwmain.Columns(27).Caption = getMessages(6282567, g_Lan, pnDBName)
                    Me.grvwmain.Columns(27).Width = 120
                    Me.grvwmain.Columns(28).Caption = getMessages(6282582, g_Lan, pnDBName)
                    Me.grvwmain.Columns(28).Width = 90
                    Me.grvwmain.Columns(29).Caption = getMessages(6282599, g_Lan, pnDBName)
                    Me.grvwmain.Columns(29).Width = 90
                    Me.grvwmain.Columns(30).Caption = getMessages(6282624, g_Lan, pnDBName)
                    Me.grvwmain.Columns(30).Width = 120
                    Me.grvwmain.Columns(31).Caption = getMessages(6282639, g_Lan, pnDBName)
                    Me.grvwmain.Columns(31).Width = 90
                    Me.grvwmain.Columns(32).Caption = getMessages(6282656, g_Lan, pnDBName)
                    Me.grvwmain.Columns(32).Width = 90
                    Me.grvwmain.Columns(33).Caption = getMessages(6282681, g_Lan, pnDBName)
                    Me.grvwmain.Columns(33).Width = 120
                    Me.grvwmain.Columns(34).Caption = getMessages(6282696, g_Lan, pnDBName)
                    Me.grvwmain.Columns(34).Width = 90
                    ' The container width is a fixed figure, not derived from the widths above.
                    ' Those widths add up to 3480 (330 for columns 0 to 2, 540 for 3 to 8, 120 for
                    ' 9, 2400 for 10 to 33 and 90 for 34), while the container is set to 1590.
                    Me.grConMain.Width = 1590
                ' Two template layouts chosen by a stored setting rather than by myIndex alone.
                Case 8
                    ' Compared as text under Option Compare Text, so a stored value that differs
                    ' from the looked-up text only in letter case still takes this branch. A match
                    ' shows 16 columns (0 to 15) with one title id.
                    If gArrSetting(16) = getMessages(1099793, g_Lan, pnDBName) Then
                        For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                            If I <= 15 Then
                                Me.grvwmain.Columns(I).Visible = True
                                Me.grvwmain.Columns(I).Width = 100
                                Me.grvwmain.Columns(I).VisibleIndex = I + 1
                            Else
                                Me.grvwmain.Columns(I).Visible = False
                            End If
                        Next
                        Me.grvwmain.Columns(0).Width = 80
                        ' Title id for the branch where the setting matches; the Else branch below
                        ' uses a different id, so the report title follows the same setting as the
                        ' column count.
                        Dim _RVal As String = getMessages(6282713, g_Lan, pnDBName)
                        setGVToExcel(grvwmain, _RVal)
                        SetPLU(grvwmain)
                        Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                        If Me.grvwmain.Columns.Count > 0 Then
                            If Me.grvwmain.RowCount = 1 Then
                                If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                    Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                                End If
                            ElseIf Me.grvwmain.RowCount > 1 Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        End If
                        Me.BringToFront()
                    Else
                        ' When the setting does not match, only 10 columns (0 to 9) are shown. The
                        ' rest of this branch repeats the template steps unchanged.
                        For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                            If I <= 9 Then
                                Me.grvwmain.Columns(I).Visible = True
                                Me.grvwmain.Columns(I).Width = 100
                                Me.grvwmain.Columns(I).VisibleIndex = I + 1
                            Else
                                Me.grvwmain.Columns(I).Visible = False
                            End If
                        Next
                        Me.grvwmain.Columns(0).Width = 80
                        Dim _RVal As String = getMessages(6284575, g_Lan, pnDBName)
                        setGVToExcel(grvwmain, _RVal)
                        SetPLU(grvwmain)
                        Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                        If Me.grvwmain.Columns.Count > 0 Then
                            If Me.grvwmain.RowCount = 1 Then
                                If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                    Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                                End If
                            ElseIf Me.grvwmain.RowCount > 1 Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        End If
                        Me.BringToFront()
                    End If
                ' Template layout with a cutoff of 18, showing 19 columns.
                Case 9
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 18 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6286367, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 9, showing 10 columns, the same count as the
                ' non-matching branch of case 8 but with its own title.
                Case 10
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 9 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6288423, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 10, showing 11 columns like case 6, with a
                ' different title id.
                Case 15
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 10 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6290175, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()

                ' Template layout with the widest cutoff in this method: 181, so up to 182 columns
                ' are shown. A grid with fewer columns has all of them shown and nothing hidden.
                Case 17
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        ' A column at index 181 is still shown and index 182 is the first hidden
                        ' one, because the test is inclusive.
                        If I <= 181 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6291959, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 16, showing 17 columns.
                Case 18
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 16 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6298543, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 18, showing 19 columns like case 9 but with a
                ' different title id.
                Case 19
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 18 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6300491, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 11, showing 12 columns (0 to 11).
                Case 20
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 11 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6302571, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Assigns captions and widths to columns 0 to 37 by position, so at least 38
                ' columns must exist. Like case 7, it skips the visibility loop, title, summary
                ' and BringToFront steps.
                Case 21
                    Me.grvwmain.Columns(0).Caption = getMessages(5265728, g_Lan, pnDBName)
                    Me.grvwmain.Columns(0).Width = 90
                    ' Grouping by end users is turned off for this report, as in cases 7 and 26.
                    Me.grvwmain.OptionsCustomization.AllowGroup = False
                    Me.grvwmain.Columns(1).Caption = getMessages(3443531, g_Lan, pnDBName)
                    Me.grvwmain.Columns(1).Width = 90
                    Me.grvwmain.Columns(2).Caption = getMessages(1374365, g_Lan, pnDBName)
                    ' Column 2 is the only one widened to 150; every other column in this case is
                    ' 90.
                    Me.grvwmain.Columns(2).Width = 150
                    Me.grvwmain.Columns(3).Caption = getMessages(1507153, g_Lan, pnDBName)
                    Me.grvwmain.Columns(3).Width = 90
                    Me.grvwmain.Columns(4).Caption = getMessages(1507211, g_Lan, pnDBName)
                    Me.grvwmain.Columns(4).Width = 90
                    Me.grvwmain.Columns(5).Caption = getMessages(1506664, g_Lan, pnDBName)
                    Me.grvwmain.Columns(5).Width = 90
                    Me.grvwmain.Columns(6).Caption = getMessages(1376237, g_Lan, pnDBName)
                    Me.grvwmain.Columns(6).Width = 90
                    Me.grvwmain.Columns(7).Caption = getMessages(1241822, g_Lan, pnDBName)
                    Me.grvwmain.Columns(7).Width = 90
                    Me.grvwmain.Columns(8).Caption = getMessages(1365405, g_Lan, pnDBName)
                    Me.grvwmain.Columns(8).Width = 90
                    Me.grvwmain.Columns(9).Caption = getMessages(6304403, g_Lan, pnDBName)
                    Me.grvwmain.Columns(9).Width = 90
                    Me.grvwmain.Columns(10).Caption = getMessages(1508631, g_Lan, pnDBName)
                    Me.grvwmain.Columns(10).Width = 90
                    Me.grvwmain.Columns(11).Caption = getMessages(6304420, g_Lan, pnDBName)
                    Me.grvwmain.Columns(11).Width = 90
                    Me.grvwmain.Columns(12).Caption = getMessages(1378021, g_Lan, pnDBName)
                    Me.grvwmain.Columns(12).Width = 90
                    Me.grvwmain.Columns(13).Caption = getMessages(1095186, g_Lan, pnDBName)
                    Me.grvwmain.Columns(13).Width = 90
                    Me.grvwmain.Columns(14).Caption = getMessages(6304439, g_Lan, pnDBName)
                    Me.grvwmain.Columns(14).Width = 90
                    Me.grvwmain.Columns(15).Caption = getMessages(6304462, g_Lan, pnDBName)
                    Me.grvwmain.Columns(15).Width = 90
                    Me.grvwmain.Columns(16).Caption = getMessages(1382032, g_Lan, pnDBName)
                    Me.grvwmain.Columns(16).Width = 90
                    Me.grvwmain.Columns(17).Caption = getMessages(6304489, g_Lan, pnDBName)
                    Me.grvwmain.Columns(17).Width = 90
                    Me.grvwmain.Columns(18).Caption = getMessages(1280080, g_Lan, pnDBName)
                    Me.grvwmain.Columns(18).Width = 90
                    Me.grvwmain.Columns(19).Caption = getMessages(6304520, g_Lan, pnDBName)
                    Me.grvwmain.Columns(19).Width = 90
                    Me.grvwmain.Columns(20).Caption = getMessages(1280116, g_Lan, pnDBName)
                    Me.grvwmain.Columns(20).Width = 90
                    Me.grvwmain.Columns(21).Caption = getMessages(4737251, g_Lan, pnDBName)
                    Me.grvwmain.Columns(21).Width = 90
                    Me.grvwmain.Columns(22).Caption = getMessages(6304531, g_Lan, pnDBName)
                    Me.grvwmain.Columns(22).Width = 90
                    Me.grvwmain.Columns(23).Caption = getMessages(6304542, g_Lan, pnDBName)
                    Me.grvwmain.Columns(23).Width = 90
                    Me.grvwmain.Columns(24).Caption = getMessages(1882121, g_Lan, pnDBName)
                    Me.grvwmain.Columns(24).Width = 90
                    Me.grvwmain.Columns(25).Caption = getMessages(748252, g_Lan, pnDBName)
                    Me.grvwmain.Columns(25).Width = 90
                    Me.grvwmain.Columns(26).Caption = getMessages(6304557, g_Lan, pnDBName)
                    Me.grvwmain.Columns(26).Width = 90
                    Me.grvwmain.Columns(27).Caption = getMessages(1584465, g_Lan, pnDBName)
                    Me.grvwmain.Columns(27).Width = 90
                    Me.grvwmain.Columns(28).Caption = getMessages(6304564, g_Lan, pnDBName)
                    Me.grvwmain.Columns(28).Width = 90
                    Me.grvwmain.Columns(29).Caption = getMessages(6304591, g_Lan, pnDBName)
                    Me.grvwmain.Columns(29).Width = 90
                    Me.grvwmain.Columns(30).Caption = getMessages(6304622, g_Lan, pnDBName)
                    Me.grvwmain.Columns(30).Width = 90
                    Me.grvwmain.Columns(31).Caption = getMessages(1813679, g_Lan, pnDBName)
                    Me.grvwmain.Columns(31).Width = 90
                    Me.grvwmain.Columns(32).Caption = getMessages(6304633, g_Lan, pnDBName)
                    Me.grvwmain.Columns(32).Width = 90
                    Me.grvwmain.Columns(33).Caption = getMessages(6304642, g_Lan, pnDBName)
                    Me.grvwmain.Columns(33).Width = 90
                    Me.grvwmain.Columns(34).Caption = getMessages(6304669, g_Lan, pnDBName)
                    Me.grvwmain.Columns(34).Width = 90
                    Me.grvwmain.Columns(35).Caption = getMessages(6304688, g_Lan, pnDBName)
                    Me.grvwmain.Columns(35).Width = 90
                    Me.grvwmain.Columns(36).Caption = getMessages(6304705, g_Lan, pnDBName)
                    Me.grvwmain.Columns(36).Width = 90
                    Me.grvwmain.Columns(37).Caption = getMessages(5236192, g_Lan, pnDBName)
                    Me.grvwmain.Columns(37).Width = 90
                    ' The container width is fixed rather than computed. The column widths above
                    ' total 37 × 90 + 150 = 3480, while the container is set to 3570.
                    Me.grConMain.Width = 3570
                ' One branch serves two report numbers. The column layout is identical except for
                ' the caption of column 3.
                Case 22, 23
                    ' Widths here are set per column without touching visibility, so columns
                    ' beyond index 8 keep whatever visibility and width they already had.
                    Me.grvwmain.Columns(0).Caption = getMessages(3443531, g_Lan, pnDBName)
                    Me.grvwmain.Columns(0).Width = 100
                    Me.grvwmain.Columns(1).Caption = getMessages(6304734, g_Lan, pnDBName)
                    Me.grvwmain.Columns(1).Width = 200
                    Me.grvwmain.Columns(2).Caption = getMessages(6304759, g_Lan, pnDBName)
                    Me.grvwmain.Columns(2).Width = 75
                    ' This caption choice tests pnMenuIndex, not myIndex. If pnMenuIndex is
                    ' neither 22 nor 23, column 3 keeps its existing caption while its width is
                    ' still set below.
                    If pnMenuIndex = 22 Then
                        Me.grvwmain.Columns(3).Caption = getMessages(1890398, g_Lan, pnDBName)
                    ElseIf pnMenuIndex = 23 Then
                        Me.grvwmain.Columns(3).Caption = getMessages(1890547, g_Lan, pnDBName)
                    End If
                    ' The width is set after the If, so column 3 becomes 75 wide whichever caption
                    ' branch ran.
                    Me.grvwmain.Columns(3).Width = 75
                    Me.grvwmain.Columns(4).Caption = getMessages(1330443, g_Lan, pnDBName)
                    Me.grvwmain.Columns(4).Width = 75
                    Me.grvwmain.Columns(5).Caption = getMessages(1587427, g_Lan, pnDBName)
                    Me.grvwmain.Columns(5).Width = 200
                    Me.grvwmain.Columns(6).Caption = getMessages(1890294, g_Lan, pnDBName)
                    Me.grvwmain.Columns(6).Width = 100
                    Me.grvwmain.Columns(7).Caption = getMessages(1890317, g_Lan, pnDBName)
                    Me.grvwmain.Columns(7).Width = 75
                    Me.grvwmain.Columns(8).Caption = getMessages(1890328, g_Lan, pnDBName)
                    Me.grvwmain.Columns(8).Width = 75
                ' Template layout whose column count and title both depend on gArrSetting(16). A
                ' match shows 13 columns (0 to 12); otherwise 12 columns (0 to 11) are shown.
                Case 24
                    ' The text comparison runs here and again below for the title, and getMessages
                    ' is called each time. Both tests read the same setting, so the column count
                    ' and the title always come from the same branch.
                    If gArrSetting(16) = getMessages(1379811, g_Lan, pnDBName) Then
                        For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                            If I <= 12 Then
                                Me.grvwmain.Columns(I).Visible = True
                                Me.grvwmain.Columns(I).Width = 100
                                Me.grvwmain.Columns(I).VisibleIndex = I + 1
                            Else
                                Me.grvwmain.Columns(I).Visible = False
                            End If
                        Next
                    Else
                        For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                            If I <= 11 Then
                                Me.grvwmain.Columns(I).Visible = True
                                Me.grvwmain.Columns(I).Width = 100
                                Me.grvwmain.Columns(I).VisibleIndex = I + 1
                            Else
                                Me.grvwmain.Columns(I).Visible = False
                            End If
                        Next
                    End If
                    ' Set after whichever loop ran, so column 0 ends at 80 in both branches.
                    Me.grvwmain.Columns(0).Width = 80
                    ' Declared without a value and then given one in both branches of the If
                    ' below, so it is always assigned before setGVToExcel uses it.
                    Dim _RVal As String
                    If gArrSetting(16) = getMessages(1379811, g_Lan, pnDBName) Then
                        _RVal = getMessages(6304776, g_Lan, pnDBName)
                    Else
                        _RVal = getMessages(6306756, g_Lan, pnDBName)
                    End If

                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Same structure as case 24, with 13 or 12 visible columns chosen by
                ' gArrSetting(16), but with different title ids.
                Case 25
                    If gArrSetting(16) = getMessages(1379811, g_Lan, pnDBName) Then
                        For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                            If I <= 12 Then
                                Me.grvwmain.Columns(I).Visible = True
                                Me.grvwmain.Columns(I).Width = 100
                                Me.grvwmain.Columns(I).VisibleIndex = I + 1
                            Else
                                Me.grvwmain.Columns(I).Visible = False
                            End If
                        Next
                    Else
                        For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                            If I <= 11 Then
                                Me.grvwmain.Columns(I).Visible = True
                                Me.grvwmain.Columns(I).Width = 100
                                Me.grvwmain.Columns(I).VisibleIndex = I + 1
                            Else
                                Me.grvwmain.Columns(I).Visible = False
                            End If
                        Next
                    End If
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String
                    ' Second test of the same setting, picking the title that belongs to the
                    ' column count chosen above.
                    If gArrSetting(16) = getMessages(1379811, g_Lan, pnDBName) Then
                        _RVal = getMessages(6308696, g_Lan, pnDBName)
                    Else
                        _RVal = getMessages(6310644, g_Lan, pnDBName)
                    End If

                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Assigns captions and widths to columns 0 to 10 by position and turns off
                ' grouping; no template steps run.
                Case 26
                    Me.grvwmain.Columns(0).Caption = getMessages(6312560, g_Lan, pnDBName)
                    Me.grvwmain.Columns(0).Width = 90
                    Me.grvwmain.OptionsCustomization.AllowGroup = False
                    Me.grvwmain.Columns(1).Caption = getMessages(1880093, g_Lan, pnDBName)
                    Me.grvwmain.Columns(1).Width = 90
                    Me.grvwmain.Columns(2).Caption = getMessages(4712816, g_Lan, pnDBName)
                    Me.grvwmain.Columns(2).Width = 150
                    Me.grvwmain.Columns(3).Caption = getMessages(6149587, g_Lan, pnDBName)
                    Me.grvwmain.Columns(3).Width = 90
                    Me.grvwmain.Columns(4).Caption = getMessages(1282187, g_Lan, pnDBName)
                    Me.grvwmain.Columns(4).Width = 90
                    Me.grvwmain.Columns(5).Caption = getMessages(1964902, g_Lan, pnDBName)
                    Me.grvwmain.Columns(5).Width = 90
                    Me.grvwmain.Columns(6).Caption = getMessages(1374288, g_Lan, pnDBName)
                    Me.grvwmain.Columns(6).Width = 90
                    Me.grvwmain.Columns(7).Caption = getMessages(1374365, g_Lan, pnDBName)
                    Me.grvwmain.Columns(7).Width = 150
                    Me.grvwmain.Columns(8).Caption = getMessages(6312581, g_Lan, pnDBName)
                    Me.grvwmain.Columns(8).Width = 90
                    Me.grvwmain.Columns(9).Caption = getMessages(6312602, g_Lan, pnDBName)
                    Me.grvwmain.Columns(9).Width = 90
                    Me.grvwmain.Columns(10).Caption = getMessages(4961505, g_Lan, pnDBName)
                    Me.grvwmain.Columns(10).Width = 90
                    ' Here the container width equals the column total: nine columns at 90 plus
                    ' two at 150 gives 810 + 300 = 1110.
                    Me.grConMain.Width = 1110
                ' Template layout with a cutoff of 23, showing 24 columns.
                Case 27
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 23 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6312617, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 19, showing 20 columns.
                Case 28
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 19 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6314707, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Copies captions from the bound table first, then applies the template layout
                ' with a cutoff of 90, which shows up to 91 columns.
                Case 30
                    ' The caption block only runs when the view has a data source. Without one,
                    ' the template steps below still run on whatever columns exist.
                    If Not grvwmain.DataSource Is Nothing Then
                        ' The data source is cast to a DataView and its Table supplies the
                        ' captions, so this block expects a DataView-backed grid.
                        Dim myTable As DataTable = TryCast(Me.grvwmain.DataSource, DataView).Table
                        ' Pairs table column i with grid column i by position, so the captions are
                        ' correct only when the grid columns are in the same order as the table
                        ' columns. A table wider than the grid would index past the grid's
                        ' columns.
                        For i As Integer = 0 To myTable.Columns.Count - 1
                            Me.grvwmain.Columns(i).Caption = myTable.Columns(i).Caption
                        Next
                        Me.grvwmain.OptionsCustomization.AllowGroup = False
                        ' Best-fit widths are calculated here, but the loop below sets every shown
                        ' column to 100 and column 0 to 80, so for columns 0 to 90 those widths
                        ' are replaced.
                        Me.grvwmain.BestFitColumns()
                        ' The container width is fixed at 2330, and only when a data source was
                        ' present.
                        Me.grConMain.Width = 2330
                    End If

                    ' Runs whether or not the caption block ran, hiding any columns past index 90.
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 90 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6316915, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Captions and widths for columns 0 to 6 with grouping turned off; no template
                ' steps run.
                Case 31
                    Me.grvwmain.Columns(0).Caption = getMessages(1374288, g_Lan, pnDBName)
                    Me.grvwmain.Columns(0).Width = 90
                    Me.grvwmain.OptionsCustomization.AllowGroup = False
                    Me.grvwmain.Columns(1).Caption = getMessages(1374365, g_Lan, pnDBName)
                    Me.grvwmain.Columns(1).Width = 150
                    Me.grvwmain.Columns(2).Caption = getMessages(6319257, g_Lan, pnDBName)
                    Me.grvwmain.Columns(2).Width = 150
                    Me.grvwmain.Columns(3).Caption = getMessages(6319288, g_Lan, pnDBName)
                    Me.grvwmain.Columns(3).Width = 150
                    Me.grvwmain.Columns(4).Caption = getMessages(6319319, g_Lan, pnDBName)
                    Me.grvwmain.Columns(4).Width = 150
                    Me.grvwmain.Columns(5).Caption = getMessages(6319364, g_Lan, pnDBName)
                    Me.grvwmain.Columns(5).Width = 150
                    Me.grvwmain.Columns(6).Caption = getMessages(6319409, g_Lan, pnDBName)
                    Me.grvwmain.Columns(6).Width = 150
                    ' Matches the column total: 90 for column 0 plus six columns at 150 gives 90 +
                    ' 900 = 990.
                    Me.grConMain.Width = 990
                ' Widths only, plus a date display on column 2. Captions come from the data source
                ' as they are, and grouping is turned off.
                Case 34
                    Me.grvwmain.Columns(0).Width = 150
                    Me.grvwmain.OptionsCustomization.AllowGroup = False
                    Me.grvwmain.Columns(1).Width = 200
                    Me.grvwmain.Columns(2).Width = 200
                    ' Declares column 2's values as dates so that the format string below is
                    ' applied as a date pattern to the displayed value, not to the stored value.
                    Me.grvwmain.Columns(2).DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
                    ' The date pattern itself is looked up with getMessages, so it can differ by
                    ' language.
                    Me.grvwmain.Columns(2).DisplayFormat.FormatString = getMessages(6319454, g_Lan, pnDBName)
                    Me.grvwmain.Columns(3).Width = 100
                    Me.grvwmain.Columns(4).Width = 120
                    Me.grvwmain.Columns(5).Width = 140
                ' Sets widths for columns 0 to 6 and hides column 1 without using the visibility
                ' loop, so columns past index 6 keep their current state.
                Case 35
                    Me.grvwmain.Columns(0).Width = 220
                    ' Hidden rather than removed, so column 1 stays in the collection and indexes
                    ' 2 to 6 still refer to the same columns.
                    Me.grvwmain.Columns(1).Visible = False
                    Me.grvwmain.Columns(2).Width = 200
                    Me.grvwmain.Columns(3).Width = 200
                    Me.grvwmain.Columns(4).Width = 120
                    Me.grvwmain.Columns(5).Width = 220
                    Me.grvwmain.Columns(6).Width = 120
                ' Sets widths for columns 0 to 15 only; captions, visibility, summary and
                ' selection mode are left as the data source and earlier settings made them.
                Case 36 'phân tích doanh thu
                    Me.grvwmain.Columns(0).Width = 80
                    Me.grvwmain.Columns(1).Width = 120
                    Me.grvwmain.Columns(2).Width = 90
                    Me.grvwmain.Columns(3).Width = 85
                    Me.grvwmain.Columns(4).Width = 140
                    Me.grvwmain.Columns(5).Width = 100
                    Me.grvwmain.Columns(6).Width = 140
                    Me.grvwmain.Columns(7).Width = 90
                    Me.grvwmain.Columns(8).Width = 90
                    Me.grvwmain.Columns(9).Width = 90
                    Me.grvwmain.Columns(10).Width = 90
                    Me.grvwmain.Columns(11).Width = 90
                    Me.grvwmain.Columns(12).Width = 90
                    Me.grvwmain.Columns(13).Width = 90
                    Me.grvwmain.Columns(14).Width = 90
                    Me.grvwmain.Columns(15).Width = 90

                ' Widths for 28 columns (0 to 27), ranging from 80 for column 14 to 300 for column
                ' 19. Nothing else about the grid is changed, so at least 28 columns must exist.
                Case 37
                    Me.grvwmain.Columns(0).Width = 100
                    Me.grvwmain.Columns(1).Width = 175
                    Me.grvwmain.Columns(2).Width = 175
                    Me.grvwmain.Columns(3).Width = 200
                    Me.grvwmain.Columns(4).Width = 200
                    Me.grvwmain.Columns(5).Width = 170
                    Me.grvwmain.Columns(6).Width = 100
                    Me.grvwmain.Columns(7).Width = 180
                    Me.grvwmain.Columns(8).Width = 120
                    Me.grvwmain.Columns(9).Width = 180
                    Me.grvwmain.Columns(10).Width = 200
                    Me.grvwmain.Columns(11).Width = 150
                    Me.grvwmain.Columns(12).Width = 120
                    Me.grvwmain.Columns(13).Width = 180
                    Me.grvwmain.Columns(14).Width = 80
                    Me.grvwmain.Columns(15).Width = 150
                    Me.grvwmain.Columns(16).Width = 200
                    Me.grvwmain.Columns(17).Width = 200
                    Me.grvwmain.Columns(18).Width = 200
                    Me.grvwmain.Columns(19).Width = 300
                    Me.grvwmain.Columns(20).Width = 180
                    Me.grvwmain.Columns(21).Width = 180
                    Me.grvwmain.Columns(22).Width = 200
                    Me.grvwmain.Columns(23).Width = 180
                    Me.grvwmain.Columns(24).Width = 200
                    Me.grvwmain.Columns(25).Width = 200
                    Me.grvwmain.Columns(26).Width = 180
                    Me.grvwmain.Columns(27).Width = 180
                ' Widths only, for columns 0 to 6, including the odd value 147 for column 6.
                Case 38
                    Me.grvwmain.Columns(0).Width = 80
                    Me.grvwmain.Columns(1).Width = 90
                    Me.grvwmain.Columns(2).Width = 180
                    Me.grvwmain.Columns(3).Width = 150
                    Me.grvwmain.Columns(4).Width = 130
                    Me.grvwmain.Columns(5).Width = 160
                    Me.grvwmain.Columns(6).Width = 147
                ' Captions and widths for columns 0 to 5. Unlike cases 7, 21, 26 and 31, grouping
                ' is not turned off here.
                Case 39
                    Me.grvwmain.Columns(0).Caption = getMessages(1216292, g_Lan, pnDBName)
                    Me.grvwmain.Columns(0).Width = 95
                    Me.grvwmain.Columns(1).Caption = getMessages(6319457, g_Lan, pnDBName)
                    Me.grvwmain.Columns(1).Width = 170
                    Me.grvwmain.Columns(2).Caption = getMessages(6319476, g_Lan, pnDBName)
                    Me.grvwmain.Columns(2).Width = 180
                    Me.grvwmain.Columns(3).Caption = getMessages(6319497, g_Lan, pnDBName)
                    Me.grvwmain.Columns(3).Width = 170
                    Me.grvwmain.Columns(4).Caption = getMessages(6319514, g_Lan, pnDBName)
                    Me.grvwmain.Columns(4).Width = 135
                    Me.grvwmain.Columns(5).Caption = getMessages(6319537, g_Lan, pnDBName)
                    Me.grvwmain.Columns(5).Width = 160

                ' Widths only for columns 0 to 6. Column 2 is 200 and the rest are 100.
                Case 41 'doanh thu phí bảo hiểm
                    Me.grvwmain.Columns(0).Width = 100
                    Me.grvwmain.Columns(1).Width = 100
                    Me.grvwmain.Columns(2).Width = 200
                    Me.grvwmain.Columns(3).Width = 100
                    Me.grvwmain.Columns(4).Width = 100
                    Me.grvwmain.Columns(5).Width = 100
                    Me.grvwmain.Columns(6).Width = 100
                ' Widths only for columns 0 to 5. Column 2 is 200 and the others are 120.
                Case 42
                    Me.grvwmain.Columns(0).Width = 120
                    Me.grvwmain.Columns(1).Width = 120
                    Me.grvwmain.Columns(2).Width = 200
                    Me.grvwmain.Columns(3).Width = 120
                    Me.grvwmain.Columns(4).Width = 120
                    Me.grvwmain.Columns(5).Width = 120
                ' Widths only for columns 0 to 5. Columns 4 and 5 are 200 wide and column 2 is
                ' 150.
                Case 43
                    Me.grvwmain.Columns(0).Width = 120
                    Me.grvwmain.Columns(1).Width = 120
                    Me.grvwmain.Columns(2).Width = 150
                    Me.grvwmain.Columns(3).Width = 120
                    Me.grvwmain.Columns(4).Width = 200
                    Me.grvwmain.Columns(5).Width = 200
                ' Widths only for columns 0 to 8. Column 2 is 150 and the others are 120.
                Case 44
                    Me.grvwmain.Columns(0).Width = 120
                    Me.grvwmain.Columns(1).Width = 120
                    Me.grvwmain.Columns(2).Width = 150
                    Me.grvwmain.Columns(3).Width = 120
                    Me.grvwmain.Columns(4).Width = 120
                    Me.grvwmain.Columns(5).Width = 120
                    Me.grvwmain.Columns(6).Width = 120
                    Me.grvwmain.Columns(7).Width = 120
                    Me.grvwmain.Columns(8).Width = 120
                ' Template layout with a cutoff of 131, so up to 132 columns are shown.
                Case 46
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 131 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    Dim _RVal As String = getMessages(6319552, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Template layout with a cutoff of 60 (61 columns), except that no title is
                ' fetched and setGVToExcel is not called.
                Case 49
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 60 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    ' SetPLU still runs right after the widths, as in the template cases, even
                    ' though the setGVToExcel step is absent.
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                Case 58
                    ' Declared at the top of the case and assigned after the loop. The result
                    ' matches the template cases that declare and assign in one line.
                    Dim _RVal As String

                    ' Cutoff of 11, showing 12 columns.
                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 11 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    _RVal = getMessages(6325056, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Same as case 58, but the cutoff of 12 shows 13 columns and a different title id
                ' is used.
                Case 59
                    Dim _RVal As String

                    For I As Integer = 0 To Me.grvwmain.Columns.Count - 1
                        If I <= 12 Then
                            Me.grvwmain.Columns(I).Visible = True
                            Me.grvwmain.Columns(I).Width = 100
                            Me.grvwmain.Columns(I).VisibleIndex = I + 1
                        Else
                            Me.grvwmain.Columns(I).Visible = False
                        End If
                    Next
                    Me.grvwmain.Columns(0).Width = 80
                    _RVal = getMessages(6327184, g_Lan, pnDBName)
                    setGVToExcel(grvwmain, _RVal)
                    SetPLU(grvwmain)
                    Me.grvwmain.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect

                    If Me.grvwmain.Columns.Count > 0 Then
                        If Me.grvwmain.RowCount = 1 Then
                            If Me.grvwmain.GetRowCellValue(0, Me.grvwmain.Columns(1)).ToString.Trim <> "" Then
                                Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                            End If
                        ElseIf Me.grvwmain.RowCount > 1 Then
                            Me.grvwmain.Columns(0).SummaryItem.SetSummary(DevExpress.Data.SummaryItemType.Count, getMessages(1800040, g_Lan, pnDBName))
                        End If
                    End If
                    Me.BringToFront()
                ' Captions only, and only when the report chosen in CboReport matches a particular
                ' text. With any other selection this case changes nothing beyond the earlier
                ' ColumnAutoWidth setting.
                Case 55
                    ' Compared as text under Option Compare Text, so a difference only in letter
                    ' case between the combo text and the looked-up text still counts as a match.
                    If (CboReport.Text = getMessages(6269127, g_Lan, pnDBName)) Then
                        ' Renames columns 0 to 14 by position, so the matched report's data must
                        ' have at least 15 columns.
                        Me.grvwmain.Columns(0).Caption = getMessages(3432170, g_Lan, pnDBName)
                        Me.grvwmain.Columns(1).Caption = getMessages(1964843, g_Lan, pnDBName)
                        Me.grvwmain.Columns(2).Caption = getMessages(1718761, g_Lan, pnDBName)
                        Me.grvwmain.Columns(3).Caption = getMessages(1280116, g_Lan, pnDBName)
                        Me.grvwmain.Columns(4).Caption = getMessages(3575668, g_Lan, pnDBName)
                        Me.grvwmain.Columns(5).Caption = getMessages(1437535, g_Lan, pnDBName)
                        Me.grvwmain.Columns(6).Caption = getMessages(1433303, g_Lan, pnDBName)
                        Me.grvwmain.Columns(7).Caption = getMessages(6266584, g_Lan, pnDBName)
                        Me.grvwmain.Columns(8).Caption = getMessages(6329132, g_Lan, pnDBName)
                        Me.grvwmain.Columns(9).Caption = getMessages(6329151, g_Lan, pnDBName)
                        Me.grvwmain.Columns(10).Caption = getMessages(6329172, g_Lan, pnDBName)
                        Me.grvwmain.Columns(11).Caption = getMessages(6329197, g_Lan, pnDBName)
                        Me.grvwmain.Columns(12).Caption = getMessages(6329224, g_Lan, pnDBName)
                        Me.grvwmain.Columns(13).Caption = getMessages(6329243, g_Lan, pnDBName)
                        Me.grvwmain.Columns(14).Caption = getMessages(6329276, g_Lan, pnDBName)

                    End If
                ' Sets every one of columns 0 to 6 to width 100; case 61 below does exactly the
                ' same.
                Case 60
                    Me.grvwmain.Columns(0).Width = 100
                    Me.grvwmain.Columns(1).Width = 100
                    Me.grvwmain.Columns(2).Width = 100
                    Me.grvwmain.Columns(3).Width = 100
                    Me.grvwmain.Columns(4).Width = 100
                    Me.grvwmain.Columns(5).Width = 100
                    Me.grvwmain.Columns(6).Width = 100
                Case 61
                    Me.grvwmain.Columns(0).Width = 100
                    Me.grvwmain.Columns(1).Width = 100
                    Me.grvwmain.Columns(2).Width = 100
                    Me.grvwmain.Columns(3).Width = 100
                    Me.grvwmain.Columns(4).Width = 100
                    Me.grvwmain.Columns(5).Width = 100
                    Me.grvwmain.Columns(6).Width = 100
                ' Widths for the first two columns only; any further columns keep their current
                ' widths.
                Case 62
                    Me.grvwmain.Columns(0).Width = 150
                    Me.grvwmain.Columns(1).Width = 200
                ' Captions for columns 0 to 3 only, with widths left unchanged.
                Case 63
                    Me.grvwmain.Columns(0).Caption = getMessages(2816637, g_Lan, pnDBName)
                    Me.grvwmain.Columns(1).Caption = getMessages(1374288, g_Lan, pnDBName)
                    Me.grvwmain.Columns(2).Caption = getMessages(1725963, g_Lan, pnDBName)
                    Me.grvwmain.Columns(3).Caption = getMessages(6329291, g_Lan, pnDBName)
                Case 71
                    ' The only lookup here by name instead of position. The column name and the
                    ' new caption both come from getMessages, so this works only if a column with
                    ' that name exists in the grid.
                    Me.grvwmain.Columns(getMessages(6329310, g_Lan, pnDBName)).Caption = getMessages(6329359, g_Lan, pnDBName)
            End Select

        Catch ex As Exception
            ' Receives any exception from the case that ran, together with this form. The method
            ' itself does not rethrow, so the caller continues after a failure.
            CatchException1(ex, Me)
        End Try
    End Sub
End Class
