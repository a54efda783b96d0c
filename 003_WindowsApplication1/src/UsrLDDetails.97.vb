' Four validation handlers, one per entry field, share the same steps. Each checks the typed
' value, rejects anything whose Val exceeds 100, and then pushes a numeric entry into every row of
' one of two grid views (fields 1 and 2 feed grVwldsubbrk1and2, fields 3 and 4 feed
' grVwldsubbrk3and4). A row's cell is overwritten only if the matching gcActiveMEM.mnOldSLBMn
' value is zero or the cell still equals that old value. A companion column in each row is always
' set from a lookup editor's text. Option Compare Text makes the string comparisons below
' case-insensitive.
Option Compare Text

Imports ZENSATROModel
Imports DevExpress.XtraEditors
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.Utils
Imports DevExpress.XtraTab


Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    Private Sub ntxtSLBM1_Validating(sender As Object, e As CancelEventArgs) Handles ntxtSLBM1.Validating

        ' While the active record has no application type, the handler does nothing and validation
        ' always succeeds.
        If gcActiveMEM.TypeOfApplication = "" Then Exit Sub

        Try

            ' A blank entry is accepted as is, with no grid rows touched.
            If sender.EditValue.Trim = "" Then
                Exit Sub
            ElseIf ntxtSLBM1.Text.Trim = "" Then
                XtraMessageBox.Show("Field is empty", "Warning")
                sender.EditValue = ""
                ntxtSLBM1.Focus()
                Exit Sub
            ElseIf Val(sender.EditValue) > 100 Then
                XtraMessageBox.Show("Value above 100", "Warning")
                ' Cancelling the event keeps focus in the editor until the value is 100 or less.
                ' For example, "120" gives Val 120 and is refused, while "abc" gives Val 0 and
                ' passes here.
                e.Cancel = True
                Exit Sub
            End If


            ' The grid is left editable after this handler runs, even when it has no rows.
            grVwldsubbrk1and2.OptionsBehavior.Editable = True


            For i As Integer = 0 To grVwldsubbrk1and2.RowCount - 1


                ' Because of this check, a non-numeric entry such as "abc" gets past the range
                ' test above but changes no rows.
                Dim operationtorule As Object = sender.EditValue

                ' Only a numeric entry is copied into the rows.
                If IsNumeric(operationtorule) Then

                    ' An old value of zero means nothing was stored before, so every row takes the
                    ' new entry. Otherwise only rows still holding the old value follow it. For
                    ' example, with an old value of 40 and an entry of "50", a row holding 40
                    ' becomes "50" and a row holding 35 keeps 35.
                    If gcActiveMEM.mnOldSLBM1 = 0 Then
                        grVwldsubbrk1and2.SetRowCellValue(i, "ntxtSLBM1", sender.EditValue.ToString.Trim)

                    ElseIf Val(grVwldsubbrk1and2.GetRowCellValue(i, "ntxtSLBM1")) = gcActiveMEM.mnOldSLBM1 Then
                        grVwldsubbrk1and2.SetRowCellValue(i, "ntxtSLBM1", sender.EditValue.ToString.Trim)

                    End If
                    ' This companion cell is written for every row on a numeric entry, whether or
                    ' not the row's value was replaced.
                    grVwldsubbrk1and2.SetRowCellValue(i, "ntxtnewSLBM1", leSLBM1per.Text)
                End If
            Next
        Catch ex As Exception

            ' Any exception is reported through ModuleTabs.Seterror and not rethrown, so the event
            ' is not cancelled.
            ModuleTabs.Seterror(ex, Nothing)


        End Try


    End Sub

    ''' <summary>
    ''' These are the same steps as the first field, driven by mnOldSLBM2 and leSLBM2per.
    ''' </summary>
    Private Sub ntxtSLBM2_Validating(sender As Object, e As CancelEventArgs) Handles ntxtSLBM2.Validating


        If gcActiveMEM.TypeOfApplication = "" Then Exit Sub

        Try


            If sender.EditValue.Trim = "" Then
                Exit Sub
            ElseIf ntxtSLBM2.Text.Trim = "" Then
                Dim dlgresults As DialogResult = XtraMessageBox.Show("Field is empty", "Warning")
                sender.EditValue = ""
                ntxtSLBM2.Focus()
                Exit Sub
            ElseIf Val(sender.EditValue) > 100 Then
                Dim dlgresults As DialogResult = XtraMessageBox.Show("Value above 100", "Warning")
                e.Cancel = True
                Exit Sub
            End If


            grVwldsubbrk1and2.OptionsBehavior.Editable = True


            For i As Integer = 0 To grVwldsubbrk1and2.RowCount - 1


                Dim operationtorule As Object = sender.EditValue

                If IsNumeric(operationtorule) Then

                    If gcActiveMEM.mnOldSLBM2 = 0 Then
                        grVwldsubbrk1and2.SetRowCellValue(i, "ntxtSLBM2", sender.EditValue.ToString.Trim)

                    ElseIf Val(grVwldsubbrk1and2.GetRowCellValue(i, "ntxtSLBM2")) = gcActiveMEM.mnOldSLBM2 Then
                        grVwldsubbrk1and2.SetRowCellValue(i, "ntxtSLBM2", sender.EditValue.ToString.Trim)

                    End If
                    grVwldsubbrk1and2.SetRowCellValue(i, "ntxtnewSLBM2", leSLBM2per.Text)
                End If
            Next
        Catch ex As Exception

            ModuleTabs.Seterror(ex, Nothing)

        End Try


    End Sub

    ''' <summary>
    ''' This handler follows the same steps against the second grid. Its match test compares the raw
    ''' cell value with mnOldSLBM3 directly, without Val.
    ''' </summary>
    Private Sub ntxtSLBM3_Validating(sender As Object, e As CancelEventArgs) Handles ntxtSLBM3.Validating


        If gcActiveMEM.TypeOfApplication = "" Then Exit Sub

        Try


            If sender.EditValue.Trim = "" Then
                Exit Sub
            ElseIf ntxtSLBM3.Text.Trim = "" Then
                XtraMessageBox.Show("Field is empty", "Warning")
                sender.EditValue = ""
                ntxtSLBM3.Focus()
                Exit Sub
            ElseIf Val(sender.EditValue) > 100 Then
                Dim dlgresults As DialogResult = XtraMessageBox.Show("Value above 100", "Warning")
                e.Cancel = True
                Exit Sub
            End If

            For i As Integer = 0 To grVwldsubbrk3and4.RowCount - 1


                ' This is set inside the loop, so with zero rows the grid's editable state is left
                ' unchanged.
                grVwldsubbrk3and4.OptionsBehavior.Editable = True


                Dim operationtorule As Object = sender.EditValue


                If IsNumeric(operationtorule) Then

                    If gcActiveMEM.mnOldSLBM3 = 0 Then


                        grVwldsubbrk3and4.SetRowCellValue(i, "ntxtSLBM3", sender.EditValue.ToString.Trim)

                    ElseIf grVwldsubbrk3and4.GetRowCellValue(i, "ntxtSLBM3") = gcActiveMEM.mnOldSLBM3 Then

                        grVwldsubbrk3and4.SetRowCellValue(i, "ntxtSLBM3", sender.EditValue.ToString.Trim)

                    End If

                    ' The companion value here goes to the "SLBM3per" column.
                    grVwldsubbrk3and4.SetRowCellValue(i, "SLBM3per", leSLBM3per.Text)

                End If

            Next
        Catch ex As Exception

            ModuleTabs.Seterror(ex, Nothing)

        End Try


    End Sub

    ''' <summary>
    ''' This handler repeats the third field's steps for column ntxtSLBM4, keyed on mnOldSLBM4.
    ''' </summary>
    Private Sub ntxtSLBM4_Validating(sender As Object, e As CancelEventArgs) Handles ntxtSLBM4.Validating


        If gcActiveMEM.TypeOfApplication = "" Then Exit Sub

        Try


            If sender.EditValue.Trim = "" Then
                Exit Sub
            ElseIf ntxtSLBM4.Text.Trim = "" Then
                XtraMessageBox.Show("Field is empty", "Warning")
                sender.EditValue = ""
                ntxtSLBM4.Focus()
                Exit Sub
            ElseIf Val(sender.EditValue) > 100 Then
                Dim dlgresults As DialogResult = XtraMessageBox.Show("Value above 100", "Warning")
                e.Cancel = True
                Exit Sub
            End If

            For i As Integer = 0 To grVwldsubbrk3and4.RowCount - 1


                grVwldsubbrk3and4.OptionsBehavior.Editable = True


                Dim operationtorule As Object = sender.EditValue


                If IsNumeric(operationtorule) Then


                    If gcActiveMEM.mnOldSLBM4 = 0 Then


                        grVwldsubbrk3and4.SetRowCellValue(i, "ntxtSLBM4", sender.EditValue.ToString.Trim)

                    ElseIf grVwldsubbrk3and4.GetRowCellValue(i, "ntxtSLBM4") = gcActiveMEM.mnOldSLBM4 Then

                        grVwldsubbrk3and4.SetRowCellValue(i, "ntxtSLBM4", sender.EditValue.ToString.Trim)

                    End If

                    ' The companion cell takes its text from leSLBM3per.
                    grVwldsubbrk3and4.SetRowCellValue(i, "ntxtnewSLBM4", leSLBM3per.Text)

                End If

            Next
        Catch ex As Exception

            ModuleTabs.Seterror(ex, Nothing)

        End Try



    End Sub


End Class
