' Loads four result sets into four grids for one verification screen, and all of the work is done
' by verifyClient. Each query's text is joined from TextStore fragments. Which fragments are used
' depends on the leOption selection, the UBO_CODE and UBO_TYPE flags, company setting 16, the
' login level, the two date pickers and the maker text box. When ServerType matches a stored
' value, each query gets a random suffix, is logged, is encrypted and is logged again before
' GetDataTable runs it. The first result also gets per-row id lookups, fixed column layout and
' captions. EscapeSql doubles the single quotes in every piece of user text spliced into a query.
Option Compare Text

Imports TORVEDOR.TORVEDOR
Imports CCMService.Common

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs the four loads in a fixed order: the first grid, then the three sections marked below.
    ''' After the first grid is bound, it resets the counters and button states. The last three
    ''' loads only rebind a grid when their query returns rows. c1signal is set at the very end,
    ''' after all four tables have been fetched.
    ''' </summary>
    Private Sub verifyClient()

        '-----Fetching Data of ExChange------------
        Dim str As String
        ' Option Compare Text makes this and every other = or <> string test in the file compare
        ' without regard to letter case. This test splits the first query into two families, and
        ' only this family gets the date-range clause further down.
        If leOption.Text = TextStore.GetText(1827957) Then

            ' In UBO_CODE mode the first query is a fixed run of fragments, and company setting
            ' 16, UBO_TYPE and the login level add nothing to it.
            If VariableClass.UBO_CODE = TextStore.GetText(2193) Then
                str = ""
                str += TextStore.GetText(1827980)
                str += TextStore.GetText(1828174)
                str += TextStore.GetText(1828348)
                str += TextStore.GetText(1828484)
                str += TextStore.GetText(1828638)
                str += TextStore.GetText(1828888)
                str += TextStore.GetText(1829120)
                str += TextStore.GetText(1829272)
                str += TextStore.GetText(1829402)
                str += TextStore.GetText(1829588)
                str += TextStore.GetText(1829657)
                str += TextStore.GetText(1829744)

            Else
                ' The fragments are joined into one statement, so their order is part of the query
                ' text. Moving or dropping one breaks the statement.
                str = ""
                str += TextStore.GetText(1829910)
                ' Company setting 16 is compared against two different stored values in this
                ' branch: this one adds a fragment, and the one at the login-level test adds a
                ' filter.
                If VariableClass.CompanySettings(16) = TextStore.GetText(85573) Then str += TextStore.GetText(1830025)
                str += TextStore.GetText(1830132)
                str += TextStore.GetText(1830215)
                str += TextStore.GetText(1828348)
                str += TextStore.GetText(1828484)
                str += TextStore.GetText(1830387)
                ' UBO_TYPE adds fragments in three separate places in this statement. When
                ' editing, keep all three in step, since together they form one part of the query.
                If VariableClass.UBO_TYPE = TextStore.GetText(2193) Then str += TextStore.GetText(1830791)
                str += TextStore.GetText(1830957)
                ' The middle UBO_TYPE block is the longest addition. It appears again, almost the
                ' same, in the second family below, where only its first and fifth fragments
                ' differ.
                If VariableClass.UBO_TYPE = TextStore.GetText(2193) Then
                    str += TextStore.GetText(1831227)
                    str += TextStore.GetText(1831264)
                    str += TextStore.GetText(1831335)
                    str += TextStore.GetText(1831458)
                    str += TextStore.GetText(1831523)
                    str += TextStore.GetText(1831612)
                    str += TextStore.GetText(1831746)
                    str += TextStore.GetText(1831843)
                    str += TextStore.GetText(1831934)
                    str += TextStore.GetText(1832007)
                    str += TextStore.GetText(1832036)
                    str += TextStore.GetText(1097962)
                    str += TextStore.GetText(1832127)
                End If
                str += TextStore.GetText(1832200)
                str += TextStore.GetText(1832281)
                str += TextStore.GetText(1829272)
                str += TextStore.GetText(1832350)
                str += TextStore.GetText(1829744)
                str += TextStore.GetText(1832461)
                str += TextStore.GetText(1832597)
                If VariableClass.UBO_TYPE = TextStore.GetText(2193) Then
                    str += TextStore.GetText(1832733)
                    str += TextStore.GetText(1832858)
                End If
                ' Only branch-level logins add this filter, and only when setting 16 matches its
                ' second stored value. The condition text comes from GetFilterCondition, called
                ' with two stored arguments.
                If VariableClass.LoginLevel = VariableClass.LoginLevels.Branch And VariableClass.CompanySettings(16) = TextStore.GetText(1186813) Then
                    str += TextStore.GetText(1832979)
                    str += TextStore.GetText(1833086)
                    str += VariableClass.GetFilterCondition(TextStore.GetText(1092762), TextStore.GetText(1092823))
                End If
                str += TextStore.GetText(1833161)
            End If

            ' The date clause is added only when both pickers hold text. If either one is blank,
            ' the first query has no date restriction at all. The picker text is inserted as
            ' shown, with only its quotes doubled.
            If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then

                str += TextStore.GetText(1833264)
                str += EscapeSql(ddpfromdt.Text)
                str += TextStore.GetText(970527)
                str += TextStore.GetText(1833440)
                str += EscapeSql(ddptodt.Text)
                str += TextStore.GetText(970527)

            End If
        Else

            ' The second family never receives a date clause. A date range entered here affects
            ' only the last three queries, which check leOption themselves.
            If VariableClass.UBO_CODE = TextStore.GetText(2193) Then
                str = ""
                str += TextStore.GetText(1833616)
                str += TextStore.GetText(1833812)
                str += TextStore.GetText(1833976)
                str += TextStore.GetText(1828484)
                str += TextStore.GetText(1834112)
                str += TextStore.GetText(1834350)
                str += TextStore.GetText(1829120)
                str += TextStore.GetText(1834548)
                str += TextStore.GetText(1829272)
                str += TextStore.GetText(1834734)
            Else
                ' This else-branch follows the same pattern as the first family's else-branch. It
                ' differs in a few fragments and has no login-level filter.
                str = ""
                str += TextStore.GetText(1829910)
                If VariableClass.CompanySettings(16) = TextStore.GetText(85573) Then str += TextStore.GetText(1830025)
                str += TextStore.GetText(1830132)
                str += TextStore.GetText(1834896)
                str += TextStore.GetText(1828348)
                str += TextStore.GetText(1828484)
                str += TextStore.GetText(1835066)
                If VariableClass.UBO_TYPE = TextStore.GetText(2193) Then str += TextStore.GetText(1835458)
                str += TextStore.GetText(1835624)
                If VariableClass.UBO_TYPE = TextStore.GetText(2193) Then
                    str += TextStore.GetText(1835858)
                    str += TextStore.GetText(1831264)
                    str += TextStore.GetText(1831335)
                    str += TextStore.GetText(1831458)
                    str += TextStore.GetText(1835897)
                    str += TextStore.GetText(1831612)
                    str += TextStore.GetText(1831746)
                    str += TextStore.GetText(1831843)
                    str += TextStore.GetText(1831934)
                    str += TextStore.GetText(1832007)
                    str += TextStore.GetText(1832036)
                    str += TextStore.GetText(1097962)
                    str += TextStore.GetText(1832127)
                End If
                str += TextStore.GetText(1835988)
                str += TextStore.GetText(1836122)
                str += TextStore.GetText(1832461)
                str += TextStore.GetText(1832597)
                If VariableClass.UBO_TYPE = TextStore.GetText(2193) Then
                    str += TextStore.GetText(1832733)
                    str += TextStore.GetText(1832858)
                End If
                str += TextStore.GetText(1833161)
            End If
        End If
        ' These four trailing fragments are added only when some text has been built and setting
        ' 16 matches its first stored value. They come before the maker filter and the closing
        ' fragment.
        If str.ToString.Trim <> "" And VariableClass.CompanySettings(16) = TextStore.GetText(85573) Then
            str += TextStore.GetText(1836235)
            str += TextStore.GetText(1836362)
            str += TextStore.GetText(1836508)
            str += TextStore.GetText(1836523)
        End If

        ' A non-blank maker box adds a filter. The trimmed, quote-doubled text goes between two
        ' fixed fragments, so a maker of a'b is inserted as a''b.
        If ctxtMaker.Text.Trim() <> "" Then str = str + TextStore.GetText(1818212) + EscapeSql(ctxtMaker.Text.Trim()) + TextStore.GetText(14452)

        ' The closing fragment is appended last, after every optional filter, so it has to stay
        ' after the maker test.
        If str.ToString.Trim <> "" Then
            str += TextStore.GetText(1818279)
        End If
        ' The random suffix is added before encryption so it sits inside the encrypted text. The
        ' query is logged once plain and once encrypted. The same four steps repeat for each query
        ' below.
        If (VariableClass.ServerType = TextStore.GetText(38015)) Then
            VariableClass.rndVal = Rnd()
            str += TextStore.GetText(38018) + VariableClass.rndVal
            Logger.WriteLog(LogCategory.Query, TextStore.GetText(38023) + str)
            str = CCMService.Common.CommonCryptoEngine.EncryptSql(str, TextStore.GetText(38056))
            Logger.WriteLog(LogCategory.Query, TextStore.GetText(38089) + str)
        End If
        ' Holds the first table's row count as text for the label, with "0" used when no table
        ' came back.
        Dim sendClient As String
        ' This same countRow, together with total_NoRow(0), is passed to all four GetDataTable
        ' calls.
        Dim countRow As String = Nothing

        ' exchangeDt can come back as Nothing, so every later use of it is guarded.
        exchangeDt = GetDataTable(str, con, Con_String, total_NoRow(0), countRow, VariableClass.ServerType)

        ' In UBO_TYPE mode, rows whose status is 2 get their id column replaced by a second lookup
        ' before the table is bound. Other rows keep the id the query returned.
        If VariableClass.UBO_TYPE = TextStore.GetText(2193) AndAlso exchangeDt IsNot Nothing Then
            For i As Integer = 0 To exchangeDt.Rows.Count - 1
                ' These three columns are read by name, so the query must return all of them. A
                ' missing name makes DataRow.Item throw.
                Dim clientcode As String = exchangeDt.Rows(i).Item(TextStore.GetText(1374463)).ToString
                Dim f_status As String = exchangeDt.Rows(i).Item(TextStore.GetText(1374546)).ToString
                Dim bo_id As String = exchangeDt.Rows(i).Item(TextStore.GetText(1538634)).ToString

                ' f_status is a string compared with an integer, so it is converted to a number
                ' first. An empty or non-numeric status is skipped here.
                Dim statusNum As Double
                ' Status text "2" or "2.0" parses to 2 and gets the lookup. Text such as "3" or
                ' "x" leaves the row unchanged.
                If Double.TryParse(f_status, statusNum) AndAlso statusNum = 2 Then

                    ' The lookup query is built from the escaped, trimmed client code and status
                    ' text, and gets the same suffix and encryption step as the main queries.
                    Dim vastr As String = TextStore.GetText(1818350) + EscapeSql(clientcode.Trim) + TextStore.GetText(1818522) + EscapeSql(f_status.Trim) + TextStore.GetText(1124398)
                    If VariableClass.ServerType = TextStore.GetText(38015) Then
                        VariableClass.rndVal = Rnd()
                        vastr += TextStore.GetText(38018) + VariableClass.rndVal
                        Logger.WriteLog(LogCategory.Query, TextStore.GetText(38023) + vastr)
                        vastr = CCMService.Common.CommonCryptoEngine.EncryptSql(vastr, TextStore.GetText(38056))
                        Logger.WriteLog(LogCategory.Query, TextStore.GetText(38089) + vastr)
                    End If

                    ' A new clsValidate is created for each matching row. GetRecord receives
                    ' ServerType converted to an Integer.
                    Dim validate As New clsValidate
                    Dim b_id As String = validate.GetRecord(vastr, CInt(VariableClass.ServerType))


                    ' The row is changed in the DataTable itself, before the grid is bound below,
                    ' so the grid shows the looked-up value.
                    exchangeDt.Rows(i).Item(TextStore.GetText(1538634)) = b_id


                End If

            Next

        End If
        ' A null or empty first result clears the grid, so rows from an earlier run are not left
        ' on screen.
        If exchangeDt IsNot Nothing Then
            If exchangeDt.Rows.Count > 0 Then
                grConVerifyClient.DataSource = exchangeDt.DefaultView
                ' Each column is named directly, so every name here must exist in the view's
                ' column set. Two columns are editable, and the rest named here are read-only or
                ' only shown or hidden.
                With grVwVerifyClient
                    .Columns(TextStore.GetText(1374311)).OptionsColumn.AllowEdit = False
                    .Columns(TextStore.GetText(1374388)).OptionsColumn.AllowEdit = False
                    ' The final order comes from the block of VisibleIndex settings below, with
                    ' positions 0 through 8, or 0 through 10 when UBO_TYPE matches.
                    .Columns(TextStore.GetText(1374311)).VisibleIndex = 0
                    .Columns(TextStore.GetText(1812811)).Visible = True
                    .Columns(TextStore.GetText(1812811)).OptionsColumn.AllowEdit = True
                    .Columns(TextStore.GetText(1812777)).Visible = True
                    .Columns(TextStore.GetText(1812777)).OptionsColumn.AllowEdit = True
                    .Columns(TextStore.GetText(1767853)).Visible = True
                    .Columns(TextStore.GetText(1767853)).OptionsColumn.AllowEdit = False
                    .Columns(TextStore.GetText(1813009)).Visible = True
                    .Columns(TextStore.GetText(1813097)).Visible = True
                    ' These two columns are shown and placed only in UBO_TYPE mode. In other modes
                    ' their visibility is left as it was.
                    If VariableClass.UBO_TYPE = TextStore.GetText(2193) Then
                        .Columns(TextStore.GetText(1813252)).Visible = True
                        .Columns(TextStore.GetText(1813294)).Visible = True
                    End If
                    .Columns(TextStore.GetText(1538634)).Visible = True
                    .Columns(TextStore.GetText(1538634)).OptionsColumn.AllowEdit = False
                    .Columns(TextStore.GetText(1813158)).Visible = True
                    .Columns(TextStore.GetText(1813158)).OptionsColumn.AllowEdit = False
                    ' Three columns stay in the data but are hidden from the grid.
                    .Columns(TextStore.GetText(1813387)).Visible = False
                    .Columns(TextStore.GetText(1812891)).Visible = False
                    .Columns(TextStore.GetText(1738855)).Visible = False
                    .Columns(TextStore.GetText(1374388)).VisibleIndex = 1
                    .Columns(TextStore.GetText(1812811)).VisibleIndex = 2
                    .Columns(TextStore.GetText(1812777)).VisibleIndex = 3
                    .Columns(TextStore.GetText(1767853)).VisibleIndex = 4
                    .Columns(TextStore.GetText(1813009)).VisibleIndex = 5
                    .Columns(TextStore.GetText(1813097)).VisibleIndex = 6
                    .Columns(TextStore.GetText(1538634)).VisibleIndex = 7
                    .Columns(TextStore.GetText(1813158)).VisibleIndex = 8
                    If VariableClass.UBO_TYPE = TextStore.GetText(2193) Then
                        .Columns(TextStore.GetText(1813252)).VisibleIndex = 9
                        .Columns(TextStore.GetText(1813294)).VisibleIndex = 10
                    End If
                    .ShowFindPanel()
                    .OptionsMenu.EnableColumnMenu = True
                End With
                With grVwVerifyClient.OptionsCustomization
                    ' With column moving turned off, users cannot rearrange the fixed order set
                    ' above. Sorting, filtering and grouping stay enabled.
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With

                Dim nfiltercol As Integer
                ' Every column in the view gets a checked-list filter popup, hidden columns
                ' included.
                For nfiltercol = 0 To grVwVerifyClient.Columns.Count - 1
                    grVwVerifyClient.Columns(nfiltercol).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next
                ' Whole-row multi-selection lets several rows be selected at once.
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
        ' Example: a first result with 25 rows sets lblText1 to its stored prefix followed by
        ' "25". A null table gives "0".
        sendClient = If(exchangeDt IsNot Nothing, exchangeDt.Rows.Count.ToString(), "0")

        lblText1.Text = TextStore.GetText(1836691) + sendClient

        ' The second label is reset to 0 and mncount is cleared, so every load starts with a zero
        ' count.
        lblText2.Text = TextStore.GetText(1836748) & 0

        mncount = 0


        ' After a load, refresh is disabled and save, export and exit are enabled, whatever the
        ' first query returned.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True

        '-----Fetching Data of ExChange------------
        If exchangeDt IsNot Nothing Then
        ' Captions are set on the DataTable columns, which include four columns the grid setup
        ' above never names. DataColumnCollection returns Nothing for an unknown name, so each of
        ' these names must be in the result.
        exchangeDt.Columns(TextStore.GetText(1374311)).Caption = TextStore.GetText(1374288)
        exchangeDt.Columns(TextStore.GetText(1374388)).Caption = TextStore.GetText(1374365)
        exchangeDt.Columns(TextStore.GetText(1812777)).Caption = TextStore.GetText(1120939)
        exchangeDt.Columns(TextStore.GetText(1366757)).Caption = TextStore.GetText(65495)
        exchangeDt.Columns(TextStore.GetText(1812811)).Caption = TextStore.GetText(1790028)
        exchangeDt.Columns(TextStore.GetText(1767889)).Caption = TextStore.GetText(1262973)
        exchangeDt.Columns(TextStore.GetText(1767853)).Caption = TextStore.GetText(1818641)
        exchangeDt.Columns(TextStore.GetText(1812891)).Caption = TextStore.GetText(1818668)
        exchangeDt.Columns(TextStore.GetText(1374463)).Caption = TextStore.GetText(1818691)
        exchangeDt.Columns(TextStore.GetText(1738855)).Caption = TextStore.GetText(1813627)
        exchangeDt.Columns(TextStore.GetText(1813009)).Caption = TextStore.GetText(1818732)
        exchangeDt.Columns(TextStore.GetText(1374546)).Caption = TextStore.GetText(1818767)
        exchangeDt.Columns(TextStore.GetText(1813097)).Caption = TextStore.GetText(65469)
        exchangeDt.Columns(TextStore.GetText(1538634)).Caption = TextStore.GetText(1282187)
        exchangeDt.Columns(TextStore.GetText(1813158)).Caption = TextStore.GetText(1556056)
        End If


        '-----Fetching Data of Back Office ------------
        Dim str1 As String
        ' The back-office query has a separate fragment list for UBO_CODE mode. Both lists then
        ' take the same date-or-alternative clause and differ in their closing fragment.
        If VariableClass.UBO_CODE = TextStore.GetText(2193) Then

            str1 = ""
            str1 += TextStore.GetText(1836787)
            str1 += TextStore.GetText(1837265)
            str1 += TextStore.GetText(1837447)
            str1 += TextStore.GetText(1837649)
            str1 += TextStore.GetText(1837975)
            str1 += TextStore.GetText(1838223)
            str1 += TextStore.GetText(1820404)
            str1 += TextStore.GetText(1820558)
            str1 += TextStore.GetText(1820714)
            str1 += TextStore.GetText(1838387)
            str1 += TextStore.GetText(1820844)
            str1 += TextStore.GetText(1838533)
            str1 += TextStore.GetText(1838620)

            ' When leOption matches but either date is blank, neither the date clause nor the
            ' alternative fragment is added.
            If leOption.Text = TextStore.GetText(1827957) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then

                    str1 += TextStore.GetText(1838713)
                    str1 += TextStore.GetText(1833264)
                    str1 += EscapeSql(ddpfromdt.Text)
                    str1 += TextStore.GetText(970527)
                    str1 += TextStore.GetText(1833440)
                    str1 += EscapeSql(ddptodt.Text)
                    str1 += TextStore.GetText(970527)

                End If
            Else
                ' In the other leOption mode, a fixed fragment takes the place of the date clause.
                str1 += TextStore.GetText(1838859)
            End If
            str1 += TextStore.GetText(1824317)
        Else

            str1 = ""
            str1 += TextStore.GetText(1818806)
            str1 += TextStore.GetText(1819284)
            str1 += TextStore.GetText(1819466)
            str1 += TextStore.GetText(1819670)
            str1 += TextStore.GetText(1838934)
            str1 += TextStore.GetText(1820240)
            str1 += TextStore.GetText(1820404)
            str1 += TextStore.GetText(1820558)
            str1 += TextStore.GetText(1820714)
            str1 += TextStore.GetText(1820844)
            str1 += TextStore.GetText(1838620)

            If leOption.Text = TextStore.GetText(1827957) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then

                    str1 += TextStore.GetText(1838713)
                    str1 += TextStore.GetText(1833264)
                    str1 += EscapeSql(ddpfromdt.Text)
                    str1 += TextStore.GetText(970527)
                    str1 += TextStore.GetText(1833440)
                    str1 += EscapeSql(ddptodt.Text)
                    str1 += TextStore.GetText(970527)

                End If
            Else
                str1 += TextStore.GetText(1838859)
            End If
            str1 += TextStore.GetText(1821633)
        End If
        ' This is the same suffix, log, encrypt and log sequence used for the first query.
        If VariableClass.ServerType = TextStore.GetText(38015) Then
            VariableClass.rndVal = Rnd()
            str1 += TextStore.GetText(38018) + VariableClass.rndVal
            Logger.WriteLog(LogCategory.Query, TextStore.GetText(38023) + str1)
            str1 = CCMService.Common.CommonCryptoEngine.EncryptSql(str1, TextStore.GetText(38056))
            Logger.WriteLog(LogCategory.Query, TextStore.GetText(38089) + str1)
        End If

        ' Unlike the first grid, this grid is rebound only when rows come back. A null or empty
        ' result leaves any earlier binding in place.
        exchangeDt1 = GetDataTable(str1, con, Con_String, total_NoRow(0), countRow, VariableClass.ServerType)

        If exchangeDt1 IsNot Nothing Then
            If exchangeDt1.Rows.Count > 0 Then
                GrConLDBackOffice.DataSource = exchangeDt1.DefaultView

                GrConLDBackOffice.DataSource = exchangeDt1.DefaultView

                ' The view is handed to fcommanFunction only after its data source is set.
                fcommanFunction(Me.GrVwLDBackOffice)


            End If
        End If

        '-----Fetching Data of Back Office ------------


        '-----Fetching Data of LDCDSL ------------
        Dim str2 As String
        ' The LDCDSL query has the same shape as the back-office one. Its UBO_CODE list has one
        ' fragment more than the other list.
        If VariableClass.UBO_CODE = TextStore.GetText(2193) Then

            str2 = ""
            str2 += TextStore.GetText(1839282)
            str2 += TextStore.GetText(1839694)
            str2 += TextStore.GetText(1839946)
            str2 += TextStore.GetText(1840172)
            str2 += TextStore.GetText(1840422)
            str2 += TextStore.GetText(1840712)
            str2 += TextStore.GetText(1841020)
            str2 += TextStore.GetText(1841310)
            str2 += TextStore.GetText(1820844)
            str2 += TextStore.GetText(1841466)
            str2 += TextStore.GetText(1823565)
            str2 += TextStore.GetText(1823749)
            str2 += TextStore.GetText(1823939)
            str2 += TextStore.GetText(1841553)
            str2 += TextStore.GetText(1838620)

            If leOption.Text = TextStore.GetText(1827957) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then

                    str2 += TextStore.GetText(1838713)
                    str2 += TextStore.GetText(1833264)
                    str2 += EscapeSql(ddpfromdt.Text)
                    str2 += TextStore.GetText(970527)
                    str2 += TextStore.GetText(1833440)
                    str2 += EscapeSql(ddptodt.Text)
                    str2 += TextStore.GetText(970527)

                End If
            Else
                str2 += TextStore.GetText(1838859)
            End If
            ' Both branches of this query end with the same closing fragment.
            str2 += TextStore.GetText(1824317)
        Else

            str2 = ""
            str2 += TextStore.GetText(1821706)
            str2 += TextStore.GetText(1822088)
            str2 += TextStore.GetText(1822207)
            str2 += TextStore.GetText(1822343)
            str2 += TextStore.GetText(1822559)
            str2 += TextStore.GetText(1822827)
            str2 += TextStore.GetText(1841755)
            str2 += TextStore.GetText(1823401)
            str2 += TextStore.GetText(1820844)
            str2 += TextStore.GetText(1823565)
            str2 += TextStore.GetText(1823749)
            str2 += TextStore.GetText(1823939)
            str2 += TextStore.GetText(1824121)
            str2 += TextStore.GetText(1838620)

            If leOption.Text = TextStore.GetText(1827957) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then

                    str2 += TextStore.GetText(1838713)
                    str2 += TextStore.GetText(1833264)
                    str2 += EscapeSql(ddpfromdt.Text)
                    str2 += TextStore.GetText(970527)
                    str2 += TextStore.GetText(1833440)
                    str2 += EscapeSql(ddptodt.Text)
                    str2 += TextStore.GetText(970527)

                End If
            Else
                str2 += TextStore.GetText(1838859)
            End If
            str2 += TextStore.GetText(1824317)
        End If

        ' This is the same encryption step again, applied to the third query before it runs.
        If VariableClass.ServerType = TextStore.GetText(38015) Then
            VariableClass.rndVal = Rnd()
            str2 += TextStore.GetText(38018) + VariableClass.rndVal
            Logger.WriteLog(LogCategory.Query, TextStore.GetText(38023) + str2)
            str2 = CCMService.Common.CommonCryptoEngine.EncryptSql(str2, TextStore.GetText(38056))
            Logger.WriteLog(LogCategory.Query, TextStore.GetText(38089) + str2)
        End If


        ' Only a non-empty result rebinds this grid, and the same countRow is reused.
        exchangeDt2 = GetDataTable(str2, con, Con_String, total_NoRow(0), countRow, VariableClass.ServerType)

        If exchangeDt2 IsNot Nothing Then
            If exchangeDt2.Rows.Count > 0 Then
                GrConLDCDSL.DataSource = exchangeDt2.DefaultView

                fcommanFunction(Me.GrVwLDCDSL)

            End If
        End If
        '-----Fetching Data of LDCDSL ------------


        '-----Fetching Data of LDNSDL ------------
        Dim str3 As String
        ' The LDNSDL query follows the same pattern. Its UBO_CODE list adds one more fragment near
        ' the end.
        If VariableClass.UBO_CODE = TextStore.GetText(2193) Then

            str3 = ""
            str3 += TextStore.GetText(1841983)
            str3 += TextStore.GetText(1824806)
            str3 += TextStore.GetText(1842403)
            str3 += TextStore.GetText(1825069)
            str3 += TextStore.GetText(1825201)
            str3 += TextStore.GetText(1842543)
            str3 += TextStore.GetText(1842693)
            str3 += TextStore.GetText(1842883)
            str3 += TextStore.GetText(1826021)
            str3 += TextStore.GetText(1820844)
            str3 += TextStore.GetText(1826187)
            str3 += TextStore.GetText(1826375)
            str3 += TextStore.GetText(1826561)
            str3 += TextStore.GetText(1843105)
            str3 += TextStore.GetText(1843305)
            str3 += TextStore.GetText(1838620)

            If leOption.Text = TextStore.GetText(1827957) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then

                    str3 += TextStore.GetText(1838713)
                    str3 += TextStore.GetText(1833264)
                    str3 += EscapeSql(ddpfromdt.Text)
                    str3 += TextStore.GetText(970527)
                    str3 += TextStore.GetText(1833440)
                    str3 += EscapeSql(ddptodt.Text)
                    str3 += TextStore.GetText(970527)

                End If
            Else
                str3 += TextStore.GetText(1838859)
            End If
            ' Both branches of this fourth query close with the same fragment, which differs from
            ' the closings of the other queries.
            str3 += TextStore.GetText(1843451)
        Else

            str3 = ""
            str3 += TextStore.GetText(1824388)
            str3 += TextStore.GetText(1824806)
            str3 += TextStore.GetText(1842403)
            str3 += TextStore.GetText(1825069)
            str3 += TextStore.GetText(1825201)
            str3 += TextStore.GetText(1825465)
            str3 += TextStore.GetText(1843522)
            str3 += TextStore.GetText(1826021)
            str3 += TextStore.GetText(1820844)
            str3 += TextStore.GetText(1826187)
            str3 += TextStore.GetText(1826375)
            str3 += TextStore.GetText(1826561)
            str3 += TextStore.GetText(1843105)
            str3 += TextStore.GetText(1838620)

            If leOption.Text = TextStore.GetText(1827957) Then
                If ddpfromdt.Text <> "" And ddptodt.Text <> "" Then

                    str3 += TextStore.GetText(1838713)
                    str3 += TextStore.GetText(1833264)
                    str3 += EscapeSql(ddpfromdt.Text)
                    str3 += TextStore.GetText(970527)
                    str3 += TextStore.GetText(1833440)
                    str3 += EscapeSql(ddptodt.Text)
                    str3 += TextStore.GetText(970527)

                End If
            Else
                str3 += TextStore.GetText(1838859)
            End If
            str3 += TextStore.GetText(1843451)
        End If

        ' The fourth query gets the same suffix and encryption step as the others.
        If VariableClass.ServerType = TextStore.GetText(38015) Then
            VariableClass.rndVal = Rnd()
            str3 += TextStore.GetText(38018) + VariableClass.rndVal
            Logger.WriteLog(LogCategory.Query, TextStore.GetText(38023) + str3)
            str3 = CCMService.Common.CommonCryptoEngine.EncryptSql(str3, TextStore.GetText(38056))
            Logger.WriteLog(LogCategory.Query, TextStore.GetText(38089) + str3)
        End If


        ' Like the second and third grids, this one keeps its previous binding when no rows come
        ' back.
        exchangeDt3 = GetDataTable(str3, con, Con_String, total_NoRow(0), countRow, VariableClass.ServerType)

        If exchangeDt3 IsNot Nothing Then
            If exchangeDt3.Rows.Count > 0 Then

                GrConLDNSDL.DataSource = exchangeDt3.DefaultView

                fcommanFunction(Me.GrVwLDNSDL)

            End If
        End If
        '-----Fetching Data of LDNSDL ------------

        c1signal = TextStore.GetText(149407)
    End Sub

    ''' <summary>
    ''' Doubles every single quote so user text can sit inside a quoted SQL literal, so a'b becomes
    ''' a''b. A Nothing input comes back as Nothing.
    ''' </summary>
    Private Shared Function EscapeSql(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function
End Class
