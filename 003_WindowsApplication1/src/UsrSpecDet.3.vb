' Event handlers for a user control that fill a number lookup, switch rejection controls on a
' status, write a cheque-bounced flag and a bank name into a bank grid, and keep the rejection
' reason, rejection details and transaction number grids in step. Every handler except the lookup
' filler does nothing while EP.ClientMaster.modnjc is empty. Each query is built as a string; when
' EP.CryptoSys is "Y", " | " and a random number are appended, the text is logged before and after
' CommonCryptoEngine.EncryptSql, and the encrypted text is what gets run. Option Compare Text
' makes every string comparison here case-insensitive, so a status of "rejected" also matches
' "Rejected".
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports System.Data.OleDb
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Imports CCMService.Entity
Imports CCMService.Authentication
Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs when the lookup's window handle is created, but fills it only while it has no data
    ''' source, so a recreated handle neither re-queries nor adds the "UCU Number" column a second
    ''' time.
    ''' </summary>
    Private Sub lestatelookup_HandleCreated(sender As Object, e As EventArgs) Handles lestatelookup.HandleCreated
        Dim strlsql As String = ""
        Dim strmcommc As String = ""
        Try
            If lestatelookup.Properties.DataSource Is Nothing Then
                strlsql = ""
                strlsql += " select ucunumber as ""UCU Number"""
                strlsql += " from mnpclientquery"
                ' The random suffix is added before encryption, so the same query encrypts to
                ' different text on each call.
                If EP.CryptoSys = "Y" Then
                    EP.Randomn = Rnd()
                    strlsql += " | " & EP.Randomn
                    Logger.WriteLog(LogCategory.Sql, "SQL Logging without formatting - Before Encrypt : " & strlsql)
                    strlsql = CommonCryptoEngine.EncryptSql(strlsql, "1")
                    Logger.WriteLog(LogCategory.Sql, "SQL Logging without formatting - After Encrypt : " & strlsql)
                End If
                ' The query's DefaultView becomes the source, and with display and value member
                ' both set to "UCU Number" the chosen value is the number itself.
                lestatelookup.Properties.DataSource = GetDataTable(strlsql, EP.ConnectString, EP.ProjDb, EP.ProjSchema(0), strmcommc, EP.CryptoSys).DefaultView
                lestatelookup.Properties.TextEditStyle = TextEditStyles.HideTextEditor
                lestatelookup.Properties.SearchMode = SearchMode.AutoComplete
                lestatelookup.Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("UCU Number", 20, "Number"))
                lestatelookup.Properties.DisplayMember = "UCU Number"
                lestatelookup.Properties.ValueMember = "UCU Number"
                lestatelookup.Properties.ShowPopupShadow = False

            End If
        Catch ex As Exception
            EP.HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Rejected disables remarks, clears and disables the status date, and unlocks both rejection
    ''' grids; any other status does the reverse but leaves the date text as it is.
    ''' </summary>
    Private Sub ccboStatus_Validating(sender As Object, e As CancelEventArgs) Handles ccboStatus.Validating
        Try
            If EP.ClientMaster.modnjc = "" Then Exit Sub
            If ccboStatus.Text = "Rejected" Then
                ctxtRemarks.Enabled = False
                ddputistatusdate.Text = ""
                ddputistatusdate.Enabled = False
                ' Reject data is loaded only the first time, while the details grid still has no
                ' source.
                If grConRejectionDetails.DataSource Is Nothing Then
                    EP.ClientMaster.LoadRejectData("")
                End If
                grVwRejectionReason.OptionsBehavior.Editable = True
                grVwRejectionDetails.OptionsBehavior.Editable = True
            Else
                ctxtRemarks.Enabled = True
                ddputistatusdate.Enabled = True

                grVwRejectionReason.OptionsBehavior.Editable = False
                grVwRejectionDetails.OptionsBehavior.Editable = False

            End If

        Catch ex As Exception
            EP.HandleException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The written flag is the inverse of the check box: unchecked stores "Y" and checked stores
    ''' "N".
    ''' </summary>
    Private Sub RepChkChequeBounced_CheckedChanged(sender As Object, e As EventArgs) Handles RepChkChequeBounced.CheckedChanged
        Try
            If EP.ClientMaster.modnjc = "" Then
                Exit Sub
            End If
            ' A negative handle means no data row is focused, so there is no row to write to.
            If grvwUTIBankdetails.FocusedRowHandle < 0 Then Exit Sub
            If CType(sender, CheckEdit).CheckState = CheckState.Unchecked Then
                grvwUTIBankdetails.SetRowCellValue(grvwUTIBankdetails.FocusedRowHandle, "checkstatus", "Y")
            Else
                grvwUTIBankdetails.SetRowCellValue(grvwUTIBankdetails.FocusedRowHandle, "checkstatus", "N")
            End If
        Catch ex As Exception
            EP.HandleException(ex, Nothing)
        End Try
    End Sub
    Private Sub grvwUTIBankdetails_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwUTIBankdetails.FocusedColumnChanged
        Try
            If EP.ClientMaster.modnjc = "" Then
                Exit Sub
            End If
            If grvwUTIBankdetails.FocusedRowHandle < 0 Then Exit Sub
            Dim strsql As String = ""
            Dim clsval As New clsValidate
            Dim strbnkname As String = ""
            ' Acts only when focus leaves the branch-code column, and only if that cell is
            ' non-blank after trimming.
            If e.PrevFocusedColumn.FieldName = "mnpbnkbrncode" Then
                If grvwUTIBankdetails.GetRowCellValue(grvwUTIBankdetails.FocusedRowHandle, "mnpbnkbrncode").ToString().Trim() <> "" Then
                    strsql = ""
                    strsql += " SELECT bbd.LD_BANK_NM || ' - ' || bbd.LD_BRN_NM as ""BankName"""
                    strsql += " FROM beneficiaries_banking_details bbd "
                    ' Single quotes in the code are doubled so the value stays one SQL literal;
                    ' the result is bank name and branch name joined by " - ".
                    strsql += " WHERE bbd.ld_bnk_brn_cd = '" & grvwUTIBankdetails.GetRowCellValue(grvwUTIBankdetails.FocusedRowHandle, "mnpbnkbrncode").ToString().Trim().Replace("'", "''") & "'"
                    If EP.CryptoSys = "Y" Then
                        EP.Randomn = Rnd()
                        strsql += " | " & EP.Randomn
                        Logger.WriteLog(LogCategory.Sql, "SQL Logging without formatting - Before Encrypt : " & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "1")
                        Logger.WriteLog(LogCategory.Sql, "SQL Logging without formatting - After Encrypt : " & strsql)
                    End If
                    strbnkname = clsval.GetRecord(strsql, EP.CryptoSys)
                    ' An empty lookup result leaves the existing bank name untouched.
                    If strbnkname.Trim() <> "" Then
                        grvwUTIBankdetails.SetRowCellValue(grvwUTIBankdetails.FocusedRowHandle, "bnkname", strbnkname)
                    End If
                End If
            End If
        Catch ex As Exception
            EP.HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Ticking a reason (value 1) ensures a details row holds that reason's text and links the
    ''' reason and transaction rows to its index; unticking removes the details row and its matching
    ''' transaction rows.
    ''' </summary>
    Private Sub grVwRejectionReason_CellValueChanged(sender As Object, e As CellValueChangedEventArgs) Handles grVwRejectionReason.CellValueChanged
        Try
            If EP.ClientMaster.modnjc = "" Then
                Exit Sub
            End If
            If e.RowHandle < 0 Then Exit Sub
            If e.Column.FieldName = "mnpreasonselection" Then
                If e.Value = 1 Then
                    ' Column 2 of the reason grid holds the text that is matched against details
                    ' column 3.
                    Dim str As String = grVwRejectionReason.GetRowCellValue(e.RowHandle, grVwRejectionReason.Columns(2))
                    Dim hn, i As Integer
                    Dim sval As String
                        hn = grVwRejectionDetails.LocateByDisplayText(0, grVwRejectionDetails.Columns(3), str)
                        ' When the text is not found yet, the first details row whose column 3 is
                        ' empty or Nothing is filled in.
                        If hn < 0 Then
                            For i = 0 To grVwRejectionDetails.RowCount - 1
                                If grVwRejectionDetails.GetRowCellValue(i, grVwRejectionDetails.Columns(3)) Is Nothing Then
                                    sval = ""
                                Else
                                    sval = grVwRejectionDetails.GetRowCellValue(i, grVwRejectionDetails.Columns(3)).ToString().Trim()
                                End If
                                If sval = "" Then
                                    ' Row 0 gets index 1, and any later row gets the previous
                                    ' row's index plus one, e.g. a previous index of 3 gives 4.
                                    If i = 0 Then
                                        grVwRejectionDetails.SetRowCellValue(i, grVwRejectionDetails.Columns(0), 1)
                                    Else
                                        Dim indexId As Integer = grVwRejectionDetails.GetRowCellValue(i - 1, grVwRejectionDetails.Columns(0))
                                        indexId = indexId + 1
                                        grVwRejectionDetails.SetRowCellValue(i, grVwRejectionDetails.Columns(0), indexId)
                                    End If
                                    grVwRejectionDetails.SetRowCellValue(i, grVwRejectionDetails.Columns(1), EP.grpcode)
                                    grVwRejectionDetails.SetRowCellValue(i, grVwRejectionDetails.Columns(3), str.ToString())
                                    hn = i
                                    ' Filling the last row adds a new blank row, so the next
                                    ' ticked reason still finds an empty row.
                                    If i = grVwRejectionDetails.RowCount - 1 Then
                                        grVwRejectionDetails.AddNewRow()
                                        Dim bx As Boolean = grVwRejectionDetails.UpdateCurrentRow()
                                        grVwRejectionDetails.RefreshData()
                                    End If
                                    Exit For
                                End If
                            Next
                        End If
                        ' Column 4 records the selection as "Y".
                        grVwRejectionReason.SetRowCellValue(e.RowHandle, grVwRejectionReason.Columns(4), "Y")
                        ' Column 5 takes its index from the details row filled above, or from the
                        ' row that already held this reason.
                        grVwRejectionReason.SetRowCellValue(e.RowHandle, grVwRejectionReason.Columns(5), grVwRejectionDetails.GetRowCellValue(hn, grVwRejectionDetails.Columns(0)))
                        ' Every transaction row whose first column is blank is given the details
                        ' index and this reason's mnptransid, not just the first such row.
                        For i = 0 To grVwTranNo.RowCount - 1
                            If grVwTranNo.GetRowCellValue(i, grVwTranNo.Columns(0)).ToString().Trim() = "" Then
                                grVwTranNo.SetRowCellValue(i, grVwTranNo.Columns(0), grVwRejectionDetails.GetRowCellValue(hn, grVwRejectionDetails.Columns(0)))
                                grVwTranNo.SetRowCellValue(i, grVwTranNo.Columns(1), grVwRejectionReason.GetRowCellValue(e.RowHandle, "mnptransid").ToString())
                            End If
                        Next
                    Else
                        ' Any value other than 1 is treated as unticking.
                        Dim rw As Integer
                        Dim str As String = grVwRejectionReason.GetRowCellValue(e.RowHandle, grVwRejectionReason.Columns(2))
                        rw = grVwRejectionDetails.LocateByDisplayText(0, grVwRejectionDetails.Columns(3), str)
                        ' The index is read before deleting; when the text is not found, the
                        ' focused details row's index is used instead.
                        Dim rwIdx As Object = grVwRejectionDetails.GetRowCellValue(If(rw >= 0, rw, grVwRejectionDetails.FocusedRowHandle), grVwRejectionDetails.Columns(0))
                        If rw >= 0 Then
                            grVwRejectionDetails.DeleteRow(rw)
                        End If
                        ' Column 4 becomes "N" and column 5 keeps the index that was just removed.
                        grVwRejectionReason.SetRowCellValue(e.RowHandle, grVwRejectionReason.Columns(4), "N")
                        grVwRejectionReason.SetRowCellValue(e.RowHandle, grVwRejectionReason.Columns(5), rwIdx)
                        ' Only transaction rows that match both the removed details row's index
                        ' and this row's mnptransid are removed.
                        For i As Integer = grVwTranNo.RowCount - 1 To 0 Step -1
                            ' Walking from the last row down means a deletion never shifts a row
                            ' not yet checked.
                            If grVwTranNo.GetRowCellValue(i, grVwTranNo.Columns(0)) = rwIdx And grVwTranNo.GetRowCellValue(i, grVwTranNo.Columns(1)) = grVwRejectionReason.GetRowCellValue(e.RowHandle, "mnptransid").ToString() Then
                                grVwTranNo.DeleteRow(i)
                            End If
                        Next
                    End If
            End If

        Catch ex As Exception
            EP.HandleException(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' When focus leaves the response-date column, a date other than today needs a user record for
    ''' the current client whose recnum equals the row's username.
    ''' </summary>
    Private Sub grVwRejectionDetails_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grVwRejectionDetails.FocusedColumnChanged
        If EP.ClientMaster.modnjc = "" Then
            Exit Sub
        End If
        ' A missing previous column or field name means there is nothing to check.
        If e.PrevFocusedColumn Is Nothing OrElse e.PrevFocusedColumn.FieldName Is Nothing Then Exit Sub
        If e.PrevFocusedColumn.FieldName = "mnpresponsedate" Then
            ' A DBNull date, or one equal to today's date, skips the check.
            If Not IsDBNull(grVwRejectionDetails.GetRowCellValue(grVwRejectionDetails.FocusedRowHandle, "mnpresponsedate")) Then
                If CDate(grVwRejectionDetails.GetRowCellValue(grVwRejectionDetails.FocusedRowHandle, "mnpresponsedate")) <> Now.Date Then
                    Dim strtmpsql As String = ""
                    strtmpsql = ""
                    strtmpsql += " select usrid || ' - ' || usrnm as ""user"""
                    strtmpsql += " from usrspec "
                    ' Both the client number and the trimmed username have their single quotes
                    ' doubled before being placed in the literals.
                    strtmpsql &= " where mnpcommonclientnumber='" & Convert.ToString(SessionData.Current.Client.mnpcommonclientnumber).Replace("'", "''") & "' and recnum='" & Convert.ToString(grVwRejectionDetails.GetRowCellValue(grVwRejectionDetails.FocusedRowHandle, "username")).Trim().Replace("'", "''") & "'"
                    If EP.CryptoSys = "Y" Then
                        EP.Randomn = Rnd()
                        strtmpsql += " | " & EP.Randomn
                        Logger.WriteLog(LogCategory.Sql, "SQL Logging without formatting - Before Encrypt : " & strtmpsql)
                        strtmpsql = CommonCryptoEngine.EncryptSql(strtmpsql, "1")
                        Logger.WriteLog(LogCategory.Sql, "SQL Logging without formatting - After Encrypt : " & strtmpsql)
                    End If
                    Dim clsval As New clsValidate
                    Dim sntuser As String = clsval.GetRecord(strtmpsql, EP.CryptoSys)
                    ' An empty result shows a message and puts focus back on the date column; a
                    ' date from yesterday with no matching user, for example, returns focus there.
                    If sntuser = "" Then

                        XtraMessageBox.Show("No User is authorized to Supervise Families", "Application " & Me.Text)
                        grVwRejectionDetails.FocusedColumn = grVwRejectionDetails.Columns(e.PrevFocusedColumn.FieldName)
                    End If
                End If
            End If
        End If
    End Sub

End Class
