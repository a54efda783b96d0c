' Four fill routines each query active FATCA_TBL rows (REC_STAT = '1') for FATCA_CODE and DESC_EN
' under different flag filters, then bind the result to one of two lookup editors on loUsrFATCADet
' and configure it the same way. The first two write leFatcaFFiCategory and the last two write
' leFatcaEntityCategory, so within each pair the routine called last decides the list shown. When
' gsSqlEncrypt is 1, the query gets the random nonce in the shared gsSqlNonce appended, is logged
' and is encrypted before GetDataTable runs it. Any exception goes to HandleError and leaves the
' remaining setup steps undone.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

#Region "FILL METHODS"

    ''' <summary>
    ''' Fills the FFI category lookup with active rows whose FFI_CATEGORY is 'FI', with no other
    ''' filter, replacing whatever data source FillFatcaNonffiCategoryNFI may have set.
    ''' </summary>
    Sub FillFatcaNonffiCategoryFI()
        Dim lsSql As String = ""
        Dim llError As String = ""

        Try
            ' The interpolated string spans two lines, so the line break and indentation become
            ' part of the SQL text, where they act as whitespace.
            lsSql = $"select FATCA_CODE, DESC_EN 
            from FATCA_TBL"

            lsSql = lsSql & $" where REC_STAT = '1'"
            lsSql = lsSql & $" and FFI_CATEGORY = 'FI'"

            With loUsrFATCADet.leFatcaFFiCategory
                ' CDbl throws on a non-numeric gsSqlEncrypt; that exception reaches the Catch
                ' before DataSource is set, so the editor keeps its previous list.
                If CDbl(gsSqlEncrypt) = 1 Then
                    ' Rnd gives a Single from 0 up to 1, and its string form is the nonce;
                    ' gsSqlNonce is shared state and is overwritten on each fill.
                    gsSqlNonce = CStr(Rnd())
                    lsSql = lsSql & "<SQL_NONCE_SEPARATOR>" & gsSqlNonce
                    ' The log entry is written before encryption, so it holds the readable query
                    ' with its nonce.
                    Logger.WriteLog(LogCategory.Sql, "<SQL_LOG_PREFIX>" & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "<SQL_ENCRYPTION_KEY>")
                End If
                .Properties.DataSource = GetDataTable(lsSql, gsConnectionString, gsDbProvider, gaSchemaNames(0), llError, gsSqlEncrypt).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Columns are added only on the first fill, so repeated fills of this editor from
                ' either routine do not duplicate them; the Columns("FATCA_CODE") call below needs
                ' this column to exist.
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("FATCA_CODE", 20, "FATCA_CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("DESC_EN", 20, "DESC_EN"))
                End If
                .Properties.DisplayMember = "DESC_EN"
                ' DisplayMember and ValueMember are both DESC_EN, so the editor's EditValue is the
                ' description text rather than the code.
                .Properties.ValueMember = "DESC_EN"
                ' FATCA_CODE stays in the bound view but is hidden, so the popup lists
                ' descriptions only.
                .Properties.Columns("FATCA_CODE").Visible = False
                ' HideTextEditor blocks typing, so a value can only be picked from the popup,
                ' which Space opens and closes.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same query as the FI fill plus REG_OTHER_FINAN_INSTN = '1', and it drops codes 102, 124 and
    ''' 125; it writes the same editor.
    ''' </summary>
    Sub FillFatcaNonffiCategoryNFI()
        Dim lsSql As String = ""
        Dim llError As String = ""

        Try
            lsSql = $"select FATCA_CODE, DESC_EN 
            from FATCA_TBL"
            lsSql = lsSql & $" where REC_STAT = '1'"
            lsSql = lsSql & $" and FFI_CATEGORY = 'FI'"
            lsSql = lsSql & $" and REG_OTHER_FINAN_INSTN = '1'"
            lsSql = lsSql & $" and FATCA_CODE not in ('102', '124', '125')"

            With loUsrFATCADet.leFatcaFFiCategory
                If CDbl(gsSqlEncrypt) = 1 Then
                    gsSqlNonce = CStr(Rnd())
                    lsSql = lsSql & "<SQL_NONCE_SEPARATOR>" & gsSqlNonce
                    Logger.WriteLog(LogCategory.Sql, "<SQL_LOG_PREFIX>" & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "<SQL_ENCRYPTION_KEY>")
                End If
                .Properties.DataSource = GetDataTable(lsSql, gsConnectionString, gsDbProvider, gaSchemaNames(0), llError, gsSqlEncrypt).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("FATCA_CODE", 20, "FATCA_CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("DESC_EN", 20, "DESC_EN"))
                End If
                .Properties.DisplayMember = "DESC_EN"
                .Properties.ValueMember = "DESC_EN"
                .Properties.Columns("FATCA_CODE").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the entity category lookup with active rows that have INCLUDE_NON_ENTITY = '1' and
    ''' FFI_CATEGORY = 'FI'.
    ''' </summary>
    Sub FillFatcaNonEntityCategoryFFI()
        Dim lsSql As String = ""
        Dim llError As String = ""

        Try
            lsSql = $"select FATCA_CODE, DESC_EN from FATCA_TBL"
            lsSql = lsSql & $" where REC_STAT = '1'"
            lsSql = lsSql & $" and INCLUDE_NON_ENTITY = '1'"
            lsSql = lsSql & $" and FFI_CATEGORY = 'FI'"
            ' In LIKE, an underscore matches exactly one character, so these patterns keep only
            ' three-character codes starting 10 or 11, such as '105' or '117', never '10' or
            ' '1050'; '102' is then removed.
            lsSql = lsSql & $" and (FATCA_CODE like '10_' or FATCA_CODE like '11_') and FATCA_CODE not in ('102')"

            With loUsrFATCADet.leFatcaEntityCategory
                If CDbl(gsSqlEncrypt) = 1 Then
                    gsSqlNonce = CStr(Rnd())
                    lsSql = lsSql & "<SQL_NONCE_SEPARATOR>" & gsSqlNonce
                    Logger.WriteLog(LogCategory.Sql, "<SQL_LOG_PREFIX>" & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "<SQL_ENCRYPTION_KEY>")
                End If
                .Properties.DataSource = GetDataTable(lsSql, gsConnectionString, gsDbProvider, gaSchemaNames(0), llError, gsSqlEncrypt).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                If .Properties.Columns.Count = 0 Then
                    ' Columns here are 50 wide, against 20 in the FFI category lookup; widths are
                    ' fixed when the columns are first added.
                    .Properties.Columns.Add(New LookUpColumnInfo("FATCA_CODE", 50, "FATCA_CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("DESC_EN", 50, "DESC_EN"))
                End If
                .Properties.DisplayMember = "DESC_EN"
                .Properties.ValueMember = "DESC_EN"

                .Properties.Columns("FATCA_CODE").Visible = False

                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same entity category editor but has no FFI_CATEGORY filter, and it requires
    ''' REG_OTHER_FINAN_INSTN, REG_CSHR_TRUST, REG_CSHR_FOUND and SPON_ENT all to be '1', so a row
    ''' failing any one flag is left out.
    ''' </summary>
    Sub FillFatcaNonEntityCategoryNFFI()
        Dim lsSql As String = ""
        Dim llError As String = ""

        Try
            lsSql = $"select FATCA_CODE, DESC_EN from FATCA_TBL"
            lsSql = lsSql & $" where REC_STAT = '1'"
            lsSql = lsSql & $" and INCLUDE_NON_ENTITY = '1'"
            lsSql = lsSql & $" and REG_OTHER_FINAN_INSTN = '1'"
            lsSql = lsSql & $" and REG_CSHR_TRUST = '1'"
            lsSql = lsSql & $" and REG_CSHR_FOUND = '1'"
            lsSql = lsSql & $" and SPON_ENT = '1'"
            ' The same three-character code patterns and the exclusion of '102' as in
            ' FillFatcaNonEntityCategoryFFI.
            lsSql = lsSql & $" and (FATCA_CODE like '10_' or FATCA_CODE like '11_') and FATCA_CODE not in ('102')"

            With loUsrFATCADet.leFatcaEntityCategory
                If CDbl(gsSqlEncrypt) = 1 Then
                    gsSqlNonce = CStr(Rnd())
                    lsSql = lsSql & "<SQL_NONCE_SEPARATOR>" & gsSqlNonce
                    Logger.WriteLog(LogCategory.Sql, "<SQL_LOG_PREFIX>" & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "<SQL_ENCRYPTION_KEY>")
                End If
                .Properties.DataSource = GetDataTable(lsSql, gsConnectionString, gsDbProvider, gaSchemaNames(0), llError, gsSqlEncrypt).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("FATCA_CODE", 50, "FATCA_CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("DESC_EN", 50, "DESC_EN"))
                End If
                .Properties.DisplayMember = "DESC_EN"
                .Properties.ValueMember = "DESC_EN"

                .Properties.Columns("FATCA_CODE").Visible = False

                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            ' If the query or the binding throws, the properties after the failing step stay as an
            ' earlier fill left them.
            HandleError(ex, Nothing)
        End Try
    End Sub

#End Region

End Class
