' Fills the lookup editors on the KRA details form with their list data the first time each
' control's window handle is created. Each handler asks the shared LookupObj for a reference id.
' It passes that id, with the global company, database, user, first-branch and connection
' settings, to populateLookupEdit. It then binds the returned table's default view and sets the
' columns, display and value members, and keyboard behaviour.
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports System.Text.Json
Imports TORVEDOR.clsMasterLookup
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Columns
Imports System.Security.Cryptography
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports System.Drawing.Text
Imports System.Drawing.Printing
Imports System.Web.UI.WebControls
Imports DevExpress.XtraEditors.Repository

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared by all three handlers to obtain the reference id that selects which list
    ''' populateLookupEdit returns.
    ''' </summary>
    Dim LookupObj As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' One handler serves all three residential proof editors; sender is typed As Object, so
    ''' Properties is resolved at run time and any failure there is caught and logged rather than
    ''' raised.
    ''' </summary>
    Private Sub lefhkraresproof_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraresproof.HandleCreated, leshkraresproof.HandleCreated, lethkraresproof.HandleCreated
        Dim RefCatId As String = ""
        Dim strcriteria As String = ""
        Try
            ' HandleCreated can fire again if a handle is recreated; checking DataSource limits
            ' binding and column setup to the first time, so columns are not added twice.
            If sender.Properties.DataSource Is Nothing Then
                RefCatId = LookupObj.getresproof(gCompanyCode, 1, gDBConnection)

                With sender
                    ' The returned table must contain ResId and Description columns, because the
                    ' column definitions and member names below refer to them by name.
                    .Properties.DataSource = populateLookupEdit(RefCatId, gDatabaseName, gUserName, gBranchList(0), strcriteria, gDBConnection).DefaultView

                    .Properties.AllowRemoveSelected = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    ' Space closes the dropdown, and HideTextEditor below stops free typing, so
                    ' only listed items can be chosen.
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                    .Properties.Columns.Add(New LookUpColumnInfo("ResId", 20, "Id"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Residential Proof"))

                    .Properties.DisplayMember = "Description"
                    .Properties.ValueMember = "ResId"

                    ' ResId stays the stored value but is hidden, so the list shows only the
                    ' description.
                    .Properties.Columns("ResId").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor

                End With
            End If
        Catch ex As Exception
            ' If the failure comes before DataSource is assigned, the check above lets a later
            ' handle creation try again.
            ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same setup as the residential proof handler, but the reference id comes from
    ''' getadocsubmproof.
    ''' </summary>
    Private Sub lefhkradocsubmproof_HandleCreated(sender As Object, e As EventArgs) Handles leshkradocsubproof.HandleCreated, lethkradocsubproof.HandleCreated, lefhkradocsubmproof.HandleCreated
        Dim RefCatId As String = ""
        Dim strcriteria As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                RefCatId = LookupObj.getadocsubmproof(gCompanyCode, 1, gDBConnection)

                With sender
                    .Properties.DataSource = populateLookupEdit(RefCatId, gDatabaseName, gUserName, gBranchList(0), strcriteria, gDBConnection).DefaultView

                    .Properties.AllowRemoveSelected = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                    .Properties.Columns.Add(New LookUpColumnInfo("ResId", 20, "Id"))
                    .Properties.Columns.Add(New LookUpColumnInfo("Description", 20, "Residential Proof"))

                    .Properties.DisplayMember = "Description"
                    .Properties.ValueMember = "ResId"

                    .Properties.Columns("ResId").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor

                End With
            End If
        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the proof editors, ShowDropDown is not changed here, so these dropdowns keep their
    ''' default opening behaviour.
    ''' </summary>
    Private Sub lethkragender_HandleCreated(sender As Object, e As EventArgs) Handles lethkragender.HandleCreated, leshkragender.HandleCreated
        Dim RefCatId As String = ""
        Dim strcriteria As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                RefCatId = LookupObj.getGender(gCompanyCode, 2, gDBConnection)

                With sender
                    .Properties.DataSource = populateLookupEdit(RefCatId, gDatabaseName, gUserName, gBranchList(0), strcriteria, gDBConnection).DefaultView

                    .Properties.Columns.Add(New LookUpColumnInfo("Description", 10, "Gender"))

                    .Properties.DisplayMember = "Description"
                    ' Description is both the display and the value member, so EditValue holds the
                    ' gender text itself rather than an id.
                    .Properties.ValueMember = "Description"

                    .Properties.AllowRemoveSelected = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                End With
            End If
        Catch ex As Exception
            ErrorLog(ex, Me)
        End Try
    End Sub

End Class
