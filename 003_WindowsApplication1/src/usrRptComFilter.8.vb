' Fills the filter tabs of this report filter control, one tab per call, and each tab is a grid
' with a "Main Filter" tick column. For indexes 0 to 5 it builds an Oracle-style SQL string for
' the current company, adds jurisdiction and process-type rules, and runs it through a
' TORVEDOR.clsDwf object. It then binds the returned table's DefaultView to the tab's grid and
' locks every column except the tick box. Index 6 instead binds an empty in-memory search table.
' Index -1 loads tab 0 and then display_rate. A grid that already holds enough rows is not queried
' again, and the shared wait form is shown for the call and hidden in Finally. Option Compare Text
' makes every string comparison in this file case-insensitive, including the Select Case tests on
' cmbProcessType and the "00" result-code check.
Option Compare Text

Imports System.Data.OleDb
Imports TORVEDOR
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Menu
Imports DevExpress.XtraCharts
Imports DevExpress.XtraReports.UI


Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService.Common
Imports System.ServiceModel

Partial Public Class usrRptComFilter
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' pnSelectedIndex picks the tab to load (0 account types, 1 zones, 2 areas, 3 branches, 4
    ''' clients, 5 sales channels, 6 search). The default of -1 loads tab 0 and the rate display,
    ''' and matches no case below.
    ''' </summary>
    Public Sub display_scr(Optional ByVal pnSelectedIndex As Integer = -1)
        ' One shared check editor is attached to the "Main Filter" column of every grid this call
        ' builds. Checked and unchecked are Decimal 1 and 0, so a row counts as ticked when its
        ' cell equals 1, which is the constant each query selects, so every row starts ticked.
        Dim chkCol As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        chkCol.ValueChecked = CDec(1)
        chkCol.ValueUnchecked = CDec(0)
        chkCol.ValueGrayed = CDec(0)
        ' A null Main Filter cell is shown grayed, and grayed also stores Decimal 0, so toggling a
        ' grayed cell writes a plain 0 or 1.
        chkCol.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Grayed

        Dim lsSql As String
        ' Only one case runs per call, so this starts empty for whichever tab is loaded and is
        ' filled only by that tab's AddWhereClauseWithJurisdiction call.
        Dim lsSqlJurisdiction As String = ""
        Dim lsSqlLstBy As String = ""
        Dim loTmp As New DataTable
        Try
            ' Returns before anything is shown if either id is blank. An Exit Sub inside this Try
            ' still runs the Finally block, so the wait form is always hidden on the way out.
            If msCOM_ID.Trim = "" Then Exit Sub
            If Trim(msUserId) = "" Then Exit Sub

            pcResultData = goResultMsg.GetResultMsg("00013")

            ' The tab images and the account-type tab width are reset on every call, including the
            ' nested call made for index -1.
            TabAcType.Image = Nothing
            TabBranch.Image = Nothing
            TabClient.Image = Nothing
            TabOther.Image = Nothing
            TabAcType.Width = 210

            Me.lblstatus.Text = ""
            Me.lblstatus.Visible = False

            ' For these level types the flag makes the zone and area tabs (cases 1 and 2) clear
            ' their grids and skip their queries. The flag is only ever set to True in this
            ' method.
            Select Case pcLevelType
                Case "00910", "00909", gcCODE_LEVEL_FUND_HOUSE, "00937", gcCODE_LEVEL_FUND_ASSET_CLASS
                    '從另一項處理
                    bIsPerformanceAsset = True
            End Select

            ' The wait form stays up while the query runs. SetLoadingMsg in each case changes its
            ' text.
            WaitForm.Instance.Visible = True

            ' With -1 the method calls itself for tab 0 and then runs display_rate. The nested
            ' call's Finally has already hidden the wait form, so display_rate runs without it.
            ' Afterwards the Select below finds no case for -1 and does nothing.
            If pnSelectedIndex = -1 Then
                display_scr(0)
                Me.display_rate(chkCol)
            End If

            ' Each case first checks whether its grid is already loaded. It exits early only if
            ' the bound DataView has more rows than the threshold, so a grid left empty or nearly
            ' empty is queried again on the next visit.
            Select Case pnSelectedIndex
                Case 0
                    ' Account types reload unless more than one row is bound. With 1 row the query
                    ' runs again; with 2 or more it exits.
                    If Me.grConAccType.DataSource IsNot Nothing Then
                        If CType(Me.grConAccType.DataSource, DataView).Count > 1 Then Exit Sub
                    End If


                    WaitForm.Instance.SetLoadingMsg = Space(2) & goResultMsg.GetResultMsg("00298")

                    ' Column aliases in double quotes become the grid column names that are looked
                    ' up by text further down. The constant 1 gives every row a ticked "Main
                    ' Filter".
                    lsSql = Space(5) & "Select a.ACF07 ""Account No."" , "
                    lsSql = lsSql & " a.ACF10 ""Capital"", "

                    ' The same process-type test picks the select list, the FROM list and the
                    ' WHERE clause. Only "REPORT" and "00816" join MACCTBASE for the account type;
                    ' other values select a blank instead, so the column still exists for the grid
                    ' setup below.
                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " b.ACB03 ""Account Type"", 1 ""Main Filter"" "
                        Case Else
                            lsSql = lsSql & " ' ' ""Account Type"", 1 ""Main Filter"" "
                    End Select

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " From MACCT01 a, MACCTBASE b"
                        Case Else
                            lsSql = lsSql & " From MACCT01 a"
                    End Select

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            ' The company code is inlined with each single quote doubled, so a
                            ' code such as O'B becomes 'O''B' in the SQL text.
                            lsSql = lsSql & " Where a.ACCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                            lsSql = lsSql & " and a.ACF11 = '01'"
                            ' The (+) marks an Oracle outer join, so an account with no matching
                            ' MACCTBASE row is still listed, with a null Account Type.
                            lsSql = lsSql & " and b.ACB02(+) = a.ACF12"

                        Case Else
                            lsSql = lsSql & " Where a.ACCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"

                    End Select

                    ' NVL turns a null ACF09 into a space, so accounts with no ACF09 are kept and
                    ' only rows with exactly 'E5' are dropped.
                    If bEnterFeeDetail = True Then
                        lsSql = lsSql & " and nvl(a.ACF09,' ') <> 'E5'"
                    End If

                    ' The extra "01" argument goes with the ACF11 = '01' filter. Whatever
                    ' jurisdiction text comes back is ANDed onto the WHERE clause before ORDER BY
                    ' is added.
                    Call AddWhereClauseWithJurisdiction(gcJurisd_IsAccType, lsSql, lsSqlJurisdiction, gcCompanyCode, "01")

                    If lsSqlJurisdiction <> "" Then
                        lsSql = lsSql & " And " & lsSqlJurisdiction
                    End If

                    ' Rows are sorted by capital first, then by account number.
                    lsSql = lsSql & " Order by a.ACF10,a.ACF07"

                    pcvDtaView = Nothing

                    moDwf = New TORVEDOR.clsDwf

                    ' The value that is logged and then passed to GetDataTable is the one returned
                    ' by EncryptSql, not the plain text built above.
                    lsSql = DatabaseAccess.EncryptSql(lsSql, CCMLogger, False)
                    Logger.WriteLog(LogCategory.Debug, lsSql)

                    ' GetDataTable writes its status into pcResultMsg, and that status is checked
                    ' before the table is used.
                    Dim loDwnData As DataTable = moDwf.GetDataTable(lsSql, gsCompanyCode, gsUserName, 16, 16, glXChg, pcResultMsg)

                    ' The first two characters are the status code, and "00" means success. On any
                    ' other code the text from index 3 on is shown under a caption chosen by the
                    ' code. For "01 x" the caption comes from GetCaption("01") and the body is
                    ' "x". A status shorter than two characters throws here and is handled by the
                    ' Catch block.
                    If pcResultMsg.Substring(0, 2) <> "00" Then

                        DevExpress.XtraEditors.XtraMessageBox.Show(Me, pcResultMsg.Substring(3), GetCaption(pcResultMsg.Substring(0, 2)), MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    ' Binding the DefaultView is what the row-count guard above casts back to
                    ' DataView on the next call.
                    Me.grConAccType.DataSource = loDwnData.DefaultView

                    loDwnData = Nothing
                    moDwf = Nothing

                    ' Auto width is off so the fixed widths set below apply. Column moving is
                    ' locked because widths are later set by position.
                    Me.grVwAccType.OptionsView.ColumnAutoWidth = False
                    Me.grVwAccType.OptionsView.ShowGroupPanel = False
                    Me.grVwAccType.OptionsMenu.EnableColumnMenu = False
                    Me.grVwAccType.OptionsCustomization.AllowColumnMoving = False
                    Me.grVwAccType.OptionsView.ShowAutoFilterRow = True
                    Me.grVwAccType.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
                    Me.grVwAccType.Columns("Account Type").OptionsColumn.AllowEdit = False
                    Me.grVwAccType.Columns("Account No.").OptionsColumn.AllowEdit = False
                    ' Only the tick column is editable; every data column is set read-only by
                    ' name.
                    Me.grVwAccType.Columns("Main Filter").ColumnEdit = chkCol
                    Me.grVwAccType.Columns("Main Filter").OptionsColumn.AllowEdit = True
                    ' Widths go by position in the select list: Account No., Capital, Account
                    ' Type. Main Filter, at index 3, keeps its default width.
                    Me.grVwAccType.Columns(0).Width = 70
                    Me.grVwAccType.Columns(1).Width = 150
                    Me.grVwAccType.Columns(2).Width = 388

                Case 1
                    ' For the level types flagged above the zone grid is emptied and no query
                    ' runs.
                    If Me.bIsPerformanceAsset = True Then
                        Me.grConZone.DataSource = Nothing
                        Exit Sub
                    End If

                    ' Zones reload unless more than two rows are bound. With 2 rows the query runs
                    ' again; with 3 it exits.
                    If Me.grConZone.DataSource IsNot Nothing Then
                        If CType(Me.grConZone.DataSource, DataView).Count > 2 Then Exit Sub
                    End If

                    WaitForm.Instance.SetLoadingMsg = Space(2) & GetResultMsg("00300")

                    lsSql = ""

                    ' Both process-type branches below produce the same FROM and WHERE text for
                    ' zones, as they do in cases 2 to 5.
                    lsSql = lsSql & Space(5) & "Select ZNF02 ""Zone Code"", ZNF03 ""Zone Name"""
                    lsSql = lsSql & ", 1 ""Main Filter"""

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " from MZONE01 a"
                        Case Else
                            lsSql = lsSql & " From MZONE01 a"
                    End Select

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " Where a.ZNCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                        Case Else
                            lsSql = lsSql & " Where a.ZNCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                    End Select

                    ' Zones pass no extra argument to the jurisdiction helper, unlike account
                    ' types.
                    Call AddWhereClauseWithJurisdiction(gcJurisd_IsZone, lsSql, lsSqlJurisdiction, gcCompanyCode)

                    If lsSqlJurisdiction <> "" Then
                        lsSql = lsSql & " And " & lsSqlJurisdiction
                    End If

                    lsSql = lsSql & " Order by ZNF02"

                    pcvDtaView = Nothing

                    moDwf = New TORVEDOR.clsDwf

                    lsSql = DatabaseAccess.EncryptSql(lsSql, CCMLogger, False)
                    Logger.WriteLog(LogCategory.Debug, lsSql)

                    Dim loDwnData As DataTable = moDwf.GetDataTable(lsSql, gsCompanyCode, gsUserName, 16, 16, glXChg, pcResultMsg)

                    If pcResultMsg.Substring(0, 2) <> "00" Then

                        DevExpress.XtraEditors.XtraMessageBox.Show(Me, pcResultMsg.Substring(3), GetCaption(pcResultMsg.Substring(0, 2)), MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Me.grConZone.DataSource = loDwnData.DefaultView

                    loDwnData = Nothing
                    moDwf = Nothing

                    Me.grvwZone.OptionsView.ColumnAutoWidth = False
                    Me.grvwZone.OptionsView.ShowGroupPanel = False
                    Me.grvwZone.OptionsMenu.EnableColumnMenu = False
                    Me.grvwZone.OptionsCustomization.AllowColumnMoving = False
                    Me.grvwZone.OptionsView.ShowAutoFilterRow = True
                    Me.grvwZone.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
                    Me.grvwZone.Columns("Zone Code").OptionsColumn.AllowEdit = False
                    Me.grvwZone.Columns("Zone Name").OptionsColumn.AllowEdit = False
                    Me.grvwZone.Columns("Main Filter").ColumnEdit = chkCol
                    Me.grvwZone.Columns("Main Filter").OptionsColumn.AllowEdit = True

                    ' The third width here falls on Main Filter, because the zone select list has
                    ' only two data columns.
                    Me.grvwZone.Columns(0).Width = 70
                    Me.grvwZone.Columns(1).Width = 200
                    Me.grvwZone.Columns(2).Width = 338

                Case 2
                    ' For the flagged level types the area grid is emptied and no query runs.
                    If Me.bIsPerformanceAsset = True Then
                        Me.grConRegion.DataSource = Nothing
                        Exit Sub
                    End If
                    If Me.grConRegion.DataSource IsNot Nothing Then
                        If CType(Me.grConRegion.DataSource, DataView).Count > 2 Then Exit Sub
                    End If

                    WaitForm.Instance.SetLoadingMsg = Space(2) & GetResultMsg("00303")

                    lsSql = ""


                    ' Area rows carry their zone code, so the area grid can be read against the
                    ' zone tab.
                    lsSql = lsSql & Space(5) & "Select ARF02 ""Area Code"", "
                    lsSql = lsSql & "ARF03 ""Area Name"", "
                    lsSql = lsSql & "ARF04 ""Zone Code"","
                    lsSql = lsSql & " 1 ""Main Filter"""

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " from MAREA01 a"
                        Case Else
                            lsSql = lsSql & " From MAREA01 a"
                    End Select

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " Where a.ARCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                        Case Else
                            lsSql = lsSql & " Where a.ARCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                    End Select

                    ' In enquiry mode areas marked deleted are hidden. NVL treats a null ARFSTATUS
                    ' as active, so those rows stay.
                    If Me.bEnterEnquiry = True Then
                        lsSql = lsSql & " AND NVL(ARFSTATUS,'" & gcRecordStatusActive & "')<>'" & gcRecordStatusDeleted & "' "
                    End If

                    Call AddWhereClauseWithJurisdiction(gcJurisd_IsArea, lsSql, lsSqlJurisdiction, gcCompanyCode)

                    If lsSqlJurisdiction <> "" Then
                        lsSql = lsSql & " And " & lsSqlJurisdiction
                    End If

                    lsSql = lsSql & " Order by ARF02"

                    pcvDtaView = Nothing

                    moDwf = New TORVEDOR.clsDwf

                    lsSql = DatabaseAccess.EncryptSql(lsSql, CCMLogger, False)
                    Logger.WriteLog(LogCategory.Debug, lsSql)

                    Dim loDwnData As DataTable = moDwf.GetDataTable(lsSql, gsCompanyCode, gsUserName, 16, 16, glXChg, pcResultMsg)

                    If pcResultMsg.Substring(0, 2) <> "00" Then

                        DevExpress.XtraEditors.XtraMessageBox.Show(Me, pcResultMsg.Substring(3), GetCaption(pcResultMsg.Substring(0, 2)), MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Me.grConRegion.DataSource = loDwnData.DefaultView

                    loDwnData = Nothing
                    moDwf = Nothing

                    Me.grvwRegion.OptionsView.ColumnAutoWidth = False
                    Me.grvwRegion.OptionsView.ShowGroupPanel = False
                    Me.grvwRegion.OptionsMenu.EnableColumnMenu = False
                    Me.grvwRegion.OptionsCustomization.AllowColumnMoving = False
                    Me.grvwRegion.OptionsView.ShowAutoFilterRow = True
                    Me.grvwRegion.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
                    Me.grvwRegion.Columns("Area Code").OptionsColumn.AllowEdit = False
                    Me.grvwRegion.Columns("Area Name").OptionsColumn.AllowEdit = False
                    Me.grvwRegion.Columns("Zone Code").OptionsColumn.AllowEdit = False
                    Me.grvwRegion.Columns("Main Filter").ColumnEdit = chkCol
                    Me.grvwRegion.Columns("Main Filter").OptionsColumn.AllowEdit = True
                    ' Four widths cover all four columns, Main Filter included.
                    Me.grvwRegion.Columns(0).Width = 70
                    Me.grvwRegion.Columns(1).Width = 150
                    Me.grvwRegion.Columns(2).Width = 240
                    Me.grvwRegion.Columns(3).Width = 148

                Case 3
                    ' Branches are not affected by the performance-asset flag and reload unless
                    ' more than two rows are bound.
                    If Me.grConBranch.DataSource IsNot Nothing Then
                        If CType(Me.grConBranch.DataSource, DataView).Count > 2 Then Exit Sub
                    End If

                    WaitForm.Instance.SetLoadingMsg = Space(2) & GetResultMsg("00304")

                    lsSql = ""

                    ' Branch rows carry both area and zone codes as read-only columns.
                    lsSql = lsSql & " Select BHF02 ""Branch Code"", BHF03 ""Branch Name"", "
                    lsSql = lsSql & "ARF02 ""Area Code"", "
                    lsSql = lsSql & "ZNF02 ""Zone Code"","
                    lsSql = lsSql & " 1 ""Main Filter"""

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " from MBRANCH01 a"
                        Case Else
                            lsSql = lsSql & " From MBRANCH01 a"
                    End Select

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " Where a.BHCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                        Case Else
                            lsSql = lsSql & " Where a.BHCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                    End Select

                    ' In enquiry mode branches marked deleted are hidden, and a null BHFSTATUS
                    ' counts as active, as for areas.
                    If Me.bEnterEnquiry = True Then
                        lsSql = lsSql & " AND NVL(BHFSTATUS,'" & gcRecordStatusActive & "')<>'" & gcRecordStatusDeleted & "' "
                    End If

                    Call AddWhereClauseWithJurisdiction(gcJurisd_IsBranch, lsSql, lsSqlJurisdiction, gcCompanyCode)

                    If lsSqlJurisdiction <> "" Then
                        lsSql = lsSql & " And " & lsSqlJurisdiction
                    End If

                    Select Case cmbProcessType.EditValue
                        Case "REPORT"
                            lsSql = lsSql & " Order by BHF02"
                        Case Else
                            lsSql = lsSql & " Order by BHF02"
                    End Select

                    pcvDtaView = Nothing

                    moDwf = New TORVEDOR.clsDwf

                    lsSql = DatabaseAccess.EncryptSql(lsSql, CCMLogger, False)
                    Logger.WriteLog(LogCategory.Debug, lsSql)

                    Dim loDwnData As DataTable = moDwf.GetDataTable(lsSql, gsCompanyCode, gsUserName, 16, 16, glXChg, pcResultMsg)

                    If pcResultMsg.Substring(0, 2) <> "00" Then

                        DevExpress.XtraEditors.XtraMessageBox.Show(Me, pcResultMsg.Substring(3), GetCaption(pcResultMsg.Substring(0, 2)), MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Me.grConBranch.DataSource = loDwnData.DefaultView

                    loDwnData = Nothing
                    moDwf = Nothing

                    Me.grVwBranch.OptionsView.ColumnAutoWidth = False
                    Me.grVwBranch.OptionsView.ShowGroupPanel = False
                    Me.grVwBranch.OptionsMenu.EnableColumnMenu = False
                    Me.grVwBranch.OptionsCustomization.AllowColumnMoving = False
                    Me.grVwBranch.OptionsView.ShowAutoFilterRow = True
                    Me.grVwBranch.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
                    Me.grVwBranch.Columns("Branch Code").OptionsColumn.AllowEdit = False
                    Me.grVwBranch.Columns("Branch Name").OptionsColumn.AllowEdit = False
                    Me.grVwBranch.Columns("Area Code").OptionsColumn.AllowEdit = False
                    Me.grVwBranch.Columns("Zone Code").OptionsColumn.AllowEdit = False
                    Me.grVwBranch.Columns("Main Filter").ColumnEdit = chkCol
                    Me.grVwBranch.Columns("Main Filter").OptionsColumn.AllowEdit = True
                    ' Five widths cover all five columns, with Main Filter last at index 4.
                    Me.grVwBranch.Columns(0).Width = 70
                    Me.grVwBranch.Columns(1).Width = 172
                    Me.grVwBranch.Columns(2).Width = 122
                    Me.grVwBranch.Columns(3).Width = 122
                    Me.grVwBranch.Columns(4).Width = 122

                Case 4
                    ' Clients reload unless more than two rows are bound. When the guard exits,
                    ' the follow-up calls at the end of this case are skipped too.
                    If Me.grConClient.DataSource IsNot Nothing Then
                        If CType(Me.grConClient.DataSource, DataView).Count > 2 Then Exit Sub
                    End If

                    WaitForm.Instance.SetLoadingMsg = Space(2) & GetResultMsg("00305")

                    Dim lsFirmFilter As String = ""
                    Dim lsAuAgentFilter As String = ""

                    lsSql = ""
                    lsSql = lsSql & Space(5) & "Select CLF01 ""Client No."", "
                    lsSql = lsSql & "CLF02 ""Client Name"", "
                    ' The third column's alias is the localized text for "00569", and the grid
                    ' later looks the column up by that same text.
                    If GetLocalResultMsg("00569") = "Cellphone" Then
                        lsSql = lsSql & Space(5) & "CLF09 """ & GetLocalResultMsg("00569") & ""","
                    Else
                        lsSql = lsSql & Space(5) & "CLF09 """ & GetLocalResultMsg("00569") & ""","
                    End If
                    ' Email Address joins CLF12 and CLF13 with one space between them using
                    ' Oracle's || operator.
                    lsSql = lsSql & "CLF12 || ' ' ||CLF13 ""Email Address"", "
                    lsSql = lsSql & "CLF67 ""Broker Code"", "
                    lsSql = lsSql & " 1 ""Main Filter"""

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " From MCLIENT01 a"
                        Case Else
                            lsSql = lsSql & " From MCLIENT01 a"
                    End Select

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " Where a.CLCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                        Case Else
                            lsSql = lsSql & " Where a.CLCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                    End Select

                    ' The level type narrows clients to the value in cmbParam_1. Any other level
                    ' type adds no narrowing beyond company and jurisdiction.
                    Select Case cmbLevelType.Text.Trim
                        Case "00827" 'Firm
                            ' Firm level keeps clients whose CLF107 equals the chosen value.
                            lsFirmFilter = lsFirmFilter & " and a.CLF107 ='" & Replace(CStr(Me.cmbParam_1.EditValue), "'", "''") & "'"
                            lsFirmFilter = lsFirmFilter & " and a.CLCOMPANY='" & Replace(gsCompanyCode, "'", "''") & "'"

                            lsSql = lsSql & lsFirmFilter

                        Case "00068" 'Dealer, Subdealer
                            ' Dealer level keeps clients whose broker code (CLF67) is the client
                            ' number of any client in the same company whose CLF107 equals the
                            ' chosen value.
                            lsFirmFilter = " and a.CLF67 IN (select CLF01 from MCLIENT01"
                            lsFirmFilter = lsFirmFilter & " where CLF107 ='" & Replace(CStr(Me.cmbParam_1.EditValue), "'", "''") & "'"
                            lsFirmFilter = lsFirmFilter & " and CLCOMPANY='" & Replace(gsCompanyCode, "'", "''") & "')"

                            lsSql = lsSql & lsFirmFilter

                        Case "00080" 'Account Executive
                            ' Account Executive level keeps clients whose CLF140 equals the chosen
                            ' value. The parentheses group that test with the company check.
                            lsFirmFilter = " And ( a.CLF140 ='" & Replace(CStr(Me.cmbParam_1.EditValue), "'", "''") & "'"
                            lsFirmFilter = lsFirmFilter & " And a.CLCOMPANY='" & Replace(gsCompanyCode, "'", "''") & "'"
                            lsFirmFilter = lsFirmFilter & " ) "

                            lsSql = lsSql & lsFirmFilter

                        Case Else

                    End Select

                    ' In enquiry mode clients with CLF08 'D' are dropped, and a null CLF08 is kept
                    ' through NVL.
                    If Me.bEnterEnquiry = True Then
                        lsSql = lsSql & " and NVL(a.CLF08,' ') <> 'D'"
                    End If

                    Call AddWhereClauseWithJurisdiction(gcJurisd_IsClientNo, lsSql, lsSqlJurisdiction, gcCompanyCode)

                    ' The CLFSTATUS test is added only when the jurisdiction helper returned
                    ' nothing. Because it has no NVL, a row with a null CLFSTATUS fails the <>
                    ' test and is left out as well.
                    If lsSqlJurisdiction = "" Then
                        lsSql = lsSql & " and a.CLFSTATUS  <> 'D' "
                    End If


                    If lsSqlJurisdiction <> "" Then
                        lsSql = lsSql & " And " & lsSqlJurisdiction
                    End If

                    ' All filter values were already copied into lsSql, so whatever this call
                    ' changes does not affect the query that follows.
                    Call ClearAllParameter()

                    pcvDtaView = Nothing

                    moDwf = New TORVEDOR.clsDwf

                    lsSql = DatabaseAccess.EncryptSql(lsSql, CCMLogger, False)
                    Logger.WriteLog(LogCategory.Debug, lsSql)

                    Dim loDwnData As DataTable = moDwf.GetDataTable(lsSql, gsCompanyCode, gsUserName, 16, 16, glXChg, pcResultMsg)

                    If pcResultMsg.Substring(0, 2) <> "00" Then

                        DevExpress.XtraEditors.XtraMessageBox.Show(Me, pcResultMsg.Substring(3), GetCaption(pcResultMsg.Substring(0, 2)), MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Me.grConClient.DataSource = loDwnData.DefaultView

                    loDwnData = Nothing
                    moDwf = Nothing
                    Me.grVwClient.OptionsView.ColumnAutoWidth = False
                    Me.grVwClient.OptionsView.ShowGroupPanel = False
                    Me.grVwClient.OptionsMenu.EnableColumnMenu = False
                    Me.grVwClient.OptionsCustomization.AllowColumnMoving = False
                    Me.grVwClient.OptionsView.ShowAutoFilterRow = True
                    Me.grVwClient.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
                    Me.grVwClient.Columns("Client No.").OptionsColumn.AllowEdit = False
                    Me.grVwClient.Columns("Client Name").OptionsColumn.AllowEdit = False
                    ' The lookup must use the same localized text as the alias in the select list,
                    ' or no column would be found by that name.
                    Me.grVwClient.Columns(GetLocalResultMsg("00569")).OptionsColumn.AllowEdit = False
                    Me.grVwClient.Columns("Email Address").OptionsColumn.AllowEdit = False
                    Me.grVwClient.Columns("Main Filter").ColumnEdit = chkCol
                    Me.grVwClient.Columns("Main Filter").OptionsColumn.AllowEdit = True
                    Me.grVwClient.Columns("Broker Code").OptionsColumn.AllowEdit = False
                    ' Widths cover the first five columns. Main Filter is sixth in the select list
                    ' and keeps its default width.
                    Me.grVwClient.Columns(0).Width = 60
                    Me.grVwClient.Columns(1).Width = 150
                    Me.grVwClient.Columns(2).Width = 110
                    Me.grVwClient.Columns(3).Width = 200
                    Me.grVwClient.Columns(4).Width = 120

                    ' These run only after the client grid has been bound successfully; a failed
                    ' query or an early guard exit skips them.
                    display_jurisdiction("", Nothing)
                    display_access_right("", Nothing)
                    display_subscriber_jurisdiction("", Nothing)

                    ' Only the client tab runs this refresh after loading.
                    UserFolder_Open_Refresh()

                Case 5
                    ' Sales channels reload unless more than one row is bound, the same threshold
                    ' as account types.
                    If Me.grConFirm.DataSource IsNot Nothing Then
                        If CType(Me.grConFirm.DataSource, DataView).Count > 1 Then Exit Sub
                    End If

                    WaitForm.Instance.SetLoadingMsg = Space(2) & GetResultMsg("00307")

                    lsSql = Space(5) & "Select CMF02 ""Sales Channel Code"", "
                    lsSql = lsSql & "CMF03 ""Sales Channel Name"", "
                    lsSql = lsSql & " 1 ""Main Filter"""


                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " From MCOMPANY01 a"
                        Case Else
                            lsSql = lsSql & " From MCOMPANY01 a"
                    End Select

                    Select Case cmbProcessType.EditValue
                        Case "REPORT", "00816"
                            lsSql = lsSql & " Where a.CMCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                        Case Else
                            lsSql = lsSql & " Where a.CMCOMPANY = '" & Replace(gsCompanyCode, "'", "''") & "'"
                    End Select

                    ' This query has no ORDER BY, so rows appear in whatever order the database
                    ' returns them.
                    Call AddWhereClauseWithJurisdiction(gcJurisd_IsFirm, lsSql, lsSqlJurisdiction, gcCompanyCode)

                    If lsSqlJurisdiction <> "" Then
                        lsSql = lsSql & " And " & lsSqlJurisdiction
                    End If

                    pcvDtaView = Nothing

                    moDwf = New TORVEDOR.clsDwf

                    lsSql = DatabaseAccess.EncryptSql(lsSql, CCMLogger, False)
                    Logger.WriteLog(LogCategory.Debug, lsSql)

                    Dim loDwnData As DataTable = moDwf.GetDataTable(lsSql, gsCompanyCode, gsUserName, 16, 16, glXChg, pcResultMsg)

                    If pcResultMsg.Substring(0, 2) <> "00" Then

                        DevExpress.XtraEditors.XtraMessageBox.Show(Me, pcResultMsg.Substring(3), GetCaption(pcResultMsg.Substring(0, 2)), MessageBoxButtons.OK)
                        Exit Sub
                    End If
                    Me.grConFirm.DataSource = loDwnData.DefaultView

                    loDwnData = Nothing
                    moDwf = Nothing

                    Me.grvwFirm.OptionsView.ColumnAutoWidth = False
                    Me.grvwFirm.OptionsView.ShowGroupPanel = False
                    Me.grvwFirm.OptionsMenu.EnableColumnMenu = False
                    Me.grvwFirm.OptionsCustomization.AllowColumnMoving = False
                    Me.grvwFirm.OptionsView.ShowAutoFilterRow = True
                    Me.grvwFirm.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
                    Me.grvwFirm.Columns("Sales Channel Code").OptionsColumn.AllowEdit = False
                    Me.grvwFirm.Columns("Sales Channel Name").OptionsColumn.AllowEdit = False
                    Me.grvwFirm.Columns("Main Filter").ColumnEdit = chkCol
                    Me.grvwFirm.Columns("Main Filter").OptionsColumn.AllowEdit = True
                    ' The third width falls on Main Filter, the last of the three columns.
                    Me.grvwFirm.Columns(0).Width = 60
                    Me.grvwFirm.Columns(1).Width = 180
                    Me.grvwFirm.Columns(2).Width = 400

                    display_jurisdiction("", Nothing)
                    display_access_right("", Nothing)
                    display_subscriber_jurisdiction("", Nothing)

                Case 6
                    ' The search tab runs no query. It rebuilds an empty local table unless the
                    ' grid already holds more than two rows.
                    If Me.grConSearch.DataSource IsNot Nothing Then
                        If CType(Me.grConSearch.DataSource, DataView).Count > 2 Then Exit Sub
                    End If

                    WaitForm.Instance.SetLoadingMsg = Space(2) & GetResultMsg("00465")

                    ' The grid is unbound before the table is replaced, so it never shows a table
                    ' that is being rebuilt. All four columns are untyped, so they hold strings.
                    Me.grConSearch.DataSource = Nothing
                    tblTemp_result_Search = Nothing
                    tblTemp_result_Search = New DataTable
                    Dim drColumn As DataColumn
                    drColumn = tblTemp_result_Search.Columns.Add("Code")

                    tblTemp_result_Search.Columns.Add("Item")

                    tblTemp_result_Search.Columns.Add("Main Filter")
                    drColumn = tblTemp_result_Search.Columns.Add("Level No.")

                    lsResultV = ""

                    ' After binding, AddNewRow opens one blank row for input. lsResultV is cleared
                    ' just before this, for the new search.
                    Me.grConSearch.DataSource = tblTemp_result_Search.DefaultView
                    Me.grvwSearch.AddNewRow()

            End Select

        Catch ex As Exception
            ' Any exception from the cases above is handed to HandleException after the wait form
            ' is hidden.
            WaitForm.Instance.Visible = False
            HandleException(ex, Me)
        Finally
            ' This also runs on every Exit Sub in the Try, so each early return hides the wait
            ' form.
            WaitForm.Instance.Visible = False
        End Try
    End Sub

End Class
