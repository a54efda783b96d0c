' Loads five lookup editors on this user control from database lookup tables when each editor's
' window handle is created. Each handler builds a query that puts a blank row with code -1 in
' front of the table's rows and sorts by description. When CA equals ORACLE, the handler appends a
' random SQL comment, logs the text, passes it through CommonCryptoEngine.EncryptSql and logs the
' result. The query then goes to CreateAccessDataSource with the shared connection fields and the
' first database list entry, and the editor's columns, display and value members and popup
' behaviour are set. Option Compare Text makes the CA comparison ignore case, so "oracle" also
' matches.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub lethkracorrstate_HandleCreated(sender As Object, e As EventArgs) Handles lethkracorrstate.HandleCreated
        Dim lsSql As String = ""
        Dim msg As String = ""
        Try

            ' HandleCreated can fire again if the control's handle is recreated. Skipping an
            ' editor that is already bound avoids a second query and a second pair of columns in
            ' the same Columns collection.
            If lethkracorrstate.Properties.DataSource Is Nothing Then
                ' NUMBER || '' turns each code into text, so both halves of the UNION ALL match
                ' the string '-1' of the blank row and the bound value here is a string. ORDER BY
                ' sorts the whole union, so the blank row is placed by its empty description
                ' rather than pinned first.
                lsSql = "SELECT '-1' LCITY_CODE ,'' LCITY_DESC FROM DUAL UNION ALL SELECT LCITY_CODE || '' LCITY_CODE,LCITY_DESC FROM LOOKUP_CITY ORDER BY LCITY_DESC"
                If CA = "ORACLE" Then
                    ' Rnd returns a Single in [0,1). Everything after "--" is an SQL comment, so
                    ' the query text differs on each call while the result stays the same.
                    ' _SQL_RANDOM lives outside this method and each handler overwrites it.
                    _SQL_RANDOM = CStr(Rnd())
                    lsSql = lsSql & " --" & _SQL_RANDOM
                    Logger.WriteLog(LogCategory.Sql, "lsSql=" & lsSql)
                    ' The plain and encrypted forms are both logged under LogCategory.Sql, and
                    ' only the encrypted form is passed on in this branch.
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "Sql1")
                    Logger.WriteLog(LogCategory.Sql, "Encrypted lsSql=" & lsSql)
                End If

                With lethkracorrstate
                    ' If CreateAccessDataSource throws, the Catch takes over and DataSource stays
                    ' Nothing, so the next handle creation runs the query again.
                    .Properties.DataSource = CreateAccessDataSource(lsSql, _CCM_CONN_STRING, _CCM_CONN, _CCM_DATABASE_LIST(0), msg, CA).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' The code column has to be added before the indexer below can look it up by
                    ' field name and hide it.
                    Dim n As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LCITY_CODE", 20, "ID"))
                    Dim n1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LCITY_DESC", 20, "Description"))
                    .Properties.DisplayMember = "LCITY_DESC"
                    .Properties.ValueMember = "LCITY_CODE"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    ' LCITY_CODE remains the ValueMember but is hidden, so the popup lists only
                    ' descriptions.
                    .Properties.Columns("LCITY_CODE").Visible = False
                End With
            End If

        Catch ex As Exception
            CCM_EXCEPTION(ex, Nothing)
        End Try
    End Sub

    Private Sub lethkradocsubproof_HandleCreated(sender As Object, e As EventArgs) Handles lethkradocsubproof.HandleCreated
        Dim lsSql As String = ""
        Dim msg As String = ""
        Try

            If lethkradocsubproof.Properties.DataSource Is Nothing Then
                ' Follows the same pattern as the city editor, with remark codes cast to text so
                ' they match the string '-1'.
                lsSql = "SELECT '-1' RMRKS_CODE ,'' RMRKS_DESC FROM DUAL UNION ALL SELECT RMRKS_CODE || '' RMRKS_CODE,RMRKS_DESC FROM LOOKUP_REMARKS ORDER BY RMRKS_DESC"
                If CA = "ORACLE" Then
                    _SQL_RANDOM = CStr(Rnd())
                    lsSql = lsSql & " --" & _SQL_RANDOM
                    Logger.WriteLog(LogCategory.Sql, "lsSql=" & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "Sql1")
                    Logger.WriteLog(LogCategory.Sql, "Encrypted lsSql=" & lsSql)
                End If

                With lethkradocsubproof
                    .Properties.DataSource = CreateAccessDataSource(lsSql, _CCM_CONN_STRING, _CCM_CONN, _CCM_DATABASE_LIST(0), msg, CA).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim n As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RMRKS_CODE", 20, "ID"))
                    Dim n1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RMRKS_DESC", 20, "Description"))
                    .Properties.DisplayMember = "RMRKS_DESC"
                    .Properties.ValueMember = "RMRKS_CODE"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    ' The code column stays the ValueMember but is hidden, leaving only RMRKS_DESC
                    ' visible in the popup.
                    .Properties.Columns("RMRKS_CODE").Visible = False
                End With
            End If

        Catch ex As Exception
            CCM_EXCEPTION(ex, Nothing)
        End Try
    End Sub

    Private Sub lethkragender_HandleCreated(sender As Object, e As EventArgs) Handles lethkragender.HandleCreated
        Dim lsSql As String = ""
        Dim msg As String = ""
        ' Clearing DataSource here makes the check below always true, so this editor queries again
        ' on every handle creation, unlike the other four.
        lethkragender.Properties.DataSource = Nothing
        Try

            If lethkragender.Properties.DataSource Is Nothing Then
                ' Codes stay numeric here, and -1 is a number, so the bound value is numeric
                ' rather than text.
                lsSql = lsSql & "SELECT -1 LGNDR_CODE ,'' LGNDR_DESC FROM DUAL UNION ALL "
                lsSql = lsSql & "SELECT LGNDR_CODE ,LGNDR_DESC FROM LOOKUP_GNDR ORDER BY LGNDR_DESC"
                If CA = "ORACLE" Then
                    _SQL_RANDOM = CStr(Rnd())
                    lsSql = lsSql & " --" & _SQL_RANDOM
                    Logger.WriteLog(LogCategory.Sql, "lsSql=" & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "Sql1")
                    Logger.WriteLog(LogCategory.Sql, "Encrypted lsSql=" & lsSql)
                End If

                With lethkragender
                    .Properties.DataSource = CreateAccessDataSource(lsSql, _CCM_CONN_STRING, _CCM_CONN, _CCM_DATABASE_LIST(0), msg, CA).DefaultView
                    ' Columns are cleared on each run because the DataSource guard does not stop
                    ' repeats for this editor, and without the clear the code column would be
                    ' added again each time.
                    .Properties.Columns.Clear()
                    ' Only the code column is added, and it serves as both DisplayMember and
                    ' ValueMember, so the editor shows codes rather than LGNDR_DESC. ShowDropDown
                    ' is not set here and keeps its default.
                    Dim n As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LGNDR_CODE", 10, "Gender"))
                    .Properties.DisplayMember = "LGNDR_CODE"
                    .Properties.ValueMember = "LGNDR_CODE"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                End With
            End If
        Catch ex As Exception
            CCM_EXCEPTION(ex, Nothing)
        End Try
    End Sub

    Private Sub lethkramaritalstatus_HandleCreated(sender As Object, e As EventArgs) Handles lethkramaritalstatus.HandleCreated
        Dim lsSql As String = ""
        Dim msg As String = ""
        Try

            If lethkramaritalstatus.Properties.DataSource Is Nothing Then
                ' Marital status codes and the blank row's -1 are numeric, as with gender.
                lsSql = "SELECT -1 MRTLS_CODE ,'' MRTLS_DESC FROM DUAL UNION ALL SELECT MRTLS_CODE ,MRTLS_DESC FROM LOOKUP_MRTLS ORDER BY MRTLS_DESC"
                If CA = "ORACLE" Then
                    _SQL_RANDOM = CStr(Rnd())
                    lsSql = lsSql & " --" & _SQL_RANDOM
                    Logger.WriteLog(LogCategory.Sql, "lsSql=" & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "Sql1")
                    Logger.WriteLog(LogCategory.Sql, "Encrypted lsSql=" & lsSql)
                End If

                With lethkramaritalstatus
                    .Properties.DataSource = CreateAccessDataSource(lsSql, _CCM_CONN_STRING, _CCM_CONN, _CCM_DATABASE_LIST(0), msg, CA).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' There is no Columns.Clear here, so only the DataSource guard keeps a second
                    ' MRTLS_CODE column from being added.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MRTLS_CODE", 20, "ID"))
                    Dim n1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MRTLS_DESC", 20, "Description"))
                    .Properties.DisplayMember = "MRTLS_DESC"
                    .Properties.ValueMember = "MRTLS_CODE"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    ' The hidden code column still supplies the value, while MRTLS_DESC is what
                    ' the user sees.
                    .Properties.Columns("MRTLS_CODE").Visible = False
                End With
            End If
        Catch ex As Exception
            CCM_EXCEPTION(ex, Nothing)
        End Try
    End Sub

    Private Sub lethkranationality_HandleCreated(sender As Object, e As EventArgs) Handles lethkranationality.HandleCreated
        Dim lsSql As String = ""
        Dim msg As String = ""
        Try

            If lethkranationality.Properties.DataSource Is Nothing Then
                ' SNAC_CODE is selected, with '' in the blank row, but no column is added for it.
                ' It is still present in each row of the bound view.
                lsSql = "SELECT -1 NTNLTY_CODE ,'' NTNLTY_DESC , '' SNAC_CODE FROM DUAL UNION ALL SELECT NTNLTY_CODE , NTNLTY_DESC , SNAC_CODE FROM LOOKUP_NTNLTY ORDER BY NTNLTY_DESC"
                If CA = "ORACLE" Then
                    _SQL_RANDOM = CStr(Rnd())
                    lsSql = lsSql & " --" & _SQL_RANDOM
                    Logger.WriteLog(LogCategory.Sql, "lsSql=" & lsSql)
                    lsSql = CommonCryptoEngine.EncryptSql(lsSql, "Sql1")
                    Logger.WriteLog(LogCategory.Sql, "Encrypted lsSql=" & lsSql)
                End If

                With lethkranationality
                    .Properties.DataSource = CreateAccessDataSource(lsSql, _CCM_CONN_STRING, _CCM_CONN, _CCM_DATABASE_LIST(0), msg, CA).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NTNLTY_CODE", 20, "ID"))
                    Dim n1 As Integer = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NTNLTY_DESC", 20, "Description"))
                    .Properties.DisplayMember = "NTNLTY_DESC"
                    .Properties.ValueMember = "NTNLTY_CODE"
                    ' Hiding the code column by name works here because it was added just above,
                    ' and the popup then lists only NTNLTY_DESC.
                    .Properties.Columns("NTNLTY_CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' Any failure, from the query or from editor setup, ends up here. Settings made before
            ' the failure remain on the editor.
            CCM_EXCEPTION(ex, Nothing)
        End Try
    End Sub

End Class
