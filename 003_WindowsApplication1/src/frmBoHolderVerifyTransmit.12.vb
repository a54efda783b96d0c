' Toggles the verification mark on the client grid's row when its check state changes, updating a
' running count of marked clients. For Admin or SysAdmin users with a verify code of 1 to 7, it
' first looks up BO_verify records for the row's BO number. If none exist, it shows a message and
' restores the row instead of toggling it. The form-level counter mncount and the label lblText2
' carry this count across calls. Option Compare Text makes string comparisons case-insensitive, so
' "admin" matches "Admin" and "true" matches "True".
Option Compare Text

Imports CCMService.Common
Imports CCMService.Entity
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraSpreadsheet.Commands

Partial Public Class frmBoHolderVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Reads from the focused row, but looks up and writes to the first row whose first column
    ''' holds the same BO number.
    ''' </summary>
    Private Sub RepVerify_CheckStateChanged(sender As Object, e As System.EventArgs) Handles RepVerify.CheckStateChanged
        Dim strSQL As String = ""
        Dim strErr As String = ""
        Dim mdt As New DataTable
        Dim blnHasErr As Boolean = False
        ' A negative handle means the focus is not on a data row, and then nothing happens.
        If grVwVerifyClient.FocusedRowHandle >= 0 Then

            Dim Bono As String = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "BO_No").ToString()
            ' LocateByValue searches from row 0 in column 0 and returns a negative handle when
            ' nothing matches; the checks on nrow below rely on that.
            Dim nrow As Integer = grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), Bono)
            ' CInt raises an exception if the cell is empty (DBNull), so Verify must always hold a
            ' number.
            Dim mnVerify As Integer = CInt(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "Verify"))
            Dim nbnfStat As Integer = CInt(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "BenefitStatus"))
            Dim nclientType As Integer = CInt(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "ClientType"))
            ' Users without these roles skip the lookup, so blnHasErr stays False and their click
            ' always toggles the row. Or evaluates both sides, which is harmless here.
            If userArr(16) = "Admin" Or userArr(16) = "SysAdmin" Then
                ' Code 1 is tested on its own, and the chain below starts at 2, so at most one
                ' lookup runs per click.
                If mnVerify = 1 Then
                    strSQL = ""
                    ' Only the row count of this query is used below; the columns and ordering do
                    ' not affect the outcome.
                    strSQL = "Select Client_Name, DD, MM, YYYY, Country, Verification_Key, DP_id, Citizenship, Gender from BO_verify "
                    ' Single quotes are doubled to keep the BO number inside the SQL literal; for
                    ' example, AB'1 becomes 'AB''1'.
                    strSQL = strSQL & " WHERE BO_No = '" & Bono.Replace("'", "''") & "'"
                    strSQL = strSQL & " ORDER BY Action_Date desc"
                    ' In development mode, a trailing SQL comment with a Rnd() value (for example
                    ' " --0.7055475") is added, and the query is logged before and after
                    ' encryption. The comment text does not change which rows come back.
                    If gv_blnDev = "True" Then
                        gv_strRndKey = CStr(Rnd())
                        strSQL = strSQL & " --" & gv_strRndKey
                        Logger.WriteLog(LogCategory.Debug, "Select button click: " & strSQL)
                        strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Query Encrypt: " & strSQL)
                    End If
                    mdt = clsGlobal.GetDataTable(strSQL, gv_connectiongls, glUserID, glUserID, strErr, gv_blnDev)
                    ' No BO_verify row means the client has no verification record, so the toggle
                    ' below is blocked.
                    If mdt.Rows.Count = 0 Then
                        Dim dlgResult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Verify Client before Adding to Transmit Queue", "Verify Client - " & Me.Text)
                        blnHasErr = True
                    End If
                End If
                ' A code outside 1 to 7, such as 0 or 8, matches no branch, runs no query and lets
                ' the toggle proceed.
                If mnVerify = 2 Or mnVerify = 3 Then
                    strSQL = ""
                    strSQL = "Select Client_Name, DD, MM, YYYY, Country, Verification_Key, DP_id, Citizenship, Gender from BO_verify "
                    strSQL = strSQL & " WHERE BO_No = '" & Bono.Replace("'", "''") & "'"
                    strSQL = strSQL & " ORDER BY Action_Date desc"
                    If gv_blnDev = "True" Then
                        gv_strRndKey = CStr(Rnd())
                        strSQL = strSQL & " --" & gv_strRndKey
                        Logger.WriteLog(LogCategory.Debug, "Select button click: " & strSQL)
                        strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Query Encrypt: " & strSQL)
                    End If
                    mdt = clsGlobal.GetDataTable(strSQL, gv_connectiongls, glUserID, glUserID, strErr, gv_blnDev)
                    If mdt.Rows.Count = 0 Then
                        Dim dlgResult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Verify Client before Adding to Transmit Queue", "Verify Client - " & Me.Text)
                        blnHasErr = True
                    End If
                ElseIf mnVerify = 4 Or mnVerify = 5 Then
                    strSQL = ""
                    strSQL = "Select Client_Name, DD, MM, YYYY, Country, Verification_Key, DP_id, Citizenship, Gender from BO_verify "
                    strSQL = strSQL & " WHERE BO_No = '" & Bono.Replace("'", "''") & "'"
                    strSQL = strSQL & " ORDER BY Action_Date desc"
                    If gv_blnDev = "True" Then
                        gv_strRndKey = CStr(Rnd())
                        strSQL = strSQL & " --" & gv_strRndKey
                        Logger.WriteLog(LogCategory.Debug, "Select button click: " & strSQL)
                        strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Query Encrypt: " & strSQL)
                    End If
                    mdt = clsGlobal.GetDataTable(strSQL, gv_connectiongls, glUserID, glUserID, strErr, gv_blnDev)
                    If mdt.Rows.Count = 0 Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Please Verify Client before Adding to Transmit Queue", "Verify Client - " & Me.Text)
                        blnHasErr = True
                    End If
                ElseIf mnVerify = 6 Or mnVerify = 7 Then
                    strSQL = ""
                    strSQL = "Select Client_Name, DD, MM, YYYY, Country, Verification_Key, DP_id, Citizenship, Gender from BO_verify "
                    strSQL = strSQL & " WHERE BO_No = '" & Bono.Replace("'", "''") & "'"
                    strSQL = strSQL & " ORDER BY Action_Date desc"
                    strSQL = strSQL & " AND BankBrmIdx = "
                    If gv_blnDev = "True" Then
                        gv_strRndKey = CStr(Rnd())
                        strSQL = strSQL & " --" & gv_strRndKey
                        Logger.WriteLog(LogCategory.Debug, "Select button click: " & strSQL)
                        strSQL = CommonCryptoEngine.EncryptSql(strSQL, "<SQL_ENCRYPTION_KEY>")
                        Logger.WriteLog(LogCategory.Debug, "Query Encrypt: " & strSQL)
                    End If
                    mdt = clsGlobal.GetDataTable(strSQL, gv_connectiongls, glUserID, glUserID, strErr, gv_blnDev)
                    If mdt.Rows.Count = 0 Then
                        Dim dlgResult As System.Windows.Forms.DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Verify Client before Adding to Transmit Queue", "Verify Client - " & Me.Text)
                        blnHasErr = True
                    End If
                End If
            End If
            ' On this path each row keeps its current Client_Verify value, and mncount is left as
            ' it is.
            If blnHasErr = True Then
                ' The row is rewritten from its own current Client_Verify value.
                With grVwVerifyClient
                    If nrow >= 0 Then
                        ' Client_Verify is an Object, so this is a late-bound comparison against
                        ' 0; any non-zero value falls through and is written back as 1.
                        If .GetRowCellValue(nrow, "Client_Verify") = 0 Then
                            .SetRowCellValue(nrow, "Client_Verify", 0)
                            .SetRowCellValue(nrow, "Verified_By", "")
                            .SetRowCellValue(nrow, "VerificationKey", 0)
                        Else
                            .SetRowCellValue(nrow, "Client_Verify", 1)
                            .SetRowCellValue(nrow, "Verified_By", "Verified")
                            .SetRowCellValue(nrow, "VerificationKey", 0)
                        End If
                        ' The label is refreshed even though the count has not changed.
                        lblText2.Text = " CLIENT(s) selected: " & mncount
                    End If
                End With
            Else
                With grVwVerifyClient
                    If nrow >= 0 Then
                        ' A value of 1 is cleared and the count drops; any other value becomes 1
                        ' and the count rises. For example, with mncount = 3 and a row at 1, the
                        ' row becomes 0 and the label reads " CLIENT(s) selected: 2".
                        If .GetRowCellValue(nrow, "Client_Verify") = 1 Then
                            .SetRowCellValue(nrow, "Client_Verify", 0)
                            .SetRowCellValue(nrow, "Verified_By", "")
                            .SetRowCellValue(nrow, "VerificationKey", 0)
                            mncount = mncount - 1
                        Else
                            .SetRowCellValue(nrow, "Client_Verify", 1)
                            .SetRowCellValue(nrow, "Verified_By", "Verified")
                            ' VerificationKey is reset to 0 in both directions, so checking a row
                            ' never keeps an earlier key.
                            .SetRowCellValue(nrow, "VerificationKey", 0)
                            mncount = mncount + 1
                        End If
                        ' The label shows mncount, the running total of rows checked so far.
                        lblText2.Text = " CLIENT(s) selected: " & mncount
                    End If
                End With
            End If
        End If
    End Sub


End Class
