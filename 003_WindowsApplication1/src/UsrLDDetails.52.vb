' These handlers copy a broker code typed into a futures, delivery or options box onto the rows of
' one of two sub-brokerage grids, and write the matching percentage label's text into that slot's
' percentage column. Each handler returns at once when CDataTypes.msCurrentCode is empty. When the
' slot's brokerage code box is blank, it clears the typed value and moves focus to that box. The
' shared CDataTypes value for the slot (mnOldfut3, mnOlddel2 and so on) decides which rows change:
' zero rewrites every row, otherwise only rows whose code equals it. Option Compare Text makes the
' string comparisons in this file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports CCMService
Imports CCMService.Queries
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid
Imports TORVEDOR
Imports Oracle.ManagedDataAccess.Client
Imports WindowsApplication1.CCM

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Handles futures slot 3, writing Broker3Code and Broker3Percentage in grVwldsubbrk3and4,
    ''' guarded by the brokerage code in ctxtldsubcode3.
    ''' </summary>
    Private Sub ntxtfutures3_Validating(sender As Object, e As CancelEventArgs) Handles ntxtfutures3.Validating
        If CDataTypes.msCurrentCode = "" Then
            Exit Sub
        Else
            Try
                ' Setting sender.Text to empty and focusing the brokerage box means a code cannot
                ' be applied to the grid until a brokerage is entered.
                If ctxtldsubcode3.Text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter a Brokerage First", "")
                    sender.Text = ""
                    Me.ctxtldsubcode3.Focus()
                    Exit Sub
                End If

                ' With mnOldfut3 = 0 and three rows, all three get the typed code. With mnOldfut3
                ' = 12, only rows whose Broker3Code is 12 change. In both cases all three rows
                ' receive lefutures3per.Text as the percentage.
                For i = 0 To grVwldsubbrk3and4.RowCount - 1
                    If CDataTypes.mnOldfut3 = 0 Then
                        Me.grVwldsubbrk3and4.SetRowCellValue(i, "Broker3Code", sender.Text.ToString.Trim)
                    Else
                        ' The IsDBNull test runs first, and AndAlso skips the late-bound
                        ' comparison for null cells, which the = operator would not accept against
                        ' a number.
                        If Not IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(i, "Broker3Code")) AndAlso Me.grVwldsubbrk3and4.GetRowCellValue(i, "Broker3Code") = CDataTypes.mnOldfut3 Then
                            Me.grVwldsubbrk3and4.SetRowCellValue(i, "Broker3Code", sender.Text.ToString.Trim)
                        End If

                    End If

                    ' The percentage is written on every row, including rows whose code was left
                    ' unchanged.
                    Me.grVwldsubbrk3and4.SetRowCellValue(i, "Broker3Percentage", Me.lefutures3per.Text)
                Next

            Catch ex As Exception
                CErrors.HandleError(ex, Nothing)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Handles delivery slot 2, writing Broker2Code and DeliveryPercentage in grVwldsubbrk1and2,
    ''' guarded by the brokerage code in ctxtsubcode2.
    ''' </summary>
    Private Sub ntxtdelivery2_Validating(sender As Object, e As CancelEventArgs) Handles ntxtdelivery2.Validating
        Try
            If CDataTypes.msCurrentCode = "" Then
                Exit Sub
            End If
            If ctxtsubcode2.Text.Trim = "" Then
                DevExpress.XtraEditors.XtraMessageBox.Show("Enter a Brokerage First", "")
                sender.Text = ""
                Me.ctxtsubcode2.Focus()
                Exit Sub
            End If

            ' The editor's EditValue picks the rule. While it is still empty, a zero mnOlddel2
            ' rewrites every row. Once it holds a value, only rows matching mnOlddel2 are
            ' rewritten.
            If sender.EditValue = "" Then
                For i = 0 To grVwldsubbrk1and2.RowCount - 1
                    If sender.EditValue = "" Then
                        If CDataTypes.mnOlddel2 = 0 Then
                            Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker2Code", sender.Text.ToString.Trim)
                        Else
                            If Not IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker2Code")) AndAlso Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker2Code") = CDataTypes.mnOlddel2 Then
                                Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker2Code", sender.Text.ToString.Trim)
                            End If
                        End If
                        Me.grVwldsubbrk1and2.SetRowCellValue(i, "DeliveryPercentage", Me.ledelivery2per.Text)
                    End If

                Next
            Else
                ' In this branch there is no zero shortcut, so a zero mnOlddel2 changes only rows
                ' whose Broker2Code compares equal to 0.
                For i = 0 To grVwldsubbrk1and2.RowCount - 1
                    If Not IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker2Code")) Then
                        If Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker2Code") = CDataTypes.mnOlddel2 Then
                            Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker2Code", sender.Text.ToString.Trim)
                        End If
                    End If
                    ' As in the other branch, DeliveryPercentage is set on every row whether or
                    ' not its code matched.
                    Me.grVwldsubbrk1and2.SetRowCellValue(i, "DeliveryPercentage", Me.ledelivery2per.Text)
                Next
            End If
        Catch ex As Exception
            CErrors.HandleError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles futures slot 2, writing Broker1Code and Broker1Percentage in grVwldsubbrk1and2. It
    ''' uses the same brokerage box, ctxtsubcode2, as the delivery and options handlers for slot 2.
    ''' </summary>
    Private Sub ntxtfutures2_Validating(sender As Object, e As CancelEventArgs) Handles ntxtfutures2.Validating
        If CDataTypes.msCurrentCode = "" Then
            Exit Sub
        Else
            Try
                If ctxtsubcode2.Text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter a Brokerage First", "")
                    sender.text = ""
                    Me.ctxtsubcode2.Focus()
                    Exit Sub
                End If

                ' The EditValue test works as in the delivery handler: an empty value allows the
                ' mnOldfut2 = 0 rewrite of every row, and a set value limits changes to rows
                ' matching mnOldfut2.
                If sender.EditValue = "" Then
                    For i = 0 To grVwldsubbrk1and2.RowCount - 1
                        If sender.EditValue = "" Then
                            If CDataTypes.mnOldfut2 = 0 Then
                                Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker1Code", sender.text.ToString.Trim)
                            Else
                                If Not IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker1Code")) AndAlso Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker1Code") = CDataTypes.mnOldfut2 Then
                                    Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker1Code", sender.text.ToString.Trim)
                                End If
                            End If

                            Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker1Percentage", Me.lefutures2per.Text)
                        End If

                    Next
                Else
                    For i = 0 To grVwldsubbrk1and2.RowCount - 1
                        If Not IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker1Code")) Then
                            If Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker1Code") = CDataTypes.mnOldfut2 Then
                                Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker1Code", sender.text.ToString.Trim)
                            End If
                        End If
                        Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker1Percentage", Me.lefutures2per.Text)
                    Next
                End If
            Catch ex As Exception
                CErrors.HandleError(ex, Nothing)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Handles options slot 2, writing Broker3Code and Broker3Percentage in grVwldsubbrk1and2,
    ''' guarded by ctxtsubcode2.
    ''' </summary>
    Private Sub ntxtoptions2_Validating(sender As Object, e As CancelEventArgs) Handles ntxtoptions2.Validating
        If CDataTypes.msCurrentCode = "" Then
            Exit Sub
        Else
            Try
                ' A blank or whitespace-only entry returns before the brokerage check, so clearing
                ' this box leaves the grid and the box untouched.
                If sender.Text.Trim = "" Then Exit Sub
                If ctxtsubcode2.Text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter a Brokerage First", "")
                    sender.Text = ""
                    Me.ctxtsubcode2.Focus()
                    Exit Sub
                End If

                If sender.EditValue = "" Then
                    For i = 0 To grVwldsubbrk1and2.RowCount - 1
                        If sender.EditValue = "" Then
                            If CDataTypes.mnOldopt2 = 0 Then
                                Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker3Code", sender.text.ToString.Trim)
                            Else
                                ' Val turns the cell into a number before comparing. For example,
                                ' a cell holding "12" matches mnOldopt2 = 12.
                                If Val(Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker3Code")) = CDataTypes.mnOldopt2 Then
                                    Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker3Code", sender.text.ToString.Trim)
                                End If
                            End If

                            Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker3Percentage", Me.leoptions2per.Text)
                        End If
                    Next
                Else
                    For i = 0 To grVwldsubbrk1and2.RowCount - 1
                        ' Null cells are skipped for the code match, but the percentage below is
                        ' still written to them.
                        If Not IsDBNull(Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker3Code")) Then
                            If Val(Me.grVwldsubbrk1and2.GetRowCellValue(i, "Broker3Code")) = CDataTypes.mnOldopt2 Then
                                Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker3Code", sender.text.ToString.Trim)
                            End If
                        End If

                        Me.grVwldsubbrk1and2.SetRowCellValue(i, "Broker3Percentage", Me.leoptions2per.Text)
                    Next
                End If
            Catch ex As Exception
                CErrors.HandleError(ex, Nothing)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Handles futures slot 4, writing Broker4Code and Broker4Percentage in grVwldsubbrk3and4,
    ''' guarded by the brokerage code in ctxtldsubcode4.
    ''' </summary>
    Private Sub ntxtfutures4_Validating(sender As Object, e As CancelEventArgs) Handles ntxtfutures4.Validating
        If CDataTypes.msCurrentCode = "" Then
            Exit Sub
        Else
            Try
                ' An empty entry exits before the brokerage check. Unlike the options handler, the
                ' text is not trimmed first.
                If sender.Text = "" Then Exit Sub
                If Me.ctxtldsubcode4.Text.Trim = "" Then
                    DevExpress.XtraEditors.XtraMessageBox.Show("Enter a Brokerage First", "")
                    sender.Text = ""
                    Me.ctxtldsubcode4.Focus()
                    Exit Sub
                End If

                ' This grid loop has no EditValue branch: mnOldfut4 = 0 alone decides whether
                ' every row or only rows matching mnOldfut4 are rewritten.
                For i = 0 To grVwldsubbrk3and4.RowCount - 1
                    If CDataTypes.mnOldfut4 = 0 Then
                        Me.grVwldsubbrk3and4.SetRowCellValue(i, "Broker4Code", sender.text.ToString.Trim)
                    Else
                        If Not IsDBNull(Me.grVwldsubbrk3and4.GetRowCellValue(i, "Broker4Code")) AndAlso Me.grVwldsubbrk3and4.GetRowCellValue(i, "Broker4Code") = CDataTypes.mnOldfut4 Then
                            Me.grVwldsubbrk3and4.SetRowCellValue(i, "Broker4Code", sender.text.ToString.Trim)
                        End If

                    End If

                    ' lefutures4per.Text is copied as text into every row's Broker4Percentage.
                    Me.grVwldsubbrk3and4.SetRowCellValue(i, "Broker4Percentage", Me.lefutures4per.Text)
                Next
            Catch ex As Exception
                CErrors.HandleError(ex, Nothing)
            End Try

        End If
    End Sub
End Class
