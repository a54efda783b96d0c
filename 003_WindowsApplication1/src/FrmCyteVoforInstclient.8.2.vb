' Handles two events on the brokerage setup form: leaving a cell in the extra-brokerage grid, and
' validation of the family combo. When the user leaves the valid-upto column, the grid handler
' checks the row with Searchbrok and may add open-ended continuation rows for one or several
' clients. When the user leaves the brokerage column, it can copy that code to the rows below.
' Both handlers read the shared mcuact field, and the grid handler also reads the mbExtrabrok
' flag, which its own Cancel choice clears. Option Compare Text makes the string comparisons below
' case-insensitive, including the date-text comparison.
Option Compare Text

Imports CCMSERVICE.CCMSERVICE
Imports System.Data.OleDb
Imports Oracle.ManagedDataAccess.Client
Imports DevExpress.XtraEditors


Partial Public Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Acts on the column the user has just left (e.PrevFocusedColumn), not on the newly focused
    ''' one. Every failure goes to CatchOperations.
    ''' </summary>
    Private Sub grvwextrabrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwextrabrokerage.FocusedColumnChanged

        Dim lchoice As Integer
        Dim lnrow As Integer
        Dim lnrow1 As Integer
        Dim lnclient As Integer
        Dim lcbook As String
        Dim lcexch As String
        Dim lccode As String
        Dim lcbrok As String
        Try
            With Me.grvwextrabrokerage
                ' An empty mcuact stops all grid handling, while ccbofamily_Validated only acts
                ' when mcuact is empty.
                If mcuact = "" Then
                    Exit Sub
                End If
                ' mbExtrabrok is cleared by the Cancel choice further down, so once the user
                ' cancels, later focus changes exit here.
                If Not mbExtrabrok Then
                    Exit Sub
                End If
                If grvwextrabrokerage.DataSource Is Nothing Then
                    Exit Sub
                End If
                If Not ccboFirmnumber.Text = "" Then
                    lnrow = Me.grvwextrabrokerage.FocusedRowHandle
                    ' A negative handle (no data row focused) is clamped to 0, so the first row is
                    ' used instead.
                    If lnrow < 0 Then lnrow = 0

                    ' This is Nothing when focus did not come from a column, leaving nothing to
                    ' check.
                    If e.PrevFocusedColumn Is Nothing Then Exit Sub
                    If e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then
                        ' A blank valid-upto date shows a prompt and stops before any Searchbrok
                        ' call.
                        If IsDBNull(Me.grvwextrabrokerage.GetRowCellValue(lnrow, "DVALIDUPTO")) Then
                            XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -" & Me.Text)
                            Exit Sub
                        End If

                        lcexch = CStr(Me.grvwextrabrokerage.GetRowCellValue(lnrow, "CEXCHCODE"))
                        lcbook = CStr(Me.grvwextrabrokerage.GetRowCellValue(lnrow, "CBOOKTYPE"))
                        ' If Searchbrok returns True for the entered date, the date is put back to
                        ' the open-ended 31/12/2999 and nothing else happens.
                        If Searchbrok(lcexch, lcbook, Me.grvwextrabrokerage, lnrow, CDate(.GetRowCellValue(lnrow, "DVALIDUPTO")), CType(.GetRowCellValue(lnrow, "NPROUCTCODE"), Integer), CType(.GetRowCellValue(lnrow, "CLDOWNCODE"), String), "") Then
                            Me.grvwextrabrokerage.SetRowCellValue(lnrow, "DVALIDUPTO", "31/12/2999")
                            Exit Sub
                        End If
                        ' A second check with the open-ended date; True here stops without adding
                        ' rows.
                        If Searchbrok(lcexch, lcbook, Me.grvwextrabrokerage, lnrow, "31/12/2999", CType(.GetRowCellValue(lnrow, "NPROUCTCODE"), Integer), CType(.GetRowCellValue(lnrow, "CLDOWNCODE"), String), "") Then
                            Exit Sub
                        End If
                        ' Only a date whose dd/MM/yyyy text compares below "31/12/2999" leads to a
                        ' continuation row. A row already at 31/12/2999 fails this and adds
                        ' nothing.
                        If Format(Me.grvwextrabrokerage.GetRowCellValue(lnrow, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then

                            lcbrok = Me.grvwextrabrokerage.GetRowCellValue(lnrow, "BROKCODE").ToString()
                            lccode = .GetRowCellValue(lnrow, "CLDOWNCODE").ToString()
                            ' The client combo holds comma-separated codes. "A01,B02" gives two
                            ' entries and raises the all-clients prompt. "A01" gives one entry and
                            ' goes to the single-row branch.
                            Dim clcode As String() = Split(Me.ccboclient.Text, ",")
                            If clcode.Length - 1 >= 1 Then
                                If XtraMessageBox.Show("Do you want to update for all Clients", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                                    Dim ldupt As String
                                    ldupt = CType(.GetRowCellValue(lnrow, "DVALIDUPTO"), String)
                                    For lnclient = 0 To clcode.Length - 1
                                        Dim x As String = Trim(CStr(clcode(lnclient)))
                                        ' The client that owns the focused row is skipped for the
                                        ' "Updatedate" call but still gets a new row below.
                                        If Not x.ToString().Trim() = lccode.ToString().Trim() Then
                                            Searchbrok(lcexch, lcbook, Me.grvwextrabrokerage, lnrow, ldupt, CType(.GetRowCellValue(lnrow, "NPROUCTCODE"), Integer), x.ToString().Trim(), "Updatedate")
                                        End If

                                        ' The new row's handle is taken as RowCount - 1, so this
                                        ' relies on the committed row landing last. lnrow stays
                                        ' the source row on every pass.
                                        .AddNewRow()
                                        .UpdateCurrentRow()
                                        lnrow1 = .RowCount - 1
                                        .FocusedRowHandle = lnrow1
                                        ' Each continuation row copies the source row's fields,
                                        ' uses client x and the open-ended date.
                                        .SetRowCellValue(lnrow1, "CLDOWNCODE", x)
                                        .SetRowCellValue(lnrow1, "CEXCHCODE", .GetRowCellValue(lnrow, "CEXCHCODE"))
                                        .SetRowCellValue(lnrow1, "CBOOKTYPE", .GetRowCellValue(lnrow, "CBOOKTYPE"))
                                        .SetRowCellValue(lnrow1, "BROKCODE", lcbrok)
                                        .SetRowCellValue(lnrow1, "DVALIDUPTO", "31/12/2999")
                                        .SetRowCellValue(lnrow1, "CPRODUCTDESCRIPTION", .GetRowCellValue(lnrow, "CPRODUCTDESCRIPTION"))
                                        .SetRowCellValue(lnrow1, "CGROUPCODE", .GetRowCellValue(lnrow, "CGROUPCODE"))
                                        .SetRowCellValue(lnrow1, "NPROUCTCODE", .GetRowCellValue(lnrow, "NPROUCTCODE"))
                                    Next
                                Else
                                    ' Answering No adds one continuation row for the focused row's
                                    ' own client only.
                                    .AddNewRow()
                                    .UpdateCurrentRow()
                                    lnrow1 = .RowCount - 1
                                    .FocusedRowHandle = lnrow1
                                    .SetRowCellValue(lnrow1, "CLDOWNCODE", .GetRowCellValue(lnrow, "CLDOWNCODE"))
                                    .SetRowCellValue(lnrow1, "CEXCHCODE", .GetRowCellValue(lnrow, "CEXCHCODE"))
                                    .SetRowCellValue(lnrow1, "CBOOKTYPE", .GetRowCellValue(lnrow, "CBOOKTYPE"))
                                    .SetRowCellValue(lnrow1, "BROKCODE", lcbrok)
                                    .SetRowCellValue(lnrow1, "DVALIDUPTO", "31/12/2999")
                                    .SetRowCellValue(lnrow1, "CPRODUCTDESCRIPTION", .GetRowCellValue(lnrow, "CPRODUCTDESCRIPTION"))
                                    .SetRowCellValue(lnrow1, "CGROUPCODE", .GetRowCellValue(lnrow, "CGROUPCODE"))
                                    .SetRowCellValue(lnrow1, "NPROUCTCODE", .GetRowCellValue(lnrow, "NPROUCTCODE"))
                                End If
                            Else
                                ' With a single client, one continuation row is added without
                                ' asking.
                                .AddNewRow()
                                .UpdateCurrentRow()
                                lnrow1 = .RowCount - 1
                                .FocusedRowHandle = lnrow1
                                .SetRowCellValue(lnrow1, "CLDOWNCODE", .GetRowCellValue(lnrow, "CLDOWNCODE"))
                                .SetRowCellValue(lnrow1, "CEXCHCODE", .GetRowCellValue(lnrow, "CEXCHCODE"))
                                .SetRowCellValue(lnrow1, "CBOOKTYPE", .GetRowCellValue(lnrow, "CBOOKTYPE"))
                                .SetRowCellValue(lnrow1, "BROKCODE", lcbrok)
                                .SetRowCellValue(lnrow1, "DVALIDUPTO", "31/12/2999")
                                .SetRowCellValue(lnrow1, "CPRODUCTDESCRIPTION", .GetRowCellValue(lnrow, "CPRODUCTDESCRIPTION"))
                                .SetRowCellValue(lnrow1, "CGROUPCODE", .GetRowCellValue(lnrow, "CGROUPCODE"))
                                .SetRowCellValue(lnrow1, "NPROUCTCODE", .GetRowCellValue(lnrow, "NPROUCTCODE"))
                            End If

                        Else
                            ' Any column other than the valid-upto date ends up here, but only
                            ' rows with an exchange code are handled.
                            If Not .GetRowCellValue(lnrow, "CEXCHCODE").ToString().Trim() = "" Then
                                If e.PrevFocusedColumn.FieldName = "BROKCODE" Then

                                    If Not RTrim(.GetRowCellValue(lnrow, "BROKCODE").ToString()) = "" Then
                                        lcbrok = .GetRowCellValue(lnrow, "BROKCODE").ToString()
                                        ' The results are compared as DialogResult numbers: 6 is
                                        ' Yes and 2 is Cancel. No changes nothing.
                                        lchoice = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO -" & Me.Text, MessageBoxButtons.YesNoCancel)
                                        If lchoice = 6 Then
                                            ' Only rows after the focused one are filled, and rows
                                            ' without an exchange code are skipped. For example,
                                            ' lnrow = 2 with RowCount = 5 sets rows 3 and 4.
                                            For lnrow1 = lnrow + 1 To .RowCount - 1
                                                If Not .GetRowCellValue(lnrow1, "CEXCHCODE").ToString().Trim() = "" Then
                                                    .SetRowCellValue(lnrow1, "BROKCODE", lcbrok)
                                                End If
                                            Next
                                        ElseIf lchoice = 2 Then
                                            ' Turns off further grid handling through the check
                                            ' near the top.
                                            mbExtrabrok = False
                                        End If
                                    Else
                                        ' A blank brokerage only shows a warning; the empty cell
                                        ' is left as it is.
                                        XtraMessageBox.Show("Extra Charges Brokerage can not be left blank", "ZENSATRO -" & Me.Text)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when mcuact is empty. It re-enables the client selection controls and refills the
    ''' firm numbers with the "Client" argument.
    ''' </summary>
    Private Sub ccbofamily_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles ccbofamily.Validated
        Try
            If mcuact = "" Then
                Me.chkentireclient.Enabled = True
                Me.ccboclient.Enabled = True
                FillFirmnumber("Client")
            End If
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

End Class
