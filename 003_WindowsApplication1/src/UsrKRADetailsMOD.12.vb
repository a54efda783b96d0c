' Fills five DevExpress lookup editors on UsrKRADetailsMOD with rows from the client database,
' each the first time that editor's window handle is created. Every handler takes the same path:
' fetch a stored query text by numeric key, tag and encrypt it when the session's encryption
' setting matches a configured value, run it through CCMHelper.ExecuteSqlDataSet against the first
' client schema, and bind the result's DefaultView. Each editor then gets the same popup settings
' and two columns, where the first-added column is the hidden value field and the second is the
' displayed text. Option Compare Text makes the string comparisons against UserLogin settings
' below case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.Entity.Model
Imports DevExpress.XtraEditors

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the lethkraoccupation editor's handle is created. A control's handle can be
    ''' created again later in its life, so this event may fire more than once, and the DataSource
    ''' check below limits the query and column setup to the first successful run.
    ''' </summary>
    Private Sub lethkraoccupation_HandleCreated(sender As Object, e As EventArgs) Handles lethkraoccupation.HandleCreated
        Dim strSql As String = ""
        Dim errorMsg As String = ""
        Try
            ' Without this guard a recreated handle would run the query again and add the same two
            ' lookup columns a second time.
            If lethkraoccupation.Properties.DataSource Is Nothing Then
                ' The query text comes from the shared query-string store by key, not from literal
                ' SQL in this control.
                strSql = CCMVariables.QueryStrManager.GetQueryString(1482166)
                ' The encryption branch runs only when the session flag equals the configured
                ' value, compared case-insensitively under Option Compare Text. Otherwise the
                ' plain query text goes straight to the helper.
                If UserLogin.Encryption = CCMVariables.QueryStrManager.GetQueryString(38015) Then
                    ' The random value is kept on UserLogin as well as appended after a "-" to the
                    ' query text. Because it is appended before encryption, the encrypted text
                    ' changes from call to call even for the same query.
                    UserLogin.RandomValue = Rnd()
                    strSql = strSql + "-" + UserLogin.RandomValue
                    ' The text is logged at Normal category both before and after encryption.
                    Logger.WriteLog(LogCategory.Normal, "Before Encryption -> " + strSql)
                    ' The second argument to EncryptSql is another stored value looked up from the
                    ' same query store.
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, CCMVariables.QueryStrManager.GetQueryString(38056))
                    Logger.WriteLog(LogCategory.Normal, "After Encryption -> " + strSql)
                End If
                With lethkraoccupation
                    ' The query runs with the session connection string and provider and the first
                    ' entry of ClientSchemas, and the same Encryption flag is handed to the
                    ' helper. If the call returns Nothing, reading DefaultView throws, control
                    ' goes to the Catch block, and DataSource stays Nothing, so the next handle
                    ' creation tries again.
                    .Properties.DataSource = CCMHelper.ExecuteSqlDataSet(strSql,
                                                                     UserLogin.ConnectionString,
                                                                     UserLogin.ClientDBProvider,
                                                                     UserLogin.ClientSchemas(0),
                                                                     errorMsg,
                                                                     UserLogin.Encryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' Search completes as the user types, the dropdown never opens on its own, and
                    ' Space is set as the popup's close-up key.
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Columns.Add returns the new column's index. Both columns are 20 wide; the
                    ' first carries the value field and the second the text field.
                    Dim colId As Integer = .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1482410), 20, "Code"))
                    Dim colName As Integer = .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1482443), 20, "Description"))
                    ' The display and value members reuse the same keys as the two columns, so
                    ' they must name fields present in the query result. EditValue then holds the
                    ' first field while the editor shows the second.
                    .Properties.DisplayMember = CCMVariables.QueryStrManager.GetQueryString(1482443)
                    .Properties.ValueMember = CCMVariables.QueryStrManager.GetQueryString(1482410)
                    ' Hiding the value column leaves only the description column visible in the
                    ' popup.
                    .Properties.Columns(CCMVariables.QueryStrManager.GetQueryString(1482410)).Visible = False
                    ' With the text editor hidden, the user cannot type free text, and a value can
                    ' come only from the list.
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Any failure in building, running or binding the query goes to
            ' UserLogin.ErrorHandler. If the failure happened before DataSource was set, the guard
            ' lets the next handle creation retry; if it happened during column setup, the editor
            ' keeps its data source and is not set up again.
            UserLogin.ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps as the occupation handler for lethkrapanexmpcateg, with its own query
    ''' key and field keys.
    ''' </summary>
    Private Sub lethkrapanexmpcateg_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapanexmpcateg.HandleCreated
        Dim strSql As String = ""
        Dim errorMsg As String = ""
        Try
            If lethkrapanexmpcateg.Properties.DataSource Is Nothing Then
                strSql = CCMVariables.QueryStrManager.GetQueryString(1482476)
                If UserLogin.Encryption = CCMVariables.QueryStrManager.GetQueryString(38015) Then
                    UserLogin.RandomValue = Rnd()
                    strSql = strSql + "-" + UserLogin.RandomValue
                    Logger.WriteLog(LogCategory.Normal, "Before Encryption -> " + strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, CCMVariables.QueryStrManager.GetQueryString(38056))
                    Logger.WriteLog(LogCategory.Normal, "After Encryption -> " + strSql)
                End If
                With lethkrapanexmpcateg
                    .Properties.DataSource = CCMHelper.ExecuteSqlDataSet(strSql,
                                                                     UserLogin.ConnectionString,
                                                                     UserLogin.ClientDBProvider,
                                                                     UserLogin.ClientSchemas(0),
                                                                     errorMsg,
                                                                     UserLogin.Encryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim colId As Integer = .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1482708), 20, "Code"))
                    Dim colName As Integer = .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1482739), 20, "Description"))
                    .Properties.DisplayMember = CCMVariables.QueryStrManager.GetQueryString(1482739)
                    .Properties.ValueMember = CCMVariables.QueryStrManager.GetQueryString(1482708)
                    .Properties.Columns(CCMVariables.QueryStrManager.GetQueryString(1482708)).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            UserLogin.ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps for lethkrapanid, with its own query key and field keys.
    ''' </summary>
    Private Sub lethkrapanid_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapanid.HandleCreated
        Dim strSql As String = ""
        Dim errorMsg As String = ""
        Try
            If lethkrapanid.Properties.DataSource Is Nothing Then
                strSql = CCMVariables.QueryStrManager.GetQueryString(1482770)
                If UserLogin.Encryption = CCMVariables.QueryStrManager.GetQueryString(38015) Then
                    UserLogin.RandomValue = Rnd()
                    strSql = strSql + "-" + UserLogin.RandomValue
                    Logger.WriteLog(LogCategory.Normal, "Before Encryption -> " + strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, CCMVariables.QueryStrManager.GetQueryString(38056))
                    Logger.WriteLog(LogCategory.Normal, "After Encryption -> " + strSql)
                End If
                With lethkrapanid
                    .Properties.DataSource = CCMHelper.ExecuteSqlDataSet(strSql,
                                                                     UserLogin.ConnectionString,
                                                                     UserLogin.ClientDBProvider,
                                                                     UserLogin.ClientSchemas(0),
                                                                     errorMsg,
                                                                     UserLogin.Encryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim colId As Integer = .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1482982), 20, "Code"))
                    Dim colName As Integer = .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1483009), 20, "Description"))
                    .Properties.DisplayMember = CCMVariables.QueryStrManager.GetQueryString(1483009)
                    .Properties.ValueMember = CCMVariables.QueryStrManager.GetQueryString(1482982)
                    .Properties.Columns(CCMVariables.QueryStrManager.GetQueryString(1482982)).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            UserLogin.ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps for lethkrapfraddproof, except that the query text may receive an
    ''' extra clause before encryption.
    ''' </summary>
    Private Sub lethkrapfraddproof_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapfraddproof.HandleCreated
        Dim strSql As String = ""
        Dim errorMsg As String = ""
        Try
            If lethkrapfraddproof.Properties.DataSource Is Nothing Then
                strSql = CCMVariables.QueryStrManager.GetQueryString(1483036)
                ' When the session ClientId differs, case-insensitively, from a configured value,
                ' a stored fragment is appended to the query. This happens before the random
                ' suffix and encryption, so both the plain and encrypted paths send it.
                If UserLogin.ClientId <> CCMVariables.QueryStrManager.GetQueryString(1149475) Then strSql += CCMVariables.QueryStrManager.GetQueryString(1469040)
                If UserLogin.Encryption = CCMVariables.QueryStrManager.GetQueryString(38015) Then
                    UserLogin.RandomValue = Rnd()
                    strSql = strSql + "-" + UserLogin.RandomValue
                    Logger.WriteLog(LogCategory.Normal, "Before Encryption -> " + strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, CCMVariables.QueryStrManager.GetQueryString(38056))
                    Logger.WriteLog(LogCategory.Normal, "After Encryption -> " + strSql)
                End If
                With lethkrapfraddproof
                    .Properties.DataSource = CCMHelper.ExecuteSqlDataSet(strSql,
                                                                     UserLogin.ConnectionString,
                                                                     UserLogin.ClientDBProvider,
                                                                     UserLogin.ClientSchemas(0),
                                                                     errorMsg,
                                                                     UserLogin.Encryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' The captions here are Proof and Code. As in the other handlers, the
                    ' first-added column is the hidden value field, and the second, captioned
                    ' Code, is the displayed text.
                    Dim colId As Integer = .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1483288), 20, "Proof"))
                    .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1483323), 20, "Code"))
                    .Properties.DisplayMember = CCMVariables.QueryStrManager.GetQueryString(1483323)
                    .Properties.ValueMember = CCMVariables.QueryStrManager.GetQueryString(1483288)
                    .Properties.Columns(CCMVariables.QueryStrManager.GetQueryString(1483288)).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            UserLogin.ErrorHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the same steps for lethkrapfrcountry, with its own query key and field keys.
    ''' </summary>
    Private Sub lethkrapfrcountry_HandleCreated(sender As Object, e As EventArgs) Handles lethkrapfrcountry.HandleCreated
        Dim strSql As String = ""
        Dim errorMsg As String = ""
        Try
            If lethkrapfrcountry.Properties.DataSource Is Nothing Then
                strSql = CCMVariables.QueryStrManager.GetQueryString(1483350)
                If UserLogin.Encryption = CCMVariables.QueryStrManager.GetQueryString(38015) Then
                    UserLogin.RandomValue = Rnd()
                    strSql = strSql + "-" + UserLogin.RandomValue
                    Logger.WriteLog(LogCategory.Normal, "Before Encryption -> " + strSql)
                    strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, CCMVariables.QueryStrManager.GetQueryString(38056))
                    Logger.WriteLog(LogCategory.Normal, "After Encryption -> " + strSql)
                End If
                With lethkrapfrcountry
                    .Properties.DataSource = CCMHelper.ExecuteSqlDataSet(strSql,
                                                                     UserLogin.ConnectionString,
                                                                     UserLogin.ClientDBProvider,
                                                                     UserLogin.ClientSchemas(0),
                                                                     errorMsg,
                                                                     UserLogin.Encryption).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' The captions read Name and then Id, but the value member and the hidden
                    ' column use the first column's key. The popup therefore shows the column
                    ' captioned Id, and EditValue carries the field captioned Name.
                    .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1483676), 20, "Name"))
                    .Properties.Columns.Add(New LookUpColumnInfo(CCMVariables.QueryStrManager.GetQueryString(1483709), 20, "Id"))
                    .Properties.DisplayMember = CCMVariables.QueryStrManager.GetQueryString(1483709)
                    .Properties.ValueMember = CCMVariables.QueryStrManager.GetQueryString(1483676)
                    .Properties.Columns(CCMVariables.QueryStrManager.GetQueryString(1483676)).Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            UserLogin.ErrorHandler(ex, Nothing)
        End Try
    End Sub
End Class
