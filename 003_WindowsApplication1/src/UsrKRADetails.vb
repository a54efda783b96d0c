' Fills three lookup editors on a user control with pick lists read from the database the first
' time each editor's window handle is created. Each handler builds a SQL string and, when
' CCMencrypted equals 1, adds a random tail, logs the plain query and encrypts it before it is
' run. It then runs the query through ExecuteQuery_New and binds the result's DefaultView as the
' editor's data source. The handlers share module-level state: the connection settings,
' UserDetails, CCMencrypted and Randomnumber, which each encrypted call overwrites.
Imports DevExpress.XtraEditors
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Permissions
Imports DevExpress.XtraPrinting.BarCode
Imports Oracle.ManagedDataAccess.Client
Imports CCMService
Imports CCMService.Common

Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend Sub lefhkraAnnualIncome_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraAnnualIncome.HandleCreated
        Dim l_str_Sql As String = ""
        Dim errmsg As String = ""
        ' Clearing the data source first means the check below always passes, so the list is
        ' queried again every time this editor's handle is recreated.
        lefhkraAnnualIncome.Properties.DataSource = Nothing

        Try


            If lefhkraAnnualIncome.Properties.DataSource Is Nothing Then

                ' The gentab rows are filtered by idtcod 1011 and sorted by description, so the
                ' list shows in alphabetical order.
                l_str_Sql = " select gencod, gendes from gentab where idtcod=1011 order by gendes "

                ' On this path a new Rnd value is added after a line break, so the text given to
                ' EncryptSql is different on each call; the query is logged before it is
                ' encrypted.
                If CDbl(CCMencrypted) = 1 Then
                    Randomnumber = CStr(Rnd())
                    l_str_Sql &= CRLF & "RND=" & Randomnumber
                    Logger.WriteLog(LogCategory.Trace, "KRAAnnualIncomeLookUpEdit_HandleCreated_Query:" & l_str_Sql)
                    l_str_Sql = CCMService.Common.CommonCryptoEngine.EncryptSql(l_str_Sql, "lefhkraAnnualIncome_HandleCreated")
                End If

                With lefhkraAnnualIncome

                    .Properties.DataSource = ExecuteQuery_New(l_str_Sql, ConnectionString, DatabaseType, UserDetails(0), errmsg, CCMencrypted).DefaultView
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' Columns are added only when none exist yet, so reloading on a new handle
                    ' does not create duplicate columns.
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("gendes", 20, "Annual Income"))

                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("gencod", 20, "Code"))
                    End If


                    .Properties.DisplayMember = "gendes"
                    .Properties.ValueMember = "gencod"
                    ' The code column stays bound as ValueMember but is hidden. If a user picks a
                    ' row shown as its gendes text, EditValue becomes that row's gencod.
                    .Properties.Columns("gencod").Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' With ShowDropDown set to Never, typing autocompletes the text without
                    ' opening the popup; the Space key set above opens or closes it.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With
            End If

        Catch ex As Exception

            HandleError(ex, Nothing)

        End Try

    End Sub

    Friend Sub lefhkracompanystatus_HandleCreated(sender As Object, e As EventArgs) Handles lefhkracompanystatus.HandleCreated
        Dim l_str_Sql As String = ""
        Dim errmsg As String = ""
        Try
            ' Unlike the other two handlers, this one keeps any existing data source, so the query
            ' and the column setup run only while the source is still Nothing. If the query
            ' throws, the source stays Nothing and the next handle creation tries again.
            If lefhkracompanystatus.Properties.DataSource Is Nothing Then
                l_str_Sql += "select CompanyStatus_Id, CompanyStatusDesc from Idt_Taldatix_ccm_Lookup_CompanyStatus order by CompanyStatusDesc"
                If CDbl(CCMencrypted) = 1 Then
                    Randomnumber = CStr(Rnd())
                    l_str_Sql &= CRLF & "RND=" & Randomnumber
                    Logger.WriteLog(LogCategory.Trace, "KRAAnnualIncomeLookUpEdit_HandleCreated_Query:" & l_str_Sql)
                    l_str_Sql = CCMService.Common.CommonCryptoEngine.EncryptSql(l_str_Sql, "lefhkraAnnualIncome_HandleCreated")
                End If

                With lefhkracompanystatus

                    .Properties.DataSource = ExecuteQuery_New(l_str_Sql, ConnectionString, DatabaseType, UserDetails(0), errmsg, CCMencrypted).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' No column-count check is made here; the data-source check above is what
                    ' prevents duplicate columns.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CompanyStatus_Id", 20, "Company Status"))

                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CompanyStatusDesc", 40, "Description"))
                    .Properties.DisplayMember = "CompanyStatusDesc"
                    .Properties.ValueMember = "CompanyStatus_Id"
                    .Properties.Columns("CompanyStatus_Id").Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With

            End If
        Catch ex As Exception

            HandleError(ex, Nothing)

        End Try

    End Sub

    Friend Sub lefhkracorraddresscountry_HandleCreated(sender As Object, e As EventArgs) Handles lefhkracorraddresscountry.HandleCreated
        Dim l_str_Sql As String = ""
        Dim errmsg As String = ""
        ' This source is cleared the same way as the annual income list, so the country query runs
        ' on every handle creation.
        lefhkracorraddresscountry.Properties.DataSource = Nothing
        Try
            If lefhkracorraddresscountry.Properties.DataSource Is Nothing Then

                ' Countries are sorted by id rather than by name. The third column,
                ' listcountriescodetext, is fetched but given no lookup column, so it is not shown
                ' in the popup.
                l_str_Sql += "select listcountries_id, listcountriesdesc, listcountriescodetext from  idt_taldatix_ccm_lookup_listcountries order by listcountries_id"

                If CDbl(CCMencrypted) = 1 Then
                    Randomnumber = CStr(Rnd())
                    l_str_Sql &= CRLF & "RND=" & Randomnumber
                    Logger.WriteLog(LogCategory.Trace, "KRAAnnualIncomeLookUpEdit_HandleCreated_Query:" & l_str_Sql)
                    l_str_Sql = CCMService.Common.CommonCryptoEngine.EncryptSql(l_str_Sql, "lefhkraAnnualIncome_HandleCreated")
                End If

                With lefhkracorraddresscountry

                    .Properties.DataSource = ExecuteQuery_New(l_str_Sql, ConnectionString, DatabaseType, UserDetails(0), errmsg, CCMencrypted).DefaultView
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    If .Properties.Columns.Count = 0 Then
                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("listcountries_id", 20, "Counrty Id"))

                        .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("listcountriesdesc", 20, "Country"))
                    End If
                    .Properties.DisplayMember = "listcountriesdesc"
                    .Properties.ValueMember = "listcountries_id"
                    .Properties.Columns("listcountries_id").Visible = False
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' This editor does not set ShowDropDown, so it keeps the control's default
                    ' popup behaviour for autocomplete, unlike the other two.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

                End With
            End If
        Catch ex As Exception

            ' HandleError receives the exception. The editor keeps whatever data source it had
            ' before the failure, which here is Nothing because it was cleared above.
            HandleError(ex, Nothing)

        End Try
    End Sub

End Class
