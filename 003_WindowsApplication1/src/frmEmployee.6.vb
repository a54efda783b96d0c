' Lazily fills two DevExpress lookup editors the first time each control's window handle is
' created, and exposes the main-window menu item tied to this form. Each handler gets a string
' from the shared obj using the company, the value 5, two empty strings and the logged-in user,
' passes it to funConvertIntoDataSource and binds the resulting table's default view. Errors go to
' ErrorMessage instead of escaping the event.
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Partial Public Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Both handlers call through this field, so it must be set before either control's handle is
    ''' created; if it is Nothing, the call throws and ErrorMessage reports it.
    ''' </summary>
    Dim obj As TORVEDOR.clsCompanySpecificMaster

    Private Sub leZonalCode_HandleCreated(sender As Object, e As EventArgs) Handles leZonalCode.HandleCreated
        Dim strm As String = ""
        Dim search As String = ""
        Try
            ' A handle can be recreated later; this check stops the data from being reloaded and
            ' the columns from being added twice.
            If leZonalCode.Properties.DataSource Is Nothing Then
                strm = obj.getEmployee(CompanyID, 5, "", "", UserLoginID)
                leZonalCode.Properties.DataSource = funConvertIntoDataSource(strm, CONNECTIONSTRING, CONNECTIONTYPE, DatabaseSchema(0), search, UserLoginID).DefaultView

                leZonalCode.Properties.ShowPopupShadow = False
                leZonalCode.Properties.SearchMode = SearchMode.AutoComplete
                ' The list does not drop down while typing; Space, set as the close-up key, opens
                ' and closes it instead.
                leZonalCode.Properties.ShowDropDown = ShowDropDown.Never
                leZonalCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                leZonalCode.Properties.Columns.Add(New LookUpColumnInfo(TableField.EmployeeCode, 20, TableField.EmployeeCode))
                leZonalCode.Properties.Columns.Add(New LookUpColumnInfo(TableField.EmployeeName, 20, TableField.EmployeeName))
                leZonalCode.Properties.DisplayMember = TableField.EmployeeName
                ' ValueMember equals DisplayMember, so EditValue holds the employee name rather
                ' than the code.
                leZonalCode.Properties.ValueMember = TableField.EmployeeName
                leZonalCode.Properties.Columns(TableField.EmployeeCode).Visible = True
                leZonalCode.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception

            ErrorMessage(ex, Nothing)
        End Try
    End Sub

    Private Sub leBranch_HandleCreated(sender As Object, e As EventArgs) Handles leBranch.HandleCreated
        Dim strm As String = ""
        Dim search As String = ""
        Try
            If leBranch.Properties.DataSource Is Nothing Then
                ' CStr makes the result a String, as funConvertIntoDataSource receives it.
                strm = CStr(obj.getCipscorebranchmaster(CompanyID, 5, "", "", UserLoginID))
                leBranch.Properties.DataSource = funConvertIntoDataSource(strm, CONNECTIONSTRING, CONNECTIONTYPE, DatabaseSchema(0), search, UserLoginID).DefaultView

                leBranch.Properties.ShowPopupShadow = False
                leBranch.Properties.SearchMode = SearchMode.AutoComplete
                leBranch.Properties.ShowDropDown = ShowDropDown.Never
                leBranch.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' This editor lists the zonal code and name fields, with the name as both display
                ' and value.
                leBranch.Properties.Columns.Add(New LookUpColumnInfo(TableField.ZonalCode, 20, TableField.ZonalCode))
                leBranch.Properties.Columns.Add(New LookUpColumnInfo(TableField.ZonalName, 20, TableField.ZonalName))
                leBranch.Properties.DisplayMember = TableField.ZonalName
                leBranch.Properties.ValueMember = TableField.ZonalName
                leBranch.Properties.Columns(TableField.ZonalCode).Visible = True
                leBranch.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception

            ErrorMessage(ex, Nothing)
        End Try
    End Sub

    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            ' Returns the main window's employee menu item for this form.
            Return mdiCipsscore.mnuEmployee
        End Get
    End Property

End Class
