' Three HandleCreated handlers fill DevExpress lookup editors from code/description tables the
' first time each editor's window handle exists, and only while the editor has no data source yet.
' Each one builds a SELECT statement. In LIVE mode it appends a random number, logs the query,
' encrypts it, and then sends it to CREATEDATASOURCE. That call uses the connection values held on
' MasterForm. Each handler binds the resulting view with code as the stored value and description
' as the shown text. Two of the handlers then fill in a default choice when the editor is empty.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl


    ''' <summary>
    ''' Loads lefhkrapoliticalconn from policonnection. The DataSource Is Nothing guard stops a
    ''' re-created handle from running the query again and adding the two lookup columns a second
    ''' time.
    ''' </summary>
    Private Sub lefhkrapoliticalconn_HandleCreated(sender As Object, e As System.EventArgs) Handles lefhkrapoliticalconn.HandleCreated

        Dim dbquery As String = ""
        ' extra_query stays empty in every handler and is passed unchanged to CREATEDATASOURCE.
        Dim extra_query As String = ""

        Try
            If lefhkrapoliticalconn.Properties.DataSource Is Nothing Then
                dbquery = "SELECT code, description FROM policonnection"
                ' Option Compare Text makes this comparison case-insensitive, so a DBMODE of
                ' "live" also takes this branch.
                If MasterForm.DBMODE = "LIVE" Then
                    ' RANDOM_NO is shared on MasterForm, so each LIVE handler overwrites it. The
                    ' value left behind is the one from whichever handler ran last.
                    MasterForm.RANDOM_NO = Rnd()
                    dbquery = dbquery & " /* " & MasterForm.RANDOM_NO
                    Logger.WriteLog(LogCategory.Complete, "ENTERING FUNCT0 AUD TRAIL..." & dbquery)
                    ' Encryption happens after the first log line, so the log records the plain
                    ' query and then the encrypted text. Outside LIVE mode, CREATEDATASOURCE
                    ' receives plain SQL.
                    dbquery = CommonCryptoEngine.EncryptSql(dbquery, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Complete, "NO AFTER ENCRYPTION..." & dbquery)
                End If

                With lefhkrapoliticalconn

                    ' The returned table's DefaultView becomes the list source. The company code
                    ' comes from the first element of MasterForm.CompanyCode.
                    .Properties.DataSource = CREATEDATASOURCE(dbquery, MasterForm.DNAME, MasterForm.PASS, MasterForm.CompanyCode(0), extra_query, MasterForm.DBMODE).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With AutoComplete search and ShowDropDown set to Never, typing does not open
                    ' the popup by itself. Space is assigned as the CloseUpKey.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("code", 20, " "))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", 20, "Description"))
                    .Properties.DisplayMember = "description"
                    .Properties.ValueMember = "code"
                    ' The code column is hidden from the list but still supplies the EditValue
                    ' through ValueMember.
                    .Properties.Columns("code").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With

                ' When the editor shows no text, EditValue becomes "NOL" and the text becomes "NO
                ' (LOW RISK CATEGORY)". For example, a new record starts with that choice already
                ' set.
                If lefhkrapoliticalconn.Text = "" Then
                    lefhkrapoliticalconn.EditValue = "NOL"
                    lefhkrapoliticalconn.Text = "NO (LOW RISK CATEGORY)"

                End If

            End If
        Catch ex As Exception
            ' If the failure happens before DataSource is assigned, the source stays Nothing, so a
            ' later HandleCreated tries the load again.
            MasterForm.HandleError(ex, Nothing)
        End Try

    End Sub


    ''' <summary>
    ''' Same loading steps for lefhkraresproof from residentialproof, but no default value is
    ''' applied afterwards.
    ''' </summary>
    Private Sub lefhkraresproof_HandleCreated(sender As Object, e As System.EventArgs) Handles lefhkraresproof.HandleCreated

        Dim dbquery As String = ""
        Dim extra_query As String = ""
        Try
            If lefhkraresproof.Properties.DataSource Is Nothing Then
                dbquery = "SELECT code, description FROM residentialproof"

                If MasterForm.DBMODE = "LIVE" Then
                    MasterForm.RANDOM_NO = Rnd()
                    dbquery = dbquery & " /* " & MasterForm.RANDOM_NO
                    Logger.WriteLog(LogCategory.Complete, "ENTERING FUNCT0 AUD TRAIL..." & dbquery)
                    dbquery = CommonCryptoEngine.EncryptSql(dbquery, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Complete, "NO AFTER ENCRYPTION..." & dbquery)
                End If

                With lefhkraresproof

                    .Properties.DataSource = CREATEDATASOURCE(dbquery, MasterForm.DNAME, MasterForm.PASS, MasterForm.CompanyCode(0), extra_query, MasterForm.DBMODE).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("code", 20, " "))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", 20, "Description"))
                    .Properties.DisplayMember = "description"
                    .Properties.ValueMember = "code"
                    .Properties.Columns("code").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With
            End If
        Catch ex As Exception
            MasterForm.HandleError(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Same loading steps for lefhkraresstatus from resstatus, followed by a default choice.
    ''' </summary>
    Private Sub lefhkraresstatus_HandleCreated(sender As Object, e As System.EventArgs) Handles lefhkraresstatus.HandleCreated

        Dim dbquery As String = ""
        Dim extra_query As String = ""

        Try
            If lefhkraresstatus.Properties.DataSource Is Nothing Then
                dbquery = "SELECT code, description FROM resstatus"
                If MasterForm.DBMODE = "LIVE" Then
                    MasterForm.RANDOM_NO = Rnd()
                    dbquery = dbquery & " /* " & MasterForm.RANDOM_NO
                    Logger.WriteLog(LogCategory.Complete, "ENTERING FUNCT0 AUD TRAIL..." & dbquery)
                    dbquery = CommonCryptoEngine.EncryptSql(dbquery, "SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Complete, "NO AFTER ENCRYPTION..." & dbquery)
                End If

                With lefhkraresstatus

                    .Properties.DataSource = CREATEDATASOURCE(dbquery, MasterForm.DNAME, MasterForm.PASS, MasterForm.CompanyCode(0), extra_query, MasterForm.DBMODE).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("code", 20, " "))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("description", 20, "Description"))
                    .Properties.DisplayMember = "description"
                    .Properties.ValueMember = "code"
                    .Properties.Columns("code").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With

                ' An empty editor gets EditValue "ROW" with the text "RENTED/OWNED WITH SPOUSE".
                ' An editor that already shows text keeps it.
                If lefhkraresstatus.Text = "" Then
                    lefhkraresstatus.EditValue = "ROW"
                    lefhkraresstatus.Text = "RENTED/OWNED WITH SPOUSE"
                End If

            End If
        Catch ex As Exception
            ' Errors are passed to MasterForm.HandleError with Nothing as the second argument,
            ' matching the other two handlers.
            MasterForm.HandleError(ex, Nothing)
        End Try

    End Sub

End Class
