' Handles edits in the delivery and turnover brokerage grids of the brokerage scheme form, plus
' grid locking and a margin lookup. When focus leaves a brokerage-code column, the handlers can
' copy that code to every later row that has an exchange code. When focus leaves the valid-upto
' column, they call Searchbrok and may append a follow-on row, open until 31/12/2999, that repeats
' the edited row's values. mbdelbrok and mbturnbrok are shared flags that turn the copy prompt off
' after Cancel. Option Compare Text makes the string comparisons on formatted dates text
' comparisons rather than binary ones.
Option Compare Text
Imports System.Math
Imports System
Imports System.Object
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports CCMService
Imports DevExpress.XtraEditors

Partial Public Class frmBrokschemeMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails

    ''' <summary>
    ''' Runs after focus moves to another column of the delivery grid and acts on the column just
    ''' left, e.PrevFocusedColumn. Leaving CDELIVERYBROKCODE offers to copy the code down; leaving
    ''' DVALIDUPTO checks the date through Searchbrok and may add a follow-on row. Any exception in
    ''' the body is handed to CatchOperations.
    ''' </summary>
    Private Sub grvwlddeliverybrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwlddeliverybrokerage.FocusedColumnChanged
        Dim lnfocusedrow As Integer = 0
        Dim lnrowindex As Integer = 0
        Dim lnrowcount1 As Integer
        Dim lnAction As Integer = 0
        Dim lcsetall As String = ""
        Dim lccode As String
        Dim lcbooktype As String
        Try
            If grvwlddeliverybrokerage.DataSource Is Nothing Then Exit Sub
            With grvwlddeliverybrokerage
                If leFirm.EditValue.ToString.Trim <> "" Then
                    lnfocusedrow = .FocusedRowHandle
                    ' A negative handle, such as the new-item row, is read as row 0, so the checks
                    ' below run against the first data row instead.
                    If lnfocusedrow < 0 Then lnfocusedrow = 0
                    ' Rows with a blank exchange code are skipped entirely.
                    If .GetRowCellValue(lnfocusedrow, "CEXCHCODE").ToString().Trim <> "" Then
                        If e.PrevFocusedColumn.FieldName = "CDELIVERYBROKCODE" Then
                            ' Once the user picks Cancel at the prompt below, this flag is false
                            ' and the branch exits at once until something sets it true again.
                            If mbdelbrok = False Then
                                Exit Sub
                            End If
                            If RTrim(.GetRowCellValue(lnfocusedrow, "CDELIVERYBROKCODE").ToString()) <> "" Then
                                lcsetall = .GetRowCellValue(lnfocusedrow, "CDELIVERYBROKCODE").ToString()
                                lnAction = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO - Client Master Information", MessageBoxButtons.YesNoCancel)
                                If lnAction = MsgBoxResult.Yes Then
                                    lnrowcount1 = .RowCount - 1
                                    ' Only rows after the focused one are changed: with focus on
                                    ' row 2 of 6 rows, rows 3 to 5 get the code, except those with
                                    ' a blank CEXCHCODE.
                                    For lnrowindex = (lnfocusedrow + 1) To lnrowcount1
                                        If .GetRowCellValue(lnrowindex, "CEXCHCODE").ToString().Trim <> "" Then
                                            .SetRowCellValue(lnrowindex, "CDELIVERYBROKCODE", lcsetall)
                                        End If
                                    Next lnrowindex
                                ElseIf lnAction = MsgBoxResult.Cancel Then
                                    ' Cancel, unlike No, also switches the prompt off through
                                    ' mbdelbrok; No changes nothing and leaves the prompt on.
                                    mbdelbrok = False
                                End If
                            Else
                                ' The message only warns; focus has already moved and the blank
                                ' code stays in the cell.
                                XtraMessageBox.Show("Delivery Brokerage can not be left blank", "ZENSATRO -  Delivery Brok Error")
                            End If
                        ElseIf e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then

                            ' A DBNull date stops here, so the CType to Date below never receives
                            ' DBNull.
                            If IsDBNull(.GetRowCellValue(lnfocusedrow, "DVALIDUPTO")) = True Then
                                XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -  Brokerage Validadtion")
                                Exit Sub
                            End If
                            lccode = CType(.GetRowCellValue(lnfocusedrow, "CEXCHCODE"), String)
                            lcbooktype = CType(.GetRowCellValue(lnfocusedrow, "CBOOKTYPE"), String)
                            ' Searchbrok is tried first with the row's own date; on True the date
                            ' is overwritten with 31/12/2999 and nothing else happens.
                            If Searchbrok(lccode, lcbooktype, grvwlddeliverybrokerage, lnfocusedrow, CType(.GetRowCellValue(lnfocusedrow, "DVALIDUPTO"), Date), CType(grvwlddeliverybrokerage.GetRowCellValue(lnfocusedrow, "NPROUCTCODE"), Integer), CType(grvwlddeliverybrokerage.GetRowCellValue(lnfocusedrow, "CDELIVERYBROKCODE"), String), "CDELIVERYBROKCODE") = True Then
                                .SetRowCellValue(lnfocusedrow, "DVALIDUPTO", "31/12/2999")
                                Exit Sub
                            Else
                                ' A second try with 31/12/2999 as the date; True here ends the
                                ' handler without adding a row.
                                If Searchbrok(lccode, lcbooktype, grvwlddeliverybrokerage, lnfocusedrow, "31/12/2999", CType(grvwlddeliverybrokerage.GetRowCellValue(lnfocusedrow, "NPROUCTCODE"), Integer), CType(grvwlddeliverybrokerage.GetRowCellValue(lnfocusedrow, "CDELIVERYBROKCODE"), String), "CDELIVERYBROKCODE") = True Then Exit Sub
                                ' This compares dd/MM/yyyy strings as text, not as dates, so the
                                ' day digits decide first: 15/06/2024 is below 31/12/2999 because
                                ' 1 sorts before 3, and an equal string is not below.
                                If Format(.GetRowCellValue(lnfocusedrow, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then
                                    Dim iRowHandle As Integer = .FocusedRowHandle
                                    lcsetall = .GetRowCellValue(lnfocusedrow, "CDELIVERYBROKCODE").ToString()
                                    ' The follow-on row is taken to be the focused row handle after
                                    ' AddNewRow and UpdateCurrentRow. Focus goes back to the
                                    ' edited row before values are copied from it through
                                    ' lnfocusedrow.
                                    .AddNewRow()
                                    .UpdateCurrentRow()
                                    Dim rowHandle As Integer = .FocusedRowHandle
                                    .FocusedRowHandle = iRowHandle
                                    ' Exchange, book type, product and group come from the edited
                                    ' row, so the new row describes the same product with the same
                                    ' brokerage code but an open-ended date.
                                    .SetRowCellValue(rowHandle, "CEXCHCODE", .GetRowCellValue(lnfocusedrow, "CEXCHCODE"))
                                    .SetRowCellValue(rowHandle, "CBOOKTYPE", .GetRowCellValue(lnfocusedrow, "CBOOKTYPE"))
                                    .SetRowCellValue(rowHandle, "CDELIVERYBROKCODE", lcsetall)
                                    .SetRowCellValue(rowHandle, "DVALIDUPTO", "31/12/2999")
                                    .SetRowCellValue(rowHandle, "CPRODUCTDESCRIPTION", .GetRowCellValue(lnfocusedrow, "CPRODUCTDESCRIPTION"))
                                    .SetRowCellValue(rowHandle, "CGROUPCODE", .GetRowCellValue(lnfocusedrow, "CGROUPCODE"))
                                    .SetRowCellValue(rowHandle, "NPROUCTCODE", .GetRowCellValue(lnfocusedrow, "NPROUCTCODE"))
                                    ' Every added row gets CROWID 0; this copy leaves out
                                    ' CFIRMNUMBER, which the turnover handler also copies.
                                    .SetRowCellValue(rowHandle, "CROWID", "0")

                                End If
                            End If
                        End If
                    End If
                End If
            End With
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Acts only when the focused column is DVALIDUPTO. An empty date keeps the focus on the row.
    ''' Unlike the column-change handler, this path never adds a follow-on row.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldturnoverbrokerage.BeforeLeaveRow
        Dim lcbooktype As String
        Dim lccode As String
        Dim lnfocusedrow As Integer = grvwldturnoverbrokerage.FocusedRowHandle
        ' Unlike the column handler, a negative handle ends the check here instead of being read
        ' as row 0.
        If lnfocusedrow < 0 Then Exit Sub
        Try

            If grvwldturnoverbrokerage.FocusedColumn.FieldName = "DVALIDUPTO" Then
                If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "DVALIDUPTO")) = True Then
                    XtraMessageBox.Show("Enter Valid upto date", "ZENSATRO -  Brokerage Validation")
                    e.Allow = False
                    Exit Sub
                End If
                lccode = CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CEXCHCODE"), String)
                lcbooktype = CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CBOOKTYPE"), String)
                ' Same first Searchbrok call as the column handler, on CTURNOVERBROKCODE; on True
                ' the date becomes 31/12/2999 and the row change goes ahead.
                If Searchbrok(lccode, lcbooktype, grvwldturnoverbrokerage, lnfocusedrow, CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "DVALIDUPTO"), Date), CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "NPROUCTCODE"), Integer), CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CTURNOVERBROKCODE"), String), "CTURNOVERBROKCODE") = True Then
                    grvwldturnoverbrokerage.SetRowCellValue(lnfocusedrow, "DVALIDUPTO", "31/12/2999")
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Opens frmDisplayTurnover for the focused row's turnover brokerage code when the double-click
    ''' lands while CBOOKTYPE is the focused column.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_DoubleClick(sender As Object, e As EventArgs) Handles grvwldturnoverbrokerage.DoubleClick
        Dim lcak As String
        If grvwldturnoverbrokerage.FocusedColumn.FieldName = "CBOOKTYPE" Then
            ' Only a Nothing cell stops here; otherwise the cell's text becomes the dialog's
            ' constructor argument.
            If grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns.Item("CTURNOVERBROKCODE")) Is Nothing Then Exit Sub
            ' These shared values are set before the dialog is created, so they already hold these
            ' flags and the firm from leFirm while it is open.
            mbCalledFromClient = True
            mbCalledFrombrokslabverify = False
            pcLDFirmcode = leFirm.EditValue
            lcak = grvwldturnoverbrokerage.GetRowCellValue(grvwldturnoverbrokerage.FocusedRowHandle, grvwldturnoverbrokerage.Columns.Item("CTURNOVERBROKCODE")).ToString
            Dim frm As New frmDisplayTurnover(lcak)
            ' ShowDialog blocks until the dialog closes, and the form is disposed right after.
            frm.ShowDialog()
            frm.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the delivery handler, on CTURNOVERBROKCODE with mbturnbrok as its prompt flag;
    ''' the follow-on row also copies CFIRMNUMBER.
    ''' </summary>
    Private Sub grvwldturnoverbrokerage_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldturnoverbrokerage.FocusedColumnChanged
        Dim lnfocusedrow As Integer = 0
        Dim lnrowindex As Integer = 0
        Dim lnrowcount1 As Integer
        Dim lnAction As Integer = 0
        Dim lcsetall As String = ""
        Dim lccode As String
        Dim lcbooktype As String
        Try
            If grvwldturnoverbrokerage.DataSource Is Nothing Then Exit Sub
            If leFirm.EditValue.ToString.Trim <> "" Then
                lnfocusedrow = grvwldturnoverbrokerage.FocusedRowHandle
                If lnfocusedrow < 0 Then lnfocusedrow = 0
                If grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CEXCHCODE").ToString.Trim <> "" Then
                    If e.PrevFocusedColumn.FieldName = "CTURNOVERBROKCODE" Then
                        ' Cleared by Cancel at the prompt below; while false, leaving the turnover
                        ' code column skips both the prompt and the blank-code warning.
                        If mbturnbrok = False Then
                            Exit Sub
                        End If
                        If RTrim(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CTURNOVERBROKCODE").ToString()) <> "" Then
                            lcsetall = grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CTURNOVERBROKCODE").ToString()
                            lnAction = XtraMessageBox.Show("Mark this Brokerage to all?", "ZENSATRO - Client Master Information", MessageBoxButtons.YesNoCancel)
                            If lnAction = MsgBoxResult.Yes Then
                                lnrowcount1 = grvwldturnoverbrokerage.RowCount - 1
                                ' The copy covers rows after the focused one only; earlier rows
                                ' keep their own codes.
                                For lnrowindex = (lnfocusedrow + 1) To lnrowcount1
                                    If grvwldturnoverbrokerage.GetRowCellValue(lnrowindex, "CEXCHCODE").ToString().Trim <> "" Then
                                        grvwldturnoverbrokerage.SetRowCellValue(lnrowindex, "CTURNOVERBROKCODE", lcsetall)
                                    End If
                                Next lnrowindex
                            ElseIf lnAction = MsgBoxResult.Cancel Then
                                mbturnbrok = False
                            End If
                        Else
                            ' Warning only; the blank code is not reverted.
                            XtraMessageBox.Show("Turn Over Brokerage can not be left blank", "ZENSATRO -  Turn Over Brok Error")
                        End If
                    ElseIf e.PrevFocusedColumn.FieldName = "DVALIDUPTO" Then
                        ' Stops before any CType to Date can see a DBNull value.
                        If IsDBNull(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "DVALIDUPTO")) = True Then
                            XtraMessageBox.Show("Enter Valid Upto Date", "ZENSATRO -  Brokerage Validadtion")
                            Exit Sub
                        End If
                        lccode = CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CEXCHCODE"), String)
                        lcbooktype = CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CBOOKTYPE"), String)
                        ' On True for the row's own date, the date is replaced with 31/12/2999 and
                        ' no row is added.
                        If Searchbrok(lccode, lcbooktype, grvwldturnoverbrokerage, lnfocusedrow, CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "DVALIDUPTO"), Date), CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "NPROUCTCODE"), Integer), CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CTURNOVERBROKCODE"), String), "CTURNOVERBROKCODE") = True Then
                            grvwldturnoverbrokerage.SetRowCellValue(lnfocusedrow, "DVALIDUPTO", "31/12/2999")
                            Exit Sub
                        Else
                            ' True for the open-ended date also ends here without adding a row.
                            If Searchbrok(lccode, lcbooktype, grvwldturnoverbrokerage, lnfocusedrow, "31/12/2999", CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "NPROUCTCODE"), Integer), CType(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CTURNOVERBROKCODE"), String), "CTURNOVERBROKCODE") = True Then Exit Sub
                            ' Text comparison of formatted dates: 31/12/2024 is below 31/12/2999
                            ' because 2024 sorts before 2999 once the day and month match.
                            If Format(grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "DVALIDUPTO"), "dd/MM/yyyy").ToString < "31/12/2999" Then
                                lcsetall = grvwldturnoverbrokerage.GetRowCellValue(lnfocusedrow, "CTURNOVERBROKCODE").ToString()
                                ' The edited row's handle is saved before AddNewRow moves focus to
                                ' the new row.
                                Dim iRowHandle As Integer = grvwldturnoverbrokerage.FocusedRowHandle
                                grvwldturnoverbrokerage.AddNewRow()
                                grvwldturnoverbrokerage.UpdateCurrentRow()
                                Dim rowHandle As Integer = grvwldturnoverbrokerage.FocusedRowHandle
                                With grvwldturnoverbrokerage
                                    ' Focus returns to the edited row; values are then read
                                    ' through lnfocusedrow and written to the new handle.
                                    .FocusedRowHandle = iRowHandle
                                    .SetRowCellValue(rowHandle, "CEXCHCODE", .GetRowCellValue(lnfocusedrow, "CEXCHCODE"))
                                    .SetRowCellValue(rowHandle, "CBOOKTYPE", .GetRowCellValue(lnfocusedrow, "CBOOKTYPE"))
                                    .SetRowCellValue(rowHandle, "CTURNOVERBROKCODE", lcsetall)
                                    .SetRowCellValue(rowHandle, "DVALIDUPTO", "31/12/2999")
                                    .SetRowCellValue(rowHandle, "CPRODUCTDESCRIPTION", .GetRowCellValue(lnfocusedrow, "CPRODUCTDESCRIPTION"))
                                    .SetRowCellValue(rowHandle, "CGROUPCODE", .GetRowCellValue(lnfocusedrow, "CGROUPCODE"))
                                    .SetRowCellValue(rowHandle, "NPROUCTCODE", .GetRowCellValue(lnfocusedrow, "NPROUCTCODE"))
                                    .SetRowCellValue(rowHandle, "CFIRMNUMBER", .GetRowCellValue(lnfocusedrow, "CFIRMNUMBER"))
                                    .SetRowCellValue(rowHandle, "CROWID", "0")
                                End With

                            End If
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Switches editing for all four brokerage grid views together: True allows edits, False makes
    ''' all four read-only.
    ''' </summary>
    Private Sub EnableDisablegrids(ByVal lbenable As Boolean)
        grvwldjobbingbrokerage.OptionsBehavior.Editable = lbenable
        grvwlddeliverybrokerage.OptionsBehavior.Editable = lbenable
        grvwldturnoverbrokerage.OptionsBehavior.Editable = lbenable
        grvwextrabrokerage.OptionsBehavior.Editable = lbenable
    End Sub
    ''' <summary>
    ''' Fills the margin lookup editor passed as sender; because sender is Object, every member used
    ''' in the With block is late-bound and resolved at run time.
    ''' </summary>
    Private Sub leMarginMoney_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lcQryString As String = ""
        Dim lcError As String = ""
        Try
            With sender
                ' Later handle creations find a DataSource already set and keep the existing list
                ' instead of querying again.
                If .Properties.DataSource Is Nothing Then
                    ' Builds seven literal rows from the DUAL table with UNION ALL: a blank entry
                    ' first, then codes 01 to 06 paired with amount-band text.
                    lcQryString = lcQryString + "Select ' ' as CMARGINCODE,' ' as CMARGINDESC from dual "
                    lcQryString = lcQryString + " union all Select '01' as CMARGINCODE,'<=9999' as CMARGINDESC from dual "
                    lcQryString = lcQryString + " union all Select '02' as CMARGINCODE,'>=10000 <=49999' as CMARGINDESC from dual "
                    lcQryString = lcQryString + " union all Select '03' as CMARGINCODE,'>=50000 <=99999' as CMARGINDESC from dual "
                    lcQryString = lcQryString + " union all Select '04' as CMARGINCODE,'>=100000 <=499999' as CMARGINDESC from dual"
                    lcQryString = lcQryString + " union all Select '05' as CMARGINCODE,'>=500000 <=999999' as CMARGINDESC from dual"
                    lcQryString = lcQryString + " union all Select '06' as CMARGINCODE,'>=1000000' as CMARGINDESC from dual"

                    ' The query runs through LD_DataTable with the session's user, password and
                    ' first entry of gcDataString, and its DefaultView becomes the list.
                    .Properties.DataSource = LD_DataTable(lcQryString, gcUserId, gcUserPass, gcDataString(0), lcError).DefaultView
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' The list never drops down on its own; Space closes it, and AutoComplete
                    ' completes typed text against the descriptions.
                    .Properties.ShowDropDown = DevExpress.XtraEditors.Controls.ShowDropDown.Never
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CMARGINCODE", 8, "Code"))
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CMARGINDESC", 8, "Description"))
                    ' The editor shows CMARGINDESC but stores CMARGINCODE, so choosing the first
                    ' row stores a blank code.
                    .Properties.DisplayMember = "CMARGINDESC"
                    .Properties.ValueMember = "CMARGINCODE"
                    ' Hiding the code column leaves only the descriptions visible in the popup.
                    .Properties.Columns("CMARGINCODE").Visible = False
                End If

            End With
        Catch ex As Exception
            Call CatchOperations(ex, Nothing)
        End Try
    End Sub

End Class
