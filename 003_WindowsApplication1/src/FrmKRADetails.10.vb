' Two HandleCreated handlers set up nationality lookup editors the first time each editor's window
' handle is created. Each one asks CL for the current user's nationality string, then passes it to
' GetNationalityTable along with the application-wide company, branch, first role and connection
' string. The returned table's DefaultView becomes the editor's data source, and the editor is set
' to autocomplete with a hidden key column. Editors whose data source is already set are left
' alone, so setup runs at most once per editor.
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.MVVM.UI
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraRichEdit
Imports TORVEDOR.clsGeneral
Imports TORVEDOR.clsMasterLookup

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Shared by both handlers to look up the user's current nationality before each table is
    ''' built.
    ''' </summary>
    Dim CL As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' Serves the three "other nationality" editors; sender is typed Object, so every Properties
    ''' access below is late-bound.
    ''' </summary>
    Private Sub lefhkraothernationality_HandleCreated(sender As Object, e As EventArgs) _
                                                      Handles lefhkraothernationality.HandleCreated, leshkraothernationality.HandleCreated, lethkraothernationality.HandleCreated
        Dim strCurrNat As String = ""
        Dim strNationalityList As String = ""
        Try
            ' A handle can be recreated, for example when a parent is re-docked, so this raises
            ' the event again; without this check the two columns would be added a second time.
            If Not sender.Properties.DataSource Is Nothing Then Exit Sub

            ' Passes 2 here, where the nationality handler passes 3; the two handlers otherwise
            ' differ only in the columns they bind.
            strCurrNat = CL.getNationality(AppUserName, 2, "", AppConnectionString)

            With sender
                ' Only the first entry of AppUserRoles is used; an empty array throws here and is
                ' caught below.
                .Properties.DataSource = GetNationalityTable(strCurrNat, AppCompanyCode, AppBranchCode, AppUserRoles(0), strNationalityList, AppConnectionString).DefaultView
                .Properties.ShowHeader = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_NAME", 20, "Country"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_FULLNAME", 20, "Name"))
                .Properties.DisplayMember = "COUNTRY_FULLNAME"
                .Properties.ValueMember = "COUNTRY_NAME"
                ' Users see only the full name; the hidden country name is what EditValue holds.
                .Properties.Columns("COUNTRY_NAME").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            ' Any failure, including a late-binding error on an unexpected sender, is reported
            ' through romError with this form.
            romError(ex, Me)
        End Try
    End Sub

    Private Sub lefhkranationality_HandleCreated(sender As Object, e As EventArgs) _
                                                 Handles lefhkranationality.HandleCreated, leshkranationality.HandleCreated, lethkranationality.HandleCreated
        Dim strCurrNat As String = ""
        Dim strNationalityList As String = ""
        Try
            If Not sender.Properties.DataSource Is Nothing Then Exit Sub

            ' Uses 3 instead of the other-nationality handler's 2.
            strCurrNat = CL.getNationality(AppUserName, 3, "", AppConnectionString)

            With sender
                .Properties.DataSource = GetNationalityTable(strCurrNat, AppCompanyCode, AppBranchCode, AppUserRoles(0), strNationalityList, AppConnectionString).DefaultView
                .Properties.ShowHeader = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_CODE", 20, "Country"))
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COUNTRY_NATIONALITY", 20, "Name"))
                .Properties.DisplayMember = "COUNTRY_NATIONALITY"
                ' The stored value is the country code, while the nationality text is what is
                ' shown.
                .Properties.ValueMember = "COUNTRY_CODE"
                .Properties.Columns("COUNTRY_CODE").Visible = False
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

        Catch ex As Exception
            romError(ex, Me)
        End Try
    End Sub

End Class
