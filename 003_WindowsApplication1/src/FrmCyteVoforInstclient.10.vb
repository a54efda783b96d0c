' Handles events of two DevExpress grid views on this XtraForm. In grvwlddeliverybrokerage,
' leaving the Cl12ld7903576f14401eb3cdf42c482a32ee8A4 date column checks the row through
' c8914cdffae0f9d8e726bcb2d39686eec, and if the date is before 01-Jan-2009 it appends copies of
' the row that carry that date. Leaving the Clld2a785cf2b147d6ae8c917d27c5eec5A4 column can push
' its value down to later rows. grvwldturnoverbrokerage runs the same date check before a row is
' left, and a double click in one of its columns opens a shared dialog. The handlers share
' mcFormMode, c7b2bd39e34bf4348f0b560a32791c1f0 and mbColumnCheckEnabled, which decide whether
' they act at all, and Option Compare Text makes the = and <> string tests here case-insensitive.
Option Compare Text

Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraGrid.Views.BandedGrid
Imports System.Data.OleDb
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService
Imports CCMService.Common
Imports CCMService.Authentication
Imports CCMService.Entity
Imports WindowsApplication1.clientlevel
Imports TORVEDOR
Imports System.Reflection.MethodBase

Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' When this is empty, the column-change and double-click handlers return at once.
    ''' </summary>
    Private mcFormMode As String
    ''' <summary>
    ''' Must be non-empty for the double-click handler to open the dialog; the other handlers do not
    ''' read it.
    ''' </summary>
    Private c7b2bd39e34bf4348f0b560a32791c1f0 As String
    ''' <summary>
    ''' While False, the column-change handler does nothing. Answering Cancel to the copy-down
    ''' prompt sets it False, which stops every later check by that handler.
    ''' </summary>
    Private mbColumnCheckEnabled As Boolean

    ''' <summary>
    ''' Branches on e.PrevFocusedColumn, the column just left rather than the one now focused, so
    ''' each check runs after the user moves off the edited cell.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwlddeliverybrokerage.FocusedColumnChanged
        Dim lnRow As Integer = 0
        Dim lnNewRow As Integer = 0
        Dim lnDialogResult As Integer = 0
        Dim lsCustomerId As String = ""
        Try
            ' Guards run in order: a form mode, the enable switch, a bound data source, a
            ' non-empty ccboFirmnumber and a focused data row are all required before any check.
            If mcFormMode = "" Then Exit Sub
            If mbColumnCheckEnabled = False Then Exit Sub

            If grvwlddeliverybrokerage.DataSource Is Nothing Then
                Exit Sub
            End If

            With grvwlddeliverybrokerage

                If Me.ccboFirmnumber.Text <> "" Then

                    ' A negative handle, such as the new-item row, means no committed data row is
                    ' focused, so there is nothing to check or copy.
                    lnRow = .FocusedRowHandle
                    If lnRow < 0 Then
                        Exit Sub
                    End If

                    ' Rows with a blank Cl1ld3ad02dfe8d41caaab15df469223c68A4 cell are skipped,
                    ' and a DBNull cell reads as an empty string here. The copy-down loop further
                    ' on uses the same column as its filter.
                    If .GetRowCellValue(lnRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4).ToString.Trim = "" Then
                        Exit Sub
                    End If

                    If e.PrevFocusedColumn.FieldName = Cl12ld7903576f14401eb3cdf42c482a32ee8A4 Then

                        ' A DBNull date only shows a message; no row is added and the cell is left
                        ' as it is.
                        If IsDBNull(.GetRowCellValue(lnRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4)) Then
                            Dim lnresult = XtraMessageBox.Show(Msl381319f84854d6f931d559afdbf4485, "Validation Error for " & Me.Text)
                            Exit Sub
                        End If
                        ' Values for the first check are read once. C19 is the date just entered,
                        ' and C27 and C10 hold the ClTimingDiA4 and ClSoltoA4 cells. CDate and
                        ' CInt throw on values they cannot convert, which ends in the Catch.
                        Dim C2 As String = CStr(.GetRowCellValue(lnRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4))
                        Dim C28 As String = CStr(.GetRowCellValue(lnRow, Cl1l635978a9a4f43f1bea5a791ae7b9259A4))
                        Dim C19 As Date = CDate(.GetRowCellValue(lnRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4))
                        Dim C27 As Integer = CInt(.GetRowCellValue(lnRow, ClTimingDiA4))
                        Dim C10 As String = CStr(.GetRowCellValue(lnRow, ClSoltoA4))

                        ' A True result resets the date cell to 01-Jan-2009 and stops. The last
                        ' argument is empty here but "Delivery Brokerage" in the per-client loop.
                        Dim xlnNewRow As Boolean = c8914cdffae0f9d8e726bcb2d39686eec(C2, C28,
                            grvwlddeliverybrokerage, lnRow, C19, C27, C10, "")
                        If xlnNewRow = True Then
                            .SetRowCellValue(lnRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4, "01-Jan-2009")
                            Exit Sub
                        End If
                        ' The check is repeated with the date fixed at 01-Jan-2009 and the timing
                        ' and ClSoltoA4 values read again. True stops without changing the row.
                        xlnNewRow = c8914cdffae0f9d8e726bcb2d39686eec(C2, C28, grvwlddeliverybrokerage, lnRow, CDate("01-Jan-2009"), CInt(.GetRowCellValue(lnRow, ClTimingDiA4)), CStr(.GetRowCellValue(lnRow, ClSoltoA4)), "")
                        If xlnNewRow = True Then
                            Exit Sub
                        End If

                        ' Copying happens only when the date is earlier than 01-Jan-2009. For
                        ' example, 15-Mar-2008 adds rows, while 01-Jan-2009 or any later date
                        ' leaves the grid unchanged.
                        If CDate(.GetRowCellValue(lnRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4)) < CDate("01-Jan-2009") Then
                            lsCustomerId = .GetRowCellValue(lnRow, Clld2a785cf2b147d6ae8c917d27c5eec5A4).ToString
                            Dim lsClientnumber As String = .GetRowCellValue(lnRow, ClSoltoA4).ToString
                            ' ccboclient.Text is split on comma plus space. For example, "A, B, C"
                            ' gives three entries, and a single entry gives length 1, which leads
                            ' to the no-prompt branch below.
                            Dim lsClientnumbers() As Object = Split(Me.ccboclient.Text, ", ", , CompareMethod.Text)
                            ' The Yes/No prompt appears only when two or more clients are listed.
                            If lsClientnumbers.Length - 1 >= 1 Then
                                Dim lnresult = XtraMessageBox.Show(Msl5297b4c2a57b4864838ef251f761e150, "Validation Error for " & Me.Text, MessageBoxButtons.YesNo)
                                If lnresult = Windows.Forms.DialogResult.Yes Then

                                    ' The source row's date is kept as text and passed to the
                                    ' check for each client other than the row's own.
                                    Dim dblNewDate As String = CStr(.GetRowCellValue(lnRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4))
                                    ' A row is added for every selected client, including the
                                    ' current row's own client. The test below only skips the
                                    ' check call for that client; a client the check rejects
                                    ' gets no row.
                                    For lnI As Integer = 0 To lsClientnumbers.Length - 1
                                        Dim lsClientnumber1 As String = Trim(lsClientnumbers(lnI))

                                        If lsClientnumber1.ToString.Trim <> lsClientnumber.ToString.Trim Then
                                            xlnNewRow = c8914cdffae0f9d8e726bcb2d39686eec(C2, C28,
                                               grvwlddeliverybrokerage, lnRow, dblNewDate, CInt(.GetRowCellValue(lnRow, ClTimingDiA4)), lsClientnumber1.ToString.Trim, "Delivery Brokerage")
                                            If xlnNewRow = True Then
                                                Continue For
                                            End If
                                        End If

                                        .AddNewRow()

                                        ' The new row's handle is taken from the focus, which
                                        ' moves to the committed row, wherever sorting or
                                        ' grouping places it.
                                        xlnNewRow = .UpdateCurrentRow()
                                        lnNewRow = .FocusedRowHandle

                                        .FocusedRowHandle = lnNewRow

                                        'copy data
                                        .SetRowCellValue(lnNewRow, ClSoltoA4, lsClientnumber1)

                                        ' The Cl1ld3ad02dfe8d41caaab15df469223c68A4,
                                        ' Cl1l635978a9a4f43f1bea5a791ae7b9259A4,
                                        ' Cl12171d448d644fd5896a66cea6a4b6a6ePrs, ClAccountaA4 and
                                        ' ClTimingDiA4 cells come from source row lnRow. ClSoltoA4
                                        ' gets the loop's client, and
                                        ' Clld2a785cf2b147d6ae8c917d27c5eec5A4 gets the value
                                        ' saved before the prompt.
                                        .SetRowCellValue(lnNewRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4, .GetRowCellValue(lnRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4))
                                        .SetRowCellValue(lnNewRow, Cl1l635978a9a4f43f1bea5a791ae7b9259A4, .GetRowCellValue(lnRow, Cl1l635978a9a4f43f1bea5a791ae7b9259A4))
                                        .SetRowCellValue(lnNewRow, Clld2a785cf2b147d6ae8c917d27c5eec5A4, lsCustomerId)

                                        ' Every added row carries the fixed 01-Jan-2009 date,
                                        ' whatever date the source row held.
                                        .SetRowCellValue(lnNewRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4, "01-Jan-2009")
                                        .SetRowCellValue(lnNewRow, Cl12171d448d644fd5896a66cea6a4b6a6ePrs, .GetRowCellValue(lnRow, Cl12171d448d644fd5896a66cea6a4b6a6ePrs))
                                        .SetRowCellValue(lnNewRow, ClAccountaA4, .GetRowCellValue(lnRow, ClAccountaA4))
                                        .SetRowCellValue(lnNewRow, ClTimingDiA4, .GetRowCellValue(lnRow, ClTimingDiA4))

                                    Next lnI

                                Else

                                    ' Answering No adds a single copy that keeps the source row's
                                    ' own ClSoltoA4 client.
                                    .AddNewRow()
                                    xlnNewRow = .UpdateCurrentRow()
                                    ' Here the new row's handle is taken as RowCount - 1, unlike
                                    ' the loop above, which reads it from the focus.
                                    lnNewRow = .RowCount - 1

                                    'copy data 
                                    .SetRowCellValue(lnNewRow, ClSoltoA4, .GetRowCellValue(lnRow, ClSoltoA4))
                                    .SetRowCellValue(lnNewRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4, .GetRowCellValue(lnRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4))
                                    .SetRowCellValue(lnNewRow, Cl1l635978a9a4f43f1bea5a791ae7b9259A4, .GetRowCellValue(lnRow, Cl1l635978a9a4f43f1bea5a791ae7b9259A4))
                                    .SetRowCellValue(lnNewRow, Clld2a785cf2b147d6ae8c917d27c5eec5A4, lsCustomerId)

                                    .SetRowCellValue(lnNewRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4, "01-Jan-2009")
                                    .SetRowCellValue(lnNewRow, Cl12171d448d644fd5896a66cea6a4b6a6ePrs, .GetRowCellValue(lnRow, Cl12171d448d644fd5896a66cea6a4b6a6ePrs))
                                    .SetRowCellValue(lnNewRow, ClAccountaA4, .GetRowCellValue(lnRow, ClAccountaA4))
                                    .SetRowCellValue(lnNewRow, ClTimingDiA4, .GetRowCellValue(lnRow, ClTimingDiA4))

                                End If
                            Else
                                ' With a single listed client there is no prompt, and the same
                                ' one-copy steps run.
                                .AddNewRow()
                                .UpdateCurrentRow()
                                lnNewRow = .RowCount - 1
                                .SetRowCellValue(lnNewRow, ClSoltoA4, .GetRowCellValue(lnRow, ClSoltoA4))
                                .SetRowCellValue(lnNewRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4, .GetRowCellValue(lnRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4))
                                .SetRowCellValue(lnNewRow, Cl1l635978a9a4f43f1bea5a791ae7b9259A4, .GetRowCellValue(lnRow, Cl1l635978a9a4f43f1bea5a791ae7b9259A4))
                                .SetRowCellValue(lnNewRow, Clld2a785cf2b147d6ae8c917d27c5eec5A4, lsCustomerId)

                                .SetRowCellValue(lnNewRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4, "01-Jan-2009")
                                .SetRowCellValue(lnNewRow, Cl12171d448d644fd5896a66cea6a4b6a6ePrs, .GetRowCellValue(lnRow, Cl12171d448d644fd5896a66cea6a4b6a6ePrs))
                                .SetRowCellValue(lnNewRow, ClAccountaA4, .GetRowCellValue(lnRow, ClAccountaA4))
                                .SetRowCellValue(lnNewRow, ClTimingDiA4, .GetRowCellValue(lnRow, ClTimingDiA4))

                            End If
                        End If

                    ElseIf e.PrevFocusedColumn.FieldName = Clld2a785cf2b147d6ae8c917d27c5eec5A4 Then

                        ' A non-blank value leads to a Yes/No/Cancel prompt. Yes writes the value
                        ' into later rows, No changes nothing, and Cancel turns this handler off.
                        If RTrim(.GetRowCellValue(lnRow, Clld2a785cf2b147d6ae8c917d27c5eec5A4).ToString) <> "" Then
                            lsCustomerId = .GetRowCellValue(lnRow, Clld2a785cf2b147d6ae8c917d27c5eec5A4).ToString
                            lnDialogResult = XtraMessageBox.Show(Msl6e8b28a104dd478289aae8e05902430fAdd, "Validation Error for " & Me.Text, MessageBoxButtons.YesNoCancel)
                            If lnDialogResult = Windows.Forms.DialogResult.Yes Then

                                ' Only handles after lnRow up to RowCount - 1 are visited, so rows
                                ' above the current one never change. When lnRow is the last row,
                                ' the loop runs zero times.
                                For lnNewRow = lnRow + 1 To .RowCount - 1

                                    If .GetRowCellValue(lnNewRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4).ToString.Trim <> "" Then
                                        .SetRowCellValue(lnNewRow, Clld2a785cf2b147d6ae8c917d27c5eec5A4, lsCustomerId)

                                    End If
                                Next lnNewRow
                            ElseIf lnDialogResult = Windows.Forms.DialogResult.Cancel Then
                                mbColumnCheckEnabled = False
                            End If

                        Else

                            ' A blank value only shows a message and copies nothing.
                            Dim xlnresult = XtraMessageBox.Show(Msg038d401d9e3a46039f24d1a1a6f30c33, "Validation Error for " & Me.Text)
                        End If

                    End If
                End If


            End With
        Catch ex As Exception
            ' Any exception, including failed conversions, is caught and passed to HandleException
            ' with this form instead of leaving the event handler.
            HandleException(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same date check when the focused column is the date column. Unlike the delivery
    ''' grid, it reads neither mcFormMode nor the switch, does no second check and copies no rows.
    ''' It leaves e.Allow unchanged, so the row can still be left.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldturnoverbrokerage.BeforeLeaveRow
        Dim lnRow As Integer = grvwldturnoverbrokerage.FocusedRowHandle
        ' Negative handles, such as the new-item row, are skipped before the Try.
        If lnRow < 0 Then
            Exit Sub
        End If

        With grvwldturnoverbrokerage

            Try
                If grvwldturnoverbrokerage.FocusedColumn.FieldName = Cl12ld7903576f14401eb3cdf42c482a32ee8A4 Then
                    ' A DBNull date only shows a message and the row is left unchanged.
                    If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(lnRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4)) Then
                        XtraMessageBox.Show(Msl9421fed7a8954657968f0a9adb9b5057, "Validation Error for " & Me.Text)
                        Exit Sub
                    End If
                    Dim C2 As String = CStr(grvwldturnoverbrokerage.GetRowCellValue(lnRow, Cl1ld3ad02dfe8d41caaab15df469223c68A4))
                    Dim C28 As String = CStr(grvwldturnoverbrokerage.GetRowCellValue(lnRow, Cl1l635978a9a4f43f1bea5a791ae7b9259A4))
                    Dim C19 As Date = CDate(grvwldturnoverbrokerage.GetRowCellValue(lnRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4))
                    Dim C27 As Integer = CInt(.GetRowCellValue(lnRow, ClTimingDiA4))
                    Dim C10 As String = CStr(.GetRowCellValue(lnRow, ClSoltoA4))

                    ' A True result resets the date cell to 01-Jan-2009; a False result leaves the
                    ' entered date in place.
                    Dim bytcon As Boolean = c8914cdffae0f9d8e726bcb2d39686eec(C2, C28,
                       grvwldturnoverbrokerage, lnRow, C19, C27, C10, "")
                    If bytcon = True Then
                        grvwldturnoverbrokerage.SetRowCellValue(lnRow, Cl12ld7903576f14401eb3cdf42c482a32ee8A4, "01-Jan-2009")
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                HandleException(ex, Me)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Opens the turnover dialog only when a form mode and c7b2bd39e34bf4348f0b560a32791c1f0 are
    ''' both set and the double click lands in the Cl1l635978a9a4f43f1bea5a791ae7b9259A4 column.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldturnoverbrokerage.DoubleClick
        If mcFormMode = "" Then
            Exit Sub
        End If
        If c7b2bd39e34bf4348f0b560a32791c1f0 = "" Then
            Exit Sub
        End If

        If grvwldturnoverbrokerage.FocusedColumn.FieldName = Cl1l635978a9a4f43f1bea5a791ae7b9259A4 Then

            ' The history flag and the ccboFirmnumber text are stored in mod_client before
            ' ShowDialog is called.
            mod_client.pbHistory = True
            mod_client.strHistoryCriteria = Me.ccboFirmnumber.Text

            ' The focused row's Clld2a785cf2b147d6ae8c917d27c5eec5A4 cell is handed to the dialog
            ' form as text through pcTurnBrok before it is shown.
            frmenlib.frmPCMenu.frmTurnOverBrokerage.pcTurnBrok = grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns(Clld2a785cf2b147d6ae8c917d27c5eec5A4)).ToString

            ' ShowDialog is modal, so this handler waits until the dialog closes.
            Dim lnresult As Windows.Forms.DialogResult = frmenlib.frmPCMenu.frmTurnOverBrokerage.ShowDialog()
        End If

    End Sub

End Class
