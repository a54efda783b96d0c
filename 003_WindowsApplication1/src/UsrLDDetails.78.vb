' Validation and lookup handlers for a details user control. Three UID editors are checked for
' length and a "_masked" marker, then masked through MaskData, and their nominee and guardian
' values are copied into the CDSL and NSDL detail controls according to
' clsCommonGlobal.mcidentifier. F2 in two grid repository editors opens frmCommonSearch and writes
' the returned date into the focused exchange row. Bank-name validation checks for duplicates and
' picks a default bank mode. Option Compare Text makes the "=" and InStr comparisons here
' case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.Data
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraGrid.Columns


Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' sender is typed Object, so EditValue, Properties, Tag and Focus are resolved late at run
    ''' time. Each rejection calls Focus and exits early, which skips masking and copying.
    ''' </summary>
    Private Sub ctxtlduniqueid_Validated(sender As Object, e As EventArgs) Handles ctxtlduniqueid.Validated, ctxtldguruid.Validated, ctxtldnomuid.Validated
        If sender.EditValue.Trim = "" Then Exit Sub
        Dim lcpos As Integer = 0
        ' InStr is 1-based and returns 0 when the text is absent. For "1234_masked" it returns 5,
        ' so any value that already carries the marker is rejected.
        lcpos = InStr(sender.EditValue, "_masked", CompareMethod.Text)
        If lcpos > 0 Then
            Dim ldr As DialogResult = XtraMessageBox.Show(ClsCommon.mcMessageMaskValue1, ClsCommon.mcMessageHeading2)
            sender.Focus()
            Exit Sub
        Else
            ' The length is measured on trimmed text, so an 11-character entry shows the message
            ' even if it was padded with spaces.
            If sender.EditValue.Trim.ToString.Length < 12 Then
                Dim ldr As DialogResult = XtraMessageBox.Show(ClsCommon.mcMessageIncorrectInstruction, ClsCommon.mcMessageHeading3)
                sender.Focus()
                Exit Sub
            Else
                ' The raw text is kept in AccessibleDescription before EditValue is replaced by
                ' the masked form. The CDSL copies below pass this description along, so the
                ' unmasked value travels with the masked one.
                sender.Properties.AccessibleDescription = sender.Text
                sender.EditValue = MaskData("UID", sender.Properties.AccessibleDescription)
                ' Each tag is compared with its own stored masked number. Tag comparison ignores
                ' case, but String.Contains is ordinal, so the check only applies when the text
                ' holds lowercase "aadhaar".
                If mcModuleInfo(16) = "CLD" Then
                    If sender.Tag = "Aadhaar" Then
                        If mcldmaskaadharnumber <> sender.EditValue And sender.Text.Contains("aadhaar") Then
                            XtraMessageBox.Show(ClsCommon.mcMessageLDUID, ClsCommon.mcMessageHeading2)
                            sender.Focus()
                            Exit Sub
                        End If
                    ElseIf sender.Tag = "Guardian Aadhaar" Then
                        If mcldgurmaskaadharnumber <> sender.EditValue And sender.Text.Contains("aadhaar") Then
                            XtraMessageBox.Show(ClsCommon.mcMessageLDUID, ClsCommon.mcMessageHeading2)
                            sender.Focus()
                            Exit Sub
                        End If
                    ElseIf sender.Tag = "Nominee Aadhaar" Then
                        If mcldnommaskaadharnumber <> sender.EditValue And sender.Text.Contains("aadhaar") Then
                            XtraMessageBox.Show(ClsCommon.mcMessageLDUID, ClsCommon.mcMessageHeading2)
                            sender.Focus()
                            Exit Sub
                        End If
                    End If
                End If
                If sender.Tag = "Nominee Aadhaar" Then
                    ' Cases 2 and 3 update only CDSL, 4 and 5 only NSDL, and 6 and 7 update both.
                    ' Any other identifier copies nothing.
                    Select Case clsCommonGlobal.mcidentifier
                        Case 2, 3
                            loUsrCDSLDetails.ctxtcdslnomineeuid.Text = ctxtldnomuid.Text
                            loUsrCDSLDetails.ctxtcdslnomineeuid.Properties.AccessibleDescription = ctxtldnomuid.Properties.AccessibleDescription
                        Case 4, 5
                            loUsrNSDLDetails.ctxtnsdl1stnomaadhaarid.Text = ctxtldnomuid.Text
                        Case 6, 7
                            loUsrCDSLDetails.ctxtcdslnomineeuid.Text = ctxtldnomuid.Text
                            loUsrCDSLDetails.ctxtcdslnomineeuid.Properties.AccessibleDescription = ctxtldnomuid.Properties.AccessibleDescription
                            loUsrNSDLDetails.ctxtnsdl1stnomaadhaarid.Text = ctxtldnomuid.Text
                    End Select
                ElseIf sender.Tag = "Guardian Aadhaar" Then
                    Select Case clsCommonGlobal.mcidentifier
                        Case 2, 3
                            loUsrCDSLDetails.ctxtcdslnomineeuid.Text = ctxtldnomuid.Text
                            loUsrCDSLDetails.ctxtcdslnomineeuid.Properties.AccessibleDescription = ctxtldnomuid.Properties.AccessibleDescription
                            loUsrCDSLDetails.ctxtcdslnomguruid.Text = ctxtldguruid.Text
                        Case 4, 5
                            loUsrNSDLDetails.ctxtnsdl1stnomaadhaarid.Text = ctxtldnomuid.Text
                        Case 6, 7
                            loUsrCDSLDetails.ctxtcdslnomineeuid.Text = ctxtldnomuid.Text
                            loUsrCDSLDetails.ctxtcdslnomineeuid.Properties.AccessibleDescription = ctxtldnomuid.Properties.AccessibleDescription
                            loUsrNSDLDetails.ctxtnsdl1stnomaadhaarid.Text = ctxtldnomuid.Text
                    End Select
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The focused row handle is read before the dialog opens, so the result goes to the row that
    ''' was focused at the key press. Without a transaction number the handler does nothing.
    ''' </summary>
    Private Sub Repoldfuturesegment_KeyDown(sender As Object, e As KeyEventArgs) Handles Repoldfuturesegment.KeyDown
        Dim loCommSearch As New frmCommonSearch
        Try
            Dim pnRowFocusedHandle As Integer = grVwldexchbase.FocusedRowHandle
            If mcTxnNo = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' The search condition is set only for the duration of the dialog and cleared
                ' afterwards, so later searches do not inherit it. mcCommFilterValue is not reset.
                mcCommSearchCondition = mcLastTraded
                mcCommFilterValue = leldfirmname.EditValue
                Dim ldr As DialogResult = loCommSearch.ShowDialog(Me)
                mcCommSearchCondition = ""
                If Not loCommSearch.pcSearchRetString = "" Then
                    ' Only the first pipe-separated field is used, so a result of "A|B" writes
                    ' "A".
                    Dim larrSrchPrty() As String = Split(loCommSearch.pcSearchRetString, "|")
                    grVwldexchbase.SetRowCellValue(pnRowFocusedHandle, "lddeflastdealingdate", larrSrchPrty(0).ToString)
                End If
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        Finally
            ' Finally disposes the search form on every path, including the early exit and a
            ' logged exception.
            loCommSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the futures handler, but it writes to the options last-dealing-date column.
    ''' </summary>
    Private Sub Repoldoptionsegment_KeyDown(sender As Object, e As KeyEventArgs) Handles Repoldoptionsegment.KeyDown
        Dim loCommSearch As New frmCommonSearch
        Try
            Dim pnRowFocusedHandle As Integer = grVwldexchbase.FocusedRowHandle
            If mcTxnNo = "" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                mcCommSearchCondition = mcLastTraded
                mcCommFilterValue = leldfirmname.EditValue
                Dim ldr As DialogResult = loCommSearch.ShowDialog(Me)
                mcCommSearchCondition = ""
                If Not loCommSearch.pcSearchRetString = "" Then
                    Dim larrSrchPrty() As String = Split(loCommSearch.pcSearchRetString, "|")
                    grVwldexchbase.SetRowCellValue(pnRowFocusedHandle, "lddefoplastdealingdate", larrSrchPrty(0).ToString)
                End If
            End If
        Catch ex As Exception
            ErrorLog(ex, Nothing)
        Finally
            loCommSearch.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' When the duplicate check fails, the account number is cleared. e.Cancel is never set, so
    ''' focus still leaves the editor.
    ''' </summary>
    Private Sub leldbankname_Validating(sender As Object, e As CancelEventArgs) Handles leldbankname.Validating
        If Not checkDuplicateRecord("bank", leldbankname.Text.ToString.Trim, ctxtldbankacno.Text.ToString.Trim) Then
            ctxtldbankacno.Text = ""
        Else
            ' Mode precedence: a bank name equal to the default or auto value gets the bank mode;
            ' otherwise a non-empty MICR code gets NEFT; otherwise NEFT/RTGS. Each choice is
            ' written to the editor and to row 0 of the bank grid.
            If mcModuleInfo(16) = "BackOffice" Then
                If leldbankname.EditValue.ToString.Trim = mcldbanknameDefVal Or leldbankname.EditValue.ToString.Trim = mcldbanknameautoval Then
                    Me.leldbankdefaultmode.Text = mcldbankmodeval
                    Me.leldbankdefaultmode.EditValue = mcldbankmodeval
                    Me.grVwldbankdetails.SetRowCellValue(0, "lddefbankmode", mcldbankmodeval)
                ElseIf ctxtldbankmicrcode.Text <> "" Then
                    Me.leldbankdefaultmode.Text = mcldneftmodeval
                    Me.leldbankdefaultmode.EditValue = mcldneftmodeval
                    Me.grVwldbankdetails.SetRowCellValue(0, "lddefbankmode", mcldneftmodeval)
                Else
                    Me.leldbankdefaultmode.Text = mcldneftrtgsmodeval
                    Me.leldbankdefaultmode.EditValue = mcldneftrtgsmodeval
                    Me.grVwldbankdetails.SetRowCellValue(0, "lddefbankmode", mcldneftrtgsmodeval)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only in the "BO" module: choosing the mcSelect placeholder unchecks the SEBI retain box. Any
    ''' other category leaves the box unchanged.
    ''' </summary>
    Private Sub leldclientpaycategory_Validating(sender As Object, e As CancelEventArgs) Handles leldclientpaycategory.Validating
        If mcModuleInfo(16) = "BO" Then
            If Me.leldclientpaycategory.Text = mcSelect Then Me.chkldsebi10000retain.Checked = False
        End If
    End Sub
End Class
