' Validating and CheckedChanged handlers for a user control's nominee, guardian and sub-broker
' fields, each returning at once while Cmainform.gmClientcode is empty. Date editors are checked
' through Cmainform.ValidDOB, and a failure sets e.Cancel, which holds focus in that editor. The
' jobbing and delivery handlers copy an editor's value into the rows of grVwldsubbrk1and2 or
' grVwldsubbrk3and4. Cmainform.mnOldjob3 and Cmainform.mnOlddel3 decide which rows get a new order
' number. Option Compare Text makes the string comparisons here case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

#Region "Events to Validate Onchange Fields of UsrLDDetails"

    Private Sub ValidateNomineeDob(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpldnomineedob.Validating, ddpldshnomdob.Validating, ddpldthnomdob.Validating
        If Cmainform.gmClientcode = "" Then Exit Sub

        ' sender is typed Object, so EditValue, Trim and Name are late bound. Clearing a nominee's
        ' date unticks that nominee's minor box.
        If sender.EditValue.Trim = "" Then
            If sender.Name = "ddpldshnomdob" Then 'sh nom
                chkldshnomineeminor.Checked = False
            ElseIf sender.Name = "ddpldthnomdob" Then
                chkldthnomineeminor.Checked = False
            ElseIf sender.Name = "ddpldnomineedob" Then
                chkldnomineeminor.Checked = False
            End If
        Else
            ' The literal EMPTY_DATE skips both validation and the focus move.
            If sender.EditValue.Trim = "EMPTY_DATE" Then Exit Sub

            If sender.Name = "ddpldshnomdob" Then 'sh nom
                '******** For validate Date
                Dim isValid As Boolean = Cmainform.ValidDOB(Me.ddpldshnomdob.Text, "ddpldshnomdob")
                If isValid = False Then
                    e.Cancel = True
                End If
                ' Focus moves to the matching PAN box only when the date passed.
                If Not e.Cancel Then ctxtldshnompan.Focus()
            ElseIf sender.Name = "ddpldthnomdob" Then
                '******** For validate Date
                Dim isValid As Boolean = Cmainform.ValidDOB(Me.ddpldthnomdob.Text, "ddpldthnomdob")
                If isValid = False Then
                    e.Cancel = True
                End If
                If Not e.Cancel Then ctxtldthnompan.Focus()

            ElseIf sender.Name = "ddpldnomineedob" Then
                '******** For validate Date
                Dim isValid As Boolean = Cmainform.ValidDOB(Me.ddpldnomineedob.Text, "ddpldnomineedob")
                If isValid = False Then
                    e.Cancel = True
                End If
                If Not e.Cancel Then ctxtldnomineepan.Focus()
            End If
        End If
    End Sub

    Private Sub ValidateNomineePager(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ctxtldnomineepager.Validating
        If Cmainform.gmClientcode = "" Then Exit Sub
        ' e.Cancel is never set here, so leaving the pager always succeeds and sends focus to
        ' leldstateoforigin.
        leldstateoforigin.Focus()
    End Sub

    Private Sub ValidateGuardianDob(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ddpldguardiandob.Validating, ddpshguardob.Validating, ddpldthguardob.Validating
        If Cmainform.gmClientcode = "" Then Exit Sub

        If sender.EditValue.Trim <> "" Then
            '******** For validate Date
            Dim isValid As Boolean = Cmainform.ValidDOB(sender.EditValue, sender.Name)
            If isValid = False Then
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub NomineeMinorCheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkldnomineeminor.CheckedChanged
        If Cmainform.gmClientcode = "" Then Exit Sub

        ' Only the Checked state enables the guardian group, so the Unchecked and Indeterminate
        ' states both disable it.
        If chkldnomineeminor.CheckState = CheckState.Checked Then
            grpldguardiandetails.Enabled = True
        Else
            grpldguardiandetails.Enabled = False
        End If
    End Sub

    Private Sub ValidateJobbingPercent(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lejobbing1per.Validating, lejobbing2per.Validating, lejobbing3per.Validating, lejobbing4per.Validating
        If Cmainform.gmClientcode = "" Then Exit Sub

        ' Each percent editor feeds one column on every row: 1 to lsbpercent and 2 to lsbpercent1
        ' in grVwldsubbrk1and2, 3 to jobbingpercent and 4 to jobbingpercent1 in grVwldsubbrk3and4.
        ' With zero rows the loops do nothing.
        If sender.Name = "lejobbing1per" Then
            For i As Integer = 0 To grVwldsubbrk1and2.RowCount - 1 Step 1
                grVwldsubbrk1and2.SetRowCellValue(i, "lsbpercent", sender.EditValue)
            Next

        ElseIf sender.Name = "lejobbing2per" Then
            For i As Integer = 0 To grVwldsubbrk1and2.RowCount - 1 Step 1
                grVwldsubbrk1and2.SetRowCellValue(i, "lsbpercent1", sender.EditValue)
            Next

        ElseIf sender.Name = "lejobbing3per" Then
            For i As Integer = 0 To grVwldsubbrk3and4.RowCount - 1 Step 1
                grVwldsubbrk3and4.SetRowCellValue(i, "jobbingpercent", sender.EditValue)
            Next

        ElseIf sender.Name = "lejobbing4per" Then
            For i As Integer = 0 To grVwldsubbrk3and4.RowCount - 1 Step 1
                grVwldsubbrk3and4.SetRowCellValue(i, "jobbingpercent1", sender.EditValue)
            Next
        End If
    End Sub

    Private Sub ValidateJobbing3(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtjobbing3.Validating
        If Cmainform.gmClientcode = "" Then Exit Sub

        Try
            If sender.EditValue.Trim = "" Then
                Exit Sub
            End If

            ' A sub-broker code must exist first. The typed value is cleared and focus sent back,
            ' but validation is not cancelled.
            If ctxtldsubcode3.Text.Trim = "" Then
                Dim result As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Line: Jobbins : 3rd order :: Please Select Sub Broker Code First", "Invalid")
                sender.EditValue = ""
                ctxtldsubcode3.Focus()
                Exit Sub
            End If

            ' Val reads the leading number, so "150" gives 150 and cancels, while "abc" gives 0
            ' and passes. Only this single value is compared with 100.
            If Val(sender.EditValue) > 100 Then
                Dim result As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Sum of Percentage should be less than or equals to 100", "Invalid")
                e.Cancel = True
                Exit Sub
            End If

            For i As Integer = 0 To grVwldsubbrk3and4.RowCount - 1 Step 1
                grVwldsubbrk3and4.OptionsBehavior.Editable = True
                Select Case sender.Name
                    Case "ntxtjobbing3"

                        ' When mnOldjob3 is 0, every row takes the new order number. Otherwise
                        ' only rows whose sborderanum equals the old value change: with old value
                        ' 5 and rows 5, 7, 5, rows 0 and 2 are updated. The IsDBNull test keeps
                        ' DBNull cells out of the comparison.
                        If Cmainform.mnOldjob3 = 0 Then
                            grVwldsubbrk3and4.SetRowCellValue(i, "sborderanum", sender.EditValue.ToString.Trim)
                        Else
                            If Not IsDBNull(grVwldsubbrk3and4.GetRowCellValue(i, "sborderanum")) AndAlso grVwldsubbrk3and4.GetRowCellValue(i, "sborderanum") = Cmainform.mnOldjob3 Then
                                grVwldsubbrk3and4.SetRowCellValue(i, "sborderanum", sender.EditValue.ToString.Trim)
                            End If
                        End If

                        ' jobbingpercent is rewritten on every row, whether or not its order
                        ' number matched.
                        grVwldsubbrk3and4.SetRowCellValue(i, "jobbingpercent", lejobbing3per.Text)
                End Select
            Next
        Catch ex As Exception
            ' Exceptions are logged and swallowed, so a failure never cancels validation.
            Gfunlogentry(ex, Nothing)
        End Try

    End Sub

    Private Sub ValidateDelivery3(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ntxtdelivery3.Validating
        Try
            ' Here the client-code check sits inside the Try, so its errors are logged too.
            If Cmainform.gmClientcode = "" Then Exit Sub

            If ctxtldsubcode3.Text.Trim = "" Then
                Dim result As System.Windows.Forms.DialogResult = XtraMessageBox.Show("Line: Jobbins : 3rd order :: Please Select Sub Broker Code First", "Invalid")
                sender.EditValue = ""
                ctxtldsubcode3.Focus()
                Exit Sub
            End If
            With grVwldsubbrk3and4
                For i As Integer = 0 To grVwldsubbrk3and4.RowCount - 1 Step 1
                    ' This uses the same old-value rule as the jobbing handler, with mnOlddel3 and
                    ' delordanum.
                    If Cmainform.mnOlddel3 = 0 Then
                        .SetRowCellValue(i, "delordanum", sender.EditValue.ToString.Trim)
                    Else
                        If Not IsDBNull(grVwldsubbrk3and4.GetRowCellValue(i, "delordanum")) AndAlso grVwldsubbrk3and4.GetRowCellValue(i, "delordanum") = Cmainform.mnOlddel3 Then
                            .SetRowCellValue(i, "delordanum", sender.EditValue.ToString.Trim)
                        End If
                    End If
                    ' deliverypercent is copied from ledelivery3per on every row, whether or not
                    ' the order number matched.
                    .SetRowCellValue(i, "deliverypercent", ledelivery3per.Text)
                Next
            End With
        Catch ex As Exception
            ' As in the jobbing handler, errors are logged and the field is left unvalidated.
            Gfunlogentry(ex, Nothing)
        End Try
    End Sub
#End Region

End Class
