' Adjusts a report form's controls as the user works with them: it paints grid cells red when the
' two columns of a fixed pair show different text, and switches the date pickers on or off from a
' check box. It also rejects keystrokes in a combo box through a validation rule and rebuilds the
' filter choices to suit the chosen report. Option Compare Text makes every "=" and "<>" on
' strings below ignore case, including the cell comparisons and the report-name test.
Option Compare Text

Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI
Imports System.Drawing.Printing

Partial Public Class frmRptAll
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Procedure"

    ''' <summary>
    ''' Runs for each cell as the grid paints it. Both columns of a pair read the same two display
    ''' texts, so a mismatch turns both cells of the row red together. For example, JUMLAH showing
    ''' "1,000" beside JUMLAHP showing "900" colors both, while a blank JUMLAHP leaves both
    ''' uncolored. Because display text is compared, two equal values formatted differently also
    ''' count as a mismatch.
    ''' </summary>
    Private Sub grvwmain_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grvwmain.RowCellStyle
        Dim sValue As String = ""
        Dim sValue1 As String = ""
        With grvwmain
            ' Negative row handles are never colored.
            If e.RowHandle >= 0 Then
                ' Only one branch can match, since each column name belongs to a single pair;
                ' columns outside these pairs keep their default appearance.
                If e.Column.FieldName = "JUMLAH" Or e.Column.FieldName = "JUMLAHP" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAHP"))
                    ' For this first pair the guard checks the second column, after trimming, so
                    ' whitespace-only JUMLAHP text counts as empty and suppresses coloring.
                    If sValue1.Trim <> vbNullString Then
                        ' The comparison is case-insensitive under Option Compare Text.
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH1" Or e.Column.FieldName = "JUMLAH2" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH1"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH2"))
                    If sValue1.Trim <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH3" Or e.Column.FieldName = "JUMLAH4" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH3"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH4"))
                    ' From this pair onward the guard checks the first column, untrimmed: an empty
                    ' JUMLAH3 leaves both cells uncolored even when JUMLAH4 has a value, and a
                    ' JUMLAH3 of spaces still gets compared.
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH5" Or e.Column.FieldName = "JUMLAH6" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH5"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH6"))
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH7" Or e.Column.FieldName = "JUMLAH8" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH7"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH8"))
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH9" Or e.Column.FieldName = "JUMLAH10" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH9"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH10"))
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "AMOUNT" Or e.Column.FieldName = "AMOUNT1" Then
                ElseIf e.Column.FieldName = "JUMLAH11" Or e.Column.FieldName = "JUMLAH12" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH11"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH12"))
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH13" Or e.Column.FieldName = "JUMLAH14" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH13"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH14"))
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH15" Or e.Column.FieldName = "JUMLAH16" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH15"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH16"))
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH17" Or e.Column.FieldName = "JUMLAH18" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH17"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH18"))
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH19" Or e.Column.FieldName = "JUMLAH20" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH19"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH20"))
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                ElseIf e.Column.FieldName = "JUMLAH21" Or e.Column.FieldName = "JUMLAH22" Then
                    sValue = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH21"))
                    sValue1 = .GetRowCellDisplayText(e.RowHandle, .Columns("JUMLAH22"))
                    If sValue <> vbNullString Then
                        If sValue <> sValue1 Then
                            e.Appearance.ForeColor = Color.Red
                        End If
                    End If
                End If
            End If
        End With

    End Sub


    ''' <summary>
    ''' A checked box disables both date pickers and an unchecked box enables them. An indeterminate
    ''' state matches neither branch, so the pickers keep whatever state they had.
    ''' </summary>
    Private Sub chkDate_CheckStateChanged(sender As Object, e As EventArgs) Handles chkDate.CheckStateChanged
        If chkDate.CheckState = CheckState.Checked Then
            ddpFromDate.Enabled = False
            ddpTodate.Enabled = False
        ElseIf chkDate.CheckState = CheckState.Unchecked Then
            ddpFromDate.Enabled = True
            ddpTodate.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Filters one keystroke at a time for a text-only field. The handler has no Handles clause, so
    ''' it runs only for controls attached to it elsewhere.
    ''' </summary>
    Private Sub cboSpc_KeyPress(sender As Object, e As KeyPressEventArgs)

        Try
            ' Text Only
            Dim cusvld As New clsValidate.CustomValidationRule
            ' sender is typed Object, so Properties.Mask is resolved by late binding at run time.
            ' A sender with no such member throws, and that exception lands in the Catch below.
            Dim valid As Boolean = cusvld.Validate(Me, e.KeyChar, CStr(sender.Properties.Mask), "Text", False)
            If valid = False Then
                ' Select Case 1 always takes Case 1, so every rejected key is handled the same
                ' way.
                Select Case 1
                    ' Replacing the character with ChrW(0) makes the control ignore the key.
                    Case 1 : e.KeyChar = ChrW(0)

                End Select
            End If
        Catch ex As Exception
            ' Errors are reported to the user here and are not passed on to the caller.
            ShowErrorMessage(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Validated fires after the report box passes validation as focus leaves it, so the filter
    ''' list follows the report last committed rather than each keystroke.
    ''' </summary>
    Private Sub CboReport_Validated(sender As Object, e As EventArgs) Handles CboReport.Validated
        ' Clearing first keeps repeated validations from piling up duplicate entries.
        cboFilter.Properties.Items.Clear()
        If CboReport.Text = "General Ledger" Then
            ' The leading empty entry gives a "no filter" choice. Because of Option Compare Text,
            ' any capitalization of "General Ledger" gets the longer list.
            cboFilter.Properties.Items.AddRange(New Object() {"", "SO No", "Invoice No", "Project Name"})
        Else
            ' Every other report name, including an empty one, gets only the blank entry and "SO
            ' No".
            cboFilter.Properties.Items.AddRange(New Object() {"", "SO No"})
        End If
    End Sub

#End Region

End Class
