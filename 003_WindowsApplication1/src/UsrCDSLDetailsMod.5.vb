' Fills five DevExpress lookup editors on this control with code and branch rows fetched through
' CcmOracleCommand.GetDataTable. Each editor is filled from its HandleCreated event, and the
' sub-status editor also refills whenever its own value changes. Every handler follows the same
' path: build a SQL string, optionally tag, log and encrypt it when GlobalCode.gTesting is 1, set
' the returned table's DefaultView as DataSource, then set columns, display and value members. The
' sub-status list depends on the status editor and the product text box already holding values.
' Exceptions are passed to GlobalCode.ShowError.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.XtraEditors

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads enabled code_master rows of category '75' into the customer category lookup.
    ''' </summary>
    Private Sub lecdslcustcategory_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lecdslcustcategory.HandleCreated
        Dim SSQL As String = ""
        Dim nSerial As String = ""
        Try
            With lecdslcustcategory
                ' A handle can be created again for the same control, so an existing DataSource
                ' means the list is loaded and the handler jumps to Ending without querying or
                ' adding columns a second time.
                If Not .Properties.DataSource Is Nothing Then GoTo Ending
                ' Perform a SQL query
                SSQL = SSQL & "select a.code_id, a.code_desc from code_master a "
                ' to_number sorts codes numerically, so '10' follows '9' instead of falling
                ' between '1' and '2' as text ordering would.
                SSQL = SSQL & "where code_ctgry='75' and code_enbl='Y' order by to_number(a.code_id) "

                ' CDbl throws on non-numeric gTesting text, which the Catch reports. Under the
                ' flag, the Rnd() value lands after " ----- ", which Oracle reads as a line
                ' comment, so each request's text differs without changing the result, and it is
                ' also kept in the shared gRandomNo.
                If CDbl(GlobalCode.gTesting) = 1 Then
                    GlobalCode.gRandomNo = CStr(Rnd())
                    SSQL = SSQL & " ----- " & GlobalCode.gRandomNo
                    Logger.WriteLog(LogCategory.Debug, "Encrypt Start " & SSQL)
                    SSQL = CommonCryptoEngine.EncryptSql(SSQL, "<SQL_ENCRYPTION_KEY>")
                End If

                ' The empty nSerial and the first entry of gServerUrls are passed with the session
                ' globals; the same argument set is used by every handler here.
                .Properties.DataSource = _
               CcmOracleCommand.GetDataTable(SSQL, GlobalCode.gUserName, GlobalCode.gSessionId, GlobalCode.gServerUrls(0), nSerial, GlobalCode.gTesting).DefaultView
                Dim colcode_id As Integer, colcode_descr As Integer
                ' Both columns are added, then code_desc is hidden, so the popup lists only codes.
                colcode_id = .Properties.Columns.Add(New Controls.LookUpColumnInfo("code_id", 10, "B.O. Status"))
                colcode_descr = .Properties.Columns.Add(New Controls.LookUpColumnInfo("code_desc", 10, "B.O. Description"))

                .Properties.Columns("code_desc").Visible = False
                ' The editor shows code_id while EditValue holds code_desc: a row ('3', 'X')
                ' displays "3" and yields EditValue "X".
                .Properties.DisplayMember = "code_id"
                .Properties.ValueMember = "code_desc"
                .Properties.ShowPopupShadow = False
                ' AutoComplete completes typed text against the display column.
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
Ending:
            End With
        Catch ex As Exception : GlobalCode.ShowError(ex, Nothing) : End Try

    End Sub

    ''' <summary>
    ''' Each change of the sub-status value reruns its loader, which clears and requeries the list.
    ''' </summary>
    Private Sub lecdslcustsubstatus_EditValueChanged(sender As Object, e As EventArgs) Handles lecdslcustsubstatus.EditValueChanged
        Try
            lecdslcustsubstatus_HandleCreated(sender, e)

        Catch ex As Exception : GlobalCode.ShowError(ex, Nothing) : End Try
    End Sub

    Private Sub lecdslcustsubstatus_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lecdslcustsubstatus.HandleCreated

        Dim SSQL As String = ""
        Dim nSerial As String = ""
        ' Without a selected status (Nothing or blank after Trim) the handler returns and leaves
        ' the current list untouched.
        If lecdslcuststatus.EditValue Is Nothing Then Exit Sub
        If lecdslcuststatus.EditValue.ToString.Trim = "" Then Exit Sub
        ' Clearing here means the DataSource guard below never skips, so every call that passes
        ' the checks requeries.
        lecdslcustsubstatus.Properties.DataSource = Nothing

        Try
            With lecdslcustsubstatus
                ' A blank product exits after the clear, leaving the sub-status list with no rows.
                If ntxtcdslproduct.Text.ToString.Trim = "" Then Exit Sub
                If Not .Properties.DataSource Is Nothing Then GoTo Ending
                ' Perform a SQL query
                SSQL = SSQL & "select a.code_id, a.code_desc "
                SSQL = SSQL & "from code_master a "
                SSQL = SSQL & "where code_ctgry='76' "
                SSQL = SSQL & "and code_enbl='Y' "
                SSQL = SSQL & "order by to_number(a.code_id) "

                If CDbl(GlobalCode.gTesting) = 1 Then
                    GlobalCode.gRandomNo = CStr(Rnd())
                    SSQL = SSQL & " ----- " & GlobalCode.gRandomNo
                    Logger.WriteLog(LogCategory.Debug, "Encrypt Start " & SSQL)
                    SSQL = CommonCryptoEngine.EncryptSql(SSQL, "<SQL_ENCRYPTION_KEY>")
                End If

                .Properties.DataSource = _
               CcmOracleCommand.GetDataTable(SSQL, GlobalCode.gUserName, GlobalCode.gSessionId, GlobalCode.gServerUrls(0), nSerial, GlobalCode.gTesting).DefaultView

                ' This loader runs repeatedly, so columns are added only when none exist;
                ' otherwise each reload would append another pair.
                If .Properties.Columns.Count = 0 Then
                    Dim colcode_id As Integer
                    colcode_id = .Properties.Columns.Add(New Controls.LookUpColumnInfo("code_id", 10, "B.O. Status"))
                    .Properties.Columns.Add(New Controls.LookUpColumnInfo("code_desc", 10, "B.O. Description"))
                End If

                .Properties.Columns("code_desc").Visible = False
                .Properties.DisplayMember = "code_id"
                .Properties.ValueMember = "code_desc"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
