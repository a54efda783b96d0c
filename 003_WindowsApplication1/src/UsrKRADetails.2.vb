' Fills five lookup editors on the user control with rows from master tables, each the first time
' the editor's window handle is created. Each handler follows the same path: build a SELECT,
' optionally add a random suffix and encrypt it when Masterversioncontrol is 1, run it through
' clsExecuteQuery.DSGetActionColumnType, and bind the resulting DefaultView. Each handler then
' sets up the columns, display and value members. All handlers share the module-level settings
' ConnectionType, DataProvider, connection(0), Masterversioncontrol and LastMasterupdatedate.
' Option Compare Text makes string comparisons here case-insensitive, so the ConnectionFlag and
' Text checks ignore letter case.
Option Compare Text

Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService


Partial Public Class UsrKRADetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Loads verification-proof codes. The DataSource guard makes this run only while nothing is
    ''' bound, so a re-created handle does not add the two lookup columns a second time.
    ''' </summary>
    Private Sub lefhkracorraddressproof_HandleCreated(sender As Object, e As System.EventArgs) Handles lefhkracorraddressproof.HandleCreated
        Dim str As String = ""
        Dim updatemsg As String = ""
        Try
            If lefhkracorraddressproof.Properties.DataSource Is Nothing Then
                str = str & "SELECT KRA_VERIFI_PROOF_CODE, KRA_VERIFI_PROOF_DESC, '' ID FROM CCM_KRA_VERIFI_PROOF"

                ' Under Option Compare Text, a ConnectionFlag of "y" also counts as "Y" and skips
                ' the filter. Any other value restricts the rows to those with
                ' Update_Required='N'.
                If ConnectionFlag <> "Y" Then
                    str = str & " WHERE  Update_Required='N'"
                End If

                ' In version-control mode, a random Single from Rnd is stored in the shared
                ' LastMasterupdatedate and joined to the SQL after a "~" separator. For example,
                ' the query becomes "SELECT ... FROM CCM_KRA_VERIFI_PROOF~0.7055475". The plain
                ' text is logged before encryption, so the log shows the readable query.
                If Masterversioncontrol = 1 Then
                    LastMasterupdatedate = Rnd()
                    str = str & "~" & LastMasterupdatedate
                    Common.Logger.WriteLog(Common.LogCategory.General, "Table Name:CCM_KRA_VERIFI_PROOF -->" & str)
                    ' EncryptSql replaces the query text, so everything after this line sees only
                    ' the encrypted form. Masterversioncontrol is also passed to the executor,
                    ' which lets it handle the text accordingly.
                    str = Common.CommonCryptoEngine.EncryptSql(str, "CCM_KRA_VERIFI_PROOF")
                End If


                ' The executor returns a table, and its DefaultView is bound. Any exception here
                ' or in the setup below goes to CatchException, which leaves the editor unbound or
                ' partly configured.
                lefhkracorraddressproof.Properties.DataSource = clsExecuteQuery.DSGetActionColumnType(str, ConnectionType, DataProvider, connection(0), updatemsg, Masterversioncontrol).DefaultView
                lefhkracorraddressproof.Properties.ShowPopupShadow = False
                ' HideTextEditor stops typing into the box, so values are chosen from the list.
                ' Space is set as the key that closes the popup.
                lefhkracorraddressproof.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                lefhkracorraddressproof.Properties.SearchMode = SearchMode.AutoComplete
                lefhkracorraddressproof.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                lefhkracorraddressproof.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KRA_VERIFI_PROOF_CODE", 20, "KRAVERIFIPROOFCODE"))
                lefhkracorraddressproof.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KRA_VERIFI_PROOF_DESC", 20, "KRAVERIFIPROOFDESC"))
                lefhkracorraddressproof.Properties.DisplayMember = "KRA_VERIFI_PROOF_DESC"
                lefhkracorraddressproof.Properties.ValueMember = "KRA_VERIFI_PROOF_CODE"
                ' The code column still supplies the value through ValueMember but is hidden from
                ' the popup, so users see only descriptions.
                lefhkracorraddressproof.Properties.Columns.Item("KRA_VERIFI_PROOF_CODE").Visible = False
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one has no DataSource guard and always reloads states. Its
    ''' Friend access lets other code in the assembly call it directly to refresh the list.
    ''' </summary>
    Friend Sub lefhkracorraddressstate_HandleCreated(sender As Object, e As System.EventArgs) Handles lefhkracorraddressstate.HandleCreated
        Dim str As String = ""
        Dim updatemsg As String = ""
        ' Clearing the binding first means a failed query leaves the editor empty rather than
        ' showing stale rows.
        lefhkracorraddressstate.Properties.DataSource = Nothing

        Try

            ' The "~" suffix and the encryption key follow the same pattern as the proof lookup.
            str = "SELECT kra_state_code, kra_state_desc, '' ID  FROM CCM_KRA_STATE"

            If Masterversioncontrol = 1 Then
                LastMasterupdatedate = Rnd()
                str = str & "~" & LastMasterupdatedate
                Common.Logger.WriteLog(Common.LogCategory.General, "Table Name:CCM_KRA_VERIFI_PROOF -->" & str)
                str = Common.CommonCryptoEngine.EncryptSql(str, "CCM_KRA_VERIFI_PROOF")
            End If

            lefhkracorraddressstate.Properties.DataSource = clsExecuteQuery.DSGetActionColumnType(str, ConnectionType, DataProvider, connection(0), updatemsg, Masterversioncontrol).DefaultView
            lefhkracorraddressstate.Properties.ShowPopupShadow = False
            lefhkracorraddressstate.Properties.SearchMode = SearchMode.AutoComplete
            lefhkracorraddressstate.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
            lefhkracorraddressstate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
            ' Columns are cleared before being added because this handler can run more than once.
            ' Without the clear, each run would add another pair of columns.
            lefhkracorraddressstate.Properties.Columns.Clear()
            lefhkracorraddressstate.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_state_code", 20, "KRASTATECODE"))
            lefhkracorraddressstate.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_state_desc", 20, "KRASTATEDESC"))
            lefhkracorraddressstate.Properties.DisplayMember = "kra_state_desc"
            lefhkracorraddressstate.Properties.ValueMember = "kra_state_code"
            lefhkracorraddressstate.Properties.Columns.Item("kra_state_code").Visible = False
            lefhkracorraddressstate.Properties.TextEditStyle = TextEditStyles.HideTextEditor

            ' Fills in a default state only when the editor is still blank and the general-info
            ' control does not mark the client as an institution. The setkrastate call on
            ' objClientMaster, with the field name "KRA_State_Code", supplies that default.
            If lefhkracorraddressstate.Text.Trim = "" And objClientMaster.loUsrGenInfo.chkInstitutionClient.Checked = False Then
                objClientMaster.setkrastate("KRA_State_Code")
            End If

        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads document-submission codes once, behind the same DataSource guard as the proof lookup.
    ''' </summary>
    Private Sub lefhkradocsubmproof_HandleCreated(sender As Object, e As System.EventArgs) Handles lefhkradocsubmproof.HandleCreated
        Dim str As String = ""
        Dim updatemsg As String = ""
        Try
            If lefhkradocsubmproof.Properties.DataSource Is Nothing Then
                str = "SELECT kra_doc_submg_code, kra_doc_submg_desc, '' ID FROM CCM_KRA_DOC_SUBMG"
                If Masterversioncontrol = 1 Then
                    LastMasterupdatedate = Rnd()
                    str = str & "~" & LastMasterupdatedate
                    Common.Logger.WriteLog(Common.LogCategory.General, "Table Name:CCM_KRA_VERIFI_PROOF -->" & str)
                    str = Common.CommonCryptoEngine.EncryptSql(str, "CCM_KRA_VERIFI_PROOF")
                End If
                lefhkradocsubmproof.Properties.DataSource = clsExecuteQuery.DSGetActionColumnType(str, ConnectionType, DataProvider, connection(0), updatemsg, Masterversioncontrol).DefaultView
                lefhkradocsubmproof.Properties.ShowPopupShadow = False
                lefhkradocsubmproof.Properties.SearchMode = SearchMode.AutoComplete
                lefhkradocsubmproof.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                lefhkradocsubmproof.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' The captions reuse the state-lookup caption texts. Only the description column
                ' stays visible after the code column is hidden below.
                lefhkradocsubmproof.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_doc_submg_code", 20, "KRASTATECODE"))
                lefhkradocsubmproof.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_doc_submg_desc", 20, "KRASTATEDESC"))
                lefhkradocsubmproof.Properties.DisplayMember = "kra_doc_submg_desc"
                lefhkradocsubmproof.Properties.ValueMember = "kra_doc_submg_code"
                lefhkradocsubmproof.Properties.Columns.Item("kra_doc_submg_code").Visible = False
                lefhkradocsubmproof.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                ' When nothing is selected, EditValue is set to a single space and the shown text
                ' to "Not Applicable". This gives the editor a non-empty starting value. Because
                ' of Option Compare Text, the empty check is case-insensitive, though that has no
                ' effect on an empty string.
                If lefhkradocsubmproof.Text = "" Then
                    lefhkradocsubmproof.EditValue = " "
                    lefhkradocsubmproof.Text = "Not Applicable"
                End If


            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Loads IPV flag values once, behind the DataSource guard. The query reads both a code and a
    ''' description column.
    ''' </summary>
    Private Sub lefhkraipvflag_HandleCreated(sender As Object, e As System.EventArgs) Handles lefhkraipvflag.HandleCreated
        Dim str As String = ""
        Dim updatemsg As String = ""
        Try
            If lefhkraipvflag.Properties.DataSource Is Nothing Then
                str = "SELECT kra_ipv_flag_code, kra_ipv_flag_desc, '' ID FROM CCM_KRA_IPV_FLAG"
                If Masterversioncontrol = 1 Then
                    LastMasterupdatedate = Rnd()
                    str = str & "~" & LastMasterupdatedate
                    Common.Logger.WriteLog(Common.LogCategory.General, "Table Name:CCM_KRA_VERIFI_PROOF -->" & str)
                    str = Common.CommonCryptoEngine.EncryptSql(str, "CCM_KRA_VERIFI_PROOF")
                End If
                lefhkraipvflag.Properties.DataSource = clsExecuteQuery.DSGetActionColumnType(str, ConnectionType, DataProvider, connection(0), updatemsg, Masterversioncontrol).DefaultView
                lefhkraipvflag.Properties.ShowPopupShadow = False
                lefhkraipvflag.Properties.SearchMode = SearchMode.AutoComplete
                lefhkraipvflag.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                lefhkraipvflag.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Only the description column is added, so the popup shows a single column and the
                ' code field is never displayed.
                lefhkraipvflag.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("kra_ipv_flag_desc", 20, "KRASTATECODE"))
                lefhkraipvflag.Properties.DisplayMember = "kra_ipv_flag_desc"
                ' ValueMember is the description column, not the code column. EditValue therefore
                ' holds the description text, so any code reading this editor's value gets, for
                ' example, the description string rather than a flag code.
                lefhkraipvflag.Properties.ValueMember = "kra_ipv_flag_desc"
                lefhkraipvflag.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            CatchException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Loads marital-status codes once, behind the DataSource guard. It binds them like the proof
    ''' lookup: code as the value, description as the display.
    ''' </summary>
    Private Sub lefhkraMaritalstatus_HandleCreated(sender As Object, e As System.EventArgs) Handles lefhkraMaritalstatus.HandleCreated
        Dim str As String = ""
        Dim updatemsg As String = ""
        Try
            If lefhkraMaritalstatus.Properties.DataSource Is Nothing Then
                str = "SELECT KRA_MARITAL_STS_CODE, KRA_MARITAL_STS_DESC, '' ID FROM CCM_KRA_MARITAL_STATUS"
                If Masterversioncontrol = 1 Then
                    LastMasterupdatedate = Rnd()
                    str = str & "~" & LastMasterupdatedate
                    Common.Logger.WriteLog(Common.LogCategory.General, "Table Name:CCM_KRA_VERIFI_PROOF -->" & str)
                    str = Common.CommonCryptoEngine.EncryptSql(str, "CCM_KRA_VERIFI_PROOF")
                End If
                lefhkraMaritalstatus.Properties.DataSource = clsExecuteQuery.DSGetActionColumnType(str, ConnectionType, DataProvider, connection(0), updatemsg, Masterversioncontrol).DefaultView
                lefhkraMaritalstatus.Properties.ShowPopupShadow = False
                lefhkraMaritalstatus.Properties.SearchMode = SearchMode.AutoComplete
                lefhkraMaritalstatus.Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.SingleClick
                lefhkraMaritalstatus.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' The state-lookup captions are reused here as well. The code column is hidden
                ' below, leaving only the description visible.
                lefhkraMaritalstatus.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KRA_MARITAL_STS_CODE", 20, "KRASTATECODE"))
                lefhkraMaritalstatus.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KRA_MARITAL_STS_DESC", 20, "KRASTATEDESC"))
                lefhkraMaritalstatus.Properties.DisplayMember = "KRA_MARITAL_STS_DESC"
                lefhkraMaritalstatus.Properties.ValueMember = "KRA_MARITAL_STS_CODE"
                lefhkraMaritalstatus.Properties.Columns.Item("KRA_MARITAL_STS_CODE").Visible = False
                lefhkraMaritalstatus.Properties.TextEditStyle = TextEditStyles.HideTextEditor
            End If
        Catch ex As Exception
            ' Errors are passed to CatchException with no extra context object, so a failed load
            ' leaves this editor without a data source. The next HandleCreated will try the load
            ' again because the guard still sees Nothing.
            CatchException(ex, Nothing)
        End Try
    End Sub
End Class
