' Loads the verification screen: it runs one query for the records to verify and three more for
' the grids tied to the from/to dates. It then sets up the grids, labels and buttons from the
' results. Each query is built the same way: user text has its single quotes doubled, and when
' cscNeedEncrypt is set a random history ID is appended and the text is encrypted before
' clsDataAccess.GetDataTable runs it. The results go into the form-level tables dtVerifyClient,
' dtBackOffice, dtCDSL and dtNSDL, and the grids bind to their DefaultView. Option Compare Text
' makes every string comparison here case-insensitive, so "true" matches "TRUE" and "dups" matches
' "DUPS".
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraNavBar
Imports CDBNavigator
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraReports.Native
Imports DevExpress.XtraReports.UserDesigner
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors.ViewInfo
Imports Microsoft
Imports System.Runtime.InteropServices.Marshal
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraPrinting.Native
Imports DevExpress.XtraPrinting.Control
Imports DevExpress.XtraTab
Imports DevExpress.XtraGrid
Imports DevExpress.XtraVerticalGrid
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports CCMService.Common

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub ShowRecordBOSLNCL()
        Dim strSql As String = ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        ' The maker filter is added only when the maker box holds non-blank text after trimming.
        ' Doubling single quotes keeps a name such as O'Neil inside the SQL literal as O''Neil.
        If ctxtMaker.Text.Trim() <> "" Then strSql = strSql + "" + Replace(ctxtMaker.Text.Trim(), "'", "''") + ""
        If strSql.ToString().Trim() <> "" Then strSql += ""
        ' Rnd returns a Single from 0 up to but not including 1. Its text form is kept in the
        ' cscHistoryID field and appended before encryption. Each of the four queries overwrites
        ' the field, so after this method it holds the value from the last query. The SQL is
        ' logged both before and after EncryptSql.
        If cscNeedEncrypt = "TRUE" Then
            cscHistoryID = CStr(Rnd())
            strSql = strSql + "" + cscHistoryID
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "Encrypt flag:" + strSql)
            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "End execute sql" + strSql)
        End If
        Dim strCount As String, strError As String = Nothing
        ' The result can be Nothing, so every use of dtVerifyClient below checks for that first.
        ' The same cscNeedEncrypt flag that chose whether to encrypt is passed on to the data
        ' access call.
        dtVerifyClient = clsDataAccess.GetDataTable(strSql, BOLM_OFFICE_STR, BOLM_USER_STR, BOLM_PASS_ARR(0), strError, cscNeedEncrypt)

        ' This per-row lookup runs only in the DP module. Rows whose holder type equals 2 as a
        ' number, such as "2" or "2.0", get their bd_catgry replaced. CDbl raises an exception
        ' when the holder type text isn't numeric, which would stop the whole load.
        If bolm_module = "DP" AndAlso dtVerifyClient IsNot Nothing Then
            For i As Integer = 0 To dtVerifyClient.Rows.Count - 1
                Dim strHolderId As String = dtVerifyClient.Rows(i)("").ToString()
                Dim strHolderType As String = dtVerifyClient.Rows(i)("").ToString()
                Dim strCategory As String = dtVerifyClient.Rows(i)("bd_catgry").ToString()
                If CDbl(strHolderType) = 2 Then
                    strSql = ""
                    strSql = strSql + "" + strHolderId.Trim() + "" + strHolderType.Trim() + ""
                    If cscNeedEncrypt = "TRUE" Then
                        cscHistoryID = CStr(Rnd())
                        strSql = strSql + "" + cscHistoryID
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "Encrypt flag:" + strSql)
                        strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "")
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "End execute sql" + strSql)
                    End If
                    Dim objValidate As New clsValidate()
                    ' The lookup is built from this row's trimmed holder ID and type. It uses the
                    ' same encrypt, log and history-ID steps as the main query.
                    Dim strResult As String = objValidate.GetRecord(strSql, CInt(cscNeedEncrypt))
                    ' The DataTable row is changed before the grid binds, so the grid shows the
                    ' looked-up category and not the value the query returned.
                    dtVerifyClient.Rows(i)("bd_catgry") = strResult
                End If
            Next
        End If

        ' The grid binds only when rows came back. An empty or missing result clears DataSource so
        ' rows from an earlier load don't stay on screen.
        If dtVerifyClient IsNot Nothing Then
            If dtVerifyClient.Rows.Count > 0 Then
                grConVerifyClient.DataSource = dtVerifyClient.DefaultView

                ' Columns are looked up by field name, so the verify query must return every field
                ' named here. Otherwise the lookup yields Nothing and setting its options fails.
                With grVwVerifyClient
                    .Columns("pc_boid").OptionsColumn.AllowEdit = False
                    .Columns("pc_clntid").OptionsColumn.AllowEdit = False
                    .Columns("pc_boid").VisibleIndex = 0
                    ' DUPS exposes the editable type, reason and maker columns, and Reject shows
                    ' bd_rmrk1 instead. For any other option these columns keep whatever
                    ' visibility they already had.
                    If leOption.EditValue = "DUPS" Then
                        .Columns("cktype").Visible = True
                        .Columns("cktype").OptionsColumn.AllowEdit = True
                        .Columns("bd_rsn_cd").Visible = True
                        .Columns("bd_rsn_cd").OptionsColumn.AllowEdit = True
                        .Columns("bd_mkr_cd").Visible = True
                        .Columns("bd_mkr_cd").OptionsColumn.AllowEdit = True
                        .Columns("bd_rmrk1").Visible = False
                        .Columns("bd_Rjct_rsn").Visible = False
                    ElseIf leOption.EditValue = "Reject" Then
                        .Columns("cktype").Visible = False
                        .Columns("cktype").OptionsColumn.AllowEdit = False
                        .Columns("bd_rsn_cd").Visible = False
                        .Columns("bd_rsn_cd").OptionsColumn.AllowEdit = False
                        .Columns("bd_mkr_cd").Visible = False
                        .Columns("bd_mkr_cd").OptionsColumn.AllowEdit = False
                        .Columns("bd_rmrk1").Visible = True
                        .Columns("bd_Rjct_rsn").Visible = False
                    End If
                    .Columns("bd_upd_chk").Visible = True
                    .Columns("bd_remrk").Visible = True

                    If bolm_module = "DP" Then
                        .Columns("bd_ctgry_inititor").Visible = True
                        .Columns("bd_issur_init").Visible = True
                    End If

                    .Columns("bd_catgry").Visible = True
                    .Columns("bd_catgry").OptionsColumn.AllowEdit = False
                    .Columns("bd_fnams_appl").Visible = True
                    .Columns("bd_fnams_appl").OptionsColumn.AllowEdit = False

                    ' This test reads the editor's display Text, while the mode tests above and
                    ' below read EditValue.
                    If leOption.Text = "SLNStatus_Reject" Then
                        .Columns("bd_rmrkn_cd").Visible = True
                    Else
                        .Columns("bd_rmrkn_cd").Visible = False
                    End If

                    ' In DUPS mode the order runs pc_boid 0, client 1, the three editable columns
                    ' 2 to 4, the update check and remark 5 and 6, category and name 7 and 8, and
                    ' the DP columns 9 and 10. Reject sets only positions 1 and 2 and the DP
                    ' columns at 7 and 8. Every other visible column keeps its current index.
                    If leOption.EditValue = "DUPS" Then
                        .Columns("pc_clntid").VisibleIndex = 1

                        .Columns("cktype").VisibleIndex = 2
                        .Columns("bd_rsn_cd").VisibleIndex = 3
                        .Columns("bd_mkr_cd").VisibleIndex = 4

                        .Columns("bd_upd_chk").VisibleIndex = 5
                        .Columns("bd_remrk").VisibleIndex = 6

                        .Columns("bd_catgry").VisibleIndex = 7
                        .Columns("bd_fnams_appl").VisibleIndex = 8
                        If bolm_module = "DP" Then
                            .Columns("bd_ctgry_inititor").VisibleIndex = 9
                            .Columns("bd_issur_init").VisibleIndex = 10
                        End If

                    ElseIf leOption.EditValue = "Reject" Then
                        .Columns("pc_clntid").VisibleIndex = 1
                        .Columns("bd_rmrk1").VisibleIndex = 2
                        If bolm_module = "DP" Then
                            .Columns("bd_ctgry_inititor").VisibleIndex = 7
                            .Columns("bd_issur_init").VisibleIndex = 8
                        End If

                    End If

                    .ShowFindPanel()
                    .OptionsMenu.EnableColumnMenu = True
                End With

                ' Column moving is turned off so users can't change the order set above. Sorting,
                ' filtering and grouping stay allowed.
                With grVwVerifyClient.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With

                Dim j As Integer
                ' Every column, hidden ones included, gets a checked-list filter popup.
                For j = 0 To grVwVerifyClient.Columns.Count - 1
                    grVwVerifyClient.Columns(j).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                ' Whole rows can be multi-selected, so the user can pick several records in one
                ' action.
                With grVwVerifyClient.OptionsSelection
                    .MultiSelect = True
                    .MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.RowSelect
                End With
                grVwVerifyClient.OptionsView.ShowAutoFilterRow = True
                grConVerifyClient.EndUpdate()
            Else

                grConVerifyClient.DataSource = Nothing
            End If
        Else

            grConVerifyClient.DataSource = Nothing
        End If

        ' The count is "0" when the query returned Nothing, and the real row count otherwise,
        ' including 0 for an empty table.
        strCount = If(dtVerifyClient IsNot Nothing, dtVerifyClient.Rows.Count.ToString(), "0")
        lblText1.Text = "Vefiry Record Count : " + strCount
        lblText2.Text = "Transmitted Record Count : " + CStr(0)

        ' mncount is reset, and Refresh is disabled while Save, Excel and Exit are enabled. This
        ' happens whether or not any rows were found.
        mncount = 0
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True

        ' Captions are set on the DataTable columns after binding. The two DP-only columns are
        ' renamed only in the DP module, matching where they were shown above.
        If dtVerifyClient IsNot Nothing Then
        dtVerifyClient.Columns("pc_boid").Caption = ""
        dtVerifyClient.Columns("pc_clntid").Caption = ""
        dtVerifyClient.Columns("cktype").Caption = ""
        dtVerifyClient.Columns("").Caption = ""
        dtVerifyClient.Columns("bd_rsn_cd").Caption = ""
        dtVerifyClient.Columns("bd_rmrk1").Caption = ""
        dtVerifyClient.Columns("").Caption = ""
        dtVerifyClient.Columns("bd_mkr_cd").Caption = ""
        dtVerifyClient.Columns("bd_Rjct_rsn").Caption = ""
        dtVerifyClient.Columns("").Caption = ""
        dtVerifyClient.Columns("bd_rmrkn_cd").Caption = ""
        dtVerifyClient.Columns("bd_upd_chk").Caption = ""
        dtVerifyClient.Columns("").Caption = ""
        dtVerifyClient.Columns("bd_remrk").Caption = ""
        dtVerifyClient.Columns("bd_catgry").Caption = ""
        dtVerifyClient.Columns("bd_fnams_appl").Caption = ""
        If bolm_module = "DP" Then
            dtVerifyClient.Columns("bd_ctgry_inititor").Caption = ""
            dtVerifyClient.Columns("bd_issur_init").Caption = ""
        End If
        End If

        ' The second query fills dtBackOffice. As in the two queries after it, the date range is
        ' added only when both date pickers hold text.
        strSql = ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        ' The date text is added with single quotes doubled, the same way as the maker filter.
        If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
            strSql = strSql + "" + Replace(ddpfromdt.Text, "'", "''") + ""
            strSql = strSql + "" + Replace(ddptodt.Text, "'", "''") + ""
        End If
        strSql += ""
        If cscNeedEncrypt = "TRUE" Then
            cscHistoryID = CStr(Rnd())
            strSql = strSql + "" + cscHistoryID
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "Encrypt flag:" + strSql)
            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "End execute sql" + strSql)
        End If
        ' strError is reused from the first query and passed again to GetDataTable.
        dtBackOffice = clsDataAccess.GetDataTable(strSql, BOLM_OFFICE_STR, BOLM_USER_STR, BOLM_PASS_ARR(0), strError, cscNeedEncrypt)
        ' This grid is bound only when rows came back. Unlike the verify grid, an empty or missing
        ' result leaves its previous DataSource in place.
        If dtBackOffice IsNot Nothing Then
            If dtBackOffice.Rows.Count > 0 Then
                GrConLDBackOffice.DataSource = dtBackOffice.DefaultView
                GrConLDBackOffice.DataSource = dtBackOffice.DefaultView
                ' FormatGridView takes the view rather than the grid control, and is called only
                ' after the data is bound.
                FormatGridView(GrVwLDBackOffice)
            End If
        End If

        ' The third query follows the same pattern, with the same date filter and encryption, and
        ' fills dtCDSL and its grid.
        strSql = ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
            strSql = strSql + "" + Replace(ddpfromdt.Text, "'", "''") + ""
            strSql = strSql + "" + Replace(ddptodt.Text, "'", "''") + ""
        End If
        strSql += ""
        If cscNeedEncrypt = "TRUE" Then
            cscHistoryID = CStr(Rnd())
            strSql = strSql + "" + cscHistoryID
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "Encrypt flag:" + strSql)
            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "End execute sql" + strSql)
        End If
        ' A missing or empty dtCDSL leaves the CDSL grid as it was.
        dtCDSL = clsDataAccess.GetDataTable(strSql, BOLM_OFFICE_STR, BOLM_USER_STR, BOLM_PASS_ARR(0), strError, cscNeedEncrypt)
        If dtCDSL IsNot Nothing Then
            If dtCDSL.Rows.Count > 0 Then
                GrConLDCDSL.DataSource = dtCDSL.DefaultView
                FormatGridView(GrVwLDCDSL)
            End If
        End If

        ' The fourth query follows the same pattern and fills dtNSDL and its grid.
        strSql = ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        strSql += ""
        If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
            strSql = strSql + "" + Replace(ddpfromdt.Text, "'", "''") + ""
            strSql = strSql + "" + Replace(ddptodt.Text, "'", "''") + ""
        End If
        strSql += ""
        If cscNeedEncrypt = "TRUE" Then
            cscHistoryID = CStr(Rnd())
            strSql = strSql + "" + cscHistoryID
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "Encrypt flag:" + strSql)
            strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, "")
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Encrypt, "End execute sql" + strSql)
        End If
        ' A missing or empty dtNSDL leaves the NSDL grid as it was.
        dtNSDL = clsDataAccess.GetDataTable(strSql, BOLM_OFFICE_STR, BOLM_USER_STR, BOLM_PASS_ARR(0), strError, cscNeedEncrypt)
        If dtNSDL IsNot Nothing Then
            If dtNSDL.Rows.Count > 0 Then
                GrConLDNSDL.DataSource = dtNSDL.DefaultView
                FormatGridView(GrVwLDNSDL)
            End If
        End If
        ' strStatus is cleared only after all four queries have run.
        strStatus = ""

    End Sub


End Class
