' Validation and navigation handlers for the inward/outward register entry form. Every Validating
' handler returns at once while strLookUpIdDetails is empty, so no field rules apply until a mode
' has been set. Option Compare Text makes all the string tests here case-insensitive, including
' the user-role, mode and document-type checks. When a check fails, the handler shows a message
' and usually sets e.Cancel and refocuses the field. The data navigator loads a row of odtdirect
' through RecordDirectorsDetails, and the grid's ShowingEditor handler fills the bank account name
' from a lookup.
Option Compare Text
Imports CCMService.Common
Imports System.ComponentModel
Imports CCMService.Entity.Screen
Imports CCMService.Entity.Business
Imports CCMService.Entity.DataContracts
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Renci.SshNet
Imports TORVEDOR
Partial Public Class frmInward
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Rows walked by the navigator; column 0 of a row is the key passed to RecordDirectorsDetails,
    ''' and Rows.Count bounds the position.
    ''' </summary>
    Dim odtdirect As DataTable
    ''' <summary>
    ''' Mode string: empty disables validation, "IN" or "INWARD REGISTER" enable the last-name
    ''' rules, and "INWARD" or "OUTWARD" disable the navigator.
    ''' </summary>
    Dim strLookUpIdDetails As String
    ''' <summary>
    ''' Builds the bank lookup statement used when the bank account name cell is edited.
    ''' </summary>
    Dim objclsMasterLookup As clsMasterLookup


    Private Sub ctxtInLastName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtInLastName.Validating
        If strLookUpIdDetails = "" Then Exit Sub
        If strLookUpIdDetails = "IN" Or strLookUpIdDetails = "INWARD REGISTER" Then
            If strLookUpIdDetails = "IN" Or strLookUpIdDetails = "INWARD REGISTER" Then
                If ctxtInLastName.Text.ToString.Trim = "" Then
                    ' Only users whose arrUserDetails(16) is SYS or admin get the warning;
                    ' e.Cancel is not set, so only Focus steers them back.
                    If ProjectGlobals.arrUserDetails(16) = "SYS" Or ProjectGlobals.arrUserDetails(16) = "admin" Then
                        Dim dlgResult As DialogResult = XtraMessageBox.Show("Last Name Should Not Be Empty", "Warning - " + Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        ctxtInLastName.Focus()
                        Exit Sub
                    End If
                    ' Every other user gets a single space, so a blank last name is stored as
                    ' non-empty.
                    ctxtInLastName.Text = " "
                End If
            End If
            ' Focus moves on to ctxtInresnumber whenever the mode matches, whether or not a last
            ' name was typed.
            Dim blnflag = ctxtInresnumber.Focus()
        End If
    End Sub
    Private Sub ctxtOutLastName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOutLastName.Validating
        If strLookUpIdDetails = "" Then Exit Sub
        If strLookUpIdDetails = "IN" Or strLookUpIdDetails = "INWARD REGISTER" Then
            If ctxtOutLastName.Text.ToString.Trim = "" Then
                ' Same blank-to-space substitution as for the inward last name, but with no
                ' role-based warning.
                ctxtOutLastName.Text = " "
            End If
        End If

        If leOutDocumentType.Text.ToString = "Other Than Company" Then Exit Sub
    End Sub


    Private Sub lblOutBranchName_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lblOutBranchName.Validating
        If strLookUpIdDetails = "" Then Exit Sub
        getoutBranchId()
    End Sub

    Private Sub ctxtOutEmailID_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOutEmailID.Validating
        Try
            If strLookUpIdDetails = "" Then Exit Sub
            ' Email is not required for "Other Than Company" documents.
            If Me.leOutDocumentType.Text.ToString = "Other Than Company" Then
                Exit Sub
            Else
                If ctxtOutEmailID.Text.ToString = "" Then
                    ' REJECTED transactions may leave the email empty; in any other mode the empty
                    ' field is cancelled and refocused.
                    If ProjectGlobals.strTransMode = "REJECTED" Then
                        Exit Sub
                    Else
                        Dim dlgResult As DialogResult = XtraMessageBox.Show("Email ID cannon be Empty", "Warning - " + Text, MessageBoxButtons.OK)
                        e.Cancel = True
                        Dim blnflag = ctxtOutEmailID.Focus()
                        Exit Sub
                    End If

                End If
                If strLookUpIdDetails = "" Then Exit Sub
                Dim objLDcommonFunctions As New LDcommonFunctions
                ' LD_EmailCheck decides whether the format is valid; a failure cancels validation
                ' and keeps focus on the email box.
                If objLDcommonFunctions.LD_EmailCheck(ctxtOutEmailID.Text, True) = False Then
                    e.Cancel = True
                    ctxtOutEmailID.Focus()
                    objLDcommonFunctions = Nothing
                    Exit Sub
                Else
                    Dim blnFlag As Boolean
                    ' A valid email sends the user into the outward details grid at its first
                    ' column, so entry continues there.
                    blnFlag = grconOutwardDetails.Focus()
                    grvwOutwardDetails.FocusedColumn = grvwOutwardDetails.Columns(0)
                End If

            End If
        Catch ex As Exception
            ProjectGlobals.CatchExecption(ex, Me)
        End Try

    End Sub
    Private Sub ctxtOutPAN_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtOutPAN.Validating
        Try
            Dim ovalidate = New clsValidate()
            If strLookUpIdDetails = "" Then Exit Sub
            If leOutDocumentType.Text.ToString = "Other Than Company" Then Exit Sub
            If (ctxtOutPAN.Text.ToString.Trim = "") Then Exit Sub
            Dim vrule1 As New clsValidate.CustomValidationRule
            Dim blnValidate As Boolean = False
            Dim format1 As String = "^[123,A][a-zA-Z]{6,7}[0-9]{0,6}"
            ' One-character class; it is checked against the first five characters and the last
            ' character.
            Dim format2 As String = "[abcfghljpABCFGHLJP]"
            If strLookUpIdDetails = "" Then Exit Sub
            ' An untouched mask of ten underscores is not treated as empty, so it reaches the
            ' length and pattern checks.
            If sender.Text <> "__________" Then If sender.Text.ToString.Trim = "" Then Exit Sub
            ' The length must be exactly 10, which also keeps Substring(9, 1) in range; for
            ' example "ABCDE1234F" is checked as "ABCDE", then "1234", then "F".
            If Len(sender.Text.Trim) < 10 Or Len(sender.Text.Trim) > 10 Then
                XtraMessageBox.Show("Invalid PAN", "Warning - " + Text)
                sender.Focus()
                e.Cancel = True
                Exit Sub
            Else
                blnValidate = vrule1.Validate(sender, sender.Text.ToString.Substring(0, 5), format2, "PAN is Invalid", False)
            End If
            If blnValidate = False Then
                XtraMessageBox.Show("Invalid PAN", "Warning - " + Text)
                e.Cancel = True
                sender.Focus()
                Exit Sub
            Else
                blnValidate = vrule1.Validate(sender, sender.Text.ToString.Substring(5, 4), format1, "PAN is Invalid", False)
                If blnValidate = False Then
                    ' The dialog result is not read; validation is cancelled and focus returned
                    ' either way.
                    Dim ContinueWithOut As DialogResult = XtraMessageBox.Show("Invalid PAN..Save with Invalid PAN", "PAN")
                    e.Cancel = True
                    sender.Focus()
                    Exit Sub
                Else
                    blnValidate = vrule1.Validate(sender, sender.Text.ToString.Substring(9, 1), format2, "PAN is Invalid", False)
                    If blnValidate = False Then
                        Dim dialgResult As DialogResult = XtraMessageBox.Show("Invalid PAN.", "Warning - " + Text)
                        e.Cancel = True
                        sender.Focus()
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            ProjectGlobals.CatchExecption(ex, Me)
        End Try
    End Sub

    Private Sub DnFillDisplayOut_ButtonClick(sender As Object, e As DevExpress.XtraEditors.NavigatorButtonClickEventArgs) Handles DnFillDisplayOut.ButtonClick
        Try
            grvwOutwardDetails.OptionsSelection.MultiSelect = False
            ' Navigation is ignored in INWARD and OUTWARD modes.
            If strLookUpIdDetails = "INWARD" Or strLookUpIdDetails = "OUTWARD" Then Exit Sub
            Dim iRowPos = DnFillDisplayOut.Position
            ' "NextButton" jumps to row 0, "PrevButton" to the last row, "First" advances one row
            ' and "Prev" goes back one; any other button keeps the current Position.
            Select Case e.Button.ButtonType.ToString
                Case "NextButton"
                    iRowPos = 0
                Case "PrevButton"   'Last
                    iRowPos = odtdirect.Rows.Count - 1
                Case "First"
                    iRowPos = iRowPos + 1
                Case "Prev"
                    iRowPos = iRowPos - 1
            End Select
            ' Out-of-range targets are silently ignored, e.g. "First" on the last row gives
            ' Rows.Count, so nothing loads.
            If iRowPos < 0 Or iRowPos > odtdirect.Rows.Count - 1 Then
            Else
                ' The navigate action is audited before the record is loaded.
                ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Navigate, ProjectGlobals.ApplicationForms.mnuInOutMaster)
                Call RecordDirectorsDetails(odtdirect.Rows(iRowPos).Item(0).ToString)
                ' The grid focus uses the table index directly, so this relies on grid row handles
                ' following odtdirect's row order.
                grvwOutwardDetails.FocusedRowHandle = iRowPos
            End If
        Catch ex As Exception
            ProjectGlobals.CatchExecption(ex, Me)
        End Try
    End Sub
    Private Sub grvwWITNESSBody_ShowingEditor(ByVal sender As Object, ByVal e As ComponentModel.CancelEventArgs) Handles grvwOutwardDetails.ShowingEditor
        Try
            ' The lookup runs only when the editor opens on the bank account name column.
            If grvwOutwardDetails.FocusedColumn.FieldName = clsComColumns.BankAccName Then
                ' Negative handles are not data rows (the new-item row or group rows), so there is
                ' nothing to fill.
                If grvwOutwardDetails.FocusedRowHandle < 0 Then Exit Sub
                Dim strStmt As String = ""
                Dim ovalidate = New clsValidate
                Dim strRecord As String = ""
                If grvwOutwardDetails.GetRowCellValue(grvwOutwardDetails.FocusedRowHandle, clsComColumns.BankName).ToString.Trim <> "" Then
                    ' The statement is built from the row's trimmed bank name with argument 5, and
                    ' GetRecord then runs it.
                    strStmt = objclsMasterLookup.getCDSLbanklookup(sqlCmd, 5, grvwOutwardDetails.GetRowCellValue(grvwOutwardDetails.FocusedRowHandle, clsComColumns.BankName).ToString.Trim, CDSLbanklookup)
                    strRecord = ovalidate.GetRecord(strStmt, CDSLbanklookup)
                    ' An empty lookup result leaves the current account name unchanged.
                    If strRecord.Trim <> "" Then
                        grvwOutwardDetails.SetRowCellValue(grvwOutwardDetails.FocusedRowHandle, clsComColumns.BankAccName, strRecord)
                    End If
                End If
            End If
        Catch ex As Exception
            ProjectGlobals.CatchExecption(ex, Me)
        End Try
    End Sub
End Class
