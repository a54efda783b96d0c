' Colours cells of grvwAuditBankDetails red where two columns of the same row disagree, so that
' mismatched values stand out as the grid paints. The RowCellStyle handler reads the selected
' indexes of ccboShowDetails and ccboReportType on every cell paint, so a new choice in either
' combo takes effect at the next repaint without any other call. Each report type has its own list
' of column pairs. For a cell in either column of a pair, the display texts of both cells are
' compared, and the painted cell turns red when they differ and the second column's text is not
' blank. Option Compare Text makes every string <> in this file a case-insensitive text
' comparison, so 'ab12' and 'AB12' count as equal.
Option Compare Text

Imports System.Drawing.Printing
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraPrinting

Partial Public Class frmAuditBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Runs once for each data cell as the grid draws it, so all of this work repeats for every
    ''' visible cell on every repaint. The event args carry the row handle and column of that single
    ''' cell, and setting e.Appearance here changes only that cell. The handler only ever assigns
    ''' Color.Red and never resets a colour, so cells that match keep the appearance the grid gave
    ''' them.
    ''' </summary>
    Private Sub grvwAuditBankDetails_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grvwAuditBankDetails.RowCellStyle
        ' Any exception raised while a cell is evaluated is caught and handed to CatchExp at the
        ' end, so it does not propagate out of the paint event.
        Try
            ' Only index 0 of ccboShowDetails turns colouring on. Any other index, including -1
            ' when nothing is selected, matches no Case, so no cell is changed.
            Dim ShowDetails As Integer = ccboShowDetails.SelectedIndex
            Select Case ShowDetails
                Case 0
                    ' ccboReportType picks which column pairs are checked. Indexes 0 to 4 each
                    ' have a block below. Any other index, such as -1 before a choice is made,
                    ' matches no Case and leaves every cell as the grid drew it.
                    Dim ReportType As Integer = ccboReportType.SelectedIndex
                    Select Case ReportType
                        ' Report type 0 checks seven pairs, each a Sheet1 column against its
                        ' counterpart: cheque, file, narration, amount, actual rate, total and
                        ' PaidToSwisher.
                        Case 0
                            ' The test is true for a cell in either column of the pair. Both cells
                            ' in the row therefore go through the same comparison and turn red
                            ' together. Cells of any other column skip the block.
                            If e.Column.FieldName = clmnSheet1CB.FieldName Or e.Column.FieldName = clmnChequeNo.FieldName Then
                                Dim strSheet1CB As String = String.Empty
                                Dim strChequeNumber As String = String.Empty
                                ' Display texts are compared, not the stored values, so the check
                                ' sees whatever formatting each column applies. Two values that
                                ' format to the same text pass even if the values behind them
                                ' differ.
                                strSheet1CB = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1CB.FieldName))
                                strChequeNumber = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnChequeNo.FieldName))

                                ' Trim followed by <> Nothing is a blank test, because in VB
                                ' Nothing compared with a String acts as an empty string. A
                                ' ChequeNo cell that is empty or holds only spaces therefore skips
                                ' the check. Example: Sheet1CB '10025' with ChequeNo '   ' trims
                                ' to '', so no red. With ChequeNo '10052' the cell is non-blank
                                ' and differs, so both cells go red.
                                If strChequeNumber.Trim <> Nothing Then
                                    ' The compared texts are not trimmed, and Option Compare Text
                                    ' makes the test case-insensitive. 'chq 10' against 'CHQ 10'
                                    ' passes, while 'CHQ 10' against 'CHQ 10 ' is flagged because
                                    ' of the trailing space.
                                    If strSheet1CB <> strChequeNumber Then
                                        ' Only the cell being painted is coloured here. Its
                                        ' partner gets the same red when the grid paints that
                                        ' column, because the pair test matches it too.
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' File pair: clmnFileNo is the guard. A row with a Sheet1File value
                            ' but no FileNo stays uncoloured, while an empty Sheet1File against a
                            ' filled FileNo is flagged.
                            If e.Column.FieldName = clmnSheet1File.FieldName Or e.Column.FieldName = clmnFileNo.FieldName Then
                                Dim strSheet1File As String = String.Empty
                                Dim strFileNum As String = String.Empty
                                strSheet1File = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1File.FieldName))
                                strFileNum = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnFileNo.FieldName))

                                If strFileNum.Trim <> Nothing Then
                                    If strSheet1File <> strFileNum Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' Narrations are compared as whole strings, so one extra word or inner
                            ' space marks both cells. A difference only in letter case does not.
                            If e.Column.FieldName = clmnSheet1Narration.FieldName Or e.Column.FieldName = clmnNarration.FieldName Then
                                Dim strSheet1Narration As String = String.Empty
                                Dim strNarration As String = String.Empty
                                strSheet1Narration = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Narration.FieldName))
                                strNarration = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarration.FieldName))

                                If strNarration.Trim <> Nothing Then
                                    If strSheet1Narration <> strNarration Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Amounts are compared as displayed text. If the two columns format
                            ' differently, 1500 shown as '1,500.00' in one and '1500' in the other
                            ' counts as a mismatch, even though the amounts are equal.
                            If e.Column.FieldName = clmnSheet1Amount.FieldName Or e.Column.FieldName = clmnAmount.FieldName Then
                                Dim strSheet1Amount As String = String.Empty
                                Dim strAmount As String = String.Empty
                                strSheet1Amount = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Amount.FieldName))
                                strAmount = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmount.FieldName))

                                If strAmount.Trim <> Nothing Then
                                    If strSheet1Amount <> strAmount Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' In this block strActualrt holds the Sheet1 rate and strShettrt holds
                            ' clmnActualRate. The blank guard is therefore on clmnActualRate, the
                            ' second column read, as in the other pairs.
                            If e.Column.FieldName = clmnSheet1AcutualRate.FieldName Or e.Column.FieldName = clmnActualRate.FieldName Then
                                Dim strActualrt As String = String.Empty
                                Dim strShettrt As String = String.Empty
                                strActualrt = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1AcutualRate.FieldName))
                                strShettrt = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnActualRate.FieldName))

                                If strShettrt.Trim <> Nothing Then
                                    If strActualrt <> strShettrt Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Total pair: a blank clmnTotal suppresses the check. Otherwise a
                            ' Sheet1 total of '2,000.00' against '2,000.50' turns both total cells
                            ' red.
                            If e.Column.FieldName = clmnSheet1tot.FieldName Or e.Column.FieldName = clmnTotal.FieldName Then
                                Dim strSheet1Tot As String = String.Empty
                                Dim strTotal As String = String.Empty
                                strSheet1Tot = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1tot.FieldName))
                                strTotal = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnTotal.FieldName))

                                If strTotal.Trim <> Nothing Then
                                    If strSheet1Tot <> strTotal Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' This is the last pair for report type 0. Cells in columns outside
                            ' these seven pairs keep their appearance under this report type.
                            If e.Column.FieldName = clmnSheet1PaidToSwisher.FieldName Or e.Column.FieldName = clmnPaidtoSwisher.FieldName Then
                                Dim strSheet1Paidtoswisher As String = String.Empty
                                Dim strPaidtoSwich As String = String.Empty
                                strSheet1Paidtoswisher = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1PaidToSwisher.FieldName))
                                strPaidtoSwich = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPaidtoSwisher.FieldName))

                                If strPaidtoSwich.Trim <> Nothing Then
                                    If strSheet1Paidtoswisher <> strPaidtoSwich Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                        ' Report type 1 drops the cheque and file pairs of type 0. It reuses the
                        ' Sheet1 amount, rate, total, PaidToSwisher and narration pairs and adds
                        ' PC number, account number, account name, DrCr, voucher amount, other
                        ' deduction and voucher narration pairs.
                        Case 1
                            ' PC number pair: clmnPCno is the guard. A Sheet2 PC number with an
                            ' empty clmnPCno is not flagged, but an empty Sheet2 value against a
                            ' filled clmnPCno is.
                            If e.Column.FieldName = clmnSheet2pcno.FieldName Or e.Column.FieldName = clmnPCno.FieldName Then
                                Dim strSheet2pcno As String = String.Empty
                                Dim strPCNo As String = String.Empty
                                strSheet2pcno = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet2pcno.FieldName))
                                strPCNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPCno.FieldName))

                                If strPCNo.Trim <> Nothing Then
                                    If strSheet2pcno <> strPCNo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' Same columns and rule as the amount pair of report type 0:
                            ' clmnAmount must be non-blank, and its display text must differ from
                            ' clmnSheet1Amount.
                            If e.Column.FieldName = clmnSheet1Amount.FieldName Or e.Column.FieldName = clmnAmount.FieldName Then
                                Dim strSheet1AmtVch As String = String.Empty
                                Dim strAmtVch As String = String.Empty
                                strSheet1AmtVch = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Amount.FieldName))
                                strAmtVch = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmount.FieldName))

                                If strAmtVch.Trim <> Nothing Then
                                    If strSheet1AmtVch <> strAmtVch Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' Rate pair as in report type 0. A rate shown as '0.5' in one column
                            ' and '0.50' in the other is a text mismatch and turns red.
                            If e.Column.FieldName = clmnSheet1AcutualRate.FieldName Or e.Column.FieldName = clmnActualRate.FieldName Then
                                Dim strSheet1RateVch As String = String.Empty
                                Dim strRateVch As String = String.Empty
                                strSheet1RateVch = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1AcutualRate.FieldName))
                                strRateVch = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnActualRate.FieldName))

                                If strRateVch.Trim <> Nothing Then
                                    If strSheet1RateVch <> strRateVch Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' Total pair, guarded by clmnTotal. Only its display text takes part,
                            ' so totals that round to the same shown value pass.
                            If e.Column.FieldName = clmnSheet1tot.FieldName Or e.Column.FieldName = clmnTotal.FieldName Then
                                Dim strSheet1TotVch As String = String.Empty
                                Dim strTotalVch As String = String.Empty
                                strSheet1TotVch = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1tot.FieldName))
                                strTotalVch = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnTotal.FieldName))

                                If strTotalVch.Trim <> Nothing Then
                                    If strSheet1TotVch <> strTotalVch Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' strPatoSwisheStCr holds the clmnSheet1PaidToSwisher text and
                            ' strSht1PaidToSwisher holds clmnPaidtoSwisher, whatever their names
                            ' suggest. The guard is on clmnPaidtoSwisher.
                            If e.Column.FieldName = clmnSheet1PaidToSwisher.FieldName Or e.Column.FieldName = clmnPaidtoSwisher.FieldName Then
                                Dim strPatoSwisheStCr As String = String.Empty
                                Dim strSht1PaidToSwisher As String = String.Empty
                                strPatoSwisheStCr = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1PaidToSwisher.FieldName))
                                strSht1PaidToSwisher = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPaidtoSwisher.FieldName))

                                If strSht1PaidToSwisher.Trim <> Nothing Then
                                    If strPatoSwisheStCr <> strSht1PaidToSwisher Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' Account number pair: strAuditAc reads clmnAccountNunmer and
                            ' straccNum reads clmnAudtAC, so an empty clmnAudtAC leaves the row
                            ' unmarked. An account number with a leading zero in one column only
                            ' counts as different text.
                            If e.Column.FieldName = clmnAccountNunmer.FieldName Or e.Column.FieldName = clmnAudtAC.FieldName Then
                                Dim strAuditAc As String = String.Empty
                                Dim straccNum As String = String.Empty
                                strAuditAc = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAccountNunmer.FieldName))
                                straccNum = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAudtAC.FieldName))

                                If straccNum.Trim <> Nothing Then
                                    If strAuditAc <> straccNum Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' Account name pair: strAudtACNme reads clmnAccName and strAccName
                            ' reads clmnAudtACNme, so the guard is the clmnAudtACNme text. 'main
                            ' account' against 'MAIN ACCOUNT' passes under Option Compare Text.
                            If e.Column.FieldName = clmnAccName.FieldName Or e.Column.FieldName = clmnAudtACNme.FieldName Then
                                Dim strAudtACNme As String = String.Empty
                                Dim strAccName As String = String.Empty
                                strAudtACNme = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAccName.FieldName))
                                strAccName = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAudtACNme.FieldName))

                                If strAccName.Trim <> Nothing Then
                                    If strAudtACNme <> strAccName Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' DrCr pair: strDrCrVoucher reads clmnDrCr and the guard strDrCr reads
                            ' clmnDrCrVoucher. 'dr' against 'Dr' passes, while 'Dr' against 'Cr'
                            ' turns both cells red.
                            If e.Column.FieldName = clmnDrCr.FieldName Or e.Column.FieldName = clmnDrCrVoucher.FieldName Then
                                Dim strDrCrVoucher As String = String.Empty
                                Dim strDrCr As String = String.Empty
                                strDrCrVoucher = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnDrCr.FieldName))
                                strDrCr = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnDrCrVoucher.FieldName))

                                If strDrCr.Trim <> Nothing Then
                                    If strDrCrVoucher <> strDrCr Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Voucher amount against clmnAmountSheet2, guarded by clmnAmountSheet2
                            ' being non-blank. This pair is independent of the Sheet1 amount pair
                            ' above and can flag different cells in the same row.
                            If e.Column.FieldName = clmnAmountVoucher.FieldName Or e.Column.FieldName = clmnAmountSheet2.FieldName Then
                                Dim strAmountSheet2rt As String = String.Empty
                                Dim strSheet1Amourt As String = String.Empty
                                strAmountSheet2rt = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmountVoucher.FieldName))
                                strSheet1Amourt = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmountSheet2.FieldName))

                                If strSheet1Amourt.Trim <> Nothing Then
                                    If strAmountSheet2rt <> strSheet1Amourt Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            If e.Column.FieldName = clmnAmountVoucher.FieldName Or e.Column.FieldName = clmnAmountSheet2.FieldName Then
                                Dim strAmountSht2rt As String = String.Empty
                                Dim strSheet1Amourt As String = String.Empty
                                strAmountSht2rt = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmountVoucher.FieldName))
                                strSheet1Amourt = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmountSheet2.FieldName))

                                If strSheet1Amourt.Trim <> Nothing Then
                                    If strAmountSht2rt <> strSheet1Amourt Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' Narration pair as in report type 0, guarded by clmnNarration. A cell
                            ' of this pair is red exactly when the whole texts differ other than
                            ' by case.
                            If e.Column.FieldName = clmnSheet1Narration.FieldName Or e.Column.FieldName = clmnNarration.FieldName Then
                                Dim strSheet1NarrationSht2 As String = String.Empty
                                Dim strNarrationSht2 As String = String.Empty
                                strSheet1NarrationSht2 = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Narration.FieldName))
                                strNarrationSht2 = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarration.FieldName))

                                If strNarrationSht2.Trim <> Nothing Then
                                    If strSheet1NarrationSht2 <> strNarrationSht2 Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' strOtherDeductionSht2 holds clmnSheet1OtherDeduction and
                            ' strSheet1OtDtSht2 holds clmnOtherDeductionSheet2, the guard column.
                            ' A Sheet1 deduction with no Sheet2 deduction is not flagged.
                            If e.Column.FieldName = clmnSheet1OtherDeduction.FieldName Or e.Column.FieldName = clmnOtherDeductionSheet2.FieldName Then
                                Dim strOtherDeductionSht2 As String = String.Empty
                                Dim strSheet1OtDtSht2 As String = String.Empty
                                strOtherDeductionSht2 = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1OtherDeduction.FieldName))
                                strSheet1OtDtSht2 = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnOtherDeductionSheet2.FieldName))

                                If strSheet1OtDtSht2.Trim <> Nothing Then
                                    If strOtherDeductionSht2 <> strSheet1OtDtSht2 Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If
                            ' Voucher narration against clmnNarrationSheet2, with the Sheet2
                            ' column as guard. This pair and the Sheet1 narration pair are tested
                            ' separately, so a row can show red in one pair of narration cells and
                            ' not the other.
                            If e.Column.FieldName = clmnNarrationVoucher.FieldName Or e.Column.FieldName = clmnNarrationSheet2.FieldName Then
                                Dim strVoucherNarration As String = String.Empty
                                Dim strNarration As String = String.Empty
                                strVoucherNarration = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarrationVoucher.FieldName))
                                strNarration = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarrationSheet2.FieldName))

                                If strNarration.Trim <> Nothing Then
                                    If strVoucherNarration <> strNarration Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                        ' Report type 2 reuses the cheque, narration, file, amount, rate, total
                        ' and PaidToSwisher pairs of type 0. It adds clmnSheetCB against
                        ' clmnChequenoSheet2 and clmnExclusive8PerLess against clmnExclvoughall.
                        Case 2
                            ' Cheque pair as in report type 0: clmnChequeNo is the guard, and its
                            ' text is compared untrimmed with clmnSheet1CB.
                            If e.Column.FieldName = clmnSheet1CB.FieldName Or e.Column.FieldName = clmnChequeNo.FieldName Then
                                Dim strShtCBHallPrint As String = String.Empty
                                Dim strChqNoHallPrint As String = String.Empty
                                strShtCBHallPrint = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1CB.FieldName))
                                strChqNoHallPrint = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnChequeNo.FieldName))

                                If strChqNoHallPrint.Trim <> Nothing Then
                                    If strShtCBHallPrint <> strChqNoHallPrint Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Narration pair guarded by clmnNarration. strNarVchNo holds the
                            ' Sheet1 narration text.
                            If e.Column.FieldName = clmnSheet1Narration.FieldName Or e.Column.FieldName = clmnNarration.FieldName Then
                                Dim strNarVchNo As String = String.Empty
                                Dim strNarrNo3 As String = String.Empty
                                strNarVchNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Narration.FieldName))
                                strNarrNo3 = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarration.FieldName))

                                If strNarrNo3.Trim <> Nothing Then
                                    If strNarVchNo <> strNarrNo3 Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' File pair guarded by clmnFileNo. 'F-12' against 'f-12' passes, while
                            ' 'F-12' against 'F12' is flagged.
                            If e.Column.FieldName = clmnSheet1File.FieldName Or e.Column.FieldName = clmnFileNo.FieldName Then
                                Dim strShtFile As String = String.Empty
                                Dim strFileNo As String = String.Empty
                                strShtFile = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1File.FieldName))
                                strFileNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnFileNo.FieldName))

                                If strFileNo.Trim <> Nothing Then
                                    If strShtFile <> strFileNo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Amount pair guarded by clmnAmount. strSht3Amount holds
                            ' clmnSheet1Amount, not a separate sheet column.
                            If e.Column.FieldName = clmnSheet1Amount.FieldName Or e.Column.FieldName = clmnAmount.FieldName Then
                                Dim strSht3Amount As String = String.Empty
                                Dim strVchAmount As String = String.Empty
                                strSht3Amount = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Amount.FieldName))
                                strVchAmount = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmount.FieldName))

                                If strVchAmount.Trim <> Nothing Then
                                    If strSht3Amount <> strVchAmount Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Rate pair guarded by clmnActualRate. strSht3Rate reads
                            ' clmnSheet1AcutualRate.
                            If e.Column.FieldName = clmnSheet1AcutualRate.FieldName Or e.Column.FieldName = clmnActualRate.FieldName Then
                                Dim strSht3Rate As String = String.Empty
                                Dim strVchRate As String = String.Empty
                                strSht3Rate = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1AcutualRate.FieldName))
                                strVchRate = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnActualRate.FieldName))

                                If strVchRate.Trim <> Nothing Then
                                    If strSht3Rate <> strVchRate Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Total pair guarded by clmnTotal, compared as shown text.
                            If e.Column.FieldName = clmnSheet1tot.FieldName Or e.Column.FieldName = clmnTotal.FieldName Then
                                Dim strSht3Tot As String = String.Empty
                                Dim strVchTot As String = String.Empty
                                strSht3Tot = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1tot.FieldName))
                                strVchTot = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnTotal.FieldName))

                                If strVchTot.Trim <> Nothing Then
                                    If strSht3Tot <> strVchTot Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' PaidToSwisher pair guarded by clmnPaidtoSwisher. An empty Sheet1
                            ' value against a filled clmnPaidtoSwisher is flagged, but the reverse
                            ' is not.
                            If e.Column.FieldName = clmnSheet1PaidToSwisher.FieldName Or e.Column.FieldName = clmnPaidtoSwisher.FieldName Then
                                Dim strSht3Paid As String = String.Empty
                                Dim strVchPaid As String = String.Empty
                                strSht3Paid = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1PaidToSwisher.FieldName))
                                strVchPaid = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPaidtoSwisher.FieldName))

                                If strVchPaid.Trim <> Nothing Then
                                    If strSht3Paid <> strVchPaid Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' A second cheque pair, clmnSheetCB against clmnChequenoSheet2,
                            ' separate from the Sheet1CB pair. The guard is clmnChequenoSheet2, so
                            ' the row is marked only when that column has text and it differs.
                            If e.Column.FieldName = clmnSheetCB.FieldName Or e.Column.FieldName = clmnChequenoSheet2.FieldName Then
                                Dim strShettCB As String = String.Empty
                                Dim strShtVchChq As String = String.Empty
                                strShettCB = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheetCB.FieldName))
                                strShtVchChq = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnChequenoSheet2.FieldName))

                                If strShtVchChq.Trim <> Nothing Then
                                    If strShettCB <> strShtVchChq Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' clmnExclusive8PerLess against clmnExclvoughall, guarded by
                            ' clmnExclvoughall. No arithmetic is done on either value, so any
                            ' rounding or formatting difference visible in the cells counts as a
                            ' mismatch.
                            If e.Column.FieldName = clmnExclusive8PerLess.FieldName Or e.Column.FieldName = clmnExclvoughall.FieldName Then
                                Dim strExLuvoucher As String = String.Empty
                                Dim strExcl8voughall As String = String.Empty
                                strExLuvoucher = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnExclusive8PerLess.FieldName))
                                strExcl8voughall = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnExclvoughall.FieldName))

                                If strExcl8voughall.Trim <> Nothing Then
                                    If strExLuvoucher <> strExcl8voughall Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If


                        ' Report type 3 reuses the cheque, narration, file, amount, rate, total,
                        ' PaidToSwisher and account number pairs. It adds account and party names,
                        ' DrCr, sheet file, voucher file number, PaidToSwisherSheet2 against
                        ' OtherDeduct, and voucher narration pairs.
                        Case 3

                            ' Cheque pair guarded by clmnChequeNo. strsht1CB holds clmnSheet1CB.
                            If e.Column.FieldName = clmnSheet1CB.FieldName Or e.Column.FieldName = clmnChequeNo.FieldName Then
                                Dim strsht1CB As String = String.Empty
                                Dim strChqNo As String = String.Empty
                                strsht1CB = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1CB.FieldName))
                                strChqNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnChequeNo.FieldName))

                                If strChqNo.Trim <> Nothing Then
                                    If strsht1CB <> strChqNo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Narration pair guarded by clmnNarration. strShtNarra holds the
                            ' Sheet1 narration text.
                            If e.Column.FieldName = clmnSheet1Narration.FieldName Or e.Column.FieldName = clmnNarration.FieldName Then
                                Dim strShtNarra As String = String.Empty
                                Dim strNarraVo As String = String.Empty
                                strShtNarra = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Narration.FieldName))
                                strNarraVo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarration.FieldName))

                                If strNarraVo.Trim <> Nothing Then
                                    If strShtNarra <> strNarraVo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' File pair guarded by clmnFileNo. strShtFileNO holds clmnSheet1File.
                            If e.Column.FieldName = clmnSheet1File.FieldName Or e.Column.FieldName = clmnFileNo.FieldName Then
                                Dim strShtFileNO As String = String.Empty
                                Dim strFileNo As String = String.Empty
                                strShtFileNO = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1File.FieldName))
                                strFileNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnFileNo.FieldName))

                                If strFileNo.Trim <> Nothing Then
                                    If strShtFileNO <> strFileNo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Compares clmnAccName with clmnAuditACNme; the guard is
                            ' clmnAuditACNme. Both cells turn red whenever their display texts
                            ' differ and clmnAuditACNme is not blank.
                            If e.Column.FieldName = clmnAccName.FieldName Or e.Column.FieldName = clmnAuditACNme.FieldName Then
                                Dim strShtAccNo As String = String.Empty
                                Dim strAudctAc As String = String.Empty
                                strShtAccNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAccName.FieldName))
                                strAudctAc = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAuditACNme.FieldName))

                                If strAudctAc.Trim <> Nothing Then
                                    If strShtAccNo <> strAudctAc Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Party name pair: strShtaPAr reads clmnPartyName and the guard
                            ' strSht2P reads clmnPArtyNme. Names differing only by case match, but
                            ' a doubled inner space does not.
                            If e.Column.FieldName = clmnPartyName.FieldName Or e.Column.FieldName = clmnPArtyNme.FieldName Then
                                Dim strShtaPAr As String = String.Empty
                                Dim strSht2P As String = String.Empty
                                strShtaPAr = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPartyName.FieldName))
                                strSht2P = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPArtyNme.FieldName))

                                If strSht2P.Trim <> Nothing Then
                                    If strShtaPAr <> strSht2P Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If


                            ' Amount pair guarded by clmnAmount. strSht1AM reads clmnSheet1Amount.
                            If e.Column.FieldName = clmnSheet1Amount.FieldName Or e.Column.FieldName = clmnAmount.FieldName Then
                                Dim strSht1AM As String = String.Empty
                                Dim strVchAM As String = String.Empty
                                strSht1AM = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Amount.FieldName))
                                strVchAM = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmount.FieldName))

                                If strVchAM.Trim <> Nothing Then
                                    If strSht1AM <> strVchAM Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Rate pair guarded by clmnActualRate, compared as shown text.
                            If e.Column.FieldName = clmnSheet1AcutualRate.FieldName Or e.Column.FieldName = clmnActualRate.FieldName Then
                                Dim strSht1Rt As String = String.Empty
                                Dim strVchRt As String = String.Empty
                                strSht1Rt = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1AcutualRate.FieldName))
                                strVchRt = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnActualRate.FieldName))

                                If strVchRt.Trim <> Nothing Then
                                    If strSht1Rt <> strVchRt Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Total pair guarded by clmnTotal.
                            If e.Column.FieldName = clmnSheet1tot.FieldName Or e.Column.FieldName = clmnTotal.FieldName Then
                                Dim strSht1Tot As String = String.Empty
                                Dim strVchTot As String = String.Empty
                                strSht1Tot = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1tot.FieldName))
                                strVchTot = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnTotal.FieldName))

                                If strVchTot.Trim <> Nothing Then
                                    If strSht1Tot <> strVchTot Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' PaidToSwisher pair guarded by clmnPaidtoSwisher.
                            If e.Column.FieldName = clmnSheet1PaidToSwisher.FieldName Or e.Column.FieldName = clmnPaidtoSwisher.FieldName Then
                                Dim strSht1Paid As String = String.Empty
                                Dim strVchPaid As String = String.Empty
                                strSht1Paid = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1PaidToSwisher.FieldName))
                                strVchPaid = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPaidtoSwisher.FieldName))

                                If strVchPaid.Trim <> Nothing Then
                                    If strSht1Paid <> strVchPaid Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Account number pair as in report type 1: clmnAccountNunmer against
                            ' the guard clmnAudtAC.
                            If e.Column.FieldName = clmnAccountNunmer.FieldName Or e.Column.FieldName = clmnAudtAC.FieldName Then
                                Dim strShtAc As String = String.Empty
                                Dim strShtaa As String = String.Empty
                                strShtAc = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAccountNunmer.FieldName))
                                strShtaa = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAudtAC.FieldName))

                                If strShtaa.Trim <> Nothing Then
                                    If strShtAc <> strShtaa Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' DrCr pair: clmnDrCrSheet2 against the guard clmnDrCrHallPrint. An
                            ' empty HallPrint value leaves both cells as drawn.
                            If e.Column.FieldName = clmnDrCrSheet2.FieldName Or e.Column.FieldName = clmnDrCrHallPrint.FieldName Then
                                Dim strDrSht1 As String = String.Empty
                                Dim strdrCRShtSeVouc As String = String.Empty
                                strDrSht1 = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnDrCrSheet2.FieldName))
                                strdrCRShtSeVouc = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnDrCrHallPrint.FieldName))

                                If strdrCRShtSeVouc.Trim <> Nothing Then
                                    If strDrSht1 <> strdrCRShtSeVouc Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' clmnSheetFile against the guard clmnShtHallVchFile. This pair is
                            ' separate from the Sheet1File pair above, so either pair can flag on
                            ' its own.
                            If e.Column.FieldName = clmnSheetFile.FieldName Or e.Column.FieldName = clmnShtHallVchFile.FieldName Then
                                Dim strShtFileHall As String = String.Empty
                                Dim strVchFileHall As String = String.Empty
                                strShtFileHall = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheetFile.FieldName))
                                strVchFileHall = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnShtHallVchFile.FieldName))

                                If strVchFileHall.Trim <> Nothing Then
                                    If strShtFileHall <> strVchFileHall Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' clmnVoucherFileNumber against the guard clmnFileNoSheet2. The Sheet2
                            ' file number must be non-blank for the voucher value to be checked.
                            If e.Column.FieldName = clmnVoucherFileNumber.FieldName Or e.Column.FieldName = clmnFileNoSheet2.FieldName Then
                                Dim strVoucherFileNumber As String = String.Empty
                                Dim strFileNumSht2 As String = String.Empty
                                strVoucherFileNumber = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnVoucherFileNumber.FieldName))
                                strFileNumSht2 = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnFileNoSheet2.FieldName))

                                If strFileNumSht2.Trim <> Nothing Then
                                    If strVoucherFileNumber <> strFileNumSht2 Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Pairs two differently named columns, clmnPaidToSwisherSheet2 and
                            ' clmnOtherDeduct. The row is marked only when clmnOtherDeduct has
                            ' text and its display text differs from clmnPaidToSwisherSheet2.
                            If e.Column.FieldName = clmnPaidToSwisherSheet2.FieldName Or e.Column.FieldName = clmnOtherDeduct.FieldName Then
                                Dim strPaidSwisherSht2 As String = String.Empty
                                Dim strosthdety As String = String.Empty
                                strPaidSwisherSht2 = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPaidToSwisherSheet2.FieldName))
                                strosthdety = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnOtherDeduct.FieldName))

                                If strosthdety.Trim <> Nothing Then
                                    If strPaidSwisherSht2 <> strosthdety Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Voucher narration against the guard clmnNarrationSheet2. The
                            ' variable names strExchalHMo and strExvchallMO do not reflect these
                            ' columns.
                            If e.Column.FieldName = clmnNarrationVoucher.FieldName Or e.Column.FieldName = clmnNarrationSheet2.FieldName Then
                                Dim strExchalHMo As String = String.Empty
                                Dim strExvchallMO As String = String.Empty
                                strExchalHMo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarrationVoucher.FieldName))
                                strExvchallMO = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarrationSheet2.FieldName))

                                If strExvchallMO.Trim <> Nothing Then
                                    If strExchalHMo <> strExvchallMO Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If


                        ' Report type 4 reuses the cheque, narration, file, amount, rate, total
                        ' and PaidToSwisher pairs. It adds PC number, Sheet4 account number,
                        ' account name, party, amount, DrCr and narration pairs, and payment mode,
                        ' meeting year and meeting month pairs.
                        Case 4
                            ' Cheque pair guarded by clmnChequeNo. strCBCHne holds clmnSheet1CB.
                            If e.Column.FieldName = clmnSheet1CB.FieldName Or e.Column.FieldName = clmnChequeNo.FieldName Then
                                Dim strCBCHne As String = String.Empty
                                Dim strChNO As String = String.Empty
                                strCBCHne = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1CB.FieldName))
                                strChNO = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnChequeNo.FieldName))

                                If strChNO.Trim <> Nothing Then
                                    If strCBCHne <> strChNO Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Narration pair guarded by clmnNarration.
                            If e.Column.FieldName = clmnSheet1Narration.FieldName Or e.Column.FieldName = clmnNarration.FieldName Then
                                Dim strShtNarra As String = String.Empty
                                Dim strNarraVo As String = String.Empty
                                strShtNarra = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Narration.FieldName))
                                strNarraVo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarration.FieldName))

                                If strNarraVo.Trim <> Nothing Then
                                    If strShtNarra <> strNarraVo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' File pair guarded by clmnFileNo. strFlShtNo holds clmnSheet1File.
                            If e.Column.FieldName = clmnSheet1File.FieldName Or e.Column.FieldName = clmnFileNo.FieldName Then
                                Dim strFlShtNo As String = String.Empty
                                Dim strFilVchNo As String = String.Empty
                                strFlShtNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1File.FieldName))
                                strFilVchNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnFileNo.FieldName))

                                If strFilVchNo.Trim <> Nothing Then
                                    If strFlShtNo <> strFilVchNo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' PC number pair: clmnPCNo91 against the guard clmnPCNoMO. An empty
                            ' clmnPCNoMO leaves the row unmarked.
                            If e.Column.FieldName = clmnPCNo91.FieldName Or e.Column.FieldName = clmnPCNoMO.FieldName Then
                                Dim strNoPcNo As String = String.Empty
                                Dim strStpcNo As String = String.Empty
                                strNoPcNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPCNo91.FieldName))
                                strStpcNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPCNoMO.FieldName))

                                If strStpcNo.Trim <> Nothing Then
                                    If strNoPcNo <> strStpcNo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Account number pair: clmnSheet4AccNo against the guard
                            ' clmnAuditACMO. This uses different columns from the account pair in
                            ' report types 1 and 3.
                            If e.Column.FieldName = clmnSheet4AccNo.FieldName Or e.Column.FieldName = clmnAuditACMO.FieldName Then
                                Dim strShtAccNo As String = String.Empty
                                Dim strAudctAc As String = String.Empty
                                strShtAccNo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet4AccNo.FieldName))
                                strAudctAc = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAuditACMO.FieldName))

                                If strAudctAc.Trim <> Nothing Then
                                    If strShtAccNo <> strAudctAc Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Account name pair: clmnSheet4AccName against the guard
                            ' clmnAuditACNmeMO, compared case-insensitively and untrimmed.
                            If e.Column.FieldName = clmnSheet4AccName.FieldName Or e.Column.FieldName = clmnAuditACNmeMO.FieldName Then
                                Dim strShtAc As String = String.Empty
                                Dim strShtaa As String = String.Empty
                                strShtAc = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet4AccName.FieldName))
                                strShtaa = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAuditACNmeMO.FieldName))

                                If strShtaa.Trim <> Nothing Then
                                    If strShtAc <> strShtaa Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Party pair: clmnSheet4Party against the guard clmnPartyNmeMO.
                            If e.Column.FieldName = clmnSheet4Party.FieldName Or e.Column.FieldName = clmnPartyNmeMO.FieldName Then
                                Dim strShtaPAr As String = String.Empty
                                Dim strSht2P As String = String.Empty
                                strShtaPAr = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet4Party.FieldName))
                                strSht2P = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPartyNmeMO.FieldName))

                                If strSht2P.Trim <> Nothing Then
                                    If strShtaPAr <> strSht2P Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Sheet4 amount against the guard clmnAmountMO. This is independent of
                            ' the Sheet1 amount pair further down, so a row can show red in one
                            ' pair of amount cells and not the other.
                            If e.Column.FieldName = clmnSheet4Amount.FieldName Or e.Column.FieldName = clmnAmountMO.FieldName Then
                                Dim strSht1AM As String = String.Empty
                                Dim strVchAM As String = String.Empty
                                strSht1AM = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet4Amount.FieldName))
                                strVchAM = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmountMO.FieldName))

                                If strVchAM.Trim <> Nothing Then
                                    If strSht1AM <> strVchAM Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' DrCr pair: clmnSheet4DrCr against the guard clmnDrCrMO. 'cr' against
                            ' 'Cr' passes, 'Cr' against 'Dr' is flagged.
                            If e.Column.FieldName = clmnSheet4DrCr.FieldName Or e.Column.FieldName = clmnDrCrMO.FieldName Then
                                Dim strDrSht1 As String = String.Empty
                                Dim strdrCRShtSeVouc As String = String.Empty
                                strDrSht1 = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet4DrCr.FieldName))
                                strdrCRShtSeVouc = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnDrCrMO.FieldName))

                                If strdrCRShtSeVouc.Trim <> Nothing Then
                                    If strDrSht1 <> strdrCRShtSeVouc Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Sheet1 amount pair, also checked under this report type. strAmountMo
                            ' reads clmnAmount, not clmnAmountMO.
                            If e.Column.FieldName = clmnSheet1Amount.FieldName Or e.Column.FieldName = clmnAmount.FieldName Then
                                Dim strSht4Amount As String = String.Empty
                                Dim strAmountMo As String = String.Empty
                                strSht4Amount = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Amount.FieldName))
                                strAmountMo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnAmount.FieldName))

                                If strAmountMo.Trim <> Nothing Then
                                    If strSht4Amount <> strAmountMo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Rate pair guarded by clmnActualRate. strRateMo reads clmnActualRate.
                            If e.Column.FieldName = clmnSheet1AcutualRate.FieldName Or e.Column.FieldName = clmnActualRate.FieldName Then
                                Dim strSht4Rate As String = String.Empty
                                Dim strRateMo As String = String.Empty
                                strSht4Rate = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1AcutualRate.FieldName))
                                strRateMo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnActualRate.FieldName))

                                If strRateMo.Trim <> Nothing Then
                                    If strSht4Rate <> strRateMo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Total pair guarded by clmnTotal.
                            If e.Column.FieldName = clmnSheet1tot.FieldName Or e.Column.FieldName = clmnTotal.FieldName Then
                                Dim strSht4Tot As String = String.Empty
                                Dim strTotMo As String = String.Empty
                                strSht4Tot = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1tot.FieldName))
                                strTotMo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnTotal.FieldName))

                                If strTotMo.Trim <> Nothing Then
                                    If strSht4Tot <> strTotMo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' PaidToSwisher pair guarded by clmnPaidtoSwisher.
                            If e.Column.FieldName = clmnSheet1PaidToSwisher.FieldName Or e.Column.FieldName = clmnPaidtoSwisher.FieldName Then
                                Dim strSht4Paid As String = String.Empty
                                Dim strPaidMo As String = String.Empty
                                strSht4Paid = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1PaidToSwisher.FieldName))
                                strPaidMo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPaidtoSwisher.FieldName))

                                If strPaidMo.Trim <> Nothing Then
                                    If strSht4Paid <> strPaidMo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Sheet1 narration pair guarded by clmnNarration. It is separate from
                            ' the Sheet4 narration pair below.
                            If e.Column.FieldName = clmnSheet1Narration.FieldName Or e.Column.FieldName = clmnNarration.FieldName Then
                                Dim strSht4Narra As String = String.Empty
                                Dim strNarraMo As String = String.Empty
                                strSht4Narra = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1Narration.FieldName))
                                strNarraMo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarration.FieldName))

                                If strNarraMo.Trim <> Nothing Then
                                    If strSht4Narra <> strNarraMo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            If e.Column.FieldName = clmnSheet1tot.FieldName Or e.Column.FieldName = clmnTotal.FieldName Then
                                Dim strSht4TotChk As String = String.Empty
                                Dim strTotMoChk As String = String.Empty
                                strSht4TotChk = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1tot.FieldName))
                                strTotMoChk = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnTotal.FieldName))

                                If strTotMoChk.Trim <> Nothing Then
                                    If strSht4TotChk <> strTotMoChk Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            If e.Column.FieldName = clmnSheet1PaidToSwisher.FieldName Or e.Column.FieldName = clmnPaidtoSwisher.FieldName Then
                                Dim strSht4PaidChk As String = String.Empty
                                Dim strPaidMoChk As String = String.Empty
                                strSht4PaidChk = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet1PaidToSwisher.FieldName))
                                strPaidMoChk = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPaidtoSwisher.FieldName))

                                If strPaidMoChk.Trim <> Nothing Then
                                    If strSht4PaidChk <> strPaidMoChk Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Narration pair: clmnSheet4Narration against the guard
                            ' clmnNarrationMO.
                            If e.Column.FieldName = clmnSheet4Narration.FieldName Or e.Column.FieldName = clmnNarrationMO.FieldName Then
                                Dim strSht4NarrMo As String = String.Empty
                                Dim strNarrMo As String = String.Empty
                                strSht4NarrMo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheet4Narration.FieldName))
                                strNarrMo = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnNarrationMO.FieldName))

                                If strNarrMo.Trim <> Nothing Then
                                    If strSht4NarrMo <> strNarrMo Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Payment mode pair: clmnPaymentMode against the guard clmnPayModes.
                            ' 'cheque' against 'CHEQUE' passes, while 'Cheque' against 'Chq' is
                            ' flagged because only case is ignored.
                            If e.Column.FieldName = clmnPaymentMode.FieldName Or e.Column.FieldName = clmnPayModes.FieldName Then
                                Dim strModeOfPayment As String = String.Empty
                                Dim strStPayment As String = String.Empty
                                strModeOfPayment = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPaymentMode.FieldName))
                                strStPayment = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnPayModes.FieldName))

                                If strStPayment.Trim <> Nothing Then
                                    If strModeOfPayment <> strStPayment Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Meeting year pair: clmnSheetMeetingYear against the guard
                            ' clmnMeetingYear. A year displayed with different formatting in the
                            ' two columns counts as a mismatch, because only the shown text is
                            ' compared.
                            If e.Column.FieldName = clmnSheetMeetingYear.FieldName Or e.Column.FieldName = clmnMeetingYear.FieldName Then
                                Dim strSheet14MetYR As String = String.Empty
                                Dim strMetngYR As String = String.Empty
                                strSheet14MetYR = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheetMeetingYear.FieldName))
                                strMetngYR = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnMeetingYear.FieldName))

                                If strMetngYR.Trim <> Nothing Then
                                    If strSheet14MetYR <> strMetngYR Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                            ' Meeting month pair: clmnSheetMeetingMonth against the guard
                            ' clmnMeetingMonth. 'march' and 'March' match, but 'Mar' against
                            ' 'March', or '3' against 'March', turns both cells red.
                            If e.Column.FieldName = clmnSheetMeetingMonth.FieldName Or e.Column.FieldName = clmnMeetingMonth.FieldName Then
                                Dim strShtMetingMnth As String = String.Empty
                                Dim strMeetingMonth As String = String.Empty
                                strShtMetingMnth = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnSheetMeetingMonth.FieldName))
                                strMeetingMonth = grvwAuditBankDetails.GetRowCellDisplayText(e.RowHandle, grvwAuditBankDetails.Columns(clmnMeetingMonth.FieldName))

                                If strMeetingMonth.Trim <> Nothing Then
                                    If strShtMetingMnth <> strMeetingMonth Then
                                        e.Appearance.ForeColor = Color.Red
                                    End If
                                End If

                            End If

                    End Select


            End Select
        Catch ex As Exception
            ' Receives any exception from this cell's evaluation, together with the form. A cell
            ' already set to red before the failure keeps that colour.
            CatchExp(ex, Me)
        End Try
    End Sub

End Class
