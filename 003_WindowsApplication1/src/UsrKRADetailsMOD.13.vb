' Fills five lookup editors on this KRA details control with code rows the first time each
' editor's window handle is created. Every handler follows the same path: build a SELECT against a
' code table, add a random ROWNUM suffix and encrypt the statement when gEncrypt is "Y", load it
' through LoadDataSource using the global schema, database and first owner entry, and then bind
' the resulting table view and set up its columns. The handlers share the global gEncrypt,
' gSchema, gStoredDb, gOwner and VarRnd values and run independently, in whatever order the
' editors' handles are created. Option Compare Text makes the gEncrypt = "Y" test
' case-insensitive, so "y" also turns encryption on.
Option Compare Text
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Imports CCMService
Imports CCMService.Utilities
Imports ZENSATRO.ClientLevel
Imports ZENSATRO.Utilities
Imports DevExpress.Xpo
Imports DevExpress.Utils
Imports DevExpress.Office.Utils
Imports DevExpress.XtraLayout
Imports DevExpress.XtraEditors
Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads the status code list into lethkrapfrstate, showing the description text while storing
    ''' the code as the editor's value.
    ''' </summary>
    Private Sub lethkrapfrstate_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lethkrapfrstate.HandleCreated
        Dim strTerms As String = ""
        Dim FncCode As String = ""
        Try
            ' HandleCreated can fire again if the handle is re-created. This guard keeps the query
            ' from running twice and stops the Columns.Add calls below from adding duplicate
            ' columns.
            If lethkrapfrstate.Properties.DataSource Is Nothing Then

                strTerms = "SELECT * FROM HKRAPANTCODESTATUS"

                If gEncrypt = "Y" Then
                    ' Rnd returns a Single from 0 up to but not including 1, stored in the shared
                    ' VarRnd. For example, 0.7055475 gives "SELECT * FROM HKRAPANTCODESTATUS and
                    ' ROWNUM<0.7055475", so the text changes on every call.
                    VarRnd = CStr(Rnd())
                    strTerms &= " and ROWNUM<" & VarRnd
                    ' Both the plain statement and its encrypted form are logged under the Sql
                    ' category, so the two can be matched when tracing a load.
                    Logger.WriteLog(LogCategory.Sql, "Original Statement: " & strTerms)
                    strTerms = CommonCryptoEngine.EncryptSql(strTerms, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Sql, "Update Statement: " & strTerms)
                End If
                With lethkrapfrstate
                    ' The same gEncrypt flag is passed with the statement. FncCode stays empty in
                    ' every handler here. The view of the returned table becomes the list source.
                    .Properties.DataSource = LoadDataSource(strTerms, gSchema, gStoredDb, gOwner(0), FncCode, gEncrypt).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' AutoComplete completes typed text against DisplayMember values. With
                    ' ShowDropDown.Never the popup does not open on its own while typing, and
                    ' Space is the key that opens and closes it.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' Each LookUpColumnInfo takes a field name, a width and a caption. All five
                    ' handlers reuse the same captions.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 20, "lethkrapfrstateCODE"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KRADESCRIPTION", 20, "lethkrapfrstatedesc"))
                    .Properties.DisplayMember = "KRADESCRIPTION"
                    .Properties.ValueMember = "CODE"
                    ' CODE must stay in the column list so ValueMember can resolve it. Hiding it
                    ' leaves only the description visible in the popup.
                    .Properties.Columns("CODE").Visible = False
                    ' HideTextEditor hides the editor's text box, so the editor works as a pick
                    ' list.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            ' If the failure happens before DataSource is assigned, it stays Nothing. The next
            ' handle creation then passes the guard and tries the load again.
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the status editor, but the list comes from the yes/no code table.
    ''' </summary>
    Private Sub lethkrapoliticalconn_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lethkrapoliticalconn.HandleCreated
        Dim strTerms As String = ""
        Dim FncCode As String = ""
        Try
            If lethkrapoliticalconn.Properties.DataSource Is Nothing Then

                strTerms = "SELECT * FROM HKRAPANTCODEYESNO"

                If gEncrypt = "Y" Then
                    VarRnd = CStr(Rnd())
                    strTerms &= " and ROWNUM<" & VarRnd
                    Logger.WriteLog(LogCategory.Sql, "Original Statement: " & strTerms)
                    strTerms = CommonCryptoEngine.EncryptSql(strTerms, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Sql, "Update Statement: " & strTerms)
                End If
                With lethkrapoliticalconn
                    .Properties.DataSource = LoadDataSource(strTerms, gSchema, gStoredDb, gOwner(0), FncCode, gEncrypt).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' The captions are shared with the status editor. Only the field names matter
                    ' for binding.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 20, "lethkrapfrstateCODE"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KRADESCRIPTION", 20, "lethkrapfrstatedesc"))
                    .Properties.DisplayMember = "KRADESCRIPTION"
                    .Properties.ValueMember = "CODE"
                    .Properties.Columns("CODE").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Yes/no lookup for lethkraresproof. It sets TextEditStyle before the search settings, and
    ''' since these are independent property assignments, the order makes no difference to the
    ''' result.
    ''' </summary>
    Private Sub lethkraresproof_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lethkraresproof.HandleCreated
        Dim strTerms As String = ""
        Dim FncCode As String = ""
        Try
            If lethkraresproof.Properties.DataSource Is Nothing Then

                strTerms = "SELECT * FROM HKRAPANTCODEYESNO"

                If gEncrypt = "Y" Then
                    VarRnd = CStr(Rnd())
                    ' The same shared VarRnd is overwritten here, so after several editors load,
                    ' it holds the value from whichever handler ran last.
                    strTerms &= " and ROWNUM<" & VarRnd
                    Logger.WriteLog(LogCategory.Sql, "Original Statement: " & strTerms)
                    strTerms = CommonCryptoEngine.EncryptSql(strTerms, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Sql, "Update Statement: " & strTerms)
                End If
                With lethkraresproof
                    .Properties.DataSource = LoadDataSource(strTerms, gSchema, gStoredDb, gOwner(0), FncCode, gEncrypt).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 20, "lethkrapfrstateCODE"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KRADESCRIPTION", 20, "lethkrapfrstatedesc"))
                    .Properties.DisplayMember = "KRADESCRIPTION"
                    .Properties.ValueMember = "CODE"
                    .Properties.Columns("CODE").Visible = False
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Yes/no lookup for lethkrapancopyattached. It shows the raw code rather than a description.
    ''' </summary>
    Private Sub lethkrapancopyattached_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lethkrapancopyattached.HandleCreated
        Dim strTerms As String = ""
        Dim FncCode As String = ""
        Try
            If lethkrapancopyattached.Properties.DataSource Is Nothing Then

                strTerms = "SELECT * FROM HKRAPANTCODEYESNO"

                If gEncrypt = "Y" Then
                    VarRnd = CStr(Rnd())
                    strTerms &= " and ROWNUM<" & VarRnd
                    Logger.WriteLog(LogCategory.Sql, "Original Statement: " & strTerms)
                    strTerms = CommonCryptoEngine.EncryptSql(strTerms, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Sql, "Update Statement: " & strTerms)
                End If
                With lethkrapancopyattached
                    .Properties.DataSource = LoadDataSource(strTerms, gSchema, gStoredDb, gOwner(0), FncCode, gEncrypt).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    ' Only CODE is added as a column, so the KRADESCRIPTION column of the query
                    ' result never appears in the popup.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 20, "lethkrapfrstateCODE"))
                    ' DisplayMember and ValueMember are both CODE, so the shown text and the
                    ' stored value are the same string.
                    .Properties.DisplayMember = "CODE"
                    .Properties.ValueMember = "CODE"
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Yes/no lookup for lethkrapanexempted. Its setup matches lethkrapancopyattached, displaying
    ''' and storing CODE.
    ''' </summary>
    Private Sub lethkrapanexempted_HandleCreated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lethkrapanexempted.HandleCreated
        Dim strTerms As String = ""
        Dim FncCode As String = ""
        Try
            If lethkrapanexempted.Properties.DataSource Is Nothing Then

                strTerms = "SELECT * FROM HKRAPANTCODEYESNO"

                If gEncrypt = "Y" Then
                    VarRnd = CStr(Rnd())
                    strTerms &= " and ROWNUM<" & VarRnd
                    Logger.WriteLog(LogCategory.Sql, "Original Statement: " & strTerms)
                    strTerms = CommonCryptoEngine.EncryptSql(strTerms, "YOUR_SQL_ENCRYPTION_KEY")
                    Logger.WriteLog(LogCategory.Sql, "Update Statement: " & strTerms)
                End If
                With lethkrapanexempted
                    .Properties.DataSource = LoadDataSource(strTerms, gSchema, gStoredDb, gOwner(0), FncCode, gEncrypt).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CODE", 20, "lethkrapfrstateCODE"))
                    ' Because the CODE column stays visible, AutoComplete and the popup both work
                    ' against the code values themselves.
                    .Properties.DisplayMember = "CODE"
                    .Properties.ValueMember = "CODE"
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
