' Option Compare Text makes the string comparisons below case-insensitive. The handlers validate
' and fill in details on a data-entry control. A 10-character PAN code is checked piece by piece
' against alpha and numeric masks. Relationship codes are picked through an F2 search dialog or
' checked against the LDRELFR table for the selected firm. A cheque print name is copied into bank
' detail grid rows. Most handlers do nothing while the shared gcBoxTaxApplicable flag is empty,
' and errors are written to the error log instead of being raised.
Option Compare Text
Imports DevExpress.XtraEditors
Imports CCMService.Common

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Shared query runner used by the grid relationship-code lookup in
    ''' grvwldreference_FocusedColumnChanged.
    ''' </summary>
    Dim lcIPO As clsValidate

    Private Sub ctxtldmasterpancode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldmasterpancode.Validating
        Try
            ' A blank code is accepted without any checks, so the field may be left empty.
            If ctxtldmasterpancode.Text.ToString.Trim = "" Then
                Exit Sub
            End If
            Dim lclsvalid As clsValidate.CustomValidationRule
            lclsvalid = New clsValidate.CustomValidationRule
            Dim llret As Boolean = False
            Dim lcStringMaskAlpha As String = App.lcMask_Alpha
            Dim lcStringMaskNum As String = App.lcMask_Num
            ' The tax-applicable flag is checked only after a non-blank entry is found, and an
            ' empty flag skips every format check.
            If gloUsrLDDetails.gcBoxTaxApplicable = "" Then
                Exit Sub
            End If
            ' The trimmed text must be exactly 10 characters. That guarantees the fixed Substring
            ' offsets below stay in range. Setting e.Cancel keeps focus in the field until the
            ' entry is corrected.
            If Len(sender.text.trim) < 10 Or Len(sender.text.trim) > 10 Then
                Dim ldresult As DialogResult = XtraMessageBox.Show(lcMsg_PANMustBe10Chars, "Validation : " & Me.Text)
                sender.Focus()
                e.Cancel = True
                Exit Sub
            End If
            ' The code is checked in three slices. For example, "ABCDE1234F" gives "ABCDE" checked
            ' against the alpha mask, "1234" against the numeric mask, and "F" against the alpha
            ' mask again.
            llret = lclsvalid.Validate(sender, sender.Text.ToString.Trim.Substring(0, 5), lcStringMaskAlpha, msgInvalidData, False)
            If llret = False Then
                Dim ldresult As DialogResult = XtraMessageBox.Show(lcMsg_PANName, "Validation : " & Me.Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
            llret = lclsvalid.Validate(sender, sender.Text.ToString.Trim.Substring(5, 4), lcStringMaskNum, msgInvalidData, False)
            If llret = False Then
                Dim ldresult As DialogResult = XtraMessageBox.Show(lcMsg_PANNum4Chars, "Validation : " & Me.Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
            llret = lclsvalid.Validate(sender, sender.Text.ToString.Trim.Substring(9, 1), lcStringMaskAlpha, "Validation : " & Me.Text, False)
            If llret = False Then
                Dim ldresult As DialogResult = XtraMessageBox.Show(lcMsg_PANLastAlphaChar, "Validation : " & Me.Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            ' An exception here is only logged, and e.Cancel stays unset, so focus is allowed to
            ' leave the field.
            WriteErrorLog(ex, Nothing)
        End Try

    End Sub
    Private Sub ctxtldrelationshipcode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtldrelationshipcode.KeyDown
        ' A new search dialog is built on every key press. The Finally block disposes it even when
        ' no F2 was pressed or an error occurs.
        Dim locommon As frmCommonSearch = New frmCommonSearch
        Try
            If gloUsrLDDetails.gcBoxTaxApplicable = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' The search dialog reads these shared globals to decide what to list and for
                ' which firm. The type is cleared again after the dialog closes so later searches
                ' start fresh.
                gcCommonSearchType = pcCommonSearchType.RELATIONCODE
                gcCallingCommonSearchFirmName = leldfirmname.EditValue.ToString
                Dim lbresult As DialogResult = locommon.ShowDialog(Me)
                gcCommonSearchType = ""
                ' An empty result means nothing was chosen. Otherwise element 0 is the name and
                ' element 1 is the code, so "Father|F" fills the code with F and the name with
                ' Father.
                If locommon.pcSearchRetString <> "" Then
                    Dim lcRetString() As String = Split(locommon.pcSearchRetString, "|", , CompareMethod.Text)
                    sender.Text = lcRetString(1).ToString()
                    ctxtldrelationshipcode.Text = lcRetString(1).ToString
                    ctxtldrelationshipname.Text = lcRetString(0).ToString
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        Finally
            locommon.Dispose()
        End Try
    End Sub
    Private Sub ctxtldrelationshipcode_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles ctxtldrelationshipcode.Validating
        Dim lcio As clsValidate = New clsValidate
        Dim lcQry As String = String.Empty
        Dim lcRetVal As String = String.Empty

        Try
            If gloUsrLDDetails.gcBoxTaxApplicable = "" Then
                Exit Sub
            End If
            ' Clearing the code also clears the displayed name so the two fields stay consistent.
            If ctxtldrelationshipcode.Text.ToString.Trim = "" Then
                ctxtldrelationshipname.Text = ""
                Exit Sub
            End If
            lcQry = String.Empty
            lcQry += vbCrLf & "select lfmrela_name from LDRELFR           "
            ' Single quotes are doubled so that a quote typed into the code cannot end the SQL
            ' literal early.
            lcQry += vbCrLf & "where    lfmrela_code = '" & ctxtldrelationshipcode.Text.Replace("'", "''") & "' "
            lcQry += vbCrLf & "   and   lfmrela_firmCode = '" & leldfirmname.EditValue.ToString.Trim().Replace("'", "''") & "' "
            ' For this application type a random lockid is appended, the plain query is logged,
            ' and the query is encrypted before it is sent.
            If gblApplicationType = ApplicationType.VELNERIO_DOMAIN_APPLICATION Then
                gbVLockCode = Rnd()
                lcQry += vbCrLf & "   and  lockid = " & gbVLockCode
                Logger.WriteLog(LogCategory.INFO, "Query string --- " & lcQry)
                lcQry = CommonCryptoEngine.EncryptSql(lcQry, CommonCryptoEngine.KEY)
            End If

            ' GetRecord returns the relationship name, or an empty string when no row matches the
            ' code and firm.
            lcRetVal = lcio.GetRecord(lcQry, gblApplicationType)

            If Not (lcRetVal = "") Then
                ctxtldrelationshipname.Text = lcRetVal
            Else
                ' The dialog's answer is never read. Whatever is clicked, the code and name are
                ' cleared and the validation is cancelled.
                Dim lbresult As DialogResult = XtraMessageBox.Show("Invalid Relationship code...!.." & vbCrLf & "Do you want to proceed ?", "Validation Alert...!")
                ctxtldrelationshipcode.Text = ""
                ctxtldrelationshipname.Text = ""
                ctxtldrelationshipcode.Focus()
                e.Cancel = True
            End If
            lcio = Nothing
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtchqprintname_EditValueChanged(sender As Object, e As EventArgs) Handles ctxtchqprintname.EditValueChanged
        Try
            Dim lcNM As String = String.Empty

            ' Raw text longer than 70 characters is cut to the first 69 characters of the trimmed
            ' text. A 75-character name therefore becomes 69 characters, while exactly 70 is kept
            ' whole.
            If ctxtchqprintname.Text.Length > 70 Then
                lcNM = RTrim(ctxtchqprintname.Text.Trim.Substring(0, 69))
            Else
                lcNM = ctxtchqprintname.Text.Trim()
            End If

            ' The name is copied into every row only when the grid is bound, has rows, and a bank
            ' has been chosen.
            If Not grConldbankdetails.DataSource Is Nothing Then
                If grVwldbankdetails.RowCount > 0 Then
                    If Not leldbankname.Text.ToString().Trim = "" Then
                        For liCurrentRow As Integer = 0 To grVwldbankdetails.RowCount - 1
                            grVwldbankdetails.SetRowCellValue(liCurrentRow, "chqprintname", RTrim(lcNM))
                        Next
                    End If
                End If
            End If
            ' The same copy is made into the multi-firm control's bank grid, reached through the
            ' shared gloUsrLDDetails object.
            If Not gloUsrLDDetails.loUsrMultiFirm.grConMFBankDetails.DataSource Is Nothing Then
                If Not gloUsrLDDetails.loUsrMultiFirm.leMFbankname.Text.ToString().Trim = "" Then
                    If gloUsrLDDetails.loUsrMultiFirm.grVwMFBankDetails.RowCount > 0 Then
                        For liCurrentRow As Integer = 0 To gloUsrLDDetails.loUsrMultiFirm.grVwMFBankDetails.RowCount - 1
                            gloUsrLDDetails.loUsrMultiFirm.grVwMFBankDetails.SetRowCellValue(liCurrentRow, "chqprintname", RTrim(lcNM))
                        Next
                    End If
                End If
            End If

        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub


    Private Sub repoldrefcode_KeyDown(sender As Object, e As KeyEventArgs) Handles repoldrefcode.KeyDown
        Dim locommon As frmCommonSearch = New frmCommonSearch
        Try
            If gloUsrLDDetails.gcBoxTaxApplicable = "" Then
                Exit Sub
            End If
            Dim lnFocusedRowHandle As Integer = grvwldreference.FocusedRowHandle
            ' A negative row handle means no ordinary data row has focus, so there is no row to
            ' write into.
            If lnFocusedRowHandle < 0 Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                If grvwldreference.FocusedColumn.FieldName = "relationcode" Then
                    gcCommonSearchType = pcCommonSearchType.RELATIONCODE
                    ' The typed text, uppercased, is passed to the search dialog as its starting
                    ' value.
                    gcCommonSearchValue = UCase(sender.Text)
                    gcCallingCommonSearchFirmName = leldfirmname.EditValue.Trim
                    locommon.ShowDialog(Me)
                    gcCommonSearchType = ""
                    If locommon.pcSearchRetString <> "" Then
                        Dim lcRetString() As String = Split(locommon.pcSearchRetString, "|", , CompareMethod.Text)
                        grvwldreference.SetRowCellValue(lnFocusedRowHandle, "relationcode", lcRetString(1).ToString())
                        ' The chosen code and name are written into the focused row, with the name
                        ' right-padded to 24 characters.
                        grvwldreference.SetRowCellValue(lnFocusedRowHandle, "relationname", lcRetString(0).ToString.PadRight(24))
                    End If
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        Finally
            locommon.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' This handler acts when focus leaves the relationcode column, checking the code just typed
    ''' against LDRELFR for the selected firm.
    ''' </summary>
    Private Sub grvwldreference_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldreference.FocusedColumnChanged
        Try
            Dim lAfterCellUpdate As String = String.Empty
            Dim lcRetVal As String = String.Empty
            Dim lnFocusedRowHandle As Integer = grvwldreference.FocusedRowHandle
            If lnFocusedRowHandle < 0 Or gloUsrLDDetails.gcBoxTaxApplicable = "" Then
                Exit Sub
            End If
            If e.PrevFocusedColumn.FieldName = "relationcode" Then
                ' A non-blank code triggers a lookup. A blank code just clears the relationship
                ' name.
                If grvwldreference.GetRowCellValue(lnFocusedRowHandle, "relationcode").ToString.Trim <> "" Then
                    lAfterCellUpdate = String.Empty
                    lAfterCellUpdate += vbCrLf & "select lfmrela_name from LDRELFR           "
                    ' Convert.ToString is used for the firm value, and single quotes in both the
                    ' firm and the code are doubled before they go into the SQL.
                    lAfterCellUpdate &= vbCrLf & "where    lfmrela_firmCode = '" & Convert.ToString(leldfirmname.EditValue).Replace("'", "''") & "' "
                    lAfterCellUpdate += vbCrLf & "   and   lfmrela_code = '" & grvwldreference.GetRowCellValue(lnFocusedRowHandle, "relationcode").ToString.Trim().Replace("'", "''") & "' "
                    ' This follows the same lockid, logging and encryption step as the text-box
                    ' lookup.
                    If gblApplicationType = ApplicationType.VELNERIO_DOMAIN_APPLICATION Then
                        gbVLockCode = Rnd()
                        lAfterCellUpdate += vbCrLf & "   and  lockid = " & gbVLockCode
                        Logger.WriteLog(LogCategory.INFO, "Query string --- " & lAfterCellUpdate)
                        lAfterCellUpdate = CommonCryptoEngine.EncryptSql(lAfterCellUpdate, CommonCryptoEngine.KEY)
                    End If
                    lcRetVal = lcIPO.GetRecord(lAfterCellUpdate, gblApplicationType)
                    If lcRetVal <> "" Then
                        grvwldreference.SetRowCellValue(lnFocusedRowHandle, "relationname", lcRetVal)
                    Else
                        ' An unknown code is wiped and focus is moved back to the relationcode
                        ' column so it can be re-entered.
                        XtraMessageBox.Show("Invalid Relationship code...!..", Me.Text)
                        grvwldreference.SetRowCellValue(lnFocusedRowHandle, "relationcode", "")
                        grvwldreference.FocusedColumn = grvwldreference.Columns("relationcode")
                        Exit Sub
                    End If
                Else
                    grvwldreference.SetRowCellValue(lnFocusedRowHandle, "relationname", "")
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub
End Class
