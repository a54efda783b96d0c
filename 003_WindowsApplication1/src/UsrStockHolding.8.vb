' Builds a grid of bank-charge rows for a stock holding entry from the details of a single cheque.
' When the total cheque amount field is validated, the amount is checked against the scheme's
' margin rule and against a minimum made of the loan minimum plus the account-opening and
' stamp-duty charges. The remainder becomes the margin money, and setchequegriddetails copies the
' three amounts and the cheque fields into the matching grid rows. In modify mode the same
' validation first copies the bank's bounce, holiday, refundable and reversal flags into
' loUsrLDDetails. Ticking the multiple-cheque box clears the single-cheque fields, makes the grid
' editable and stops setchequegriddetails from overwriting it.
Option Compare Text

Imports DevExpress.XtraReports.UI
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports System.Data.OleDb
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraRichEdit.API.Native
Imports System.Environment
Imports System.ComponentModel

Partial Public Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Copies the charge amounts and the single-cheque fields into the grid rows whose description
    ''' names a charge. A row gets cheque details when its amount is not Nothing and blank details
    ''' otherwise.
    ''' </summary>
    Public Sub setchequegriddetails()
        Try
            ' In multiple-cheque mode the user edits the grid directly, so nothing here overwrites
            ' it.
            If chkMultipleCheck.Checked = False Then
                For i As Integer = 0 To GrVwBankChgDet.RowCount - 1
                    ' Stops at the first row with a DBNull description, so rows after it are never
                    ' filled even if they hold charge descriptions.
                    If IsDBNull(GrVwBankChgDet.GetRowCellValue(i, "clmchrgdesc")) Then
                        Exit For
                    End If
                    ' Option Compare Text makes this match case-insensitive after trimming. Rows
                    ' with any other description are left as they are.
                    If GrVwBankChgDet.GetRowCellValue(i, "clmchrgdesc").ToString.Trim = "Acpening Charges" Then
                        ' The bank code comes from the lookup's EditValue and the bank name from
                        ' its display text, so both must refer to the same selected bank.
                        If acopeningcharges <> Nothing Then
                            GrVwBankChgDet.SetRowCellValue(i, "clmchrgamt", acopeningcharges)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkNo", ctxtChequeNumber.Text.Trim)

                            GrVwBankChgDet.SetRowCellValue(i, "clmChkDate", ddpChequeDate.Text.Trim)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkType", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankname", lestockBankname.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankcode", lestockBankname.EditValue)
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankaccountnumber", ctxtBankAccNumber.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clminstserialno", ctxtSeriesCode.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clminstsubserialno", ctxtDepositBankCode.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clmnarration", "Cheque Issue")

                        ElseIf acopeningcharges = Nothing Then
                            GrVwBankChgDet.SetRowCellValue(i, "clmchrgamt", acopeningcharges)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkNo", 0)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkDate", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkType", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankname", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankcode", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankaccountnumber", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clminstserialno", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clminstsubserialno", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmnarration", "Cheque Issue")
                        End If
                    ElseIf GrVwBankChgDet.GetRowCellValue(i, "clmchrgdesc").ToString.Trim = "Stamp Duty" Then
                        ' Same pattern as the account-opening row, driven by the stamp-duty
                        ' amount.
                        If stampdutycharges <> Nothing Then
                            GrVwBankChgDet.SetRowCellValue(i, "clmchrgamt", stampdutycharges)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkNo", ctxtChequeNumber.Text.Trim)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkDate", ddpChequeDate.Text.Trim)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkType", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankname", lestockBankname.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankcode", lestockBankname.EditValue)
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankaccountnumber", ctxtBankAccNumber.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clminstserialno", ctxtSeriesCode.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clminstsubserialno", ctxtDepositBankCode.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clmnarration", "Cheque Issue")

                        ElseIf stampdutycharges = Nothing Then
                            GrVwBankChgDet.SetRowCellValue(i, "clmchrgamt", stampdutycharges)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkNo", 0)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkDate", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkType", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankname", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankcode", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankaccountnumber", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clminstserialno", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clminstsubserialno", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmnarration", "Cheque Issue")
                        End If

                    ElseIf GrVwBankChgDet.GetRowCellValue(i, "clmchrgdesc").ToString.Trim = "Margin Money" Then
                        ' totalmarginamount is computed in ctxttotalchqamount_Validating as the
                        ' cheque total minus both other charges.
                        If totalmarginamount <> Nothing Then
                            GrVwBankChgDet.SetRowCellValue(i, "clmchrgamt", totalmarginamount)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkNo", ctxtChequeNumber.Text.Trim)

                            GrVwBankChgDet.SetRowCellValue(i, "clmChkDate", ddpChequeDate.Text.Trim)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkType", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankname", lestockBankname.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankcode", lestockBankname.EditValue)
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankaccountnumber", ctxtBankAccNumber.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clminstserialno", ctxtSeriesCode.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clminstsubserialno", ctxtDepositBankCode.Text)
                            GrVwBankChgDet.SetRowCellValue(i, "clmnarration", "Cheque Issue")

                        ElseIf totalmarginamount = Nothing Then
                            GrVwBankChgDet.SetRowCellValue(i, "clmchrgamt", totalmarginamount)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkNo", 0)
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkDate", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmChkType", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankname", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankcode", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmbankaccountnumber", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clminstserialno", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clminstsubserialno", "")
                            GrVwBankChgDet.SetRowCellValue(i, "clmnarration", "Cheque Issue")
                        End If

                    End If

                Next
            End If
        Catch ex As Exception
            ' The error is logged and not rethrown, and rows written before the failure keep their
            ' new values.
            saveLogMessage(ex, Nothing)
        End Try



    End Sub
    ''' <summary>
    ''' Reads the bank's status flags, looked up by mnpcommonclientnumber, into loUsrLDDetails. Only
    ''' a single matching row is used.
    ''' </summary>
    Private Sub checkbouncestatus()
        Dim DtBounce As DataTable
        Dim Query As String = ""
        Dim ErrorMessage As String = ""
        Query = "Select  LADMNBANKS.FLG_CHEQUE_BOUNCED_NA,LADMNBANKS.FLG_BANK_HOLIDAYS,LADMNBANKS.FLG_REFUNDABLE_CHQ, LADMNBANKS.LAB_REVERSAL_BROK_FLAG  from LADMNBANKS where LADMNBANKS.nsebankcode  ='" & QuoteLiteral(loMainForm.loUsrLoanDetails.mnpcommonclientnumber) & "'"
        DtBounce = Dataaccessmanager.GetDataTable(Query, ConnectionString, ProviderName, DatabaseNames(0), ErrorMessage, Nothing)
        If DtBounce.Rows.Count > 0 Then
            If DtBounce.Rows.Count = 1 Then
                ' Because of the ElseIf chain, at most one of the three flags is set, in the order
                ' bounced, holiday, refundable. A flag already True is never reset here.
                If DtBounce.Rows(0).Item("FLG_CHEQUE_BOUNCED_NA").ToString().Trim().ToUpper = "Y" Then
                    loUsrLDDetails.boolchkbounce = True
                ElseIf DtBounce.Rows(0).Item("FLG_BANK_HOLIDAYS").ToString().Trim().ToUpper = "Y" Then
                    loUsrLDDetails.boolchkunclear = True
                ElseIf DtBounce.Rows(0).Item("FLG_REFUNDABLE_CHQ").ToString().Trim().ToUpper = "Y" Then
                    loUsrLDDetails.boolchkrefundable = True
                End If
                ' The reversal flag is copied for every single-row match, whichever status flag
                ' was set.
                loUsrLDDetails.lcreversalbrokflag = DtBounce.Rows(0).Item("LAB_REVERSAL_BROK_FLAG").ToString().Trim().ToUpper
            Else
                ' With two or more rows only a message is shown and no flag changes. With zero
                ' rows nothing happens.
                Dim res As DialogResult = ShowMessage("Bank code is Twice Exits", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)

            End If
        Else
        End If

    End Sub
    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal. For example,
    ''' O'Neil becomes O''Neil.
    ''' </summary>
    Private Shared Function QuoteLiteral(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function
    ''' <summary>
    ''' Validates the cheque total, derives the margin money and refreshes the charge grid.
    ''' </summary>
    Private Sub ctxttotalchqamount_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxttotalchqamount.Validating
        Try
            ' Set before any check, so it is True even when validation stops early.
            loUsrLDDetails.checkrecieptentry = True
            ' Only in modify mode are the bank flags and the receipt entry checked.
            If loUsrLDDetails.cleartext = "Modify" Then
                checkbouncestatus()
                Dim ReceiptResult As Object = checkReceiptEntry()
            End If

            ' These early exits leave e.Cancel unset and return before the grid is refreshed.
            If cTxtSchemeCode.Text.Trim = "" Then
                Dim res As DialogResult = ShowMessage("Please Enter Scheme Code", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                Dim rst As Boolean = cTxtSchemeCode.Focus
                Exit Sub
            End If

            If ctxttotalchqamount.Text.Trim = "" Then
                ShowMessage("Please Enter total cheque amount", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                ctxttotalchqamount.Focus()
                Exit Sub
            End If

            ' Val reads only the leading number, so "12,000" is checked as 12. A Nothing firm
            ' EditValue throws here and the exception is logged below.
            If loUsrLDDetails.checkstockmarginmoney(cTxtSchemeCode.Text.Trim, loUsrLDDetails.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim, Val(ctxttotalchqamount.Text.ToString.Trim)) = False Then
                ' e.Cancel keeps focus in the field. Focus moves the caret back to the field.
                e.Cancel = True
                Dim rst As Boolean = ctxttotalchqamount.Focus
                Exit Sub
            End If
            ' Unlike Val, this conversion rejects text such as "12.5" or "12,000" with an
            ' exception. The exception is logged, and the grid and margin amount stay unchanged.
            totalchequeamount = Convert.ToInt64(ctxttotalchqamount.Text.Trim)
            ' When the total equals Nothing, the minimum check and the margin calculation are
            ' skipped, but the grid is still refreshed with the previous margin amount.
            If totalchequeamount <> Nothing Then
                Dim minamount As Int32 = 0
                ' For example, a loan minimum of 10000, an opening charge of 500 and a stamp duty
                ' of 100 give 10600. A sum beyond the Int32 range raises an exception that is
                ' caught and logged.
                minamount = Convert.ToInt64(loMainForm.loUsrLoanDetails.lnminamount) + Convert.ToInt64(acopeningcharges) + Convert.ToInt64(stampdutycharges)
                If totalchequeamount < minamount Then
                    Dim res As DialogResult = ShowMessage("Cheque Amount Must Be Grater Than Margin Amount (" & minamount & ")", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    e.Cancel = True
                    ctxttotalchqamount.Focus()
                    Exit Sub
                End If
                ' Continuing the example, a cheque of 12000 leaves 12000 - (500 + 100) = 11400 as
                ' margin money.
                totalmarginamount = totalchequeamount - (Convert.ToInt64(acopeningcharges) + Convert.ToInt64(stampdutycharges))
            End If


            ' Writes the amounts just derived into the grid. This has no effect while the
            ' multiple-cheque box is ticked.
            setchequegriddetails()
        Catch ex As Exception
            saveLogMessage(ex, Nothing)

        End Try
    End Sub

    ''' <summary>
    ''' Switches between single-cheque entry through the form fields and multiple-cheque entry
    ''' directly in the grid.
    ''' </summary>
    Private Sub chkMultipleCheck_CheckStateChanged(sender As Object, e As EventArgs) Handles chkMultipleCheck.CheckStateChanged
        If chkMultipleCheck.Checked Then
            ' Clears the single-cheque fields so that no stale cheque data remains alongside
            ' grid-entered cheques.
            ctxttotalchqamount.Text = ""
            Me.lestockBankname.EditValue = ""
            Me.lestockBankname.Text = ""
            Me.ctxtChequeNumber.Text = ""
            Me.ddpChequeDate.Text = ""
            Me.ctxtBankAccNumber.EditValue = ""
            Me.ctxtBankAccNumber.Text = ""
            Me.ctxtSeriesCode.Text = ""
            Me.ctxtDepositBankCode.Text = ""
            ' Disables the single-cheque field group and enables every grid column for editing.
            Me.LayoutControlGroup6.Enabled = False
            Me.GrconBankChgDet.Enabled = True
            For i As Integer = 0 To Me.GrVwBankChgDet.Columns.Count - 1
                Me.GrVwBankChgDet.Columns(i).OptionsColumn.AllowEdit = True
            Next
        Else
            ' Unticking re-enables the fields and makes the columns read-only. The grid itself
            ' stays enabled, and the cleared fields are not restored.
            Me.LayoutControlGroup6.Enabled = True
            For i As Integer = 0 To Me.GrVwBankChgDet.Columns.Count - 1
                Me.GrVwBankChgDet.Columns(i).OptionsColumn.AllowEdit = False
            Next
        End If
    End Sub

End Class
