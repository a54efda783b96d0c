' Loads the form's grid after two setup lookups and decides which single column, if any, the user
' may edit. Each lookup builds SQL text from language resources, encrypts it on the redemption
' screen, runs it through GetFromDB and checks the status prefix of strError. The results go into
' globals: ReportParamReportCode, then Gbl_SelectedReportCode. The second must be set before the
' column branch below, which reads it. Option Compare Text makes every = and <> string comparison
' in this file case-insensitive, including the screen and report-code tests.
Option Compare Text

Imports DevExpress.Spreadsheet
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
Imports CCMService.Common
Imports CCMService.Common.CommonCryptoEngine
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.RichEdit.Commands
Imports DevExpress.XtraRichEdit.Utils
Imports DevExpress.XtraRichEdit.Model
Imports LmResources.WriteLanguageResourcesFiles
Imports DevExpress.Accessibility

Partial Public Class FrmBrokRedemConf
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            GC.Collect()

            ' The Generate button starts hidden, and nothing in this method makes it visible
            ' again.
            cmdGenerate.Visible = False

            Dim strSQL As String = String.Empty
            Dim dtbTemp As New DataTable
            Dim strError As String = String.Empty

            strSQL = JobLanguages.Instance.GetLanguageResourcesByID("LB3666579")

            ' Only the redemption screen wraps the query. A Rnd value is turned into text, kept in
            ' ReportParamMenuItemId and appended after " AND ". The whole string is then passed
            ' through EncryptSql with the fixed key name and logged both before and after
            ' encryption.
            If Gbl_GlobalScreen = LmResources.Language_Name.PortfolioRedemptInstruction Then
                Gbl_ReportParameter.ReportParamMenuItemId = CStr(Rnd())
                strSQL += " AND " & Gbl_ReportParameter.ReportParamMenuItemId
                Logger.WriteLog(LogCategory.Information, "Redempt Encryption Count -- " & strSQL)
                strSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(strSQL, "PORTREDEMPTINSTRUCTLOAD")

                Logger.WriteLog(LogCategory.Information, "Redempt Encryption Count -- " & strSQL)

            End If
            ' The status check below reads strError after this call, so GetFromDB is expected to
            ' fill it.
            dtbTemp = GetFromDB(strSQL, Gbl_ReportParameter.ReportParamUserID, Gbl_ReportParameter.ReportParamFileName, Gbl_ReportParameter.ReportParamServicePack(0), strError, Gbl_GlobalScreen)

            ' The first two characters of strError are a status code compared with
            ' LmResources.MessageType, and the text from index 2 onward is the message. A string
            ' shorter than two characters makes Substring throw, and the Catch handles it.
            If strError.Substring(0, 2) <> LmResources.MessageType Then
                Dim dlgResult As DialogResult = XtraMessageBox.Show(strError.Substring(2), Me.Text)
                ' Leaving here skips every later step, so the grid stays unbound.
                Exit Sub
            End If

            ' Only the first row is read, so an empty result throws into the Catch. CInt also
            ' throws if the value is not numeric.
            Gbl_ReportParameter.ReportParamReportCode = CInt(dtbTemp.Rows(0)(LmResources.Languages.ReportCode))

            dtbTemp = New DataTable
            ' The user ID is trimmed, uppercased and has single quotes doubled before being placed
            ' between the two resource fragments. For example, " ab'c" becomes "AB''C", so it
            ' stays inside one SQL string literal.
            strSQL = JobLanguages.Instance.GetLanguageResourcesByID("LB3666764") & Gbl_ReportParameter.ReportParamUserID.Trim().ToUpper().Replace("'", "''") & JobLanguages.Instance.GetLanguageResourcesByID("LB4414")
            ' This uses the same encryption step as the first query. It overwrites
            ' ReportParamMenuItemId with a new Rnd value.
            If Gbl_GlobalScreen = LmResources.Language_Name.PortfolioRedemptInstruction Then

                Gbl_ReportParameter.ReportParamMenuItemId = CStr(Rnd())
                strSQL += " AND " & Gbl_ReportParameter.ReportParamMenuItemId
                Logger.WriteLog(LogCategory.Information, "Redempt Encryption Count -- " & strSQL)
                strSQL = CCMService.Common.CommonCryptoEngine.EncryptSql(strSQL, "PORTREDEMPTINSTRUCTLOAD")

                Logger.WriteLog(LogCategory.Information, "Redempt Encryption Count -- " & strSQL)

            End If
            dtbTemp = GetFromDB(strSQL, Gbl_ReportParameter.ReportParamUserID, Gbl_ReportParameter.ReportParamFileName, Gbl_ReportParameter.ReportParamServicePack(0), strError, Gbl_GlobalScreen)

            If strError.Substring(0, 2) <> LmResources.MessageType Then
                XtraMessageBox.Show(strError.Substring(2), Me.Text)
                Exit Sub
            End If
            ' This code picks the editable column in the branch further down. It must be set
            ' before that branch runs.
            Gbl_SelectedReportCode = CStr(dtbTemp.Rows(0)(LmResources.Languages.GlobalCode22))

            dtbTemp = GetGridData()

            ' The column setup below looks columns up by field name, so it relies on GetGridData
            ' returning a table with each of these field names.
            grConMain.DataSource = dtbTemp

            ' Captions come from language resources, so headers follow the current UI language.
            ' ASSETPREFNO is given the same caption twice.
            grvwMain.Columns("TRANSREMID").Visible = False
            grvwMain.Columns("REMIT_BANK").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB1880093")
            grvwMain.Columns("REMIT_BRCH").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB1964843")
            grvwMain.Columns("PCODE").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB1374365")
            grvwMain.Columns("PETITIONNO").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3666912")
            grvwMain.Columns("UPDID").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3666964")
            grvwMain.Columns("UPDTIME").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB1671270")
            grvwMain.Columns("CHQNO").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667047")
            grvwMain.Columns("ADJAMT").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667113")
            grvwMain.Columns("ISSBY").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667175")
            grvwMain.Columns("ISSDT").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667247")
            grvwMain.Columns("PAYEE").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667297")
            grvwMain.Columns("ACNAME").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667359")
            grvwMain.Columns("NRIC").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667403")
            grvwMain.Columns("OLDIC").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667457")
            grvwMain.Columns("FASTREMID").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3665716")
            grvwMain.Columns("IC").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667486")
            grvwMain.Columns("BRNO2").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667521")
            grvwMain.Columns("OLDBRNO").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3665872")
            grvwMain.Columns("OLDBRNO2").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667558")
            grvwMain.Columns("REMITID").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667595")
            grvwMain.Columns("REASON").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667657")
            grvwMain.Columns("ASSETPREFNO").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB1330443")
            grvwMain.Columns("PROPCODE").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB1305512")
            grvwMain.Columns("ASSETPREFNO").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB1330443")
            grvwMain.Columns("SEDOLID").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667699")
            grvwMain.Columns("INSTRUCTIONNO").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667741")
            grvwMain.Columns("REFNO").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667783")
            grvwMain.Columns("ADMFEE").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667817")
            grvwMain.Columns("EPFEMPID").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667851")
            grvwMain.Columns("ACCPDATE").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667885")
            grvwMain.Columns("CENTER").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667919")
            grvwMain.Columns("ACCPTHOUR").Caption = JobLanguages.Instance.GetLanguageResourcesByID("LB3667953")

            ' Widths are set only for the columns listed here. REMIT_BANK, OLDBRNO2, REMITID and
            ' REASON keep their default widths.
            grvwMain.Columns("REMIT_BRCH").Width = 75
            grvwMain.Columns("PCODE").Width = 148
            grvwMain.Columns("PETITIONNO").Width = 97
            grvwMain.Columns("UPDID").Width = 88
            grvwMain.Columns("UPDTIME").Width = 96
            grvwMain.Columns("CHQNO").Width = 103
            grvwMain.Columns("ADJAMT").Width = 98
            grvwMain.Columns("ISSBY").Width = 100
            grvwMain.Columns("ISSDT").Width = 79
            grvwMain.Columns("PAYEE").Width = 68
            grvwMain.Columns("ACNAME").Width = 107
            grvwMain.Columns("NRIC").Width = 64
            grvwMain.Columns("OLDIC").Width = 82
            grvwMain.Columns("FASTREMID").Width = 82
            grvwMain.Columns("IC").Width = 111
            grvwMain.Columns("BRNO2").Width = 103
            grvwMain.Columns("OLDBRNO").Width = 106
            grvwMain.Columns("PROPCODE").Width = 174
            grvwMain.Columns("ASSETPREFNO").Width = 75
            grvwMain.Columns("SEDOLID").Width = 106
            grvwMain.Columns("INSTRUCTIONNO").Width = 205
            grvwMain.Columns("REFNO").Width = 85
            grvwMain.Columns("ADMFEE").Width = 219
            grvwMain.Columns("EPFEMPID").Width = 104
            grvwMain.Columns("ACCPDATE").Width = 196
            grvwMain.Columns("CENTER").Width = 82
            grvwMain.Columns("ACCPTHOUR").Width = 222

            ' INSTRUCTIONNO is hidden here. The redemption branch below changes its edit options
            ' and colour but not its Visible setting.
            grvwMain.Columns("INSTRUCTIONNO").Visible = False

            ' Every column is locked first: no in-place editing, not offered in the customization
            ' form and hidden from the edit form. Declaring col As Object means these members are
            ' resolved late, at run time.
            For Each col As Object In grvwMain.Columns
                col.OptionsColumn.AllowEdit = False
                col.OptionsColumn.ShowInCustomizationForm = False
                col.OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.False
            Next

            ' At most one branch runs, and it unlocks a single column and shades it yellow to mark
            ' it as editable. If the code matches none of the four values, every column stays
            ' read-only.
            If Gbl_SelectedReportCode = LmResources.Language_Name.PortfolioRedemptInstruction Then

                grvwMain.Columns("INSTRUCTIONNO").OptionsColumn.AllowEdit = True
                grvwMain.Columns("INSTRUCTIONNO").OptionsColumn.ShowInCustomizationForm = True
                grvwMain.Columns("INSTRUCTIONNO").OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.True
                grvwMain.Columns("INSTRUCTIONNO").AppearanceCell.BackColor = Color.Yellow


            ElseIf Gbl_SelectedReportCode = LmResources.Language_Name.PortfolioPaymentInstruction Then

                grvwMain.Columns("ADMFEE").OptionsColumn.AllowEdit = True
                grvwMain.Columns("ADMFEE").OptionsColumn.ShowInCustomizationForm = True
                grvwMain.Columns("ADMFEE").OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.True
                grvwMain.Columns("ADMFEE").AppearanceCell.BackColor = Color.Yellow

            ElseIf Gbl_SelectedReportCode = LmResources.Language_Name.PortfolioCashWarrantInstruction Then

                ' Unlike the other branches, this one does not set ShowInCustomizationForm, so
                ' ACCPDATE stays out of the customization form.
                grvwMain.Columns("ACCPDATE").OptionsColumn.AllowEdit = True
                grvwMain.Columns("ACCPDATE").OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.True
                grvwMain.Columns("ACCPDATE").AppearanceCell.BackColor = Color.Yellow

            ElseIf Gbl_SelectedReportCode = LmResources.Language_Name.PortfolioCancellationInstruction Then

                grvwMain.Columns("ACCPTHOUR").OptionsColumn.AllowEdit = True
                grvwMain.Columns("ACCPTHOUR").OptionsColumn.ShowInCustomizationForm = True
                grvwMain.Columns("ACCPTHOUR").OptionsEditForm.Visible = DevExpress.Utils.DefaultBoolean.True
                grvwMain.Columns("ACCPTHOUR").AppearanceCell.BackColor = Color.Yellow

            End If

            ' This repeats the earlier hide for the case where the dispatch branch equals the
            ' logged-in user's branch.
            If Gbl_HEDispatchBranch = Gbl_logInLog.Branch_Code Then
                cmdGenerate.Visible = False
            End If

        Catch ex As Exception
            ' Any failure above goes here: a short strError, an empty result, a failed conversion
            ' or a missing grid column. Because it stops the method midway, the grid may be left
            ' only partly captioned or locked.
            HandleError(ex, Nothing)
        End Try
    End Sub

End Class
