' Event handlers for the account setup form that check input as the user leaves each field. The
' mode flag mcUact gates most of them: when it is empty they do nothing, and the firm and code
' checks run only for "I" or "U". The firm combo text is read three ways: to gate tab changes, to
' drive a per-firm duplicate lookup when the account code is validated, and to set pcLDFirmcode.
' The bank grid grows a row on Enter, and the PAN box is checked by length and then by three fixed
' slices. Because of Option Compare Text, every = and <> on strings here ignores case, so "i"
' matches "I".
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    Private Sub grVwldbankdetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grVwldbankdetails.KeyDown
        Try
            ' With no active mode the grid is read-only for this shortcut, so Enter is ignored.
            If mcUact = "" Then Exit Sub
            If e.KeyCode = Keys.Enter Then
                Dim r As Integer = grVwldbankdetails.FocusedRowHandle

                ' A row is appended only when Enter is pressed on the last row, and only if that
                ' row already has a non-blank BankName. This stops a chain of empty rows.
                If grVwldbankdetails.RowCount - 1 = grVwldbankdetails.FocusedRowHandle Then
                    Dim i_RowNumber As Integer = grVwldbankdetails.FocusedRowHandle

                    If grVwldbankdetails.GetRowCellValue(i_RowNumber, "BankName").ToString().Trim() = "" Then Exit Sub

                    ' The new row is added through the late-bound sender, which is the grid view
                    ' raising the event. UpdateCurrentRow then commits it, so RowCount - 1
                    ' addresses the new row.
                    sender.AddNewRow()
                    grVwldbankdetails.UpdateCurrentRow()
                    grVwldbankdetails.FocusedRowHandle = grVwldbankdetails.RowCount - 1
                    i_RowNumber = grVwldbankdetails.RowCount - 1
                    ' The new row gets TranNo "0" and ADDDEL "I", and the caret moves to BankName
                    ' so the user can type straight into it.
                    grVwldbankdetails.SetRowCellValue(i_RowNumber, "TranNo", "0")
                    grVwldbankdetails.SetRowCellValue(grVwldbankdetails.FocusedRowHandle, "ADDDEL", "I")
                    grVwldbankdetails.FocusedColumn = grVwldbankdetails.Columns("BankName")
                End If
            End If
        Catch ex As Exception
            ' Any exception in the handler is passed to CatchOperations with this form instead of
            ' reaching the event loop.
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtAcCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtAcCode.Validating
        Try
            If mcUact = "I" Or mcUact = "U" Then
                If ctxtAcCode.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Account code can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK)
                    ctxtAcCode.Focus()
                    Exit Sub
                End If
                Dim i As Integer = 1
                Dim olldData As String
                Dim ocClsVal As clsValidate
                Dim ccode As String
                Dim ocode As String
                Dim ccmcode As String
                Dim tot_ccmcode As String
                ' A comma is appended so every firm in the list, including the last, ends with a
                ' delimiter. For example, "F1,F2" becomes "F1,F2,". The first pass takes "F1" and
                ' leaves "F2,", and the second pass takes "F2" and leaves "", which ends the loop.
                tot_ccmcode = ccboFirmnumber.Text & ","
                ccode = ""
                ocode = ""
                ccmcode = ""
                Do While tot_ccmcode <> ""
                    i = InStr(1, tot_ccmcode, ",", CompareMethod.Text)
                    If i = 0 Then Exit Sub
                    ccode = tot_ccmcode.Substring(0, i - 1)
                    ocode = ""
                    ' Quotes in the firm and code are doubled before they are concatenated into
                    ' the SQL. The query reads Ldfibs over the @cmldlink link, matching on
                    ' oowncode.
                    ocode = ocode & " Select Ldfibs.oowncode From Ldfibs@cmldlink  Where  Ldfibs.Firmnumber='" & ccode.Trim.Replace("'", "''") & "'"
                    ocode = ocode & " and Ldfibs.oowncode='" & ctxtAcCode.Text.Trim.Replace("'", "''") & "'  "
                    tot_ccmcode = tot_ccmcode.Substring(i)
                    ocClsVal = New clsValidate
                    olldData = ocClsVal.GetRecord(ocode)
                    ' Each firm whose query returns a non-empty result is appended, with a
                    ' trailing comma, to the list shown in the error message.
                    If olldData <> "" Then
                        ccmcode = ccmcode & ccode & ","
                    End If
                Loop
                If ccmcode <> "" Then
                    XtraMessageBox.Show("Account Code Already Exists For Firm " & ccmcode, "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAcCode.Focus()
                    ' Setting e.Cancel keeps focus in the code box until the clash is resolved.
                    e.Cancel = True
                    Exit Sub
                End If
                ' The second pass repeats the same split over the firm list, but matches the code
                ' against ctermcode instead of oowncode. This needs the reset of the list, the
                ' accumulator and the index above.
                i = 1
                tot_ccmcode = ccboFirmnumber.Text & ","
                ccode = ""
                ocode = ""
                ccmcode = ""
                Do While tot_ccmcode <> ""
                    i = InStr(1, tot_ccmcode, ",", CompareMethod.Text)
                    If i = 0 Then Exit Sub
                    ccode = tot_ccmcode.Substring(0, i - 1)
                    ocode = ""
                    ocode = ocode & " Select Ldfibs.oowncode From Ldfibs@cmldlink  Where Ldfibs.Firmnumber='" & ccode.Trim.Replace("'", "''") & "'"
                    ocode = ocode & " and Ldfibs.ctermcode='" & ctxtAcCode.Text.Trim.Replace("'", "''") & "'  "
                    tot_ccmcode = tot_ccmcode.Substring(i)
                    ocClsVal = New clsValidate
                    olldData = ocClsVal.GetRecord(ocode)
                    If olldData <> "" Then
                        ccmcode = ccmcode & ccode & ","
                    End If
                Loop

                If ccmcode <> "" Then
                    XtraMessageBox.Show("Terminal Code Already Exists For Firm " & ccmcode, "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ctxtAcCode.Focus()
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ccboFirmnumber_Validating(sender As Object, e As CancelEventArgs) Handles ccboFirmnumber.Validating
        Try
            ' The blank check applies only in "I" mode. When the firm is filled in, focus jumps
            ' straight to the account code box.
            If mcUact = "I" Then
                If ccboFirmnumber.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Firm can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK)
                    ccboFirmnumber.Focus()
                    Exit Sub
                Else
                    ctxtAcCode.Focus()
                End If

            End If

            ' pcLDFirmcode takes the combo text in every mode except the blank-firm case in "I"
            ' mode, which exits first.
            pcLDFirmcode = ccboFirmnumber.Text

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtOracleCode_Validating(sender As Object, e As CancelEventArgs) Handles ctxtOracleCode.Validating
        ' Leaving the Oracle code box switches to the first tab page and puts focus on the bank
        ' name editor. In "I" mode the tab switch goes through TabMain_SelectedPageChanging below,
        ' which can refuse it.
        TabMain.SelectedTabPage = TabMain.TabPages(0)
        tbpagBankDetails.Focus()
        leldBankName.Focus()
    End Sub
    Private Sub TabMain_SelectedPageChanging(sender As Object, e As DevExpress.XtraTab.TabPageChangingEventArgs) Handles TabMain.SelectedPageChanging
        ' In "I" mode no tab change is allowed until both the firm and the account code are
        ' non-blank.
        If mcUact = "I" Then
            If ccboFirmnumber.Text.ToString.Trim = "" Or ctxtAcCode.Text.ToString.Trim = "" Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub ctxtAddress1_Validating(sender As Object, e As CancelEventArgs) Handles ctxtAddress1.Validating
        Try
            If mcUact = "" Then Exit Sub
            If ctxtAddress2.Text.ToString.Trim <> "" Then
                If ctxtAddress1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 1 can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK)
                    ctxtAddress1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtAddress2_Validating(sender As Object, e As CancelEventArgs) Handles ctxtAddress2.Validating
        Try
            If mcUact = "" Then Exit Sub
            If ctxtAddress2.Text.ToString.Trim <> "" Then
                If ctxtAddress1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 1 can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK)
                    ctxtAddress1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    Private Sub ctxtAddress3_Validating(sender As Object, e As CancelEventArgs) Handles ctxtAddress3.Validating
        Try
            If mcUact = "" Then Exit Sub
            If ctxtAddress3.Text.ToString.Trim <> "" Then
                If ctxtAddress1.Text.ToString.Trim = "" Then
                    XtraMessageBox.Show("Address Line 1 can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK)
                    ctxtAddress1.Focus()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtPAN_Validating(sender As Object, e As CancelEventArgs) Handles ctxtPAN.Validating
        Dim bresult As Boolean
        Dim ValidChars As String
        Dim validnumeric As String
        Dim ocClsVal As clsValidate
        Try
            ocClsVal = New clsValidate
            If mcUact = "" Then Exit Sub
            ' A blank PAN shows an error and refocuses, but e.Cancel is not set in this branch,
            ' unlike the length and pattern failures below.
            If ctxtPAN.Text.ToString.Trim = "" Then
                XtraMessageBox.Show("PAN can not be left blank", "ZENSATRO - " & Text, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
                ctxtPAN.Focus()
                Exit Sub
            End If

            Dim custvalidation = New clsValidate.CustomValidationRule
            bresult = False
            ValidChars = "ABCDEFGHIJKLMNOPQRSTUVWXYZ "
            validnumeric = "1234567890 "

            If mcUact = "" Then Exit Sub
            ' sender is used late-bound, so these checks read the name and text of whichever
            ' control raised the event. Apart from a control named ctxtGenpan, a blank value ends
            ' the check.
            If sender.name <> "ctxtGenpan" Then
                If sender.text.ToString.Trim = "" Then Exit Sub
            End If
            ' The trimmed value must be exactly 10 characters long. This also keeps every
            ' Substring call below within range; for example, Substring(9, 1) needs at least 10
            ' characters.
            If Len(sender.Text.Trim) < 10 Or Len(sender.Text.Trim) > 10 Then
                XtraMessageBox.Show("Enter 10 digit PAN Number", "ZENSATRO - " & Text)
                sender.Focus()
                e.Cancel = True
                Exit Sub
            End If

            ' The value is checked in three slices: positions 0 to 4, positions 5 to 8, and
            ' position 9. Each slice is passed to clsValidate.CustomValidationRule.Validate
            ' together with one of the two character sets defined above. The first and last slices
            ' are passed validnumeric, and the middle slice is passed ValidChars.
            bresult = custvalidation.Validate(sender, sender.Text.ToString.Trim.Substring(0, 5), validnumeric, "PAN Validation", False)
            If bresult = False Then
                XtraMessageBox.Show("First 5 digits should be Characters", "ZENSATRO - PAN Validation")
                ' Each failed slice cancels validation and refocuses the sender, and the first
                ' failure stops the remaining checks.
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
            bresult = custvalidation.Validate(sender, sender.Text.ToString.Trim.Substring(5, 4), ValidChars, "PAN Validation", False)
            If bresult = False Then
                XtraMessageBox.Show("Next 4 Characters from Sixth Character should be Numeric", "ZENSATRO - PAN Validation")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If
            bresult = custvalidation.Validate(sender, sender.Text.ToString.Trim.Substring(9, 1), validnumeric, "PAN Validation", False)
            If bresult = False Then
                XtraMessageBox.Show("Last digit should be Characters", "ZENSATRO - PAN Validation")
                e.Cancel = True
                sender.Focus()
                Exit Sub
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
