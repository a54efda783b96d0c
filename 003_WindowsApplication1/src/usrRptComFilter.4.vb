' Rebuilds and reruns a report query each time the user moves between the filter tabs of a
' DevExpress user control. The tab being left has its filter text rebuilt, either from a
' separator-delimited text box or from the ticked rows of its grid, and its tab image shows
' whether that filter is active. The report named by RptGridCase then picks fixed query fragments
' from StringTable, splices in the RptFrom and RptTo bounds, and appends every stored filter list.
' The query may be tagged and encrypted before oDBEngine fetches it, and the result is bound to
' grConList. Option Compare Text makes every =, <> and Select Case string test here
' case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Handles Tabmain.SelectedPageChanging, so it runs before the new page is selected and
    ''' SelectedTabPageIndex still names the tab being left. Only that tab's list field is rebuilt.
    ''' The other list fields (AcList, ZonList, RegList, BranchList, ClientList, FirmList) keep what
    ''' earlier visits left in them, which is why every rerun applies all the filters. Apart from
    ''' the early return in the search-grid case, the whole query is rebuilt and refetched on each
    ''' tab change.
    ''' </summary>
    Private Sub AddedTabInfo(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles Tabmain.SelectedPageChanging
        Dim Showcriteria As String = ""
        ' ArrVal holds the pieces of a text box split on the separator from lookup 4386. The same
        ' separator is then put back between the quoted items, so the typed list is reformatted
        ' rather than passed on as typed.
        Dim ArrVal() As String
        ' One Int64 index serves every list loop and the search-grid scan. Each For resets it, so
        ' reusing it across cases carries no state.
        Dim Icountarr As Int64
        Dim SqlString As String = ""

        Try
            ' comval is also passed to the fetch. When it is blank the handler does nothing, not
            ' even hiding lblstatus, so the label keeps whatever state it had.
            If comval.Trim = "" Then
                Exit Sub

            Else
                ' The empty-result message is hidden at the start of every rebuild and is shown
                ' again only if the new fetch returns no rows.
                lblstatus.Visible = False
                ' With no report selected there is no query to build, so the tab lists are not
                ' rebuilt either. They keep their previous values until a later tab change that
                ' has a report set.
                If RptGridCase.Trim = "" Then
                    Exit Sub
                End If
                ' Case index to tab: 0 TabAcType, 1 TabZone, 2 TabRegion, 3 TabBranch, 4
                ' TabClient, 5 TabFirm, 6 TabOther with the search grid. Any other index rebuilds
                ' no list but still goes on to the query rebuild below.
                Select Case Tabmain.SelectedTabPageIndex
                    Case 0
                        ' The caption is reset from lookup 1452210, and the same key names the
                        ' grid column read below, so caption and column name come from one
                        ' StringTable entry.
                        TabAcType.Text = StringTable.Lookup(1452210)
                        ' The marker image is cleared first and set again only if the rebuilt list
                        ' is not blank, so clearing every filter also removes the marker.
                        TabAcType.Image = Nothing
                        ' AcList must start empty, because the loops below test AcList.Trim = ""
                        ' to decide whether the current item is the first one.
                        AcList = ""
                        ' Typed text in ctxtAcOther takes priority. When it is not blank, the grid
                        ' is ignored even if rows are ticked.
                        If ctxtAcOther.Text.Trim <> "" Then
                            ArrVal = Split(ctxtAcOther.Text.Trim, StringTable.Lookup(4386))
                            For Icountarr = 0 To ArrVal.Count - 1
                                ' The first item is prefixed with lookup 3591798 and each later
                                ' one with the lookup 4386 separator. Every item is wrapped
                                ' between lookups 1209429 and 14452 after its single quotes are
                                ' doubled, which is the standard way to put a quote inside a SQL
                                ' string literal. Example: the pieces X and Y'Z give 3591798,
                                ' 1209429, X, 14452, 4386, 1209429, Y''Z, 14452, where each number
                                ' stands for its lookup text.
                                AcList &= IIf(AcList.Trim = "", StringTable.Lookup(3591798), StringTable.Lookup(4386)) + StringTable.Lookup(1209429) & ArrVal(Icountarr).Replace("'", "''") & StringTable.Lookup(14452)
                            Next
                            ' The closing lookup 808409 is added only when something was appended,
                            ' so a list with no items contributes nothing to the query.
                            AcList &= IIf(AcList.Trim <> "", StringTable.Lookup(808409), "")

                        Else
                            ' Without typed text, the grid decides. Each row whose Act cell equals
                            ' 1 adds one item, in row-handle order from 0 to RowCount - 1.
                            For Icountarr = 0 To grVwAccType.RowCount - 1
                                ' GetRowCellValue returns Object, so this test is late-bound, and
                                ' only cells whose value converts to 1 count as ticked.
                                If grVwAccType.GetRowCellValue(Icountarr, "Act") = 1 Then
                                    ' The value is read from the column named by lookup 1452210.
                                    ' Convert.ToString turns a null or DBNull cell into an empty
                                    ' string instead of failing, and the result is then quoted
                                    ' exactly like a typed piece.
                                    AcList &= IIf(AcList.Trim = "", StringTable.Lookup(3591798), StringTable.Lookup(4386)) + StringTable.Lookup(1209429) & Convert.ToString(grVwAccType.GetRowCellValue(Icountarr, StringTable.Lookup(1452210))).Replace("'", "''") & StringTable.Lookup(14452)
                                End If
                            Next
                            ' The same closing guard as for typed text matters most here, because
                            ' it is possible that no row is ticked.
                            AcList &= IIf(AcList.Trim <> "", StringTable.Lookup(808409), "")
                        End If

                        ' The marker depends only on the list string, not on where it came from,
                        ' so typed text and ticked rows flag the tab the same way.
                        If AcList.Trim <> "" Then
                            TabAcType.Image = My.Resources.LD_ADD_TAB
                        End If
                        TabAcType.Refresh()

                    Case 1
                        ' Zone uses the same text-or-grid pattern as TabAcType, with its own
                        ' prefix 3591869, item opener 4414 and closer 1210239.
                        TabZone.Text = StringTable.Lookup(1555915)
                        ZonList = ""
                        TabZone.Image = Nothing

                        If ctxtZoneCode.Text.Trim <> "" Then
                            ' The zone text is split on the same 4386 separator that later joins
                            ' the items.
                            ArrVal = Split(ctxtZoneCode.Text, StringTable.Lookup(4386))
                            For Icountarr = 0 To ArrVal.Count - 1
                                ZonList &= IIf(ZonList.Trim = "", StringTable.Lookup(3591869), StringTable.Lookup(4386)) + StringTable.Lookup(4414) & ArrVal(Icountarr).Replace("'", "''") & StringTable.Lookup(14452)
                            Next

                            ZonList &= IIf(ZonList.Trim <> "", StringTable.Lookup(1210239), "")
                        Else
                            ' Ticked zone rows contribute their Zone_desc values, quoted like
                            ' typed pieces.
                            For Icountarr = 0 To grvwZone.RowCount - 1
                                If grvwZone.GetRowCellValue(Icountarr, "Act") = 1 Then
                                    ZonList &= IIf(ZonList.Trim = "", StringTable.Lookup(3591869), StringTable.Lookup(4386)) + StringTable.Lookup(4414) & Convert.ToString(grvwZone.GetRowCellValue(Icountarr, "Zone_desc")).Replace("'", "''") & StringTable.Lookup(14452)
                                End If
                            Next
                            ZonList &= IIf(ZonList.Trim <> "", StringTable.Lookup(1210239), "")

                        End If
                        ' TabZone is redrawn only when the marker is set.
                        If ZonList.Trim <> "" Then
                            TabZone.Image = My.Resources.LD_ADD_TAB
                            TabZone.Refresh()
                        End If


                    Case 2
                        ' Region mirrors zone, including opener 4414 and closer 1210239, but uses
                        ' prefix 3591940 and the Region_desc column.
                        TabRegion.Text = StringTable.Lookup(1556056)
                        RegList = ""
                        TabRegion.Image = Nothing
                        If ctxtRegionCode.Text.Trim <> "" Then
                            ArrVal = Split(ctxtRegionCode.Text.Trim, StringTable.Lookup(4386))
                            For Icountarr = 0 To ArrVal.Count - 1
                                ' With typed region text, the grid is ignored, as on the other
                                ' tabs.
                                RegList &= IIf(RegList.Trim = "", StringTable.Lookup(3591940), StringTable.Lookup(4386)) + StringTable.Lookup(4414) & ArrVal(Icountarr).Replace("'", "''") & StringTable.Lookup(14452)
                            Next
                            RegList &= IIf(RegList.Trim <> "", StringTable.Lookup(1210239), "")
                        Else
                            For Icountarr = 0 To grvwRegion.RowCount - 1
                                If grvwRegion.GetRowCellValue(Icountarr, "Act") = 1 Then
                                    RegList &= IIf(RegList.Trim = "", StringTable.Lookup(3591940), StringTable.Lookup(4386)) + StringTable.Lookup(4414) & Convert.ToString(grvwRegion.GetRowCellValue(Icountarr, "Region_desc")).Replace("'", "''") & StringTable.Lookup(14452)
                                End If
                            Next
                            RegList &= IIf(RegList.Trim <> "", StringTable.Lookup(1210239), "")

                        End If

                        ' The marker appears only when RegList ends up non-blank.
                        If RegList.Trim <> "" Then
                            TabRegion.Image = My.Resources.LD_ADD_TAB
                            TabRegion.Refresh()
                        End If

                    Case 3
                        ' Branch has no caption reset. It shares opener 4414 with zone and region
                        ' but closes with lookup 3592333, and from the grid it takes BranchID
                        ' rather than a description column.
                        BranchList = ""
                        TabBranch.Image = Nothing
                        If ctxtBranchOther.Text.Trim <> "" Then
                            ArrVal = Split(ctxtBranchOther.Text.Trim, StringTable.Lookup(4386))
                            For Icountarr = 0 To ArrVal.Count - 1
                                BranchList &= IIf(BranchList.Trim = "", StringTable.Lookup(3592011), StringTable.Lookup(4386)) + StringTable.Lookup(4414) & ArrVal(Icountarr).Replace("'", "''") & StringTable.Lookup(14452)
                            Next
                            BranchList &= IIf(BranchList.Trim <> "", StringTable.Lookup(3592333), "")

                        Else
                            ' Ticked branch rows supply BranchID values, which are converted to
                            ' text and quoted.
                            For Icountarr = 0 To grVwBranch.RowCount - 1
                                If grVwBranch.GetRowCellValue(Icountarr, "Act") = 1 Then
                                    BranchList &= IIf(BranchList.Trim = "", StringTable.Lookup(3592011), StringTable.Lookup(4386)) + StringTable.Lookup(4414) & Convert.ToString(grVwBranch.GetRowCellValue(Icountarr, "BranchID")).Replace("'", "''") & StringTable.Lookup(14452)
                                End If
                            Next
                            BranchList &= IIf(BranchList.Trim <> "", StringTable.Lookup(3592333), "")
                        End If

                        ' BranchList is what the final join appends after RegList.
                        If BranchList.Trim <> "" Then
                            TabBranch.Image = My.Resources.LD_ADD_TAB
                            TabBranch.Refresh()
                        End If

                    Case 4
                        ' Client uses the same opener 1209429 and closer 808409 as TabAcType, and
                        ' ticked rows contribute Client_desc.
                        ClientList = ""
                        TabClient.Image = Nothing
                        ' Typed client text is trimmed before it is split, so spaces at either end
                        ' do not reach the first or last piece.
                        If ctxtClient.Text.Trim <> "" Then
                            ArrVal = Split(ctxtClient.Text.Trim, StringTable.Lookup(4386))
                            For Icountarr = 0 To ArrVal.Count - 1
                                ClientList &= IIf(ClientList.Trim = "", StringTable.Lookup(3592340), StringTable.Lookup(4386)) + StringTable.Lookup(1209429) & ArrVal(Icountarr).Replace("'", "''") & StringTable.Lookup(14452)
                            Next
                            ClientList &= IIf(ClientList.Trim <> "", StringTable.Lookup(808409), "")
                        Else
                            For Icountarr = 0 To grVwClient.RowCount - 1
                                If grVwClient.GetRowCellValue(Icountarr, "Act") = 1 Then
                                    ClientList &= IIf(ClientList.Trim = "", StringTable.Lookup(3592383), StringTable.Lookup(4386)) + StringTable.Lookup(1209429) & Convert.ToString(grVwClient.GetRowCellValue(Icountarr, "Client_desc")).Replace("'", "''") & StringTable.Lookup(14452)
                                End If
                            Next
                            ClientList &= IIf(ClientList.Trim <> "", StringTable.Lookup(808409), "")
                        End If

                        ' TabClient is redrawn whether or not the marker was set.
                        If ClientList.Trim <> "" Then
                            TabClient.Image = My.Resources.LD_ADD_TAB
                        End If
                        TabClient.Refresh()

                    Case 5
                        ' Firm follows the zone pattern (opener 4414, closer 1210239), with prefix
                        ' 3592452 and the Firm_Desc column.
                        FirmList = ""
                        TabFirm.Image = Nothing
                        TabFirm.Image = Nothing
                        If ctxtFirm.Text.Trim <> "" Then
                            ArrVal = Split(ctxtFirm.Text.Trim, StringTable.Lookup(4386))
                            For Icountarr = 0 To ArrVal.Count - 1
                                FirmList &= IIf(FirmList.Trim = "", StringTable.Lookup(3592452), StringTable.Lookup(4386)) + StringTable.Lookup(4414) & ArrVal(Icountarr).Replace("'", "''") & StringTable.Lookup(14452)
                            Next
                            FirmList &= IIf(FirmList.Trim <> "", StringTable.Lookup(1210239), "")
                        Else
                            ' Ticked firm rows add Firm_Desc values.
                            For Icountarr = 0 To grvwFirm.RowCount - 1
                                If grvwFirm.GetRowCellValue(Icountarr, "Act") = 1 Then
                                    FirmList &= IIf(FirmList.Trim = "", StringTable.Lookup(3592452), StringTable.Lookup(4386)) + StringTable.Lookup(4414) & Convert.ToString(grvwFirm.GetRowCellValue(Icountarr, "Firm_Desc")).Replace("'", "''") & StringTable.Lookup(14452)
                                End If
                            Next
                            FirmList &= IIf(FirmList.Trim <> "", StringTable.Lookup(1210239), "")
                        End If

                        ' FirmList is the last tab list in the first part of the final join.
                        If FirmList.Trim <> "" Then
                            TabFirm.Image = My.Resources.LD_ADD_TAB
                            TabFirm.Refresh()
                        End If


                    Case 6
                        ' Because of Option Compare Text, this test matches the mode name in any
                        ' letter case. In this mode the handler only marks the focused search row
                        ' and returns before any query work, so dtList and grConList keep their
                        ' current contents.
                        If PostSlectedOpr = "By_Selected_rec" Then
                            If Not grvwSearch.RowCount < 1 Then
                                ' All three Tmp_ flags are written as the string "1", and only on
                                ' the focused row. Other rows are left as they are.
                                grvwSearch.SetFocusedRowCellValue("Tmp_active", "1")
                                grvwSearch.SetFocusedRowCellValue("Tmp_ToXls", "1")
                                grvwSearch.SetFocusedRowCellValue("Tmp_ToViewer", "1")
                                ' Setting PostSlectedOpr to "1" ends the mode, so the next change
                                ' away from this tab takes the normal path. With an empty grid the
                                ' mode stays set, and the handler still returns.
                                PostSlectedOpr = "1"
                                Return
                            End If
                            Return
                        End If

                        ' The TabOther marker is recomputed from scratch. It is set when at least
                        ' one row has a Tmp_ToViewer value and stays cleared otherwise. No list
                        ' string is built for this tab.
                        TabOther.Image = Nothing
                        If grvwSearch.RowCount > 0 Then
                            For Icountarr = 0 To grvwSearch.RowCount - 1
                                ' DBNull is filtered out first, so the late-bound comparison below
                                ' only sees real cell values.
                                If Not IsDBNull(grvwSearch.GetRowCellValue(Icountarr, "Tmp_ToViewer")) Then
                                    ' In a late-bound comparison, Nothing is taken as the default
                                    ' of the cell's type, so a cell holding an empty string or 0
                                    ' counts as unset and does not mark the tab.
                                    If grvwSearch.GetRowCellValue(Icountarr, "Tmp_ToViewer") <> Nothing Then
                                        TabOther.Image = My.Resources.LD_ADD_TAB
                                    End If
                                End If
                            Next Icountarr
                        End If
                        ' The search-grid tab is redrawn on every normal pass through this case,
                        ' marked or not.
                        TabOther.Refresh()

                End Select

                ' GSqlString carries report-specific conditions. HSqlString is a second fragment
                ' set that the final step appends after SqlString for most reports. The comments
                ' below call these the first and second halves.
                Dim HSqlString As String = ""
                Dim GSqlString As String = ""
                ' TZCase is assigned only in the 1871420 report, where it is written into both
                ' halves.
                Dim TZCase As Integer

                SqlString = ""
                ' These are the default first-half fragments. Reports that only set GSqlString
                ' keep them, while reports that need their own shape clear and rebuild both halves
                ' inside their case.
                SqlString = StringTable.Lookup(3592531)
                SqlString &= StringTable.Lookup(3592963)
                SqlString &= StringTable.Lookup(3593339)
                SqlString &= StringTable.Lookup(3593483)
                SqlString &= StringTable.Lookup(3593610)
                SqlString &= StringTable.Lookup(1073627)
                SqlString &= StringTable.Lookup(1043266)
                ' The default HSqlString shares lookups 3593483 and 1073627 with the default
                ' SqlString but has its own opening and closing fragments.
                HSqlString = StringTable.Lookup(3593762)
                HSqlString &= StringTable.Lookup(3594102)
                HSqlString &= StringTable.Lookup(3594414)
                HSqlString &= StringTable.Lookup(3593483)
                HSqlString &= StringTable.Lookup(1073627)
                HSqlString &= StringTable.Lookup(3594521)

                ' RptGridCase is matched against lookup text without regard to case. A value that
                ' matches no case keeps the defaults with an empty GSqlString, and if two lookups
                ' held equal text, the first matching case would run.
                Select Case RptGridCase
                    ' Reports of this kind keep both default halves and add only a condition.
                    ' RptFrom and RptTo are spliced in verbatim between three lookups, so their
                    ' text must already be in the form the query expects.
                    Case StringTable.Lookup(1871268)
                        GSqlString = GSqlString & StringTable.Lookup(3594604) & RptFrom & StringTable.Lookup(1872802) & RptTo & StringTable.Lookup(1873006)

                    Case StringTable.Lookup(1871329)
                        GSqlString = GSqlString & StringTable.Lookup(3594854) & RptFrom & StringTable.Lookup(1873366) & RptTo & StringTable.Lookup(1873566)

                    Case StringTable.Lookup(1871356)
                        GSqlString = GSqlString & StringTable.Lookup(3595100) & RptFrom & StringTable.Lookup(1873861) & RptTo & StringTable.Lookup(1873566)

                    ' This report replaces both halves, and each half contains the range once.
                    Case StringTable.Lookup(1871387)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        ' Rebuilding starts from lookup 3595354, not the 3599301 opening used by
                        ' most of the dedicated reports.
                        SqlString = StringTable.Lookup(3595354)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3595788)
                        SqlString &= StringTable.Lookup(3596110)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(3596391)
                        SqlString &= StringTable.Lookup(3596547)
                        SqlString &= StringTable.Lookup(3596713)
                        SqlString &= StringTable.Lookup(3596871)
                        SqlString &= StringTable.Lookup(3597037)
                        SqlString &= StringTable.Lookup(3597126)
                        SqlString &= StringTable.Lookup(3597290)
                        SqlString &= StringTable.Lookup(3597446)
                        SqlString &= StringTable.Lookup(1059732)
                        SqlString &= StringTable.Lookup(3597854)
                        SqlString &= StringTable.Lookup(1052733)
                        SqlString &= StringTable.Lookup(3597981)
                        SqlString &= StringTable.Lookup(3598054)
                        SqlString &= StringTable.Lookup(1873041)
                        ' The range sits between lookups 3598127, 3598309 and 970722. In
                        ' SqlString, lookup 1873041 comes before the range.
                        SqlString = SqlString & StringTable.Lookup(3598127) & RptFrom & StringTable.Lookup(3598309) & RptTo & StringTable.Lookup(970722)
                        ' The second half repeats most first-half fragments with its own openers.
                        ' Here lookup 1873041 comes after the range instead of before it.
                        HSqlString = StringTable.Lookup(3598517)
                        HSqlString &= StringTable.Lookup(3594102)
                        HSqlString &= StringTable.Lookup(3598851)
                        HSqlString &= StringTable.Lookup(3596110)
                        HSqlString &= StringTable.Lookup(3596268)
                        HSqlString &= StringTable.Lookup(3596547)
                        HSqlString &= StringTable.Lookup(3596713)
                        HSqlString &= StringTable.Lookup(3596871)
                        HSqlString &= StringTable.Lookup(3597446)
                        HSqlString &= StringTable.Lookup(3597037)
                        HSqlString &= StringTable.Lookup(3597126)
                        HSqlString &= StringTable.Lookup(3599141)
                        HSqlString &= StringTable.Lookup(1045943)
                        HSqlString &= StringTable.Lookup(3597981)
                        HSqlString &= StringTable.Lookup(3598054)
                        HSqlString = HSqlString & StringTable.Lookup(3598127) & RptFrom & StringTable.Lookup(3598309) & RptTo & StringTable.Lookup(970722)
                        HSqlString &= StringTable.Lookup(1873041)

                    Case StringTable.Lookup(1871420)
                        ' PeriodOption chooses TZCase. A value equal, ignoring case, to lookup
                        ' 1143016 gives 1, and any other value gives 2.
                        If PeriodOption = StringTable.Lookup(1143016) Then
                            TZCase = 1
                        Else
                            TZCase = 2
                        End If
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3599733)
                        SqlString &= StringTable.Lookup(3596110)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(3596713)
                        SqlString &= StringTable.Lookup(1820404)
                        SqlString &= StringTable.Lookup(3596871)
                        ' TZCase is concatenated as a digit. For example, TZCase = 2 puts lookup
                        ' 3600307 followed by the character 2 into this half, and the same is done
                        ' in HSqlString.
                        SqlString = SqlString & StringTable.Lookup(3600307) & TZCase
                        SqlString &= StringTable.Lookup(3600394)
                        SqlString &= StringTable.Lookup(3600548)
                        SqlString &= StringTable.Lookup(1059732)
                        SqlString &= StringTable.Lookup(3600673)
                        SqlString &= StringTable.Lookup(3600835)
                        SqlString &= StringTable.Lookup(3601003)
                        SqlString &= StringTable.Lookup(3601169)
                        SqlString &= StringTable.Lookup(3601333)
                        SqlString &= StringTable.Lookup(3601501)
                        SqlString &= StringTable.Lookup(1044111)
                        SqlString &= StringTable.Lookup(3597854)
                        SqlString &= StringTable.Lookup(1052733)
                        ' The range is written between lookups 3601667, 1053561 and 970722.
                        ' Several other dedicated reports reuse this trio.
                        SqlString = SqlString & StringTable.Lookup(3601667) & RptFrom & StringTable.Lookup(1053561) & RptTo & StringTable.Lookup(970722)
                        HSqlString = StringTable.Lookup(3601853)
                        HSqlString &= StringTable.Lookup(3594102)
                        HSqlString &= StringTable.Lookup(3602195)
                        HSqlString &= StringTable.Lookup(3596110)
                        HSqlString &= StringTable.Lookup(3596268)
                        HSqlString &= StringTable.Lookup(3596713)
                        HSqlString &= StringTable.Lookup(3596871)
                        HSqlString = HSqlString & StringTable.Lookup(3600307) & TZCase
                        HSqlString &= StringTable.Lookup(3599141)
                        HSqlString &= StringTable.Lookup(3600673)
                        HSqlString &= StringTable.Lookup(3600835)
                        HSqlString &= StringTable.Lookup(3601003)
                        HSqlString &= StringTable.Lookup(3601169)
                        HSqlString &= StringTable.Lookup(3601333)
                        HSqlString &= StringTable.Lookup(3601501)
                        HSqlString &= StringTable.Lookup(1045943)
                        HSqlString = HSqlString & StringTable.Lookup(3601667) & RptFrom & StringTable.Lookup(1053561) & RptTo & StringTable.Lookup(970722)
                        HSqlString &= StringTable.Lookup(1873041)

                    ' In this report only HSqlString contains the range, as two separate
                    ' statements: 3605034/1059964 around RptFrom and 3605226/3605418 around RptTo.
                    ' SqlString has no range in it.
                    Case StringTable.Lookup(1790028)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3602701)
                        SqlString &= StringTable.Lookup(1052140)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(1052296)
                        SqlString &= StringTable.Lookup(3603055)
                        SqlString &= StringTable.Lookup(3603205)
                        SqlString &= StringTable.Lookup(3603359)
                        SqlString &= StringTable.Lookup(3600548)
                        SqlString &= StringTable.Lookup(1052606)
                        SqlString &= StringTable.Lookup(3603515)
                        SqlString &= StringTable.Lookup(3603608)
                        SqlString &= StringTable.Lookup(3603772)
                        SqlString &= StringTable.Lookup(3603936)
                        SqlString &= StringTable.Lookup(3604090)
                        SqlString &= StringTable.Lookup(3604344)
                        SqlString &= StringTable.Lookup(3604582)
                        HSqlString = StringTable.Lookup(3601853)
                        HSqlString &= StringTable.Lookup(3594102)
                        HSqlString &= StringTable.Lookup(3604659)
                        HSqlString &= StringTable.Lookup(1052140)
                        HSqlString &= StringTable.Lookup(3596268)
                        HSqlString &= StringTable.Lookup(3603055)
                        HSqlString &= StringTable.Lookup(1059422)
                        HSqlString &= StringTable.Lookup(3604945)
                        HSqlString &= StringTable.Lookup(3603608)
                        HSqlString &= StringTable.Lookup(3603772)
                        HSqlString &= StringTable.Lookup(3603936)
                        HSqlString = HSqlString & StringTable.Lookup(3605034) & RptFrom & StringTable.Lookup(1059964)
                        HSqlString = HSqlString & StringTable.Lookup(3605226) & RptTo & StringTable.Lookup(3605418)
                        HSqlString &= StringTable.Lookup(3604582)
                        HSqlString &= StringTable.Lookup(1878549)

                    ' Only SqlString is built here. HSqlString stays empty, so the second-half
                    ' append adds just GSqlString and the filter lists a second time.
                    Case StringTable.Lookup(1871433)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3605453)
                        SqlString &= StringTable.Lookup(3605689)
                        SqlString &= StringTable.Lookup(3605875)
                        SqlString &= StringTable.Lookup(3606029)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(1044111)
                        SqlString &= StringTable.Lookup(3606187)
                        SqlString &= StringTable.Lookup(3606343)
                        SqlString &= StringTable.Lookup(3606507)
                        SqlString &= StringTable.Lookup(3606588)
                        SqlString &= StringTable.Lookup(3606752)
                        SqlString &= StringTable.Lookup(3606833)
                        SqlString &= StringTable.Lookup(3606997)
                        SqlString = SqlString & StringTable.Lookup(3601667) & RptFrom & StringTable.Lookup(1053561) & RptTo & StringTable.Lookup(970722)
                        SqlString &= StringTable.Lookup(1873041)

                    Case StringTable.Lookup(1871452)
                        ' SysParam(16) picks one of two forms. A match with lookup 1099793 keeps
                        ' the default fragments and adds a range condition; otherwise a dedicated
                        ' SqlString is built. Either way this report is left out of the
                        ' second-half append, so no HSqlString is used for it.
                        If SysParam(16) = StringTable.Lookup(1099793) Then
                            GSqlString = GSqlString & StringTable.Lookup(1878820) & RptFrom & StringTable.Lookup(1873861) & RptTo & StringTable.Lookup(1873566)
                        Else
                            HSqlString = ""
                            SqlString = ""
                            GSqlString = ""
                            ' SqlString was just cleared, so this first append works as an
                            ' assignment.
                            SqlString &= StringTable.Lookup(3607078)
                            SqlString &= StringTable.Lookup(3607386)
                            SqlString &= StringTable.Lookup(3607796)
                            SqlString &= StringTable.Lookup(3607940)
                            SqlString &= StringTable.Lookup(3608065)
                            SqlString &= StringTable.Lookup(3608195)
                            SqlString &= StringTable.Lookup(3608260)
                            SqlString = SqlString & StringTable.Lookup(3608323) & RptFrom & StringTable.Lookup(3608505) & RptTo & StringTable.Lookup(970722)
                        End If

                    ' This report has a single half, with the range closed by 970722 and then
                    ' 1873041.
                    Case StringTable.Lookup(1871487)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3608713)
                        SqlString &= StringTable.Lookup(3609171)
                        SqlString &= StringTable.Lookup(3609343)
                        SqlString &= StringTable.Lookup(3609428)
                        SqlString &= StringTable.Lookup(3609590)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(3609748)
                        SqlString &= StringTable.Lookup(3609904)
                        SqlString &= StringTable.Lookup(3610068)
                        SqlString &= StringTable.Lookup(3610151)
                        SqlString &= StringTable.Lookup(3610315)
                        SqlString &= StringTable.Lookup(3610398)
                        SqlString &= StringTable.Lookup(3610564)
                        SqlString &= StringTable.Lookup(3610647)
                        SqlString = SqlString & StringTable.Lookup(3601667) & RptFrom & StringTable.Lookup(1053561) & RptTo & StringTable.Lookup(970722)
                        SqlString &= StringTable.Lookup(1873041)

                    ' Here RptFrom and RptTo are each inserted three times, in three condition
                    ' blocks with different lookups. The same three blocks are repeated in
                    ' HSqlString, so a change to the range format touches six places.
                    Case StringTable.Lookup(1871532)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3610795)
                        SqlString &= StringTable.Lookup(3611053)
                        SqlString &= StringTable.Lookup(3611341)
                        SqlString &= StringTable.Lookup(3611511)
                        SqlString &= StringTable.Lookup(3610151)
                        SqlString &= StringTable.Lookup(3611594)
                        SqlString &= StringTable.Lookup(3610398)
                        SqlString &= StringTable.Lookup(3611677)
                        SqlString &= StringTable.Lookup(3611760)
                        SqlString &= StringTable.Lookup(3611916)
                        SqlString &= StringTable.Lookup(3603608)
                        SqlString &= StringTable.Lookup(3603772)
                        SqlString &= StringTable.Lookup(3600394)
                        SqlString &= StringTable.Lookup(1044111)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(3597854)
                        SqlString &= StringTable.Lookup(1059732)
                        SqlString &= StringTable.Lookup(1052733)
                        SqlString &= StringTable.Lookup(3612068)
                        SqlString = SqlString & StringTable.Lookup(3612222) & RptFrom & StringTable.Lookup(3612494) & RptTo & StringTable.Lookup(3612702)
                        SqlString = SqlString & StringTable.Lookup(3612741) & RptFrom & StringTable.Lookup(3613013) & RptTo & StringTable.Lookup(3613221)
                        SqlString = SqlString & StringTable.Lookup(3613256) & RptFrom & StringTable.Lookup(3613528) & RptTo & StringTable.Lookup(3613736)
                        HSqlString = StringTable.Lookup(3601853)
                        HSqlString &= StringTable.Lookup(3594102)
                        HSqlString &= StringTable.Lookup(3613773)
                        HSqlString &= StringTable.Lookup(3613995)
                        HSqlString &= StringTable.Lookup(3611341)
                        HSqlString &= StringTable.Lookup(3611511)
                        HSqlString &= StringTable.Lookup(3610151)
                        HSqlString &= StringTable.Lookup(3611594)
                        HSqlString &= StringTable.Lookup(3610398)
                        HSqlString &= StringTable.Lookup(3611677)
                        HSqlString &= StringTable.Lookup(3611760)
                        HSqlString &= StringTable.Lookup(3596268)
                        HSqlString &= StringTable.Lookup(3603608)
                        HSqlString &= StringTable.Lookup(3603772)
                        HSqlString &= StringTable.Lookup(3599141)
                        HSqlString &= StringTable.Lookup(1045943)
                        HSqlString &= StringTable.Lookup(3612068)
                        HSqlString = HSqlString & StringTable.Lookup(3612222) & RptFrom & StringTable.Lookup(3612494) & RptTo & StringTable.Lookup(3612702)
                        HSqlString = HSqlString & StringTable.Lookup(3612741) & RptFrom & StringTable.Lookup(3613013) & RptTo & StringTable.Lookup(3613221)
                        HSqlString = HSqlString & StringTable.Lookup(3613256) & RptFrom & StringTable.Lookup(3613528) & RptTo & StringTable.Lookup(3613736)
                        HSqlString &= StringTable.Lookup(1873041)

                    ' HSqlString is built with &= after being cleared, which works as assignment.
                    ' In each half the range sits in the middle and is followed by closing
                    ' lookups: 3593610, 1043266 and 3617543 in the first half, 3594521 and 3617543
                    ' in the second.
                    Case StringTable.Lookup(1871575)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3614251)
                        SqlString &= StringTable.Lookup(3614629)
                        SqlString &= StringTable.Lookup(3614887)
                        SqlString &= StringTable.Lookup(3615103)
                        SqlString &= StringTable.Lookup(3615343)
                        SqlString &= StringTable.Lookup(3615491)
                        SqlString &= StringTable.Lookup(3611760)
                        SqlString &= StringTable.Lookup(3615621)
                        SqlString &= StringTable.Lookup(3615785)
                        SqlString &= StringTable.Lookup(3615939)
                        SqlString &= StringTable.Lookup(3616103)
                        SqlString &= StringTable.Lookup(3616245)
                        SqlString &= StringTable.Lookup(3616597)
                        SqlString &= StringTable.Lookup(3616899)
                        SqlString &= StringTable.Lookup(3617119)
                        SqlString = SqlString & StringTable.Lookup(3617267) & RptFrom & StringTable.Lookup(1876029) & RptTo & StringTable.Lookup(1876239)
                        SqlString &= StringTable.Lookup(3593610)
                        SqlString &= StringTable.Lookup(1043266)
                        SqlString &= StringTable.Lookup(3617543)
                        HSqlString &= StringTable.Lookup(3593762)
                        HSqlString &= StringTable.Lookup(3617616)
                        HSqlString &= StringTable.Lookup(3617930)
                        HSqlString &= StringTable.Lookup(3614887)
                        HSqlString &= StringTable.Lookup(3615103)
                        HSqlString &= StringTable.Lookup(3615343)
                        HSqlString &= StringTable.Lookup(3615491)
                        HSqlString &= StringTable.Lookup(3611760)
                        HSqlString &= StringTable.Lookup(3615621)
                        HSqlString &= StringTable.Lookup(3615785)
                        HSqlString &= StringTable.Lookup(3615939)
                        HSqlString &= StringTable.Lookup(3616103)
                        HSqlString &= StringTable.Lookup(3616245)
                        HSqlString &= StringTable.Lookup(3616597)
                        HSqlString &= StringTable.Lookup(3616899)
                        HSqlString &= StringTable.Lookup(3617119)
                        HSqlString = HSqlString & StringTable.Lookup(3617267) & RptFrom & StringTable.Lookup(1876029) & RptTo & StringTable.Lookup(1876239)
                        HSqlString &= StringTable.Lookup(3594521)
                        HSqlString &= StringTable.Lookup(3617543)

                    ' Default halves plus one range condition from lookups 3618148, 1876568 and
                    ' 1876239. The 1871717 report builds exactly the same condition.
                    Case StringTable.Lookup(1871584)
                        GSqlString = GSqlString & StringTable.Lookup(3618148) & RptFrom & StringTable.Lookup(1876568) & RptTo & StringTable.Lookup(1876239)

                    ' This report is left out of the second-half append, so only SqlString is
                    ' built. Its range is split into separate RptFrom and RptTo statements and
                    ' closed with lookup 1878549.
                    Case StringTable.Lookup(1871615)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3618432)
                        SqlString &= StringTable.Lookup(3618732)
                        SqlString &= StringTable.Lookup(3619572)
                        SqlString &= StringTable.Lookup(3619914)
                        SqlString &= StringTable.Lookup(3620414)
                        SqlString &= StringTable.Lookup(3620640)
                        SqlString &= StringTable.Lookup(3620864)
                        SqlString &= StringTable.Lookup(3621088)
                        SqlString &= StringTable.Lookup(3621336)
                        SqlString &= StringTable.Lookup(3621502)
                        SqlString &= StringTable.Lookup(1060104)
                        SqlString &= StringTable.Lookup(1044111)
                        SqlString &= StringTable.Lookup(3621654)
                        SqlString &= StringTable.Lookup(3621808)
                        SqlString &= StringTable.Lookup(3621958)
                        SqlString &= StringTable.Lookup(3622130)
                        SqlString &= StringTable.Lookup(3622292)
                        SqlString &= StringTable.Lookup(3622452)
                        SqlString &= StringTable.Lookup(3622610)
                        SqlString &= StringTable.Lookup(1052606)
                        SqlString &= StringTable.Lookup(3600548)
                        SqlString &= StringTable.Lookup(3622770)
                        SqlString &= StringTable.Lookup(3622932)
                        SqlString &= StringTable.Lookup(3623023)
                        SqlString &= StringTable.Lookup(3623183)
                        SqlString &= StringTable.Lookup(3623343)
                        SqlString = SqlString & StringTable.Lookup(3623503) & RptFrom & StringTable.Lookup(1059964)
                        SqlString = SqlString & StringTable.Lookup(3623689) & RptTo & StringTable.Lookup(3623873)
                        SqlString &= StringTable.Lookup(1878549)

                    ' Neither half of this report uses RptFrom or RptTo, so the query is limited
                    ' only by the filter lists, GSqlString and OtherFilter.
                    Case StringTable.Lookup(1871644)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3623908)
                        SqlString &= StringTable.Lookup(3624428)
                        SqlString &= StringTable.Lookup(3624584)
                        SqlString &= StringTable.Lookup(1060104)
                        SqlString &= StringTable.Lookup(3624738)
                        SqlString &= StringTable.Lookup(3624865)
                        SqlString &= StringTable.Lookup(3625013)
                        SqlString &= StringTable.Lookup(3625173)
                        SqlString &= StringTable.Lookup(1820558)
                        SqlString &= StringTable.Lookup(1820404)
                        SqlString &= StringTable.Lookup(1059732)
                        SqlString &= StringTable.Lookup(1052733)
                        SqlString &= StringTable.Lookup(3603608)
                        SqlString &= StringTable.Lookup(3603772)
                        SqlString &= StringTable.Lookup(3625317)
                        SqlString &= StringTable.Lookup(1044111)
                        SqlString &= StringTable.Lookup(3597854)
                        SqlString &= StringTable.Lookup(3625481)
                        SqlString &= StringTable.Lookup(3625592)
                        HSqlString &= StringTable.Lookup(3593762)
                        HSqlString &= StringTable.Lookup(3617616)
                        HSqlString &= StringTable.Lookup(3625685)
                        HSqlString &= StringTable.Lookup(3624428)
                        HSqlString &= StringTable.Lookup(3624584)
                        HSqlString &= StringTable.Lookup(1060104)
                        HSqlString &= StringTable.Lookup(3624738)
                        HSqlString &= StringTable.Lookup(3624865)
                        HSqlString &= StringTable.Lookup(3625013)
                        HSqlString &= StringTable.Lookup(3625173)
                        HSqlString &= StringTable.Lookup(3626137)
                        HSqlString &= StringTable.Lookup(1045943)
                        HSqlString &= StringTable.Lookup(3603608)
                        HSqlString &= StringTable.Lookup(3603772)
                        HSqlString &= StringTable.Lookup(3625481)
                        HSqlString &= StringTable.Lookup(3625592)
                        HSqlString &= StringTable.Lookup(1873041)

                    Case StringTable.Lookup(1871717)
                        GSqlString = GSqlString & StringTable.Lookup(3618148) & RptFrom & StringTable.Lookup(1876568) & RptTo & StringTable.Lookup(1876239)

                    ' GSqlString is built first from PeriodOption and then embedded at the end of
                    ' both halves. It is not cleared afterwards, so the final step appends it once
                    ' more after each half. When PeriodOption matches neither lookup 1142800 nor
                    ' 68896, GSqlString stays empty and the report runs without a range.
                    Case StringTable.Lookup(1871734)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        If PeriodOption = StringTable.Lookup(1142800) Then
                            GSqlString = GSqlString & StringTable.Lookup(3626299) & RptFrom & StringTable.Lookup(1877280) & RptTo & StringTable.Lookup(970722)
                            GSqlString &= StringTable.Lookup(1873041)
                        ElseIf PeriodOption = StringTable.Lookup(68896) Then
                            GSqlString = GSqlString & StringTable.Lookup(3626447) & RptFrom & StringTable.Lookup(1877778) & RptTo & StringTable.Lookup(970722)
                            GSqlString &= StringTable.Lookup(1873041)
                        End If
                        ' The first half is assembled only after GSqlString is settled, because it
                        ' ends with it.
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3626603)
                        SqlString &= StringTable.Lookup(3626983)
                        SqlString &= StringTable.Lookup(3614887)
                        SqlString &= StringTable.Lookup(3615103)
                        SqlString &= StringTable.Lookup(3615343)
                        SqlString &= StringTable.Lookup(3615491)
                        SqlString &= StringTable.Lookup(3615621)
                        SqlString &= StringTable.Lookup(3624584)
                        SqlString &= StringTable.Lookup(3627235)
                        SqlString &= StringTable.Lookup(3615939)
                        SqlString &= StringTable.Lookup(3616103)
                        SqlString &= StringTable.Lookup(3616245)
                        SqlString &= StringTable.Lookup(3616597)
                        SqlString &= StringTable.Lookup(3616899)
                        SqlString &= StringTable.Lookup(3627383)
                        SqlString &= StringTable.Lookup(3593610)
                        SqlString &= StringTable.Lookup(1043266)
                        ' GSqlString is embedded here, and the final join adds it again together
                        ' with the filter lists.
                        SqlString &= GSqlString
                        HSqlString &= StringTable.Lookup(3593762)
                        HSqlString &= StringTable.Lookup(3617616)
                        HSqlString &= StringTable.Lookup(3627525)
                        HSqlString &= StringTable.Lookup(3614887)
                        HSqlString &= StringTable.Lookup(3615103)
                        HSqlString &= StringTable.Lookup(3615343)
                        HSqlString &= StringTable.Lookup(3615491)
                        HSqlString &= StringTable.Lookup(3624584)
                        HSqlString &= StringTable.Lookup(3615621)
                        HSqlString &= StringTable.Lookup(3627235)
                        HSqlString &= StringTable.Lookup(3615939)
                        HSqlString &= StringTable.Lookup(3616103)
                        HSqlString &= StringTable.Lookup(3616245)
                        HSqlString &= StringTable.Lookup(3616597)
                        HSqlString &= StringTable.Lookup(3616899)
                        HSqlString &= StringTable.Lookup(3627383)
                        HSqlString &= StringTable.Lookup(3594521)
                        ' The second half closes the same way as the first.
                        HSqlString &= GSqlString

                    ' Keeps the default halves and adds a range between lookups 3627741, 3627917
                    ' and 1873566.
                    Case StringTable.Lookup(1880392)
                        GSqlString = GSqlString & StringTable.Lookup(3627741) & RptFrom & StringTable.Lookup(3627917) & RptTo & StringTable.Lookup(1873566)

                    ' Lookups 3628121 and 3628186 produce the same condition as the SysParam
                    ' branch of the 1871452 report.
                    Case StringTable.Lookup(3628121)
                        GSqlString = GSqlString & StringTable.Lookup(1878820) & RptFrom & StringTable.Lookup(1873861) & RptTo & StringTable.Lookup(1873566)

                    Case StringTable.Lookup(3628186)
                        GSqlString = GSqlString & StringTable.Lookup(1878820) & RptFrom & StringTable.Lookup(1873861) & RptTo & StringTable.Lookup(1873566)

                    ' SqlString is not cleared here, but the next statement assigns it and
                    ' replaces the default.
                    Case StringTable.Lookup(3628265)
                        HSqlString = ""
                        HSqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3628310)
                        SqlString &= StringTable.Lookup(3593483)
                        SqlString &= StringTable.Lookup(3593610)
                        SqlString &= StringTable.Lookup(1043266)
                        SqlString &= StringTable.Lookup(1053306)
                        SqlString = SqlString & StringTable.Lookup(3628421) & RptFrom & StringTable.Lookup(3628607) & RptTo & StringTable.Lookup(1873566)
                        ' When SysParam(16) equals lookup 970840, one extra fragment follows the
                        ' range condition.
                        If SysParam(16) = StringTable.Lookup(970840) Then
                            SqlString &= StringTable.Lookup(970849)
                        End If

                    ' SqlString is made of three blocks, each with its own RptFrom/RptTo pair,
                    ' joined by lookups 989690 and 1070808. The first block opens with 3628894 and
                    ' the later ones with 3629269, each followed by 3594102.
                    Case StringTable.Lookup(3628821)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3628894)
                        SqlString &= StringTable.Lookup(3594102)
                        SqlString &= StringTable.Lookup(3629148)
                        SqlString &= StringTable.Lookup(1066202)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(1052733)
                        SqlString = SqlString & StringTable.Lookup(1066372) & RptFrom & StringTable.Lookup(1066566)
                        SqlString = SqlString & StringTable.Lookup(1066597) & RptTo & StringTable.Lookup(970722)
                        SqlString &= StringTable.Lookup(989690)
                        SqlString &= StringTable.Lookup(3629269)
                        SqlString &= StringTable.Lookup(3594102)
                        SqlString &= StringTable.Lookup(3629525)
                        SqlString &= StringTable.Lookup(3629646)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(1070335)
                        SqlString = SqlString & StringTable.Lookup(1070422) & RptFrom & StringTable.Lookup(1066566)
                        SqlString = SqlString & StringTable.Lookup(1070616) & RptTo & StringTable.Lookup(970722)
                        SqlString &= StringTable.Lookup(1070808)
                        SqlString &= StringTable.Lookup(3629269)
                        SqlString &= StringTable.Lookup(3594102)
                        SqlString &= StringTable.Lookup(3629816)
                        SqlString &= StringTable.Lookup(1072785)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(1072955)
                        SqlString = SqlString & StringTable.Lookup(1073044) & RptFrom & StringTable.Lookup(1066566)
                        SqlString = SqlString & StringTable.Lookup(1073238) & RptTo & StringTable.Lookup(3629937)

                    ' This report has a single half, with the range split between lookups
                    ' 1081056/970527 and 1081242/970722.
                    Case StringTable.Lookup(3629972)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3628894)
                        SqlString &= StringTable.Lookup(3594102)
                        SqlString &= StringTable.Lookup(3630035)
                        SqlString &= StringTable.Lookup(1082346)
                        SqlString &= StringTable.Lookup(1073627)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(3630183)
                        SqlString &= StringTable.Lookup(3630363)
                        SqlString = SqlString & StringTable.Lookup(1081056) & RptFrom & StringTable.Lookup(970527)
                        SqlString = SqlString & StringTable.Lookup(1081242) & RptTo & StringTable.Lookup(970722)

                    ' Both halves use the same range statements (3630908/1059964 and
                    ' 3631054/3623873) and end with 1878549.
                    Case StringTable.Lookup(1880133)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3630541)
                        SqlString &= StringTable.Lookup(3624428)
                        SqlString &= StringTable.Lookup(3630683)
                        SqlString &= StringTable.Lookup(1060104)
                        SqlString &= StringTable.Lookup(3630841)
                        SqlString &= StringTable.Lookup(1052733)
                        SqlString = SqlString & StringTable.Lookup(3630908) & RptFrom & StringTable.Lookup(1059964)
                        SqlString = SqlString & StringTable.Lookup(3631054) & RptTo & StringTable.Lookup(3623873)
                        SqlString &= StringTable.Lookup(1878549)
                        HSqlString &= StringTable.Lookup(3593762)
                        HSqlString &= StringTable.Lookup(3617616)
                        HSqlString &= StringTable.Lookup(3631198)
                        HSqlString &= StringTable.Lookup(3624428)
                        HSqlString &= StringTable.Lookup(1060104)
                        HSqlString &= StringTable.Lookup(3630841)
                        HSqlString &= StringTable.Lookup(1045943)
                        HSqlString = HSqlString & StringTable.Lookup(3630908) & RptFrom & StringTable.Lookup(1059964)
                        HSqlString = HSqlString & StringTable.Lookup(3631054) & RptTo & StringTable.Lookup(3623873)
                        HSqlString &= StringTable.Lookup(1878549)

                    ' Same layout as the previous report, using the 3631676 and 3631824 range
                    ' lookups in both halves.
                    Case StringTable.Lookup(1880158)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3631303)
                        SqlString &= StringTable.Lookup(3631449)
                        SqlString &= StringTable.Lookup(3630683)
                        SqlString &= StringTable.Lookup(1060104)
                        SqlString &= StringTable.Lookup(3631609)
                        SqlString &= StringTable.Lookup(1052733)
                        SqlString = SqlString & StringTable.Lookup(3631676) & RptFrom & StringTable.Lookup(1059964)
                        SqlString = SqlString & StringTable.Lookup(3631824) & RptTo & StringTable.Lookup(3623873)
                        SqlString &= StringTable.Lookup(1878549)
                        HSqlString &= StringTable.Lookup(3593762)
                        HSqlString &= StringTable.Lookup(3617616)
                        HSqlString &= StringTable.Lookup(3631970)
                        HSqlString &= StringTable.Lookup(3631449)
                        HSqlString &= StringTable.Lookup(1060104)
                        HSqlString &= StringTable.Lookup(3631609)
                        HSqlString &= StringTable.Lookup(1045943)
                        HSqlString = HSqlString & StringTable.Lookup(3631676) & RptFrom & StringTable.Lookup(1059964)
                        HSqlString = HSqlString & StringTable.Lookup(3631824) & RptTo & StringTable.Lookup(3623873)
                        HSqlString &= StringTable.Lookup(1878549)

                    ' Both halves carry the range through lookups 3632916/970527 and
                    ' 3633100/970722.
                    Case StringTable.Lookup(1872017)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3632079)
                        SqlString &= StringTable.Lookup(3632289)
                        SqlString &= StringTable.Lookup(3632451)
                        SqlString &= StringTable.Lookup(3632625)
                        SqlString &= StringTable.Lookup(1060104)
                        SqlString &= StringTable.Lookup(3632789)
                        SqlString &= StringTable.Lookup(1052733)
                        SqlString = SqlString & StringTable.Lookup(3632916) & RptFrom & StringTable.Lookup(970527)
                        SqlString = SqlString & StringTable.Lookup(3633100) & RptTo & StringTable.Lookup(970722)
                        SqlString &= StringTable.Lookup(1878549)
                        HSqlString &= StringTable.Lookup(3593762)
                        HSqlString &= StringTable.Lookup(3617616)
                        HSqlString &= StringTable.Lookup(3633282)
                        HSqlString &= StringTable.Lookup(3632289)
                        HSqlString &= StringTable.Lookup(3632625)
                        HSqlString &= StringTable.Lookup(1060104)
                        HSqlString &= StringTable.Lookup(3632789)
                        HSqlString &= StringTable.Lookup(1045943)
                        HSqlString = HSqlString & StringTable.Lookup(3632916) & RptFrom & StringTable.Lookup(970527)
                        HSqlString = HSqlString & StringTable.Lookup(3633100) & RptTo & StringTable.Lookup(970722)
                        HSqlString &= StringTable.Lookup(1878549)

                    ' This report has a single half, and HSqlString stays empty.
                    Case StringTable.Lookup(1872056)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3633454)
                        SqlString &= StringTable.Lookup(3633684)
                        SqlString &= StringTable.Lookup(3633809)
                        SqlString &= StringTable.Lookup(3633967)
                        SqlString &= StringTable.Lookup(3634129)
                        SqlString &= StringTable.Lookup(1060104)
                        SqlString &= StringTable.Lookup(3608260)
                        SqlString &= StringTable.Lookup(3608195)
                        SqlString &= StringTable.Lookup(3634291)
                        SqlString = SqlString & StringTable.Lookup(3634370) & RptFrom & StringTable.Lookup(970527)
                        SqlString = SqlString & StringTable.Lookup(3634550) & RptTo & StringTable.Lookup(970722)

                    ' This report is first-half only, with a range between lookups 3634923,
                    ' 3635113 and 1873566.
                    Case StringTable.Lookup(3634728)
                        HSqlString = ""
                        SqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3599301)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3634773)
                        SqlString &= StringTable.Lookup(3593483)
                        SqlString &= StringTable.Lookup(3593610)
                        SqlString &= StringTable.Lookup(2635843)
                        SqlString &= StringTable.Lookup(1086977)
                        SqlString &= StringTable.Lookup(1043266)
                        SqlString &= StringTable.Lookup(1053306)
                        SqlString = SqlString & StringTable.Lookup(3634923) & RptFrom & StringTable.Lookup(3635113) & RptTo & StringTable.Lookup(1873566)

                    ' SqlString starts empty and the first &= works as an assignment. It opens
                    ' with lookup 3635366, not the 3599301 used by most reports.
                    Case StringTable.Lookup(3635331)
                        HSqlString = ""
                        GSqlString = ""
                        SqlString = ""
                        SqlString &= StringTable.Lookup(3635366)
                        SqlString &= StringTable.Lookup(3617616)
                        SqlString &= StringTable.Lookup(3635688)
                        SqlString &= StringTable.Lookup(975284)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(1088556)
                        SqlString &= StringTable.Lookup(1070335)
                        SqlString &= StringTable.Lookup(1053306)
                        SqlString = SqlString & StringTable.Lookup(3635838) & RptFrom & StringTable.Lookup(3636040) & RptTo & StringTable.Lookup(1873566)

                    ' SqlString is assigned directly, so the earlier default is replaced even
                    ' though it was not cleared.
                    Case StringTable.Lookup(3636270)
                        HSqlString = ""
                        HSqlString = ""
                        GSqlString = ""
                        SqlString = StringTable.Lookup(3636315)
                        SqlString &= StringTable.Lookup(3592963)
                        SqlString &= StringTable.Lookup(3636765)
                        SqlString &= StringTable.Lookup(3593483)
                        SqlString &= StringTable.Lookup(3593610)
                        SqlString &= StringTable.Lookup(3636913)
                        SqlString &= StringTable.Lookup(1089981)
                        SqlString &= StringTable.Lookup(1043266)
                        SqlString &= StringTable.Lookup(1053306)
                        SqlString = SqlString & StringTable.Lookup(3637065) & RptFrom & StringTable.Lookup(3637249) & RptTo & StringTable.Lookup(1873566)

                    ' Built the same way as the 3635331 report, with its own fragments and range
                    ' lookups.
                    Case StringTable.Lookup(3637461)
                        HSqlString = ""
                        GSqlString = ""
                        SqlString = ""
                        SqlString &= StringTable.Lookup(3635366)
                        SqlString &= StringTable.Lookup(3617616)
                        SqlString &= StringTable.Lookup(3637500)
                        SqlString &= StringTable.Lookup(975284)
                        SqlString &= StringTable.Lookup(3596268)
                        SqlString &= StringTable.Lookup(1092275)
                        SqlString &= StringTable.Lookup(3637650)
                        SqlString &= StringTable.Lookup(1053306)
                        SqlString = SqlString & StringTable.Lookup(3637737) & RptFrom & StringTable.Lookup(3637939) & RptTo & StringTable.Lookup(1873566)

                    ' Two report values share this case. The fragments are identical and only the
                    ' GSqlString tail differs, chosen by testing RptGridCase again. GSqlString is
                    ' still empty from its declaration, so &= sets it.
                    Case StringTable.Lookup(3638169), StringTable.Lookup(3638190)
                        HSqlString = ""
                        SqlString = ""
                        SqlString = StringTable.Lookup(3638231)
                        SqlString &= StringTable.Lookup(3638585)
                        SqlString &= StringTable.Lookup(3638857)
                        SqlString &= StringTable.Lookup(3638970)
                        SqlString &= StringTable.Lookup(3639126)
                        SqlString &= StringTable.Lookup(3639280)
                        SqlString = SqlString & StringTable.Lookup(3639420) & RptFrom & StringTable.Lookup(3639598) & RptTo & StringTable.Lookup(1873566)
                        ' Only one of these two tests can match, because the case is entered only
                        ' for these two values.
                        If RptGridCase = StringTable.Lookup(3638169) Then
                            GSqlString &= StringTable.Lookup(3639804)
                        ElseIf RptGridCase = StringTable.Lookup(3638190) Then
                            GSqlString &= StringTable.Lookup(995981)
                        End If
                End Select
                ' ProcCommFilter runs with the original event arguments before the final join, and
                ' OtherFilter is read only after it returns.
                ProcCommFilter(sender, e)
                ' First-half order: report fragments, report condition, then the filter lists in
                ' tab order, then OtherFilter. An empty list adds nothing. Example: with only a
                ' branch filter set, this appends GSqlString, BranchList and OtherFilter.
                SqlString = SqlString & GSqlString & AcList & ZonList & RegList & BranchList & ClientList & FirmList & OtherFilter
                ' Every report except 1871615 and 1871452 gets a second half: HSqlString followed
                ' by GSqlString, AcList, BranchList, ClientList and OtherFilter. ZonList, RegList
                ' and FirmList apply only to the first half.
                If Not RptGridCase = StringTable.Lookup(1871615) And Not RptGridCase = StringTable.Lookup(1871452) Then
                    SqlString = SqlString & HSqlString & GSqlString & AcList & BranchList & ClientList & OtherFilter
                End If


                ' When TRAN_TYP equals lookup 38015, the query is tagged with a random number and
                ' sent encrypted.
                If TRAN_TYP = StringTable.Lookup(38015) Then

                    ' Four bytes from the cryptographic generator are enough to fill one UInt32.
                    Dim RandomBytes(3) As Byte
                    Using Rng As System.Security.Cryptography.RandomNumberGenerator = System.Security.Cryptography.RandomNumberGenerator.Create()
                        Rng.GetBytes(RandomBytes)
                    End Using
                    ' Shifting right by 8 keeps the top 24 bits (0 to 16777215), and dividing by
                    ' 16777216 (2^24) gives a fraction in [0, 1) that a Single holds exactly.
                    ' Example: 2147483648 becomes 8388608, and 8388608 / 16777216 = 0.5, stored as
                    ' "0.5". CStr uses the current culture's decimal separator, and very small
                    ' values come out in exponent form.
                    UserCheck = CStr(CSng((BitConverter.ToUInt32(RandomBytes, 0) >> 8) / 16777216.0))
                    ' UserCheck is not declared in this method, so the value appended here stays
                    ' available after the handler returns.
                    SqlString = SqlString & StringTable.Lookup(38018) & UserCheck
                    ' The plain query, tag included, is logged before encryption, and the
                    ' encrypted text is logged after it.
                    Logger.WriteLog(LogCategory.Normal, StringTable.Lookup(38023) & SqlString)

                    ' From here on SqlString holds whatever EncryptSql returns, and the fetch
                    ' receives TRAN_TYP along with it.
                    SqlString = CommonCryptoEngine.EncryptSql(SqlString, StringTable.Lookup(38056))
                    Logger.WriteLog(LogCategory.Normal, StringTable.Lookup(38089) & SqlString)

                End If

                ' dtList is not local. The new table is replaced by the fetch result on the next
                ' line.
                dtList = New DataTable
                ' FetchStatus is checked after the call to learn the outcome. Only the first
                ' element of mindyear is passed.
                dtList = oDBEngine.FetchDatawithArr(SqlString, comval, dbname, mindyear(0), FetchStatus, TRAN_TYP)
                ' Success means FetchStatus starts with OK, compared without regard to case. A
                ' FetchStatus shorter than two characters makes Substring throw, which goes to the
                ' Catch.
                If FetchStatus.Substring(0, 2) <> "OK" Then

                    ' The message shown is FetchStatus from its fourth character on. A dialog with
                    ' only an OK button returns OK, so the inner branch is the usual path. Both
                    ' paths drop dtList and leave without touching grConList, which keeps its
                    ' previous rows.
                    Select Case XtraMessageBox.Show(Me, FetchStatus.Substring(3), "Messanger", MessageBoxButtons.OK)
                        Case Windows.Forms.DialogResult.OK
                            dtList = Nothing
                            Exit Sub
                    End Select
                    ' This is reached only if the dialog returns something other than OK, and the
                    ' outcome is the same.
                    dtList = Nothing
                    Exit Sub
                End If
                grConList.DataSource = dtList.DefaultView
                ' An empty result still replaces the grid contents, and lblstatus, hidden at the
                ' start, is shown with lookup 3639901.
                If Not dtList.Rows.Count > 0 Then
                    lblstatus.Text = StringTable.Lookup(3639901)
                    lblstatus.Visible = True
                End If
            End If
        Catch ex As Exception
            ' Any exception from list building, query assembly, encryption or the fetch goes to
            ' RepalceErrMsgBox with this control as owner. Lists rebuilt before the failure keep
            ' their new values.
            RepalceErrMsgBox(ex, Me)
        End Try
    End Sub

End Class
