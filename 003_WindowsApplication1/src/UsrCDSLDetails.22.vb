' Manages the CDSL section of a client form: a freeze checkbox that controls its reason box, an
' exchange grid whose client-ID and name cells are checked against accmims.TBLCLIENTMSTR when
' focus leaves them, F2 lookup dialogs that fill those cells, and a checkbox that switches grid
' editing on or off. The grid cells are linked: the client-ID check or its F2 lookup writes the
' ccsConCdslId cell. The name check and the name lookup then filter on that cell, so a client ID
' must be resolved before a name can match. Every query follows the same path: when pubDBCentral =
' 1 it gets gStrEnrpt appended, is logged, and is encrypted with ccmConDefaultKey. Option Compare
' Text makes every = and <> string comparison here case-insensitive.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class UsrCDSLDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs both validation lookups; an empty string from GetRecord is treated as no matching
    ''' client.
    ''' </summary>
    Private objClsValidate As clsValidate


    ''' <summary>
    ''' With no logged-in user id nothing changes. Unchecking empties and disables the reason box,
    ''' so a cleared freeze never keeps an old reason.
    ''' </summary>
    Private Sub chkcdslbackofffreez_CheckedChanged(sender As Object, e As EventArgs) Handles chkcdslbackofffreez.CheckedChanged
        Try
            If pubUserInfo.UserId = "" Then
                Exit Sub
            Else
                If chkcdslbackofffreez.Checked = True Then
                    ctxtcdslbackofffreezreason.Enabled = True

                Else
                    ctxtcdslbackofffreezreason.Text = String.Empty
                    ctxtcdslbackofffreezreason.Enabled = False

                End If
            End If

            Exit Sub
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Validates the cell the user has just left, which is known from e.PrevFocusedColumn rather
    ''' than the newly focused column. Negative row handles, such as group rows or the new-item row,
    ''' are ignored.
    ''' </summary>
    Private Sub grvwcdslexchCMID_FocusedColumnChanged(sender As Object, e As FocusedColumnChangedEventArgs) Handles grvwcdslexchCMID.FocusedColumnChanged
        Try
            Dim strSql As String = ""
            Dim RetVal As String = ""
            If grvwcdslexchCMID.FocusedRowHandle < 0 Then Exit Sub
            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            If e.PrevFocusedColumn.FieldName = ccsConCdslClientId Then
                ' If the cell holds no value, ToString raises an exception, which the Catch passes
                ' to ShowErrorMessage.
                If grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslClientId).ToString.Trim <> "" Then
                    strSql = String.Empty
                    strSql &= " select PCLIENTID "
                    strSql &= " from accmims.TBLCLIENTMSTR "
                    ' Single quotes are doubled so the typed text stays inside the SQL literal;
                    ' for example, AB'1 becomes 'AB''1'.
                    strSql = strSql & " where PTRADINGAC = '" & grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslClientId).ToString.Trim.Replace("'", "''") & "' "
                    ' In central mode the text of a Rnd value (a number from 0 up to but not
                    ' including 1) is appended, the plain query is logged, and the encrypted form
                    ' is what GetRecord receives.
                    If pubDBCentral = 1 Then
                        gStrEnrpt = CStr(Rnd())
                        strSql &= "" & gStrEnrpt
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Crypto, "CDSL Client ID : " & strSql)
                        strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, ccmConDefaultKey)
                    End If
                    RetVal = objClsValidate.GetRecord(strSql, pubDBCentral)
                    ' On no match, the client ID is cleared, the Id is reset to 0 and focus
                    ' returns to the column just left, so the user must re-enter it.
                    If RetVal = "" Then
                        XtraMessageBox.Show("No Data Found", "FUNDZ")
                        grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslClientId, "")
                        grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslId, 0)
                        grvwcdslexchCMID.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    Else
                        grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslId, RetVal)
                    End If
                Else
                    ' A blank client ID leaves the Id at 0, which the name check below then
                    ' filters on.
                    grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslId, 0)
                    Exit Sub
                End If
            ElseIf e.PrevFocusedColumn.FieldName = ccsConCdslName Then
                If grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslName).ToString.Trim <> "" Then
                    strSql = ""
                    strSql &= " select PTRADINGAC from accmims.TBLCLIENTMSTR "
                    strSql = strSql & " where CLIENTNAME = '" & grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslName).ToString.Trim.Replace("'", "''") & "' "
                    strSql = strSql & " and PCLIENTID = '" & grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslId).ToString.Trim.Replace("'", "''") & "' "

                    If pubDBCentral = 1 Then
                        gStrEnrpt = CStr(Rnd())
                        strSql &= "" & gStrEnrpt
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Crypto, "CDSL Client ID : " & strSql)
                        strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, ccmConDefaultKey)
                    End If
                    RetVal = objClsValidate.GetRecord(strSql, pubDBCentral)
                    If RetVal = "" Then
                        XtraMessageBox.Show("No Data Found", "FUNDZ")
                        ' RetVal is empty here, so this clears the name cell.
                        grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslName, RetVal)
                        grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslCMID, "")
                        grvwcdslexchCMID.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    Else
                        grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslCMID, RetVal)
                    End If
                Else
                    grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslCMID, "")
                    Exit Sub

                End If
            End If

        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Only a bare Enter matches, because KeyData includes modifier keys. For example, with
    ''' RowCount 5 and focus on row 4, 4 = 5 - 1, so a new row is appended.
    ''' </summary>
    Private Sub grvwcdslexchCMID_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwcdslexchCMID.KeyDown
        If grvwcdslexchCMID.FocusedRowHandle < 0 Then Exit Sub
        Try
            If e.KeyData = Keys.Enter And grvwcdslexchCMID.FocusedRowHandle = CDbl(grvwcdslexchCMID.RowCount.ToString) - 1 Then grvwcdslexchCMID.AddNewRow()
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 opens a search over every client master row and writes the chosen pair into the current
    ''' row's Id and client-ID cells.
    ''' </summary>
    Private Sub repoctxtcdslexch_KeyDown(sender As Object, e As KeyEventArgs) Handles repoctxtcdslexch.KeyDown
        If grvwcdslexchCMID.FocusedRowHandle < 0 Then Exit Sub
        Dim comForm As New frmCommonSearch
        Try
            If pubUserInfo.UserId = "" Then
                Exit Sub
            Else
                ' KeyCode ignores modifiers, so Shift+F2 also opens the search.
                If e.KeyCode = Keys.F2 Then
                    Using frmSearch As New frmCommonSearch
                    Dim strValues() As String
                    Dim strSql As String = ""
                    strSql &= " select PCLIENTID,PTRADINGAC  "
                    strSql &= " from accmims.TBLCLIENTMSTR "
                    strSql &= ""
                    If pubDBCentral = 1 Then
                        gStrEnrpt = CStr(Rnd())
                        strSql &= "" & gStrEnrpt
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Crypto, "CDSL Client ID : " & strSql)
                        strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, ccmConDefaultKey)
                    End If
                    With frmSearch
                        g_KeyCode = ""
                        .pcSearchFormCap = "CDSL Client ID"
                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "PCLIENTID,PTRADINGAC"
                        .SearchSQL = strSql
                        Dim filterText As String = .ctxtSreachText.Text.ToUpper()
                        .OrderBy = ""

                        .ShowDialog()

                        ' An empty ResultList means nothing was picked; the Using block still
                        ' disposes the dialog on Exit Sub.
                        If .ResultList.Trim = "" Then
                            Exit Sub
                        Else
                            ' The first part goes to the Id cell and the second to the client-ID
                            ' cell. A result with fewer than two parts raises an index exception,
                            ' which is caught and shown.
                            strValues = Split(frmSearch.pcSearchRetString, ConColSeperator)
                            Dim strtemp As Object
                            strtemp = grvwcdslexchCMID.GetRowCellValue(0, ccsConCdslClientId)
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslId, strValues(0))
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslClientId, strValues(1))
                        End If
                    End With
                    End Using
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' F2 here lists only the names and trading accounts for the row's current Id, so it shows
    ''' nothing useful until the client ID is resolved.
    ''' </summary>
    Private Sub repoctxtcdslCMID_KeyDown(sender As Object, e As KeyEventArgs) Handles repoctxtcdslCMID.KeyDown
        If grvwcdslexchCMID.FocusedRowHandle < 0 Then Exit Sub
        Dim comForm As New frmCommonSearch
        Try
            If pubUserInfo.UserId = "" Then
                Exit Sub
            Else
                If e.KeyCode = Keys.F2 Then
                    Using frmSearch As New frmCommonSearch
                    Dim strValues() As String
                    Dim strSql As String = ""
                    strSql &= " select CLIENTNAME,PTRADINGAC  "
                    strSql &= " from accmims.TBLCLIENTMSTR  "
                    strSql = strSql & " where  PCLIENTID  = '" & grvwcdslexchCMID.GetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslId).ToString.Trim.Replace("'", "''") & "' "


                    If pubDBCentral = 1 Then
                        gStrEnrpt = CStr(Rnd())
                        strSql &= "" & gStrEnrpt
                        CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Crypto, "CDSL Client ID : " & strSql)
                        strSql = CCMService.Common.CommonCryptoEngine.EncryptSql(strSql, ccmConDefaultKey)
                    End If
                    With frmSearch
                        g_KeyCode = ""
                        .pcSearchFormCap = "CDSL Client ID"
                        .StartPosition = FormStartPosition.CenterParent
                        .SearchFiledsList = "CLIENTNAME,PTRADINGAC"
                        .SearchSQL = strSql
                        Dim filterText As String = .ctxtSreachText.Text.ToUpper()
                        .OrderBy = ""
                        ' Whether values are applied is decided by ResultList alone.
                        Dim rep As DialogResult = .ShowDialog

                        If .ResultList.Trim = "" Then
                            Exit Sub
                        Else
                            ' Part 0 fills the name cell and part 1 fills the CMID cell, matching
                            ' the order the name check produces.
                            strValues = Split(frmSearch.pcSearchRetString, ConColSeperator)
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslName, strValues(0))
                            grvwcdslexchCMID.SetRowCellValue(grvwcdslexchCMID.FocusedRowHandle, ccsConCdslCMID, strValues(1))
                        End If
                    End With
                    End Using
                End If
            End If
        Catch ex As Exception
            ShowErrorMessage(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' While unchecked, grid cells cannot be edited in place, so the in-cell editor F2 lookups can
    ''' only be reached while this box is checked.
    ''' </summary>
    Private Sub chkCDSLSMSTrust_CheckedChanged(sender As Object, e As EventArgs) Handles chkCDSLSMSTrust.CheckedChanged
        If chkCDSLSMSTrust.Checked = True Then
            grvwcdslexchCMID.OptionsBehavior.Editable = True
        Else
            grvwcdslexchCMID.OptionsBehavior.Editable = False
        End If
    End Sub

End Class
