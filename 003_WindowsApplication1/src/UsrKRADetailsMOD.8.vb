' Fills five DevExpress lookup editors on the KRA details control, each when its window handle is
' created. Each handler builds a bracketed request string naming a stored procedure and an access
' code. When EnDecrytSQCODE is ENCRYT it appends a session token and encrypts the string. It then
' passes the string to CCMUserControl.getDataTable with the shared KRA connection, cache, first
' session value and mode, and binds the returned table's DefaultView. Four editors call
' getCCMTermsCodeDescr, each with its own access code, and show a description while storing a
' hidden code; the gender editor calls getAdminQR and shows and stores the code itself.
Option Compare Text

Imports CCMService
Imports CCMService.Common
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Entity


Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the gender editor's handle is created, which can happen more than once if the
    ''' handle is recreated.
    ''' </summary>
    Private Sub leshkragender_HandleCreated(sender As Object, e As EventArgs) Handles leshkragender.HandleCreated
        Dim strnotpassed As String = "", strerrorID As String = ""
        ' Clearing the source first means the Is Nothing test below always passes, so the gender
        ' list is queried again on every handle creation, unlike the other four editors.
        leshkragender.Properties.DataSource = Nothing
        Try
            If (leshkragender.Properties.DataSource Is Nothing) Then
                ' Requests are a chain of [name = 'value'] segments; this one names the procedure
                ' and passes a blank access code.
                strnotpassed = strnotpassed + "[prcName = 'getAdminQR']"
                strnotpassed = strnotpassed + "[Accesscode = ' ']"
                ' Option Compare Text makes this test case-insensitive, so "encryt" also selects
                ' the encrypted path.
                If EnDecrytSQCODE = "ENCRYT" Then
                    ' Rnd() returns a new pseudo-random value on each call, so each encrypted
                    ' request carries a different session token.
                    BESSTemp = Rnd()
                    strnotpassed += "[unamesess = '" + BESSTemp
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD[" + strnotpassed)
                    ' The whole request, token included, is replaced by its encrypted form, and
                    ' that is what getDataTable receives.
                    strnotpassed = CommonCryptoEngine.EncryptSql(strnotpassed, "<sql-crypto-key>")
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD ENCRYPT[" + strnotpassed)
                End If


                ' The same EnDecrytSQCODE value goes to getDataTable, so it is told whether the
                ' string it receives is encrypted. If getDataTable returns Nothing, reading
                ' DefaultView throws, and the Catch below handles it.
                leshkragender.Properties.DataSource = CCMUserControl.getDataTable(strnotpassed, SqlconXtraKRA, SqlcasheXtarKRA, SessionValues(0), strerrorID, EnDecrytSQCODE).DefaultView
                ' Because this handler reloads every time, the old columns are removed first so
                ' the [CODE] column is not added twice.
                leshkragender.Properties.Columns.Clear()
                ' LookUpColumnInfo takes the field name, the width and the caption; the returned
                ' index is held but not read.
                Dim indexer1 As Integer =
  leshkragender.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("[CODE]", 10, "_ccm_KRA_gender_code"))
                ' Display and value both use [CODE], so the code the user sees is the value stored
                ' in EditValue.
                leshkragender.Properties.DisplayMember = "[CODE]"
                leshkragender.Properties.ValueMember = "[CODE]"
                ' Space is the key that opens and closes the popup.
                leshkragender.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                leshkragender.Properties.ShowPopupShadow = False
                ' AutoComplete lets typed keys move to the first matching row.
                leshkragender.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' HideTextEditor stops free text entry, so a value can only come from the bound
                ' rows.
                leshkragender.Properties.TextEditStyle = TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            ' Any failure in the query or the setup goes to HandleError. If it happens partway,
            ' the editor keeps whatever settings were already applied.
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Marital status lookup, built the same way as the other code/description editors in this
    ''' file.
    ''' </summary>
    Private Sub leshkramaritalstatus_HandleCreated(sender As Object, e As EventArgs) Handles leshkramaritalstatus.HandleCreated
        Dim strnotpassed As String = "", strerrorID As String = ""
        Try
            ' The guard stops a recreated handle from querying again and adding duplicate columns.
            ' If the earlier query threw, the source is still Nothing, so the next handle creation
            ' retries.
            If (leshkramaritalstatus.Properties.DataSource Is Nothing) Then
                strnotpassed = "[prcName = 'getCCMTermsCodeDescr']"
                ' The access code picks which set of terms getCCMTermsCodeDescr returns; each
                ' editor here uses a different one.
                strnotpassed += "[accesscode='ccm_kra_mar_stat']"
                If EnDecrytSQCODE = "ENCRYT" Then
                    BESSTemp = Rnd()
                    strnotpassed += "[unamesess = '" + BESSTemp
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD[" + strnotpassed)
                    strnotpassed = CommonCryptoEngine.EncryptSql(strnotpassed, "<sql-crypto-key>")
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD ENCRYPT[" + strnotpassed)
                End If

                ' The returned view is expected to expose [CODE] and [DESCRIPT RO] fields, which
                ' the columns below bind to by name.
                leshkramaritalstatus.Properties.DataSource = CCMUserControl.getDataTable(strnotpassed, SqlconXtraKRA, SqlcasheXtarKRA, SessionValues(0), strerrorID, EnDecrytSQCODE).DefaultView
                leshkramaritalstatus.Properties.ShowPopupShadow = False
                leshkramaritalstatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' With Never, clicking the edit area does not open the popup; the Space key or the
                ' dropdown button is needed.
                leshkramaritalstatus.Properties.ShowDropDown = ShowDropDown.Never
                leshkramaritalstatus.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim indexer3 As Integer =
  leshkramaritalstatus.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("[CODE]", 20, "_code"))
                Dim indexer4 As Integer =
                leshkramaritalstatus.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("[DESCRIPT RO]", 20, "_description"))

                ' The user sees the description, while [CODE] is what is stored as the value.
                leshkramaritalstatus.Properties.DisplayMember = "[DESCRIPT RO]"
                leshkramaritalstatus.Properties.ValueMember = "[CODE]"
                ' This must come after the Add calls, because the column is found by its field
                ' name. Hiding it leaves it usable as ValueMember.
                leshkramaritalstatus.Properties.Columns("[CODE]").Visible = False
                leshkramaritalstatus.Properties.TextEditStyle = TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            ' A failure before the columns are added leaves DataSource as Nothing, so the next
            ' handle creation tries the whole setup again.
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Nationality lookup, using the ccm_kra_nat_code term set.
    ''' </summary>
    Private Sub leshkranationality_HandleCreated(sender As Object, e As EventArgs) Handles leshkranationality.HandleCreated
        Dim strnotpassed As String = "", strerrorID As String = ""
        Try
            If (leshkranationality.Properties.DataSource Is Nothing) Then
                strnotpassed = "[prcName = 'getCCMTermsCodeDescr']"
                strnotpassed += "[accesscode='ccm_kra_nat_code']"
                If EnDecrytSQCODE = "ENCRYT" Then
                    BESSTemp = Rnd()
                    strnotpassed += "[unamesess = '" + BESSTemp
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD[" + strnotpassed)
                    strnotpassed = CommonCryptoEngine.EncryptSql(strnotpassed, "<sql-crypto-key>")
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD ENCRYPT[" + strnotpassed)
                End If


                ' The only differences from the marital status handler are the access code and the
                ' editor.
                leshkranationality.Properties.DataSource = CCMUserControl.getDataTable(strnotpassed, SqlconXtraKRA, SqlcasheXtarKRA, SessionValues(0), strerrorID, EnDecrytSQCODE).DefaultView
                leshkranationality.Properties.ShowPopupShadow = False
                leshkranationality.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leshkranationality.Properties.ShowDropDown = ShowDropDown.Never
                leshkranationality.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' This Add discards its returned index; the column is later found by name, not by
                ' index.
                leshkranationality.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("[CODE]", 20, "_code"))
                Dim indexer4 As Integer =
                leshkranationality.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("[DESCRIPT RO]", 20, "_description"))

                leshkranationality.Properties.DisplayMember = "[DESCRIPT RO]"
                leshkranationality.Properties.ValueMember = "[CODE]"
                ' Both the hidden value column and the shown description column are required, or
                ' this name lookup fails.
                leshkranationality.Properties.Columns("[CODE]").Visible = False
                leshkranationality.Properties.TextEditStyle = TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            ' Errors follow the same HandleError path as the other handlers.
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Occupation lookup, using the ccm_kra_occup_type term set.
    ''' </summary>
    Private Sub leshkraoccupation_HandleCreated(sender As Object, e As EventArgs) Handles leshkraoccupation.HandleCreated
        Dim strnotpassed As String = "", strerrorID As String = ""
        Try
            If (leshkraoccupation.Properties.DataSource Is Nothing) Then
                strnotpassed = "[prcName = 'getCCMTermsCodeDescr']"
                strnotpassed += "[accesscode='ccm_kra_occup_type']"
                If EnDecrytSQCODE = "ENCRYT" Then
                    BESSTemp = Rnd()
                    strnotpassed += "[unamesess = '" + BESSTemp
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD[" + strnotpassed)
                    strnotpassed = CommonCryptoEngine.EncryptSql(strnotpassed, "<sql-crypto-key>")
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD ENCRYPT[" + strnotpassed)
                End If


                ' The table is queried once per editor; the DataSource guard above keeps it from
                ' being queried again.
                leshkraoccupation.Properties.DataSource = CCMUserControl.getDataTable(strnotpassed, SqlconXtraKRA, SqlcasheXtarKRA, SessionValues(0), strerrorID, EnDecrytSQCODE).DefaultView
                leshkraoccupation.Properties.ShowPopupShadow = False
                leshkraoccupation.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leshkraoccupation.Properties.ShowDropDown = ShowDropDown.Never
                leshkraoccupation.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim indexer3 As Integer =
  leshkraoccupation.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("[CODE]", 20, "_code"))
                Dim indexer4 As Integer =
                leshkraoccupation.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("[DESCRIPT RO]", 20, "_description"))

                leshkraoccupation.Properties.DisplayMember = "[DESCRIPT RO]"
                leshkraoccupation.Properties.ValueMember = "[CODE]"
                ' The hidden code stays the ValueMember, so EditValue holds the occupation code
                ' rather than its text.
                leshkraoccupation.Properties.Columns("[CODE]").Visible = False
                leshkraoccupation.Properties.TextEditStyle = TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Lookup for the ccm_kra_ded_category term set, built like the other code/description editors.
    ''' </summary>
    Private Sub leshkrapanexmpcatg_HandleCreated(sender As Object, e As EventArgs) Handles leshkrapanexmpcatg.HandleCreated
        Dim strnotpassed As String = "", strerrorID As String = ""
        Try
            If (leshkrapanexmpcatg.Properties.DataSource Is Nothing) Then
                strnotpassed = "[prcName = 'getCCMTermsCodeDescr']"
                strnotpassed += "[accesscode='ccm_kra_ded_category']"
                If EnDecrytSQCODE = "ENCRYT" Then
                    BESSTemp = Rnd()
                    strnotpassed += "[unamesess = '" + BESSTemp
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD[" + strnotpassed)
                    strnotpassed = CommonCryptoEngine.EncryptSql(strnotpassed, "<sql-crypto-key>")
                    Logger.WriteLog(LogCategory.DEBUG, "USRKRADETAILSMOD ENCRYPT[" + strnotpassed)
                End If


                ' Encryption, logging and binding match the earlier handlers; only the access code
                ' differs.
                leshkrapanexmpcatg.Properties.DataSource = CCMUserControl.getDataTable(strnotpassed, SqlconXtraKRA, SqlcasheXtarKRA, SessionValues(0), strerrorID, EnDecrytSQCODE).DefaultView
                leshkrapanexmpcatg.Properties.ShowPopupShadow = False
                leshkrapanexmpcatg.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                leshkrapanexmpcatg.Properties.ShowDropDown = ShowDropDown.Never
                leshkrapanexmpcatg.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                Dim indexer3 As Integer =
  leshkrapanexmpcatg.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("[CODE]", 20, "_code"))

                ' The description column shown to the user; its index variable is assigned but not
                ' read.
                Dim indexer7 As Integer =
                 leshkrapanexmpcatg.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("[DESCRIPT RO]", 20, "_description"))


                leshkrapanexmpcatg.Properties.DisplayMember = "[DESCRIPT RO]"
                leshkrapanexmpcatg.Properties.ValueMember = "[CODE]"
                ' As in the other editors, the code is hidden and stays the stored value.
                leshkrapanexmpcatg.Properties.Columns("[CODE]").Visible = False
                leshkrapanexmpcatg.Properties.TextEditStyle = TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            ' Last handler in the class; on failure it hands the exception to HandleError with no
            ' second argument.
            HandleError(ex, Nothing)
        End Try
    End Sub
End Class
