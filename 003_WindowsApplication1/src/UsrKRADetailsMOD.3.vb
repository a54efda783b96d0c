' Fills four lookup drop-downs on the KRA details control with reference rows the first time each
' editor's window handle is created. Each handler follows the same path. It builds a fixed SELECT,
' and in Debug mode it tags the query with a random ID, logs it and encrypts it. It then passes
' the query with the shared global connection values to LoadSuppData and binds the returned
' table's DefaultView. Option Compare Text makes the gMode = "Debug" tests case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub lefhkraoccupation_HandleCreated(sender As Object, e As EventArgs) Handles lefhkraoccupation.HandleCreated
        Dim query = ""
        Dim compname As String = ""
        Try
            ' HandleCreated can fire again when a handle is recreated, and this Nothing check
            ' stops the list from being queried and its columns added a second time.
            If lefhkraoccupation.Properties.DataSource Is Nothing Then
                query = "SELECT kra_description FROM ldcc_m_kra_occupation order by kra_description"

                ' Only in Debug mode is the query changed. Rnd gives a Single in [0,1), which is
                ' stored in the shared gQueryID and appended on its own line. The plain text is
                ' logged before encryption. Outside Debug the bare SELECT goes straight to
                ' LoadSuppData.
                If gMode = "Debug" Then
                    gQueryID = CStr(Rnd())
                    query &= vbCrLf & "QueryID: " & gQueryID
                    Logger.WriteLog(LogCategory.DEBUG, "INFO: Plain Query - " & query)
                    ' The encrypted text replaces query, so LoadSuppData receives ciphertext in
                    ' Debug mode and plain SQL otherwise. gMode is passed along with it.
                    query = CommonCryptoEngine.EncryptSql(query, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.DEBUG, "INFO: Encrypted Query - " & query)
                End If

                ' Only the first element of the global gPassword array is sent, together with an
                ' empty compname. Binding DefaultView gives the editor a view over the returned
                ' table rather than the table itself.
                lefhkraoccupation.Properties.DataSource = LoadSuppData(query, gDBInstance, gUsername, gPassword(0), compname, gMode).DefaultView
                lefhkraoccupation.Properties.ShowPopupShadow = False
                ' AutoComplete search, opening on a single click and closing with Space, is
                ' repeated identically in all four handlers.
                lefhkraoccupation.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lefhkraoccupation.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                lefhkraoccupation.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)

                Dim lk1 = lefhkraoccupation.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_description", 20, ""))
                Dim lk = lefhkraoccupation.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_description", 20, "Code"))
                ' Display and value members name the same column, so EditValue holds the
                ' description text itself.
                lefhkraoccupation.Properties.DisplayMember = "kra_description"
                lefhkraoccupation.Properties.ValueMember = "kra_description"
                lefhkraoccupation.Properties.Columns.Item("kra_description").Visible = False

                ' HideTextEditor removes free typing, so a value can only come from a row in the
                ' list.
                lefhkraoccupation.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor

            End If
        Catch ex As Exception
            ' The exception is logged and swallowed so the control still loads. If the failure
            ' came before DataSource was set, it stays Nothing and the next HandleCreated retries
            ' the query.
            WritePLog(ex, Nothing)
        End Try
    End Sub

    Private Sub lefhkrapancategory_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapancategory.HandleCreated
        Dim query = ""
        Dim compname As String = ""
        Try
            If lefhkrapancategory.Properties.DataSource Is Nothing Then
                ' The query returns both a code and its remarks. Sorting by remarks sets the row
                ' order in the popup.
                query = "select kra_code,kra_remarks from ldcc_m_kra_attachments_pan_code order by kra_remarks asc"

                If gMode = "Debug" Then
                    gQueryID = CStr(Rnd())
                    query &= vbCrLf & "QueryID: " & gQueryID
                    Logger.WriteLog(LogCategory.DEBUG, "INFO: Plain Query - " & query)
                    query = CommonCryptoEngine.EncryptSql(query, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.DEBUG, "INFO: Encrypted Query - " & query)
                End If

                lefhkrapancategory.Properties.DataSource = LoadSuppData(query, gDBInstance, gUsername, gPassword(0), compname, gMode).DefaultView
                lefhkrapancategory.Properties.ShowPopupShadow = False
                lefhkrapancategory.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lefhkrapancategory.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                lefhkrapancategory.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                lefhkrapancategory.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_remarks", 20, ""))
                Dim lk = lefhkrapancategory.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_code", 20, "Code"))
                ' Here the shown text and the stored value differ. For a row with code A and
                ' remarks B, the box displays A while EditValue becomes B.
                lefhkrapancategory.Properties.DisplayMember = "kra_code"
                lefhkrapancategory.Properties.ValueMember = "kra_remarks"
                ' The remarks column exists only to back ValueMember. Hiding it leaves the Code
                ' column as the only one visible in the popup.
                lefhkrapancategory.Properties.Columns.Item("kra_remarks").Visible = False
                lefhkrapancategory.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            WritePLog(ex, Nothing)
        End Try
    End Sub

    Private Sub lefhkrapancopyattached_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapancopyattached.HandleCreated
        Dim query = ""
        Dim compname As String = ""
        Try
            If lefhkrapancopyattached.Properties.DataSource Is Nothing Then
                ' Rows are ordered by kra_attachments, the one field this editor later displays
                ' and stores.
                query = "select kra_code,kra_attachments from ldcc_m_kra_attachments_pan_copy_attached order by kra_attachments asc"

                If gMode = "Debug" Then
                    gQueryID = CStr(Rnd())
                    query &= vbCrLf & "QueryID: " & gQueryID
                    Logger.WriteLog(LogCategory.DEBUG, "INFO: Plain Query - " & query)
                    query = CommonCryptoEngine.EncryptSql(query, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.DEBUG, "INFO: Encrypted Query - " & query)
                End If

                lefhkrapancopyattached.Properties.DataSource = LoadSuppData(query, gDBInstance, gUsername, gPassword(0), compname, gMode).DefaultView
                lefhkrapancopyattached.Properties.ShowPopupShadow = False
                lefhkrapancopyattached.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lefhkrapancopyattached.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                lefhkrapancopyattached.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)

                ' The popup gets a single column, and that same field serves as both display and
                ' value member.
                Dim lk = lefhkrapancopyattached.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_attachments", 20, ""))
                lefhkrapancopyattached.Properties.DisplayMember = "kra_attachments"
                lefhkrapancopyattached.Properties.ValueMember = "kra_attachments"
                lefhkrapancopyattached.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            WritePLog(ex, Nothing)
        End Try
    End Sub

    Private Sub lefhkrapanexempted_HandleCreated(sender As Object, e As EventArgs) Handles lefhkrapanexempted.HandleCreated
        Dim query = ""
        Dim compname As String = ""
        Try
            If lefhkrapanexempted.Properties.DataSource Is Nothing Then
                ' Rows are ordered by kra_pan_verified, the field this editor shows and returns.
                query = "select kra_code,kra_pan_verified from LDCC_M_KRA_ATTACHMENTS_PAN_EXEMPTED order by kra_pan_verified asc"

                If gMode = "Debug" Then
                    gQueryID = CStr(Rnd())
                    query &= vbCrLf & "QueryID: " & gQueryID
                    Logger.WriteLog(LogCategory.DEBUG, "INFO: Plain Query - " & query)
                    query = CommonCryptoEngine.EncryptSql(query, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.DEBUG, "INFO: Encrypted Query - " & query)
                End If

                lefhkrapanexempted.Properties.DataSource = LoadSuppData(query, gDBInstance, gUsername, gPassword(0), compname, gMode).DefaultView
                lefhkrapanexempted.Properties.ShowPopupShadow = False
                lefhkrapanexempted.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                lefhkrapanexempted.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                lefhkrapanexempted.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                ' Like the attachments list, the popup has a single column, and EditValue is the
                ' kra_pan_verified text itself.
                Dim lk = lefhkrapanexempted.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_pan_verified", 20, ""))
                lefhkrapanexempted.Properties.DisplayMember = "kra_pan_verified"
                lefhkrapanexempted.Properties.ValueMember = "kra_pan_verified"
                lefhkrapanexempted.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            ' On failure only the log records it. The editor may then stay empty until its handle
            ' is created again.
            WritePLog(ex, Nothing)
        End Try
    End Sub

End Class
