' Option Compare Text makes the string comparisons below case-insensitive text comparisons,
' including the date-string test against "31/12/2999". The partial form class edits a client's
' brokerage rows in DevExpress grid views for delivery, turnover, jobbing and extra brokerage.
' When focus leaves the broker-code column of the delivery or turnover view, the user may copy
' that code to every later row that has an exchange code. When focus leaves the valid-upto column,
' Searchbrok is consulted, and the row is either given a 31/12/2999 date or followed by a new copy
' dated 31/12/2999. The handlers share form state: the column-change and double-click handlers
' return at once while mcUact is empty, mbdelbrok and mbturnbrok control the copy-down prompt, and
' the context menu stores the chosen row's view, id, date and handle for deleterow.
Option Compare Text

Imports CCMService.Entity
Imports DevExpress.XtraEditors
Partial Public Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs after focus moves between columns of the delivery view. e.PrevFocusedColumn names the
    ''' cell just left, so the checks act on the value the user has finished editing. Any exception,
    ''' including ToString on a Nothing cell value, goes to CatchOperations.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwlddeliverybrokerage.FocusedColumnChanged

        Dim lctempbroker As String
        Dim lcbookf As String
        Dim lcExch As String
        Dim lnrowindex As Integer
        Dim lnrowhand As Integer
        Dim lnresponse As Integer

        Dim lnproduct As Integer
        Dim lddate As Date
        Dim lngridrow As Integer

        lnrowhand = 0
        lnresponse = 0
        lctempbroker = ""

        Try
            If mcUact = "" Then                                 ''query condition 
                Exit Sub
            End If
            ' Without a data source there are no rows to read, so the handler stops before any
            ' GetRowCellValue call.
            If grvwlddeliverybrokerage.DataSource Is Nothing Then
                Exit Sub
            End If
            With grvwlddeliverybrokerage
                If leFirm.EditValue.ToString.Trim <> "" Then              ''check firmnumber is given and right also
                    lnrowhand = .FocusedRowHandle                             ''check at least one row is given
                    ' Negative handles, such as the new-item row or group rows, are mapped to row
                    ' 0, so the checks read the first data row instead.
                    If lnrowhand < 0 Then
                        lnrowhand = 0
                    End If
                    ' A DBNull cell becomes an empty string through ToString, so a row without an
                    ' exchange code skips both checks.
                    If .GetRowCellValue(lnrowhand, "CEXCHCODE").ToString.Trim <> "" Then

                        If e.PrevFocusedColumn.FieldName = "CDELIVERYBROKCODE" Then    ' if delivery brok code handling
                            ' Once Cancel below has set mbdelbrok to False, leaving this column no
                            ' longer prompts or warns.
                            If Not mbdelbrok Then
                                Exit Sub
                            End If

                            If Not RTrim(.GetRowCellValue(lnrowhand, "CDELIVERYBROKCODE").ToString) = "" Then                                 ' if you want to update all rows with left side value

                                lctempbroker = .GetRowCellValue(lnrowhand, "CDELIVERYBROKCODE").ToString()
                                ' The DialogResult is held in an Integer and compared with
                                ' DialogResult members. Answering No leaves the other rows
                                ' untouched and keeps the prompt active.
                                lnresponse = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO - Client Master Information", MessageBoxButtons.YesNoCancel)

                                If lnresponse = DialogResult.Yes Then
                                    ' Only rows below the focused one are filled, and rows with a
                                    ' blank exchange code are left alone. Example: focused handle
                                    ' 2 in a 6-row view fills handles 3, 4 and 5. On the last row
                                    ' the loop body never runs.
                                    For lngridrow = (lnrowhand + 1) To grvwlddeliverybrokerage.RowCount - 1
                                        If .GetRowCellValue(lngridrow, "CEXCHCODE").ToString.Trim <> "" Then
                                            .SetRowCellValue(lngridrow, "CDELIVERYBROKCODE", lctempbroker)
                                        End If
                                    Next

                                ElseIf lnresponse = DialogResult.Cancel Then              ''reset delivery counter
                                    ' Cancel turns the prompt off for every later change of column
                                    ' in this view, not just this one.
                                    mbdelbrok = False
                                End If
                            Else
                                ' A blank code only warns. Focus is not moved back, and the row
                                ' keeps its empty code.
                                XtraMessageBox.Show("Delivery Brokerage can not be left blank", "ZENSATRO -  Delivery Brok Error")

                            End If
                        End If

                        ' Only one PrevFocusedColumn can match, so at most one of the two branches
                        ' runs per column change.
                        If e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then

                            ' Unlike BeforeLeaveRow, an empty date here only shows a message,
                            ' because FocusedColumnChanged has no way to cancel the move.
                            If IsDBNull(.GetRowCellValue(lnrowhand, "DVALIDUPTO")) Then

                                XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -  Brokerage Validadtion")
                                Exit Sub
                            End If

                            ' lcbookf receives the exchange code and lcExch the book type, and
                            ' they go to Searchbrok in that order.
                            lcbookf = .GetRowCellValue(lnrowhand, "CEXCHCODE")
                            lcExch = .GetRowCellValue(lnrowhand, "CBOOKTYPE")
                            lddate = .GetRowCellValue(lnrowhand, "DVALIDUPTO")

                            ' Searchbrok is asked twice: first with the row's own date, then with
                            ' 31/12/2999. A True from the first call sets this row's date to
                            ' 31/12/2999. A True from the second stops with no change. Only when
                            ' both calls return False can a new row be added.
                            If Searchbrok(lcbookf, lcExch, grvwlddeliverybrokerage, lnrowhand, lddate, .GetRowCellValue(lnrowhand, "NPROUCTCODE"), .GetRowCellValue(lnrowhand, "CDELIVERYBROKCODE"), "CDELIVERYBROKCODE") Then

                                .SetRowCellValue(lnrowhand, "DVALIDUPTO", "31/12/2999")


                            ElseIf Searchbrok(lcbookf, lcExch, grvwlddeliverybrokerage, lnrowhand, "31/12/2999", .GetRowCellValue(lnrowhand, "NPROUCTCODE"), .GetRowCellValue(lnrowhand, "CDELIVERYBROKCODE"), "CDELIVERYBROKCODE") Then
                                Exit Sub

                            Else
                                ' Format turns the date into dd/MM/yyyy text, and the test is a
                                ' string comparison, so the day digits lead. Example: 15/06/2025
                                ' gives "15/06/2025", whose first character "1" sorts before "3".
                                ' The Not condition is then True, and a new row is added.
                                If Not Format(.GetRowCellValue(lnrowhand, "DVALIDUPTO"), "dd/MM/yyyy").ToString() >= "31/12/2999" Then

                                    ' The focused handle as it was, not the clamped lnrowhand, is
                                    ' kept so that focus can return to it once the new row is
                                    ' added.
                                    lnproduct = .FocusedRowHandle
                                    lctempbroker = .GetRowCellValue(lnrowhand, "CDELIVERYBROKCODE").ToString()
                                    grvwlddeliverybrokerage.AddNewRow()
                                    ' The new row is filled while it is the focused row.
                                    lnrowindex = grvwlddeliverybrokerage.FocusedRowHandle
                                    .SetRowCellValue(lnrowindex, "CEXCHCODE", .GetRowCellValue(lnrowhand, "CEXCHCODE"))
                                    .SetRowCellValue(lnrowindex, "CBOOKTYPE", .GetRowCellValue(lnrowhand, "CBOOKTYPE"))
                                    .SetRowCellValue(lnrowindex, "CDELIVERYBROKCODE", lctempbroker)
                                    .SetRowCellValue(lnrowindex, "DVALIDUPTO", "31/12/2999")
                                    .SetRowCellValue(lnrowindex, "CPRODUCTDESCRIPTION", .GetRowCellValue(lnrowhand, "CPRODUCTDESCRIPTION"))
                                    .SetRowCellValue(lnrowindex, "CGROUPCODE", .GetRowCellValue(lnrowhand, "CGROUPCODE"))
                                    .SetRowCellValue(lnrowindex, "NPROUCTCODE", .GetRowCellValue(lnrowhand, "NPROUCTCODE"))
                                    ' The source row's CROWID is not copied. The new row gets "0"
                                    ' instead.
                                    .SetRowCellValue(lnrowindex, "CROWID", "0")
                                    ' UpdateCurrentRow commits the new row while it is still
                                    ' focused, so it must run before focus is moved back.
                                    .UpdateCurrentRow()
                                    .FocusedRowHandle = lnproduct

                                End If
                            End If

                        End If


                    End If
                    End If
            End With
        Catch ex As Exception
            CatchOperations(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Leaving the row is blocked only while the date is empty; otherwise at most the date is
    ''' set to 31/12/2999.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldturnoverbrokerage.BeforeLeaveRow
        Dim lcbookf As String
        Dim lcExch As String
        Dim lnrowhand As Integer
        ' A negative handle means no data row is focused, so nothing is validated and leaving is
        ' allowed.
        lnrowhand = grvwldturnoverbrokerage.FocusedRowHandle
        If lnrowhand < 0 Then
            Exit Sub
        End If
        Try
            ' Checks run only when the row is left while the date column is focused. Leaving from
            ' any other column is never blocked here.
            If grvwldturnoverbrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then

                If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "DVALIDUPTO")) Then

                    XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -  Brokerage Validation")
                    e.Allow = False
                    Exit Sub
                End If

                lcbookf = grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CEXCHCODE")
                lcExch = grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CBOOKTYPE")

                ' Only the row's own date is looked up here. There is no second lookup with
                ' 31/12/2999 and no new row, unlike the column-change handlers. If CDate fails,
                ' control ends in CatchOperations without e.Allow being set to False.
                If Searchbrok(lcbookf, lcExch, grvwldturnoverbrokerage, lnrowhand, CDate(grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "DVALIDUPTO")), grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "NPROUCTCODE"), grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CTURNOVERBROKCODE"), "CTURNOVERBROKCODE") Then
                    grvwldturnoverbrokerage.SetRowCellValue(lnrowhand, "DVALIDUPTO", "31/12/2999")
                    Exit Sub

                End If


            End If
        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a book-type cell opens the turnover details for that row's turnover code,
    ''' provided mcUact is not empty.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldturnoverbrokerage.DoubleClick
        If mcUact = "" Then
            Exit Sub
        End If
        If grvwldturnoverbrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            ' GetRowCellValue gives Nothing when the focused handle has no row. A DBNull code is
            ' not Nothing, so it passes this test and becomes an empty string through ToString.
            If grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns("CTURNOVERBROKCODE")) Is Nothing Then
                Exit Sub
            End If
            mbCalledFromClient = True
            mbCalledFrombrokslabverify = False
            pcLDFirmcode = leFirm.EditValue
            Dim lcturnovercode As String = grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns("CTURNOVERBROKCODE")).ToString
            ' ShowDialog blocks until the dialog closes, and Using then disposes it. The two flags
            ' and pcLDFirmcode are set before the dialog is created.
            Using lfrmdisplayturnnover As New frmDisplayTurnover(lcturnovercode)
                lfrmdisplayturnnover.ShowDialog()
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Works like the delivery handler above, using mbturnbrok and CTURNOVERBROKCODE. The prompt,
    ''' the order of the two Searchbrok calls and the new-row copy follow the same rules.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldturnoverbrokerage.FocusedColumnChanged

        Dim lctempbroker As String
        Dim lcbookf As String
        Dim lcExch As String
        Dim lnrowindex As Integer
        Dim lnrowhand As Integer
        Dim lnresponse As Integer

        Dim lnproduct As Integer
        Dim lddate As Date
        Dim lngridrow As Integer


        lnrowhand = 0
        lnresponse = 0
        lctempbroker = ""

        Try
            If mcUact = "" Then                                 ''query condition 
                Exit Sub
            End If
            If grvwldturnoverbrokerage.DataSource Is Nothing Then
                Exit Sub
            End If
            If leFirm.EditValue.ToString.Trim <> "" Then
                lnrowhand = grvwldturnoverbrokerage.FocusedRowHandle
                ' As in the delivery view, negative handles fall back to row 0.
                If lnrowhand < 0 Then lnrowhand = 0
                If grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CEXCHCODE").ToString.Trim <> "" Then

                    If e.PrevFocusedColumn.FieldName = "CTURNOVERBROKCODE" Then
                        If Not mbturnbrok Then
                            Exit Sub
                        Else

                            If Not RTrim(grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CTURNOVERBROKCODE").ToString()) = "" Then                                 ''change all brok value
                                lctempbroker = grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CTURNOVERBROKCODE").ToString
                                lnresponse = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO - Client Master Information", MessageBoxButtons.YesNoCancel)

                                If lnresponse = DialogResult.Yes Then
                                    ' The copy-down covers only rows after the focused one, and
                                    ' rows with a blank exchange code are skipped.
                                    For lngridrow = (lnrowhand + 1) To grvwldturnoverbrokerage.RowCount - 1

                                        If grvwldturnoverbrokerage.GetRowCellValue(lngridrow, "CEXCHCODE").ToString.Trim <> "" Then
                                            grvwldturnoverbrokerage.SetRowCellValue(lngridrow, "CTURNOVERBROKCODE", lctempbroker)
                                        End If
                                    Next

                                ElseIf lnresponse = DialogResult.Cancel Then
                                    ' Cancel switches off later copy-down prompts in this view. No
                                    ' only skips this one.
                                    mbturnbrok = False
                                End If
                            Else
                                XtraMessageBox.Show("Turn Over Brokerage can not be left blank", "ZENSATRO -  Turn Over Brok Error")

                            End If
                        End If
                    End If

                    If e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then

                        If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "DVALIDUPTO")) Then

                            XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -  Brokerage Validadtion")
                            Exit Sub
                        End If


                        lcbookf = grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CEXCHCODE")
                        lcExch = grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CBOOKTYPE")
                        lddate = grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "DVALIDUPTO")

                        ' A True from the first lookup sets the date to 31/12/2999. A True from
                        ' the second lookup leaves the row as it is. Two False results lead to the
                        ' date test below.
                        If Searchbrok(lcbookf, lcExch, grvwldturnoverbrokerage, lnrowhand, lddate, grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "NPROUCTCODE"), grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CTURNOVERBROKCODE"), "CTURNOVERBROKCODE") Then
                            grvwldturnoverbrokerage.SetRowCellValue(lnrowhand, "DVALIDUPTO", "31/12/2999")

                        ElseIf Searchbrok(lcbookf, lcExch, grvwldturnoverbrokerage, lnrowhand, "31/12/2999", grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "NPROUCTCODE"), grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CTURNOVERBROKCODE"), "CTURNOVERBROKCODE") Then
                            Exit Sub

                        Else

                            If Not Format(grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "DVALIDUPTO"), "dd/MM/yyyy").ToString() >= "31/12/2999" Then

                                lctempbroker = grvwldturnoverbrokerage.GetRowCellValue(lnrowhand, "CTURNOVERBROKCODE").ToString
                                lnproduct = grvwldturnoverbrokerage.FocusedRowHandle

                                ' lnproduct already holds the handle to refocus after
                                ' UpdateCurrentRow commits the new row.
                                grvwldturnoverbrokerage.AddNewRow()
                                ' The new row is filled while it is the focused row.
                                lnrowindex = grvwldturnoverbrokerage.FocusedRowHandle
                                With grvwldturnoverbrokerage
                                    .SetRowCellValue(lnrowindex, "CEXCHCODE", .GetRowCellValue(lnrowhand, "CEXCHCODE"))
                                    .SetRowCellValue(lnrowindex, "CBOOKTYPE", .GetRowCellValue(lnrowhand, "CBOOKTYPE"))
                                    .SetRowCellValue(lnrowindex, "CTURNOVERBROKCODE", lctempbroker)
                                    .SetRowCellValue(lnrowindex, "DVALIDUPTO", "31/12/2999")
                                    .SetRowCellValue(lnrowindex, "CPRODUCTDESCRIPTION", .GetRowCellValue(lnrowhand, "CPRODUCTDESCRIPTION"))
                                    .SetRowCellValue(lnrowindex, "CGROUPCODE", .GetRowCellValue(lnrowhand, "CGROUPCODE"))
                                    .SetRowCellValue(lnrowindex, "NPROUCTCODE", .GetRowCellValue(lnrowhand, "NPROUCTCODE"))
                                    ' The new turnover row also takes the source row's firm
                                    ' number.
                                    .SetRowCellValue(lnrowindex, "CFIRMNUMBER", .GetRowCellValue(lnrowhand, "CFIRMNUMBER"))
                                    .SetRowCellValue(lnrowindex, "CROWID", "0")
                                    .UpdateCurrentRow()
                                    .FocusedRowHandle = lnproduct
                                End With


                            End If
                        End If

                    End If


                End If
            End If

        Catch ex As Exception
            CatchOperations(ex)
        End Try
    End Sub


    ''' <summary>
    ''' All four views switch between editable and read-only together from one flag.
    ''' </summary>
    Private Sub EnableDisablegrids(ByVal lbenable As Boolean)

        DirectCast(grvwldjobbingbrokerage.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = lbenable
        DirectCast(grvwlddeliverybrokerage.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = lbenable
        DirectCast(grvwldturnoverbrokerage.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = lbenable
        DirectCast(grvwextrabrokerage.OptionsBehavior, DevExpress.XtraGrid.Views.Base.ColumnViewOptionsBehavior).Editable = lbenable

    End Sub

    ''' <summary>
    ''' Exposes the mnuBrokVariation button of the default frmMenu instance, reached through
    ''' My.Forms, to satisfy IMenuDetails.
    ''' </summary>
    Public ReadOnly Property Menu As DevExpress.XtraBars.BarButtonItem Implements IMenuDetails.Menu
        Get
            Return My.Forms.frmMenu.mnuBrokVariation
        End Get
    End Property

    ''' <summary>
    ''' One handler serves all four views. sender is typed Object, so FocusedRowHandle, name and
    ''' GetRowCellValue are resolved by late binding at run time.
    ''' </summary>
    Private Sub grvwldjobbingbrokerage_PopupMenuShowing(sender As Object, e As DevExpress.XtraGrid.Views.Grid.PopupMenuShowingEventArgs) Handles grvwldturnoverbrokerage.PopupMenuShowing, grvwlddeliverybrokerage.PopupMenuShowing, grvwextrabrokerage.PopupMenuShowing, grvwldjobbingbrokerage.PopupMenuShowing
        ' A menu is built only over a data row. For negative handles e.Menu keeps whatever the
        ' grid supplied.
        If sender.FocusedRowHandle >= 0 Then
            Dim result As New DevExpress.XtraGrid.Menu.GridViewMenu(sender)

            ' Clearing the items leaves Delete as the only entry.
            result.Items.Clear()

            ' The view name selects lcdeleteoption. Together with the row id, date and handle
            ' stored next, these form fields describe the row under the menu when deleterow runs.
            If sender.name = "grvwldjobbingbrokerage" Then
                lcdeleteoption = "jobbing"
            ElseIf sender.name = "grvwextrabrokerage" Then
                lcdeleteoption = "extra"
            ElseIf sender.name = "grvwlddeliverybrokerage" Then
                lcdeleteoption = "delivery"
            ElseIf sender.name = "grvwldturnoverbrokerage" Then
                lcdeleteoption = "turn"
            End If

            lcdeleterowid = sender.GetRowCellValue(sender.FocusedRowHandle, "CROWID")
            lcvaliduptodate = sender.GetRowCellValue(sender.FocusedRowHandle, "DVALIDUPTO")
            lnrowid = sender.FocusedRowHandle
            result.Items.Add(New DevExpress.Utils.Menu.DXMenuItem("Delete", AddressOf deleterow))

            ' Assigning e.Menu replaces the grid's default row menu with this one.
            e.Menu = result
        End If
    End Sub


End Class
