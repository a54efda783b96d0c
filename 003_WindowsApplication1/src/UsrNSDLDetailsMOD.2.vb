' Populates a set of DevExpress lookup editors when their window handles are created, each by
' building a query, fetching rows through D.GetData and binding the returned table's DefaultView
' with its display and value columns. Every handler reads the shared settings object Cp for the
' company code, service URLs and debug flag. When that flag is "Y", the query has a random value
' appended, is logged, is passed through CommonCryptoEngine.EncryptSql and is logged again before
' it is sent. The category handler reloads its own list on every call and then calls the dependent
' handlers in order. The subtype list is filtered by the category type's current value, so that
' value must be set before its handler runs.
Option Compare Text

Imports DevExpress.Utils.Extensions
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common

Partial Public Class UsrNSDLDetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Fills the billing-frequency lookup only once, because the DataSource guard below skips the
    ''' work if HandleCreated fires again on a recreated handle.
    ''' </summary>
    Private Sub lensdlbillingfrequency_HandleCreated(sender As Object, e As EventArgs) Handles lensdlbillingfrequency.HandleCreated
        Dim sql As String = ""
        Dim ErrorMsg As String = ""

        Try
            With lensdlbillingfrequency
                If .Properties.DataSource Is Nothing Then
                    ' Option Compare Text makes this and the other string tests here
                    ' case-insensitive, so "zalvalin" or a lowercase "y" flag also match.
                    If Cp.cmp_values(16) = "ZALVALIN" Then
                        sql += " SELECT sysid,rowid"
                        sql += " FROM fin3"
                    Else
                        sql += " SELECT sysid,rowid"
                    End If

                    ' This block is shared by all handlers here: it runs only when the debug flag
                    ' is "Y", and it writes the query text to the log both before and after
                    ' encryption.
                    If Cp.cDbg = "Y" Then
                        Cp.cRnval = Rnd()
                        sql = sql & " , '" & Cp.cRnval
                        Logger.WriteLog(LogCategory.SqlQueryWithParam, "plain sql:" + sql)
                        sql = CommonCryptoEngine.EncryptSql(sql, "SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.SqlQueryWithParam, "sql:" + sql)

                    End If
                    ' The fetched table's DefaultView becomes the list source, and rows appear in
                    ' the order the query returns them.
                    .Properties.DataSource = D.GetData(sql, Cp.CMP_CODE, Cp.URL_SYSPARAM, Cp.url_emp(0), ErrorMsg, Cp.cDbg).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("sysid", 10, "Code"))
                    .Properties.Columns.Add(New LookUpColumnInfo("rowid", 10, "rowId"))
                    ' rowid stays a bound column so it can act as ValueMember, but it is hidden so
                    ' the popup shows only the code.
                    .Properties.Columns("rowid").Visible = False
                    .Properties.DisplayMember = "sysid"
                    .Properties.ValueMember = "rowid"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ' Any failure, in the query or in binding, goes to ManageException and is not
            ' rethrown, so the editor may be left with no list.
            ManageException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one reloads on every call, and it then refreshes the lookups
    ''' that depend on the category.
    ''' </summary>
    Private Sub lensdlcategory_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcategory.HandleCreated
        Dim sql As String = ""
        Dim ErrorMsg As String = ""
        ' Clearing DataSource makes the guard below always pass, so the category list is fetched
        ' again each time this runs.
        lensdlcategory.Properties.DataSource = Nothing
        Try
            With lensdlcategory
                If .Properties.DataSource Is Nothing Then

                    sql += " SELECT sysid,strvalues"
                    sql += " FROM fin36"

                    If Cp.cDbg = "Y" Then
                        Cp.cRnval = Rnd()
                        sql = sql & " , '" & Cp.cRnval
                        Logger.WriteLog(LogCategory.SqlQueryWithParam, "plain sql:" + sql)
                        sql = CommonCryptoEngine.EncryptSql(sql, "SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.SqlQueryWithParam, "sql:" + sql)

                    End If
                    .Properties.DataSource = D.GetData(sql, Cp.CMP_CODE, Cp.URL_SYSPARAM, Cp.url_emp(0), ErrorMsg, Cp.cDbg).DefaultView

                    ' Columns are added only on the first load; without this check each reload
                    ' would add another strvalues and sysid pair.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("strvalues", 10, "description"))
                        .Properties.Columns.Add(New LookUpColumnInfo("sysid", 10, "Code"))
                    End If
                    .Properties.DisplayMember = "strvalues"
                    .Properties.ValueMember = "sysid"
                    .Properties.Columns("sysid").Visible = False

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
                ' The dependent handlers are called directly with this sender, after the category
                ' list is bound. lensdlfintranftold_HandleCreated only loads if its list is still
                ' empty, so for it this call has effect only the first time.
                lensdlcategorytype_HandleCreated(sender, e)
                LoadRelatedLookup2(sender, e)
                LoadRelatedLookup3(sender, e)
                LoadRelatedLookup4(sender, e)
                lensdlfintranftold_HandleCreated(sender, e)

            End With
        Catch ex As Exception
            ManageException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Builds the subtype list filtered by the selected category type, and rebuilds it whenever it
    ''' runs with a non-blank type.
    ''' </summary>
    Private Sub lensdlcategorysubtype_HandleCreated(sender As Object, e As EventArgs) Handles lensdlcategorysubtype.HandleCreated
        Dim sql As String = ""
        Dim ErrorMsg As String = ""
        Try
            ' With no category type chosen, the subtype list is left as it is.
            If lensdlcategorytype.EditValue Is Nothing Then
                Exit Sub
            End If
            ' A value that is blank after trimming also leaves the list untouched, because this
            ' branch is empty.
            If lensdlcategorytype.EditValue.ToString.Trim = "" Then

            Else
                lensdlcategorysubtype.Properties.DataSource = Nothing
                With lensdlcategorysubtype
                    If .Properties.DataSource Is Nothing Then

                        ' strvalue and strtext1 are joined with a space and aliased back to
                        ' strvalue, so DisplayMember shows the combined text, for example "A1
                        ' Savings".
                        sql += " SELECT sysid,strvalue + ' ' + strtext1 as strvalue  "
                        sql += " FROM fin40"
                        ' Doubling single quotes keeps the chosen value inside the SQL literal: a
                        ' type of O'B becomes 'O''B'.
                        sql += " where strval2='" & lensdlcategorytype.EditValue.ToString.Replace("'", "''") & "'"
                        sql += " order by endorderby"

                        If Cp.cDbg = "Y" Then
                            Cp.cRnval = Rnd()
                            sql = sql & " , '" & Cp.cRnval
                            Logger.WriteLog(LogCategory.SqlQueryWithParam, "plain sql:" + sql)
                            sql = CommonCryptoEngine.EncryptSql(sql, "SQL_ENCRYPTION_KEY")
                            Logger.WriteLog(LogCategory.SqlQueryWithParam, "sql:" + sql)

                        End If
                        .Properties.DataSource = D.GetData(sql, Cp.CMP_CODE, Cp.URL_SYSPARAM, Cp.url_emp(0), ErrorMsg, Cp.cDbg).DefaultView
                        If .Properties.Columns.Count = 0 Then
                            .Properties.Columns.Add(New LookUpColumnInfo("strvalue", 10, "description"))
                            .Properties.Columns.Add(New LookUpColumnInfo("sysid", 10, "Code"))

                        End If
                        .Properties.Columns("sysid").Visible = False

                        .Properties.DisplayMember = "strvalue"
                        .Properties.ValueMember = "sysid"

                        .Properties.ShowPopupShadow = False
                        .Properties.SearchMode = SearchMode.AutoComplete
                        ' When default-value logic is on and cbreturn is False, the first row in
                        ' endorderby order is preselected.
                        If Cp.cSysparam.allow_set_dflt_value_logic = "Y" And Not Cp.cSysparam.cbreturn Then
                            .ItemIndex = 0
                        End If

                    End If
                End With
            End If

        Catch ex As Exception
            ManageException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the key values once; the same column serves as both display and value, so the edit
    ''' value is the text shown.
    ''' </summary>
    Private Sub lensdlfintranftold_HandleCreated(sender As Object, e As EventArgs) Handles lensdlfintranftold.HandleCreated
        Dim sql As String = ""
        Dim ErrorMsg As String = ""

        Try
            With lensdlfintranftold
                If .Properties.DataSource Is Nothing Then

                    sql += " SELECT keyvalues FROM ppo1"

                    If Cp.cDbg = "Y" Then
                        Cp.cRnval = Rnd()
                        sql = sql & " , '" & Cp.cRnval
                        Logger.WriteLog(LogCategory.SqlQueryWithParam, "plain sql:" + sql)
                        sql = CommonCryptoEngine.EncryptSql(sql, "SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.SqlQueryWithParam, "sql:" + sql)

                    End If
                    .Properties.DataSource = D.GetData(sql, Cp.CMP_CODE, Cp.URL_SYSPARAM, Cp.url_emp(0), ErrorMsg, Cp.cDbg).DefaultView

                    ' The column is added without a count check, which works because the
                    ' DataSource guard lets this block run only once.
                    .Properties.Columns.Add(New LookUpColumnInfo("keyvalues", 8, "keyvalues"))
                    .Properties.DisplayMember = "keyvalues"
                    .Properties.ValueMember = "keyvalues"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ManageException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads foreign-preference entries once from the sysid and strtext1 query.
    ''' </summary>
    Private Sub lensdlforeignpreference_HandleCreated(sender As Object, e As EventArgs) Handles lensdlforeignpreference.HandleCreated
        Dim sql As String = ""
        Dim ErrorMsg As String = ""

        Try
            With lensdlforeignpreference
                If .Properties.DataSource Is Nothing Then

                    sql += " SELECT sysid,strtext1 FROM fin22"
                    If Cp.cDbg = "Y" Then
                        Cp.cRnval = Rnd()
                        sql = sql & " , '" & Cp.cRnval
                        Logger.WriteLog(LogCategory.SqlQueryWithParam, "plain sql:" + sql)
                        sql = CommonCryptoEngine.EncryptSql(sql, "SQL_ENCRYPTION_KEY")
                        Logger.WriteLog(LogCategory.SqlQueryWithParam, "sql:" + sql)

                    End If
                    .Properties.DataSource = D.GetData(sql, Cp.CMP_CODE, Cp.URL_SYSPARAM, Cp.url_emp(0), ErrorMsg, Cp.cDbg).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("strtext1", 10, "description"))
                    ' Both members are strtext1, so the selected edit value is the description
                    ' text, not sysid.
                    .Properties.DisplayMember = "strtext1"
                    .Properties.ValueMember = "strtext1"

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete

                End If
            End With
        Catch ex As Exception
            ManageException(ex, Nothing)
        End Try
    End Sub

End Class
