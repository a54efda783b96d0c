' Handles the two check-box editors of the client verification grid: one toggles a hold flag on
' the focused row, the other toggles the row's verify flag and its "Call for Closing" remark. Both
' find the row by matching its document number in the grid's first column, edit the cells cverify,
' cremarks and iHold through grVwVerifyClient, and show the shared counter mncount in lblText2.
' Before toggling, the verify handler rereads the document from AAP_DOCCCM. When the stored status
' is 9, it runs a second query for the status expected for the row's CSTATUS, and an empty result
' shows a message and sends the row through a separate toggle branch. Option Compare Text makes
' string comparisons in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class frmClientVerifyTransmit
    Inherits XtraForm

    ''' <summary>
    ''' Flips the hold state of the focused document. Either way cverify is reset to 0 and the
    ''' remark is emptied, so holding a row also removes its verification.
    ''' </summary>
    Private Sub RepReject_CheckedChanged(sender As Object, e As EventArgs) Handles RepReject.CheckedChanged
        ' A negative handle means no data row is focused, so nothing is changed.
        If grVwVerifyClient.FocusedRowHandle >= 0 Then

            Dim DocNumber As String = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCMDOC_NO").ToString
            Dim rowHandle As Integer

            ' Searches from row 0 in the first column for the document number, and the cells below
            ' are edited on the handle found there rather than on the focused handle. A negative
            ' result skips the edits but still refreshes the label.
            rowHandle = grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), DocNumber)
            With grVwVerifyClient
                If rowHandle >= 0 Then

                    ' A row already on hold (iHold = 1) is released to 0. Any other value puts it
                    ' on hold.
                    If .GetRowCellValue(rowHandle, "iHold") = 1 Then
                        .SetRowCellValue(rowHandle, "cverify", 0)
                        .SetRowCellValue(rowHandle, "cremarks", "")
                        .SetRowCellValue(rowHandle, "iHold", 0)
                    Else
                        .SetRowCellValue(rowHandle, "cverify", 0)
                        .SetRowCellValue(rowHandle, "cremarks", "")
                        .SetRowCellValue(rowHandle, "iHold", 1)


                        If mncount > 0 Then

                        End If
                    End If

                End If
                ' mncount is not changed in this handler, so the label only repeats the current
                ' count.
                lblText2.Text = "Count: " & mncount
            End With
        End If
    End Sub

    ''' <summary>
    ''' Toggles verification of the focused document. When the application check passes and the
    ''' stored status is 9, it first confirms with a status-specific query that the document is
    ''' still at the status its grid status implies.
    ''' </summary>
    Private Sub RepVerify_CheckStateChanged(sender As Object, e As EventArgs) Handles RepVerify.CheckStateChanged
        Dim strSQL As String = ""
        Dim strerrmsg As String = ""
        Dim ds As New DataTable
        Dim blnclosing As Boolean = False

        If grVwVerifyClient.FocusedRowHandle >= 0 Then
            Dim DocNumber As String = grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CCMDOC_NO").ToString
            ' Doubling single quotes keeps the number inside the SQL string literal, so AB'1
            ' becomes AB''1.
            Dim sqlDocNumber As String = DocNumber.Replace("'", "''")
            Dim rowHandle As Integer = grVwVerifyClient.LocateByValue(0, grVwVerifyClient.Columns(0), DocNumber)
            ' The grid's CSTATUS value selects which follow-up query runs below.
            Dim stat As Integer = CInt(grVwVerifyClient.GetRowCellValue(grVwVerifyClient.FocusedRowHandle, "CSTATUS"))

            ' Queries run only when gUserInfo(16) equals gc_strAppID. Otherwise blnclosing stays
            ' False and the ordinary toggle runs.
            If gUserInfo(16) = gc_strAppID Then

                strSQL = String.Empty
                strSQL &= "SELECT AAP_DOCCCM.CCMDOC_NO as Document_No, "
                strSQL &= "AAP_DOCCCM.CSTATUS as STATUS_TRANSACTION FROM AAP_DOCCCM "
                strSQL &= "WHERE AAP_DOCCCM.CCMDOC_NO = '" & sqlDocNumber & "'"
                ' When GtransactionLogCharacter is 1, GCommColChar and a fresh Rnd() value are
                ' appended, the plain text is logged, and the text is passed through EncryptSql
                ' and logged again. Each query below repeats this step, and the same flag goes to
                ' gf_GetDataTable.
                If GtransactionLogCharacter = 1 Then
                    glng_RandomNumber = Rnd()
                    strSQL &= GCommColChar & glng_RandomNumber
                    Logger.WriteLog(LogCategory.Debug, "SQL Data: " & strSQL)
                    strSQL = CommonCryptoEngine.EncryptSql(strSQL, "1")
                    Logger.WriteLog(LogCategory.Debug, "Command Text: " & strSQL)
                End If
                ds = gf_GetDataTable(strSQL, DBNAME, DBUserID, DBUserID, strerrmsg, GtransactionLogCharacter)
                ' The first row is read without a count check. The trimmed status text must equal
                ' "9" for any follow-up query to run.
                If ds.Rows(0)("STATUS_TRANSACTION").ToString.Trim = "9" Then
                    ' Grid status 1 expects the stored CSTATUS to be 13. This is a separate If, so
                    ' the chain that follows is still evaluated but matches none of its values for
                    ' stat 1.
                    If stat = 1 Then
                        strSQL = String.Empty
                        strSQL &= "SELECT AAP_DOCCCM.CCMDOC_NO,AAP_DOCCCM.CSTATUS FROM AAP_DOCCCM "
                        strSQL &= "WHERE AAP_DOCCCM.CCMDOC_NO = '" & sqlDocNumber & "'"
                        strSQL &= " AND CSTATUS = 13"
                        If GtransactionLogCharacter = 1 Then
                            glng_RandomNumber = Rnd()
                            strSQL &= GCommColChar & glng_RandomNumber
                            Logger.WriteLog(LogCategory.Debug, "SQL Data: " & strSQL)
                            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "1")
                            Logger.WriteLog(LogCategory.Debug, "Command Text: " & strSQL)
                        End If
                        ds = gf_GetDataTable(strSQL, DBNAME, DBUserID, DBUserID, strerrmsg, GtransactionLogCharacter)
                        ' No matching row means the document is not at the expected status. A
                        ' message is shown and the row goes through the closing branch below.
                        If ds.Rows.Count = 0 Then
                            Dim result2 As DialogResult = XtraMessageBox.Show("Document Already Verified or No Longer Exist", "" & Me.Text)
                            blnclosing = True
                        End If
                    End If

                    ' Grid status 2 or 3 expects stored CSTATUS 7.
                    If stat = 2 Or stat = 3 Then
                        strSQL = String.Empty
                        strSQL &= "SELECT AAP_DOCCCM.CCMDOC_NO, AAP_DOCCCM.CSTATUS FROM AAP_DOCCCM "
                        strSQL &= "WHERE AAP_DOCCCM.CCMDOC_NO = '" & sqlDocNumber & "'"
                        strSQL &= " AND CSTATUS = 7"
                        If GtransactionLogCharacter = 1 Then
                            glng_RandomNumber = Rnd()
                            strSQL &= GCommColChar & glng_RandomNumber
                            Logger.WriteLog(LogCategory.Debug, "SQL Data: " & strSQL)
                            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "1")
                            Logger.WriteLog(LogCategory.Debug, "Command Text: " & strSQL)
                        End If
                        ds = gf_GetDataTable(strSQL, DBNAME, DBUserID, DBUserID, strerrmsg, GtransactionLogCharacter)
                        If ds.Rows.Count = 0 Then
                            Dim result2 As DialogResult = XtraMessageBox.Show("Document Already Verified or No Longer Exist", "" & Me.Text)
                            blnclosing = True
                        End If

                    ElseIf stat = 4 Or stat = 5 Then
                        ' Grid status 4 or 5 expects stored CSTATUS 8.
                        strSQL = String.Empty
                        strSQL &= "SELECT AAP_DOCCCM.CCMDOC_NO, AAP_DOCCCM.CSTATUS FROM AAP_DOCCCM "
                        strSQL &= "WHERE AAP_DOCCCM.CCMDOC_NO = '" & sqlDocNumber & "'"
                        strSQL &= " AND CSTATUS = 8"
                        If GtransactionLogCharacter = 1 Then
                            glng_RandomNumber = Rnd()
                            strSQL &= GCommColChar & glng_RandomNumber
                            Logger.WriteLog(LogCategory.Debug, "SQL Data: " & strSQL)
                            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "1")
                            Logger.WriteLog(LogCategory.Debug, "Command Text: " & strSQL)
                        End If
                        ds = gf_GetDataTable(strSQL, DBNAME, DBUserID, DBUserID, strerrmsg, GtransactionLogCharacter)
                        If ds.Rows.Count = 0 Then
                            XtraMessageBox.Show("Document Already Verified or No Longer Exist", "" & Me.Text)
                            blnclosing = True
                        End If
                    ElseIf stat = 6 Or stat = 7 Then
                        ' For grid status 6 or 7 the filter gets both CSTATUS = 8 and CSTATUS = 7,
                        ' and both must hold for a row to return.
                        strSQL = String.Empty
                        strSQL &= "SELECT AAP_DOCCCM.CCMDOC_NO, AAP_DOCCCM.CSTATUS FROM AAP_DOCCCM "
                        strSQL &= "WHERE AAP_DOCCCM.CCMDOC_NO = '" & sqlDocNumber & "'"
                        strSQL &= " AND CSTATUS = 8"
                        strSQL &= " AND CSTATUS = 7"
                        If GtransactionLogCharacter = 1 Then
                            glng_RandomNumber = Rnd()
                            strSQL &= GCommColChar & glng_RandomNumber
                            Logger.WriteLog(LogCategory.Debug, "SQL Data: " & strSQL)
                            strSQL = CommonCryptoEngine.EncryptSql(strSQL, "1")
                            Logger.WriteLog(LogCategory.Debug, "Command Text: " & strSQL)
                        End If
                        ds = gf_GetDataTable(strSQL, DBNAME, DBUserID, DBUserID, strerrmsg, GtransactionLogCharacter)
                        If ds.Rows.Count = 0 Then
                            Dim result2 As DialogResult = XtraMessageBox.Show("Document Already Verified or No Longer Exist", "" & Me.Text)
                            blnclosing = True
                        End If

                    End If
                End If
            End If

            ' In this branch a row whose cverify is 0 stays cleared and mncount drops by one. Any
            ' other value sets cverify to 1 with the remark and adds one. For example, with
            ' mncount 3 and cverify 0 the count becomes 2.
            If blnclosing Then
                With grVwVerifyClient
                    If rowHandle >= 0 Then
                        If .GetRowCellValue(rowHandle, "cverify") = 0 Then
                            .SetRowCellValue(rowHandle, "cverify", 0)
                            .SetRowCellValue(rowHandle, "cremarks", "")
                            .SetRowCellValue(rowHandle, "iHold", 0)
                            mncount = mncount - 1
                        Else
                            .SetRowCellValue(rowHandle, "cverify", 1)
                            .SetRowCellValue(rowHandle, "cremarks", "Call for Closing")
                            .SetRowCellValue(rowHandle, "iHold", 0)
                            mncount = mncount + 1
                        End If
                        lblText2.Text = "Count: " & mncount
                    End If
                End With
            Else
                ' Ordinary toggle: cverify 1 becomes 0 and the count drops, and any other value
                ' becomes 1 with the remark and the count rises. With mncount 3, verifying an
                ' unverified row gives 4. iHold is cleared in both cases, so verifying also
                ' releases a hold.
                With grVwVerifyClient
                    If rowHandle >= 0 Then
                        If .GetRowCellValue(rowHandle, "cverify") = 1 Then
                            .SetRowCellValue(rowHandle, "cverify", 0)
                            .SetRowCellValue(rowHandle, "cremarks", "")
                            .SetRowCellValue(rowHandle, "iHold", 0)
                            mncount = mncount - 1
                        Else
                            .SetRowCellValue(rowHandle, "cverify", 1)
                            .SetRowCellValue(rowHandle, "cremarks", "Call for Closing")
                            .SetRowCellValue(rowHandle, "iHold", 0)
                            mncount = mncount + 1
                        End If

                        lblText2.Text = "Count: " & mncount
                    End If
                End With
            End If

        End If

    End Sub

End Class
