' Lets the user tick columns in three lists of client-data columns, read from tblColumns for the
' LD, CDSL and NSDL programs, then runs one query over TBLCLMAST and the tables owning the ticked
' columns, and shows, prints or exports the result. Load fills the three lists and shortens their
' captions. Each refresh first re-runs tabMain_Validated, which turns the ticked rows into a UNION
' query that feeds the sort-order lookup; it then checks the chosen sort column and builds the
' report SQL. The result is kept in moData for the report path, while the Excel path reads the
' results grid view. Option Compare Text makes string = and InStr in this file ignore case.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraRichEdit.Forms
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
''' <summary>
''' The form can only be closed through the toolbar's Exit item, which sets IsExiting before calling
''' Close; FormClosing cancels every other close.
''' </summary>
Public Class frmComRptClmast
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' The three column lists, one per program (LD, CDSL, NSDL). Each is bound to its grid through
    ''' DefaultView, so values set through the grid views land in these tables.
    ''' </summary>
    Dim moLdTable As New DataTable
    Dim moCDSLTable As New DataTable
    Dim moNSDLTable As New DataTable
    Dim mclToolBar As LDToolBar
    Dim mcSortstrcol As String = ""     'Take the Selected Fields for the Query
    Dim mcSortstrhead As String = ""
    Dim mColcount As Integer = 0
    ''' <summary>
    ''' The UNION query last built from the ticked rows by tabMain_Validated. It stays empty when
    ''' nothing is ticked, and frmRefresh stops on that.
    ''' </summary>
    Dim mcsort As String = ""
    ''' <summary>
    ''' Set only after Exit is confirmed. It lets FormClosing allow the close and stops
    ''' tabMain_Validated from warning about an empty selection while the form closes.
    ''' </summary>
    Private IsExiting As Boolean = False
    ''' <summary>
    ''' Result of the last successful refresh. frmReport binds the printed report to it, so before
    ''' the first refresh the report gets an empty table.
    ''' </summary>
    Dim moData As New DataTable

    Private Sub frmComRptClmast_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If e.KeyValue = Keys.R Or e.KeyValue = Keys.F3 Then
                Exit Sub
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' Builds the toolbar, prepares an empty two-column sort lookup, loads the three column lists
    ''' and then shortens their captions. The three lists must be bound before formatcaption runs,
    ''' because it reads and writes through the grid views.
    ''' </summary>
    Private Sub frmComRptClmast_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim larrinput As New ArrayList
        Dim lcSql As String = ""
        Dim lcErrMsg As String = ""
        Dim RepLDCeckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Dim RepCDSLCeckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Dim Repstrdata As New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Try
            Me.Top = 0 : Me.Left = 0
            ' The item click handler below dispatches on the names Refresh, Find, Ok, Excel and
            ' Exit.
            larrinput.Add("&Refresh$3")
            larrinput.Add("F&ind$0")
            larrinput.Add("&Ok$1")
            larrinput.Add("Ex&cel$4")
            larrinput.Add("&Exit$2")
            mclToolBar = New LDToolBar
            mclToolBar.LD_ToolBar(Me, brMainMenu, Bar1, larrinput)

            ' Space closes the sort lookup's popup. Together with the two settings below, the list
            ' opens only when the user asks for it, and typed search happens only inside the
            ' popup.
            leSortOrder.Properties.CloseUpKey = New KeyShortcut(Keys.Space)
            ddpFrom.DateTime = Date.Today
            ddpTo.DateTime = Date.Today
            lcSql = ""
            ' The condition on rownum matches no row, so the lookup starts empty but already has
            ' the two columns that tabMain_Validated's UNION query later supplies.
            lcSql += "Select '' as CCONTROLCAPTION , '' as CCOLUMNNAME from Dual where rownum <0"
            lcErrMsg = LD_FillLookUpCombo(leSortOrder, lcSql, gcUserId, gcUserPass, gcDataString(0), Nothing)
            leSortOrder.Properties.ShowDropDown = ShowDropDown.Never
            leSortOrder.Properties.SearchMode = SearchMode.OnlyInPopup

            leSortOrder.Properties.Columns.Add(New LookUpColumnInfo("CCONTROLCAPTION", 100, "Search Column"))
            leSortOrder.Properties.Columns.Add(New LookUpColumnInfo("CCOLUMNNAME", 100, "CCOLUMNNAME"))
            ' Only the caption is shown. The hidden CCOLUMNNAME, in the form TABLE.COLUMN, becomes
            ' the lookup's EditValue, which frmRefresh puts into its Order by clause.
            leSortOrder.Properties.Columns(1).Visible = False
            leSortOrder.Properties.DisplayMember = "CCONTROLCAPTION"
            leSortOrder.Properties.ValueMember = "CCOLUMNNAME"
            leSortOrder.ItemIndex = 0
            leSortOrder.Enabled = True

            ' Each list row carries the full caption, an empty short caption (filled by
            ' formatcaption), the column and table names, a tick flag starting at 0, and two
            ' lengths, both equal to the column name's length. Rows are limited to operator
            ' ZENSATRO, a non-blank column name, this program, and company code '0000' or the code
            ' in gCompanyinfo(16).
            lcSql = "Select tblColumns.cControlcaption as CLDCONTROLCAPTION, '' as CVALUE,'' as CLDCAPTION,tblColumns.cColumnname as CCOLUMNNAME,0 as NLDSELECT , tblColumns.cTablename as CLDTABLENAME,Length(tblcolumns.cColumnname) as NCOLUMNLENGTH,Length(tblColumns.cColumnname) as NDEFINELENGTH  from tblColumns where Upper(tblColumns.cOperator)=" & "'" & "ZENSATRO" & "'" & " and cColumnname <> ' ' and cProgramselected =" & "'" & "LD" & "'" & " and ccompcd in ('0000','" & gCompanyinfo(16) & "')"
            moLdTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
            grconLdback.DataSource = moLdTable.DefaultView

            lcSql = "Select tblColumns.cControlcaption as CCDSLCONTROLCAPTION, '' as CVALUE,'' as CCDSLCAPTION,tblColumns.cColumnname as CCOLUMNNAME,0 as NCDSLSELECT, tblColumns.cTablename as CCDSLTABLENAME,Length(tblcolumns.cColumnname) as NCOLUMNLENGTH,Length(tblColumns.cColumnname) as NDEFINELENGTH  from tblColumns where Upper(tblColumns.cOperator)=" & "'" & "ZENSATRO" & "'" & " and cColumnname <> ' ' and cProgramselected =" & "'" & "CDSL" & "'" & " and ccompcd in ('0000','" & gCompanyinfo(16) & "')"
            moCDSLTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
            grConCDSL.DataSource = moCDSLTable.DefaultView

            lcSql = "Select tblColumns.cControlcaption as CNSDLCONTROLCAPTION, '' as CVALUE,'' as CNSDLCAPTION,tblColumns.cColumnname as CCOLUMNNAME,0 as NNSDLSELECT, tblColumns.cTablename as CNSDLTABLENAME,Length(tblcolumns.cColumnname) as NCOLUMNLENGTH,Length(tblColumns.cColumnname) as NDEFINELENGTH  from tblColumns where Upper(tblColumns.cOperator)=" & "'" & "ZENSATRO" & "'" & " and cColumnname <> ' ' and cProgramselected =" & "'" & "NSDL" & "'" & " and ccompcd in ('0000','" & gCompanyinfo(16) & "')"
            moNSDLTable = LD_DataTable(lcSql, gcUserId, gcUserPass, gcDataString(0), lcErrMsg)
            grConNSDL.DataSource = moNSDLTable.DefaultView
            formatcaption()
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Routes toolbar clicks by item name. Refresh builds the result, Ok prints it, Find searches
    ''' the current list, Excel exports the result grid, and Exit closes the form after
    ''' confirmation.
    ''' </summary>
    Private Sub BarManagerComRptClmast_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            If e.Item.Name = "Refresh" Then
                frmRefresh()
            ElseIf e.Item.Name = "Ok" Then
                frmReport()
            ElseIf e.Item.Name = "Find" Then
                frmSearch()
            ElseIf e.Item.Name = "Exit" Then
                If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO -" + Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                    ' IsExiting must be true before Close runs, or FormClosing cancels the close.
                    ' The menu items re-enabled here include mnurptClmast, the item the Menu
                    ' property returns.
                    IsExiting = True
                    frmMenu.mnucompparameter.Enabled = True
                    frmMenu.mnCompany.Enabled = True
                    frmMenu.mnumandatory.Enabled = True
                    frmMenu.mnuResetDisplay.Enabled = True
                    frmMenu.mnurptClmast.Enabled = True
                    Me.Close()
                End If
            ElseIf e.Item.Name = "Excel" Then
                frmExcel()
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels any close that did not pass through the confirmed Exit path.
    ''' </summary>
    Private Sub frmComRptClmast_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.IsExiting = False Then
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' Also called directly by frmRefresh. Rebuilds mcsort from the ticked rows of all three lists,
    ''' in LD, CDSL, NSDL order, and loads the result into the sort lookup, so the lookup offers
    ''' only currently ticked columns.
    ''' </summary>
    Private Sub tabMain_Validated(ByVal Sender As Object, ByVal e As System.EventArgs) Handles tabMain.Validated
        Try
            Dim lcErrmsg As String = ""
            Dim lCnt As Integer = 0
            Dim lcSelectFlag As Boolean = False
            mcsort = ""
            If tabMain.TabIndex > 0 Then
                tabMain.TabIndex = 0
            Else
                tabMain.TabIndex = 1
            End If
            ' Filters are removed first so that row handles 0 to RowCount - 1 cover every row of
            ' the list, not just the rows that pass a filter.
            grVwLdBack.ClearColumnsFilter()
            If grVwLdBack.RowCount > 0 Then
                For lnrows As Integer = 0 To grVwLdBack.RowCount - 1
                    If grVwLdBack.GetRowCellValue(lnrows, "NLDSELECT").ToString() = "1" Then
                        ' Each ticked row adds one single-row select from Dual. For example, LD
                        ' caption "Client Name" on TBLCLMAST.CCLIENTNAME gives " Select 'LD-CLIENT
                        ' NAME' as CCONTROLCAPTION , 'TBLCLMAST.CCLIENTNAME' as CCOLUMNNAME from
                        ' Dual ", and every later row is joined on with " Union Select ".
                        mcsort = mcsort & IIf(Trim(mcsort) = "", " Select ", " Union Select ") & _
                                    "'" & "LD-" & _
                                    UCase(grVwLdBack.GetRowCellValue(lnrows, "CLDCONTROLCAPTION").ToString()) & _
                                    "'" & " as CCONTROLCAPTION , " & _
                                    "'" & UCase(grVwLdBack.GetRowCellValue(lnrows, "CLDTABLENAME").ToString()) & "." & _
                                    UCase(grVwLdBack.GetRowCellValue(lnrows, "CCOLUMNNAME").ToString()) & "'" & " as CCOLUMNNAME from Dual "
                    End If
                Next
            End If
            grVwCDSL.ClearColumnsFilter()
            If grVwCDSL.RowCount > 0 Then
                For lnrows As Integer = 0 To grVwCDSL.RowCount - 1
                    If grVwCDSL.GetRowCellValue(lnrows, "NCDSLSELECT").ToString() = "1" Then
                        mcsort = mcsort & IIf(Trim(mcsort) = "", " Select ", " Union Select ") & _
                                    "'" & "CDSL-" & _
                                    UCase(grVwCDSL.GetRowCellValue(lnrows, "CCDSLCONTROLCAPTION").ToString()) & _
                                    "'" & " as CCONTROLCAPTION , " & _
                                    "'" & UCase(grVwCDSL.GetRowCellValue(lnrows, "CCDSLTABLENAME").ToString()) & "." & _
                                    UCase(grVwCDSL.GetRowCellValue(lnrows, "CCOLUMNNAME").ToString()) & "'" & " as CCOLUMNNAME from Dual "
                    End If
                Next
            End If
            grVwNSDL.ClearColumnsFilter()
            For lnrows As Integer = 0 To grVwNSDL.RowCount - 1
                If grVwNSDL.GetRowCellValue(lnrows, "NNSDLSELECT").ToString() = "1" Then
                    mcsort = mcsort & IIf(Trim(mcsort) = "", " Select ", " Union select ") & _
                        "'" & "NSDL-" & _
                        UCase(grVwNSDL.GetRowCellValue(lnrows, "CNSDLCONTROLCAPTION").ToString()) & _
                        "'" & " as CCONTROLCAPTION , " & _
                        "'" & UCase(grVwNSDL.GetRowCellValue(lnrows, "CNSDLTABLENAME").ToString()) & "." & _
                        UCase(grVwNSDL.GetRowCellValue(lnrows, "CCOLUMNNAME").ToString()) & "'" & " as CCOLUMNNAME from Dual "
                End If
            Next
            ' When nothing is ticked, the warning is shown and the lookup keeps its previous data;
            ' frmRefresh then stops because mcsort is empty.
            If Me.IsExiting = False Then
                If mcsort = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("No Columns Selected Select Some Columns", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                    grVwLdBack.Focus()
                    Exit Sub
                Else
                    leSortOrder.Properties.DataSource = LD_DataTable(mcsort, gcUserId, gcUserPass, gcDataString(0), lcErrmsg).DefaultView
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the shared search dialog over the captions of the active tab's program, and focuses
    ''' the matching row when the search returns a single result.
    ''' </summary>
    Private Sub frmSearch()
        Try
            Using objSearch As New frmCommonSearch
            Dim lcsql As String = ""
            lcsql += " Select tblColumns.cControlcaption as ""Search Column"" from tblColumns where upper(tblColumns.cOperator)=" & "'" & "ZENSATRO" & "'" & " and cColumnname <> ' '  "
            Dim larrResults() As String, lnresultPos As Integer
            Select Case tabMain.SelectedTabPageIndex
                Case 0
                    ' A filter on the tick column, or a sort led by it, stops the search, and any
                    ' other sort is cleared, because the position the dialog returns is applied
                    ' directly as a row handle further down.
                    If InStr(grVwLdBack.FilterPanelText.Trim(), "[Select] = 'Checked'") > 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Filter Condition For Selected Columns are used.. Search Option is not available", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                        grVwLdBack.Focus()
                        Exit Sub
                    End If
                    If grVwLdBack.SortedColumns.Count > 0 Then
                        If grVwLdBack.SortedColumns(0).FieldName = "NLDSELECT" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Filter Condition For Selected Columns are used.. Search Option is not available", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                            grVwLdBack.Focus()
                            Exit Sub
                        End If
                    End If
                    lcsql = lcsql + " and cprogramselected ='LD' "
                    ' A Like filter typed in the grid narrows the search SQL as well. LikeLiteral
                    ' turns the panel text into a quoted, upper-cased SQL literal.
                    If InStr(grVwLdBack.FilterPanelText.Trim(), "Like") > 0 Then lcsql = lcsql + " and ucase(ccontrolcaption) like " + LikeLiteral(grVwLdBack.FilterPanelText.Trim())
                    grVwLdBack.ClearSorting()

                    If grVwLdBack.SortedColumns.Count = 0 Then objSearch.OrderBy = " "
                Case 1
                    If InStr(grVwCDSL.FilterPanelText.Trim(), "[Select] = 'Checked'") > 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Filter Condition For Selected Columns are used.. Search Option is not available", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                        grVwCDSL.Focus()
                        Exit Sub
                    End If
                    If grVwCDSL.SortedColumns.Count > 0 Then
                        If grVwCDSL.SortedColumns(0).FieldName = "NCDSLSELECT" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Filter Condition For Selected Columns are used.. Search Option is not available", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                            grVwCDSL.Focus()
                            Exit Sub
                        End If
                    End If
                    lcsql = lcsql + " and cprogramselected ='CDSL' "
                    If InStr(grVwCDSL.FilterPanelText.Trim(), "Like") > 0 Then lcsql = lcsql + " and ucase(ccontrolcaption) like " + LikeLiteral(grVwCDSL.FilterPanelText.Trim())
                    grVwCDSL.ClearSorting()
                    If grVwCDSL.SortedColumns.Count = 0 Then objSearch.OrderBy = " "
                Case 2
                    If InStr(grVwNSDL.FilterPanelText.Trim(), "[Select] = 'Checked'") > 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Filter Condition For Selected Columns are used.. Search Option is not available", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                        grVwNSDL.Focus()
                        Exit Sub
                    End If
                    If grVwNSDL.SortedColumns.Count > 0 Then
                        If grVwNSDL.SortedColumns(0).FieldName = "NNSDLSELECT" Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Filter Condition For Selected Columns are used.. Search Option is not available", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                            grVwNSDL.Focus()
                            Exit Sub
                        End If
                    End If
                    lcsql = lcsql + " and cprogramselected ='NSDL' "
                    If InStr(grVwNSDL.FilterPanelText.Trim(), "Like") > 0 Then lcsql = lcsql + " and ucase(ccontrolcaption) like " + LikeLiteral(grVwNSDL.FilterPanelText.Trim())
                    grVwNSDL.ClearSorting()
                    If grVwNSDL.SortedColumns.Count = 0 Then objSearch.OrderBy = " "
            End Select

            With objSearch
                .Text = "Report for Common Master"
                .StartPosition = FormStartPosition.CenterParent
                ' "Search Column" here matches the alias given to cControlcaption in the search
                ' SQL.
                .SearchFiledsList = "Search Column§ccontrolcaption"
                .SearchSQL = lcsql
                .ctxtSreachText.Text.ToUpper()

                .ShowDialog()

                ' An empty result list means the dialog returned nothing, so focus is left where
                ' it was.
                If .ResultList.Trim = "" Then Exit Sub
                larrResults = .ResultList.Split("¥")
                lnresultPos = .Position
            End With
            ' The row is focused only when the result list holds a single entry, that is, when it
            ' contains no ¥ separator.
            If InStr(objSearch.ResultList, "¥") = 0 Then
                Select Case tabMain.SelectedTabPageIndex
                    Case 0
                        grVwLdBack.FocusedRowHandle = lnresultPos 'This Line of Code assigns the Searched position to the grid row.
                    Case 1
                        grVwCDSL.FocusedRowHandle = lnresultPos
                    Case 2
                        grVwNSDL.FocusedRowHandle = lnresultPos
                End Select
            End If
            End Using
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Takes the text after the first "Like" (found in any case, under Option Compare Text),
    ''' upper-cases and trims it, removes one enclosing pair of single quotes, doubles any quotes
    ''' left inside, and returns it as a literal with a leading space. For example, "[Caption] Like
    ''' 'cli%'" gives " 'CLI%'".
    ''' </summary>
    Private Function LikeLiteral(ByVal lcFilter As String) As String
        Dim lcText As String = UCase(Mid(lcFilter, InStr(lcFilter, "Like") + 4)).Trim()
        If lcText.Length >= 2 AndAlso lcText.StartsWith("'") AndAlso lcText.EndsWith("'") Then
            lcText = lcText.Substring(1, lcText.Length - 2)
        End If
        Return " '" & lcText.Replace("'", "''") & "'"
    End Function

    ''' <summary>
    ''' Makes a quoted column alias from a short caption. Double quotes are removed so the caption
    ''' cannot end the quoted name early, and the text is cut to 30 characters. For example, "Cli
    ''' Ban Nam " gives ` as "Cli Ban Nam"`.
    ''' </summary>
    Private Function ColumnAlias(ByVal lcCaption As String) As String
        lcCaption = lcCaption.Trim().Replace("""", "")
        If lcCaption.Length > 30 Then lcCaption = lcCaption.Substring(0, 30)
        Return " as """ & lcCaption & """"
    End Function

    ''' <summary>
    ''' Only warns. The lookup's data is the DataView set by tabMain_Validated, and an empty view
    ''' means no column is ticked.
    ''' </summary>
    Private Sub leSortOrder_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles leSortOrder.ButtonClick
        Try
            Dim rowcount As Integer
            rowcount = TryCast(leSortOrder.Properties.DataSource, DataView).Count
            If rowcount > 0 Then
            Else
                DevExpress.XtraEditors.XtraMessageBox.Show("No Columns Selected Select Some Columns", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Builds and runs the report query. It rebuilds the sort list, requires a sort column that is
    ''' still ticked, joins TBLCLMAST with each owning table of the ticked columns, filters on the
    ''' account-opening date range and orders by the chosen column. It then binds the result, sizes
    ''' the columns and switches to the results tab.
    ''' </summary>
    Private Sub frmRefresh()
        Dim lnclmast As Integer = 0, lnClientBackOffice As Integer = 0, lnClientAccounts As Integer = 0
        Dim lnclbank As Integer = 0, lnClientDeposit As Integer = 0, lnclientSIP As Integer = 0
        Dim lcFromClause As String = "TBLCLMAST", lcWhereClause As String = "", lcSelectClause As String = "", lcGridField As String = ""
        Dim lcWholeCaption As String = "", lcColumnLen As String = "", lcSelectColumnStr As String = ""
        Dim lcErrmsg As String = "", lcsql As String = ""
        GrConAllDetails.DataSource = Nothing
        Try
            ' Rebuilds mcsort and the sort lookup from the current ticks, so the checks below see
            ' the selection as it is now.
            tabMain_Validated("S", Nothing)
            If mcsort = "" Then Exit Sub

            ' Strings.Trim returns an empty string for Nothing, so an unset sort value also counts
            ' as empty here.
            If Trim(leSortOrder.EditValue) = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Set the Sort Field from the Columns Selected", "ZENSATRO - " + Me.Text)
                leSortOrder.Focus()
                Exit Sub
            End If

            Dim lnSortclmast As Integer = 0, lnSortBackOffice As Integer = 0, lnSortAccounts As Integer = 0
            Dim lnSortBank As Integer = 0, lnSortDeposit As Integer = 0, lnSortSip As Integer = 0
            ' The sort value, TABLE.COLUMN, must match a row that is still ticked in one of the
            ' three lists; a column unticked after it was chosen for sorting is rejected. The =
            ' comparison ignores case under Option Compare Text.
            If grVwLdBack.RowCount > 0 Then
                For lncnt As Integer = 0 To grVwLdBack.RowCount - 1
                    If CType(grVwLdBack.GetRowCellValue(lncnt, "NLDSELECT"), String).ToString() = "1" Then
                        If UCase(CType(grVwLdBack.GetRowCellValue(lncnt, "CLDTABLENAME"), String).ToString().Trim()) & "." & CType(grVwLdBack.GetRowCellValue(lncnt, "CCOLUMNNAME"), String).ToString().Trim() = leSortOrder.GetColumnValue("CCOLUMNNAME").ToString().Trim() Then
                            lnSortclmast = 1
                        End If
                    End If
                Next
            End If
            If grVwCDSL.RowCount > 0 Then
                For lncnt As Integer = 0 To grVwCDSL.RowCount - 1
                    If CType(grVwCDSL.GetRowCellValue(lncnt, "NCDSLSELECT"), String).ToString() = "1" Then
                        If UCase(CType(grVwCDSL.GetRowCellValue(lncnt, "CCDSLTABLENAME"), String).ToString().Trim()) & "." & CType(grVwCDSL.GetRowCellValue(lncnt, "CCOLUMNNAME"), String).ToString().Trim() = leSortOrder.GetColumnValue("CCOLUMNNAME").ToString().Trim() Then
                            lnSortBackOffice = 1
                        End If
                    End If
                Next
            End If
            If grVwNSDL.RowCount > 0 Then
                For lncnt As Integer = 0 To grVwNSDL.RowCount - 1
                    If CType(grVwNSDL.GetRowCellValue(lncnt, "NNSDLSELECT"), String).ToString() = "1" Then
                        If UCase(CType(grVwNSDL.GetRowCellValue(lncnt, "CNSDLTABLENAME"), String).ToString()) & "." & CType(grVwNSDL.GetRowCellValue(lncnt, "CCOLUMNNAME"), String).ToString().Trim() = leSortOrder.GetColumnValue("CCOLUMNNAME").ToString().Trim() Then
                            lnSortAccounts = 1
                        End If
                    End If
                Next
            End If
            If lnSortclmast = 0 And lnSortBackOffice = 0 And lnSortAccounts = 0 And lnSortBank = 0 And lnSortDeposit = 0 And lnSortSip = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Selected Sort Field is Invalid", "ZENSATRO - " + Me.Text)
                Exit Sub
            End If
            ' The wait form stays up until one of the three exits below turns it off.
            WaitForm.Instance("Refreshing...", Me) = True
            For lncnt As Integer = 0 To grVwLdBack.RowCount - 1
                If CType(grVwLdBack.GetRowCellValue(lncnt, "NLDSELECT"), String).ToString() = "1" Then
                    ' A table enters the FROM list and the join list once, however many of its
                    ' columns are ticked, and TBLCLMAST, which the list starts with, never enters
                    ' again. InStr here ignores case under Option Compare Text.
                    If InStr("," & lcFromClause & ",", "," & UCase(CType(grVwLdBack.GetRowCellValue(lncnt, "CLDTABLENAME"), String).ToString()) & ",") = 0 Then
                        lcFromClause = lcFromClause & IIf(Trim(lcFromClause) = "", "", ",") & UCase((UCase(CType(grVwLdBack.GetRowCellValue(lncnt, "CLDTABLENAME"), String).ToString())))
                        ' Every added table is inner-joined to TBLCLMAST on nCommonClientNumber,
                        ' so only clients present in all chosen tables appear. For example,
                        ' ticking columns from tables A and B gives FROM "TBLCLMAST,A,B" and
                        ' "TBLCLMAST.nCommonclientnumber = A.nCommonClientNumber and
                        ' TBLCLMAST.nCommonclientnumber = B.nCommonClientNumber".
                        lcWhereClause = lcWhereClause & IIf(Trim(lcWhereClause) = "", "", " and ") & "TBLCLMAST.nCommonclientnumber = " & UCase(UCase(CType(grVwLdBack.GetRowCellValue(lncnt, "CLDTABLENAME"), String).ToString())) & ".nCommonClientNumber"
                    End If
                    ' Select-list order follows the lists, LD rows then CDSL then NSDL, each in
                    ' grid order. This fixes the result column positions from 2 onward that the
                    ' width loop walks.
                    lcSelectColumnStr = lcSelectColumnStr & IIf(Trim(lcSelectColumnStr) = "", "", ",") & CType(grVwLdBack.GetRowCellValue(lncnt, "CLDTABLENAME"), String).ToString() & "." & CType(grVwLdBack.GetRowCellValue(lncnt, "CCOLUMNNAME"), String).ToString() & ColumnAlias(CType(grVwLdBack.GetRowCellValue(lncnt, "CLDCAPTION"), String).ToString())
                    lcGridField = lcGridField & IIf(Trim(lcGridField) = "", "", "|") & CType(grVwLdBack.GetRowCellValue(lncnt, "CLDCAPTION"), String).ToString()
                    lcWholeCaption = lcWholeCaption & IIf(Trim(lcWholeCaption) = "", "", "|") & CType(grVwLdBack.GetRowCellValue(lncnt, "NCOLUMNLENGTH"), String).ToString()
                    lcColumnLen = lcColumnLen & IIf(Trim(lcColumnLen) = "", "", ",") & CType(grVwLdBack.GetRowCellValue(lncnt, "NCOLUMNLENGTH"), String).ToString()
                End If
            Next
            For lncnt As Integer = 0 To grVwCDSL.RowCount - 1
                If CType(grVwCDSL.GetRowCellValue(lncnt, "NCDSLSELECT"), String).ToString() = "1" Then
                    If InStr("," & lcFromClause & ",", "," & UCase(CType(grVwCDSL.GetRowCellValue(lncnt, "CCDSLTABLENAME"), String).ToString()) & ",") = 0 Then
                        lcFromClause = lcFromClause & IIf(Trim(lcFromClause) = "", "", ",") & UCase((CType(grVwCDSL.GetRowCellValue(lncnt, "CCDSLTABLENAME"), String).ToString()))
                        lcWhereClause = lcWhereClause & IIf(Trim(lcWhereClause) = "", "", " and ") & "TBLCLMAST.nCommonclientnumber = " & UCase(CType(grVwCDSL.GetRowCellValue(lncnt, "CCDSLTABLENAME"), String).ToString()) & ".nCommonclientnumber"
                    End If
                    lcSelectColumnStr = lcSelectColumnStr & IIf(Trim(lcSelectColumnStr) = "", "", ",") & CType(grVwCDSL.GetRowCellValue(lncnt, "CCDSLTABLENAME"), String).ToString() & "." & CType(grVwCDSL.GetRowCellValue(lncnt, "CCOLUMNNAME"), String).ToString() & ColumnAlias(CType(grVwCDSL.GetRowCellValue(lncnt, "CCDSLCAPTION"), String).ToString())
                    lcGridField = lcGridField & IIf(Trim(lcGridField) = "", "", "|") & CType(grVwCDSL.GetRowCellValue(lncnt, "CCDSLCAPTION"), String).ToString()
                    lcWholeCaption = lcWholeCaption & IIf(Trim(lcWholeCaption) = "", "", "|") & CType(grVwCDSL.GetRowCellValue(lncnt, "NCOLUMNLENGTH"), String).ToString()
                End If
            Next
            For lncnt As Integer = 0 To grVwNSDL.RowCount - 1
                If CType(grVwNSDL.GetRowCellValue(lncnt, "NNSDLSELECT"), String).ToString() = "1" Then
                    If InStr("," & lcFromClause & ",", "," & UCase(CType(grVwNSDL.GetRowCellValue(lncnt, "CNSDLTABLENAME"), String).ToString()) & ",") = 0 Then
                        lcFromClause = lcFromClause & IIf(Trim(lcFromClause) = "", "", ",") & UCase((CType(grVwNSDL.GetRowCellValue(lncnt, "CNSDLTABLENAME"), String).ToString()))
                        lcWhereClause = lcWhereClause & IIf(Trim(lcWhereClause) = "", "", " and ") & "TBLCLMAST.nCommonclientnumber = " & UCase(CType(grVwNSDL.GetRowCellValue(lncnt, "CNSDLTABLENAME"), String).ToString()) & ".nCommonclientnumber"
                    End If
                    lcSelectColumnStr = lcSelectColumnStr & IIf(Trim(lcSelectColumnStr) = "", "", ",") & CType(grVwNSDL.GetRowCellValue(lncnt, "CNSDLTABLENAME"), String).ToString() & "." & CType(grVwNSDL.GetRowCellValue(lncnt, "CCOLUMNNAME"), String).ToString() & ColumnAlias(CType(grVwNSDL.GetRowCellValue(lncnt, "CNSDLCAPTION"), String).ToString())
                    lcGridField = lcGridField & IIf(Trim(lcGridField) = "", "", "|") & CType(grVwNSDL.GetRowCellValue(lncnt, "CNSDLCAPTION"), String).ToString()
                    lcWholeCaption = lcWholeCaption & IIf(Trim(lcWholeCaption) = "", "", "|") & CType(grVwNSDL.GetRowCellValue(lncnt, "NCOLUMNLENGTH"), String).ToString()
                End If
            Next

            ' Client code and name always come first. When only TBLCLMAST columns are ticked, the
            ' join list is empty, and the IIf puts the date condition directly after Where instead
            ' of after " and ".
            lcsql = " Select tblClmast.cClientCode as ""Client Code"", tblClmast.cClientName as ""Client Name"", " & lcSelectColumnStr & " from " & lcFromClause & " Where " & lcWhereClause & IIf(Trim(lcWhereClause) = "", "", " and ")
            ' Both ends of the range are inclusive. The pickers' display text is parsed with the
            ' 'dd/mm/yyyy' mask, so it must be shown in that format.
            lcsql = lcsql & " tblclmast.dAccountopendon >= " & " to_date('" & ddpFrom.Text & "' , 'dd/mm/yyyy')  " & " and tblclmast.dAccountopendon <= " & " to_date('" & ddpTo.Text & "'  , 'dd/mm/yyyy') "
            Dim llClientStat As Boolean = False
            ' EditValue is the lookup's ValueMember, TABLE.COLUMN, so the result is sorted on that
            ' column.
            lcsql = lcsql & " Order by " & Trim(leSortOrder.EditValue)
            moData = LD_DataTable(lcsql, gcUserId, gcUserPass, gcDataString(0), lcErrmsg)
            ' Here an error text that does not start with "99" counts as a failure, and its text
            ' from the fourth character on is shown.
            If Not lcErrmsg.Substring(0, 2) = "99" Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, lcErrmsg.Substring(3), "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                WaitForm.Instance("Loading...", Nothing) = False
                Exit Sub
            End If
            If moData.Rows.Count = 0 Then
                DevExpress.XtraEditors.XtraMessageBox.Show(Me, "No data for this condition", "ZENSATRO - " + Me.Text, MessageBoxButtons.OK)
                WaitForm.Instance("Loading...", Nothing) = False
                Exit Sub
            End If
            ' Columns are cleared before rebinding so the view builds columns from this result's
            ' fields, not from an earlier refresh with a different selection.
            GrConAllDetails.DataSource = Nothing
            GrVwAllDetails.Columns.Clear()
            GrConAllDetails.DataSource = moData.DefaultView
            Dim width As Integer, colcolnwidth As Integer = 0, lbrwcount As Integer = 0, strdata As String = ""
            If moData.Rows.Count > 0 Then
                GrVwAllDetails.OptionsView.ColumnAutoWidth = False
                Dim rowhandle As Integer = 0
                Dim nwidth As Integer = 0
                Dim Totalwidth As Integer = 0
                ' Columns 0 and 1 are always client code and client name, so they get fixed
                ' widths.
                GrVwAllDetails.Columns(0).Width = 75
                GrVwAllDetails.Columns(1).Width = 200
                ' For each later column, the longest trimmed value is kept; a longer value
                ' replaces it, and an equal-length one does not.
                For colcount As Integer = 2 To moData.Columns.Count - 1
                    strdata = ""
                    For Rowcount As Integer = 0 To moData.Rows.Count - 1
                        If strdata = "" Then
                            strdata = moData.Rows(Rowcount)(colcount).ToString().Trim()
                        ElseIf moData.Rows(Rowcount)(colcount).ToString().Trim().Length > strdata.Length Then
                            strdata = moData.Rows(Rowcount)(colcount).ToString().Trim
                        Else
                            strdata = strdata
                        End If
                    Next
                    ' Width is 8 pixels per character of the alias or of the longest value,
                    ' whichever is longer. For example, alias "Dp Id" (5) and longest value
                    ' "ABCDEFGH" (8) give 64.
                    GrVwAllDetails.Columns(colcount).Width = GrVwAllDetails.Columns(colcount).FieldName.Length * 8
                    If strdata.Length > GrVwAllDetails.Columns(colcount).FieldName.Length Then GrVwAllDetails.Columns(colcount).Width = strdata.Length * 8
                    nwidth = nwidth + GrVwAllDetails.Columns(colcount).Width
                Next
                ' nwidth adds up only the columns from index 2 on; the fixed 75 and 200 of the
                ' first two columns are not included.
                GrConAllDetails.Width = nwidth
                ' Tab page 3 holds the results grid.
                tabMain.SelectedTabPageIndex = 3
            End If
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Prints moData through RptComClmast, with the results view's layout and the company details
    ''' in the report and page headers, and shows it in a preview dialog.
    ''' </summary>
    Private Sub frmReport()
        Try
            WaitForm.Instance("Exporting...", Me) = True
            Call SetCompanydetails()
            Dim lcReportCaption As String = "Common Master Report", lcReportFile As String = ""
            Dim mflux As New RptComClmast
            mflux.gcConClmast.DataSource = moData
            mflux.DataMember = moData.TableName
            ' With print auto-width off, the widths set in frmRefresh carry over to the printed
            ' grid instead of being fitted to the page.
            GrVwAllDetails.OptionsPrint.AutoWidth = False
            ' Copies the results view's layout, including column set and widths, into the report's
            ' grid view.
            mflux.grVWClmast.Assign(GrVwAllDetails, True)
            mflux.logoReportHeader.ImageUrl = "c:\Logo\Logo.Png"
            mflux.logoPageHeader.ImageUrl = "c:\Logo\Logo.Png"
            mflux.ctxtReportCompanyName.Text = gcCompanyName
            mflux.ctxtPageCompanyName.Text = gcCompanyName
            mflux.ctxtAddress123.Text = gccompanyAdd1.Trim & " " & gcCompanyAdd2.Trim & " " & gcCompanyAdd3.Trim
            mflux.ctxtCityPinCode.Text = gcCompanyCity.Trim & " " & gcCompanypin.Trim
            mflux.ctxtState.Text = gcCompanyState.Trim
            mflux.ctxtReportHeader.Text = lcReportCaption
            mflux.ctxtPageHeader.Text = lcReportCaption
            mflux.FillDataSource()
            mflux.ntxtReportRepNo.Text = 4
            mflux.ntxtPageRepNo.Text = 4
            mflux.ShowPreviewDialog()
            ' ShowPreviewDialog returns only when the preview closes, so the report is disposed
            ' after the user is done with it.
            mflux.Dispose()
            WaitForm.Instance("Loading...", Nothing) = False
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Tab on a ticked row replaces its short caption with the full trimmed caption, so that row's
    ''' result column uses the full caption as its alias.
    ''' </summary>
    Private Sub grVwLdBack_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwLdBack.KeyDown
        If Convert.ToBoolean(grVwLdBack.GetRowCellValue(grVwLdBack.FocusedRowHandle, "NLDSELECT")) = True Then
            If e.KeyCode = Keys.Tab Then
                Dim lnCurrentRow As Integer = grVwLdBack.FocusedRowHandle
                grVwLdBack.SetRowCellValue(lnCurrentRow, "CLDCAPTION", grVwLdBack.GetRowCellValue(lnCurrentRow, "CLDCONTROLCAPTION").ToString().Trim())
            End If
        End If
    End Sub

    ''' <summary>
    ''' Editing of the full caption is always cancelled, so it stays as loaded. The short caption
    ''' and the other columns remain editable.
    ''' </summary>
    Private Sub grVwLdBack_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwLdBack.ShowingEditor
        Try
            Dim llSelect As Boolean = Convert.ToBoolean(grVwLdBack.GetRowCellValue(grVwLdBack.FocusedRowHandle, "NLDSELECT"))
            Select Case grVwLdBack.FocusedColumn.FieldName
                Case "CLDCONTROLCAPTION"
                    e.Cancel = True
                Case "CLDCAPTION"
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Fills each list's caption column with a short header. A one-word caption is kept whole;
    ''' otherwise each word is cut to its first three characters. Every word gets a trailing space,
    ''' so "Client Bank Name" becomes "Cli Ban Nam " and "Pincode" becomes "Pincode "; ColumnAlias
    ''' trims the end. A null caption is taken as empty.
    ''' </summary>
    Private Sub formatcaption()
        Dim lcstr As String
        Dim strArr() As String
        Dim strvalue As String
        Dim lcstr1 As String
        Dim strArr1() As String
        Dim strvalue1 As String
        Dim lcstr2 As String
        Dim strArr2() As String
        Dim strvalue2 As String
        Try
            For lnRow As Integer = 0 To grVwLdBack.RowCount - 1
                lcstr = Convert.ToString(grVwLdBack.GetRowCellValue(lnRow, "CLDCONTROLCAPTION"))
                ' Split on a single space leaves an empty word for each extra space. Each empty
                ' word adds only the trailing space, so "Client  Code" becomes "Cli  Cod ".
                strArr = lcstr.Split(" ")
                strvalue = String.Empty
                For Each s As String In strArr
                    ' A one-element split means the caption has no space, and the word is kept
                    ' whole; words shorter than three characters are also kept whole.
                    If strArr.Length = 1 Then
                        strvalue = s
                    Else
                        If s.Length >= 3 Then
                            strvalue += s.Substring(0, 3)
                        Else
                            strvalue += s
                        End If
                    End If
                    strvalue += " "
                Next
                grVwLdBack.SetRowCellValue(lnRow, "CLDCAPTION", strvalue)
            Next
            For lnRow As Integer = 0 To grVwCDSL.RowCount - 1
                lcstr1 = Convert.ToString(grVwCDSL.GetRowCellValue(lnRow, "CCDSLCONTROLCAPTION"))
                strArr1 = lcstr1.Split(" ")
                strvalue1 = String.Empty
                For Each s As String In strArr1
                    If strArr1.Length = 1 Then
                        strvalue1 = s
                    Else
                        If s.Length >= 3 Then
                            strvalue1 += s.Substring(0, 3)
                        Else
                            strvalue1 += s
                        End If
                    End If
                    strvalue1 += " "
                Next
                grVwCDSL.SetRowCellValue(lnRow, "CCDSLCAPTION", strvalue1)
            Next
            For lnRow As Integer = 0 To grVwNSDL.RowCount - 1
                lcstr2 = Convert.ToString(grVwNSDL.GetRowCellValue(lnRow, "CNSDLCONTROLCAPTION"))
                strArr2 = lcstr2.Split(" ")
                strvalue2 = String.Empty
                For Each s As String In strArr2
                    If strArr2.Length = 1 Then
                        strvalue2 = s
                    Else
                        If s.Length >= 3 Then
                            strvalue2 += s.Substring(0, 3)
                        Else
                            strvalue2 += s
                        End If
                    End If
                    strvalue2 += " "
                Next
                grVwNSDL.SetRowCellValue(lnRow, "CNSDLCAPTION", strvalue2)
            Next
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same Tab behaviour as the LD list, applied to the CDSL list.
    ''' </summary>
    Private Sub grVwCDSL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwCDSL.KeyDown
        Try
            If Convert.ToBoolean(grVwCDSL.GetRowCellValue(grVwCDSL.FocusedRowHandle, "NCDSLSELECT")) = True Then
                If e.KeyCode = Keys.Tab Then
                    Dim lnCurrentRow As Integer = grVwCDSL.FocusedRowHandle
                    grVwCDSL.SetRowCellValue(lnCurrentRow, "CCDSLCAPTION", grVwCDSL.GetRowCellValue(lnCurrentRow, "CCDSLCONTROLCAPTION").ToString().Trim())
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grVwNSDL_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwNSDL.KeyDown
        Try
            If Convert.ToBoolean(grVwNSDL.GetRowCellValue(grVwNSDL.FocusedRowHandle, "NNSDLSELECT")) = True Then
                If e.KeyCode = Keys.Tab Then
                    Dim lnCurrentRow As Integer = grVwNSDL.FocusedRowHandle
                    grVwNSDL.SetRowCellValue(lnCurrentRow, "CNSDLCAPTION", grVwNSDL.GetRowCellValue(lnCurrentRow, "CNSDLCONTROLCAPTION").ToString().Trim())
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same editing rules as the LD list: the full CDSL caption can never be edited.
    ''' </summary>
    Private Sub grVwCDSL_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwCDSL.ShowingEditor
        Try
            Dim llSelect As Boolean = Convert.ToBoolean(grVwCDSL.GetRowCellValue(grVwCDSL.FocusedRowHandle, "NCDSLSELECT"))
            Select Case grVwCDSL.FocusedColumn.FieldName
                Case "CCDSLCONTROLCAPTION"
                    e.Cancel = True
                Case "CCDSLCAPTION"
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grVwNSDL_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwNSDL.ShowingEditor
        Try
            ' Here editing of the full caption is cancelled whenever llSelect is False.
            Dim llSelect As Boolean = Convert.ToBoolean(grVwNSDL.GetRowCellValue(grVwNSDL.FocusedRowHandle, "NNSDLSLSELECT"))
            Select Case grVwNSDL.FocusedColumn.FieldName
                Case "CNSDLCONTROLCAPTION"
                    If llSelect = False Then
                        e.Cancel = True
                    End If
                Case "CNSDLCAPTION"
            End Select
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' When the form is maximized, the main menu's logo and motto controls are sent behind other
    ''' controls.
    ''' </summary>
    Private Sub frmComRptClmast_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            If Me.WindowState = FormWindowState.Maximized Then
                frmMenu.PicApexLogo.SendToBack()
                frmMenu.PnlCntrApexlogo.SendToBack()
                frmMenu.lblapexMoto.SendToBack()
                frmMenu.PnlApexMoto.SendToBack()
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Exports the results grid view, not moData, so what is exported is what the grid currently
    ''' shows.
    ''' </summary>
    Private Sub frmExcel()
        If GrVwAllDetails.RowCount = 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Details to Export ", "ZENSATRO - " + Me.Text)
            Exit Sub
        End If

        FrmSpreadSheet.ShowDocument(GrVwAllDetails, Me, True, Nothing, Nothing, False, False, False)
    End Sub

    ''' <summary>
    ''' The menu item linked to this form; the Exit path re-enables this same item.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return frmMenu.mnurptClmast
        End Get
    End Property

End Class
