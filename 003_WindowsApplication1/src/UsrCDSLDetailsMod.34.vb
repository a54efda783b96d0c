' Handles two events of the CDSL details user control, both of which do nothing unless the main
' CDSL form's applicant name is set. A checkbox handler copies the permanent address from the main
' form's general-info control into the guardian address fields, or clears them. A grid handler
' acts on whichever UCC-grid column the user has just left. It validates the UCC, checks PAN
' numbers against TRANSFER_MASTER, and stamps the default folio and the shared UCC onto rows. It
' also appends a new row once the last row is completed. Because of Option Compare Text, all the
' "=" string tests below, including the column caption matches, ignore case.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class UsrCDSLDetailsMod
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' If the guardian name is blank, a message is shown and the handler exits, but the checkbox
    ''' keeps its new state and the address fields are left untouched.
    ''' </summary>
    Private Sub chkCDSLGuarAddSameasperm_CheckedChanged(sender As Object, e As EventArgs) Handles chkCDSLGuarAddSameasperm.CheckedChanged

        If frmmaincdsl.strApplicantsName = "" Then Return
        If ctxtcdslguardianname.Text.Trim = "" Then
            Dim k As DialogResult = XtraMessageBox.Show("Please enter Guardian's Name.", "iCMS")
            Exit Sub
        End If
        Try
            If chkCDSLGuarAddSameasperm.CheckState = CheckState.Checked Then
                ' Unticking the correspondence-address option keeps the two "same as" choices
                ' exclusive, so the guardian address comes from one source only.
                chkCDSLGuarAddSameascor.CheckState = CheckState.Unchecked

                ctxtcdslguardianaddress1.Text = frmmaincdsl.loUsrGenInfo.ctxtGenpermline1.Text
                ctxtcdslguardianaddress2.Text = frmmaincdsl.loUsrGenInfo.ctxtGenpermline2.Text
                ctxtcdslguardianaddress3.Text = frmmaincdsl.loUsrGenInfo.ctxtGenpermline3.Text
                ctxtcdslguardiancity.Text = frmmaincdsl.loUsrGenInfo.ctxtGenpermcity.Text

                ' The lookup gets the permanent country text as both its edit value and its
                ' displayed text.
                lecdslguardiancountry.EditValue = frmmaincdsl.loUsrGenInfo.ctxtGenpermcountry.Text
                lecdslguardiancountry.Text = frmmaincdsl.loUsrGenInfo.ctxtGenpermcountry.Text
                ctxtcdslguardianpincode.Text = frmmaincdsl.loUsrGenInfo.ctxtGenpermpin.Text
                ' RTrim strips trailing spaces from the state lookup's text before it is copied.
                ctxtcdslguardianstate.Text = RTrim(frmmaincdsl.loUsrGenInfo.leGenpermstate.Text)

            Else
                ' Unchecking clears every copied field; the country lookup is cleared through Text
                ' only, and its EditValue is not reset here.
                ctxtcdslguardianaddress1.Text = ""
                ctxtcdslguardianaddress2.Text = ""
                ctxtcdslguardianaddress3.Text = ""
                ctxtcdslguardiancity.Text = ""
                lecdslguardiancountry.Text = ""
                ctxtcdslguardianpincode.Text = ""
                ctxtcdslguardianstate.Text = ""
            End If
        Catch ex As Exception
            ' Exceptions are logged and swallowed, so the fields may be left partly filled.
            errlogmsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Fires when grid focus moves between columns; e.PrevFocusedColumn.Caption picks the branch,
    ''' so each block validates the column the user just left.
    ''' </summary>
    Private Sub grvwUCCDetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwUCCDetails.FocusedColumnChanged
        Try
            If frmmaincdsl.strApplicantsName = "" Then Return
            Dim irow As Integer = grvwcdslfeesdetails.FocusedRowHandle
            Dim ucc As String = ""

            If frmmaincdsl.strApplicantsName = "" Then Return
            frmmaincdsl.setCDSLGrids("grvwUCCDetails")

            ' For a "New Holder", nothing further runs until row 0 has a UCC in the first column.
            If frmmaincdsl.strApplicantsName = "New Holder" Then
                If IsNothing(grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0))) OrElse grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0)).ToString = "" Then
                    Exit Sub
                End If
            End If
            ' The UCC is always read from row 0, then trimmed and upper-cased (e.g. " ab12 "
            ' becomes "AB12"). It stays "" if that cell is empty and is later copied onto the
            ' other rows.
            If Not IsNothing(grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0))) Then
                If grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0)).ToString.Trim <> "" Then
                    ucc = grvwUCCDetails.GetRowCellValue(0, grvwUCCDetails.Columns(0)).ToString.Trim.ToUpper
                End If
            End If

            ' Checks run on the focused row's first column, and any failure sends focus back to
            ' the first visible column. For example, "12345678901" (11 chars) fails the length
            ' test, and "AB.12" fails because IndexOfAny finds '.'.
            If e.PrevFocusedColumn.Caption = "UCC OF TRANSFEROR BO" Then
                If IsNothing(grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0))) Then
                    Dim k As DialogResult = XtraMessageBox.Show("Please enter UCC Number of Transferor Demat", "iCMS")
                    grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(0)
                    Exit Sub
                ElseIf grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0)).ToString = "" Then
                    Dim k As DialogResult = XtraMessageBox.Show("Please enter UCC Number of Transferor Demat", "iCMS")
                    grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(0)
                    Exit Sub
                ElseIf grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0)).ToString.Length > 10 Then
                    Dim k As DialogResult = XtraMessageBox.Show("UCC Number cannot be more than 10 Char.", "iCMS")
                    grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(0)
                    Exit Sub
                ElseIf grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0)).ToString.IndexOfAny(".,;/".ToCharArray) <> -1 Then
                    Dim k As DialogResult = XtraMessageBox.Show("UCC Number contains unspecified char.", "iCMS")
                    grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(0)
                    Exit Sub
                End If


                ' Only a UCC that passes every check reaches the lookup reconfiguration.
                frmmaincdsl.SetRepoGridLookupEdit("Secondary holder", "PerNo", "Pan Card", "")

            ElseIf e.PrevFocusedColumn.Caption = "Secondary Holder Name" Then
                ' Leaving this column rewrites row 0's UCC cell with the upper-cased value read
                ' above.
                grvwUCCDetails.SetRowCellValue(0, "UCC OF TRANSFEROR BO", ucc.ToUpper)
                frmmaincdsl.SetRepoGridLookupEdit("Sec_Cust_Name", "PerNo", "Pan Card", "")

            ElseIf e.PrevFocusedColumn.Caption = "Primary Holder Pan" Then
                frmmaincdsl.SetRepoGridLookupEdit("Pri_Cust_Pan", "PerNo", "Pan Card", "")

            ElseIf e.PrevFocusedColumn.Caption = "Primaryholder" Then

                Dim daTable As DataTable = New DataTable()

                If frmmaincdsl.strApplicantsName = "" Then Return

                ' Column 4 holds the number looked up as PER_NO. Single quotes are doubled, so O'X
                ' becomes O''X inside the SQL literal.
                If Not grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(4)).ToString.Trim = "" Then
                    Dim strsql As String = ""
                    strsql += "Select distinct PER_NO, PER_NAME FROM TRANSFER_MASTER "
                    strsql = strsql + "WHERE PER_NO='" + grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(4)).ToString.Trim.Replace("'", "''") + "'"

                    ' When SourceFlag is "D", a random number is appended as an RND condition. The
                    ' statement is logged, encrypted with CommonCryptoEngine, and logged again
                    ' before it is sent.
                    If (SourceFlag = "D") Then
                        strRnd = CStr(Rnd())
                        strsql = strsql + " AND RND='" + strRnd
                        Logger.WriteLog(LogCategory.InfoMsg, "IN frmAppMasChange Before Encrption " + strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.InfoMsg, "IN frmAppMasChange After Encrption  " + strsql)
                    End If

                    Dim strErrMsg As String = Nothing
                    ' The query runs against the first entry of arrDBServer; strErrMsg is passed
                    ' to the call and not examined afterwards.
                    daTable = clsDBComn.GetDatasetData(strsql, strDBConn, strDBUser, arrDBServer(0), strErrMsg, SourceFlag)

                    ' An unknown number is blanked and focus returns to that column, so the user
                    ' must re-enter it.
                    If daTable.Rows.Count = 0 Then
                        Dim k As DialogResult = XtraMessageBox.Show("No data with this PAN.", "iCMS")
                        grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(4), "")
                        grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(4)
                        Exit Sub
                    End If
                End If

            ElseIf e.PrevFocusedColumn.Caption = "Primary Holder Name" Then
                If frmmaincdsl.strApplicantsName = "" Then Return
                ' Same lookup as the branch above, but for column 5, and it selects dpid_boid with
                ' the name.
                If Not grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(5)).ToString.Trim = "" Then
                    Dim strsql As String = ""
                    strsql += "Select dpid_boid, Per_Name from Transfer_master "
                    strsql = strsql + "where per_no='" + grvwUCCDetails.GetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(5)).ToString.Trim.Replace("'", "''") + "'"

                    If (SourceFlag = "D") Then
                        strRnd = CStr(Rnd())
                        strsql = strsql + " AND RND='" + strRnd
                        Logger.WriteLog(LogCategory.InfoMsg, "IN frmAppMasChange Before Encrption " + strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<sql-encryption-key>")
                        Logger.WriteLog(LogCategory.InfoMsg, "IN frmAppMasChange After Encrption  " + strsql)
                    End If

                    Dim strErrMsg As String = Nothing
                    Dim daTable As DataTable = clsDBComn.GetDatasetData(strsql, strDBConn, strDBUser, arrDBServer(0), strErrMsg, SourceFlag)

                    If daTable.Rows.Count = 0 Then
                        Dim k As DialogResult = XtraMessageBox.Show("No data with this PAN.", "iCMS")
                        grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(5), "")
                        grvwUCCDetails.FocusedColumn = grvwUCCDetails.VisibleColumns(5)
                        Exit Sub
                    End If
                End If
                ' Reached when the column 5 number is blank or was found; the folio and UCC
                ' stamping below happen in both cases.
                frmmaincdsl.SetRepoGridLookupEdit("PerName", "PerNo", "Pan Card", "")
                grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(6), "1000000001")   '6th col is Folio No. And Folio No. Cannot be Zero so, Placed a default folio of 1000000001
                grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0), ucc)  ' Maintaining same Ucc no for all others except first row

                With grvwUCCDetails   ' When reaching last row, a new empty row is added and the focus is set on it.
                    ' Only true on the last row; for example, with 3 rows the focused handle must
                    ' be 2.
                    If .RowCount - 1 = .FocusedRowHandle Then
                        .AddNewRow()
                        ' UpdateCurrentRow commits the new row before the UCC is written into it,
                        ' and focus then moves to that row's second visible column.
                        .UpdateCurrentRow()
                        grvwUCCDetails.SetRowCellValue(grvwUCCDetails.FocusedRowHandle, grvwUCCDetails.Columns(0), ucc)
                        .FocusedRowHandle = .RowCount - 1
                        .FocusedColumn = .VisibleColumns(1)
                    End If
                End With
            End If

        Catch ex As Exception
            ' Any exception, including a null cell read by ToString, is logged here and the
            ' remaining steps are skipped.
            errlogmsg(ex, Nothing)
        End Try
    End Sub
End Class
