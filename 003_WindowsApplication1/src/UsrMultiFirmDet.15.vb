' Handles events on the multi-firm part of a client-entry user control, all keyed off shared state
' on objClientMaster: an empty strIndCode makes most handlers return at once. In the exchange-base
' grid, the depository, DP client and client type cells are checked when focus leaves them. The
' bank default-mode lookup fills itself from the database on first handle creation, and its chosen
' text is written into the bank details grid. The sub-brokerage grid checks tranche and scheme
' codes, then offers to copy the value just left to the rows below it. Option Compare Text makes
' every string comparison here case-insensitive, including the FieldName matches.
Option Compare Text
Imports System.ComponentModel
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports CCMService.Common
Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Partial Class UsrMultiFirmDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' FocusedColumnChanged fires after focus has moved, so e.PrevFocusedColumn is the cell just
    ''' left. That cell is checked on the focused row only when an industry code and a firm name are
    ''' set and the row's exchange is not blank.
    ''' </summary>
    Private Sub grVwMFExchbase_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwMFExchbase.FocusedColumnChanged
        Dim ln_CurrRowhnd As Integer = 0
        If objClientMaster.strIndCode = "" Then Exit Sub
        Try
            ' Negative handles are not data rows, such as the new-item row, so there is no cell to
            ' check.
            If grVwMFExchbase.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            If grVwMFExchbase.DataSource Is Nothing Then Exit Sub
            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            If objClientMaster.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim = "" Then Exit Sub
            ln_CurrRowhnd = grVwMFExchbase.FocusedRowHandle

            ' The row's exchange code goes to ValidateEntry alongside the cell value.
            Dim strval As String = grVwMFExchbase.GetRowCellValue(ln_CurrRowhnd, strExchCode).ToString.Trim()
            If ln_CurrRowhnd < 0 Then ln_CurrRowhnd = 0
            If grVwMFExchbase.GetRowCellValue(ln_CurrRowhnd, strExchange).ToString.Trim <> "" Then
                If e.PrevFocusedColumn.FieldName = strDPId Then
                    If grVwMFExchbase.GetRowCellValue(ln_CurrRowhnd, strDPId).ToString.Trim = "" Then
                        Exit Sub
                    Else
                        ' Here ValidateEntry's result is read from the four blnValid flags on
                        ' objClientMaster, which must be read after this call. The entry is
                        ' rejected only when all four are False, for example blnValid1..4 = False,
                        ' False, False, False; a single True accepts it.
                        objClientMaster.ValidateEntry(ClientEntryConstants.Multifrm_Depos, grVwMFExchbase.GetRowCellValue(ln_CurrRowhnd, strDPId).ToString.Trim, strval, "", "")
                        If Not objClientMaster.blnValid1 And Not objClientMaster.blnValid2 And Not objClientMaster.blnValid3 And Not objClientMaster.blnValid4 Then
                            Dim DialogResult As DialogResult
                            DialogResult = XtraMessageBox.Show("Invalid Value For Depository! Blank Not Allowed", ClientEntryConstants.MsgValidValue)
                            ' Focus is put back on the column just left and the cell is cleared,
                            ' so the user must enter the value again before moving on.
                            grVwMFExchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwMFExchbase.SetRowCellValue(ln_CurrRowhnd, strDPId, "")
                            Exit Sub
                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = strDPClientId Then
                    ' Blank cells return without being checked.
                    If grVwMFExchbase.GetRowCellValue(ln_CurrRowhnd, strDPClientId).ToString.Trim = "" Then
                        Exit Sub
                    Else
                        objClientMaster.ValidateEntry(ClientEntryConstants.Multifrm_Depos, grVwMFExchbase.GetRowCellValue(ln_CurrRowhnd, strDPClientId).ToString.Trim, strval, "", "")
                        If Not objClientMaster.blnValid1 And Not objClientMaster.blnValid2 And Not objClientMaster.blnValid3 And Not objClientMaster.blnValid4 Then
                            Dim DialogResult As DialogResult
                            DialogResult = XtraMessageBox.Show("Invalid Value For Client ID! Blank Not Allowed", ClientEntryConstants.MsgValidValue)
                            grVwMFExchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwMFExchbase.SetRowCellValue(ln_CurrRowhnd, strDPClientId, "")
                            Exit Sub
                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = strCliTypId Then
                    If grVwMFExchbase.GetRowCellValue(ln_CurrRowhnd, strCliTypId).ToString.Trim = "" Then
                        Exit Sub
                    Else
                        ' Client type is checked under the same Multifrm_Depos category as the two
                        ' depository columns.
                        objClientMaster.ValidateEntry(ClientEntryConstants.Multifrm_Depos, grVwMFExchbase.GetRowCellValue(ln_CurrRowhnd, strCliTypId).ToString.Trim, strval, "", "")
                        If Not objClientMaster.blnValid1 And Not objClientMaster.blnValid2 And Not objClientMaster.blnValid3 And Not objClientMaster.blnValid4 Then
                            XtraMessageBox.Show("Invalid Value For Client Type. Blank Not Allowed", ClientEntryConstants.MsgValidValue)
                            grVwMFExchbase.FocusedColumn = e.PrevFocusedColumn
                            grVwMFExchbase.SetRowCellValue(ln_CurrRowhnd, strCliTypId, "")
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            SPCCMName.LogError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The lookup is filled the first time its handle is created. The DataSource check stops later
    ''' handle re-creations from querying again, while the column and member settings below are
    ''' reapplied each time.
    ''' </summary>
    Private Sub leMFBankdefaultmode_HandleCreated(sender As Object, e As EventArgs) Handles leMFBankdefaultmode.HandleCreated
        Dim strSqlString As String = ""
        Dim strErrorMsg As String = ""
        Try
            If leMFBankdefaultmode.Properties.DataSource Is Nothing Then
                ' strSqlString was just set to empty, so this branch always builds the query with
                ' its ORDER BY suffix.
                If strSqlString = "" Then
                    strSqlString = SqlConstants.SqlMultiFirmReportBankDefaultMode
                    strSqlString = strSqlString & DefineConstantsNew.SqlOrderBy
                End If
                ' When pubExeMode is 1, a Rnd value in [0, 1) is kept in pubAllCmbValueStr and
                ' appended after a separator. The whole string is then encrypted before it is
                ' sent. Other modes send the plain SQL.
                If pubExeMode = 1 Then
                    pubAllCmbValueStr = CStr(Rnd())
                    strSqlString &= DefineConstantsNew.strseparator & pubAllCmbValueStr
                    Logger.WriteLog(LogCategory.DebugMessage, "Print In DocumentMaster SQL String Before Encription" & strSqlString)
                    strSqlString = CommonCryptoEngine.EncryptSql(strSqlString, DefineConstantsNew.strencryptioncode)
                End If
                Dim dtList = gClsDBCCMCore.FetchTables(strSqlString, pubSettingsXmlFileName, pubServerName, pubDatabaseNames(0), strErrorMsg, pubExeMode)
                ' A non-empty error message becomes an exception, which the Catch logs. DataSource
                ' then stays Nothing, so the next handle creation tries the query again.
                If strErrorMsg <> "" Then Throw New Exception(strErrorMsg)
                leMFBankdefaultmode.Properties.DataSource = dtList.DefaultView
            End If
            ' The Columns.Count guard stops repeated handle creation from adding the Default_Mode
            ' column twice.
            If leMFBankdefaultmode.Properties.Columns.Count = 0 Then
                leMFBankdefaultmode.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Default_Mode", 20, "Default Mode"))
            End If
            ' Value and display both use Default_Mode, so the editor's text is the mode itself.
            leMFBankdefaultmode.Properties.ValueMember = "Default_Mode"
            leMFBankdefaultmode.Properties.DisplayMember = "Default_Mode"
            leMFBankdefaultmode.Properties.ShowPopupShadow = False
            leMFBankdefaultmode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Catch ex As Exception
            SPCCMName.LogError(ex, Nothing)
        End Try
    End Sub

    'MULTI FIRM CODING
    Private Sub leMFBankdefaultmode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leMFBankdefaultmode.Validating
        If objClientMaster.strIndCode = "" Then
            Exit Sub
        End If

        Try
            ' With no bank name chosen, no bank row is updated.
            If leMFbankname.EditValue Is Nothing OrElse leMFbankname.EditValue.ToString.Trim = "" Then
                Exit Sub
            End If

            If leMFBankdefaultmode.Text <> "" Then
                ' The mode is written into row handle 0, the first data row of the bank grid, and
                ' focus moves on to the MICR field. Empty text leaves the grid unchanged.
                grVwMFBankDetails.SetRowCellValue(0, "Default_Mode", leMFBankdefaultmode.Text)
                ctxtMFbankmicr.Focus()
            End If

        Catch ex As Exception
            SPCCMName.LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub btnMFnewbank_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles btnMFnewbank.Validating
        ' When focus leaves the new-bank button, it goes to the bank grid.
        grVwMFBankDetails.Focus()
    End Sub

    'MULTI FIRM TAB SUBBROKAGE CODE START
    Private Sub grVwMFSubbrk1and2_FocusedColumnChanged(ByVal sender As System.Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwMFSubbrk1and2.FocusedColumnChanged
        Dim ln_CurrRowhnd As Integer = 0
        Dim rowhnd As Integer = 0
        Dim strDtFieldName As String = ""
        Dim strcel As String = ""

        Try
            If objClientMaster.strIndCode = "" Then Exit Sub
            If objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.DataSource Is Nothing Then Exit Sub
            If e.PrevFocusedColumn Is Nothing Then Exit Sub

            ' Tranche and scheme codes use ValidateEntry's Boolean return instead of the flags. A
            ' False return clears the cell and skips the copy offer below. Blank codes are not
            ' checked.
            If e.PrevFocusedColumn.FieldName = strTrancheCode Then
                If objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.GetRowCellValue(objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.FocusedRowHandle, strTrancheCode).ToString.Trim <> "" Then
                    If objClientMaster.ValidateEntry(ClientEntryConstants.Multifrm_Subbrk, objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.GetRowCellValue(objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.FocusedRowHandle, strTrancheCode).ToString.Trim, objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.GetRowCellValue(objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.FocusedRowHandle, strExchCode).ToString.Trim, MsgInvalidValue, "") = False Then
                        objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.SetRowCellValue(objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.FocusedRowHandle, strTrancheCode, "")
                        Exit Sub
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = strSchemeCode Then
                If objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.GetRowCellValue(objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.FocusedRowHandle, strSchemeCode).ToString.Trim <> "" Then
                    If objClientMaster.ValidateEntry(ClientEntryConstants.Multifrm_Subbrk, objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.GetRowCellValue(objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.FocusedRowHandle, strSchemeCode).ToString.Trim, objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.GetRowCellValue(objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.FocusedRowHandle, strExchCode).ToString.Trim, MsgInvalidValue, "") = False Then
                        objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.SetRowCellValue(objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.FocusedRowHandle, strSchemeCode, "")
                        Exit Sub
                    End If
                End If
            End If
            'CODE FOR COPY DETAILS TO ALL OTHER ROWS
            If objClientMaster.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim = "" Then Exit Sub

            ln_CurrRowhnd = objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.FocusedRowHandle
            ' The last data row has no rows below it, so nothing is copied. For example, with 4
            ' rows and focus on row 1, rows 2 and 3 receive the value; with focus on row 3, the
            ' handler returns here.
            If ln_CurrRowhnd = objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.DataRowCount - 1 Then Exit Sub

            If ln_CurrRowhnd < 0 Then ln_CurrRowhnd = 0
            strDtFieldName = e.PrevFocusedColumn.FieldName
            ' The exchange column itself is never copied.
            If strDtFieldName = strExchange Then Exit Sub

            If objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.GetRowCellValue(ln_CurrRowhnd, strExchange).ToString.Trim <> "" Then
                ' A DBNull cell becomes "" and an empty value is not offered for copying.
                strcel = IIf(IsDBNull(objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.GetRowCellValue(ln_CurrRowhnd, strDtFieldName)) = True, "", objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.GetRowCellValue(ln_CurrRowhnd, strDtFieldName))
                If strcel = "" Then Exit Sub
                ' Choosing Yes overwrites the same column in every following row. Rows above the
                ' current one are never changed. Choosing No leaves all other rows as they were.
                If XtraMessageBox.Show("Copy Value In Other Exchange ? ", " RALVELOR ", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                    For rowhnd = ln_CurrRowhnd + 1 To objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.DataRowCount - 1
                        objClientMaster.loUsrMultiFirm.grVwMFSubbrk1and2.SetRowCellValue(rowhnd, strDtFieldName, strcel.ToString)
                    Next rowhnd
                    Exit Sub
                End If
            End If
            'CODE FOR COPY DETAILS TO ALL OTHER ROWS
        Catch ex As Exception
            SPCCMName.LogError(ex, Nothing)
        End Try
    End Sub
    'MULTI FIRM TAB SUBBROKAGE CODE END

End Class
