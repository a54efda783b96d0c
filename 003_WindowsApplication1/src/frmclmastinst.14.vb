' Fills the form's prefix, state, country, firm-name and provider lookup editors the first time
' each control's window handle is created. Each handler runs only while the editor's DataSource is
' still Nothing. It gets a query string from a lookup object, runs it through GenFun.LoadData with
' the global connection, provider, table name and branch, and binds the resulting DefaultView. It
' then sets the columns, display and value members, and search behaviour. Because of the
' DataSource check, a re-created handle does not query again or add duplicate columns. Exceptions
' go to WriteErrorLog and are not rethrown, so a failed load leaves that editor empty.
Option Compare Text

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Builds the query strings for every handler below except the firm-name one, which uses objLd.
    ''' </summary>
    Dim obj As TORVEDOR.clsMasterLookup

    Private Sub leGenprefix_HandleCreated(sender As Object, e As EventArgs) Handles leGenprefix.HandleCreated
        Dim DataStr As String = ""
        Dim DataMsg As String = ""

        Try
            ' sender is typed Object, so the Properties calls in this block are late-bound and
            ' work only when the event's sender is the lookup editor itself.
            With sender
                If .Properties.DataSource Is Nothing Then
                    DataStr = obj.getFatherspouseflag(gblUserID, 2, gblBranchID)

                    .Properties.DataSource = GenFun.LoadData(DataStr, gblConnStr, gblDbProvider, gblTables(0), _
                                        DataMsg, gblBranchID).DefaultView
                    ' The display and value members are both "tname", so the editor's value is the
                    ' prefix text itself and not a key.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tname", 10, "Prefix"))

                    .Properties.DisplayMember = "tname"
                    .Properties.ValueMember = "tname"
                    ' With the text box hidden, a value can only be chosen from the list and not
                    ' typed freely.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub leGencorrestate_HandleCreated(sender As Object, e As EventArgs) Handles leGencorrestate.HandleCreated
        Dim DataStr As String = ""
        Dim DataMsg As String = ""

        Try
            Dim lk As DevExpress.XtraEditors.LookUpEdit = leGencorrestate

            If lk.Properties.DataSource Is Nothing Then

                DataStr = obj.getStateLookup(gblUserID, 5, "", gblBranchID)

                ' Here the column is added before the data is bound, the reverse of the prefix
                ' handler; the field name must still match a column returned by the query.
                lk.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cstate", 40, gblstateCaption))
                lk.Properties.DataSource = GenFun.LoadData(DataStr, gblConnStr, gblDbProvider, gblTables(0), _
                                    DataMsg, gblBranchID).DefaultView

                lk.Properties.DisplayMember = "cstate"
                lk.Properties.ValueMember = "cstate"
                lk.Properties.ShowPopupShadow = False
                ' BestFit sizes columns from the bound rows, so it must run after DataSource is
                ' set.
                lk.Properties.BestFit()
                lk.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub leGenpermstate_HandleCreated(sender As Object, e As EventArgs) Handles leGenpermstate.HandleCreated
        Dim DataStr As String = ""
        Dim DataMsg As String = ""
        Dim lk As DevExpress.XtraEditors.LookUpEdit = leGenpermstate
        Try

            If lk.Properties.DataSource Is Nothing Then
                DataStr = obj.getStateLookup(gblUserID, 1, "", gblBranchID)

                ' The field name comes from the global gblstate rather than a literal, so the
                ' column, display member and value member all follow that global and must name a
                ' column the query returns.
                lk.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(gblstate, 40, gblstateCaption))
                lk.Properties.DataSource = GenFun.LoadData(DataStr, gblConnStr, gblDbProvider, gblTables(0), _
                                    DataMsg, gblBranchID).DefaultView

                lk.Properties.DisplayMember = gblstate
                lk.Properties.ValueMember = gblstate
                lk.Properties.ShowPopupShadow = False
                Dim w = lk.Properties.BestFit()
                lk.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub leGenpermcountry_HandleCreated(sender As Object, e As EventArgs) Handles leGenpermcountry.HandleCreated
        Dim DataStr As String = ""
        Dim DataMsg As String = ""

        Try

            ' Late-bound check on sender, unlike the state handlers, which use the control field
            ' directly.
            If sender.Properties.DataSource Is Nothing Then

                DataStr = obj.getCountryLookup(gblUserID, 7, gblBranchID)

                With sender
                    .Properties.DataSource = GenFun.LoadData(DataStr, gblConnStr, gblDbProvider, gblTables(0), _
                                        DataMsg, gblBranchID).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With ShowDropDown set to Never, the popup does not open on its own while the
                    ' user types; AutoComplete fills the match inline instead.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.AddShortcut = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cNationality", 40, "Country"))
                    .Properties.DisplayMember = "cNationality"
                    .Properties.ValueMember = "cNationality"
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If

        Catch ex As Exception
            ' Only this handler passes the form to WriteErrorLog; the others pass Nothing.
            WriteErrorLog(ex, Me)
        End Try
    End Sub

    Private Sub leldfirmname_HandleCreated(sender As Object, e As EventArgs) Handles leldfirmname.HandleCreated
        Dim DataStr As String = ""
        Dim DataMsg As String = ""

        Try
            Dim lk As DevExpress.XtraEditors.LookUpEdit = leldfirmname
            If lk.Properties.DataSource Is Nothing Then
                ' Option Compare Text makes this comparison case-insensitive, so "true" or "TRUE"
                ' also choose query variant 6; any other value, including empty, chooses variant
                ' 4.
                If gblSettings(16) = "True" Then
                    DataStr = objLd.getALLFirmnumber(gblUserID, 6, gblBranchID)
                Else
                    DataStr = objLd.getALLFirmnumber(gblUserID, 4, gblBranchID)
                End If

                lk.Properties.DataSource = GenFun.LoadData(DataStr, gblConnStr, gblDbProvider, gblTables(0), _
                                    DataMsg, gblBranchID).DefaultView

                lk.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                lk.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never

                lk.Properties.ShowPopupShadow = False

                ' Name is added before Firmnumber, so Name is the first column in the popup.
                Dim i = lk.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 20, "Name"))

                i = lk.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Firmnumber", 10, "Id"))


                lk.Properties.DisplayMember = "Name"
                ' The editor shows the firm name but stores Firmnumber as its value, so code that
                ' reads EditValue gets the number and not the name.
                lk.Properties.ValueMember = "Firmnumber"

                ' The column is looked up by its field name and hidden, so the popup lists only
                ' names while Firmnumber stays available as the value member.
                lk.Properties.Columns("Firmnumber").Visible = False

            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub leldstpprovider_HandleCreated(sender As Object, e As EventArgs) Handles leldstpprovider.HandleCreated
        Dim DataStr As String = ""
        Dim DataMsg As String = ""

        Try
            Dim lk As DevExpress.XtraEditors.LookUpEdit = leldstpprovider
            If lk.Properties.DataSource Is Nothing Then

                DataStr = obj.getldstpprovider(gblUserID, 1, gblBranchID)

                lk.Properties.DataSource = GenFun.LoadData(DataStr, gblConnStr, gblDbProvider, gblTables(0), _
                                    DataMsg, gblBranchID).DefaultView
                ' Display and value are both cprovider, so the stored value is the provider text
                ' shown in the list.
                Dim i = lk.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("cprovider", 8, "Provider"))

                lk.Properties.DisplayMember = "cprovider"
                lk.Properties.ValueMember = "cprovider"
                lk.Properties.ShowPopupShadow = False
                lk.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub
End Class
