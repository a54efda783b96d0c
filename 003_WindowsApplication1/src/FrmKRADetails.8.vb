' Fills the state and country lookup editors of the form with rows from the database when each
' editor's window handle is created. Each handler serves six editors and reaches the editor
' through the late-bound sender. moMasterlookup builds the SQL, DBHelper.GetDataTable_List runs
' it, and the table's DefaultView is bound so the editor shows the name and keeps the code as its
' value. Any failure goes to CatchException with this form.
Imports TORVEDOR
Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both handlers call this without a check, so it must be assigned before any listed editor
    ''' creates its handle, or the call throws and reaches CatchException.
    ''' </summary>
    Private moMasterlookup As clsMasterLookup
    Private Sub lefhkrapfrstate_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapfrstate.HandleCreated, lefhkracorraddressstate.HandleCreated, leshkrapfrstate.HandleCreated, leshkracorrstate.HandleCreated, lethkrapfrstate.HandleCreated, lethkracorrstate.HandleCreated
        Dim sSQL As String = ""
        Dim strFilter As String = ""
        ' The state list is cleared and reloaded on every handle creation, so a failed query
        ' leaves the editor empty rather than showing an old list.
        sender.Properties.DataSource = Nothing
        Try
            sSQL = moMasterlookup.getStateLookup(gsCompanyCode, 7, "", gsConnectionString)
            With sender
                .Properties.DataSource = DBHelper.GetDataTable_List(sSQL, gsUserID, gsMachineName, gsFinancialYear(0), strFilter, gsConnectionString).DefaultView
                ' Columns are cleared first so a recreated handle does not add STAT_NO and
                ' STAT_NAME a second time.
                .Properties.Columns.Clear()
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STAT_NO", 20, "State Code"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("STAT_NAME", 20, "State Name"))
                .Properties.DisplayMember = "STAT_NAME"
                .Properties.ValueMember = "STAT_NO"
                ' STAT_NO stays the value member while hidden, so EditValue holds the code and the
                ' user sees only the name.
                .Properties.Columns("STAT_NO").Visible = False
                .Properties.ShowHeader = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            End With
        Catch ex As Exception
            CatchException(ex, Me)
        End Try

    End Sub
    Private Sub lefhkrapfrcountry_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapfrcountry.HandleCreated, lefhkracorraddresscountry.HandleCreated, leshkrapfrcountry.HandleCreated, leshkracorrcountry.HandleCreated, lethkrapfrcountry.HandleCreated, lethkracorrcountry.HandleCreated
        Dim sSQL As String = ""
        Dim strFilter As String = ""
        Try
            ' Country editors load only once, and since their columns are never cleared, this
            ' guard is what keeps a recreated handle from adding LCNT_NO and LCNT_NAME again.
            If sender.Properties.DataSource Is Nothing Then
                sSQL = moMasterlookup.getCountryLookup(gsCompanyCode, 8, gsConnectionString)
                With sender
                    .Properties.DataSource = DBHelper.GetDataTable_List(sSQL, gsUserID, gsMachineName, gsFinancialYear(0), strFilter, gsConnectionString).DefaultView
                    .Properties.ShowHeader = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LCNT_NO", 20, "Country Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LCNT_NAME", 20, "Country Name"))
                    .Properties.DisplayMember = "LCNT_NAME"
                    .Properties.ValueMember = "LCNT_NO"
                    .Properties.Columns("LCNT_NO").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            CatchException(ex, Me)
        End Try


    End Sub
End Class
