' Fills the FATCA lookup editors on this user control and filters keystrokes in its place-of-birth
' and tax-ID boxes. Two fixed lists are built as UNIONs over dual and load the first time each
' editor's handle is created. Three Friend methods rebind a sub-type editor from samelt_def rows,
' filtered by a lookup_setups type code. Every query follows the same path: build the SQL, and
' when SqlEncryptFlag is "Y" append a nonce comment, log it and encrypt it, then bind GetDataSet's
' DefaultView. lookupFATCA and lookupFATCANFE both rebind lenonacholdersubtype, so whichever of
' them runs last decides its items.
Option Compare Text

Imports DevExpress.XtraEditors
Imports ZENSATRO
Imports CCMService.Common
Imports System.Security.Cryptography
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports CCMService.Client
Imports CCMService.Entity
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.Pdf.Native.BouncyCastle.Asn1.Misc
Imports CCMService.Authentication
Imports DevExpress.XtraBars.Docking2010.Views

Partial Public Class UsrFATCADetMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the handle is created, and queries only while DataSource is still Nothing, so a
    ''' re-created handle neither re-queries nor adds the columns twice.
    ''' </summary>
    Private Sub leFatcaStatus_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFatcaStatus.HandleCreated
        Dim strSQL As String = ""
        Dim errmsg As String = ""
        Try
            With leFatcaStatus
                If .Properties.DataSource Is Nothing Then
                    ' The inner SELECTs give fixed rows, and the outer query returns only code and
                    ' descr. The id column only drives ORDER BY, so '99' (id 9) sorts last. The
                    ' doubled quote in Nat''l is the SQL escape for an apostrophe.
                    strSQL = strSQL & ("Select code, descr from (" &
                        "SELECT '02'  As code, '02-Non-Reporting FI' As descr, 2 as id From dual union " &
                        "SELECT '03'  As code, '03-Active NFE' As descr, 3 as id From dual union " &
                        "SELECT '04'  As code, '04-Passive NFE' As descr, 4 as id From dual union " &
                        "SELECT '05'  As code, '05-Excepted / Deemed Compliant' As descr, 5 as id From dual union " &
                        "SELECT '06'  As code, '06-Trustee-Documented trust FI(In GIIN Database)' As descr, 6 as id From dual union " &
                        "SELECT '07'  As code, '07-Trustee-Documented trust FI(Not in GIIN Database)' As descr, 7 as id From dual union " &
                        "SELECT '08'  As code, '08-Non-Reporting FI by Nat''l Cert' As descr, 8 as id From dual union " &
                        "SELECT '99'  As code, '99-Not Applicable' As descr, 9 as id From dual ) order by id")
                    ' Option Compare Text makes this test case-insensitive, so "y" also matches.
                    ' The nonce goes after "--" as an SQL line comment, so the text before
                    ' encryption differs per call while the executed query stays the same.
                    If SqlEncryptFlag = "Y" Then
                        SqlNonce = CStr(Rnd())
                        strSQL = strSQL & "--" & SqlNonce
                        ' The readable statement is logged at Debug before it is replaced by its
                        ' encrypted form.
                        Logger.WriteLog(LogCategory.Debug, "Plain SQL: " & strSQL)
                        strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & strSQL)
                    End If
                    ' The same flag is passed to GetDataSet. If it returns Nothing, DefaultView
                    ' throws and the Catch logs it; DataSource stays Nothing, so the next
                    ' HandleCreated tries again.
                    .Properties.DataSource = GetDataSet(strSQL, SQLProvider, ModuleName, ConnString(0), errmsg, SqlEncryptFlag).DefaultView
                    '' Add several columns to a popup.
                    .Properties.Columns.Add(New LookUpColumnInfo(gVarMssgS0001, 10, gVarMssgS0001))
                    ' The second column, keyed by gVarMssgS0002, is the value member and is hidden
                    ' below, so the popup shows only the first.
                    Dim xColumn As Integer = .Properties.Columns.Add(New LookUpColumnInfo(gVarMssgS0002, 10, gVarMssgS0002))

                    ' Display and value use different fields, so EditValue holds the hidden field
                    ' while the box shows the other one.
                    .Properties.DisplayMember = gVarMssgS0001
                    .Properties.ValueMember = gVarMssgS0002
                    .Properties.Columns(gVarMssgS0002).Visible = False
                    .Properties.ShowPopupShadow = False
                    ' AutoComplete fills in the first matching item as the user types.
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception

            ' Exceptions are logged and swallowed, leaving the editor in whatever state it had
            ' reached.
            cls_WriteLog(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Uses the same lazy pattern as the status lookup. Codes 'DE' and 'DF' carry the numbers 02
    ''' and 03 only in their text, so ordering by code would give 01, 04, DE, DF; ordering by id
    ''' keeps 01, DE, DF, 04.
    ''' </summary>
    Private Sub leFatcaEntity_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles leFatcaEntity.HandleCreated
        Dim strSQL As String = ""
        Dim errmsg As String = ""
        Try
            With leFatcaEntity
                If .Properties.DataSource Is Nothing Then
                    strSQL = strSQL & ("Select code, descr from (" &
                        "SELECT '01'  As code, '01-Withholding Agent' As descr, 1 as id From dual union " &
                        "SELECT 'DE' As code, '02-Deceased' As descr, 2 as id From dual union " &
                        "SELECT 'DF' As code, '03-Defaulted' As descr, 3 as id From dual union " &
                        "SELECT '04'  As code, '04-None of the Above' As descr, 4 as id From dual) order by id")
                    If SqlEncryptFlag = "Y" Then
                        SqlNonce = CStr(Rnd())
                        strSQL = strSQL & "--" & SqlNonce
                        Logger.WriteLog(LogCategory.Debug, "Plain SQL: " & strSQL)
                        strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & strSQL)
                    End If
                    .Properties.DataSource = GetDataSet(strSQL, SQLProvider, ModuleName, ConnString(0), errmsg, SqlEncryptFlag).DefaultView
                    ' This is a single column of width 20. It is both display and value member, so
                    ' EditValue equals the shown text.
                    .Properties.Columns.Add(New LookUpColumnInfo(gVarMssgS0001, 20, gVarMssgS0001))

                    .Properties.DisplayMember = gVarMssgS0001
                    .Properties.ValueMember = gVarMssgS0001
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            cls_WriteLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves five text boxes. sender is used late-bound, so each of them must expose
    ''' Text. The rule gets the key, the current text joined with gVarMssgCCMS, and gVarMssgS1066.
    ''' </summary>
    Private Sub ctxtFatcaPlaceofBirth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtFatcaPlaceofBirth.KeyPress, ctxtFatcaTaxPayID1.KeyPress, ctxtFatcaTaxPayID2.KeyPress, ctxtFatcaTaxPayID3.KeyPress, ctxtFatcaTaxPayID4.KeyPress
        Try
            Dim oValidate As New clsValidate.CustomValidationRule
            With oValidate
                Dim result = .Validate(sender, e.KeyChar, sender.Text.ToString & gVarMssgCCMS, gVarMssgS1066, False)
                ' Assigning "" to a Char gives the null character, so a rejected key is not
                ' inserted.
                If Not result Then e.KeyChar = ""
            End With
        Catch ex As Exception
            cls_WriteLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rebinds lenonacholdersubtype to the samelt_def codes whose usage id is listed under lookup
    ''' type 'SLF03'. It can be called again to refresh the list.
    ''' </summary>
    Friend Sub lookupFATCA()
        Dim strSQL As String = ""
        Dim errmsg As String = ""
        Try
            ' The query text starts with gVarMssgS0003 on its own line.
            strSQL = gVarMssgS0003 & vbCrLf
            strSQL = strSQL & "SELECT samelt_def_cd Code, samelt_desc Descr FROM samelt_def a WHERE samelt_usg_id in "
            ' The trailing vbCrLf puts any nonce comment on its own line, after ORDER BY.
            strSQL = strSQL & "(SELECT lookup_code FROM lookup_setups WHERE lookup_type = 'SLF03') ORDER BY samelt_def_cd" & vbCrLf
            If SqlEncryptFlag = "Y" Then
                SqlNonce = CStr(Rnd())
                strSQL = strSQL & "--" & SqlNonce
                Logger.WriteLog(LogCategory.Debug, "Plain SQL: " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & strSQL)
            End If
            ' The columns are cleared first, so the Count check below passes on each call and the
            ' two columns are rebuilt rather than stacked.
            lenonacholdersubtype.Properties.Columns.Clear()
            With lenonacholdersubtype
                .Properties.DataSource = GetDataSet(strSQL, SQLProvider, ModuleName, ConnString(0), errmsg, SqlEncryptFlag).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                ' The popup does not open when the editor is clicked; Space, set as CloseUpKey,
                ' toggles it.
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                If .Properties.Columns.Count = 0 Then
                    Dim xColumn As Integer = .Properties.Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Descr", 100, "Description"))
                End If
                ' Both members point to Descr, so the edit value is the description text,
                ' not the hidden code.
                .Properties.DisplayMember = "Descr"
                .Properties.ValueMember = "Descr"
                ' Only the description is visible; CODE stays in the data but is hidden.
                .Properties.Columns("CODE").Visible = False
                ' The text box cannot be typed into, so a value can only be picked from the popup.
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            cls_WriteLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as lookupFATCA with type 'SLF23', on the same editor, lenonacholdersubtype.
    ''' </summary>
    Friend Sub lookupFATCANFE()
        Dim strSQL As String = ""
        Dim errmsg As String = ""
        Try
            strSQL = gVarMssgS0003 & vbCrLf
            strSQL = strSQL & "SELECT samelt_def_cd Code, samelt_desc Descr FROM samelt_def a WHERE samelt_usg_id in "
            strSQL = strSQL & "(SELECT lookup_code FROM lookup_setups WHERE lookup_type = 'SLF23') ORDER BY samelt_def_cd" & vbCrLf
            If SqlEncryptFlag = "Y" Then
                SqlNonce = CStr(Rnd())
                strSQL = strSQL & "--" & SqlNonce
                Logger.WriteLog(LogCategory.Debug, "Plain SQL: " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & strSQL)
            End If
            ' Clearing lets a later call replace columns left by lookupFATCA.
            lenonacholdersubtype.Properties.Columns.Clear()
            With lenonacholdersubtype
                .Properties.DataSource = GetDataSet(strSQL, SQLProvider, ModuleName, ConnString(0), errmsg, SqlEncryptFlag).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Descr", 100, "Description"))
                End If
                .Properties.DisplayMember = "Descr"
                .Properties.ValueMember = "Descr"
                .Properties.Columns("CODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            cls_WriteLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps with type 'SLF22', filling lenfesubtype instead.
    ''' </summary>
    Friend Sub lookupFATCANREP()
        Dim strSQL As String = ""
        Dim errmsg As String = ""
        Try
            strSQL = gVarMssgS0003 & vbCrLf
            strSQL = strSQL & "SELECT samelt_def_cd Code, samelt_desc Descr FROM samelt_def a WHERE samelt_usg_id in "
            strSQL = strSQL & "(SELECT lookup_code FROM lookup_setups WHERE lookup_type = 'SLF22') ORDER BY samelt_def_cd" & vbCrLf
            If SqlEncryptFlag = "Y" Then
                SqlNonce = CStr(Rnd())
                strSQL = strSQL & "--" & SqlNonce
                Logger.WriteLog(LogCategory.Debug, "Plain SQL: " & strSQL)
                strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                Logger.WriteLog(LogCategory.Debug, "Encrypted SQL: " & strSQL)
            End If
            ' Clearing before the rebind keeps repeated calls from adding duplicate columns.
            lenfesubtype.Properties.Columns.Clear()
            With lenfesubtype
                .Properties.DataSource = GetDataSet(strSQL, SQLProvider, ModuleName, ConnString(0), errmsg, SqlEncryptFlag).DefaultView
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = SearchMode.AutoComplete
                .Properties.ShowDropDown = ShowDropDown.Never
                .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                If .Properties.Columns.Count = 0 Then
                    .Properties.Columns.Add(New LookUpColumnInfo("CODE", 20, "CODE"))
                    Dim xColumn As Integer = .Properties.Columns.Add(New LookUpColumnInfo("Descr", 100, "Description"))
                End If
                ' Both members are Descr, so the edit value is the description text and not the
                ' code.
                .Properties.DisplayMember = "Descr"
                .Properties.ValueMember = "Descr"
                .Properties.Columns("CODE").Visible = False
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End With
        Catch ex As Exception
            ' Failures are only logged; the editor keeps the columns cleared above and whatever
            ' source it had before.
            cls_WriteLog(ex, Nothing)
        End Try
    End Sub


End Class
