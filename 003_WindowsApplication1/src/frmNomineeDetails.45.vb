' Fills address columns of rows in two grids from a set of form-level strings whenever one of
' three repository check editors changes state. Two handlers act on grvwldnom and one acts on
' grvwldguar. Each handler walks the selected rows and first requires an address cell and a pin
' cell to be non-blank. When the editor is checked it copies either the Per* group or the Curnt*
' group into the N* and ContactNumber columns, and any other state blanks those columns. The
' string fields are only read here, so whatever they hold when a box is ticked is what lands in
' the grid.
Option Compare Text

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' These seven fields (Perd1 through PerState) are the values written by the two handlers that
    ''' end in "coradd". Any field still Nothing is written into its cell as Nothing.
    ''' </summary>
    Private Perd1 As String
    Private Perd2 As String
    Private Perd3 As String
    Private Pinlcno As String
    Private PhnResn As String
    Private PerCity As String
    ''' <summary>
    ''' These fields, together with PhnOffice, CurCity and CurState, are written only by
    ''' repoleldsameasperadd.
    ''' </summary>
    Private Curntpd1 As String
    Private Curntpd2 As String
    Private Curntpd3 As String
    Private Resilcno As String
    Private PhnOffice As String
    Private CurCity As String
    Private PerState As String
    Private CurState As String
    ''' <summary>
    ''' Row handle of the row currently being processed. After a handler finishes it keeps the
    ''' handle of the last row reached.
    ''' </summary>
    Private Flagothadd As Integer

    Private Sub repoleldsameascoradd_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleldsameascoradd.CheckStateChanged
        Try
            With grvwldnom
                Dim c As DevExpress.XtraGrid.Columns.GridColumn = .Columns("{NName}")
                Dim i As Integer
                ' GetSelectedRows yields row handles, so every selected row receives the same
                ' values in one pass.
                For Each i In grvwldnom.GetSelectedRows
                    Flagothadd = i
                    Dim mblnreqfields As Object
                    Dim mblnreqfields1 As Object
                    mblnreqfields = grvwldnom.GetRowCellValue(Flagothadd, "{S_Address1}")
                    mblnreqfields1 = grvwldnom.GetRowCellValue(Flagothadd, "{S_Pin}")
                    ' A blank or DBNull address stops the whole handler, not just this row. With
                    ' three selected rows and the second one blank, row one is already filled,
                    ' rows two and three are unchanged, and one message appears.
                    If IsDBNull(mblnreqfields) OrElse String.IsNullOrWhiteSpace(mblnreqfields.ToString) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Permanent Address Cannot be Left Blank")
                        Exit Sub
                    ElseIf IsDBNull(mblnreqfields1) OrElse String.IsNullOrWhiteSpace(mblnreqfields1.ToString) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Permanent Address Postcode Cannot be Left Blank")
                        Exit Sub
                    End If

                    ' sender is typed Object, so CheckState is resolved by late binding at run
                    ' time. Unchecked and Indeterminate both fall to the Else branch.
                    If sender.CheckState = CheckState.Checked Then
                        ' The column order of these writes does not matter, because each call sets
                        ' an independent cell of the same row.
                        .SetRowCellValue(Flagothadd, "{NName}", Perd1)
                        .SetRowCellValue(Flagothadd, "{NAdd1}", Perd2)
                        .SetRowCellValue(Flagothadd, "{NAdd2}", Perd3)
                        .SetRowCellValue(Flagothadd, "{NPin}", Pinlcno)
                        .SetRowCellValue(Flagothadd, "{ContactNumber}", PhnResn)
                        .SetRowCellValue(Flagothadd, "{NCity}", PerCity)
                        .SetRowCellValue(Flagothadd, "{NState}", PerState)

                    Else
                        ' Clearing writes empty strings rather than DBNull, so later blank checks
                        ' on these cells must treat "" as empty.
                        .SetRowCellValue(Flagothadd, "{NName}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NCity}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NState}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NAdd1}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NAdd2}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NPin}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{ContactNumber}", String.Empty)

                    End If

                Next

            End With

        Catch ex As Exception
            ' Only the stack trace reaches ErrorLogging, with Nothing as the second argument. The
            ' exception message is not passed, and the user sees nothing.
            Dim strStack As Object
            strStack = ex.StackTrace
            ErrorLogging(strStack, Nothing)

        End Try
    End Sub
    ''' <summary>
    ''' Runs the same steps as repoleldsameascoradd_CheckStateChanged, including the
    ''' S_Address1/S_Pin check, but copies the Curnt* group instead.
    ''' </summary>
    Private Sub repoleldsameasperadd_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleldsameasperadd.CheckStateChanged
        Try
            With grvwldnom
                Dim c As DevExpress.XtraGrid.Columns.GridColumn = .Columns("{NName}")
                Dim i As Integer
                For Each i In grvwldnom.GetSelectedRows
                    Flagothadd = i
                    Dim mblnreqfields As Object
                    Dim mblnreqfields1 As Object
                    mblnreqfields = grvwldnom.GetRowCellValue(Flagothadd, "{S_Address1}")
                    mblnreqfields1 = grvwldnom.GetRowCellValue(Flagothadd, "{S_Pin}")
                    If IsDBNull(mblnreqfields) OrElse String.IsNullOrWhiteSpace(mblnreqfields.ToString) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Permanent Address Cannot be Left Blank")
                        Exit Sub
                    ElseIf IsDBNull(mblnreqfields1) OrElse String.IsNullOrWhiteSpace(mblnreqfields1.ToString) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Permanent Address Postcode Cannot be Left Blank")
                        Exit Sub
                    End If
                    ' The row is written only after both required cells pass the check above.
                    If sender.CheckState = CheckState.Checked Then
                        ' Resilcno goes to NPin and PhnOffice goes to ContactNumber, mirroring
                        ' Pinlcno and PhnResn in the other nominee handler.
                        .SetRowCellValue(Flagothadd, "{NName}", Curntpd1)
                        .SetRowCellValue(Flagothadd, "{NAdd1}", Curntpd2)
                        .SetRowCellValue(Flagothadd, "{NAdd2}", Curntpd3)
                        .SetRowCellValue(Flagothadd, "{NPin}", Resilcno)
                        .SetRowCellValue(Flagothadd, "{ContactNumber}", PhnOffice)
                        .SetRowCellValue(Flagothadd, "{NCity}", CurCity)
                        .SetRowCellValue(Flagothadd, "{NState}", CurState)

                    Else
                        .SetRowCellValue(Flagothadd, "{NName}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NAdd1}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NAdd2}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NPin}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{ContactNumber}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NCity}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NState}", String.Empty)

                    End If

                Next

            End With

        Catch ex As Exception
            ' Any failure partway through the loop leaves earlier rows already changed, because
            ' nothing is rolled back.
            Dim strStack As Object
            strStack = ex.StackTrace
            ErrorLogging(strStack, Nothing)

        End Try
    End Sub
    ''' <summary>
    ''' Uses the guarantor grid but the same target column names and the same Per* source group as
    ''' the nominee "coradd" handler.
    ''' </summary>
    Private Sub repoleldguarsameascoradd_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleldguarsameascoradd.CheckStateChanged
        Try
            With grvwldguar
                Dim c As DevExpress.XtraGrid.Columns.GridColumn = .Columns("{NName}")
                Dim i As Integer
                For Each i In grvwldguar.GetSelectedRows
                    Flagothadd = i
                    Dim mblnreqfields As Object
                    Dim mblnreqfields1 As Object
                    ' The address comes from G_Address1, while the pin below is read from this
                    ' grid's S_Pin column.
                    mblnreqfields = grvwldguar.GetRowCellValue(Flagothadd, "{G_Address1}")
                    mblnreqfields1 = grvwldguar.GetRowCellValue(Flagothadd, "{S_Pin}")
                    If IsDBNull(mblnreqfields) OrElse String.IsNullOrWhiteSpace(mblnreqfields.ToString) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Communication Address Cannot be Left Blank")
                        Exit Sub
                    ElseIf IsDBNull(mblnreqfields1) OrElse String.IsNullOrWhiteSpace(mblnreqfields1.ToString) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Communication Address Postcode Cannot be Left Blank")
                        Exit Sub
                    End If

                    ' Unlike the nominee handlers, the messages here name the communication
                    ' address.
                    If sender.CheckState = CheckState.Checked Then

                        ' Per* values are copied here exactly as in repoleldsameascoradd, so both
                        ' grids get identical text for the same ticked state.
                        .SetRowCellValue(Flagothadd, "{NName}", Perd1)
                        .SetRowCellValue(Flagothadd, "{NAdd1}", Perd2)
                        .SetRowCellValue(Flagothadd, "{NAdd2}", Perd3)
                        .SetRowCellValue(Flagothadd, "{NCity}", PerCity)
                        .SetRowCellValue(Flagothadd, "{NState}", PerState)
                        .SetRowCellValue(Flagothadd, "{NPin}", Pinlcno)
                        .SetRowCellValue(Flagothadd, "{ContactNumber}", PhnResn)

                    Else
                        ' Unticking clears all seven columns, including any values typed in by
                        ' hand.
                        .SetRowCellValue(Flagothadd, "{NName}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NAdd1}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NAdd2}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NPin}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{ContactNumber}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NCity}", String.Empty)
                        .SetRowCellValue(Flagothadd, "{NState}", String.Empty)

                    End If

                Next

            End With

        Catch ex As Exception
            ' Errors are logged the same way as in the other two handlers.
            Dim strStack As Object
            strStack = ex.StackTrace
            ErrorLogging(strStack, Nothing)

        End Try
    End Sub
End Class
