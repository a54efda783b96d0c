' Fills DevExpress lookup editors with data the first time each control's window handle is
' created. Each handler builds a query string. When ClusterB is 1, it tags the string with a
' random SQL comment and encrypts it. It then passes the string to GetDataTable with the shared
' connection settings and the first entry of ServerList. The returned table's default view becomes
' the editor's data source, with display and value members, a hidden header and auto-complete
' search. Failures go to LogException, and the editor is left without data.
Imports CCMService.Common

Partial Class UsrNSDLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' One handler serves three editors, and sender tells which one is being filled.
    ''' </summary>
    Private Sub lefhnsdlisdcode_HandleCreated(sender As Object, e As EventArgs) Handles lefhnsdlisdcode.HandleCreated, lethnsdlisdcode.HandleCreated, leshnsdlisdcode.HandleCreated
        Dim searchlookupstr, orderstr As String
        searchlookupstr = ""
        orderstr = ""
        Try
            Dim lookupreference As Object
            ' sender is held as Object, so the Properties calls below are late-bound and resolve
            ' at run time against whichever editor raised the event.
            lookupreference = sender
            ' A control's handle can be created more than once, and this check limits the load to
            ' the time when no data source is bound yet.
            If lookupreference.Properties.DataSource Is Nothing Then
                searchlookupstr = searchlookupstr & " "

                If ClusterB = 1 Then
                    If 1 = 0 Then
                    End If
                    ClientToDateTime = Rnd()
                    ' The "-- " prefix turns the random number into a SQL line comment. Each call
                    ' sends different text, but the statement runs the same. Rnd returns a value
                    ' from 0 up to but not including 1.
                    searchlookupstr = searchlookupstr & "-- " & ClientToDateTime
                    Logger.WriteLog(LogCategory.Query, "Encrypting : " & searchlookupstr)
                    ' Logging happens before encryption, so the log records the plain query text.
                    searchlookupstr = CommonCryptoEngine.EncryptSql(searchlookupstr, "<server-operation-key>")
                End If
                lookupreference.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", 40, ""))
                ' An exception from GetDataTable skips the rest of the setup and leaves DataSource
                ' at Nothing, so the guard above lets a later handle creation try the load again.
                lookupreference.Properties.DataSource = GetDataTable(searchlookupstr, ConnectionString, ConnectionSchema, ServerList(0), orderstr, ClusterB).DefaultView
                lookupreference.Properties.DisplayMember = ""
                lookupreference.Properties.ValueMember = ""
                lookupreference.Properties.ShowHeader = False
                lookupreference.Properties.PopulateColumns()
                lookupreference.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
            lookupreference = Nothing

        Catch ex As Exception
            ' Errors are logged instead of rethrown, so a failed load does not stop the control
            ' from being created.
            LogException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same load as the handler above, for three more editors that show a remark column and return
    ''' item_value.
    ''' </summary>
    Private Sub lefhnsdlpanflag_HandleCreated(sender As Object, e As EventArgs) Handles lefhnsdlpanflag.HandleCreated, lethnsdlpanflag.HandleCreated, leshnsdlpanflag.HandleCreated
        Dim searchlookupstr, orderstr As String
        searchlookupstr = ""
        orderstr = ""
        Try
            Dim lookupreference As Object
            lookupreference = sender
            If lookupreference.Properties.DataSource Is Nothing Then
                If 1 = 0 Then
                End If
                searchlookupstr = searchlookupstr & " "
                If ClusterB = 1 Then
                    ClientToDateTime = Rnd()
                    searchlookupstr = searchlookupstr & "-- " & ClientToDateTime
                    Logger.WriteLog(LogCategory.Query, "Encrypting : " & searchlookupstr)
                    searchlookupstr = CommonCryptoEngine.EncryptSql(searchlookupstr, "<server-operation-key>")
                End If
                ' remark gets width 100 to hold the visible text, while item_value gets width 3
                ' because it only serves as the value behind each choice.
                lookupreference.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("remark", 100, ""))
                lookupreference.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("item_value", 3, ""))
                lookupreference.Properties.DataSource = GetDataTable(searchlookupstr, ConnectionString, ConnectionSchema, ServerList(0), orderstr, ClusterB).DefaultView
                lookupreference.Properties.DisplayMember = "remark"
                ' With these members the editor shows the remark text, and its EditValue holds the
                ' matching item_value.
                lookupreference.Properties.ValueMember = "item_value"
                lookupreference.Properties.ShowHeader = False
                lookupreference.Properties.PopulateColumns()
                lookupreference.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
            lookupreference = Nothing
        Catch ex As Exception
            LogException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This handler serves a single editor. It adds its columns before the query is tagged and
    ''' encrypted, and the order makes no difference because neither step uses the other's result.
    ''' </summary>
    Private Sub lemodeofoperation_HandleCreated(sender As Object, e As EventArgs) Handles lemodeofoperation.HandleCreated

        Dim searchlookupstr, orderstr As String
        searchlookupstr = ""
        orderstr = ""
        Try
            Dim lookupreference As Object
            lookupreference = sender
            If lookupreference.Properties.DataSource Is Nothing Then
                If 1 = 0 Then
                End If
                searchlookupstr = searchlookupstr & ""
                searchlookupstr = searchlookupstr & ""
                lookupreference.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("remark", 40, ""))
                lookupreference.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("item_value", 3, ""))
                If ClusterB = 1 Then
                    ClientToDateTime = Rnd()
                    searchlookupstr = searchlookupstr & "-- " & ClientToDateTime
                    Logger.WriteLog(LogCategory.Query, "Encrypting : " & searchlookupstr)
                    searchlookupstr = CommonCryptoEngine.EncryptSql(searchlookupstr, "<server-operation-key>")
                End If
                ' The query goes to the first server in ServerList, as in the other handlers, with
                ' ClusterB passed through unchanged.
                lookupreference.Properties.DataSource = GetDataTable(searchlookupstr, ConnectionString, ConnectionSchema, ServerList(0), orderstr, ClusterB).DefaultView
                lookupreference.Properties.DisplayMember = "remark"
                lookupreference.Properties.ValueMember = "item_value"
                lookupreference.Properties.ShowHeader = False
                lookupreference.Properties.PopulateColumns()
                lookupreference.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
            End If
            lookupreference = Nothing
        Catch ex As Exception
            ' Any failure in the steps above is logged here and the editor stays unbound.
            LogException(ex, Nothing)
        End Try

    End Sub
End Class
