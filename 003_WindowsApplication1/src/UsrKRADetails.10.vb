' Fills six DevExpress lookup editors on this user control with reference lists the first time
' each editor's window handle is created. Each handler reads its query text from a resource table.
' When CENTER_SYSTEM is 1, it adds a random SQL comment to the text, logs it and encrypts it
' before passing it to ReturnDTforComboBox with CenterConnection. The returned table's DefaultView
' becomes the editor's data source. Its columns are set so the popup shows a description while the
' edit value holds a code. Errors from any step go to DBExceptionHandler and do not escape the
' event.
Imports CCMService.Common

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' HandleCreated can fire again for the same editor when its handle is recreated. The
    ''' DataSource check lets the query and column setup run only once, which also stops Columns.Add
    ''' from stacking duplicate columns on a later firing.
    ''' </summary>
    Private Sub lethkradocsubproof_HandleCreated(sender As Object, e As EventArgs) Handles lethkradocsubproof.HandleCreated
        Dim Sql As String = ""
        Dim ErrMsg As String = ""
        Try
            If lethkradocsubproof.Properties.DataSource Is Nothing Then
                ' Each handler uses its own slot of the SQL resource table: 0 here, then 1 to 5
                ' for the handlers below, in order.
                Sql = MyResources.UsrKRADetailsSql_vb(0)
                ' Only in center mode is the text changed. "--" starts a SQL line comment, so
                ' appending a random number leaves the query's meaning unchanged while making the
                ' text differ between calls. For example, 0.5 turns the text into the query
                ' followed by "--0.5". The plain text is logged before EncryptSql replaces it.
                If CENTER_SYSTEM = 1 Then
                    RndStr = Rnd()
                    Sql &= "--" & RndStr
                    CCMService.Common.Logger.WriteLog(LogCategory.Debug, "Querying connection details.. " & Sql)
                    Sql = CommonCryptoEngine.EncryptSql(Sql, "<sql-encryption-key>")
                End If
                With lethkradocsubproof
                    ' ReturnDTforComboBox receives the same CENTER_SYSTEM flag that decided
                    ' whether the text was encrypted. If this line throws, DataSource stays
                    ' Nothing and the next HandleCreated retries. A failure on any later line
                    ' leaves the data source set, so the column setup is not repeated.
                    .Properties.DataSource = ReturnDTforComboBox(Sql, CenterConnection, CDB_MOD, LDB_PROVIDER(0), ErrMsg, CENTER_SYSTEM).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With ShowDropDown.Never, a click in the editor does not open the popup.
                    ' Space, set as CloseUpKey, opens and closes it from the keyboard.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Both columns get width 20 and resource captions. The code column is added so
                    ' it can be referenced, then hidden at the end, so the popup lists only
                    ' descriptions.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LOP_CODE", 20, MyResources.HelperModule_vb(40)))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LOP_DESCRIPTION", 20, MyResources.UsrKRADetails_vb(0)))
                    .Properties.DisplayMember = "LOP_DESCRIPTION"
                    ' Because display and value are split, picking a row whose LOP_CODE is 3 sets
                    ' EditValue to 3 while the box shows that row's LOP_DESCRIPTION.
                    .Properties.ValueMember = "LOP_CODE"
                    ' HideTextEditor removes the typing area, so the value comes from choosing a
                    ' row rather than from free text.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.Columns("LOP_CODE").Visible = False
                End With
            End If
        Catch ex As Exception
            ' If no table comes back, reading DefaultView throws as well, and that exception lands
            ' here like any other. The handler then reports it with Nothing as the second argument
            ' and returns.
            Call DBExceptionHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub lethkragender_HandleCreated(sender As Object, e As EventArgs) Handles lethkragender.HandleCreated
        Dim Sql As String = ""
        Dim ErrMsg As String = ""
        Try
            If lethkragender.Properties.DataSource Is Nothing Then
                ' The gender query is assembled from two resource strings appended in order. The
                ' first comes from the SQL table and the second from the control's text table.
                Sql += MyResources.UsrKRADetailsSql_vb(1)
                Sql += MyResources.UsrKRADetails_vb(1)
                If CENTER_SYSTEM = 1 Then
                    RndStr = Rnd()
                    Sql &= "--" & RndStr
                    CCMService.Common.Logger.WriteLog(LogCategory.Debug, "Querying connection details.. " & Sql)
                    Sql = CommonCryptoEngine.EncryptSql(Sql, "<sql-encryption-key>")
                End If
                With lethkragender
                    .Properties.DataSource = ReturnDTforComboBox(Sql, CenterConnection, CDB_MOD, LDB_PROVIDER(0), ErrMsg, CENTER_SYSTEM).DefaultView
                    ' Unlike the other lists, one BRA_NAME column of width 10 serves as both
                    ' display and value. EditValue therefore holds the shown name itself, nothing
                    ' is hidden, and ShowDropDown keeps its default.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRA_NAME", 10, MyResources.UsrAddInfo_vb(2)))
                    .Properties.DisplayMember = "BRA_NAME"
                    .Properties.ValueMember = "BRA_NAME"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                End With
            End If
        Catch ex As Exception
            Call DBExceptionHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same once-only setup as the first handler, driven by SQL slot 2 and the
    ''' LMA_CODE and LMA_DESCRIPTION fields.
    ''' </summary>
    Private Sub lethkramaritalstatus_HandleCreated(sender As Object, e As EventArgs) Handles lethkramaritalstatus.HandleCreated
        Dim Sql As String = ""
        Dim ErrMsg As String = ""
        Try
            If lethkramaritalstatus.Properties.DataSource Is Nothing Then
                Sql = MyResources.UsrKRADetailsSql_vb(2)
                If CENTER_SYSTEM = 1 Then
                    RndStr = Rnd()
                    Sql &= "--" & RndStr
                    CCMService.Common.Logger.WriteLog(LogCategory.Debug, "Querying connection details.. " & Sql)
                    Sql = CommonCryptoEngine.EncryptSql(Sql, "<sql-encryption-key>")
                End If
                With lethkramaritalstatus
                    .Properties.DataSource = ReturnDTforComboBox(Sql, CenterConnection, CDB_MOD, LDB_PROVIDER(0), ErrMsg, CENTER_SYSTEM).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim codeCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LMA_CODE", 20, MyResources.HelperModule_vb(40)))
                    Dim col As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LMA_DESCRIPTION", 20, MyResources.UsrKRADetails_vb(0)))
                    .Properties.DisplayMember = "LMA_DESCRIPTION"
                    .Properties.ValueMember = "LMA_CODE"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    ' The code column is hidden by field name, so LMA_CODE still serves as
                    ' ValueMember while the popup shows only descriptions.
                    .Properties.Columns("LMA_CODE").Visible = False
                End With
            End If
        Catch ex As Exception
            Call DBExceptionHandler(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This follows the same once-only setup, driven by SQL slot 3 and the LNA_CODE and
    ''' LNA_DESCRIPTION fields. Selection stores the code and the box shows the description.
    ''' </summary>
    Private Sub lethkranationality_HandleCreated(sender As Object, e As EventArgs) Handles lethkranationality.HandleCreated
        Dim Sql As String = ""
        Dim ErrMsg As String = ""
        Try
            If lethkranationality.Properties.DataSource Is Nothing Then
                Sql = MyResources.UsrKRADetailsSql_vb(3)
                If CENTER_SYSTEM = 1 Then
                    RndStr = Rnd()
                    Sql &= "--" & RndStr
                    CCMService.Common.Logger.WriteLog(LogCategory.Debug, "Querying connection details.. " & Sql)
                    Sql = CommonCryptoEngine.EncryptSql(Sql, "<sql-encryption-key>")
                End If
                With lethkranationality
                    .Properties.DataSource = ReturnDTforComboBox(Sql, CenterConnection, CDB_MOD, LDB_PROVIDER(0), ErrMsg, CENTER_SYSTEM).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim codeCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LNA_CODE", 20, MyResources.HelperModule_vb(40)))
                    Dim col As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LNA_DESCRIPTION", 20, MyResources.UsrKRADetails_vb(0)))
                    .Properties.DisplayMember = "LNA_DESCRIPTION"
                    .Properties.ValueMember = "LNA_CODE"
                    ' LNA_CODE stays in the column list for ValueMember but is not shown in the
                    ' popup.
                    .Properties.Columns("LNA_CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            Call DBExceptionHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same once-only setup, driven by SQL slot 4 and the LOCC_CODE and
    ''' LOCC_DESCRIPTION fields.
    ''' </summary>
    Private Sub lethkraoccupation_HandleCreated(sender As Object, e As EventArgs) Handles lethkraoccupation.HandleCreated
        Dim Sql As String = ""
        Dim ErrMsg As String = ""
        Try
            If lethkraoccupation.Properties.DataSource Is Nothing Then
                Sql = MyResources.UsrKRADetailsSql_vb(4)
                If CENTER_SYSTEM = 1 Then
                    RndStr = Rnd()
                    Sql &= "--" & RndStr
                    CCMService.Common.Logger.WriteLog(LogCategory.Debug, "Querying connection details.. " & Sql)
                    Sql = CommonCryptoEngine.EncryptSql(Sql, "<sql-encryption-key>")
                End If
                With lethkraoccupation
                    .Properties.DataSource = ReturnDTforComboBox(Sql, CenterConnection, CDB_MOD, LDB_PROVIDER(0), ErrMsg, CENTER_SYSTEM).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim codeCol As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LOCC_CODE", 20, MyResources.HelperModule_vb(40)))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LOCC_DESCRIPTION", 20, MyResources.UsrKRADetails_vb(0)))
                    .Properties.DisplayMember = "LOCC_DESCRIPTION"
                    .Properties.ValueMember = "LOCC_CODE"
                    ' Hiding LOCC_CODE leaves only the description column visible in the popup,
                    ' while EditValue receives the code.
                    .Properties.Columns("LOCC_CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            Call DBExceptionHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same once-only setup, driven by SQL slot 5 and the LPC_CODE and
    ''' LPC_DESCRIPTION fields. Its DataSource check guards against a second query when the handle
    ''' is recreated.
    ''' </summary>
    Private Sub lethkrapanexmpcateg_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapanexmpcateg.HandleCreated
        Dim Sql As String = ""
        Dim ErrMsg As String = ""
        Try
            If lethkrapanexmpcateg.Properties.DataSource Is Nothing Then
                Sql = MyResources.UsrKRADetailsSql_vb(5)
                If CENTER_SYSTEM = 1 Then
                    RndStr = Rnd()
                    Sql &= "--" & RndStr
                    CCMService.Common.Logger.WriteLog(LogCategory.Debug, "Querying connection details.. " & Sql)
                    Sql = CommonCryptoEngine.EncryptSql(Sql, "<sql-encryption-key>")
                End If
                With lethkrapanexmpcateg
                    .Properties.DataSource = ReturnDTforComboBox(Sql, CenterConnection, CDB_MOD, LDB_PROVIDER(0), ErrMsg, CENTER_SYSTEM).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LPC_CODE", 20, MyResources.HelperModule_vb(40)))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LPC_DESCRIPTION", 20, MyResources.UsrKRADetails_vb(0)))
                    .Properties.DisplayMember = "LPC_DESCRIPTION"
                    .Properties.ValueMember = "LPC_CODE"
                    ' LPC_CODE remains the value source but is kept out of the popup list.
                    .Properties.Columns("LPC_CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' As in the other handlers, any failure while querying or configuring is passed to
            ' DBExceptionHandler, so handle creation itself is not interrupted.
            Call DBExceptionHandler(ex, Nothing)
        End Try
    End Sub
End Class
