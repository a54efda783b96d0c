' Supplies the lookup editors and key filtering for this user control's FATCA detail inputs. Each
' lookup loader builds a SELECT against a code table and, when DB_TYPE is 1, tags, logs and passes
' it through EncryptSql. It then binds the DefaultView of the table returned by
' clsCore.GetDataTable and configures columns and display/value members. The two HandleCreated
' handlers fill their editors once, on first handle creation. The Fill methods rebuild their
' target editor on every call, and FillpNationality and FillpNationality2 both write to
' lenonacholdersubtype, so the later call's data replaces the earlier.
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Utils
Imports CCMService
Imports CCMService.Common

Partial Public Class UsrFATCADet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leFatcaStatus_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaStatus.HandleCreated
        Dim strError As String = ""
        Dim strSQL As String = ""
        Try
            With leFatcaStatus
                ' The DataSource check makes this run once: a later HandleCreated, such as after
                ' handle recreation, neither repeats the query nor adds CODE1/DESC1 columns a
                ' second time.
                If .Properties.DataSource Is Nothing Then

                    strSQL = strSQL & "SELECT CFMASTER.CODE1, CFMASTER.DESC1 , CFMASTER.RECID FROM CFMASTER WHERE CFMASTER.ID = 'CC_FATCA_STATUS' ORDER BY CFMASTER.RECID"
                    If DB_TYPE = 1 Then
                        rnd_code = Rnd()
                        strSQL = strSQL & " /* " & rnd_code
                        Logger.WriteLog(LogCategory.Debug, "Lookup UsrFATCADet.vb->sqlstring = " & strSQL)
                        strSQL = Common.CommonCryptoEngine.EncryptSql(strSQL, "a")
                    End If

                    ' If GetDataTable throws or returns Nothing, the exception goes to ShowError
                    ' and the column and member settings below are skipped, leaving DataSource
                    ' Nothing so the next HandleCreated tries again.
                    .Properties.DataSource = clsCore.GetDataTable(strSQL, pconntype, pconnstring, pDBProvider(0), strError, DB_TYPE).DefaultView

                    Dim idx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("CODE1", 10, "CODE1"))
                    Dim sdx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("DESC1", 10, "DESC1"))
                    ' The display member is the visible CODE1 column, while the value member is
                    ' the hidden DESC1 column. For a row with CODE1 "C" and DESC1 "D", the editor
                    ' shows "C" but its EditValue is "D".
                    .Properties.DisplayMember = "CODE1"
                    .Properties.ValueMember = "DESC1"
                    .Properties.Columns("DESC1").Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    Private Sub leFatcaEntity_HandleCreated(sender As Object, e As EventArgs) Handles leFatcaEntity.HandleCreated
        Dim strError As String = ""
        Dim strSQL As String = ""
        Try
            With leFatcaEntity
                If .Properties.DataSource Is Nothing Then
                    strSQL = strSQL & "SELECT CFMASTER.CODE1, CFMASTER.DESC1 , CFMASTER.RECID FROM CFMASTER WHERE CFMASTER.ID = 'CC_FATCA_ENTITY' ORDER BY CFMASTER.RECID"
                    If DB_TYPE = 1 Then
                        rnd_code = Rnd()
                        strSQL = strSQL & " /* " & rnd_code
                        Logger.WriteLog(LogCategory.Debug, "Lookup UsrFATCADet.vb->sqlstring = " & strSQL)
                        strSQL = Common.CommonCryptoEngine.EncryptSql(strSQL, "a")
                    End If

                    .Properties.DataSource = clsCore.GetDataTable(strSQL, pconntype, pconnstring, pDBProvider(0), strError, DB_TYPE).DefaultView

                    ' This editor has only the DESC1 column, which serves as both display and
                    ' value member, so the text shown equals the stored value.
                    Dim idx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("DESC1", 20, "DESC1"))
                    .Properties.DisplayMember = "DESC1"
                    .Properties.ValueMember = "DESC1"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves the place-of-birth box and the four tax-payer ID boxes, so any change to
    ''' the validation rule applies to all five.
    ''' </summary>
    Private Sub ctxtFatcaPlaceofBirth_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ctxtFatcaPlaceofBirth.KeyPress,
                 ctxtFatcaTaxPayID1.KeyPress, ctxtFatcaTaxPayID2.KeyPress, ctxtFatcaTaxPayID3.KeyPress, ctxtFatcaTaxPayID4.KeyPress
        Try
            Dim oRule As New clsValidate.CustomValidationRule
            ' The parent's name and the fixed form name "UsrFATCADet" select the rule.
            ' Concatenating with "" turns a Nothing name into an empty string.
            Dim bValid As Boolean = oRule.Validate(CType(sender, Control), e.KeyChar, sender.Parent.Name & "", "UsrFATCADet", False)
            If Not bValid Then
                ' Replacing the key with Chr(0) makes the TextBox drop the keystroke, so a
                ' rejected character never reaches the text.
                e.KeyChar = Chr(0)

            End If
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try

    End Sub

    Friend Sub FillpNationality()

        Dim strError As String = ""
        Dim strSQL As String = ""
        Try

            ' The UNION ALL puts one extra "ANY" row with empty DESC1 and DEFAULTNAT ahead of the
            ' table rows. ORDER BY 1 then sorts the combined result by code, so "ANY" is placed by
            ' its code value rather than kept first.
            strSQL = "SELECT 'ANY' AS CODE, '' AS DESC1, '' AS DEFAULTNAT FROM DUAL "
            strSQL = strSQL & "UNION ALL "
            strSQL = strSQL & "SELECT CODE1 AS CODE, DESC1, DEFAULTNAT "
            strSQL = strSQL & "FROM CFMASTER "
            strSQL = strSQL & "WHERE ID = 'CC_NATION_MINI' "
            strSQL = strSQL & "ORDER BY 1 "

            With lenonacholdersubtype
                ' Clearing the columns on each call means the Count check below always adds CODE
                ' and DESC1 afresh, so repeated calls do not stack duplicate columns.
                .Properties.Columns.Clear()
            End With

            With lenonacholdersubtype
                If DB_TYPE = 1 Then
                    rnd_code = Rnd()
                    strSQL = strSQL & " /* " & rnd_code
                    Logger.WriteLog(LogCategory.Debug, "Lookup UsrFATCADet.vb->sqlstring = " & strSQL)
                    strSQL = Common.CommonCryptoEngine.EncryptSql(strSQL, "a")
                End If

                .Properties.DataSource = clsCore.GetDataTable(strSQL, pconntype, pconnstring, pDBProvider(0), strError, DB_TYPE).DefaultView

                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                ' With ShowDropDown set to Never, typing does not open the popup; the Space key
                ' set as CloseUpKey opens and closes it.
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                If .Properties.Columns.Count = 0 Then
                    Dim cdx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                    Dim sdx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("DESC1", 100, "DESC1"))
                End If

                .Properties.DisplayMember = "DESC1"
                ' DESC1 is both display and value, so the selected description is what the editor
                ' returns. The "ANY" row's value is its empty DESC1, not the code "ANY".
                .Properties.ValueMember = "DESC1"

                ' The CODE column stays in the list only as hidden data. HideTextEditor removes
                ' free typing, so a value can only come from the list.
                .Properties.Columns("CODE").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the same lenonacholdersubtype editor as FillpNationality, with identical layout and
    ''' settings. It reads the CMNATION table instead of the CC_NATION_MINI entries of CFMASTER, so
    ''' whichever method runs last decides the list.
    ''' </summary>
    Friend Sub FillpNationality2()

        Dim strError As String = ""
        Dim strSQL As String = ""
        Try

            strSQL = "SELECT 'ANY' AS CODE, '' AS DESC1, '' AS DEFAULTNAT FROM DUAL "
            strSQL = strSQL & "UNION ALL "
            strSQL = strSQL & "SELECT CODE AS CODE, DESC1, DEFAULTNAT FROM CMNATION "
            ' The ORDER BY names the CODE alias and spans the whole union, so the "ANY" row is
            ' sorted among the nation codes.
            strSQL = strSQL & "ORDER BY CODE "

            With lenonacholdersubtype
                .Properties.Columns.Clear()
            End With

            With lenonacholdersubtype
                If DB_TYPE = 1 Then
                    rnd_code = Rnd()
                    strSQL = strSQL & " /* " & rnd_code
                    Logger.WriteLog(LogCategory.Debug, "Lookup UsrFATCADet.vb->sqlstring = " & strSQL)
                    strSQL = Common.CommonCryptoEngine.EncryptSql(strSQL, "a")
                End If

                .Properties.DataSource = clsCore.GetDataTable(strSQL, pconntype, pconnstring, pDBProvider(0), strError, DB_TYPE).DefaultView

                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                If .Properties.Columns.Count = 0 Then
                    Dim cdx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                    Dim sdx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("DESC1", 100, "DESC1"))
                End If

                .Properties.DisplayMember = "DESC1"
                .Properties.ValueMember = "DESC1"

                .Properties.Columns("CODE").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads lenfesubtype from the CC_COUNTRY_ADDR entries of CFMASTER, with the same "ANY" row,
    ''' hidden CODE column and DESC1 display/value as the nationality lookups, but without a
    ''' DEFAULTNAT column.
    ''' </summary>
    Friend Sub FillpBirthCountry()
        Dim strError As String = ""
        Dim strSQL As String = ""
        Try

            strSQL = "SELECT 'ANY' AS CODE, '' AS DESC1 FROM DUAL "
            strSQL = strSQL & "UNION ALL "
            strSQL = strSQL & "SELECT CODE1 AS CODE, DESC1 "
            strSQL = strSQL & "FROM CFMASTER "
            strSQL = strSQL & "WHERE ID = 'CC_COUNTRY_ADDR' "
            strSQL = strSQL & "ORDER BY 1 "

            With lenfesubtype
                .Properties.Columns.Clear()
            End With

            With lenfesubtype
                If DB_TYPE = 1 Then
                    rnd_code = Rnd()
                    strSQL = strSQL & " /* " & rnd_code
                    Logger.WriteLog(LogCategory.Debug, "Lookup UsrFATCADet.vb->sqlstring = " & strSQL)
                    strSQL = Common.CommonCryptoEngine.EncryptSql(strSQL, "a")
                End If

                ' A failure here goes to ShowError after Columns.Clear has already run, so the
                ' editor is left with no columns until the next successful call.
                .Properties.DataSource = clsCore.GetDataTable(strSQL, pconntype, pconnstring, pDBProvider(0), strError, DB_TYPE).DefaultView

                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                If .Properties.Columns.Count = 0 Then
                    Dim cdx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                    Dim sdx As Integer = .Properties.Columns.Add(New LookUpColumnInfo("DESC1", 100, "DESC1"))
                End If

                .Properties.DisplayMember = "DESC1"
                .Properties.ValueMember = "DESC1"

                .Properties.Columns("CODE").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

End Class
