' Option Compare Text makes every string comparison in this file case-insensitive, so the Tag test
' for "UTT" also matches "utt". The control fills three lookup editors once, when each gets a
' window handle, from queries that begin with a blank row. Two F2 handlers open frmCommonSearch
' and copy fields of the chosen row into the sender. A checkbox enables or disables five
' third-party fields, and a shared key filter drops characters that fail validation. These
' handlers do nothing while pubMainForm.pubrecid is empty, and when pubDBCon is 1 every query is
' suffixed, logged and encrypted before fnGetDataset runs it.
Option Compare Text

Imports CCMService.Common
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports WindowsApplication1.clsEncrypt
Imports WindowsApplication1.clsRuntime
Imports WindowsApplication1.clsValidate

Partial Public Class UsrDalveZoDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    Friend Sub leRgTradingType_Init(sender As Object, e As EventArgs) Handles leRgTradingType.HandleCreated
        Dim lsSql As String = ""
        Dim lsErrMsg As String = ""
        Try
            With leRgTradingType
                ' A handle can be created more than once, so this check stops the columns from
                ' being added again. If fnGetDataset fails, the data source stays Nothing and the
                ' next handle creation tries again.
                If .Properties.DataSource Is Nothing Then
                    ' The blank row from dual gets dumslno 0, so it sorts ahead of every real
                    ' trade type, which gets 1. The list then runs by code after it. UNION also
                    ' drops duplicate rows.
                    lsSql &= "Select '' trtradetype, '' trtradetypedesc, 0 dumslno From dual" & _
                            " UNION " & _
                            " SELECT trtradetype, trtradetypedesc, 1 dumslno From S_CI_TRADE_TYPE " & _
                            " ORDER BY dumslno, trtradetype"
                    ' When pubDBCon is 1, a random number is appended after a dash. The plain SQL
                    ' is logged before it is encrypted, and pubDBCon is passed to fnGetDataset
                    ' too.
                    If pubDBCon = 1 Then
                        pubRandomValue = Rnd()
                        lsSql = lsSql & "-" & pubRandomValue
                        Logger.WriteLog(LogCategory.Info, "Tran SQL: " & lsSql)
                        lsSql = CommonCryptoEngine.EncryptSql(lsSql, "YOUR_SQL_ENCRYPTION_KEY")
                    End If
                    .Properties.DataSource = fnGetDataset(lsSql, pubConstr, pubSystemParam, pubDefaultLocationCode(0), lsErrMsg, pubDBCon).DefaultView
                    .Properties.ShowPopupShadow = False
                    ' AutoComplete fills the text from matching list items as the user types.
                    ' ShowDropDown.Never stops typing from opening the popup, and Space closes it.
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("trtradetypedesc", 8, "trtradetypedesc"))
                    Dim ln_colid = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("trtradetype", 8, "trtradetype"))
                    ' The editor shows the trade type code but its EditValue is the description.
                    ' Column 0 holds the description and is hidden, so the popup lists codes only.
                    .Properties.DisplayMember = "trtradetype"
                    .Properties.ValueMember = "trtradetypedesc"
                    .Properties.Columns(0).Visible = False
                End If

            End With
        Catch ex As Exception
            ' An exception here is only logged, so the control stays usable without its list.
            WriteToErrorLogFile(ex, Nothing)
        End Try
    End Sub

    Private Sub leRgTariffPlan_Init(sender As Object, e As EventArgs) Handles leRgTariffPlan.HandleCreated
        Dim lsSql As String = ""
        Dim lsErrMsg As String = ""
        Try
            With leRgTariffPlan
                If .Properties.DataSource Is Nothing Then
                    ' This query has no sort column, unlike the other two lookups. ORDER By 1
                    ' sorts on tariff_plan_code, so where the blank row lands depends on how the
                    ' database orders the empty code.
                    lsSql &= "SELECT '' As tariff_plan_code, '' As tariff_name From dual" & _
                            " UNION " & _
                            " SELECT t.tariff_plan_code, t.tariff_name From S_TV_TARIFF_PLAN t ORDER By 1"
                    If pubDBCon = 1 Then
                        pubRandomValue = Rnd()
                        lsSql = lsSql & "-" & pubRandomValue
                        Logger.WriteLog(LogCategory.Info, "Tran SQL: " & lsSql)
                        lsSql = CommonCryptoEngine.EncryptSql(lsSql, "YOUR_SQL_ENCRYPTION_KEY")
                    End If
                    .Properties.DataSource = fnGetDataset(lsSql, pubConstr, pubSystemParam, pubDefaultLocationCode(0), lsErrMsg, pubDBCon).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    Dim lnee_colid = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tariff_plan_code", 8, "tariff_plan_code"))
                    Dim ln_colid = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("tariff_name", 8, "tariff_name"))
                    ' Here the name is shown and the code is the EditValue. Column 0 is the code
                    ' and is hidden.
                    .Properties.DisplayMember = "tariff_name"
                    .Properties.ValueMember = "tariff_plan_code"
                    .Properties.Columns(0).Visible = False
                End If

            End With
        Catch ex As Exception
            WriteToErrorLogFile(ex, Nothing)
        End Try
    End Sub

    Private Sub cTxtRgServiceBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtRgServiceBranch.KeyDown
        Try
            ' An empty pubrecid means there is no current record, so the F2 search is ignored.
            If pubMainForm.pubrecid = "" Then
                Exit Sub
            Else
                If e.KeyCode = Keys.F2 Then
                    Using loServiceForm As New frmCommonSearch
                    Dim lstSpltArrData() As String
                    Dim lsServiceSql As String = ""
                    lsServiceSql = "SELECT sbu.branch_code Branch_Code,sbu.branch_description Branch_Name from s_branch_unit sbu Where sbu.branch_level = '0' And sbu.stop_billing_ind <> 'Y'"
                    ' Both filters take values from the LD details control, with single quotes
                    ' doubled. Nvl falls back to the column's own value when the given value is
                    ' null, so that condition then matches every row.
                    lsServiceSql = lsServiceSql + " And sbu.brand_code = Nvl(" & Global.Microsoft.VisualBasic.ChrW(39) & pubMainForm.loUsrLDDetails.ctxtldbranchcode.Text.Trim().Replace("'", "''") & Global.Microsoft.VisualBasic.ChrW(39) & ",sbu.brand_code)"
                    lsServiceSql &= " And sbu.firm_code = Nvl(" & Global.Microsoft.VisualBasic.ChrW(39) & Convert.ToString(pubMainForm.loUsrLDDetails.leldfirmname.EditValue).Replace("'", "''") & Global.Microsoft.VisualBasic.ChrW(39) & ",sbu.firm_code)"
                    If pubDBCon = 1 Then
                        pubRandomValue = Rnd()
                        lsServiceSql = lsServiceSql & "-" & pubRandomValue
                        Logger.WriteLog(LogCategory.Info, "Tran SQL: " & lsServiceSql)
                        lsServiceSql = CommonCryptoEngine.EncryptSql(lsServiceSql, "YOUR_SQL_ENCRYPTION_KEY")
                    End If
                    With loServiceForm
                        ' pubformaction is cleared so the search form does not run in
                        ' dealer-search mode.
                        pubformaction = ""
                        .pcSearchFormCap = "Branch Code Search"
                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "Branch_Code,Branch_Name"
                        .SearchSQL = lsServiceSql
                        .ctxtSreachText.Text.ToUpper()
                        .OrderBy = "Branch_Code"
                        Dim lsResult As DialogResult = .ShowDialog()
                        ' An empty ResultList leaves the sender's text unchanged. Exit Sub inside
                        ' Using still disposes the form.
                        If .ResultList.Trim() = "" Then
                            Exit Sub
                        End If
                    End With
                    ' The return string is split on DeliValue, and its first field, the branch
                    ' code, goes into the sender.
                    lstSpltArrData = Split(loServiceForm.pcSearchRetString, DeliValue)
                    sender.Text = lstSpltArrData(0)
                    End Using
                End If
            End If
        Catch ex As Exception
            WriteToErrorLogFile(ex, Nothing)
        End Try
    End Sub

    Private Sub leRgODINProduct_Init(sender As Object, e As EventArgs) Handles leRgODINProduct.HandleCreated
        Dim lsSql As String = ""
        Dim lsErrMsg As String = ""
        Try
            With leRgODINProduct
                If .Properties.DataSource Is Nothing Then
                    lsSql &= "SELECT '' scaddprod, '' scaddproddesc, 0 dumslno From dual" & _
                           " UNION " & _
                           " SELECT t.scaddprod, t.scaddproddesc, 1 dumslno From S_SO_ADD_PROD t ORDER By dumslno, scaddprod"
                    If pubDBCon = 1 Then
                        pubRandomValue = Rnd()
                        lsSql = lsSql & "-" & pubRandomValue
                        Logger.WriteLog(LogCategory.Info, "Tran SQL: " & lsSql)
                        lsSql = CommonCryptoEngine.EncryptSql(lsSql, "YOUR_SQL_ENCRYPTION_KEY")
                    End If
                    .Properties.DataSource = fnGetDataset(lsSql, pubConstr, pubSystemParam, pubDefaultLocationCode(0), lsErrMsg, pubDBCon).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)
                    ' Only the description column exists, and it is both display and value. The
                    ' EditValue is therefore the description text, or an empty string for the
                    ' blank row.
                    Dim ln_colid = .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("scaddproddesc", 8, "ODIN Product"))
                    .Properties.DisplayMember = "scaddproddesc"
                    .Properties.ValueMember = "scaddproddesc"
                End If
            End With
        Catch ex As Exception
            WriteToErrorLogFile(ex, Nothing)
        End Try
    End Sub

    Private Sub chkrgThirdPartyAuth_CheckFlag(sender As Object, e As EventArgs) Handles chkrgThirdPartyAuth.CheckedChanged

        Try
            ' With no current record the fields are not touched and keep whatever enabled state
            ' they had.
            If pubMainForm.pubrecid = "" Then
                Exit Sub
            Else
                ' Checked enables all five third-party fields and unchecked disables them, so they
                ' always change together.
                If chkrgThirdPartyAuth.Checked Then
                    ctxtRgThirdPartyMobile.Enabled = True
                    ctxtRgThirdPartyName.Enabled = True
                    ctxtRgThirdPartyPhone.Enabled = True
                    ctxtThirdPartyRelation.Enabled = True
                    ctxtRgThirdPartyPan.Enabled = True
                Else
                    ctxtRgThirdPartyMobile.Enabled = False
                    ctxtRgThirdPartyName.Enabled = False
                    ctxtRgThirdPartyPhone.Enabled = False
                    ctxtThirdPartyRelation.Enabled = False
                    ctxtRgThirdPartyPan.Enabled = False
                End If
            End If
        Catch ex As Exception
            WriteToErrorLogFile(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' Phone, fax and POA stamp share this filter. The sender's Name is passed so that
    ''' CustomValidationRule can choose the rule for that field.
    ''' </summary>
    Private Sub cTxtRgPhoneNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles cTxtRgPhoneNo.KeyPress, cTxtRgFaxNo.KeyPress, nTxtRgPoaStamp.KeyPress
        Try
            Dim lobjValidRule As New CustomValidationRule
            Dim llvalid_rule As Boolean = lobjValidRule.Validate(sender, e.KeyChar, sender.Name.ToString() & "", "", False)
            If llvalid_rule = False Then
                ' Setting KeyChar to ChrW(0) swallows the keystroke, so the character is never
                ' entered.
                e.KeyChar = ChrW(0)
            End If
        Catch ex As Exception
            WriteToErrorLogFile(ex, Nothing)
        End Try
    End Sub

    Private Sub cTxtRgDealercode2_KeyDown(sender As Object, e As KeyEventArgs) Handles cTxtRgDealercode2.KeyDown
        Try
            If pubMainForm.pubrecid = "" Then
                Exit Sub
            Else
                If e.KeyCode = Keys.F2 Then
                    Using loSearchForm As New frmCommonSearch
                    ' If no firm is selected, EditValue is Nothing and ToString throws. The catch
                    ' below logs it, and no dialog opens.
                    pubLDFirmName = pubMainForm.loUsrLDDetails.leldfirmname.EditValue.ToString
                    pubLDBranchCode = UCase(pubMainForm.loUsrLDDetails.ctxtldbranchcode.Text)
                    ' pubformaction is "DEALERSERCH" only while the dialog is open and is
                    ' cleared once it closes. It is set just before ShowDialog so it is in
                    ' place when the search form runs.
                    pubformaction = "DEALERSERCH"
                    Dim lsResult As DialogResult = loSearchForm.ShowDialog(Me)
                    pubformaction = ""
                    If loSearchForm.pcSearchRetString <> "" Then
                        Dim lstSpltArrData() As String
                        lstSpltArrData = Split(loSearchForm.pcSearchRetString, DeliValue)
                        ' The second field of the returned string goes into the sender as the
                        ' dealer code. Only a sender tagged "UTT" also gets the first field copied
                        ' into the LD dealer name box.
                        sender.Text = lstSpltArrData(1).ToString
                        If sender.Tag = "UTT" Then
                            pubMainForm.loUsrLDDetails.ctxtlddealername.Text = lstSpltArrData(0).ToString
                        End If
                    End If
                    End Using
                End If
            End If
        Catch ex As Exception
            WriteToErrorLogFile(ex, Nothing)
        End Try

    End Sub

End Class
