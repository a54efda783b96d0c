' Runs when the user switches tabs on the client master form and decides whether to allow the
' switch. Before any page check, it rebuilds the bank-name and account-number lookups from the
' rows in the bank details grid. It does this by concatenating those rows into a search string,
' optionally adding a random value and encrypting it, and passing it to
' ClientMaster_BAL_CCM.SearchDataTable. It then blocks leaving the bank page or the other-info
' page while a required text or date field is blank. It reads shared form state (gblMode,
' gblFormMode, gblClientSettings, LoginFranCode, GwithCrypto) and writes cryptoforserver. Option
' Compare Text makes every = and <> string test below case-insensitive, but String.Contains stays
' case-sensitive.
Option Compare Text

Imports DevExpress.CodeParser
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting
Imports DevExpress.Utils
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService
Imports System.Math
Imports DevExpress.XtraLayout

Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Setting e.Cancel to True keeps the current tab; any check that sets it without exiting lets
    ''' the rest of the method still run.
    ''' </summary>
    Private Sub TabControl_SelectedPageChanging(ByVal sender As Object, ByVal e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles TabControl.SelectedPageChanging
        ' loCon and loItem are Object, so .Items, .Control and .Text below are late-bound and
        ' resolved at run time.
        Dim loCon As Object
        Dim loItem As Object
        Dim GlBnkName As String
        Dim GlBnkBranch As String
        Dim GlDtUserDetls As DataTable
        Dim lnCnt As Integer
        Dim GlBnkName1 As String

        Try
            ' Nothing is loaded or validated when there is no mode, no client code, or the form is
            ' in add mode.
            If (gblMode = "") Then
                Exit Sub

            End If


            If (Trim(ctxtClientCode.Text)) = "" Then Exit Sub
            If (gblFormMode = gc_strAddMode) Then Exit Sub
            If gblMode <> gc_strAddMode Then
                If gblClientSettings(16) = "SETTING_VALUE_1" Then
                    ' The tab change is cancelled here, but execution continues, so the lookups
                    ' are still rebuilt.
                    If LoginFranCode = "A13" And loadedFor = LoadedForType.SubBrokerOrFranchisee And gblMode = gc_strEditMode Then
                        If (loUsrGenInfo.chkselectdummyrecord.CheckState = CheckState.Unchecked Or loUsrGenInfo.Btnconfirmdummyrecord.Enabled = True) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Dummy Record!", "Information!")
                            e.Cancel = True
                        End If
                    End If
                    GlBnkName = ""
                    GlBnkName1 = ""
                    GlBnkBranch = ""
                    GlDtUserDetls = Nothing

                    ' With an empty bank grid, GlDtUserDetls stays Nothing and the existing lookup
                    ' bindings are left unchanged.
                    If (loUsrLDDetails.grVwldbankdetails.RowCount > 0) Then
                        For lnCnt = 0 To loUsrLDDetails.grVwldbankdetails.RowCount - 1
                            ' Rows are comma-joined. A row with baccdp "123", bbankdp display "XB"
                            ' and baddr1 "M1" adds "123 - XBM1", because no separator is placed
                            ' before baddr1.
                            If (GlBnkName <> "") Then
                                GlBnkName = GlBnkName + ","
                            End If
                            GlBnkName = GlBnkName & "" + loUsrLDDetails.grVwldbankdetails.GetRowCellValue(lnCnt, "baccdp") + " - "
                            GlBnkName = GlBnkName + loUsrLDDetails.grVwldbankdetails.GetRowCellDisplayText(lnCnt, "bbankdp") + ""
                            GlBnkName = GlBnkName & loUsrLDDetails.grVwldbankdetails.GetRowCellValue(lnCnt, "baddr1") + ""

                        Next
                        ' The fixed SQL text is appended after the joined row values, and the
                        ' whole string becomes the first argument to SearchDataTable.
                        GlBnkName1 = ")|| '-' || min(acno) || ',' || min(bnkname), chr(10)) from (select REGEXP_SUBSTR(baccdp, '[^-]+') AS acno,cmbankdtl.baddr1 as bnkname  from cmbankdtl where cmbankdtl.bcltcd = ''  order by cmbankdtl.bdefault desc) WHERE acno in (SELECT REGEXP_SUBSTR(baccdp, '[^-]+') AS acno from cmbankdtl where cmbankdtl.bcltcd = '') "
                        GlBnkName1 = GlBnkName + GlBnkName1

                        ' In crypto mode, a random value is appended after a separator. The string
                        ' is logged before encryption, so the log holds the unencrypted text.
                        If GwithCrypto = 1 Then
                            Dim lbNonce(3) As Byte
                            Using loRng As New System.Security.Cryptography.RNGCryptoServiceProvider()
                                loRng.GetBytes(lbNonce)
                            End Using
                            ' The four random bytes form a UInt32, and shifting right by 8 keeps
                            ' the top 24 bits. Dividing by 2^24 gives a fraction in [0,1):
                            ' 0x80000000 >> 8 = 8388608, and 8388608 / 16777216 = 0.5. The result
                            ' is stored in cryptoforserver as single-precision text.
                            cryptoforserver = CStr(CSng((BitConverter.ToUInt32(lbNonce, 0) >> 8) / 16777216.0R))
                            GlBnkName1 = GlBnkName1 + "NONCE_SEPARATOR" + cryptoforserver
                            CCMService.Common.Logger.WriteLog(CType(5, CCMService.Common.LogCategory), "SEARCH_QUERY : " + GlBnkName1)
                            GlBnkName1 = CCMService.Common.CommonCryptoEngine.EncryptSql(GlBnkName1, "CRYPTO_KEY_PLACEHOLDER")
                        End If

                        ' The returned table must have bnkname and accno columns, which the
                        ' lookups below bind to.
                        GlDtUserDetls = ClientMaster_BAL_CCM.SearchDataTable(GlBnkName1, Gcmp_code, Fncd, Fnyrcd(0), GlBnkBranch, GwithCrypto)


                        If Not GlDtUserDetls Is Nothing Then

                            If GlDtUserDetls.Rows.Count > 0 Then

                                With RepoGridLookupBankName
                                    ' The data source is cleared before the new view is assigned,
                                    ' so the editor drops the previous binding first.
                                    .DataSource = Nothing
                                    .DataSource = GlDtUserDetls.DefaultView
                                    .DisplayMember = "bnkname"
                                    .ValueMember = "bnkname"
                                    .AutoHeight = False
                                    .AutoComplete = True
                                    .ImmediatePopup = True
                                    ' Space closes the popup, and HideTextEditor lets the user
                                    ' pick from the list but not type free text.
                                    .CloseUpKey = New KeyShortcut(Keys.Space)
                                    .TextEditStyle = TextEditStyles.HideTextEditor
                                    .NullText = ""
                                End With
                                ' This bank-name lookup becomes the in-cell editor for the bbankdp
                                ' column of the stock-holding bank grid.
                                loUsrStockHolding.GrVwBankChgDet.Columns("bbankdp").ColumnEdit = RepoGridLookupBankName

                                With loUsrStockHolding.lestockBankname
                                    ' This standalone editor gets the result of a separate
                                    ' SearchDataTable call, not GlDtUserDetls, which is disposed
                                    ' further down. Its value member is BANKNAME rather than
                                    ' bnkname.
                                    .Properties.DataSource = ClientMaster_BAL_CCM.SearchDataTable(GlBnkName1, Gcmp_code, Fncd, Fnyrcd(0), GlBnkBranch, GwithCrypto).DefaultView
                                    .Properties.DisplayMember = "bnkname"
                                    .Properties.ValueMember = "BANKNAME"
                                    .Properties.ShowPopupShadow = False
                                    .Properties.SearchMode = SearchMode.AutoComplete
                                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                                End With

                                With RepoGridLookupAccNo
                                    .DataSource = Nothing
                                    .DataSource = GlDtUserDetls.DefaultView
                                    .DisplayMember = "accno"
                                    .ValueMember = "accno"
                                    .AutoHeight = False
                                    .AutoComplete = True
                                    .ImmediatePopup = True
                                    .CloseUpKey = New KeyShortcut(Keys.Space)
                                    .TextEditStyle = TextEditStyles.HideTextEditor
                                    .NullText = ""
                                End With
                                ' The account-number lookup becomes the editor for the grid's
                                ' baddr1 column.
                                loUsrStockHolding.GrVwBankChgDet.Columns("baddr1").ColumnEdit = RepoGridLookupAccNo

                                With loUsrStockHolding.ctxtBankAccNumber
                                    ' This editor also gets its own SearchDataTable call with the
                                    ' same arguments.
                                    .Properties.DataSource = ClientMaster_BAL_CCM.SearchDataTable(GlBnkName1, Gcmp_code, Fncd, Fnyrcd(0), GlBnkBranch, GwithCrypto).DefaultView
                                    .Properties.DisplayMember = "accno"
                                    .Properties.ValueMember = "accno"
                                    .Properties.ShowPopupShadow = False
                                    .Properties.SearchMode = SearchMode.AutoComplete
                                    .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                                End With

                            End If

                            GlDtUserDetls.Dispose()

                        End If
                        GlDtUserDetls = Nothing
                    End If

                    ' This runs whenever the settings check passes, even when the bank grid was
                    ' empty. Convert.ToString turns a Nothing EditValue into "" before Trim.
                    Call SetRepoGridLookupEdit("accno", Convert.ToString(loUsrLDDetails.leldfirmname.EditValue).Trim, "", "")

                End If


                ' The checks below run only when leaving the bank page. A tab switch from any
                ' other page passes through, unless it is the other-info page.
                If e.PrevPage.Name = "TabPage_Ld_Bank_Bt" Then
                    If gblMode = gc_strEditMode Then
                        If LoginFranCode = "A13" Then
                            ' In edit mode for this login code, leaving the page is blocked while
                            ' the dummy-record box is unchecked. It is also blocked while the box
                            ' is checked but the confirm button is still enabled.
                            If loUsrGenInfo.chkselectdummyrecord.Checked = False Then
                                Dim mw = DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Dummy Record!", "Information!", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Sub

                            ElseIf loUsrGenInfo.chkselectdummyrecord.Checked = True And loUsrGenInfo.Btnconfirmdummyrecord.Enabled = True = True Then
                                Dim mw = DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Dummy Record!", "Information!", MessageBoxButtons.OK)
                                e.Cancel = True
                                Exit Sub

                            End If
                        End If
                    End If


                    ' A checked create-dummy-record box skips the required-field scan entirely.
                    If loUsrGenInfo.chkcreatedummyrecord.CheckState = CheckState.Checked Then
                        Exit Sub
                    End If

                    ' The scan visits each LayoutControl placed directly on loUsrGenInfo, then
                    ' each LayoutControlItem inside it. LookUpEdit controls are filtered out by
                    ' the inner test.
                    For Each loCon In loUsrGenInfo.Controls
                        If TypeOf loCon Is DevExpress.XtraLayout.LayoutControl Then
                            For Each loItem In loCon.Items
                                If TypeOf loItem Is DevExpress.XtraLayout.LayoutControlItem Then
                                    If TypeOf loItem.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf loItem.Control Is DevExpress.XtraEditors.DateEdit Or TypeOf loItem.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                        If Not (TypeOf loItem.Control Is DevExpress.XtraEditors.LookUpEdit) Then
                                            ' Any exception while reading a control's rule or
                                            ' value is swallowed, so that control is skipped and
                                            ' the scan moves on.
                                            Try
                                                If loUsrGenInfo.DxValidationProvider1.GetValidationRule(loItem.Control).ToString.Trim <> "0" Or loUsrGenInfo.DxValidationProvider1.GetValidationRule(loItem.Control).ToString.Trim <> "" Then

                                                    ' A field counts as required only when its rule's
                                                    ' error text equals this message, compared
                                                    ' case-insensitively.
                                                    If loUsrGenInfo.DxValidationProvider1.GetValidationRule(loItem.Control).ErrorText.ToString = "Value must be filled !" Then
                                                        If Convert.ToString(loItem.Control.EditValue).Trim = "" Then
                                                            ' Only items captioned FIELD_CAPTION can block on
                                                            ' this page, and other blank required fields pass.
                                                            ' With the setting at SETTING_VALUE_2 and a fourth
                                                            ' character of P in ctxtGenpan, the item is skipped
                                                            ' through the skip label.
                                                            If loItem.Text = "FIELD_CAPTION" Then
                                                                If gblClientSettings(16) = "SETTING_VALUE_2" And Mid(loUsrGenInfo.ctxtGenpan.Text, 4, 1).Contains("P") Then
                                                                    GoTo skip
                                                                End If
                                                            End If
                                                            ' The field blocks unless the fourth character of
                                                            ' ctxtGenpan is C, F, T, H, A, B or L, matched
                                                            ' case-sensitively. "ABCF9" passes, while "AB" gives
                                                            ' an empty Mid result and is blocked.
                                                            If loItem.Text = "FIELD_CAPTION" And Not (Mid(loUsrGenInfo.ctxtGenpan.Text, 4, 1).Contains("C") Or Mid(loUsrGenInfo.ctxtGenpan.Text, 4, 1).Contains("F") Or Mid(loUsrGenInfo.ctxtGenpan.Text, 4, 1).Contains("T") Or Mid(loUsrGenInfo.ctxtGenpan.Text, 4, 1).Contains("H") Or Mid(loUsrGenInfo.ctxtGenpan.Text, 4, 1).Contains("A") Or Mid(loUsrGenInfo.ctxtGenpan.Text, 4, 1).Contains("B") Or Mid(loUsrGenInfo.ctxtGenpan.Text, 4, 1).Contains("L")) Then

                                                                XtraMessageBox.Show(loItem.Text & " Cant be Blank!!")
                                                                ' Focus moves to the offending field and the tab
                                                                ' switch is cancelled at the first blank field
                                                                ' found.
                                                                loItem.Control.Focus()
                                                                e.Cancel = True
                                                                Exit Sub
                                                            End If

                                                        End If
                                                    End If

                                                End If
                                            Catch ex As Exception

                                            End Try
                                        End If

                                    End If
                                End If
skip:
                            Next loItem

                        End If
                    Next loCon
                ElseIf e.PrevPage.Name = "TabPage_OthInfo" Then

                    ' Leaving the other-info page applies the same scan to loUsrKRADetails,
                    ' without the caption or ctxtGenpan exemptions. Any blank required text or
                    ' date field blocks.
                    For Each loCon In loUsrKRADetails.Controls
                        If TypeOf loCon Is DevExpress.XtraLayout.LayoutControl Then
                            For Each loItem In loCon.Items
                                If TypeOf loItem Is DevExpress.XtraLayout.LayoutControlItem Then
                                    If TypeOf loItem.Control Is DevExpress.XtraEditors.TextEdit Or TypeOf loItem.Control Is DevExpress.XtraEditors.DateEdit Or TypeOf loItem.Control Is DevExpress.XtraEditors.LookUpEdit Then
                                        If Not (TypeOf loItem.Control Is DevExpress.XtraEditors.LookUpEdit) Then
                                            Try
                                                If loUsrKRADetails.DxValidationProvider1.GetValidationRule(loItem.Control).ToString.Trim <> "0" Or loUsrKRADetails.DxValidationProvider1.GetValidationRule(loItem.Control).ToString.Trim <> "" Then

                                                    If loUsrKRADetails.DxValidationProvider1.GetValidationRule(loItem.Control).ErrorText.ToString = "Value must be filled !" Then
                                                        If Convert.ToString(loItem.Control.EditValue).Trim = "" Then
                                                            XtraMessageBox.Show(loItem.Text & " Cant be Blank!!")
                                                            loItem.Control.Focus()
                                                            e.Cancel = True
                                                            Exit Sub
                                                        End If
                                                    End If

                                                End If
                                            Catch ex As Exception

                                            End Try
                                        End If

                                    End If
                                End If
                            Next loItem

                        End If
                    Next loCon

                End If
            End If


        Catch Exp As Exception
            ' An unexpected error is logged, and the tab change goes ahead unless e.Cancel was
            ' already set.
            ProjectWise.LogException(Exp, Nothing)
        End Try


    End Sub
End Class
