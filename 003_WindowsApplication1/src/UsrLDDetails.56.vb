' Loads the lookup lists for two parallel address blocks of the user control (prefixes sh and th)
' and their nationality and gender pickers. Each list is loaded by building a SQL string,
' encrypting it when Logout is 1, and binding the DataView returned by SQLExecuteQuery. City lists
' are filtered by the matching state lookup's current value. They load when the city control's
' handle is created, and again whenever that state lookup validates. The Validating handlers move
' focus from country to state to city, but only while NavInfo.NavTag1 is non-empty and the field
' has text. Option Compare Text makes those string comparisons ignore case.
Option Compare Text

Imports DevExpress.XtraEditors.Controls
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Address Section Event Handling"
    ''' <summary>
    ''' Rebuilds the sh city list from scratch, and leldshstate_Validating also calls it directly so
    ''' the list follows the chosen state. Because DataSource is cleared first, the check below
    ''' always passes and every call queries again.
    ''' </summary>
    Private Sub leldshcity_HandleCreated(sender As Object, e As EventArgs) Handles leldshcity.HandleCreated
        Dim sSQL As String = String.Empty
        Dim sEncryptedSql As String = String.Empty

        Try
            leldshcity.Properties.DataSource = Nothing
            If leldshcity.Properties.DataSource Is Nothing Then

                sSQL += "select GCITYCODE, GCITYNAME, gcitycode||' : '||gcityname description from gcmcityprof"
                ' Doubles single quotes, so a state code O'B becomes 'O''B' inside the literal.
                ' With no state chosen yet, Convert.ToString turns a Nothing EditValue into an
                ' empty string, so the filter compares against ''.
                sSQL += " Where GSTATECODE = '" & Convert.ToString(leldshstate.EditValue).Replace("'", "''") & "'"
                sSQL += " order by GCITYNAME"
                ' When Logout is 1, the Rnd() value is appended after the ORDER BY, the plain text
                ' is logged, and the whole string is encrypted before the call. Logout itself is
                ' also passed to SQLExecuteQuery.
                If Logout = 1 Then
                    sRndKey = Rnd()
                    sSQL += " " + sRndKey
                    Logger.WriteLog(LogCategory.DebugInfo, "encrypt string" + sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                End If
                leldshcity.Properties.DataSource = SQLExecuteQuery(sSQL, connectionString, strConnType, CompCode(0), sEncryptedSql, Logout).DefaultView
                leldshcity.Properties.SearchMode = SearchMode.AutoComplete
                leldshcity.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                leldshcity.Properties.ShowPopupShadow = False
                ' Keeps a second column from being added when the handler runs again after a state
                ' change.
                If leldshcity.Properties.Columns.Count = 0 Then
                    leldshcity.Properties.Columns.Add(New LookUpColumnInfo("description", 20, "Type"))
                End If

                ' Both members use the combined column, so EditValue holds text such as 'C01 :
                ' Name' rather than the bare city code.
                leldshcity.Properties.DisplayMember = "description"
                leldshcity.Properties.ValueMember = "description"
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Does the same load as leldshcity_HandleCreated, but filtered by leldthstate and re-run from
    ''' leldthstate_Validating, so keep the two in step when changing either.
    ''' </summary>
    Private Sub leldthcity_HandleCreated(sender As Object, e As EventArgs) Handles leldthcity.HandleCreated
        Dim sSQL As String = String.Empty
        Dim sEncryptedSql As String = String.Empty

        Try
            leldthcity.Properties.DataSource = Nothing
            If leldthcity.Properties.DataSource Is Nothing Then

                sSQL += "select GCITYCODE, GCITYNAME, gcitycode||' : '||gcityname description from gcmcityprof"
                sSQL += " Where GSTATECODE = '" & Convert.ToString(leldthstate.EditValue).Replace("'", "''") & "'"
                sSQL += " order by GCITYNAME"
                If Logout = 1 Then
                    sRndKey = Rnd()
                    sSQL += " " + sRndKey
                    Logger.WriteLog(LogCategory.DebugInfo, "encrypt string" + sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                End If
                leldthcity.Properties.DataSource = SQLExecuteQuery(sSQL, connectionString, strConnType, CompCode(0), sEncryptedSql, Logout).DefaultView
                leldthcity.Properties.SearchMode = SearchMode.AutoComplete
                leldthcity.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                leldthcity.Properties.ShowPopupShadow = False
                If leldthcity.Properties.Columns.Count = 0 Then
                    leldthcity.Properties.Columns.Add(New LookUpColumnInfo("description", 20, "Type"))
                End If

                leldthcity.Properties.DisplayMember = "description"
                leldthcity.Properties.ValueMember = "description"
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldshcountry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldshcountry.Validating
        ' Acts only while NavInfo.NavTag1 is non-empty. An empty country skips the state fetch and
        ' leaves focus where the user put it.
        If NavInfo.NavTag1 <> "" Then

            If sender.text = "" Then
                Exit Sub
            End If
            ' FetchState receives this event's sender and args, and focus then moves to the state
            ' lookup so entry continues down the address.
            FetchState(sender, e)
            leldshstate.Focus()


        End If
    End Sub

    Private Sub ctxtldthcountry_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldthcountry.Validating
        If NavInfo.NavTag1 <> "" Then

            If sender.text = "" Then
                Exit Sub
            End If
            ' Counterpart for the th block, using FetchThState instead of FetchState.
            FetchThState(sender, e)
            leldthstate.Focus()


        End If
    End Sub

    Private Sub leldshstate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldshstate.Validating
        If NavInfo.NavTag1 <> "" Then

            If sender.text = "" Then
                Exit Sub
            End If
            ' With no data source, the state list was never loaded, so there is nothing to filter
            ' cities by.
            If leldshstate.Properties.DataSource Is Nothing Then
                Exit Sub
            End If
            ' Calls the city load directly so the cities are queried again with the state just
            ' validated. That handler ignores the sender and args passed to it.
            leldshcity_HandleCreated(sender, e)

            leldshcity.Focus()

        End If
    End Sub

    Private Sub leldthstate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldthstate.Validating
        If NavInfo.NavTag1 <> "" Then

            If sender.text = "" Then
                Exit Sub
            End If
            If leldthstate.Properties.DataSource Is Nothing Then
                Exit Sub
            End If
            ' Same city refresh for the th block, reading leldthstate's value.
            leldthcity_HandleCreated(sender, e)

            leldthcity.Focus()

        End If
    End Sub
#End Region

#Region "Other Controls"

    ''' <summary>
    ''' Loads the full, unfiltered nationality list for the th block. Unlike the city loads, it does
    ''' not clear DataSource first, but the assignment below replaces it anyway.
    ''' </summary>
    Private Sub leldthnationality_HandleCreated(sender As Object, e As EventArgs) Handles leldthnationality.HandleCreated
        Dim sSQL As String = String.Empty
        Dim sEncryptedSql As String = String.Empty

        Try
            sSQL += "select GNATCODE, GNATNAME, GNATCODE||' : '||GNATNAME description from GCMNATIONALITYPROF"
            sSQL += " order by GNATNAME"
            If Logout = 1 Then
                sRndKey = Rnd()
                sSQL += " " + sRndKey
                Logger.WriteLog(LogCategory.DebugInfo, "encrypt string" + sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
            End If
            leldthnationality.Properties.DataSource = SQLExecuteQuery(sSQL, connectionString, strConnType, CompCode(0), sEncryptedSql, Logout).DefaultView
            If leldthnationality.Properties.Columns.Count = 0 Then
                ' Only the code column is added and bound, so the combined description column is
                ' fetched but not shown.
                leldthnationality.Properties.Columns.Add(New LookUpColumnInfo("GNATCODE", 10, "Nationality"))
            End If
            leldthnationality.Properties.DisplayMember = "GNATCODE"
            leldthnationality.Properties.ValueMember = "GNATCODE"
            leldthnationality.Properties.ShowPopupShadow = False
            leldthnationality.Properties.SearchMode = SearchMode.AutoComplete
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same query and binding for the sh block's nationality lookup.
    ''' </summary>
    Private Sub leldshnationality_HandleCreated(sender As Object, e As EventArgs) Handles leldshnationality.HandleCreated
        Dim sSQL As String = String.Empty
        Dim sEncryptedSql As String = String.Empty
        Try
            sSQL += "select GNATCODE, GNATNAME, GNATCODE||' : '||GNATNAME description from GCMNATIONALITYPROF"
            sSQL += " order by GNATNAME"
            If Logout = 1 Then
                sRndKey = Rnd()
                sSQL += " " + sRndKey
                Logger.WriteLog(LogCategory.DebugInfo, "encrypt string" + sSQL)
                sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
            End If
            leldshnationality.Properties.DataSource = SQLExecuteQuery(sSQL, connectionString, strConnType, CompCode(0), sEncryptedSql, Logout).DefaultView
            If leldshnationality.Properties.Columns.Count = 0 Then
                leldshnationality.Properties.Columns.Add(New LookUpColumnInfo("GNATCODE", 10, "Nationality"))
            End If
            leldshnationality.Properties.DisplayMember = "GNATCODE"
            leldshnationality.Properties.ValueMember = "GNATCODE"
            leldshnationality.Properties.ShowPopupShadow = False
            leldshnationality.Properties.SearchMode = SearchMode.AutoComplete
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads gender codes from the shared code table, limited to the three listed system codes and
    ''' sorted by name.
    ''' </summary>
    Private Sub leldshgender_HandleCreated(sender As Object, e As EventArgs) Handles leldshgender.HandleCreated

        Dim sSQL As String = String.Empty
        Dim sEncryptedSql As String = String.Empty
        ' Cleared outside the Try, so the guard below always passes. If the query throws, the
        ' lookup keeps no data source.
        leldshgender.Properties.DataSource = Nothing
        Try
            With leldshgender
                If .Properties.DataSource Is Nothing Then
                    sSQL += "Select gcode,gname from gcmcodetabs where gtabcode ='GENDER' and GSYSCODE in "
                    sSQL += "('M','F','O') order by gname"
                    If Logout = 1 Then
                        sRndKey = Rnd()
                        sSQL += " " + sRndKey
                        Logger.WriteLog(LogCategory.DebugInfo, "encrypt string" + sSQL)
                        sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                    End If
                    .Properties.DataSource = SQLExecuteQuery(sSQL, connectionString, strConnType, CompCode(0), sEncryptedSql, Logout).DefaultView
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New LookUpColumnInfo("gcode", 10, "Gender"))
                    End If
                    .Properties.DisplayMember = "gcode"
                    .Properties.ValueMember = "gcode"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With

        Catch ex As Exception
            ' Query, encryption and binding errors all end here, leaving any column or member
            ' settings from an earlier run unchanged.
            HandleError(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
