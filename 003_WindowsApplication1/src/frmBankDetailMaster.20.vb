' Post-processes edits in a DevExpress bank-details grid, one row per bank account, and validates
' rows before they are committed. When focus leaves a column, the handler looks at the column just
' left and fills in dependent cells: the bank and branch ids from a lookup, a numeric currency
' code, address defaults, and an "account number changed" flag that only one row may hold. It also
' rejects a repeated bank name and account number pair. Both handlers do nothing until SavedbankId
' is non-empty. Option Compare Text makes every string "=" below case-insensitive.
Option Compare Text
Imports CCMService.Entity.Infrastructure
Imports System.ServiceModel
Imports CCMService.Authentication
Imports CCMService.Entity
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraRichEdit.API.Native
Imports CCMService
Imports ZENSATRO.Meta
Imports DevExpress.XtraPrinting
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Net.Sockets
Imports System.Net.Mail

Partial Public Class frmBankDetailMaster
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Gate for both handlers. In VB, a Nothing string also compares equal to "", so an unset field
    ''' counts as empty.
    ''' </summary>
    Dim SavedbankId As String
    ''' <summary>
    ''' Copied into the row's "bankid" cell after SearchSubLedgerCode returns True for the bank
    ''' name.
    ''' </summary>
    Dim FoundBankId As String
    ''' <summary>
    ''' Copied into the row's "bankbranch" cell after a successful branch lookup.
    ''' </summary>
    Dim FoundBranchId As Integer
    ''' <summary>
    ''' Passed as the third argument to every SearchSubLedgerCode call.
    ''' </summary>
    Dim ActivatedFolder As String

    ''' <summary>
    ''' e.PrevFocusedColumn is the column the user just left, so each branch below post-processes
    ''' the value that was just typed into that column.
    ''' </summary>
    Private Sub grvwMFBankDetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwMFBankDetails.FocusedColumnChanged
        Dim row As Integer = 0
        Dim view As DevExpress.XtraGrid.Views.Grid.GridView
        Dim count As Integer
        If SavedbankId = "" Then
            Exit Sub
        End If
        Try


            ' DevExpress uses negative row handles for the new-item row and group rows, which have
            ' no data row to fill.
            If grvwMFBankDetails.FocusedRowHandle < 0 Then
                Exit Sub
            Else
                view = grvwMFBankDetails
            End If
            ' If the bank name is DBNull, every branch is skipped, including the account, branch
            ' and currency handling.
            If Not IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "fbankname")) Then
                If e.PrevFocusedColumn.FieldName = "fbankname" Then

                    row = view.FocusedRowHandle


                    If SearchSubLedgerCode("", CStr(view.GetRowCellValue(view.FocusedRowHandle, "fbankname")), ActivatedFolder) = True Then

                        view.SetRowCellValue(view.FocusedRowHandle, "bankid", FoundBankId)
                        view.SetRowCellValue(row, "fstatus", "1")
                        ' DBNull.ToString gives "", so a null or blank address line becomes
                        ' "UNKNOWN".
                        If view.GetRowCellValue(view.FocusedRowHandle, "fbaddr4").ToString.Trim = "" Then
                            view.SetRowCellValue(view.FocusedRowHandle, "fbaddr4", "UNKNOWN")
                        End If

                        If view.GetRowCellValue(view.FocusedRowHandle, "fbcity").ToString.Trim = "" Then
                            view.SetRowCellValue(view.FocusedRowHandle, "fbcity", "NIL")
                        End If

                        ' Only for PROCESSOR users: an account type of 0 also forces "bonline" to
                        ' 0.
                        If gUserCategory = "PROCESSOR" Then
                            If Not IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "bankaccType")) Then
                                If view.GetRowCellValue(view.FocusedRowHandle, "bankaccType") = 0 Then
                                    view.SetRowCellValue(view.FocusedRowHandle, "bonline", 0)
                                    view.SetRowCellValue(view.FocusedRowHandle, "bankaccType", 0)
                                End If
                            End If
                        End If

                    Else

                        Dim dlg As New DialogResult
                        dlg = XtraMessageBox.Show("Bank Name Not in Master, Call helpdesk to add the record ", "Error", MessageBoxButtons.OK)
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "fbankaccno" Then
                    If Not checkDuplicateRecord("bankaccno", grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "fbankname").ToString.Trim, grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "fbankaccno").ToString.Trim) Then

                    End If
                    ' The confirmation is asked only when an account number was actually entered.
                    If grvwMFBankDetails.GetRowCellValue(view.FocusedRowHandle, "fbankaccno").ToString.Trim <> "" Then
                        If XtraMessageBox.Show("Is Bank Account no changed??", "Info", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                            view.SetRowCellValue(view.FocusedRowHandle, "fbankaccnoMod", 1)

                            view.SetRowCellValue(view.FocusedRowHandle, "fstatus", "1")

                            ' After a Yes, this loop clears the flag on every other row, so only
                            ' the focused row keeps fbankaccnoMod = 1.
                            With grvwMFBankDetails
                                row = .FocusedRowHandle
                                For irow = 0 To .RowCount - 1
                                    If Not irow = row Then
                                        If .GetRowCellValue(irow, "fbankaccnoMod") = 1 Then

                                            view.SetRowCellValue(irow, "fbankaccnoMod", 0)

                                        End If
                                    End If
                                Next
                            End With
                        End If
                    End If

                    ' The focused row matches itself, so a count of 2 means another row has the
                    ' same pair. Example: rows (A,123), (B,9), (A,123) with row 2 focused; row 0
                    ' gives count 1 and row 2 gives count 2. The message is shown, both cells are
                    ' cleared and the loop stops. Case is ignored, so "a" matches "A".
                    For iRow = 0 To grvwMFBankDetails.RowCount - 1

                        If (grvwMFBankDetails.GetRowCellValue(iRow, "fbankname")).ToString.Trim = (grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "fbankname")).ToString.Trim And (grvwMFBankDetails.GetRowCellValue(iRow, "fbankaccno")).ToString.Trim = (grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "fbankaccno")).ToString.Trim Then

                            count = count + 1
                        End If
                        If count >= 2 Then
                            Dim dlg As New DialogResult
                            dlg = XtraMessageBox.Show("You have selected " + "" + (grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "fbankname")).ToString.Trim + " and " + (grvwMFBankDetails.GetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "fbankaccno")).ToString.Trim + "", "Duplicate Error")
                            grvwMFBankDetails.SetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "fbankname", "")
                            grvwMFBankDetails.SetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "fbankaccno", "")
                            Exit Sub
                        End If
                    Next


                ElseIf e.PrevFocusedColumn.FieldName = "fbankbranch" Then
                    ' A null branch is turned into an empty name and branch id 0 before the lookup
                    ' is tried.
                    If IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "fbankbranch")) Then

                        view.SetRowCellValue(view.FocusedRowHandle, "fbankbranch", "")
                        view.SetRowCellValue(view.FocusedRowHandle, "bankbranch", 0)

                    End If
                    If SearchSubLedgerCode("", CStr(view.GetRowCellValue(view.FocusedRowHandle, "fbankbranch")), ActivatedFolder) = True Then
                        view.SetRowCellValue(view.FocusedRowHandle, view.Columns("bankbranch"), FoundBranchId)
                        ' The city is set to "NIL" only when setting 16 is empty and the branch
                        ' name is blank.
                        If gUserSettings(16) = "" Then
                            If view.GetRowCellValue(view.FocusedRowHandle, "fbankbranch").ToString.ToUpper.Trim = "" Then
                                view.SetRowCellValue(view.FocusedRowHandle, "fbcity", "NIL")
                            End If
                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "calccy" Then
                    ' Maps the currency name to a code: "INDIAN RUPEE" gives 1, "EURO" gives 2,
                    ' "DOLLARS" gives 3. Any other name leaves "bankccy" unchanged. The match
                    ' ignores case.
                    If Not IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "calccy")) Then
                        If view.GetRowCellValue(view.FocusedRowHandle, "calccy") = "INDIAN RUPEE" Then
                            view.SetRowCellValue(view.FocusedRowHandle, "bankccy", 1)

                        ElseIf view.GetRowCellValue(view.FocusedRowHandle, "calccy") = "EURO" Then
                            view.SetRowCellValue(view.FocusedRowHandle, "bankccy", 2)

                        ElseIf view.GetRowCellValue(view.FocusedRowHandle, "calccy") = "DOLLARS" Then
                            view.SetRowCellValue(view.FocusedRowHandle, "bankccy", 3)


                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "fcauth1" Then
                    If Not IsDBNull(view.GetRowCellValue(view.FocusedRowHandle, "fcauth1")) Then
                        If gUserSettings(16) = "" Then
                            view.SetRowCellValue(view.FocusedRowHandle, "", "")
                        Else
                            If FormatText(Trim(CStr(view.GetRowCellValue(view.FocusedRowHandle, "fcauth1")))) <> "" Then
                                If view.GetRowCellValue(view.FocusedRowHandle, "").ToString.Trim = "" Then
                                    view.SetRowCellValue(view.FocusedRowHandle, "", FormatText(Trim(CStr(view.GetRowCellValue(view.FocusedRowHandle, "fcauth1")))))
                                End If
                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            ' Exceptions go to Showlog with this form instead of propagating, so a failure partway
            ' through a branch leaves its later steps undone.
            Showlog(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Runs before a row's edits are committed. The last row and every earlier row are handled
    ''' differently.
    ''' </summary>
    Private Sub grvwMFBankDetails_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grvwMFBankDetails.ValidateRow


        Try
            If SavedbankId = "" Then
                Exit Sub
            End If
            ' Example: with 5 rows, only the row with handle 4 takes this path.
            If grvwMFBankDetails.RowCount - 1 = grvwMFBankDetails.FocusedRowHandle Then
                Dim lastRow As Integer = grvwMFBankDetails.FocusedRowHandle
                If grvwMFBankDetails.GetRowCellValue(lastRow, "fbankname").ToString.Trim <> "" Then
                    CallByName(sender, "", CallType.Method)
                    ' Posts the pending edits of the current row. The last row is then refocused
                    ' and its "fbaddr4" is defaulted to "UNKNOWN".
                    grvwMFBankDetails.UpdateCurrentRow()
                    grvwMFBankDetails.FocusedRowHandle = grvwMFBankDetails.RowCount - 1
                    grvwMFBankDetails.SetRowCellValue(grvwMFBankDetails.FocusedRowHandle, "fbaddr4", "UNKNOWN")
                    grvwMFBankDetails.SetRowCellValue(lastRow, "", "")
                End If
            Else
                Dim row As Integer = grvwMFBankDetails.FocusedRowHandle
                ' For rows other than the last, a "BASE" value (any case) with a status other than
                ' "1" produces a warning. The handler only shows the message; e.Valid is left as
                ' it is.
                If grvwMFBankDetails.GetRowCellValue(row, "fbankaccnoMod").ToString.Trim = "BASE" And grvwMFBankDetails.GetRowCellValue(row, "fstatus").ToString.Trim <> "1" Then
                    Dim dlg As New DialogResult
                    dlg = XtraMessageBox.Show("Select the Account Type as BASE and BANK Type as SMART BANK ESCROW")
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            ' As in the column handler, errors are logged through Showlog rather than rethrown.
            Showlog(ex, Me)

        End Try

    End Sub

End Class
