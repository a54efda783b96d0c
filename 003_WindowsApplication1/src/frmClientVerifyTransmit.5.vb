' Fills one partly editable client grid and three read-only grids on this form from server
' queries. loadbulk builds each query text from AppStrings fragments, chosen by leOption.Text,
' gblnCompanyRec and gblnEntityValidator, and for the main grid also by TableData(16) and
' EventType. When gSqlEncryption is 1, a fresh gSqlToken is appended and the text is encrypted
' before MngGeneric.getData runs it. If the validator flag matches, one column of the main result
' is overwritten row by row through clsValidate before binding. Results are kept in the form
' fields dtConDataSet, dtLDBackOffice, dt_CDSL and dt_NSDL, filled in that order.
Option Compare Text
Imports System.Data.OleDb
Imports DevExpress.XtraEditors
Imports DevExpress.XtraSpreadsheet
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Partial Public Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs four fetches in a fixed order: the main grid, then the back-office grid, then the CDSL
    ''' grid, then the NSDL grid. The main grid's counters, buttons and captions are reset between
    ''' the first and second fetch, so they are already set even if a later fetch returns nothing.
    ''' </summary>
    Private Sub loadbulk()
        ' Holds the query text under construction, and after encryption the encrypted form. It is
        ' reused for each of the four fetches and for every per-row validation query.
        Dim tempstringENH As String

        ' Under Option Compare Text this "=" ignores case, so "bulk" and "BULK" also take this
        ' branch. The Equals calls inside the IIf expressions below are ordinal and stay
        ' case-sensitive.
        If leOption.Text = "Bulk" Then

            ' gblnCompanyRec is held as a string and compared with a looked-up string, not a
            ' Boolean. The same comparison value is used for gblnEntityValidator throughout the
            ' method.
            If gblnCompanyRec = AppStrings.GetString(2193) Then
                ' Takes the company-record query in a single expression. IIf evaluates both
                ' GetString calls and returns an Object, which "&" turns back into text.
                tempstringENH = AppStrings.GetString(3736072) & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3737274), AppStrings.GetString(3737351)) & AppStrings.GetString(3737499) & AppStrings.GetString(3737592)
            Else
                ' In the non-company path the query is built fragment by fragment. Some fragments
                ' are added only under a flag, so their relative order must be kept when editing.
                tempstringENH = AppStrings.GetString(1829910)
                ' TableData(16) adds one extra fragment right after the first. The same element
                ' decides the extra client-id fragments in the non-bulk path further down.
                If TableData(16) = AppStrings.GetString(85573) Then tempstringENH += AppStrings.GetString(3737665)
                tempstringENH += AppStrings.GetString(3737774)
                tempstringENH += AppStrings.GetString(3737928)
                tempstringENH += AppStrings.GetString(3738108)
                tempstringENH += AppStrings.GetString(3738270)
                tempstringENH += AppStrings.GetString(3738434)
                ' This validator fragment and the larger block below must be added or dropped
                ' together. The grid code later shows two extra columns only under the same flag,
                ' and expects the query to return them.
                If gblnEntityValidator = AppStrings.GetString(2193) Then tempstringENH += AppStrings.GetString(3738519)
                tempstringENH += AppStrings.GetString(3738683)
                If gblnEntityValidator = AppStrings.GetString(2193) Then
                    tempstringENH += AppStrings.GetString(1831227)
                    tempstringENH += AppStrings.GetString(3714460)
                    tempstringENH += AppStrings.GetString(3714533)
                    tempstringENH += AppStrings.GetString(3714731)
                    tempstringENH += AppStrings.GetString(3714826)
                    tempstringENH += AppStrings.GetString(3714964)
                    tempstringENH += AppStrings.GetString(3715069)
                    tempstringENH += AppStrings.GetString(3738903)
                    tempstringENH += AppStrings.GetString(3738980)
                    tempstringENH += AppStrings.GetString(3715241)
                    tempstringENH += AppStrings.GetString(3715334)
                    tempstringENH += AppStrings.GetString(3715363)
                End If
                tempstringENH += AppStrings.GetString(3739005)
                ' Appends one of two fragments depending on an ordinal match of leOption.Text
                ' against a looked-up string. This is separate from the case-insensitive "Bulk"
                ' test above.
                tempstringENH = tempstringENH & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3739409), AppStrings.GetString(3739480))
                If gblnEntityValidator = AppStrings.GetString(2193) Then
                    tempstringENH += AppStrings.GetString(1832733)
                    tempstringENH += AppStrings.GetString(1832858)
                End If
                tempstringENH += AppStrings.GetString(3739648)
            End If

        Else

            ' The non-bulk path mirrors the bulk path's structure. It uses a different set of
            ' fragments for the company and non-company cases.
            If gblnCompanyRec = AppStrings.GetString(2193) Then
                tempstringENH = AppStrings.GetString(1829910)
                tempstringENH += AppStrings.GetString(3739719)
                tempstringENH += AppStrings.GetString(3739871)
                tempstringENH += AppStrings.GetString(3740037)
                tempstringENH += AppStrings.GetString(3740175)
                tempstringENH += AppStrings.GetString(3740517)
                tempstringENH += AppStrings.GetString(3740667)
                ' Picks the fragment by the same ordinal leOption.Text test used in the other IIf
                ' expressions of this method.
                tempstringENH = tempstringENH & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3740801), AppStrings.GetString(3737351))
                tempstringENH += AppStrings.GetString(3712497)
                tempstringENH += AppStrings.GetString(3739648)
            Else
                tempstringENH = AppStrings.GetString(1829910)
                tempstringENH += AppStrings.GetString(3739719)
                tempstringENH += AppStrings.GetString(3740878)
                tempstringENH += AppStrings.GetString(3741060)
                tempstringENH += AppStrings.GetString(3741220)
                If gblnEntityValidator = AppStrings.GetString(2193) Then tempstringENH += AppStrings.GetString(3741386)
                tempstringENH += AppStrings.GetString(3741560)
                If gblnEntityValidator = AppStrings.GetString(2193) Then
                    tempstringENH += AppStrings.GetString(3741790)
                    tempstringENH += AppStrings.GetString(3719460)
                    tempstringENH += AppStrings.GetString(3719535)
                    tempstringENH += AppStrings.GetString(3741829)
                    tempstringENH += AppStrings.GetString(3719832)
                    tempstringENH += AppStrings.GetString(3719972)
                    tempstringENH += AppStrings.GetString(3720079)
                    tempstringENH += AppStrings.GetString(3741928)
                    tempstringENH += AppStrings.GetString(1832007)
                    tempstringENH += AppStrings.GetString(3742007)
                    tempstringENH += AppStrings.GetString(3742104)
                    tempstringENH += AppStrings.GetString(3742137)
                End If
                tempstringENH += AppStrings.GetString(3739005)
                tempstringENH = tempstringENH & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3739409), AppStrings.GetString(3742218))
                If gblnEntityValidator = AppStrings.GetString(2193) Then
                    tempstringENH += AppStrings.GetString(1832733)
                    tempstringENH += AppStrings.GetString(1832858)
                End If
                ' "And" does not short-circuit, so both tests are always evaluated. The extra
                ' fragments and the showtext result are added only when EventType is MY_CLIENT_ID
                ' and TableData(16) matches.
                If EventType = EventTypes.MY_CLIENT_ID And TableData(16) = AppStrings.GetString(1186813) Then
                    tempstringENH += AppStrings.GetString(1832979)
                    tempstringENH += AppStrings.GetString(1833086)
                    tempstringENH += showtext(AppStrings.GetString(1092762), AppStrings.GetString(1092823))
                End If
                tempstringENH += AppStrings.GetString(3739648)
            End If

        End If

        ' Appends the token to the plain text before encrypting. The query is logged at Debug
        ' level both before and after EncryptSql. This same five-line block is repeated before
        ' every fetch, so a change to it has to be made in each copy.
        If gSqlEncryption = 1 Then
            ' Rnd returns a Single in [0, 1), so the token is text such as "0.7055475". gSqlToken
            ' is overwritten on each fetch, and only the last value survives the method.
            gSqlToken = CStr(Rnd())
            tempstringENH = tempstringENH & AppStrings.GetString(38018) & gSqlToken
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38023) & tempstringENH)
            tempstringENH = CCMService.Common.CommonCryptoEngine.EncryptSql(tempstringENH, AppStrings.GetString(38056))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38089) & tempstringENH)
        End If

        Dim strCount As String, strError As String = Nothing
        ' Takes the first configured server URL. The same strError variable is passed to all four
        ' getData calls in this method.
        dtConDataSet = MngGeneric.getData(tempstringENH, CommonStringKey, OracleKey, g_CCMServerURL(0), strError, gSqlEncryption)

        ' AndAlso skips the loop when the fetch returned Nothing. An empty table just runs zero
        ' iterations.
        If gblnEntityValidator = AppStrings.GetString(2193) AndAlso Not dtConDataSet Is Nothing Then
            For i As Integer = 0 To dtConDataSet.Rows.Count - 1
                Dim strClientId As String = dtConDataSet.Rows(i)(AppStrings.GetString(1374463)).ToString()
                ' Each row must supply a client id, Updated_Status and the validation column. A
                ' missing column name raises an exception here, before any grid is bound.
                Dim strUpdatedStatus As String = dtConDataSet.Rows(i)("Updated_Status").ToString()
                Dim strValidation As String = dtConDataSet.Rows(i)(AppStrings.GetString(1538634)).ToString()
                ' The string is compared with the number 2 by numeric conversion. For example, "2"
                ' and "2.0" both match, and any other status leaves the row's validation value
                ' unchanged.
                If strUpdatedStatus = 2 Then
                    tempstringENH = String.Empty
                    tempstringENH += AppStrings.GetString(3721595)
                    tempstringENH += AppStrings.GetString(3721662)
                    ' Doubles each single quote in the trimmed value, so O'Neil becomes O''Neil,
                    ' before splicing it between the surrounding fragments. Updated_Status gets
                    ' the same treatment on the next line.
                    tempstringENH = tempstringENH & AppStrings.GetString(3721707) & strClientId.Trim().Replace("'", "''") & AppStrings.GetString(4414)
                    tempstringENH = tempstringENH & AppStrings.GetString(3721774) & strUpdatedStatus.Trim().Replace("'", "''") & AppStrings.GetString(1124398)
                    If gSqlEncryption = 1 Then
                        gSqlToken = CStr(Rnd())
                        tempstringENH = tempstringENH & AppStrings.GetString(38018) & gSqlToken
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38023) & tempstringENH)
                        tempstringENH = CCMService.Common.CommonCryptoEngine.EncryptSql(tempstringENH, AppStrings.GetString(38056))
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38089) & tempstringENH)
                    End If
                    Dim objValidate As clsValidate = New clsValidate
                    ' GetRecord receives the query, which may be encrypted, together with the
                    ' encryption flag, so both must match what the encryption block produced.
                    Dim strResult As String = objValidate.GetRecord(tempstringENH, CInt(gSqlEncryption))
                    ' Overwrites the same cell that strValidation was read from. The table is
                    ' changed in place before it is bound, so the grid shows the looked-up result.
                    dtConDataSet.Rows(i)(AppStrings.GetString(1538634)) = strResult
                End If
            Next
        End If

        If Not dtConDataSet Is Nothing Then

            If dtConDataSet.Rows.Count > 0 Then

                ' Binds the DataView rather than the table, so the grid's sort and filter act on
                ' that view.
                grConVerifyClient.DataSource = dtConDataSet.DefaultView

                ' BeginUpdate holds back repainting while the many column and option changes below
                ' are applied. The matching EndUpdate is inside this same branch.
                grConVerifyClient.BeginUpdate()

                With grVwVerifyClient

                    ' Columns are looked up by field name. The query result must contain each
                    ' named column, because GridView.Columns(name) gives Nothing for an absent one
                    ' and the property access then fails.
                    .Columns("MCUC_ID").OptionsColumn.AllowEdit = False
                    .Columns("MC_NAME").OptionsColumn.AllowEdit = False

                    .Columns("Employee_id").Visible = True
                    ' Employee_id is the only column explicitly made editable here. The id, name,
                    ' validation and one other column are locked against editing.
                    .Columns("Employee_id").OptionsColumn.AllowEdit = True
                    .Columns("Employee_id").Caption = AppStrings.GetString(1843790)

                    .Columns("Company_Name").Visible = True

                    .Columns("Updated_Status").Visible = False

                    .Columns("Pan_Number").Visible = True

                    ' The two validator-only columns exist only when the query added their
                    ' fragments under the same flag. Their VisibleIndex is set under the same
                    ' condition below.
                    If gblnEntityValidator = AppStrings.GetString(2193) Then
                        .Columns(AppStrings.GetString(1813252)).Visible = True
                        .Columns(AppStrings.GetString(1813294)).Visible = True
                    End If

                    .Columns(AppStrings.GetString(1538634)).Visible = True
                    .Columns(AppStrings.GetString(1538634)).OptionsColumn.AllowEdit = False
                    .Columns(AppStrings.GetString(1813158)).Visible = True
                    .Columns(AppStrings.GetString(1813158)).OptionsColumn.AllowEdit = False

                    .Columns(AppStrings.GetString(1812777)).Visible = False
                    .Columns(AppStrings.GetString(1812811)).Visible = False
                    .Columns(AppStrings.GetString(1767853)).Visible = False

                    ' Reject_Reason is shown only in bulk mode, using the same case-insensitive
                    ' test as the query choice at the top.
                    If leOption.Text = "Bulk" Then
                        .Columns("Reject_Reason").Visible = True
                    Else
                        .Columns("Reject_Reason").Visible = False
                    End If

                    ' Fixes the left-to-right order 0 to 6, plus 7 and 8 in validator mode.
                    ' Columns left visible but not listed here fall after these.
                    .Columns("MCUC_ID").VisibleIndex = 0
                    .Columns("MC_NAME").VisibleIndex = 1
                    .Columns("Employee_id").VisibleIndex = 2
                    .Columns("Company_Name").VisibleIndex = 3
                    .Columns("Pan_Number").VisibleIndex = 4
                    .Columns(AppStrings.GetString(1538634)).VisibleIndex = 5
                    .Columns(AppStrings.GetString(1813158)).VisibleIndex = 6
                    If gblnEntityValidator = AppStrings.GetString(2193) Then
                        .Columns(AppStrings.GetString(1813252)).VisibleIndex = 7
                        .Columns(AppStrings.GetString(1813294)).VisibleIndex = 8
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

                ' Runs after the grid has built its columns from the DataView, so it covers every
                ' column in the result, hidden ones included.
                For i As Integer = 0 To grVwVerifyClient.Columns.Count - 1
                    grVwVerifyClient.Columns(i).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                ' Enable multiple selection.
                With grVwVerifyClient.OptionsSelection
                    .MultiSelect = True
                    .MultiSelectMode = GridMultiSelectMode.RowSelect
                End With

                grVwVerifyClient.OptionsView.ShowAutoFilterRow = True
                grConVerifyClient.EndUpdate()
            Else

                ' Unbinds the grid so rows from an earlier call are not left showing when this
                ' fetch comes back empty.
                grConVerifyClient.DataSource = Nothing

            End If
        Else

            grConVerifyClient.DataSource = Nothing
        End If

        ' A Nothing result counts as "0", the same as an empty table.
        strCount = If(dtConDataSet Is Nothing, "0", dtConDataSet.Rows.Count.ToString)
        lblText1.Text = "Total Record(s) : " & strCount
        ' The selected-count label and mncount are both reset to zero on every load, whatever the
        ' fetch returned.
        lblText2.Text = "Selected Record(s) : " & 0
        mncount = 0
        ' Refresh is disabled while save, export and exit are enabled. This happens even when no
        ' rows came back.
        cmdRefresh.Enabled = False
        cmdSave.Enabled = True
        cmdExcel.Enabled = True
        cmdExit.Enabled = True

        ' Sets captions on the DataTable's own columns, which are separate from the grid-column
        ' captions set earlier. Employee_id receives a different looked-up caption here than on
        ' its grid column. Every named column must exist, because DataColumnCollection returns
        ' Nothing for an unknown name.
        If Not dtConDataSet Is Nothing Then
        dtConDataSet.Columns("MCUC_ID").Caption = "Client_Id"
        dtConDataSet.Columns("MC_NAME").Caption = "Client Name"
        dtConDataSet.Columns(AppStrings.GetString(1366757)).Caption = AppStrings.GetString(65495)
        dtConDataSet.Columns("Employee_id").Caption = AppStrings.GetString(1121254)
        dtConDataSet.Columns(AppStrings.GetString(1374463)).Caption = AppStrings.GetString(1818691)
        dtConDataSet.Columns("Company_Name").Caption = "Company Name"
        dtConDataSet.Columns("Updated_Status").Caption = "Updated Status"
        dtConDataSet.Columns("Pan_Number").Caption = "Pan Number"
        dtConDataSet.Columns(AppStrings.GetString(1538634)).Caption = AppStrings.GetString(1282187)
        dtConDataSet.Columns(AppStrings.GetString(1813158)).Caption = AppStrings.GetString(1556056)
        If gblnEntityValidator = AppStrings.GetString(2193) Then
            dtConDataSet.Columns(AppStrings.GetString(1813252)).Caption = AppStrings.GetString(65480)
            dtConDataSet.Columns(AppStrings.GetString(1813294)).Caption = AppStrings.GetString(1813269)
        End If
        End If

        ' Builds the back-office query from the same leOption.Text test and company flag. Several
        ' middle fragments are shared between the company and non-company versions.
        If gblnCompanyRec = AppStrings.GetString(2193) Then
            tempstringENH = AppStrings.GetString(3742439) & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3743989), AppStrings.GetString(3744058)) & AppStrings.GetString(3744198) & AppStrings.GetString(3744362) & AppStrings.GetString(3744522) & AppStrings.GetString(3744684) & AppStrings.GetString(3744820) & AppStrings.GetString(3744960) & AppStrings.GetString(3745112)
        Else
            tempstringENH = AppStrings.GetString(3745189) & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3743989), AppStrings.GetString(3744058)) & AppStrings.GetString(3744198) & AppStrings.GetString(3744362) & AppStrings.GetString(3744522) & AppStrings.GetString(3744684) & AppStrings.GetString(3744820) & AppStrings.GetString(3746689)
        End If

        If gSqlEncryption = 1 Then
            gSqlToken = CStr(Rnd())
            tempstringENH = tempstringENH & AppStrings.GetString(38018) & gSqlToken
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38023) & tempstringENH)
            tempstringENH = CCMService.Common.CommonCryptoEngine.EncryptSql(tempstringENH, AppStrings.GetString(38056))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38089) & tempstringENH)
        End If

        ' A missing or empty result leaves GrConLDBackOffice unbound.
        ' Like the main grid, it is cleared.
        dtLDBackOffice = MngGeneric.getData(tempstringENH, CommonStringKey, OracleKey, g_CCMServerURL(0), strError, gSqlEncryption)

        ' Clears the binding before the check, so rows from a previous call never remain when this
        ' fetch yields nothing.
        GrConLDBackOffice.DataSource = Nothing
        If Not dtLDBackOffice Is Nothing Then
            If dtLDBackOffice.Rows.Count > 0 Then

                GrConLDBackOffice.DataSource = dtLDBackOffice.DefaultView
                ' The related grids are read-only as a whole, unlike the main grid, which keeps
                ' Employee_id editable.
                GrVwLDBackOffice.OptionsBehavior.Editable = False

                With GrVwLDBackOffice.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With
                ' Allows filtering on each column, then a second pass sets the checked-list filter
                ' popup. The NSDL grid later does both steps in one loop.
                For i As Integer = 0 To GrVwLDBackOffice.Columns.Count - 1
                    GrVwLDBackOffice.Columns(i).OptionsFilter.AllowFilter = True
                Next
                For i As Integer = 0 To GrVwLDBackOffice.Columns.Count - 1
                    GrVwLDBackOffice.Columns(i).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                ' Enable multiple selection.
                With GrVwLDBackOffice.OptionsSelection
                    .MultiSelect = True
                    .MultiSelectMode = GridMultiSelectMode.RowSelect
                End With

                GrVwLDBackOffice.OptionsView.ShowAutoFilterRow = True
                GrVwLDBackOffice.OptionsMenu.EnableColumnMenu = True
            End If
        End If

        ' The CDSL query reuses some fragments of the main non-bulk company query, chosen by the
        ' same ordinal leOption.Text test.
        If gblnCompanyRec = AppStrings.GetString(2193) Then
            tempstringENH = AppStrings.GetString(3746764) & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3740801), AppStrings.GetString(3737351)) & AppStrings.GetString(3712497) & AppStrings.GetString(3749114) & AppStrings.GetString(3749302) & AppStrings.GetString(3749496) & AppStrings.GetString(3749682) & AppStrings.GetString(3749888)
        Else
            tempstringENH = AppStrings.GetString(3749961) & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3740801), AppStrings.GetString(3737351)) & AppStrings.GetString(3751999) & AppStrings.GetString(3752189) & AppStrings.GetString(3752385) & AppStrings.GetString(3752573) & AppStrings.GetString(3752775)
        End If

        If gSqlEncryption = 1 Then
            gSqlToken = CStr(Rnd())
            tempstringENH = tempstringENH & AppStrings.GetString(38018) & gSqlToken
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38023) & tempstringENH)
            tempstringENH = CCMService.Common.CommonCryptoEngine.EncryptSql(tempstringENH, AppStrings.GetString(38056))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38089) & tempstringENH)
        End If

        dt_CDSL = MngGeneric.getData(tempstringENH, CommonStringKey, OracleKey, g_CCMServerURL(0), strError, gSqlEncryption)

        ' Cleared up front for the same reason as the back-office grid, so an empty or missing
        ' result leaves the grid empty rather than stale.
        GrConLDCDSL.DataSource = Nothing
        If Not dt_CDSL Is Nothing Then
            If dt_CDSL.Rows.Count > 0 Then
                GrConLDCDSL.DataSource = dt_CDSL.DefaultView
                ' Set only when rows exist. Settings from an earlier non-empty load stay on the
                ' view, since nothing here resets them.
                GrVwLDCDSL.OptionsBehavior.Editable = False

                With GrVwLDCDSL.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With
                For i As Integer = 0 To GrVwLDCDSL.Columns.Count - 1
                    GrVwLDCDSL.Columns(i).OptionsFilter.AllowFilter = True
                Next
                For i As Integer = 0 To GrVwLDCDSL.Columns.Count - 1
                    GrVwLDCDSL.Columns(i).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                ' Enable multiple selection.
                With GrVwLDCDSL.OptionsSelection
                    .MultiSelect = True
                    .MultiSelectMode = GridMultiSelectMode.RowSelect
                End With

                GrVwLDCDSL.OptionsView.ShowAutoFilterRow = True
                GrVwLDCDSL.OptionsMenu.EnableColumnMenu = True
            End If

        End If

        ' The company version of the NSDL query uses the first pair of IIf fragments, while the
        ' non-company version uses the pair used by the CDSL query.
        If gblnCompanyRec = AppStrings.GetString(2193) Then
            tempstringENH = AppStrings.GetString(3752848) & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3737274), AppStrings.GetString(3737351)) & AppStrings.GetString(3744960) & AppStrings.GetString(3752775)
        Else
            tempstringENH = AppStrings.GetString(3755656) & IIf(leOption.Text.Equals(AppStrings.GetString(1843790)), AppStrings.GetString(3740801), AppStrings.GetString(3737351)) & AppStrings.GetString(3757630) & AppStrings.GetString(3757824) & AppStrings.GetString(3758016) & AppStrings.GetString(3758216) & AppStrings.GetString(3752775)
        End If

        If gSqlEncryption = 1 Then
            gSqlToken = CStr(Rnd())
            tempstringENH = tempstringENH & AppStrings.GetString(38018) & gSqlToken
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38023) & tempstringENH)
            tempstringENH = CCMService.Common.CommonCryptoEngine.EncryptSql(tempstringENH, AppStrings.GetString(38056))
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, AppStrings.GetString(38089) & tempstringENH)
        End If

        ' As with the other related grids, GrConLDNSDL is left unbound when the
        ' result is missing or empty.
        dt_NSDL = MngGeneric.getData(tempstringENH, CommonStringKey, OracleKey, g_CCMServerURL(0), strError, gSqlEncryption)

        GrConLDNSDL.DataSource = Nothing
        If Not dt_NSDL Is Nothing Then
            If dt_NSDL.Rows.Count > 0 Then
                GrConLDNSDL.DataSource = dt_NSDL.DefaultView

                ' Configured the same way as the back-office and CDSL grids: read-only, sortable,
                ' filterable, groupable, with multi-row selection.
                GrVwLDNSDL.OptionsBehavior.Editable = False

                With GrVwLDNSDL.OptionsCustomization
                    .AllowColumnMoving = False
                    .AllowSort = True
                    .AllowFilter = True
                    .AllowGroup = True
                End With
                ' Combines the allow-filter and checked-list popup settings in one pass over the
                ' columns. The result is the same as the two separate loops used for the other
                ' grids.
                For i As Integer = 0 To GrVwLDNSDL.Columns.Count - 1
                    GrVwLDNSDL.Columns(i).OptionsFilter.AllowFilter = True
                    GrVwLDNSDL.Columns(i).OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
                Next

                ' Enable multiple selection.
                With GrVwLDNSDL.OptionsSelection
                    .MultiSelect = True
                    .MultiSelectMode = GridMultiSelectMode.RowSelect
                End With

                GrVwLDNSDL.OptionsView.ShowAutoFilterRow = True
                GrVwLDNSDL.OptionsMenu.EnableColumnMenu = True
            End If
        End If

    End Sub

End Class
