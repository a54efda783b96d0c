' Turns main-menu clicks into parameterless public events and validates a jobbing-brokerage grid
' in which each exchange, book type and product combination is kept as rows that end on a validity
' date. Row and column leave handlers require a validity date and call Searchbrok to find an
' overlap or an existing 31-DEC-2999 row. A conflicting date is reset to 31-DEC-2999. A row given
' an earlier end date gets a new 31-DEC-2999 row appended, so the combination stays covered. The
' handlers share the sCOMP_LOC, sCOMP_CODE and copied values, and the text compare option makes
' every string comparison here ignore case, so a formatted date such as 31-Dec-2999 equals the
' literal 31-DEC-2999.
Option Compare Text

Imports System.Net.Mail
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports Oracle.ManagedDataAccess.Client
Imports CCMService.Entity
Imports DevExpress.XtraSpellChecker
Imports DevExpress.XtraRichEdit
Imports DevExpress.Spreadsheet
Imports DevExpress
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Threading
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.Pdf
Imports DevExpress.XtraScheduler


Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' The delegates take no arguments, so a subscriber learns only which screen was asked for and
    ''' must read any context from this form itself.
    ''' </summary>
    Public Delegate Sub openNewclientEventHandler()
    Public Delegate Sub openFirminstitutionEventHandler()
    Public Delegate Sub openNewdemataccountEventHandler()
    Public Delegate Sub openNewbankaccountEventHandler()
    Public Delegate Sub openNewPortfolioAccountEventHandler()
    Public Delegate Sub openInvestmentPlanEventHandler()
    Public Delegate Sub openTranNotSettledEventHandler()

    Public Event openNewclient As openNewclientEventHandler
    Public Event openFirminstitution As openFirminstitutionEventHandler
    Public Event openNewdemataccount As openNewdemataccountEventHandler
    Public Event openNewbankaccount As openNewbankaccountEventHandler
    Public Event openNewPortfolioAccount As openNewPortfolioAccountEventHandler
    Public Event openInvestmentPlan As openInvestmentPlanEventHandler
    Public Event openTranNotSettled As openTranNotSettledEventHandler

    ''' <summary>
    ''' Maps a menu item name to its event, case-insensitively under the text compare option. Names
    ''' not listed do nothing. Subscribers run synchronously inside the Try, so an exception they
    ''' throw reaches HandleError with this form.
    ''' </summary>
    Private Sub brMainMenu_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles brMainMenu.ItemClick
        Try
            Select Case e.Item.Name
                Case "newClient"
                    RaiseEvent openNewclient()
                Case "btnFirm"
                    RaiseEvent openFirminstitution()
                Case "NewDematAccount"
                    RaiseEvent openNewdemataccount()
                Case "NewBankAccount"
                    RaiseEvent openNewbankaccount()
                Case "NewPortfolioAccount"
                    RaiseEvent openNewPortfolioAccount()
                Case "InvestmentPlan"
                    RaiseEvent openInvestmentPlan()
                Case "TranNotSettled"
                    RaiseEvent openTranNotSettled()
            End Select
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub


    Private Sub leldfirmname_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles leldfirmname.Validating
        Try
            ' With no sCOMP_LOC the check is skipped, so the firm name may be left blank.
            If sCOMP_LOC = "" Then Return
            If leldfirmname.Text.Trim() = "" Then
                XtraMessageBox.Show("Please Enter Firm Name", Me.Text)
                ' Cancelling the validation keeps focus in the firm editor until a name is
                ' entered.
                e.Cancel = True
                leldfirmname.Focus()
                Return
            End If
            SetCode(CStr(leldfirmname.EditValue))
        Catch ex As Exception
            HandleError(ex, Me)
        End Try
    End Sub

    Private Sub grvwldjobbingbrokerage_BeforeLeaveRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvwldjobbingbrokerage.BeforeLeaveRow
        Dim nwronloc As Integer
        nwronloc = grvwldjobbingbrokerage.FocusedRowHandle
        ' A negative handle, as for a group or new-item row, leaves before any cell is read.
        If nwronloc < 0 Then Exit Sub
        Try
            ' Checks run only when the row is left while the date column has focus.
            If grvwldjobbingbrokerage.FocusedColumn.FieldName = "dt_valid_upto_date" Then
                If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "dt_valid_upto_date")) Then

                    Dim ldresult As DialogResult = XtraMessageBox.Show("Please Specify Brokerage Validity Date,", "Brokerage can not be saved.")
                    ' Blocks leaving the row while the validity date is empty.
                    e.Allow = False
                    Exit Sub
                End If
                ' On a conflict the date becomes 31-DEC-2999 and the row is still allowed to lose
                ' focus.
                If Searchbrok(grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "vc_exchange"), grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "vc_booktype"), grvwldjobbingbrokerage, nwronloc, CDate(grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "dt_valid_upto_date")), grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "N_PROD"), grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "VC_BROKERAGE_CODE"), "VC_BROKERAGE_CODE") Then
                    grvwldjobbingbrokerage.SetRowCellValue(nwronloc, "dt_valid_upto_date", "31-DEC-2999")
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the given end date conflicts with other rows of the same exchange, book
    ''' type and product. An open-ended date looks for another 31-DEC-2999 row. Any other date looks
    ''' for an earlier row that ends on or after it. The ByRef arguments are given cell values
    ''' rather than variables, so the grid is never written through them. With an empty scomp_loc
    ''' the result stays False.
    ''' </summary>
    Public Function Searchbrok(ByRef lcexch As String, ByRef lcBooktype As String, ByRef logrid As DevExpress.XtraGrid.Views.Grid.GridView, ByVal lncurrentrow As Integer, ByRef ldvalidupto As Date, ByVal lnprod As Integer, ByVal lcbrokcode As String, ByVal lcbrokfield As String) As Boolean
        Dim lnloop As Integer = 0
        Searchbrok = False
        If scomp_loc = "" Then
            Exit Function
        End If
        If Format(ldvalidupto, "dd-MMM-yyyy") = "31-DEC-2999" Then
            ' Scans every row, the row being checked included, and ignores the brokerage code, so
            ' a single 31-DEC-2999 row for the combination counts as a match. No message is shown
            ' on this path.
            For lnloop = 0 To logrid.RowCount - 1
                If logrid.GetRowCellValue(lnloop, "vc_exchange") = lcexch Then
                    If logrid.GetRowCellValue(lnloop, "vc_booktype") = lcBooktype Then
                        If logrid.GetRowCellValue(lnloop, "N_PROD") = lnprod Then
                            If logrid.GetRowCellValue(lnloop, "dt_valid_upto_date") = "31-DEC-2999" Then
                                Searchbrok = True
                            End If
                        End If
                    End If
                End If
            Next
        Else
            For lnloop = 0 To logrid.RowCount - 1
                ' Only rows above the current one are compared, and the brokerage code held in
                ' lcbrokfield must match too.
                If lnloop < lncurrentrow Then
                    If logrid.GetRowCellValue(lnloop, "vc_exchange") = lcexch Then
                        If logrid.GetRowCellValue(lnloop, "vc_booktype") = lcBooktype Then
                            If logrid.GetRowCellValue(lnloop, "N_PROD") = lnprod Then
                                If logrid.GetRowCellValue(lnloop, lcbrokfield) = lcbrokcode Then
                                    ' Example: if row 0 ends 31-Mar-2024 and row 2, with the same
                                    ' keys, is set to 31-Jan-2024, then row 0's date is greater
                                    ' and an overlap is reported. A later end date on row 2
                                    ' passes.
                                    If CDate(Format(logrid.GetRowCellValue(lnloop, "dt_valid_upto_date"), "dd-MMM-yyyy")) = ldvalidupto Or CDate(Format(logrid.GetRowCellValue(lnloop, "dt_valid_upto_date"), "dd-MMM-yyyy")) > ldvalidupto Then
                                        ' The loop does not stop at a match, so each overlapping
                                        ' row shows its own message.
                                        Dim ldresult As DialogResult = XtraMessageBox.Show("Date Overlapped,", "Brokerage can not be saved.")
                                        Searchbrok = True
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            Next
        End If

    End Function

    Private Sub grvwldjobbingbrokerage_DoubleClick(sender As Object, e As System.EventArgs) Handles grvwldjobbingbrokerage.DoubleClick
        If sCOMP_CODE = "" Then Exit Sub
        ' Only a double-click on the book type cell opens the dialog. The flags and firm name are
        ' set first so they are in place while the dialog runs, and gbJobBrokSelected is cleared
        ' before each opening.
        If grvwldjobbingbrokerage.FocusedColumn.FieldName = "vc_booktype" Then
            gbDisplayJobBrok = True
            gbJobBrokSelected = False
            gsJobBrokFirmName = CStr(leldfirmname.EditValue)
            Dim lcbrokcode As String = Convert.ToString(grvwldjobbingbrokerage.GetRowCellValue(grvwldjobbingbrokerage.FocusedRowHandle, grvwldjobbingbrokerage.Columns("VC_BROKERAGE_CODE")))
            Dim lofrm As New frmDisplayJobBrok(lcbrokcode)
            ' ShowDialog blocks until the dialog closes. A modal form is not disposed on close, so
            ' it is disposed here.
            lofrm.ShowDialog(Me)
            lofrm.Dispose()
            lofrm = Nothing
        End If
    End Sub

    Private Sub grvwldjobbingbrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwldjobbingbrokerage.FocusedColumnChanged
        Dim nwronloc As Integer = 0
        Dim lnmn As Integer = 0
        Dim ln_msg As Integer = 0
        Dim lcdate As String = ""
        Try
            If (scomp_loc = "") Then Exit Sub
            If grvwldjobbingbrokerage.DataSource Is Nothing Then Exit Sub
            If (leldfirmname.EditValue).ToString().Trim() = "" Then Exit Sub
            nwronloc = grvwldjobbingbrokerage.FocusedRowHandle
            ' An invalid handle leaves the handler; a new-item row is read through its own handle.
            If Not grvwldjobbingbrokerage.IsValidRowHandle(nwronloc) Then Exit Sub
            If (grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "vc_exchange")).ToString().Trim = "" Then Exit Sub
            If e.PrevFocusedColumn.FieldName = "VC_BROKERAGE_CODE" Then
                ' The copy prompt appears only while copied is set.
                If Not copied Then Exit Sub
                If RTrim((grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "VC_BROKERAGE_CODE")).ToString()) <> "" Then
                    lcdate = (grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "VC_BROKERAGE_CODE")).ToString()
                    ' Yes writes this code to this row and every later row with a non-blank
                    ' exchange. No changes only this row. Cancel clears copied, so later leaves
                    ' from this column stop asking. lcdate holds the brokerage code here, not a
                    ' date.
                    ln_msg = XtraMessageBox.Show("Apply Changes to All Rows?", "Brokerage", System.Windows.Forms.MessageBoxButtons.YesNoCancel)
                    If ln_msg = DialogResult.Yes Then
                        For lnmn = nwronloc To grvwldjobbingbrokerage.RowCount - 1
                            If (grvwldjobbingbrokerage.GetRowCellValue(lnmn, "vc_exchange")).ToString().Trim() <> "" Then grvwldjobbingbrokerage.SetRowCellValue(lnmn, "VC_BROKERAGE_CODE", lcdate.ToString())
                        Next
                    ElseIf ln_msg = DialogResult.Cancel Then
                        copied = False
                    End If
                Else
                    ' A blank code is reported but focus is not moved back.
                    Dim ldresult As DialogResult = XtraMessageBox.Show("Specify Brokerage Code", "Brokerage Code Is Mandatory.")
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "dt_valid_upto_date" Then
                If IsDBNull(grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "dt_valid_upto_date")) Then
                    XtraMessageBox.Show("Please Specify Brokerage Validity Date,", "Brokerage can not be saved.")
                    ' Returns focus to the date column so the empty date can be filled in.
                    grvwldjobbingbrokerage.FocusedColumn = e.PrevFocusedColumn
                    Exit Sub
                End If

                ' A date that conflicts is replaced with 31-DEC-2999 and no extra row is added.
                If Searchbrok(grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "vc_exchange"), grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "vc_booktype"), grvwldjobbingbrokerage, nwronloc, CDate(grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "dt_valid_upto_date")), grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "N_PROD"), grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "VC_BROKERAGE_CODE"), "VC_BROKERAGE_CODE") Then
                    grvwldjobbingbrokerage.SetRowCellValue(nwronloc, "dt_valid_upto_date", "31-DEC-2999")
                    Exit Sub
                End If

                ' Passing 31-DEC-2999 asks whether an open-ended row for the combination already
                ' exists. If one does, no second one is appended.
                If Searchbrok(grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "vc_exchange"), grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "vc_booktype"), grvwldjobbingbrokerage, nwronloc, "31-DEC-2999", grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "N_PROD"), grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "VC_BROKERAGE_CODE"), "VC_BROKERAGE_CODE") Then
                    Exit Sub
                End If
                ' Example: a row for one exchange and product set to 30-Jun-2024 with no open row
                ' found gets a new row copying its exchange, book type, codes and product, ending
                ' 31-DEC-2999, with vc_exchange_default set to N.
                If CDate(grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "dt_valid_upto_date")).Date < New Date(2999, 12, 31) Then
                    lcdate = (grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "VC_BROKERAGE_CODE")).ToString()
                    Dim ln_arr As Integer = grvwldjobbingbrokerage.FocusedRowHandle
                    ' UpdateCurrentRow commits the new-item row, so it becomes the last data row
                    ' at RowCount - 1. Focus then goes back to the edited row before the new row's
                    ' cells are filled.
                    grvwldjobbingbrokerage.AddNewRow()
                    Dim lnb As Boolean = grvwldjobbingbrokerage.UpdateCurrentRow()
                    Dim lnCount As Integer = grvwldjobbingbrokerage.RowCount - 1
                    grvwldjobbingbrokerage.FocusedRowHandle = ln_arr
                    grvwldjobbingbrokerage.SetRowCellValue(lnCount, "vc_exchange", grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "vc_exchange"))
                    grvwldjobbingbrokerage.SetRowCellValue(lnCount, "vc_booktype", grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "vc_booktype"))
                    grvwldjobbingbrokerage.SetRowCellValue(lnCount, "VC_BROKERAGE_CODE", lcdate)
                    grvwldjobbingbrokerage.SetRowCellValue(lnCount, "dt_valid_upto_date", "31-DEC-2999")
                    grvwldjobbingbrokerage.SetRowCellValue(lnCount, "VC_CASH_BROKERAGE_CODE", grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "VC_CASH_BROKERAGE_CODE"))
                    grvwldjobbingbrokerage.SetRowCellValue(lnCount, "VC_BSE_BROKERAGE_CODE", grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "VC_BSE_BROKERAGE_CODE"))
                    grvwldjobbingbrokerage.SetRowCellValue(lnCount, "N_PROD", grvwldjobbingbrokerage.GetRowCellValue(nwronloc, "N_PROD"))
                    grvwldjobbingbrokerage.SetRowCellValue(lnCount, "vc_exchange_default", "N")
                End If
            End If
        Catch ex As Exception
            HandleError(ex, Nothing)
        End Try
    End Sub
End Class
