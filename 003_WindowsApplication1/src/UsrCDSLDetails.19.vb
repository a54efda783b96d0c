' Keeps the CDSL dividend bank grid and the NRI multiple-reference grid of the account form in
' step with the database and with single-value controls. Leaving the MICR cell looks the bank up
' in CDSLBANKMASTER. Pressing F2 in that cell opens the common search dialog instead. Either way,
' bank name, IFSC and branch are filled into the focused row. For account type 3, row 0 of the
' bank grid is copied into the separate MICR, name, account number, IFSC, id and account-type
' controls by column position. Leaving the first NRI name cell formats the name through the
' database FORMATNAME function and appends a row when the last row is focused.
Option Compare Text

Imports CCMService.Common

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Row handle that the NRI handler uses to read the typed name and to write the formatted name
    ''' back; it is used as it stands, not taken from the focused row.
    ''' </summary>
    Private intcdslmultipleref As Integer

    ''' <summary>
    ''' Acts on the column just left, not the one gaining focus, so each cell is processed once the
    ''' user moves off it.
    ''' </summary>
    Private Sub grvwcdsldividendbankdetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdsldividendbankdetails.FocusedColumnChanged
        Dim strBankSQL As String = ""
        Dim strMsgString As String = ""
        Try
            ' An empty gblPRDMode turns this and every other handler here into a no-op; FormatName
            ' returns an empty string in that case.
            If gfrmAccountMaster.gblPRDMode = "" Then
                Return
            End If
            If grvwcdsldividendbankdetails.DataSource Is Nothing Then
                Return
            End If
            Dim intkeyrowhandle As Integer
            Dim dtbankdetails As DataTable
            intkeyrowhandle = grvwcdsldividendbankdetails.FocusedRowHandle
            ' Under Option Compare Text this field-name check ignores case, as do the account-type
            ' checks below.
            If e.PrevFocusedColumn.FieldName = "bankmicr" Then
                Dim strmicr As String = grvwcdsldividendbankdetails.GetRowCellValue(intkeyrowhandle, "bankmicr").ToString()

                If strmicr.Trim() <> "" Then
                    strBankSQL = ""
                    ' Duplicates are removed by an inner DISTINCT and then filtered on MICR. A
                    ' NULL BANKRECID is returned through NVL.
                    strBankSQL += "select bankname, bankbranch, micr,  ifsccode,NVL(BANKRECID,'') AS BANKRECID FROM ( "
                    strBankSQL += "SELECT distinct bankname, bankbranch, micr,  ifsccode,bankrecid "
                    strBankSQL += "FROM CDSLBANKMASTER "
                    strBankSQL += ") "
                    ' Single quotes are doubled before the MICR is embedded, so O'X becomes 'O''X'
                    ' in the SQL text.
                    strBankSQL = strBankSQL & "where micr = '" & strmicr.Replace("'", "''") & "'"
                    ' When gblnEncrypt is 1, the Rnd value kept in gstrRandom is appended and the
                    ' plain text is logged. Only then is the SQL encrypted. The same flag is also
                    ' passed to GetDataTable.
                    If CDbl(gblnEncrypt) = 1 Then
                        gstrRandom = CStr(Rnd())
                        strBankSQL = strBankSQL & "" & gstrRandom
                        Logger.WriteLog(LogCategory.Information, "SQL String Before Encrypt" & strBankSQL)
                        strBankSQL = CommonCryptoEngine.EncryptSql(strBankSQL, "YOUR_SQL_ENCRYPTION_KEY")
                    End If
                    dtbankdetails = CcmsCmnFillDt.GetDataTable(strBankSQL, gblstrConString, gblnOraProviderType, gblCmdTimeOut(0), strMsgString, gblnEncrypt)
                    dtbankdetails.Dispose()
                    If Not dtbankdetails Is Nothing Then
                        ' When several bank rows share one MICR, only the first returned row is
                        ' used. When no row matches, the grid row is left as it was.
                        If dtbankdetails.Rows.Count > 0 Then
                            ' Names longer than 30 characters are cut to their first 30, so a
                            ' 35-character name loses its last 5. Shorter names are stored
                            ' unpadded here, unlike the F2 path.
                            If dtbankdetails.Rows(0)("bankname").ToString().Length > 30 Then
                                grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "bankname", dtbankdetails.Rows(0)("bankname").ToString().Substring(0, 30))
                            Else
                                grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "bankname", dtbankdetails.Rows(0)("bankname").ToString())
                            End If
                            grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "ifsccode", dtbankdetails.Rows(0)("ifsccode").ToString().Trim())
                            grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "bankbranch", dtbankdetails.Rows(0)("bankbranch").ToString().Trim())
                            ' Only row 0 of an account of type 3 is mirrored into the standalone
                            ' controls. Columns 1, 2, 5 and 6 are assumed to hold MICR, name, IFSC
                            ' and id in that order.
                            If gfrmAccountMaster.leAcType.EditValue = 3 And intkeyrowhandle = 0 Then
                                ctxtcdsldivibankmicr.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(1)).ToString()
                                lblcdsldivibankname.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(2)).ToString()
                                ctxtcdsldivibankifsccode.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(5)).ToString()
                                ctxtcdsldivibankid.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(6)).ToString()
                            End If
                        End If
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "Accounttype" Then
                ' Maps the account-type text to its code: Savings to 10, Current to 11, NRE to 13
                ' and NRO to 14. Any other text leaves Accounttypeval unchanged.
                If grvwcdsldividendbankdetails.GetRowCellValue(intkeyrowhandle, "Accounttype").ToString() = "Savings" Then
                    grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "Accounttypeval", "10")
                ElseIf grvwcdsldividendbankdetails.GetRowCellValue(intkeyrowhandle, "Accounttype").ToString() = "Current" Then
                    grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "Accounttypeval", "11")
                ElseIf grvwcdsldividendbankdetails.GetRowCellValue(intkeyrowhandle, "Accounttype").ToString() = "NRE" Then
                    grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "Accounttypeval", "13")
                ElseIf grvwcdsldividendbankdetails.GetRowCellValue(intkeyrowhandle, "Accounttype").ToString() = "NRO" Then
                    grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "Accounttypeval", "14")
                End If
                ' Copies from row 0 whichever row was edited. Column 7 holds the code and column 4
                ' the text.
                lecdsldivibankactype.EditValue = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(7)).ToString()
                lecdsldivibankactype.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(4)).ToString()
            ElseIf e.PrevFocusedColumn.FieldName = "bankacnumber" Then
                ' Account numbers longer than 20 characters keep their first 20 untrimmed; shorter
                ' ones are trimmed. Only row 0 is read.
                If grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(3)).ToString().Length > 20 Then
                    ctxtcdsldivibankacnumber.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(3)).ToString().Substring(0, 20)
                Else
                    ctxtcdsldivibankacnumber.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(3)).ToString().Trim()
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 in the MICR editor opens the common search. It does so only when the focused row already
    ''' has a non-empty bank name.
    ''' </summary>
    Private Sub RepocdslNRIdivibankmicr_KeyDown(sender As Object, e As KeyEventArgs) Handles RepocdslNRIdivibankmicr.KeyDown
        Try
            If gfrmAccountMaster.gblPRDMode = "" Then
                Return
            End If
            If grvwcdsldividendbankdetails.DataSource Is Nothing Then
                Return
            End If
            Dim intkeyrowhandle As Integer = grvwcdsldividendbankdetails.FocusedRowHandle

            If grvwcdsldividendbankdetails.GetRowCellValue(intkeyrowhandle, "bankname").ToString() <> "" Then
                If e.KeyCode = Keys.F2 Then
                    Using Asch As New frmCommonSearch()
                    ' gblPcFrmName is set only for the lifetime of the dialog and is cleared as
                    ' soon as it closes. The search is seeded with the upper-cased editing value,
                    ' or with an empty string when that value is DBNull.
                    gblPcFrmName = "FRMACCOUNTMASTER"
                    pubpcSearchString = UCase(IIf(IsDBNull(grvwcdsldividendbankdetails.EditingValue), "", grvwcdsldividendbankdetails.EditingValue))
                    Dim AschResult As DialogResult = Asch.ShowDialog(Me)
                    gblPcFrmName = ""
                    If Asch.pcSearchRetString <> "" Then
                        ' The result is split on "~" into name, MICR, IFSC and branch at indexes 0
                        ' to 3. An empty result string leaves the row untouched.
                        Dim pcSearchRetValue As String() = Split(Asch.pcSearchRetString, "~")
                        grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "bankmicr", pcSearchRetValue(1).ToString().Trim())
                        If pcSearchRetValue(0).ToString().Length > 30 Then
                            grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "bankname", pcSearchRetValue(0).ToString().Substring(0, 30))
                        Else
                            ' Unlike the MICR lookup, this path pads a short bank name with spaces
                            ' to exactly 30 characters.
                            grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "bankname", pcSearchRetValue(0).ToString().PadRight(30))
                        End If
                        grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "ifsccode", pcSearchRetValue(2).ToString().Trim())
                        grvwcdsldividendbankdetails.SetRowCellValue(intkeyrowhandle, "bankbranch", pcSearchRetValue(3).ToString().Trim())
                        If gfrmAccountMaster.leAcType.EditValue = 3 And intkeyrowhandle = 0 Then
                            ctxtcdsldivibankmicr.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(1)).ToString()
                            lblcdsldivibankname.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(2)).ToString()
                            ctxtcdsldivibankifsccode.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(5)).ToString()
                            ctxtcdsldivibankid.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(6)).ToString()
                        End If
                    End If
                    End Using
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors all seven row-0 values into the standalone controls on row validation. This happens
    ''' only when the grid has at most one row, row 0 is focused and the account type is 3.
    ''' </summary>
    Private Sub grvwcdsldividendbankdetails_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwcdsldividendbankdetails.ValidateRow
        Try
            If gfrmAccountMaster.gblPRDMode = "" Then
                Return
            End If
            If grvwcdsldividendbankdetails.DataSource Is Nothing Then
                Return
            End If
            ' With two or more rows, the standalone controls are not refreshed here.
            If grvwcdsldividendbankdetails.RowCount > 1 Then
                Exit Sub
            End If

            If Not grvwcdsldividendbankdetails.FocusedRowHandle = 0 Then
                Exit Sub
            End If

            If gfrmAccountMaster.leAcType.EditValue = 3 Then
                ctxtcdsldivibankmicr.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(1)).ToString()
                lblcdsldivibankname.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(2)).ToString()
                ctxtcdsldivibankacnumber.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(3)).ToString()
                ctxtcdsldivibankifsccode.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(5)).ToString()
                ctxtcdsldivibankid.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(6)).ToString()
                lecdsldivibankactype.EditValue = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(7)).ToString()
                lecdsldivibankactype.Text = grvwcdsldividendbankdetails.GetRowCellValue(0, grvwcdsldividendbankdetails.Columns(4)).ToString()
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub grvwcdslmultiplereffornri_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcdslmultiplereffornri.FocusedColumnChanged
        Try
            If gfrmAccountMaster.gblPRDMode = "" Then
                Return
            End If
            If grvwcdslmultiplereffornri.DataSource Is Nothing Then
                Return
            End If
            ' Acts only when the first NRI name column is left with non-blank text. The formatted
            ' name is written to column 5.
            If e.PrevFocusedColumn.FieldName = "NRINUBRRDCDSL1" Then
                Dim strmulti1 As String = grvwcdslmultiplereffornri.GetRowCellValue(intcdslmultipleref, "NRINUBRRDCDSL1").ToString()
                If strmulti1.Trim() <> "" Then
                    grvwcdslmultiplereffornri.SetRowCellValue(intcdslmultipleref, grvwcdslmultiplereffornri.Columns(5), FormatName(strmulti1).ToString())
                    'CDSL Multiple Folio
                    If grvwcdslmultiplereffornri.RowCount = grvwcdslmultiplereffornri.FocusedRowHandle + 1 Then
                        grvwcdslmultiplereffornri.AddNewRow()
                        grvwcdslmultiplereffornri.UpdateCurrentRow()
                        grvwcdslmultiplereffornri.FocusedRowHandle = grvwcdslmultiplereffornri.RowCount - 1
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Formats a name by the database function FORMATNAME, selected from DUAL. The NPREF value of
    ''' the first row is returned, or an empty string when no row comes back. The argument is read
    ''' but never reassigned. Exceptions are not caught here, so they reach the caller's handler.
    ''' </summary>
    Friend Function FormatName(ByRef pcName As String) As String
        Dim GetName As String = ""
        If gfrmAccountMaster.gblPRDMode = "" Then
            Return GetName
        End If
        Dim strSql As String = ""
        Dim strMsgString As String = ""
        strSql = String.Empty
        strSql += "SELECT "
        strSql += "FORMATNAME("
        ' Single quotes in the name are doubled, as in the MICR lookup.
        strSql = strSql & "'" & pcName.Replace("'", "''") & "'"
        strSql += ") AS NPREF FROM DUAL"
        ' Uses the same encrypt-when-gblnEncrypt-is-1 sequence as the bank lookup.
        If CDbl(gblnEncrypt) = 1 Then
            gstrRandom = CStr(Rnd())
            strSql = strSql & "" & gstrRandom
            Logger.WriteLog(LogCategory.Information, "SQL String Before Encrypt" & strSql)
            strSql = CommonCryptoEngine.EncryptSql(strSql, "YOUR_SQL_ENCRYPTION_KEY")
        End If
        Dim dtName As DataTable
        dtName = CcmsCmnFillDt.GetDataTable(strSql, gblstrConString, gblnOraProviderType, gblCmdTimeOut(0), strMsgString, gblnEncrypt)
        dtName.Dispose()
        If dtName IsNot Nothing Then
            If dtName.Rows.Count > 0 Then
                GetName = CStr(dtName.Rows(0)("NPREF"))
            End If
        End If
        dtName = Nothing
        Return GetName
    End Function

End Class