Ending:
            End With
        Catch ex As Exception : GlobalCode.ShowError(ex, Nothing) : End Try

    End Sub

    ''' <summary>
    ''' Loads enabled code_master rows of category '112' with the same layout as the category
    ''' lookup.
    ''' </summary>
    Private Sub lecdsldivibankactype_HandleCreated(sender As Object, e As EventArgs) Handles lecdsldivibankactype.HandleCreated
        Dim SSQL As String = "" : Dim nSerial As String = ""
        Try
            With lecdsldivibankactype
                If Not .Properties.DataSource Is Nothing Then GoTo Ending
                ' Perform a SQL query
                SSQL = SSQL & "select a.code_id, a.code_desc "
                SSQL = SSQL & "from code_master a "
                SSQL = SSQL & "where code_ctgry='112' and code_enbl='Y' "
                SSQL = SSQL & "order by to_number(a.code_id) "

                If CDbl(GlobalCode.gTesting) = 1 Then
                    GlobalCode.gRandomNo = CStr(Rnd())
                    SSQL = SSQL & " ----- " & GlobalCode.gRandomNo
                    Logger.WriteLog(LogCategory.Debug, "Encrypt Start " & SSQL)
                    SSQL = CommonCryptoEngine.EncryptSql(SSQL, "<SQL_ENCRYPTION_KEY>")
                End If

                .Properties.DataSource = _
              CcmOracleCommand.GetDataTable(SSQL, GlobalCode.gUserName, GlobalCode.gSessionId, GlobalCode.gServerUrls(0), nSerial, GlobalCode.gTesting).DefaultView
                Dim colcode_idd As Integer, colcode_descr As Integer
                colcode_idd = .Properties.Columns.Add(New Controls.LookUpColumnInfo("code_id", 10, "B.O. Status"))
                colcode_descr = .Properties.Columns.Add(New Controls.LookUpColumnInfo("code_desc", 10, "B.O. Description"))

                .Properties.Columns("code_desc").Visible = False
                .Properties.DisplayMember = "code_id"
                .Properties.ValueMember = "code_desc"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
