' Validating handlers for five numeric editors copy the entered value into a column on every row
' of one of two grid views, and write the matching percentage label's text into a second column on
' each row. Every handler stops early when the current branch is empty or the editor is blank, and
' requires the related sub-code box to be filled first. All of them except the delivery handler
' also reject values above 100. A previous value stored on the current employee decides the scope:
' when it is zero, all rows are overwritten; otherwise only rows still holding that previous value
' are. Exceptions go to TryCatch_ErrLogger instead of propagating, and Option Compare Text makes
' the string tests below, including the Select Case on the editor name, case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports DevExpress.XtraEditors

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Unlike the other handlers, this one checks the branch inside the Try and has no 100 cap.
    ''' </summary>
    Private Sub ntxtdelivery4_Validating(sender As Object, e As CancelEventArgs) Handles ntxtdelivery4.Validating
        Try
            If CCMS5Context.currentemployee.currentbranch = "" Then Return

            ' EditValue is compared without Trim here, so a value of only spaces is not treated as
            ' blank, unlike the handlers that trim.
            If sender.EditValue = "" Then Return

            ' The value is cleared and focus moves to the sub-code box, but e.Cancel is not set,
            ' so the user can leave the editor.
            If ctxtldsubcode4.Text.Trim = "" Then
                XtraMessageBox.Show("Please input the sub code first.", "Required")
                sender.EditValue = ""
                ctxtldsubcode4.Focus()
                Return
            End If

            ' Each row index of the view is visited, so one entry updates the whole sub-breakdown.
            For x As Integer = 0 To grVwldsubbrk3and4.RowCount - 1

                ' Zero means no earlier value was recorded, so every row takes the new value.
                ' Otherwise, with a stored old value of 12, rows holding 12 get the new value and
                ' a row holding 15 keeps 15.
                If CCMS5Context.currentemployee.mnOlddel4 = 0 Then
                    grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRIDdel4", sender.EditValue.ToString.Trim)
                Else
                    ' The IsDBNull test comes first, so AndAlso skips comparing a DBNull cell
                    ' against the stored number.
                    If Not IsDBNull(grVwldsubbrk3and4.GetRowCellValue(x, "colLDHDRIDdel4")) AndAlso grVwldsubbrk3and4.GetRowCellValue(x, "colLDHDRIDdel4") = CCMS5Context.currentemployee.mnOlddel4 Then
                        grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRIDdel4", sender.EditValue.ToString.Trim)
                    End If
                End If
                ' The percentage column is refreshed on every row, even when the ID cell was left
                ' unchanged.
                grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRFEEPERZDELClmn4", ledelivery4per.Text)

            Next

        Catch ex As Exception
            ' Errors are logged and validation is not cancelled, so focus can still move on.
            TryCatch_ErrLogger(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Here the branch check sits outside the Try, so it runs before any logging.
    ''' </summary>
    Private Sub ntxtjobbing4_Validating(sender As Object, e As CancelEventArgs) Handles ntxtjobbing4.Validating
        If CCMS5Context.currentemployee.currentbranch = "" Then Return

        Try
            If sender.EditValue.Trim = "" Then Return

            If ctxtldsubcode4.Text.Trim = "" Then
                XtraMessageBox.Show("Please input the sub code first.", "Required")
                sender.EditValue = ""
                ctxtldsubcode4.Focus()
                Return
            End If

            ' Val reads only the leading numeric part, so "150abc" yields 150 and is rejected.
            ' e.Cancel keeps focus in the editor, and the typed value is left in place.
            If Val(sender.EditValue) > 100 Then
                XtraMessageBox.Show("Cannot input more than 100%", "Invalid Input")
                e.Cancel = True
                Return
            End If

            For x As Integer = 0 To grVwldsubbrk3and4.RowCount - 1

                ' Only the editor named ntxtjobbing4 matches, so any other sender passes through
                ' the loop without changes.
                Select Case sender.Name
                    Case "ntxtjobbing4"

                        If CCMS5Context.currentemployee.mnOldjob4 = 0 Then
                            grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRIDjob4", sender.EditValue.ToString.Trim)
                        Else
                            If Not IsDBNull(grVwldsubbrk3and4.GetRowCellValue(x, "colLDHDRIDjob4")) AndAlso grVwldsubbrk3and4.GetRowCellValue(x, "colLDHDRIDjob4") = CCMS5Context.currentemployee.mnOldjob4 Then
                                ' In this branch EditValue is written as is, while the zero branch
                                ' writes the trimmed string.
                                grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRIDjob4", sender.EditValue)
                            End If
                        End If
                        grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRFEEPERZJOBClmn4", lejobbing4per.Text)

                End Select
            Next

        Catch ex As Exception
            TryCatch_ErrLogger(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' This option field is checked against the third sub-code box, but it writes to the same
    ''' 3-and-4 grid view as the fourth fields.
    ''' </summary>
    Private Sub ntxtoptions3_Validating(sender As Object, e As CancelEventArgs) Handles ntxtoptions3.Validating
        If CCMS5Context.currentemployee.currentbranch = "" Then Return

        Try
            If sender.EditValue.Trim = "" Then Return

            If ctxtldsubcode3.Text.Trim = "" Then
                XtraMessageBox.Show("Please input the sub code first.", "Required")
                sender.EditValue = ""
                ctxtldsubcode3.Focus()
                Return
            End If

            If Val(sender.EditValue) > 100 Then
                XtraMessageBox.Show("Cannot input more than 100%", "Invalid Input")
                e.Cancel = True
                Return
            End If

            For x As Integer = 0 To grVwldsubbrk3and4.RowCount - 1

                ' The stored previous option value works as in the delivery handler: zero
                ' overwrites all rows, and otherwise only matching rows are replaced.
                If CCMS5Context.currentemployee.mnOldopt3 = 0 Then
                    grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRIDopt3", sender.EditValue.ToString.Trim)
                Else
                    If Not IsDBNull(grVwldsubbrk3and4.GetRowCellValue(x, "colLDHDRIDopt3")) AndAlso grVwldsubbrk3and4.GetRowCellValue(x, "colLDHDRIDopt3") = CCMS5Context.currentemployee.mnOldopt3 Then
                        grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRIDopt3", sender.EditValue.ToString.Trim)
                    End If
                End If
                grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRFEEPERZOPTClmn3", leoptions3per.Text)

            Next

        Catch ex As Exception
            TryCatch_ErrLogger(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' This is the same flow as the third option handler, but it uses the fourth sub-code box, the
    ''' opt4 columns and the opt4 stored value.
    ''' </summary>
    Private Sub ntxtoptions4_Validating(sender As Object, e As CancelEventArgs) Handles ntxtoptions4.Validating
        If CCMS5Context.currentemployee.currentbranch = "" Then Return

        Try
            If sender.EditValue.Trim = "" Then Return

            If ctxtldsubcode4.Text.Trim = "" Then
                XtraMessageBox.Show("Please input the sub code first.", "Required")
                sender.EditValue = ""
                ctxtldsubcode4.Focus()
                Return
            End If

            If Val(sender.EditValue) > 100 Then
                XtraMessageBox.Show("Cannot input more than 100%", "Invalid Input")
                e.Cancel = True
                Return
            End If

            For x As Integer = 0 To grVwldsubbrk3and4.RowCount - 1

                If CCMS5Context.currentemployee.mnOldopt4 = 0 Then
                    grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRIDopt4", sender.EditValue.ToString.Trim)
                Else
                    If Not IsDBNull(grVwldsubbrk3and4.GetRowCellValue(x, "colLDHDRIDopt4")) AndAlso grVwldsubbrk3and4.GetRowCellValue(x, "colLDHDRIDopt4") = CCMS5Context.currentemployee.mnOldopt4 Then
                        grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRIDopt4", sender.EditValue.ToString.Trim)
                    End If
                End If

                grVwldsubbrk3and4.SetRowCellValue(x, "colLDHDRFEEPERZOPTClmn4", leoptions4per.Text)

            Next

        Catch ex As Exception
            TryCatch_ErrLogger(ex, Nothing)
        End Try

    End Sub

    ''' <summary>
    ''' The second jobbing field uses ctxtsubcode2 and writes to the 1-and-2 grid view instead of
    ''' the 3-and-4 view.
    ''' </summary>
    Private Sub ntxtjobbing2_Validating(sender As Object, e As CancelEventArgs) Handles ntxtjobbing2.Validating
        If CCMS5Context.currentemployee.currentbranch = "" Then Return

        Try
            If sender.EditValue.Trim = "" Then Return

            If ctxtsubcode2.Text.Trim = "" Then
                XtraMessageBox.Show("Please input the sub code first.", "Required")
                sender.EditValue = ""
                ctxtsubcode2.Focus()
                Return
            End If

            If Val(sender.EditValue) > 100 Then
                XtraMessageBox.Show("Cannot input more than 100%", "Invalid Input")
                e.Cancel = True
                Return
            End If

            For x As Integer = 0 To grVwldsubbrk1and2.RowCount - 1

                ' As in the fourth jobbing handler, only this editor's own name matches the Select
                ' Case.
                Select Case sender.Name
                    Case "ntxtjobbing2"

                        If CCMS5Context.currentemployee.mnOldjob2 = 0 Then
                            grVwldsubbrk1and2.SetRowCellValue(x, "colLDHDRIDjob2", sender.EditValue.ToString.Trim)
                        Else
                            If Not IsDBNull(grVwldsubbrk1and2.GetRowCellValue(x, "colLDHDRIDjob2")) AndAlso grVwldsubbrk1and2.GetRowCellValue(x, "colLDHDRIDjob2") = CCMS5Context.currentemployee.mnOldjob2 Then
                                grVwldsubbrk1and2.SetRowCellValue(x, "colLDHDRIDjob2", sender.EditValue.ToString.Trim)
                            End If
                        End If

                        ' The second jobbing percentage label's text is copied into each row of
                        ' the 1-and-2 view.
                        grVwldsubbrk1and2.SetRowCellValue(x, "colLDHDRFEEPERZJOBClmn2", lejobbing2per.Text)

                End Select

            Next

        Catch ex As Exception
            ' Any failure while writing grid cells ends the loop early, so rows already written
            ' keep their new values.
            TryCatch_ErrLogger(ex, Nothing)
        End Try

    End Sub

End Class
