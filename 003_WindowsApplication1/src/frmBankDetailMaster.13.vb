' Validates and fills in cells of the grVwldbankdetails grid each time focus leaves one of its
' columns, choosing what to do from the column just left (e.PrevFocusedColumn). Nothing runs
' unless strheadtohead is set and the focused row is a data row whose BankLedgerID is not DBNull.
' Leaving BankLedgerID applies defaults, leaving BankAccountNo runs a duplicate check, and the
' other columns get required-value checks, code-to-flag mapping, or copying into grvwMFBankDetails
' and the ctxtcdsl text boxes. Option Compare Text makes every string = test here
' case-insensitive, so "cr" matches "Cr".
Option Compare Text

Imports CCMService
Imports DevExpress.XtraEditors
Imports CCMService.Entity
Imports Microsoft.VisualBasic.ApplicationServices
Imports DevExpress.XtraEditors.Filtering

Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraGrid.Columns


Partial Public Class frmBankDetailMaster : Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Runs after focus has already moved, so e.PrevFocusedColumn names the column the user just
    ''' finished editing. Rejections either move focus back to that column or clear the offending
    ''' cells.
    ''' </summary>
    Private Sub grVwldbankdetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwldbankdetails.FocusedColumnChanged

        ' A Nothing string also equals "" in Visual Basic, so an unset strheadtohead disables the
        ' handler as well.
        If strheadtohead = "" Then
            Exit Sub
        End If

        Dim row, j As Integer

        Try
            Dim view As GridView = grVwldbankdetails

            ' DevExpress uses negative handles for the new-item row and group rows, so only real
            ' data rows are processed.
            If grVwldbankdetails.FocusedRowHandle < 0 Then
                Return
            End If

            ' j keeps the focused handle for the later SetRowCellValue and loop calls that index
            ' by it.
            j = grVwldbankdetails.FocusedRowHandle


            ' A row with no BankLedgerID gets none of the column checks below, whichever column
            ' was left.
            If (Not (IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "BankLedgerID")))) Then


                If e.PrevFocusedColumn.FieldName = "BankLedgerID" Then

                    ' Only real data rows, including row 0, get the defaults below.
                    If view.FocusedRowHandle < 0 Then
                        Exit Sub
                    End If
                    If view.GetRowCellValue(view.FocusedRowHandle, "BankLedgerID").ToString().Trim() = "" Then
                        Exit Sub
                    End If

                    ' Defaults are applied only when latCheckParentHead returns True for the
                    ' ledger. Otherwise the message below is shown and the row is left as it was.
                    If latCheckParentHead("ClientData", view.GetRowCellValue(view.FocusedRowHandle, "BankLedgerID"), mstrParentHead) Then
                        view.SetRowCellValue(view.FocusedRowHandle, "HeadToHead", mstrHeadToHead)
                        view.SetRowCellValue(j, "HeadNameDisp", "MSME")

                        ' An empty Dr_Cr defaults to "Cr" with flag 1, the same pairing the Dr_Cr
                        ' branch further down uses.
                        If (IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "Dr_Cr"))) Then
                            view.SetRowCellValue(view.FocusedRowHandle, "Dr_CrFlag", 1)
                            view.SetRowCellValue(view.FocusedRowHandle, "Dr_Cr", "Cr")
                        End If

                        If (IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "UnderGroup"))) Then
                            view.SetRowCellValue(view.FocusedRowHandle, "UnderGroup", "BANK ACCOUNTS")
                            view.SetRowCellValue(view.FocusedRowHandle, "OpeningBalance", 0)
                        End If

                        If (IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "DefaultBank")) OrElse view.GetRowCellValue(view.FocusedRowHandle, "DefaultBank") = Nothing) Then
                            view.SetRowCellValue(view.FocusedRowHandle, "DefaultBank", "Unchecked")
                        End If

                        ' DBNull.ToString() gives an empty string, so both a null and a blank
                        ' UnderName get the default.
                        If view.GetRowCellValue(view.FocusedRowHandle, "UnderName").ToString().Trim() = "" Then
                            view.SetRowCellValue(view.FocusedRowHandle, "UnderName", "BANK ACCOUNTS")

                        End If

                        If actionOp = "SAVE" Then

                            If Not IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "MasterApprovedFlag")) Then
                                ' Val returns 0 for a non-numeric value too, so any non-numeric
                                ' flag also resets both approval fields while saving.
                                If Val(view.GetRowCellValue(view.FocusedRowHandle, "MasterApprovedFlag")) = 0 Then
                                    view.SetRowCellValue(view.FocusedRowHandle, "DirectApprove", 0)
                                    view.SetRowCellValue(view.FocusedRowHandle, "MasterApprovedFlag", 0)
                                End If

                            End If

                        End If

                    Else
                        Dim result As DialogResult = XtraMessageBox.Show("Bank Head Not selected", "Bank Head", MessageBoxButtons.OK)
                    End If


                ElseIf e.PrevFocusedColumn.FieldName = "BankAccountNo" Then

                    ' The in-grid scan runs only when checkDuplicateRecord returns False; a True
                    ' result leaves the row untouched.
                    If checkDuplicateRecord("frmBankDetailMaster", grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankLedgerID").ToString().Trim, grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankAccountNo").ToString().Trim) Then
                    Else
                        ' The count includes the focused row itself, so two matches mean another
                        ' row shares the same ledger and account pair. Example: rows 0 and 3 both
                        ' hold ledger X with account 123 and row 3 is focused; i=0 makes row 1 and
                        ' i=3 makes row 2, which triggers the message.
                        For i As Integer = 0 To grVwldbankdetails.RowCount - 1
                            If grVwldbankdetails.GetRowCellValue(i, "BankLedgerID").ToString().Trim = grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankLedgerID").ToString().Trim And grVwldbankdetails.GetRowCellValue(i, "BankAccountNo").ToString().Trim = grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankAccountNo").ToString().Trim Then
                                row = row + 1
                            End If
                            If row >= 2 Then

                                Dim result As DialogResult = XtraMessageBox.Show("Bank Name: " + grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankLedgerID").ToString().Trim + "  and  Bank  AcNo: " + grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankAccountNo").ToString().Trim, "Duplicate Entry")


                                ' Clearing both cells removes the pair from the focused row so the
                                ' duplicate cannot stay in the grid.
                                grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankLedgerID", "")
                                grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "BankAccountNo", "")

                                Exit Sub

                            End If
                        Next
                    End If

                Else
                    If e.PrevFocusedColumn.FieldName = "UnderGroup" Then
                        ' A DBNull UnderGroup pushes focus back to that column and skips the group
                        ' lookup.
                        If IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "UnderGroup")) Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Under Group must be Filled", "Warning")
                            view.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        End If
                        If latCheckParentHead("GroupMaster", view.GetRowCellValue(view.FocusedRowHandle, "UnderGroup"), "") Then
                            ' The OpeningBalance cell is set from mstrUnderGroupHead only when the
                            ' GroupMaster lookup returns True.
                            view.SetRowCellValue(view.FocusedRowHandle, view.Columns.Item("OpeningBalance"), mstrUnderGroupHead)
                            ' The DefaultBank reset applies only when configuration entry 16 is
                            ' "No" and the group is BANK ACCOUNTS.
                            If g_Configuration_Master(16) = "No" Then
                                If view.GetRowCellValue(view.FocusedRowHandle, "UnderGroup").ToString().ToUpper().Trim() = "BANK ACCOUNTS" Then
                                    view.SetRowCellValue(view.FocusedRowHandle, "DefaultBank", "Unchecked")
                                End If
                            End If
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "Dr_Cr" Then
                        ' An empty Dr_Cr sends focus back but does not exit, which is harmless
                        ' because nothing follows this If.
                        If IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "Dr_Cr")) Then
                            Dim result As DialogResult = XtraMessageBox.Show("Opening Balance should not be Empty", "Warning")
                            view.FocusedColumn = e.PrevFocusedColumn
                        Else
                            ' The text codes map to flags as Cr=1, Dr=2, Nil=3 and NA=4. Any other
                            ' value leaves Dr_CrFlag unchanged.
                            If view.GetRowCellValue(view.FocusedRowHandle, "Dr_Cr") = "Cr" Then
                                view.SetRowCellValue(view.FocusedRowHandle, "Dr_CrFlag", 1)
                            ElseIf view.GetRowCellValue(view.FocusedRowHandle, "Dr_Cr") = "Dr" Then
                                view.SetRowCellValue(view.FocusedRowHandle, "Dr_CrFlag", 2)
                            ElseIf view.GetRowCellValue(view.FocusedRowHandle, "Dr_Cr") = "Nil" Then
                                view.SetRowCellValue(view.FocusedRowHandle, "Dr_CrFlag", 3)
                            ElseIf view.GetRowCellValue(view.FocusedRowHandle, "Dr_Cr") = "NA" Then
                                view.SetRowCellValue(view.FocusedRowHandle, "Dr_CrFlag", 4)
                            End If

                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "MobileNo" Then
                        ' A blank MobileNo is accepted without any length check.
                        If Not view.GetRowCellValue(view.FocusedRowHandle, "MobileNo").ToString().Trim = "" Then
                            Dim mobno As String
                            mobno = view.GetRowCellValue(view.FocusedRowHandle, "MobileNo").ToString().Trim
                            ' After trimming, only a value of exactly 11 characters passes; any
                            ' other length refocuses the column.
                            If mobno.Length > 11 Or mobno.Length < 11 Then
                                DevExpress.XtraEditors.XtraMessageBox.Show("You should Enter 10 digit Mobile Number", "Warning")
                                view.FocusedColumn = e.PrevFocusedColumn
                                Exit Sub
                            End If
                            ' And, not AndAlso, is used here, so all three conditions are
                            ' evaluated. Only row 0 of each grid is compared, not the focused row,
                            ' so an edit on any row is copied whenever the two row-0 ledgers
                            ' match.
                            If mODULE_STATUS = "MSME" And grvwMFBankDetails.RowCount > 0 And mstrMSMEAutoFetchMaster Then
                                If view.GetRowCellValue(0, "BankLedgerID").ToString().Trim = grvwMFBankDetails.GetRowCellValue(0, "BankLedgerID").ToString().Trim Then
                                    grvwMFBankDetails.SetRowCellValue(0, "MobileNo", view.GetRowCellValue(view.FocusedRowHandle, "MobileNo").ToString().Trim)
                                End If
                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = "DateEnteredBank" Then
                        If IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "DateEnteredBank")) Then
                            ' An empty DateEnteredBank is filled with the string 1900/01/01.
                            view.SetRowCellValue(view.FocusedRowHandle, "DateEnteredBank", "1900/01/01")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "RecordEndDate" Then
                        If IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "RecordEndDate")) Then
                            ' The end date is demanded only when UnderGroup is filled; with both
                            ' empty, the user may leave the column without a warning.
                            If IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "UnderGroup")) Then
                                Exit Sub
                            End If

                            Dim result As DialogResult = XtraMessageBox.Show("Please Enter Record End Date", "Warning")
                            view.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "HideFromBalanceSheet" Then
                        Dim i As Integer
                        Dim view1 As DevExpress.XtraGrid.Views.Grid.GridView = grVwldbankdetails
                        j = view1.FocusedRowHandle
                        ' Clears the focused row's HideFromBalanceSheet whenever another row has
                        ' it set to 1. Example: focused row 2 is set to 1 and row 0 holds 1, so
                        ' row 2 goes back to 0. The scan stops at the first other row whose
                        ' BankLedgerID is DBNull, so later rows are not checked.
                        For i = 0 To view1.RowCount - 1
                            If Not i = j Then
                                If IsDBNull(view1.GetRowCellValue(i, "BankLedgerID")) Then
                                    Exit Sub
                                Else
                                    Dim relievedDateValue = view1.GetRowCellValue(j, "RelievedDate")
                                    If view1.GetRowCellValue(i, "HideFromBalanceSheet") = 1 Then
                                        view1.SetRowCellValue(j, "HideFromBalanceSheet", 0)
                                    End If

                                End If
                            End If
                        Next
                    ElseIf e.PrevFocusedColumn.FieldName = "BankMICR" Then
                        If Not IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "BankMICR")) Then
                            ' When configuration entry 16 equals "20", MobileNo is set to the text
                            ' "NULL" instead of being derived from the MICR.
                            If g_Configuration_Master(16) = "20" Then
                                view.SetRowCellValue(view.FocusedRowHandle, "MobileNo", "NULL")
                            Else

                                If Not checkFieldLength(Trim(view.GetRowCellValue(view.FocusedRowHandle, "BankMICR"))) = "" Then
                                    Dim bankAccno = ""
                                    bankAccno = view.GetRowCellValue(view.FocusedRowHandle, "MobileNo").ToString()
                                    ' MobileNo is overwritten with the checkFieldLength result
                                    ' only when it is "NULL" or blank; an existing value is
                                    ' written back unchanged.
                                    If bankAccno = "NULL" Or bankAccno = "" Or bankAccno Is Nothing Then
                                        view.SetRowCellValue(view.FocusedRowHandle, "MobileNo", checkFieldLength(Trim(view.GetRowCellValue(view.FocusedRowHandle, "BankMICR"))))
                                    Else
                                        view.SetRowCellValue(view.FocusedRowHandle, "MobileNo", bankAccno)
                                    End If

                                End If
                            End If

                            j = grVwldbankdetails.FocusedRowHandle

                            If Not IsDBNull(grVwldbankdetails.GetRowCellValue(j, "BankLedgerID")) Then
                                If e.PrevFocusedColumn.FieldName = "BankMICR" Then
                                    If Not grVwldbankdetails.GetRowCellValue(j, "BankMICR").ToString().Trim = "" Then
                                        ' The prompt appears only when the grid MICR differs from
                                        ' the text box. On Yes, the MICR, the MobileNo value (into
                                        ' the IFSC box) and the account number are copied, and
                                        ' then latCheckParentHead is called with "cdslBankBranch".
                                        If (Not ctxtcdslBankMICR.Text.Trim = grVwldbankdetails.GetRowCellValue(j, "BankMICR").ToString().Trim) Then
                                            If XtraMessageBox.Show("Update Bank MICR And IFSC Code ?", "DO YOU WANT TO UPDATE?", MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
                                                ctxtcdslBankMICR.Text = grVwldbankdetails.GetRowCellValue(j, "BankMICR").ToString().Trim
                                                ctxtcdslIFSC.Text = grVwldbankdetails.GetRowCellValue(j, "MobileNo").ToString().Trim
                                                ctxtcdslacno.Text = grVwldbankdetails.GetRowCellValue(j, "BankAccountNo").ToString().Trim
                                                If Not latCheckParentHead("cdslBankBranch", ctxtcdslBankMICR.Text.Trim, "Dummy") Then
                                                    Exit Sub
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    End If

                End If

            End If

        Catch ex As Exception
            ' Any exception is logged with this form and swallowed, so a failed check never stops
            ' focus from moving in the grid.
            WriteErrorLog(ex, Me)
        End Try

    End Sub

End Class
