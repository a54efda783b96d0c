' Fills five lookup editors on this user control from database queries whenever each editor's
' window handle is created. Every handler follows the same path: take query text from
' CKT.EnDeCrypt.GetSQL by number, optionally tag it with a random request id and encrypt it when
' gMode matches a set value, run it through CKT.LookUpBLL.GetSqlDs, bind the result's DefaultView,
' then set up columns and keyboard behavior. The handlers share gReq_id, which each one
' overwrites, and all pass gDBCfg, gUsername and fis096(0) to the query call. Option Compare Text
' makes the gMode and empty-text string comparisons below case-insensitive.
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Unlike the other handlers, this one is Friend, so code elsewhere in the assembly can call it
    ''' directly. It also reloads on every handle creation instead of only when no data source is
    ''' bound yet.
    ''' </summary>
    Friend Sub lefhkracorraddressstate_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkracorraddressstate.HandleCreated
        Dim strsql As String = ""
        Dim err As String = ""

        ' The old binding is cleared before the Try, so a query failure leaves the editor empty
        ' rather than showing stale rows.
        lefhkracorraddressstate.Properties.DataSource = Nothing

        Try

            strsql = CKT.EnDeCrypt.GetSQL(1469171)
            ' Only in the matching mode is the query tagged, logged and encrypted; in any other
            ' mode the plain text goes straight to GetSqlDs.
            If gMode = CKT.EnDeCrypt.GetSQL(38015) Then
                ' Rnd() returns a Single in [0, 1), so the id is its string form. It is written to
                ' the shared gReq_id, and the next handler that runs replaces it.
                gReq_id = CStr(Rnd())
                strsql += CKT.EnDeCrypt.GetSQL(38018) & gReq_id
                ' The query is logged before and after encryption, so the log holds both the plain
                ' and the encrypted form.
                Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38023) & strsql)
                strsql = CommonCryptoEngine.EncryptSql(strsql, CKT.EnDeCrypt.GetSQL(38056))
                Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38089) & strsql)
            End If
            With Me.lefhkracorraddressstate
                ' The err string is passed in with gMode so GetSqlDs can tell how to treat the
                ' query. Whatever is returned must expose DefaultView, or binding throws and
                ' control jumps to the Catch.
                .Properties.DataSource = CKT.LookUpBLL.GetSqlDs(strsql, gDBCfg, gUsername, fis096(0), err, gMode).DefaultView

                .Properties.ShowPopupShadow = False
                .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                ' With ShowDropDown set to Never, typing does not open the popup. CloseUpKey makes
                ' Space the key that opens and closes it, while AutoComplete search completes the
                ' typed text against the display column.
                .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                ' Columns are cleared first because this handler can run more than once, and each
                ' run would otherwise add a second copy of both columns.
                .Properties.Columns.Clear()
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CKT.EnDeCrypt.GetSQL(1445276), 20, CKT.EnDeCrypt.GetSQL(34742)))
                ' LookUpColumnInfo takes the field name, a width of 20 and a caption. The first
                ' column becomes the value column and the second the display column.
                Dim c As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CKT.EnDeCrypt.GetSQL(1469379), 20, CKT.EnDeCrypt.GetSQL(1244141)))
                .Properties.DisplayMember = CKT.EnDeCrypt.GetSQL(1469379)
                .Properties.ValueMember = CKT.EnDeCrypt.GetSQL(1445276)
                ' The value column stays in the collection so ValueMember can resolve it, but it
                ' is hidden so users only see the display text.
                .Properties.Columns(CKT.EnDeCrypt.GetSQL(1445276)).Visible = False
                ' HideTextEditor leaves no editable text box, so the value can come only from a
                ' row of the bound list.
                .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
            End With

            ' This runs after binding because Text reflects the bound value. A blank state, after
            ' trimming, pushes a default state through gclsKYCDetails.setkrastate, but only when
            ' the institution-client box on loUsrGenInfo is unchecked.
            If lefhkracorraddressstate.Text.Trim = "" And Not gclsKYCDetails.loUsrGenInfo.chkInstitutionClient.Checked Then
                gclsKYCDetails.setkrastate(CKT.EnDeCrypt.GetSQL(1373611))
            End If

        Catch ex As Exception

            ' Any failure in the query, binding or column setup is logged here and then swallowed,
            ' so the editor can be left partly configured.
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub lefhkradocsubmproof_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkradocsubmproof.HandleCreated
        Dim strsql As String = ""
        Dim err As String = ""
        Try
            ' The guard makes loading happen once. If the handle is created again, the existing
            ' binding and columns are kept and nothing is added twice.
            If lefhkradocsubmproof.Properties.DataSource Is Nothing Then
                strsql = CKT.EnDeCrypt.GetSQL(1247233)
                If gMode = CKT.EnDeCrypt.GetSQL(38015) Then
                    gReq_id = CStr(Rnd())
                    strsql += CKT.EnDeCrypt.GetSQL(38018) & gReq_id
                    Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38023) & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, CKT.EnDeCrypt.GetSQL(38056))
                    Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38089) & strsql)
                End If
                With Me.lefhkradocsubmproof
                    .Properties.DataSource = CKT.LookUpBLL.GetSqlDs(strsql, gDBCfg, gUsername, fis096(0), err, gMode).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    ' The column indexes returned in a and b are not used later; the columns are
                    ' found again by field name.
                    Dim a As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CKT.EnDeCrypt.GetSQL(1245020), 20, CKT.EnDeCrypt.GetSQL(34742)))
                    Dim b As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CKT.EnDeCrypt.GetSQL(1244983), 20, CKT.EnDeCrypt.GetSQL(1244141)))
                    .Properties.DisplayMember = CKT.EnDeCrypt.GetSQL(1244983)
                    .Properties.ValueMember = CKT.EnDeCrypt.GetSQL(1245020)
                    .Properties.Columns(CKT.EnDeCrypt.GetSQL(1245020)).Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
                ' Unlike the state editor, this check does not trim, so whitespace-only text
                ' counts as filled and keeps its value.
                If lefhkradocsubmproof.Text = "" Then
                    ' EditValue is set first to select the default row, and Text is then set to
                    ' its own GetSQL value.
                    lefhkradocsubmproof.EditValue = CKT.EnDeCrypt.GetSQL(70285)
                    lefhkradocsubmproof.Text = CKT.EnDeCrypt.GetSQL(1469400)
                End If
            End If
        Catch ex As Exception

            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This editor uses a single column as both display and value, so no column is hidden.
    ''' </summary>
    Private Sub lefhkraipvflag_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkraipvflag.HandleCreated
        Dim strsql As String = ""
        Dim err As String = ""
        Try
            ' Guarded like the other editors, so a second handle creation skips both the query and
            ' the column setup.
            If lefhkraipvflag.Properties.DataSource Is Nothing Then
                strsql = CKT.EnDeCrypt.GetSQL(1469505)
                If gMode = CKT.EnDeCrypt.GetSQL(38015) Then
                    gReq_id = CStr(Rnd())
                    strsql += CKT.EnDeCrypt.GetSQL(38018) & gReq_id
                    Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38023) & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, CKT.EnDeCrypt.GetSQL(38056))
                    Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38089) & strsql)
                End If
                With Me.lefhkraipvflag
                    .Properties.DataSource = CKT.LookUpBLL.GetSqlDs(strsql, gDBCfg, gUsername, fis096(0), err, gMode).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim a As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CKT.EnDeCrypt.GetSQL(1469775), 20, CKT.EnDeCrypt.GetSQL(34742)))
                    .Properties.DisplayMember = CKT.EnDeCrypt.GetSQL(1469775)
                    ' Display and value point at the same field, so EditValue holds the shown text
                    ' itself rather than a separate code.
                    .Properties.ValueMember = CKT.EnDeCrypt.GetSQL(1469775)
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception

            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This follows the same two-column pattern as the document-proof editor, with a hidden value
    ''' column, but sets no default when the text is empty.
    ''' </summary>
    Private Sub lefhkraMaritalstatus_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkraMaritalstatus.HandleCreated
        Dim strsql As String = ""
        Dim err As String = ""

        Try
            ' Loading happens only while no data source is bound, so the query runs once per
            ' control instance unless the binding is cleared elsewhere.
            If lefhkraMaritalstatus.Properties.DataSource Is Nothing Then
                strsql = CKT.EnDeCrypt.GetSQL(1247503)
                If gMode = CKT.EnDeCrypt.GetSQL(38015) Then
                    gReq_id = CStr(Rnd())
                    strsql += CKT.EnDeCrypt.GetSQL(38018) & gReq_id
                    Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38023) & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, CKT.EnDeCrypt.GetSQL(38056))
                    Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38089) & strsql)
                End If
                With Me.lefhkraMaritalstatus
                    .Properties.DataSource = CKT.LookUpBLL.GetSqlDs(strsql, gDBCfg, gUsername, fis096(0), err, gMode).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim a As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CKT.EnDeCrypt.GetSQL(1245282), 20, CKT.EnDeCrypt.GetSQL(34742)))
                    Dim b As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CKT.EnDeCrypt.GetSQL(1245245), 20, CKT.EnDeCrypt.GetSQL(1244141)))
                    .Properties.DisplayMember = CKT.EnDeCrypt.GetSQL(1245245)
                    .Properties.ValueMember = CKT.EnDeCrypt.GetSQL(1245282)
                    .Properties.Columns(CKT.EnDeCrypt.GetSQL(1245282)).Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception

            LogError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This handler has two columns like the marital-status editor, with the code column hidden and
    ''' the name column shown. No default is applied.
    ''' </summary>
    Private Sub lefhkranationality_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lefhkranationality.HandleCreated
        Dim strsql As String = ""
        Dim err As String = ""
        Try
            If lefhkranationality.Properties.DataSource Is Nothing Then
                strsql = CKT.EnDeCrypt.GetSQL(1246090)
                If gMode = CKT.EnDeCrypt.GetSQL(38015) Then
                    gReq_id = CStr(Rnd())
                    strsql += CKT.EnDeCrypt.GetSQL(38018) & gReq_id
                    Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38023) & strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, CKT.EnDeCrypt.GetSQL(38056))
                    Logger.WriteLog(, CKT.EnDeCrypt.GetSQL(38089) & strsql)
                End If
                With Me.lefhkranationality
                    .Properties.DataSource = CKT.LookUpBLL.GetSqlDs(strsql, gDBCfg, gUsername, fis096(0), err, gMode).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                    Dim a As Int32 = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CKT.EnDeCrypt.GetSQL(1246373), 20, CKT.EnDeCrypt.GetSQL(34742)))
                    ' The index returned here is discarded, which has no effect because the
                    ' hidden-column step below looks the code column up by name.
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo(CKT.EnDeCrypt.GetSQL(1246340), 20, CKT.EnDeCrypt.GetSQL(1244141)))
                    .Properties.DisplayMember = CKT.EnDeCrypt.GetSQL(1246340)
                    .Properties.ValueMember = CKT.EnDeCrypt.GetSQL(1246373)
                    .Properties.Columns(CKT.EnDeCrypt.GetSQL(1246373)).Visible = False
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                End With
            End If
        Catch ex As Exception

            LogError(ex, Nothing)
        End Try
    End Sub

End Class
