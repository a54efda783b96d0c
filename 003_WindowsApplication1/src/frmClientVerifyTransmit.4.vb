' Loads the client verification screen in one method. It builds a verification query from text
' pieces returned by clsMarkers, choosing the pieces from the leOption choice, the database type
' and several company settings. It runs that query and binds the result to the verification grid,
' where a few columns can be edited. It then builds and runs three more queries the same way and
' binds each result to its own grid: back office, CDSL and NSDL. Every query follows one path:
' append the pieces, add a random key and encrypt when the connection mode is 1, then call
' clsDataAccess.GetDataTable. Option Compare Text makes each string = and <> comparison below
' ignore letter case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports TORVEDOR
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService
Imports CCMService.Entity
Imports CCMService.Common
Imports System.Data.OleDb
Imports DevExpress.XtraSpreadsheet

Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Refreshes all four grids from the database and then resets the counters, labels and buttons.
    ''' It reads ddpfromdt, ddptodt, leOption and ctxtMaker and the shared clsCompany settings. It
    ''' overwrites dtVerifyClient, dtBackOffice, dtCDSL, dtNSDL and clsCompany.strRandomKey. The one
    ''' strSql variable is reused for each query, so every query's text must be fully built and sent
    ''' before the next one resets it to String.Empty.
    ''' </summary>
    Private Sub LoadVerifyClientData()
        Dim strSql As String
        ' The leOption choice picks between two families of verification query. Only the matching
        ' family gets the date-range clause further down. The same test later controls whether the
        ' date column is shown and whether the three reference queries take the date range or a
        ' fixed alternative piece. Because of Option Compare Text, the text matches regardless of
        ' case.
        If leOption.Text = Integration.clsMarkers.GetValue(1818571) Then
            ' Database type decides the query text. This branch appends a fixed run of pieces with
            ' no setting-dependent parts. The other branch adds optional pieces driven by
            ' arrSettings(16), strShowStatus and CompanyType.
            If Integration.clsCompany.strDbType = Integration.clsMarkers.GetValue(2193) Then
                strSql = String.Empty
                strSql += Integration.clsMarkers.GetValue(3710757)
                strSql += Integration.clsMarkers.GetValue(3710870)
                strSql += Integration.clsMarkers.GetValue(3711022)
                strSql += Integration.clsMarkers.GetValue(3711170)
                strSql += Integration.clsMarkers.GetValue(3711318)
                strSql += Integration.clsMarkers.GetValue(3711484)
                strSql += Integration.clsMarkers.GetValue(3711589)
                strSql += Integration.clsMarkers.GetValue(3711698)
                strSql += Integration.clsMarkers.GetValue(3711866)
                strSql += Integration.clsMarkers.GetValue(1829120)
                strSql += Integration.clsMarkers.GetValue(3712100)
                strSql += Integration.clsMarkers.GetValue(3712234)
                strSql += Integration.clsMarkers.GetValue(3712424)
                strSql += Integration.clsMarkers.GetValue(3712497)
                strSql += Integration.clsMarkers.GetValue(3712588)
            Else
                ' Each branch starts from an empty string and appends its pieces in order. The
                ' optional pieces are inserted at fixed points, so moving an If block changes
                ' where its text lands in the final query.
                strSql = String.Empty
                strSql += Integration.clsMarkers.GetValue(1829910)
                ' When setting 16 equals this marker value, one extra piece goes right after the
                ' first piece. The same setting value is tested again after the whole branch,
                ' where it adds four more trailing pieces. So turning this setting on changes the
                ' query in two places.
                If Integration.clsCompany.arrSettings(16) = Integration.clsMarkers.GetValue(85573) Then
                    strSql += Integration.clsMarkers.GetValue(3712758)
                End If
                strSql += Integration.clsMarkers.GetValue(3712867)
                strSql += Integration.clsMarkers.GetValue(3712990)
                strSql += Integration.clsMarkers.GetValue(3713093)
                strSql += Integration.clsMarkers.GetValue(3713194)
                strSql += Integration.clsMarkers.GetValue(3713344)
                strSql += Integration.clsMarkers.GetValue(3713512)
                strSql += Integration.clsMarkers.GetValue(3713684)
                strSql += Integration.clsMarkers.GetValue(3713856)
                ' strShowStatus is tested three separate times in this branch. Each matching test
                ' inserts its own pieces at a different position. All three follow the same flag,
                ' so they are either all present or all absent.
                If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) Then
                    strSql += Integration.clsMarkers.GetValue(3714022)
                End If
                strSql += Integration.clsMarkers.GetValue(3714188)
                If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) Then
                    strSql += Integration.clsMarkers.GetValue(1831227)
                    strSql += Integration.clsMarkers.GetValue(3714460)
                    strSql += Integration.clsMarkers.GetValue(3714533)
                    strSql += Integration.clsMarkers.GetValue(3714731)
                    strSql += Integration.clsMarkers.GetValue(3714826)
                    strSql += Integration.clsMarkers.GetValue(3714964)
                    strSql += Integration.clsMarkers.GetValue(3715069)
                    strSql += Integration.clsMarkers.GetValue(3715170)
                    strSql += Integration.clsMarkers.GetValue(991720)
                    strSql += Integration.clsMarkers.GetValue(3715241)
                    strSql += Integration.clsMarkers.GetValue(3715334)
                    strSql += Integration.clsMarkers.GetValue(3715363)
                End If
                strSql += Integration.clsMarkers.GetValue(3715440)
                strSql += Integration.clsMarkers.GetValue(3715523)
                strSql += Integration.clsMarkers.GetValue(3715598)
                strSql += Integration.clsMarkers.GetValue(3715734)
                strSql += Integration.clsMarkers.GetValue(3715851)
                strSql += Integration.clsMarkers.GetValue(3716023)
                strSql += Integration.clsMarkers.GetValue(3716165)
                If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) Then
                    strSql += Integration.clsMarkers.GetValue(1832733)
                    strSql += Integration.clsMarkers.GetValue(1832858)
                    strSql += Integration.clsMarkers.GetValue(3716307)
                End If
                ' This applies only to Standard companies whose setting 16 equals a second marker
                ' value, which differs from the one tested above. It appends two pieces and then
                ' the text returned by GetFilterClause for two marker arguments. VB's And
                ' evaluates both sides before combining them.
                If Integration.clsCompany.CompanyType = Integration.clsCompany.CompanyTypes.Standard And Integration.clsCompany.arrSettings(16) = Integration.clsMarkers.GetValue(1186813) Then
                    strSql += Integration.clsMarkers.GetValue(1832979)
                    strSql += Integration.clsMarkers.GetValue(1833086)
                    strSql += Integration.clsCompany.GetFilterClause(Integration.clsMarkers.GetValue(1092762), Integration.clsMarkers.GetValue(1092823))
                End If
            End If
            ' The date range is applied only when both date boxes have text. If only one box is
            ' filled, no date clause is added and the query is not limited by date. Single quotes
            ' in the entered text are doubled, so a'b becomes a''b and stays inside the quoted SQL
            ' literal between the two marker pieces.
            If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                strSql += Integration.clsMarkers.GetValue(3716402) & ddpfromdt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(1066566)
                strSql += Integration.clsMarkers.GetValue(3716588) & ddptodt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(1066566)
            End If
        Else
            ' This is the family for any other leOption value. It gets no date clause here, but it
            ' still takes the maker filter and closing piece added after the If block.
            If Integration.clsCompany.strDbType = Integration.clsMarkers.GetValue(2193) Then
                strSql = String.Empty
                strSql += Integration.clsMarkers.GetValue(1829910)
                strSql += Integration.clsMarkers.GetValue(3716774)
                strSql += Integration.clsMarkers.GetValue(3716928)
                strSql += Integration.clsMarkers.GetValue(3717078)
                strSql += Integration.clsMarkers.GetValue(3713344)
                strSql += Integration.clsMarkers.GetValue(3717228)
                strSql += Integration.clsMarkers.GetValue(3717378)
                strSql += Integration.clsMarkers.GetValue(3717538)
                strSql += Integration.clsMarkers.GetValue(3717740)
                strSql += Integration.clsMarkers.GetValue(3717894)
                strSql += Integration.clsMarkers.GetValue(3715598)
                strSql += Integration.clsMarkers.GetValue(3718086)
            Else
                ' This is the same setting-driven layout as the matching-option branch but with
                ' different pieces. The setting 16, strShowStatus and Standard-company additions
                ' repeat at the corresponding positions and under the same conditions.
                strSql = String.Empty
                strSql += Integration.clsMarkers.GetValue(1829910)
                If Integration.clsCompany.arrSettings(16) = Integration.clsMarkers.GetValue(85573) Then
                    strSql += Integration.clsMarkers.GetValue(3718254)
                End If
                strSql += Integration.clsMarkers.GetValue(3718365)
                strSql += Integration.clsMarkers.GetValue(3718545)
                strSql += Integration.clsMarkers.GetValue(3713194)
                strSql += Integration.clsMarkers.GetValue(3718677)
                strSql += Integration.clsMarkers.GetValue(3717228)
                strSql += Integration.clsMarkers.GetValue(3718847)
                strSql += Integration.clsMarkers.GetValue(3713856)
                If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) Then
                    strSql += Integration.clsMarkers.GetValue(3719009)
                End If
                strSql += Integration.clsMarkers.GetValue(3719179)
                If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) Then
                    strSql += Integration.clsMarkers.GetValue(3719417)
                    strSql += Integration.clsMarkers.GetValue(3719460)
                    strSql += Integration.clsMarkers.GetValue(3719535)
                    strSql += Integration.clsMarkers.GetValue(3719735)
                    strSql += Integration.clsMarkers.GetValue(3719832)
                    strSql += Integration.clsMarkers.GetValue(3719972)
                    strSql += Integration.clsMarkers.GetValue(3720079)
                    strSql += Integration.clsMarkers.GetValue(1831934)
                    strSql += Integration.clsMarkers.GetValue(3720182)
                    strSql += Integration.clsMarkers.GetValue(3720209)
                    strSql += Integration.clsMarkers.GetValue(3720304)
                    strSql += Integration.clsMarkers.GetValue(3720335)
                End If
                strSql += Integration.clsMarkers.GetValue(3720414)
                strSql += Integration.clsMarkers.GetValue(3720574)
                strSql += Integration.clsMarkers.GetValue(3720710)
                strSql += Integration.clsMarkers.GetValue(3720827)
                strSql += Integration.clsMarkers.GetValue(3720967)
                If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) Then
                    strSql += Integration.clsMarkers.GetValue(1832733)
                    strSql += Integration.clsMarkers.GetValue(1832858)
                    strSql += Integration.clsMarkers.GetValue(3716307)
                End If
                If Integration.clsCompany.CompanyType = Integration.clsCompany.CompanyTypes.Standard And Integration.clsCompany.arrSettings(16) = Integration.clsMarkers.GetValue(1186813) Then
                    strSql += Integration.clsMarkers.GetValue(1832979)
                    strSql += Integration.clsMarkers.GetValue(1833086)
                    strSql += Integration.clsCompany.GetFilterClause(Integration.clsMarkers.GetValue(1092762), Integration.clsMarkers.GetValue(1092823))
                End If
            End If
        End If
        ' These trailing pieces are added only when some query text exists and setting 16 equals
        ' the same marker value that added the early piece. That applies to both option families
        ' and both database types.
        If strSql.ToString.Trim <> "" And Integration.clsCompany.arrSettings(16) = Integration.clsMarkers.GetValue(85573) Then
            strSql += Integration.clsMarkers.GetValue(3721107)
            strSql += Integration.clsMarkers.GetValue(3721194)
            strSql += Integration.clsMarkers.GetValue(3721390)
            strSql += Integration.clsMarkers.GetValue(3721417)
        End If
        ' An optional filter on the trimmed ctxtMaker text. Quotes are doubled, and the text is
        ' wrapped between two marker pieces. Blank or whitespace-only input adds nothing.
        If ctxtMaker.Text.Trim <> "" Then strSql += Integration.clsMarkers.GetValue(1818212) & ctxtMaker.Text.Trim.Replace("'", "''") & Integration.clsMarkers.GetValue(14452)
        ' The closing piece is appended after every filter piece. Any new filter for the
        ' verification query has to be added above this line to keep that order.
        If strSql.ToString.Trim <> "" Then strSql += Integration.clsMarkers.GetValue(1818279)
        ' Connection mode 1 sends the query encrypted. A new Rnd() value in [0, 1) is stored in
        ' clsCompany.strRandomKey and appended after a marker piece, so the plain text differs on
        ' each call. The appended text is logged, then encrypted with a marker-supplied key, and
        ' the encrypted form is logged too. The key must be appended before EncryptSql, or it
        ' would not be part of the encrypted text.
        If Integration.clsCompany.strConnectionMode = 1 Then
            Integration.clsCompany.strRandomKey = Rnd()
            strSql += Integration.clsMarkers.GetValue(38018) & Integration.clsCompany.strRandomKey
            Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38023) & strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, Integration.clsMarkers.GetValue(38056))
            Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38089) & strSql)
        End If
        Dim err As String
        ' Runs the verification query for the current company and user against the first entry of
        ' arrDatabases, passing the connection mode so the data layer gets the form it expects.
        ' The result may be Nothing, which every later use of dtVerifyClient checks.
        dtVerifyClient = Integration.clsDataAccess.GetDataTable(strSql, Integration.clsCompany.strCompanyCode, Integration.clsCompany.strUserCode, Integration.clsCompany.arrDatabases(0), err, Integration.clsCompany.strConnectionMode)
        ' With status display on, rows are post-processed before the table is bound. AndAlso stops
        ' before the loop when the query returned Nothing. The loop does nothing for an empty
        ' table, because 0 To -1 runs no iterations.
        If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) AndAlso Not dtVerifyClient Is Nothing Then
            For index = 0 To dtVerifyClient.Rows.Count - 1
                Dim opgeno As String = dtVerifyClient.Rows(index).Item(Integration.clsMarkers.GetValue(1374463)).ToString
                Dim statusid As String = dtVerifyClient.Rows(index).Item(Integration.clsMarkers.GetValue(1374546)).ToString
                Dim opecode As String = dtVerifyClient.Rows(index).Item(Integration.clsMarkers.GetValue(1538634)).ToString
                ' statusid is a String compared with the number 2. VB converts the string to a
                ' number for this comparison, so "2" and "2.0" both match. Rows with any other
                ' status keep the value the main query returned.
                If statusid = 2 Then
                    strSql = String.Empty
                    ' A second query is built per matching row, keyed by that row's trimmed opgeno
                    ' and statusid. Both values are quote-doubled and each is closed with marker
                    ' 4414. This reuses strSql, which no longer holds the verification query.
                    strSql += Integration.clsMarkers.GetValue(3721595)
                    strSql += Integration.clsMarkers.GetValue(3721662)
                    strSql += Integration.clsMarkers.GetValue(3721707) & opgeno.Trim.Replace("'", "''") & Integration.clsMarkers.GetValue(4414)
                    strSql += Integration.clsMarkers.GetValue(3721774) & statusid.Trim.Replace("'", "''") & Integration.clsMarkers.GetValue(4414)

                    ' Each per-row query is encrypted like the main query and gets its own fresh
                    ' random key. So with connection mode 1 and, for example, three status-2 rows,
                    ' strRandomKey changes three times before the table is bound.
                    If Integration.clsCompany.strConnectionMode = 1 Then
                        Integration.clsCompany.strRandomKey = Rnd()
                        strSql += Integration.clsMarkers.GetValue(38018) & Integration.clsCompany.strRandomKey
                        Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38023) & strSql)
                        strSql = CommonCryptoEngine.EncryptSql(strSql, Integration.clsMarkers.GetValue(38056))
                        Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38089) & strSql)
                    End If
                    ' clsValidate.GetRecord returns one string for the per-row query. That string
                    ' replaces the cell in the same column opecode was read from. Because this
                    ' happens before binding, the grid shows the replaced values. Each matching
                    ' row costs one extra database call.
                    Dim getdate = New clsValidate
                    Dim ccmdate As String = getdate.GetRecord(strSql, Integration.clsCompany.strConnectionMode)
                    dtVerifyClient.Rows(index).Item(Integration.clsMarkers.GetValue(1538634)) = ccmdate
                End If
            Next
        End If

        ' The grid is bound and configured only when rows came back. A missing or empty result
        ' clears the DataSource instead. Each .Columns(name) lookup below expects the query to
        ' have returned a column of that name.
        If Not dtVerifyClient Is Nothing Then
            If dtVerifyClient.Rows.Count > 0 Then
                grConVerifyClient.DataSource = dtVerifyClient.DefaultView
                With grVwVerifyClient
                    ' The first two columns are locked against editing. The following three are
                    ' the only columns here explicitly made visible and editable, so they are the
                    ' values the user can change in the grid.
                    .Columns(Integration.clsMarkers.GetValue(1374311)).OptionsColumn.AllowEdit = False
                    .Columns(Integration.clsMarkers.GetValue(1374388)).OptionsColumn.AllowEdit = False
                    .Columns(Integration.clsMarkers.GetValue(1374311)).VisibleIndex = 0
                    .Columns(Integration.clsMarkers.GetValue(1812777)).Visible = True
                    .Columns(Integration.clsMarkers.GetValue(1812777)).OptionsColumn.AllowEdit = True
                    .Columns(Integration.clsMarkers.GetValue(1812811)).Visible = True
                    .Columns(Integration.clsMarkers.GetValue(1812811)).OptionsColumn.AllowEdit = True
                    .Columns(Integration.clsMarkers.GetValue(1767853)).Visible = True
                    .Columns(Integration.clsMarkers.GetValue(1767853)).OptionsColumn.AllowEdit = True
                    .Columns(Integration.clsMarkers.GetValue(1813009)).Visible = True
                    .Columns(Integration.clsMarkers.GetValue(1813097)).Visible = True
                    ' The two status columns exist in the view settings only when status display
                    ' is on. Their positions 9 and 10 are likewise set only under the same flag
                    ' further down.
                    If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) Then
                        .Columns(Integration.clsMarkers.GetValue(1813252)).Visible = True
                        .Columns(Integration.clsMarkers.GetValue(1813294)).Visible = True
                    End If
                    .Columns(Integration.clsMarkers.GetValue(1538634)).Visible = True
                    .Columns(Integration.clsMarkers.GetValue(1538634)).OptionsColumn.AllowEdit = False
                    .Columns(Integration.clsMarkers.GetValue(1813158)).Visible = True
                    .Columns(Integration.clsMarkers.GetValue(1813158)).OptionsColumn.AllowEdit = False
                    .Columns(Integration.clsMarkers.GetValue(1813387)).Visible = False
                    .Columns(Integration.clsMarkers.GetValue(1812891)).Visible = False
                    .Columns(Integration.clsMarkers.GetValue(3710259)).Visible = False
                    ' The date column is shown only for the option family that filters by date
                    ' range. It is hidden otherwise.
                    If leOption.Text = Integration.clsMarkers.GetValue(1818571) Then
                        .Columns(Integration.clsMarkers.GetValue(1738855)).Visible = True
                    Else
                        .Columns(Integration.clsMarkers.GetValue(1738855)).Visible = False
                    End If
                    ' This sets the final left-to-right order: positions 0 to 8, plus 9 and 10
                    ' when status display is on. Column moving is turned off below, so the user
                    ' cannot change this order by dragging.
                    .Columns(Integration.clsMarkers.GetValue(1374388)).VisibleIndex = 1
                    .Columns(Integration.clsMarkers.GetValue(1812777)).VisibleIndex = 2
                    .Columns(Integration.clsMarkers.GetValue(1812811)).VisibleIndex = 3
                    .Columns(Integration.clsMarkers.GetValue(1767853)).VisibleIndex = 4
                    .Columns(Integration.clsMarkers.GetValue(1813009)).VisibleIndex = 5
                    .Columns(Integration.clsMarkers.GetValue(1813097)).VisibleIndex = 6
                    .Columns(Integration.clsMarkers.GetValue(1538634)).VisibleIndex = 7
                    .Columns(Integration.clsMarkers.GetValue(1813158)).VisibleIndex = 8
                    If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) Then
                        .Columns(Integration.clsMarkers.GetValue(1813252)).VisibleIndex = 9
                        .Columns(Integration.clsMarkers.GetValue(1813294)).VisibleIndex = 10
                    End If
                    .ShowFindPanel()
                    .OptionsMenu.EnableColumnMenu = True
                End With
                With grVwVerifyClient.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With
                ' Every column, including the hidden ones, gets a checked-list filter popup. This
                ' runs after the columns are configured so it covers all columns present in the
                ' view.
                For index = 0 To grVwVerifyClient.Columns.Count - 1
                    grVwVerifyClient.Columns.Item(index).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next
                ' Row-based multi-select lets the user pick several rows at once. Together with
                ' the auto-filter row and find panel, this is the whole interactive setup of the
                ' grid.
                With grVwVerifyClient.OptionsSelection
                    .MultiSelect = True
                    .MultiSelectMode = GridMultiSelectMode.RowSelect
                End With
                grVwVerifyClient.OptionsView.ShowAutoFilterRow = True
                grConVerifyClient.EndUpdate()
            Else
                grConVerifyClient.DataSource = Nothing
            End If
        Else
            grConVerifyClient.DataSource = Nothing
        End If
        ' The row count shown in lblText1 is "0" when the query returned Nothing, so the label is
        ' always set. lblText2 and mncount are reset to 0 on every load, whatever the number of
        ' rows.
        Dim val As String = If(dtVerifyClient Is Nothing, "0", dtVerifyClient.Rows.Count.ToString)
        lblText1.Text = Integration.clsMarkers.GetValue(1818588) & val
        lblText2.Text = Integration.clsMarkers.GetValue(1815275) & 0
        mncount = 0
        ' After a load, Refresh is disabled and Save, Excel and Exit are enabled. This happens
        ' even when no rows came back.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True
        If Not dtVerifyClient Is Nothing Then
        ' Captions are set on the DataTable columns, not on the grid. They are applied whenever
        ' the table exists, even when it has no rows and was not bound. Two columns named here are
        ' not configured in the grid above, and each name must exist in the result.
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1374311)).Caption = Integration.clsMarkers.GetValue(1374288)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1374388)).Caption = Integration.clsMarkers.GetValue(1374365)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1812777)).Caption = Integration.clsMarkers.GetValue(1120939)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1366757)).Caption = Integration.clsMarkers.GetValue(65495)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1812811)).Caption = Integration.clsMarkers.GetValue(1790028)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1813387)).Caption = Integration.clsMarkers.GetValue(1121254)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1767889)).Caption = Integration.clsMarkers.GetValue(1262973)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1767853)).Caption = Integration.clsMarkers.GetValue(1818641)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1812891)).Caption = Integration.clsMarkers.GetValue(1818668)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1374463)).Caption = Integration.clsMarkers.GetValue(1818691)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1738855)).Caption = Integration.clsMarkers.GetValue(1813627)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1813009)).Caption = Integration.clsMarkers.GetValue(1818732)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1374546)).Caption = Integration.clsMarkers.GetValue(1818767)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1813097)).Caption = Integration.clsMarkers.GetValue(65469)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1538634)).Caption = Integration.clsMarkers.GetValue(1282187)
        dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1813158)).Caption = Integration.clsMarkers.GetValue(1556056)
        ' The status column captions are set under the same flag that added those columns to the
        ' query and showed them in the grid.
        If Integration.clsCompany.strShowStatus = Integration.clsMarkers.GetValue(2193) Then
            dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1813252)).Caption = Integration.clsMarkers.GetValue(65480)
            dtVerifyClient.Columns(Integration.clsMarkers.GetValue(1813294)).Caption = Integration.clsMarkers.GetValue(1813269)
        End If
        End If
        ' Back-office query, built from the same kind of marker pieces and split by database type
        ' in the same way as the verification query. Both branches begin with the same first
        ' piece.
        If Integration.clsCompany.strDbType = Integration.clsMarkers.GetValue(2193) Then
            strSql = String.Empty
            strSql += Integration.clsMarkers.GetValue(3721827)
            strSql += Integration.clsMarkers.GetValue(3721957)
            strSql += Integration.clsMarkers.GetValue(3722133)
            strSql += Integration.clsMarkers.GetValue(3722242)
            strSql += Integration.clsMarkers.GetValue(3722438)
            strSql += Integration.clsMarkers.GetValue(3722622)
            strSql += Integration.clsMarkers.GetValue(3722760)
            strSql += Integration.clsMarkers.GetValue(3722940)
            strSql += Integration.clsMarkers.GetValue(3723100)
            strSql += Integration.clsMarkers.GetValue(3723282)
            strSql += Integration.clsMarkers.GetValue(3723369)
            strSql += Integration.clsMarkers.GetValue(3723531)
            strSql += Integration.clsMarkers.GetValue(3723691)
            strSql += Integration.clsMarkers.GetValue(3723853)
            strSql += Integration.clsMarkers.GetValue(3723989)
            strSql += Integration.clsMarkers.GetValue(3724141)
            strSql += Integration.clsMarkers.GetValue(3724277)
            ' The reference query follows the same leOption choice. A matching option with both
            ' dates filled adds a date clause, with quotes doubled and each date closed by marker
            ' 970527. A non-matching option adds a fixed alternative piece instead. A matching
            ' option with a date box empty adds neither.
            If leOption.Text = Integration.clsMarkers.GetValue(1818571) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    strSql += Integration.clsMarkers.GetValue(3724370)
                    strSql += Integration.clsMarkers.GetValue(3724518) & ddpfromdt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                    strSql += Integration.clsMarkers.GetValue(3724696) & ddptodt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                End If
            Else
                strSql += Integration.clsMarkers.GetValue(3724874)
            End If
            ' The closing piece differs by database type for this query: 1824317 here and 1821633
            ' in the other branch.
            strSql += Integration.clsMarkers.GetValue(1824317)
        Else
            strSql = String.Empty
            strSql += Integration.clsMarkers.GetValue(3721827)
            strSql += Integration.clsMarkers.GetValue(3724951)
            strSql += Integration.clsMarkers.GetValue(3722133)
            strSql += Integration.clsMarkers.GetValue(3725127)
            strSql += Integration.clsMarkers.GetValue(3725323)
            strSql += Integration.clsMarkers.GetValue(3725507)
            strSql += Integration.clsMarkers.GetValue(3725645)
            strSql += Integration.clsMarkers.GetValue(3725825)
            strSql += Integration.clsMarkers.GetValue(3725983)
            strSql += Integration.clsMarkers.GetValue(3723282)
            strSql += Integration.clsMarkers.GetValue(3726117)
            strSql += Integration.clsMarkers.GetValue(3726279)
            strSql += Integration.clsMarkers.GetValue(3726439)
            strSql += Integration.clsMarkers.GetValue(3726601)
            strSql += Integration.clsMarkers.GetValue(3726737)
            If leOption.Text = Integration.clsMarkers.GetValue(1818571) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    strSql += Integration.clsMarkers.GetValue(3726873)
                    strSql += Integration.clsMarkers.GetValue(3724518) & ddpfromdt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                    strSql += Integration.clsMarkers.GetValue(3724696) & ddptodt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                End If
            Else
                strSql += Integration.clsMarkers.GetValue(3724874)
            End If
            strSql += Integration.clsMarkers.GetValue(1821633)
        End If
        ' This uses the same encryption step as every other query, with a fresh random key
        ' appended before encryption.
        If Integration.clsCompany.strConnectionMode = 1 Then
            Integration.clsCompany.strRandomKey = Rnd()
            strSql += Integration.clsMarkers.GetValue(38018) & Integration.clsCompany.strRandomKey
            Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38023) & strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, Integration.clsMarkers.GetValue(38056))
            Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38089) & strSql)
        End If

        ' Runs the back-office query with the same company, user, database and mode arguments as
        ' the verification query. It reuses the same err variable.
        dtBackOffice = Integration.clsDataAccess.GetDataTable(strSql, Integration.clsCompany.strCompanyCode, Integration.clsCompany.strUserCode, Integration.clsCompany.arrDatabases(0), err, Integration.clsCompany.strConnectionMode)

        ' Reference grids are bound only when rows come back. An empty or missing result clears
        ' their DataSource, like the verification grid.
        GrConLDBackOffice.DataSource = Nothing
        If Not dtBackOffice Is Nothing Then
            If dtBackOffice.Rows.Count > 0 Then
                GrConLDBackOffice.DataSource = dtBackOffice.DefaultView
                GrConLDBackOffice.DataSource = dtBackOffice.DefaultView
                Integration.clsCompany.FormatGrid(GrVwLDBackOffice)
            End If
        End If

        ' CDSL query. It uses the same date and option handling as the back-office query, and both
        ' database-type branches close with marker 1824317.
        If Integration.clsCompany.strDbType = Integration.clsMarkers.GetValue(2193) Then
            strSql = String.Empty
            strSql += Integration.clsMarkers.GetValue(3721827)
            strSql += Integration.clsMarkers.GetValue(3727021)
            strSql += Integration.clsMarkers.GetValue(3727211)
            strSql += Integration.clsMarkers.GetValue(3727330)
            strSql += Integration.clsMarkers.GetValue(3727462)
            strSql += Integration.clsMarkers.GetValue(3727610)
            strSql += Integration.clsMarkers.GetValue(3727754)
            strSql += Integration.clsMarkers.GetValue(3727865)
            strSql += Integration.clsMarkers.GetValue(3728057)
            strSql += Integration.clsMarkers.GetValue(3728138)
            strSql += Integration.clsMarkers.GetValue(3728288)
            strSql += Integration.clsMarkers.GetValue(3728446)
            strSql += Integration.clsMarkers.GetValue(3728616)
            strSql += Integration.clsMarkers.GetValue(3728782)
            strSql += Integration.clsMarkers.GetValue(3728918)
            strSql += Integration.clsMarkers.GetValue(3729084)
            strSql += Integration.clsMarkers.GetValue(3724141)
            strSql += Integration.clsMarkers.GetValue(3729246)
            strSql += Integration.clsMarkers.GetValue(3729339)
            strSql += Integration.clsMarkers.GetValue(3729529)
            strSql += Integration.clsMarkers.GetValue(3729725)
            strSql += Integration.clsMarkers.GetValue(3729913)
            If leOption.Text = Integration.clsMarkers.GetValue(1818571) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    strSql += Integration.clsMarkers.GetValue(3724370)
                    strSql += Integration.clsMarkers.GetValue(3724518) & ddpfromdt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                    strSql += Integration.clsMarkers.GetValue(3724696) & ddptodt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                End If
            Else
                strSql += Integration.clsMarkers.GetValue(3724874)
            End If
            strSql += Integration.clsMarkers.GetValue(1824317)
        Else
            strSql = String.Empty
            strSql += Integration.clsMarkers.GetValue(3730121)
            strSql += Integration.clsMarkers.GetValue(3722133)
            strSql += Integration.clsMarkers.GetValue(3730301)
            strSql += Integration.clsMarkers.GetValue(3730420)
            strSql += Integration.clsMarkers.GetValue(3730552)
            strSql += Integration.clsMarkers.GetValue(3730700)
            strSql += Integration.clsMarkers.GetValue(3730862)
            strSql += Integration.clsMarkers.GetValue(3728057)
            strSql += Integration.clsMarkers.GetValue(3730994)
            strSql += Integration.clsMarkers.GetValue(3728288)
            strSql += Integration.clsMarkers.GetValue(3728446)
            strSql += Integration.clsMarkers.GetValue(3728616)
            strSql += Integration.clsMarkers.GetValue(3723282)
            strSql += Integration.clsMarkers.GetValue(3731146)
            strSql += Integration.clsMarkers.GetValue(3731312)
            strSql += Integration.clsMarkers.GetValue(3731446)
            strSql += Integration.clsMarkers.GetValue(3731634)
            strSql += Integration.clsMarkers.GetValue(3731828)
            strSql += Integration.clsMarkers.GetValue(3732014)
            If leOption.Text = Integration.clsMarkers.GetValue(1818571) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    strSql += Integration.clsMarkers.GetValue(3724370)
                    strSql += Integration.clsMarkers.GetValue(3724518) & ddpfromdt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                    strSql += Integration.clsMarkers.GetValue(3724696) & ddptodt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                End If
            Else
                strSql += Integration.clsMarkers.GetValue(3724874)
            End If
            strSql += Integration.clsMarkers.GetValue(1824317)
        End If
        ' The CDSL query text is encrypted in mode 1 before it is sent, like the others.
        If Integration.clsCompany.strConnectionMode = 1 Then
            Integration.clsCompany.strRandomKey = Rnd()
            strSql += Integration.clsMarkers.GetValue(38018) & Integration.clsCompany.strRandomKey
            Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38023) & strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, Integration.clsMarkers.GetValue(38056))
            Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38089) & strSql)
        End If

        dtCDSL = Integration.clsDataAccess.GetDataTable(strSql, Integration.clsCompany.strCompanyCode, Integration.clsCompany.strUserCode, Integration.clsCompany.arrDatabases(0), err, Integration.clsCompany.strConnectionMode)

        ' The grid is cleared before binding, so a previous CDSL result is not left on screen when
        ' this query returns Nothing or no rows. FormatGrid runs only for a bound result.
        GrConLDCDSL.DataSource = Nothing
        If Not dtCDSL Is Nothing Then
            If dtCDSL.Rows.Count > 0 Then
                GrConLDCDSL.DataSource = dtCDSL.DefaultView
                Integration.clsCompany.FormatGrid(GrVwLDCDSL)
            End If
        End If

        'NSDL

        If Integration.clsCompany.strDbType = Integration.clsMarkers.GetValue(2193) Then
            ' NSDL query. Both database-type branches share their first eight pieces, and both
            ' close with marker 1843451. The date handling follows the same three cases as the
            ' other reference queries.
            strSql = String.Empty
            strSql += Integration.clsMarkers.GetValue(3721827)
            strSql += Integration.clsMarkers.GetValue(3727021)
            strSql += Integration.clsMarkers.GetValue(3732214)
            strSql += Integration.clsMarkers.GetValue(3732337)
            strSql += Integration.clsMarkers.GetValue(3732473)
            strSql += Integration.clsMarkers.GetValue(3732625)
            strSql += Integration.clsMarkers.GetValue(3732769)
            strSql += Integration.clsMarkers.GetValue(3732880)
            strSql += Integration.clsMarkers.GetValue(3733056)
            strSql += Integration.clsMarkers.GetValue(3733206)
            strSql += Integration.clsMarkers.GetValue(3733406)
            strSql += Integration.clsMarkers.GetValue(3723282)
            strSql += Integration.clsMarkers.GetValue(3733564)
            strSql += Integration.clsMarkers.GetValue(3724141)
            strSql += Integration.clsMarkers.GetValue(3733730)
            strSql += Integration.clsMarkers.GetValue(3733924)
            strSql += Integration.clsMarkers.GetValue(3734116)
            strSql += Integration.clsMarkers.GetValue(3734316)
            strSql += Integration.clsMarkers.GetValue(3734522)
            If leOption.Text = Integration.clsMarkers.GetValue(1818571) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    strSql += Integration.clsMarkers.GetValue(3724370)
                    strSql += Integration.clsMarkers.GetValue(3724518) & ddpfromdt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                    strSql += Integration.clsMarkers.GetValue(3724696) & ddptodt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                End If
            Else
                strSql += Integration.clsMarkers.GetValue(3724874)
            End If
            strSql += Integration.clsMarkers.GetValue(1843451)
        Else
            strSql = String.Empty
            strSql += Integration.clsMarkers.GetValue(3721827)
            strSql += Integration.clsMarkers.GetValue(3727021)
            strSql += Integration.clsMarkers.GetValue(3732214)
            strSql += Integration.clsMarkers.GetValue(3732337)
            strSql += Integration.clsMarkers.GetValue(3732473)
            strSql += Integration.clsMarkers.GetValue(3732625)
            strSql += Integration.clsMarkers.GetValue(3732769)
            strSql += Integration.clsMarkers.GetValue(3732880)
            strSql += Integration.clsMarkers.GetValue(3734674)
            strSql += Integration.clsMarkers.GetValue(3734916)
            strSql += Integration.clsMarkers.GetValue(3723282)
            strSql += Integration.clsMarkers.GetValue(3735120)
            strSql += Integration.clsMarkers.GetValue(3724141)
            strSql += Integration.clsMarkers.GetValue(3735288)
            strSql += Integration.clsMarkers.GetValue(3735480)
            strSql += Integration.clsMarkers.GetValue(3735670)
            strSql += Integration.clsMarkers.GetValue(3735868)
            If leOption.Text = Integration.clsMarkers.GetValue(1818571) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then
                    strSql += Integration.clsMarkers.GetValue(3724370)
                    strSql += Integration.clsMarkers.GetValue(3724518) & ddpfromdt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                    strSql += Integration.clsMarkers.GetValue(3724696) & ddptodt.Text.Replace("'", "''") & Integration.clsMarkers.GetValue(970527)
                End If
            Else
                strSql += Integration.clsMarkers.GetValue(3724874)
            End If
            strSql += Integration.clsMarkers.GetValue(1843451)
        End If
        ' The NSDL query text is encrypted in mode 1 before it is sent, like the others.
        If Integration.clsCompany.strConnectionMode = 1 Then
            Integration.clsCompany.strRandomKey = Rnd()
            strSql += Integration.clsMarkers.GetValue(38018) & Integration.clsCompany.strRandomKey
            Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38023) & strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, Integration.clsMarkers.GetValue(38056))
            Logger.WriteLog(LogCategory.Debug, Integration.clsMarkers.GetValue(38089) & strSql)
        End If

        ' Runs the NSDL query with the same arguments as the earlier queries and binds the result
        ' by the same clear-then-bind rule.
        dtNSDL = Integration.clsDataAccess.GetDataTable(strSql, Integration.clsCompany.strCompanyCode, Integration.clsCompany.strUserCode, Integration.clsCompany.arrDatabases(0), err, Integration.clsCompany.strConnectionMode)

        GrConLDNSDL.DataSource = Nothing
        If Not dtNSDL Is Nothing Then
            If dtNSDL.Rows.Count > 0 Then
                GrConLDNSDL.DataSource = dtNSDL.DefaultView
                Integration.clsCompany.FormatGrid(GrVwLDNSDL)
            End If
        End If
        ' strCurrentAction is set last, only after all four queries have been run and bound. An
        ' exception in any earlier step leaves it unchanged.
        strCurrentAction = Integration.clsMarkers.GetValue(149407)
    End Sub

End Class
