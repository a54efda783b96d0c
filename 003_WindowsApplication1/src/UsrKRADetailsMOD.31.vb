' Event handlers for a DevExpress user control: one checks a declaration date against the
' database, and the others fill lookup editors with query results. Each handler builds SQL from
' stored strings and runs it through DataAccess.GetDataTable. When DatabaseType matches one stored
' value, the handler first stores a random nonce in the shared GlobalModule.QueryNonce, appends it
' to the SQL, logs the SQL, encrypts it and logs it again. The lookup handlers run on
' HandleCreated, so their lists are bound when each control first gets a window handle. Exceptions
' go to GlobalModule.HandleError instead of escaping. Option Compare Text makes every string "="
' in this file case-insensitive.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the date editor loses focus, and rejects a date that fails a database comparison.
    ''' </summary>
    Private Sub ddpthkycDeclarationDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ddpthkycDeclarationDate.Validating
        Try
            Dim sql As String = ""
            Dim dt As DataTable
            Dim errMsg As String = ""
            ' Or does not short-circuit, so the late-bound property read on sender runs even when
            ' CurrentCode is empty. Either empty value skips validation entirely.
            If GlobalModule.CurrentCode = "" Or CallByName(CallByName(sender, StringStore.GetString(67369), CallType.Get), StringStore.GetString(1366179), CallType.Get) = "" Then Return
            sql = ""
            ' Doubling apostrophes keeps the typed text inside a single SQL string literal, so
            ' O'Day is sent as O''Day.
            sql = sql + StringStore.GetString(1366188) + ddpthkycDeclarationDate.Text.Replace("'", "''") + StringStore.GetString(1366311)
            If GlobalModule.DatabaseType = StringStore.GetString(38015) Then
                ' Rnd returns a Single in [0, 1), so the nonce is text such as 0.7055475.
                GlobalModule.QueryNonce = CStr(Rnd())
                sql = sql + StringStore.GetString(38018) + GlobalModule.QueryNonce
                Logger.WriteLog(LogCategory.Debug, StringStore.GetString(38023) + sql)
                ' The SQL is logged in plain form and again after encryption, so both forms appear
                ' in the debug log.
                sql = CommonCryptoEngine.EncryptSql(sql, StringStore.GetString(38056))
                Logger.WriteLog(LogCategory.Debug, StringStore.GetString(38089) + sql)
            End If
            dt = DataAccess.GetDataTable(sql, GlobalModule.ConnectionString, GlobalModule.ServerName, GlobalModule.DatabaseSettings(0), errMsg, GlobalModule.DatabaseType)
            ' Only the first row is read. If it is not true that the first date column is earlier
            ' than the second, the message is shown and the input is handled through sender. An
            ' empty result makes Rows(0) throw, and an unconvertible value makes CDate throw,
            ' which sends control to the Catch block.
            If Not (CDate(dt.Rows(0)(StringStore.GetString(1366390))) < CDate(dt.Rows(0)(StringStore.GetString(1099578)))) Then
                Dim result As DialogResult = XtraMessageBox.Show(StringStore.GetString(1497241), StringStore.GetString(1248294))
                ' The method is invoked by name, so this line works for any sender type that has
                ' it.
                CallByName(sender, StringStore.GetString(1366508), CallType.Method)
                Return
            End If
        Catch ex As Exception
            GlobalModule.HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' A single late-bound handler serves three lookup editors, and CallByName reaches each one's
    ''' nested properties without a typed reference.
    ''' </summary>
    Private Sub leKraUpdateType_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraupdatetype.HandleCreated, leshkraupdatetype.HandleCreated, lethkraupdatetype.HandleCreated
        Dim sql As String = ""
        Dim errMsg As String = ""
        Try
            Dim ctl As Object = sender
            ' The list is loaded only while this nested property is Nothing, so a recreated handle
            ' does not query again or add the columns twice.
            If CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(741866), CallType.Get) Is Nothing Then
                sql += StringStore.GetString(1501147)
                If GlobalModule.DatabaseType = StringStore.GetString(38015) Then
                    GlobalModule.QueryNonce = CStr(Rnd())
                    sql = sql + StringStore.GetString(38018) + GlobalModule.QueryNonce
                    Logger.WriteLog(LogCategory.Debug, StringStore.GetString(38023) + sql)
                    sql = CommonCryptoEngine.EncryptSql(sql, StringStore.GetString(38056))
                    Logger.WriteLog(LogCategory.Debug, StringStore.GetString(38089) + sql)
                End If
                CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(741866), CallType.Let, DataAccess.GetDataTable(sql, GlobalModule.ConnectionString, GlobalModule.ServerName, GlobalModule.DatabaseSettings(0), errMsg, GlobalModule.DatabaseType).DefaultView)
                CallByName(CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(1127886), CallType.Get), StringStore.GetString(1331807), CallType.Method, New LookUpColumnInfo(StringStore.GetString(1501291), 10, StringStore.GetString(1501324)))
                CallByName(CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(1127886), CallType.Get), StringStore.GetString(1331807), CallType.Method, New LookUpColumnInfo(StringStore.GetString(1501333), 10, StringStore.GetString(130951)))
                CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(1360379), CallType.Let, StringStore.GetString(1501333))
                CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(1360406), CallType.Let, StringStore.GetString(1501291))
                CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(1361510), CallType.Let, TextEditStyles.HideTextEditor)
                CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(1360258), CallType.Let, False)
                CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(1360289), CallType.Let, SearchMode.AutoComplete)
                ' Item 0 of the column collection is the first column added above.
                CallByName(CallByName(CallByName(ctl, StringStore.GetString(67182), CallType.Get), StringStore.GetString(1127886), CallType.Get, 0), StringStore.GetString(130969), CallType.Let, False)
            End If
            ctl = Nothing
        Catch ex As Exception
            GlobalModule.HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub leCKYCGender_HandleCreated(sender As Object, e As EventArgs) Handles leCKYCGender.HandleCreated
        Dim sql As String = ""
        Dim errMsg As String = ""
        ' Clearing DataSource first makes the check below always true, so this editor re-queries
        ' every time its handle is created.
        leCKYCGender.Properties.DataSource = Nothing
        Try
            If leCKYCGender.Properties.DataSource Is Nothing Then
                sql += StringStore.GetString(1475431)
                sql += StringStore.GetString(1475773)
                If GlobalModule.DatabaseType = StringStore.GetString(38015) Then
                    GlobalModule.QueryNonce = CStr(Rnd())
                    sql = sql + StringStore.GetString(38018) + GlobalModule.QueryNonce
                    Logger.WriteLog(LogCategory.Debug, StringStore.GetString(38023) + sql)
                    sql = CommonCryptoEngine.EncryptSql(sql, StringStore.GetString(38056))
                    Logger.WriteLog(LogCategory.Debug, StringStore.GetString(38089) + sql)
                End If
                With leCKYCGender
                    .Properties.DataSource = DataAccess.GetDataTable(sql, GlobalModule.ConnectionString, GlobalModule.ServerName, GlobalModule.DatabaseSettings(0), errMsg, GlobalModule.DatabaseType).DefaultView
                    ' Clearing the columns prevents duplicates when the handle is recreated and
                    ' this block runs again.
                    .Properties.Columns.Clear()
                    .Properties.Columns.Add(New LookUpColumnInfo(StringStore.GetString(1475854), 10, StringStore.GetString(1245508)))
                    ' Display and value use the same field, so the editor's value equals the text
                    ' shown.
                    .Properties.DisplayMember = StringStore.GetString(1475854)
                    .Properties.ValueMember = StringStore.GetString(1475854)
                    ' Pressing Space closes the popup.
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            GlobalModule.HandleError(ex, Nothing)
        End Try
    End Sub

End Class
