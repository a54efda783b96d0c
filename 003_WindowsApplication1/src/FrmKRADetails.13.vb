' Fills lookup drop-downs on the KRA details form the first time each control's window handle is
' created. Each handler asks the master lookup object for a query string, passes it with the
' current user's session details to getDataSource, and binds the result's DefaultView. The PAN
' category and occupation handlers each serve three controls through sender; the company status
' handler serves one control. All three share the clsMasterLookup field and the UserDetails
' session values, and report any failure through ExceptionMsg.
Imports System.ComponentModel
Imports CCMService.Common.Util.Base
Imports System.Data.OleDb
Imports CCMService.Common.Authentication
Imports CCMService.Authentication
Imports System.Web
Imports CCMService.Entity
Imports CCMService.Common.Client
Imports GBase.Commons.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraBars
Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Shared by all three handlers; each calls one of its lookup methods to get the string passed
    ''' to getDataSource.
    ''' </summary>
    Dim clsMasterLookup As TORVEDOR.clsMasterLookup

    ''' <summary>
    ''' sender is used late-bound, so one body configures whichever of the three PAN category
    ''' controls raised the event.
    ''' </summary>
    Private Sub lefhkrapancategory_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapancategory.HandleCreated, leshkrapanexmpcatg.HandleCreated, lethkrapanexmpcateg.HandleCreated
        Dim ds As String = ""
        Dim rowid As String = ""
        Try
            ' Handle creation can recur for the same control, so this check keeps the data from
            ' being fetched and the columns from being added again.
            If sender.Properties.DataSource Is Nothing Then
                ' The 4 passed here is not explained in the code; the occupation and company
                ' status calls pass 1 instead.
                ds = clsMasterLookup.getPanexempted(UserDetails.sysoid, 4, UserDetails.token)
                With sender
                    ' rowid stays an empty string, and only the first entry of companyids is used,
                    ' so the list is scoped to one company.
                    .Properties.DataSource = getDataSource(ds, UserDetails.userid, UserDetails.sessionid, UserDetails.companyids(0), rowid, UserDetails.token).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    ' Columns are added in code, so a second run without the DataSource guard
                    ' would add duplicate ADDITIONALDESC and Pancode columns.
                    Dim column As New LookUpColumnInfo("ADDITIONALDESC", 20, "")
                    .Properties.Columns.Add(column)

                    Dim column1 As New LookUpColumnInfo("Pancode", 20, "Pan Exmpted Category")
                    .Properties.Columns.Add(column1)
                    .Properties.DisplayMember = "Pancode"
                    ' The hidden ADDITIONALDESC column supplies the stored value, while Pancode is
                    ' the text the user sees.
                    .Properties.ValueMember = "ADDITIONALDESC"
                    .Properties.Columns("ADDITIONALDESC").Visible = False
                    ' With typing disabled, a value can only come from the list, which opens on a
                    ' single click and closes on Space.
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                End With
            End If
        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try
    End Sub

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Same pattern as the PAN category handler, for three occupation controls.
    ''' </summary>
    Private Sub lefhkraoccupation_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraoccupation.HandleCreated, leshkraoccupation.HandleCreated, lethkraoccupation.HandleCreated
#Enable Warning IDE1006 ' Naming Styles
        Dim ds As String = ""
        Dim rowid As String = ""
        Try
            If sender.Properties.DataSource Is Nothing Then
                ' The empty string argument is passed as given to getOccupation.
                ds = clsMasterLookup.getOccupation(UserDetails.sysoid, 1, "", UserDetails.token)
                With sender
                    .Properties.DataSource = getDataSource(ds, UserDetails.userid, UserDetails.sessionid, UserDetails.companyids(0), rowid, UserDetails.token).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    Dim column As New LookUpColumnInfo("ADDITIONALDESC", 20, "")
                    .Properties.Columns.Add(column)

                    Dim column1 As New LookUpColumnInfo("Cat", 20, "Occupation")
                    .Properties.Columns.Add(column1)
                    .Properties.DisplayMember = "Cat"
                    .Properties.ValueMember = "ADDITIONALDESC"
                    .Properties.Columns("ADDITIONALDESC").Visible = False
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                End With
            End If
        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Refers to the control by name rather than sender and defines no columns, leaving the column
    ''' list to the lookup's own settings.
    ''' </summary>
    Private Sub lefhkracompanystatus_HandleCreated(sender As Object, e As EventArgs) Handles lefhkracompanystatus.HandleCreated
        Dim ds As String = ""
        Dim rowid As String = ""
        Try
            If lefhkracompanystatus.Properties.DataSource Is Nothing Then
                ds = clsMasterLookup.getcompanystatus(UserDetails.sysoid, 1, UserDetails.token)
                With lefhkracompanystatus
                    .Properties.DataSource = getDataSource(ds, UserDetails.userid, UserDetails.sessionid, UserDetails.companyids(0), rowid, UserDetails.token).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.SingleClick
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' The bound data must contain Cat_desc and Cat_Code columns for display and
                    ' value to resolve.
                    .Properties.DisplayMember = "Cat_desc"
                    .Properties.ValueMember = "Cat_Code"
                    .Properties.TextEditStyle = TextEditStyles.DisableTextEditor
                End With
            End If
        Catch ex As Exception
            ExceptionMsg(ex, Me)
        End Try
    End Sub

End Class