Ending:
            End With
        Catch ex As Exception : GlobalCode.ShowError(ex, Nothing) : End Try
    End Sub

    ''' <summary>
    ''' Loads enabled branches that have a row in batch_branch_mapping; the query has no ORDER BY,
    ''' so row order is whatever the server returns.
    ''' </summary>
    Private Sub lecdsldpid_HandleCreated(sender As Object, e As EventArgs) Handles lecdsldpid.HandleCreated
        Dim SSQL As String = "" : Dim nSerial As String = ""
        Try
            Dim dt_Branch As DataTable
            With lecdsldpid
                If Not .Properties.DataSource Is Nothing Then GoTo Ending
                ' Perform a SQL query
                SSQL = SSQL & "select a.branch_cd, a.branch_name, a.dp_id from branch_master a, batch_branch_mapping b where a.branch_cd = b.branch_cd and a.branch_enbl='Y' "

                If CDbl(GlobalCode.gTesting) = 1 Then
                    GlobalCode.gRandomNo = CStr(Rnd())
                    SSQL = SSQL & " ----- " & GlobalCode.gRandomNo
                    Logger.WriteLog(LogCategory.Debug, "Encrypt Start " & SSQL)
                    SSQL = CommonCryptoEngine.EncryptSql(SSQL, "<SQL_ENCRYPTION_KEY>")
                End If

                dt_Branch = _
                    CcmOracleCommand.GetDataTable(SSQL, GlobalCode.gUserName, GlobalCode.gSessionId, GlobalCode.gServerUrls(0), nSerial, GlobalCode.gTesting)
                dt_Branch.Dispose()
                ' DataSource is set only for a non-empty result, so an empty table leaves it
                ' Nothing and the next HandleCreated queries again.
                If Not dt_Branch Is Nothing Then If dt_Branch.Rows.Count > 0 Then .Properties.DataSource = dt_Branch.DefaultView
                ' Columns are added once; the hidden dp_id column still serves as the value
                ' member.
                If .Properties.Columns.Count = 0 Then
                    Dim colbranch_cd As Integer, coldp_id As Integer
                    colbranch_cd = .Properties.Columns.Add(New Controls.LookUpColumnInfo("branch_cd", 8, " B.O. ID "))
                    coldp_id = .Properties.Columns.Add(New Controls.LookUpColumnInfo("dp_id", 8, "DP Id"))
                End If
                ' The user sees the branch code while EditValue carries that branch's DP id.
                .Properties.DisplayMember = "branch_cd"
                .Properties.ValueMember = "dp_id"
                .Properties.Columns("dp_id").Visible = False

                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

                ' For users of type "B" not in modify mode, the first returned branch is
                ' preselected; with zero rows, Rows(0) throws and ShowError reports it.
                If GlobalCode.gUserInfo.UserType = "B" Then
                    If Not GlobalCode.gUserInfo.ModifyFlag Then
                        .Text = dt_Branch.Rows(0)("branch_cd").ToString.Trim
                        .EditValue = dt_Branch.Rows(0)("dp_id").ToString
                    End If
                End If
Ending:
            End With
        Catch ex As Exception : GlobalCode.ShowError(ex, Nothing) : End Try
    End Sub

    ''' <summary>
    ''' Loads enabled code_master rows of category '43' into the education lookup, headed
    ''' "Qualification".
    ''' </summary>
    Private Sub lecdsleducation_HandleCreated(sender As Object, e As EventArgs) Handles lecdsleducation.HandleCreated
        Dim SSQL As String = "" : Dim nSerial As String = ""
        Try
            With lecdsleducation
                If Not .Properties.DataSource Is Nothing Then GoTo Ending
                ' Perform a SQL query
                SSQL = SSQL & "select a.code_id, a.code_desc "
                SSQL = SSQL & "from code_master a where code_ctgry='43' "
                SSQL = SSQL & "and code_enbl='Y' order by to_number(a.code_id) "

                If CDbl(GlobalCode.gTesting) = 1 Then
                    GlobalCode.gRandomNo = CStr(Rnd())
                    SSQL = SSQL & " ----- " & GlobalCode.gRandomNo
                    Logger.WriteLog(LogCategory.Debug, "Encrypt Start " & SSQL)
                    SSQL = CommonCryptoEngine.EncryptSql(SSQL, "<SQL_ENCRYPTION_KEY>")
                End If

                .Properties.DataSource = _
               CcmOracleCommand.GetDataTable(SSQL, GlobalCode.gUserName, GlobalCode.gSessionId, GlobalCode.gServerUrls(0), nSerial, GlobalCode.gTesting).DefaultView

                Dim colold_desc As Integer
                ' Unlike the sub-status loader, no column-count check is made here; only the
                ' DataSource guard prevents a second pair of columns.
                .Properties.Columns.Add(New Controls.LookUpColumnInfo("code_id", 10, "Qualification"))
                colold_desc = .Properties.Columns.Add(New Controls.LookUpColumnInfo("code_desc", 10, "Description"))
                .Properties.Columns("code_desc").Visible = False
                ' As in the other code lookups, the code is displayed and the hidden description
                ' becomes EditValue.
                .Properties.DisplayMember = "code_id"
                .Properties.ValueMember = "code_desc"
                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete

Ending:
            End With
        Catch ex As Exception : GlobalCode.ShowError(ex, Nothing) : End Try
    End Sub

End Class
