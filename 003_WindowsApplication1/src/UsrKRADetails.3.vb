' Five HandleCreated handlers each fill one DevExpress lookup editor from its own lookup table,
' and only while the editor has no data source yet. Every handler builds a SELECT string and, when
' gblnIsUserNameEncrypted is 1, adds a random numeric suffix, logs the text and passes it through
' CommonCryptoEngine.EncryptSql. The query then goes to getLookupDataView with the shared globals
' gblUsername, gblPassword and gblConstr(0), and the returned DefaultView becomes the editor's
' DataSource. Each handler overwrites the shared gblFormatProviderName, and any exception goes to
' HandleException.
Imports CCMService.Common
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Security.Cryptography
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Binds the nationality editor so that its EditValue holds lnatcode while the user sees
    ''' lnatname.
    ''' </summary>
    Private Sub lefhkranationality_HandleCreated(sender As Object, e As EventArgs) Handles lefhkranationality.HandleCreated
        Dim strquery As String = ""
        Dim CodeList As String = ""
        Try
            ' HandleCreated can fire again if the control's handle is recreated. Without this
            ' check, the query would run again and Columns.Add would add a second copy of each
            ' column.
            If lefhkranationality.Properties.DataSource Is Nothing Then
                strquery = "select lnatcode,lnatname from ln_nationality"
                ' Only the flag value 1 selects this path; any other value sends the plain query
                ' text.
                If gblnIsUserNameEncrypted = 1 Then
                    ' Rnd returns a Single from 0 up to but not including 1, and it is written
                    ' into a global that every handler in this class overwrites.
                    gblFormatProviderName = Rnd()
                    ' The suffix is built from that Single's string form, so the text sent differs
                    ' from call to call.
                    strquery = strquery & " and 1=" & gblFormatProviderName
                    Logger.WriteLog(LogCategory.Debugging, "BaseUserControl::strquery:" & strquery)
                    ' The logged text is the plain form, because logging happens before EncryptSql
                    ' turns it into the form passed on.
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "00")
                End If
                With lefhkranationality
                    ' CodeList is passed empty. The same flag is passed along, so
                    ' getLookupDataView receives both the query text and the flag that says which
                    ' form that text is in.
                    .Properties.DataSource = getLookupDataView(strquery, gblUsername, gblPassword, gblConstr(0), CodeList, gblnIsUserNameEncrypted).DefaultView

                    .Properties.ShowPopupShadow = False
                    ' AutoComplete fills in the matching entry as the user types, while
                    ' ShowDropDown.Never keeps the popup from opening by itself.
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    ' Space is the key that closes the popup once it is open.
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    Dim c0 As Integer
                    Dim c1 As Integer
                    ' Columns are added code first, then name, each 20 wide, and their names must
                    ' match the SELECT column names exactly for the binding to find them.
                    c0 = lefhkranationality.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lnatcode", 20, "Code"))
                    c1 = lefhkranationality.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lnatname", 20, "Name"))
                    .Properties.DisplayMember = "lnatname"
                    .Properties.ValueMember = "lnatcode"
                    ' Hiding the code column leaves only names in the popup, while ValueMember
                    ' still stores the code.
                    lefhkranationality.Properties.Columns("lnatcode").Visible = False
                    ' With the text box hidden, a value can only come from the list, so EditValue
                    ' is always one of the loaded codes or empty.
                    lefhkranationality.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If

        Catch ex As Exception
            ' If getLookupDataView throws, DataSource stays Nothing, so the next handle creation
            ' tries the load again. A failure after the assignment leaves the data bound, though
            ' columns may be incomplete.
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Follows the nationality pattern for occupations, storing locccode and showing occname.
    ''' </summary>
    Private Sub lefhkraoccupation_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraoccupation.HandleCreated
        Dim strquery As String = ""
        Dim CodeList As String = ""
        Try
            If lefhkraoccupation.Properties.DataSource Is Nothing Then
                strquery = "select locccode,occname from ln_occupation"
                If gblnIsUserNameEncrypted = 1 Then
                    gblFormatProviderName = Rnd()
                    strquery = strquery & " and 1=" & gblFormatProviderName
                    Logger.WriteLog(LogCategory.Debugging, "BaseUserControl::strquery:" & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "00")
                End If
                With lefhkraoccupation
                    .Properties.DataSource = getLookupDataView(strquery, gblUsername, gblPassword, gblConstr(0), CodeList, gblnIsUserNameEncrypted).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    Dim c0 As Integer
                    Dim c1 As Integer
                    c0 = lefhkraoccupation.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("locccode", 20, "Code"))
                    c1 = lefhkraoccupation.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("occname", 20, "Name"))
                    .Properties.DisplayMember = "occname"
                    .Properties.ValueMember = "locccode"
                    ' The code column must be added before it can be looked up by name here,
                    ' otherwise the indexer finds no column.
                    lefhkraoccupation.Properties.Columns("locccode").Visible = False
                    lefhkraoccupation.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Follows the same pattern for PAN categories, storing lpctype and showing lpcname.
    ''' </summary>
    Private Sub lefhkrapancategory_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapancategory.HandleCreated
        Dim strquery As String = ""
        Dim CodeList As String = ""
        Try
            If lefhkrapancategory.Properties.DataSource Is Nothing Then
                strquery = "select lpctype,lpcname from ln_pan_category"
                If gblnIsUserNameEncrypted = 1 Then
                    gblFormatProviderName = Rnd()
                    strquery = strquery & " and 1=" & gblFormatProviderName
                    Logger.WriteLog(LogCategory.Debugging, "BaseUserControl::strquery:" & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "00")
                End If
                With lefhkrapancategory
                    .Properties.DataSource = getLookupDataView(strquery, gblUsername, gblPassword, gblConstr(0), CodeList, gblnIsUserNameEncrypted).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    Dim c0 As Integer
                    Dim c1 As Integer
                    c0 = lefhkrapancategory.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lpctype", 20, "Code"))
                    c1 = lefhkrapancategory.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lpcname", 20, "Name"))
                    .Properties.DisplayMember = "lpcname"
                    .Properties.ValueMember = "lpctype"
                    lefhkrapancategory.Properties.Columns("lpctype").Visible = False
                    lefhkrapancategory.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This lookup has a single column, so lic_type serves as both the shown text and the stored
    ''' value.
    ''' </summary>
    Private Sub lefhkrapancopyattached_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapancopyattached.HandleCreated
        Dim strquery As String = ""
        Dim CodeList As String = ""
        Try
            If lefhkrapancopyattached.Properties.DataSource Is Nothing Then
                strquery = "select lic_type from ln_pan_copy_attached"
                If gblnIsUserNameEncrypted = 1 Then
                    gblFormatProviderName = Rnd()
                    strquery = strquery & " and 1=" & gblFormatProviderName
                    Logger.WriteLog(LogCategory.Debugging, "BaseUserControl::strquery:" & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "00")
                End If
                With lefhkrapancopyattached
                    .Properties.DataSource = getLookupDataView(strquery, gblUsername, gblPassword, gblConstr(0), CodeList, gblnIsUserNameEncrypted).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)


                    ' No column is hidden here, because hiding the only column would leave the
                    ' popup empty.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lic_type", 20, "Code"))
                    .Properties.DisplayMember = "lic_type"
                    .Properties.ValueMember = "lic_type"
                    lefhkrapancopyattached.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same single-column setup as the copy-attached lookup, using lpr_type from
    ''' ln_pan_received_exempted for both display and value.
    ''' </summary>
    Private Sub lefhkrapanexempted_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapanexempted.HandleCreated
        Dim strquery As String = ""
        Dim CodeList As String = ""
        Try
            If lefhkrapanexempted.Properties.DataSource Is Nothing Then
                strquery = "select lpr_type from ln_pan_received_exempted"
                If gblnIsUserNameEncrypted = 1 Then
                    gblFormatProviderName = Rnd()
                    strquery = strquery & " and 1=" & gblFormatProviderName
                    Logger.WriteLog(LogCategory.Debugging, "BaseUserControl::strquery:" & strquery)
                    strquery = CommonCryptoEngine.EncryptSql(strquery, "00")
                End If
                With lefhkrapanexempted
                    .Properties.DataSource = getLookupDataView(strquery, gblUsername, gblPassword, gblConstr(0), CodeList, gblnIsUserNameEncrypted).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("lpr_type", 20, "Code"))
                    .Properties.DisplayMember = "lpr_type"
                    .Properties.ValueMember = "lpr_type"
                    lefhkrapanexempted.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With
            End If
        Catch ex As Exception
            ' Errors are handled per control, so a failed load here does not stop the other four
            ' editors from loading.
            HandleException(ex, Nothing)
        End Try
    End Sub
End Class
