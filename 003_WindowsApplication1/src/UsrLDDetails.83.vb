' Event handlers for a user control's lookup editor, grids and rule text boxes. On handle creation
' the lookup editor is filled once with four fixed code/name rows. The F2 handlers open
' frmCommonSearch and talk to it through the globals gcSearchFilter, gcSearchValue and
' gcSearchValueDependent, which are set before ShowDialog, and gcSearchFilter is reset afterwards.
' The dialog's "~~"-separated return string is then split into grid cells or text boxes. The
' Validating handlers pass rule text to cFOrm.ValidateEntry and read its flags. Option Compare
' Text makes string comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub leOrderPerHighLow_HandleCreated(sender As Object, e As EventArgs) Handles leOrderPerHighLow.HandleCreated

        Dim lcSql As String = String.Empty
        Dim lcErr As String = String.Empty

        Try
            With leOrderPerHighLow
                ' The editor is set up only while it has no data source, so if its handle is
                ' created again the rows are not reloaded and the same columns are not added a
                ' second time.
                If .Properties.DataSource Is Nothing Then
                    ' Builds four rows from Dual: column1 holds the codes 1 to 4 and column2 holds
                    ' the names shown to the user.
                    lcSql += "Select distinct 1 column1,'BANK' Column2 from Dual Union All Select distinct 2 column1,'NIFTY' COLUMN2  From Dual Union All Select distinct 3 column1,'STOCKS' COLUMN2  From Dual Union All Select distinct 4 column1,'FUNDS' COLUMN2  From Dual   "


                    ' Only for user code 1, an audit clause is appended, the statement is logged
                    ' at debug level, and it is passed through EncryptSql with "LDBS" before
                    ' DBAccess runs it.
                    If gcUserCode = 1 Then
                        gcAuditSql = Rnd()
                        lcSql += " And Nvl(ldbs_audit_no,0)=" & gcAuditSql
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Debug, "gcAuditSql:" & lcSql)
                        lcSql = CCMService.Common.CommonCryptoEngine.EncryptSql(lcSql, "LDBS")

                    End If

                    ' The DefaultView of the returned table becomes the list source, and lcErr
                    ' travels with the call alongside the connection, database type and first LD
                    ' instance.
                    .Properties.DataSource = DBAccess.GetDataTable(lcSql, gcGDbCommLDGC,
                        gcDbTypeLD, gcDbInstanceLD(0), lcErr, gcUserCode).DefaultView

                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                    ' The popup is not opened by clicking, and AutoComplete completes a name as it
                    ' is typed. The Space key is set as the close-up key.
                    .Properties.ShowDropDown = ShowDropDown.Never
                    .Properties.CloseUpKey = New KeyShortcut(Keys.Space)

                    Dim lcBillItemCode As Integer = .Properties.Columns.Add(New LookUpColumnInfo("column1", 8, "CODE"))
                    Dim lcBillItemName As Integer = .Properties.Columns.Add(New LookUpColumnInfo("column2", 8, "NAME"))
                    .Properties.DisplayMember = "column2"
                    .Properties.ValueMember = "column1"
                    ' The code column is hidden but stays the ValueMember, so EditValue is the
                    ' number 1 to 4 while the text shows the name; for example, picking NIFTY
                    ' gives EditValue 2.
                    .Properties.Columns("column1").Visible = False


                End If
            End With
        Catch ex As Exception
            HandleError(ex, Nothing)

        End Try
    End Sub


    ''' <summary>
    ''' Runs only when F2 is pressed on the bank-name column of a real data row. The search opens
    ''' with the row's IFSC code, trimmed and upper-cased, as the starting value.
    ''' </summary>
    Private Sub reptxtIFSCCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles reptxtIFSCCode.KeyDown
        Dim lcForm As New frmCommonSearch
        Dim lcSql As String = String.Empty
        Try
            Dim lnRowHandle As Integer = grVwldbankdetails.FocusedRowHandle
            ' Negative row handles are not ordinary data rows, so nothing is looked up for them.
            If lnRowHandle < 0 Then
                Exit Sub
            End If
            If grVwldbankdetails.FocusedColumn.FieldName = "ldbs_bank_name" Then
                If e.KeyCode = Keys.F2 Then
                    gcSearchFilter = "ldbs_ifsc_code"
                    ' A DBNull IFSC cell is skipped, because Trim and UCase would fail on it.
                    If Not IsDBNull(grVwldbankdetails.GetRowCellValue(lnRowHandle, "ldbs_ifsc_code")) Then
                        gcSearchValue = UCase(Trim(grVwldbankdetails.GetRowCellValue(lnRowHandle, "ldbs_ifsc_code")))
                    End If
                    Dim DLG As DialogResult = lcForm.ShowDialog(Me)
                    ' The filter is cleared right after the dialog closes, so later searches don't
                    ' inherit the IFSC filter.
                    gcSearchFilter = ""
                    ' Under Option Compare Text a Nothing result also equals "", so a cancelled
                    ' search writes nothing.
                    If lcForm.pcSearchRetString <> "" Then
                        Dim RetArray() As String
                        RetArray = Split(lcForm.pcSearchRetString, "~~")
                        ' Elements 1 and 2 are used, so the result needs at least three parts. For
                        ' "a~~b~~c", b goes to ldbs_ifsc_code and c to ldbs_bank_name. Fewer parts
                        ' raise an index error, which HandleError receives.
                        grVwldbankdetails.SetRowCellValue(lnRowHandle, "ldbs_ifsc_code", RetArray(1).ToString.Trim)
                        grVwldbankdetails.SetRowCellValue(lnRowHandle, "ldbs_bank_name", RetArray(2).ToString.Trim)

                    End If

                End If
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        Finally
            ' The dialog is disposed in Finally, so it is released on the early exit, on success
            ' and on error.
            lcForm.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' F2 opens a family search limited to the selected firm and copies the chosen code and name
    ''' into the two family text boxes.
    ''' </summary>
    Private Sub txtRealFamilyCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtRealFamilyCode.KeyDown
        Dim lcForm As New frmCommonSearch
        Try
            If e.KeyCode = Keys.F2 Then

                Dim lcItemSql As String = String.Empty

                lcItemSql += "Select  ldge_code code, ldge_name  name from ld_group_mst"

                ' Val of EditValue & "" turns a null or empty firm into 0, so the SQL stays well
                ' formed. For example, a firm value of 12 gives "Where ldge_firm_code = 12".
                lcItemSql += " Where ldge_firm_code = " & Val(leldfirmname.EditValue & "") & ""


                Dim lcItemDet() As String
                gcSearchFilter = ""
                lcForm.pcSearchFormCap = "  Family  Selection"
                lcForm.StartPosition = FormStartPosition.CenterParent
                lcForm.SearchFiledsList = ""
                lcForm.SearchSQL = lcItemSql
                Dim lcSearchText As String = lcForm.ctxtSreachText.Text.ToUpper
                lcForm.OrderBy = ""
                Dim DLG As DialogResult = lcForm.ShowDialog()
                ' A blank ResultList counts as no selection. Otherwise the first two "~~" parts of
                ' pcSearchRetString are read as code and name.
                If lcForm.ResultList.Trim = "" Then
                    Exit Sub
                End If

                lcItemDet = Split(lcForm.pcSearchRetString, "~~")

                txtRealFamilyCode.Text = lcItemDet(0).ToString
                txtRealFamilyName.Text = lcItemDet(1).ToString
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        Finally
            lcForm.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Skips validation when cFOrm.pcDelchar is empty or when the late-bound binding check on
    ''' sender gives an empty value.
    ''' </summary>
    Private Sub ctxtBankRules_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtBankRules.Validating
        Try
            If cFOrm.pcDelchar = "" Then
                Exit Sub
            End If
            If sender.DataBindings.Item = "" Then
                Exit Sub
            End If
            Dim tval As String = ctxtBankRules.Text
            ' ValidateEntry is called with the field name "ldrul_rules" and sets the cFOrm flags
            ' tested next.
            cFOrm.ValidateEntry("ldrul_rules", tval, "", "", "")
            ' The entry is rejected only when all five flags are False. The box is then cleared
            ' and refocused, but e.Cancel is left unchanged.
            If Not cFOrm.pbIsFromFind And Not cFOrm.pbDoNotTestEmptyVal And Not cFOrm.pbDoNotTestInvalidVal And Not cFOrm.pbDoNotTestDupVal And Not cFOrm.pbTestSpecificDup Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter valid Data", "Information")
                ctxtBankRules.Text = ""
                ctxtBankRules.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same checks as the bank rules box, using the same "ldrul_rules" field.
    ''' </summary>
    Private Sub ctxtNiftyRules_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtNiftyRules.Validating
        Try
            If cFOrm.pcDelchar = "" Then
                Exit Sub
            End If
            If sender.DataBindings.Item = "" Then
                Exit Sub
            End If
            Dim tval As String = ctxtNiftyRules.Text
            cFOrm.ValidateEntry("ldrul_rules", tval, "", "", "")
            If Not cFOrm.pbIsFromFind And Not cFOrm.pbDoNotTestEmptyVal And Not cFOrm.pbDoNotTestInvalidVal And Not cFOrm.pbDoNotTestDupVal And Not cFOrm.pbTestSpecificDup Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter valid Data", "Information")
                ctxtNiftyRules.Text = ""
                ctxtNiftyRules.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Same checks as the bank rules box, using the same "ldrul_rules" field.
    ''' </summary>
    Private Sub ctxtStockRules_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtStockRules.Validating
        Try
            If cFOrm.pcDelchar = "" Then
                Exit Sub
            End If
            If sender.DataBindings.Item = "" Then
                Exit Sub
            End If
            Dim tval As String = ctxtStockRules.Text
            cFOrm.ValidateEntry("ldrul_rules", tval, "", "", "")
            If Not cFOrm.pbIsFromFind And Not cFOrm.pbDoNotTestEmptyVal And Not cFOrm.pbDoNotTestInvalidVal And Not cFOrm.pbDoNotTestDupVal And Not cFOrm.pbTestSpecificDup Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter valid Data", "Information")
                ctxtStockRules.Text = ""
                ctxtStockRules.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' F2 on the nifty-rules grid editor opens an item_code search scoped by the selected firm,
    ''' which is passed in gcSearchValueDependent. The first "~~" part of the result goes to
    ''' ldba_nifty_rules on the focused row.
    ''' </summary>
    Private Sub RepoLDNiftyRules1_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoLDNiftyRules1.KeyDown
        Dim lcForm As New frmCommonSearch
        Try
            Dim lnRowHandle As Integer = grVwldexchbase.FocusedRowHandle
            ' Nothing happens when pcDelchar is empty; the same gate is used by the Validating
            ' handlers.
            If cFOrm.pcDelchar = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                gcSearchFilter = "item_code"
                gcSearchValueDependent = leldfirmname.EditValue
                lcForm.ShowDialog(Me)
                gcSearchFilter = ""
                If lcForm.pcSearchRetString <> "" Then
                    Dim RetArray() As String
                    RetArray = Split(lcForm.pcSearchRetString, "~~")
                    grVwldexchbase.SetRowCellValue(lnRowHandle, "ldba_nifty_rules", RetArray(0).ToString)
                End If

            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        Finally
            lcForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the nifty-rules search, but the first returned part goes to
    ''' ldba_stock_rule_file_nm.
    ''' </summary>
    Private Sub RepoldStockRule1_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoldStockRule1.KeyDown
        Dim lcForm As New frmCommonSearch
        Try
            Dim lnRowHandle As Integer = grVwldexchbase.FocusedRowHandle
            If cFOrm.pcDelchar = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                gcSearchFilter = "item_code"
                gcSearchValueDependent = leldfirmname.EditValue
                Dim DLG As DialogResult = lcForm.ShowDialog(Me)
                gcSearchFilter = ""
                If lcForm.pcSearchRetString <> "" Then
                    Dim RetArray() As String
                    RetArray = Split(lcForm.pcSearchRetString, "~~")
                    grVwldexchbase.SetRowCellValue(lnRowHandle, "ldba_stock_rule_file_nm", RetArray(0).ToString)
                End If

            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        Finally
            lcForm.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the nifty-rules search, but the first returned part goes to
    ''' ldba_bank_rule_file_nm.
    ''' </summary>
    Private Sub RepoldBankRules1_KeyDown(sender As Object, e As KeyEventArgs) Handles RepoldBankRules1.KeyDown
        Dim lcForm As New frmCommonSearch
        Try
            Dim lnRowHandle As Integer = grVwldexchbase.FocusedRowHandle
            If cFOrm.pcDelchar = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                gcSearchFilter = "item_code"
                gcSearchValueDependent = leldfirmname.EditValue
                lcForm.ShowDialog(Me)
                gcSearchFilter = ""
                If lcForm.pcSearchRetString <> "" Then
                    Dim RetArray() As String
                    RetArray = Split(lcForm.pcSearchRetString, "~~")
                    grVwldexchbase.SetRowCellValue(lnRowHandle, "ldba_bank_rule_file_nm", RetArray(0).ToString)
                End If

            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        Finally
            lcForm.Dispose()
        End Try
    End Sub

End Class
