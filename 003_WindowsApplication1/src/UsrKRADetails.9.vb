' Five HandleCreated handlers each fill one DevExpress lookup editor from a database table the
' first time the editor's window handle is created. Each handler follows the same path. It builds
' a SELECT and, when GC.s_int_enc_var_for_query is 1, appends a suffix and a fresh random key,
' logs the text and encrypts it. It then loads the rows through UtilDB.GetDBDatawithDistinct and
' binds the table's DefaultView. Finally it configures the editor to show the description column
' and keep the hidden id column as its value. Every handler overwrites the shared GC.s_rnd_key,
' and failures go to GC.HandleError.
Option Compare Text
Imports CCMService.Common
Imports TORVEDOR
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads active rows (code_status=1) of id_annualincome/desc_annualincome into
    ''' lethkraannualincome.
    ''' </summary>
    Private Sub lethkraannualincome_HandleCreated(sender As Object, e As EventArgs) Handles lethkraannualincome.HandleCreated
        Dim sSQL As String = ""
        Dim sMsg As String = ""
        Try
            ' HandleCreated can fire again when a handle is recreated, so a bound DataSource means
            ' the editor is already set up, and the query and column setup are skipped.
            If lethkraannualincome.Properties.DataSource Is Nothing Then
                sSQL = "select id_annualincome,desc_annualincome  from t_br_annual_income where code_status=1"
                ' The encrypted path appends GC.sMD5SPVar(38018) plus a Rnd() value in [0, 1) kept
                ' in GC.s_rnd_key. The plain query is logged before EncryptSql replaces it, so the
                ' log holds readable SQL.
                If GC.s_int_enc_var_for_query = 1 Then
                    GC.s_rnd_key = Rnd()
                    sSQL = sSQL & GC.sMD5SPVar(38018) & GC.s_rnd_key
                    Call Logger.WriteLog(LogCategory.Debug, LD.sLogMessage(38023, "TORVEDOR") & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, LD.sErrSpVar(38056, "TORVEDOR"))
                End If
                ' The same flag is passed to GetDBDatawithDistinct so it treats sSQL as plain or
                ' encrypted to match the branch above. If the call returns Nothing, reading
                ' DefaultView throws, the Catch handles it, and DataSource stays Nothing, so the
                ' next HandleCreated tries again.
                lethkraannualincome.Properties.DataSource = UtilDB.GetDBDatawithDistinct(sSQL, GC.strConnString, GC.strProvider, GC.CommandTimeOut(0), sMsg, GC.s_int_enc_var_for_query).DefaultView
                lethkraannualincome.Properties.ShowPopupShadow = False
                ' AutoComplete completes typed text from the list, ShowDropDown.Never keeps typing
                ' from opening the popup, and Space is set as the close-up key.
                lethkraannualincome.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lethkraannualincome.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lethkraannualincome.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Unlike the other handlers, this one adds columns only when none exist, so
                ' columns already present on the editor are neither duplicated nor replaced.
                If lethkraannualincome.Properties.Columns.Count = 0 Then
                    Dim ncurcol As Integer = lethkraannualincome.Properties.Columns.Add(New LookUpColumnInfo("id_annualincome", 20, LD.sLblName(1468108, "t_br_branch")))
                    Dim ncurcol1 As Integer = lethkraannualincome.Properties.Columns.Add(New LookUpColumnInfo("desc_annualincome", 20, LD.sLblName(1468131, "t_br_branch")))
                End If
                ' EditValue carries id_annualincome while the text shows desc_annualincome; hiding
                ' the id column leaves only descriptions in the popup.
                lethkraannualincome.Properties.DisplayMember = "desc_annualincome"
                lethkraannualincome.Properties.ValueMember = "id_annualincome"
                lethkraannualincome.Properties.Columns("id_annualincome").Visible = False
                ' HideTextEditor removes the editable text box, so the value can come only from a
                ' list row.
                lethkraannualincome.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If

        Catch ex As Exception
            ' If an exception hits after DataSource was assigned, the remaining settings are
            ' skipped, and because DataSource is no longer Nothing the guard stops any later
            ' retry.
            Call GC.HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads active ID_KRanarian/Desc_KRanarian rows from t_mas_kra_residents into
    ''' leshkraresstatus.
    ''' </summary>
    Private Sub leshkraresstatus_HandleCreated(sender As Object, e As EventArgs) Handles leshkraresstatus.HandleCreated
        Dim sSQL As String = ""
        Dim sMsg As String = ""
        Try
            If leshkraresstatus.Properties.DataSource Is Nothing Then
                sSQL = "select ID_KRanarian,Desc_KRanarian  from t_mas_kra_residents where Code_Status = 1"
                If GC.s_int_enc_var_for_query = 1 Then
                    GC.s_rnd_key = Rnd()
                    sSQL = sSQL & GC.sMD5SPVar(38018) & GC.s_rnd_key
                    Call Logger.WriteLog(LogCategory.Debug, LD.sLogMessage(38023, "TORVEDOR") & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, LD.sErrSpVar(38056, "TORVEDOR"))
                End If
                leshkraresstatus.Properties.DataSource = UtilDB.GetDBDatawithDistinct(sSQL, GC.strConnString, GC.strProvider, GC.CommandTimeOut(0), sMsg, GC.s_int_enc_var_for_query).DefaultView
                leshkraresstatus.Properties.ShowPopupShadow = False
                leshkraresstatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leshkraresstatus.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                leshkraresstatus.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Columns are added without a count check; only the DataSource guard above keeps a
                ' second HandleCreated from adding them twice.
                leshkraresstatus.Properties.Columns.Add(New LookUpColumnInfo("ID_KRanarian", 20, LD.sLblName(34742, "T_MAS_KRA_RESIDENTIAL_STATUS")))
                leshkraresstatus.Properties.Columns.Add(New LookUpColumnInfo("Desc_KRanarian", 20, LD.sLblName(1244141, "T_MAS_KRA_RESIDENTIAL_STATUS")))
                leshkraresstatus.Properties.DisplayMember = "Desc_KRanarian"
                leshkraresstatus.Properties.ValueMember = "ID_KRanarian"
                ' Columns("ID_KRanarian") must match the name added above, or the indexer finds no
                ' column and the error handler runs.
                leshkraresstatus.Properties.Columns("ID_KRanarian").Visible = False
                leshkraresstatus.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If

        Catch ex As Exception
            Call GC.HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads active ID_KRAadd_proof/Desc_KRAadd_proof rows from T_MAS_KRA_ADD_PROOF into
    ''' lethkracorraddproof.
    ''' </summary>
    Private Sub lethkracorraddproof_HandleCreated(sender As Object, e As EventArgs) Handles lethkracorraddproof.HandleCreated
        Dim sSQL As String = ""
        Dim sMsg As String = ""
        Try
            If lethkracorraddproof.Properties.DataSource Is Nothing Then
                sSQL = sSQL & "select ID_KRAadd_proof,Desc_KRAadd_proof  from T_MAS_KRA_ADD_PROOF where Code_Status = 1"
                ' For any GC.sRNFlagValue other than "1", only rows with rnflag='1' are offered;
                ' with "1" every active row is listed. The filter starts with a space because it
                ' is appended to the WHERE clause, and it must come before the encryption suffix
                ' so that suffix stays last.
                If GC.sRNFlagValue <> "1" Then
                    sSQL = sSQL & " and rnflag='1'"
                End If
                If GC.s_int_enc_var_for_query = 1 Then
                    GC.s_rnd_key = Rnd()
                    sSQL = sSQL & GC.sMD5SPVar(38018) & GC.s_rnd_key
                    Call Logger.WriteLog(LogCategory.Debug, LD.sLogMessage(38023, "TORVEDOR") & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, LD.sErrSpVar(38056, "TORVEDOR"))
                End If
                lethkracorraddproof.Properties.DataSource = UtilDB.GetDBDatawithDistinct(sSQL, GC.strConnString, GC.strProvider, GC.CommandTimeOut(0), sMsg, GC.s_int_enc_var_for_query).DefaultView
                lethkracorraddproof.Properties.ShowPopupShadow = False
                lethkracorraddproof.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lethkracorraddproof.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lethkracorraddproof.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                lethkracorraddproof.Properties.Columns.Add(New LookUpColumnInfo("ID_KRAadd_proof", 20, LD.sLblName(1238973, "T_MAS_KRA_Other_Addr")))
                lethkracorraddproof.Properties.Columns.Add(New LookUpColumnInfo("Desc_KRAadd_proof", 20, LD.sLblName(1469150, "T_MAS_KRA_Other_Addr")))
                lethkracorraddproof.Properties.DisplayMember = "Desc_KRAadd_proof"
                lethkracorraddproof.Properties.ValueMember = "ID_KRAadd_proof"
                lethkracorraddproof.Properties.Columns("ID_KRAadd_proof").Visible = False
                lethkracorraddproof.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If

        Catch ex As Exception
            Call GC.HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads every t_mas_country row with no status filter; the name is upper-cased and aliased
    ''' country_name.
    ''' </summary>
    Private Sub lethkracorrcountry_HandleCreated(sender As Object, e As EventArgs) Handles lethkracorrcountry.HandleCreated
        Dim sSQL As String = ""
        Dim sMsg As String = ""
        Try
            If lethkracorrcountry.Properties.DataSource Is Nothing Then
                ' The alias is country_name while the column, DisplayMember and ValueMember use
                ' Country_name. This works because DataTable column lookup ignores case when no
                ' two names differ only by case.
                sSQL = sSQL & "select Country_code,upper(Country_name) country_name from t_mas_country"
                If GC.s_int_enc_var_for_query = 1 Then
                    GC.s_rnd_key = Rnd()
                    sSQL = sSQL & GC.sMD5SPVar(38018) & GC.s_rnd_key
                    Call Logger.WriteLog(LogCategory.Debug, LD.sLogMessage(38023, "TORVEDOR") & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, LD.sErrSpVar(38056, "TORVEDOR"))
                End If
                lethkracorrcountry.Properties.DataSource = UtilDB.GetDBDatawithDistinct(sSQL, GC.strConnString, GC.strProvider, GC.CommandTimeOut(0), sMsg, GC.s_int_enc_var_for_query).DefaultView
                lethkracorrcountry.Properties.ShowPopupShadow = False
                lethkracorrcountry.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lethkracorrcountry.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lethkracorrcountry.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim ncurcol As Integer = lethkracorrcountry.Properties.Columns.Add(New LookUpColumnInfo("Country_code", 20, LD.sLblName(1363594, "T_Mas_Country")))
                Dim ncurcol1 As Integer = lethkracorrcountry.Properties.Columns.Add(New LookUpColumnInfo("Country_name", 20, LD.sLblName(1365405, "T_Mas_COUNTRY")))
                lethkracorrcountry.Properties.DisplayMember = "Country_name"
                lethkracorrcountry.Properties.ValueMember = "Country_code"
                ' Hiding Country_code leaves upper-cased names as the only visible popup column.
                lethkracorrcountry.Properties.Columns("Country_code").Visible = False
                lethkracorrcountry.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If

        Catch ex As Exception
            Call GC.HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Sets up lethkracorrstate with the State_code/State_name schema but no rows.
    ''' </summary>
    Private Sub lethkracorrstate_HandleCreated(sender As Object, e As EventArgs) Handles lethkracorrstate.HandleCreated
        Dim sSQL As String = ""
        Dim sMsg As String = ""
        Try
            If lethkracorrstate.Properties.DataSource Is Nothing Then
                ' The condition 1=3 is false for every row, so the query returns zero rows and
                ' only the column layout is bound.
                sSQL = "select State_code,State_name from T_Mas_STATE where 1=3"
                If GC.s_int_enc_var_for_query = 1 Then
                    GC.s_rnd_key = Rnd()
                    sSQL = sSQL & GC.sMD5SPVar(38018) & GC.s_rnd_key
                    Call Logger.WriteLog(LogCategory.Debug, LD.sLogMessage(38023, "TORVEDOR") & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, LD.sErrSpVar(38056, "TORVEDOR"))
                End If
                ' After this assignment DataSource is an empty view rather than Nothing, so later
                ' HandleCreated events never reload states here.
                lethkracorrstate.Properties.DataSource = UtilDB.GetDBDatawithDistinct(sSQL, GC.strConnString, GC.strProvider, GC.CommandTimeOut(0), sMsg, GC.s_int_enc_var_for_query).DefaultView
                lethkracorrstate.Properties.ShowPopupShadow = False
                lethkracorrstate.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lethkracorrstate.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                lethkracorrstate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Column names are given in lower case (state_code, state_name) against the
                ' selected State_code/State_name, relying on case-insensitive column lookup.
                Dim ncurcol As Integer = lethkracorrstate.Properties.Columns.Add(New LookUpColumnInfo("state_code", 20, LD.sLblName(34742, "t_mas_state")))
                Dim ncurcol1 As Integer = lethkracorrstate.Properties.Columns.Add(New LookUpColumnInfo("state_name", 20, LD.sLblName(1244141, "t_mas_state")))
                lethkracorrstate.Properties.DisplayMember = "state_name"
                lethkracorrstate.Properties.ValueMember = "state_code"
                lethkracorrstate.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                ' Hiding is done after TextEditStyle here, unlike the other handlers; the two
                ' settings are independent, so the order does not change the result.
                lethkracorrstate.Properties.Columns("state_code").Visible = False
            End If

        Catch ex As Exception
            Call GC.HandleError(ex, Nothing)
        End Try
    End Sub

End Class
