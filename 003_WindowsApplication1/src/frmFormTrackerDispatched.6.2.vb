' Manages outgoing document dispatches ('O' rows in tblinoutdocs) on a DevExpress form: toolbar
' events route to the handlers in the first region, which reset the form, export the grid, print,
' or browse outgoing transactions into the selected-courier grid. The shared mode flag mcUact
' drives the rest: "R" after refresh means browsing, and "I" or "U" switches on courier and
' reference validation and stops date-grid navigation from reloading details. Add New requires a
' branch, switches to "I", takes the transaction from the focused details row and works out the
' next sub-transaction number. Courier validation then builds the next reference number and, in
' "U" mode, copies courier and reference into the selected rows. Option Compare Text makes every
' string comparison here case-insensitive, so "save" matches "Save" and "i" matches "I".
Option Compare Text

Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns

Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

#Region "File Events"

    Private Sub frmFormTrackerDispatched_frmExcel() Handles Me.frmExcel
        Try
            ' Sends the courier details grid to the spreadsheet viewer, with this form as owner.
            FrmSpreadSheet.ShowDocument(Me.grvwcourierDetails, Me, True, Nothing, Nothing, False, False, False)
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmFormTrackerDispatched_frmRefresh() Handles Me.frmRefresh
        Try
            ' "R" takes the form out of insert/update mode, so the validating handlers do nothing
            ' and date-grid clicks and arrows load details again.
            mcUact = "R"
            Call moLdcommFunc.LD_ClearControls(Me)
            lblBranchName.Text = ""
            moLdcommFunc.LD_EnableChange(Me, False)

            ' Save is the only toolbar item left disabled; every other item is enabled, whatever
            ' state Add New left them in.
            For Each lpobj In brmainmenu.Items
                If lpobj.name = "Save" Then
                    lpobj.enabled = False
                Else
                    lpobj.enabled = True
                End If
            Next

            ' Binding the blank table empties the selected-courier grid.
            grConSelectedCourier.DataSource = moblanktable.DefaultView
            mbentiredate = True
            ' Details are filled from the first date row as the grid stands before FillDateGrid
            ' reloads it; mbentiredate is True here, while the date-grid handlers set it False
            ' before their own FillGridDetails calls.
            Call FillGridDetails(grvwDate.GetRowCellValue(0, "DispatchedDate"))
            Call FillDateGrid()
            ' Focus goes back to the first date row so that it matches the details just loaded.
            grvwDate.FocusedRowHandle = 0
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmFormTrackerDispatched_frmBrowse() Handles Me.frmBrowse
        Try
            Dim lcBrownQuery As String
            Dim lfrmCommonBrowse As FrmCommonBrowse
            lfrmCommonBrowse = New FrmCommonBrowse
            lcBrownQuery = ""
            ' Lists each outgoing transaction once, with its courier name found by joining on the
            ' courier code and sorted by transaction number; the aliases become the browse grid's
            ' column captions.
            lcBrownQuery += " Select distinct tblinoutdocs.ntransaction as ""TranNo"","
            lcBrownQuery += " tblinoutdocs.cbranchcode as ""Branch"","
            lcBrownQuery += " tblinoutdocs.cCourierCode as ""CourierCode"","
            lcBrownQuery += " tblcourier.ccouriername as ""Courier"","
            lcBrownQuery += " tblinoutdocs.cReference as ""Refno"","
            lcBrownQuery += " tblinoutdocs.cInoutFlag as ""I/O"","
            lcBrownQuery += " tblinoutdocs.nnumberofdocs as ""Qty"","
            lcBrownQuery += " tblinoutdocs.cdocumentsource as ""Source"""
            lcBrownQuery += " from tblinoutdocs tblinoutdocs,"
            lcBrownQuery += " tblcourier tblcourier"
            lcBrownQuery += " Where tblcourier.ccouriercode=tblinoutdocs.ccouriercode"
            lcBrownQuery += " and tblinoutdocs.cInoutFlag='O'"
            lcBrownQuery += " order by tblinoutdocs.ntransaction"
            With lfrmCommonBrowse
                .pcBrowFormCap = "Form Tracker"
                .Width = Me.Width
                lfrmCommonBrowse.grvwBrowse.OptionsView.ColumnAutoWidth = True
                .pcBrowQuery = lcBrownQuery
                ' ntransaction is the column the browse searches on; the string it returns is
                ' passed straight to fillSelectedGrid.
                .pcBrowseInputString = "ntransaction"
                .ShowDialog(Me)
                lcBrownQuery = .pcBrowRetString
            End With
            lfrmCommonBrowse.Dispose()
            ' An empty return string, such as after closing the browse without choosing, leaves
            ' the form unchanged.
            If lcBrownQuery = String.Empty Then Exit Sub
            Call fillSelectedGrid(lcBrownQuery)
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

#Region "Detail-Events"
    Private Sub lecourieredit_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles lecourieredit.Validating
        Try
            Dim lcQuery As String
            Dim lcQuery1 As String
            Dim lcerror As String
            Dim lnrefno As String
            Dim ltpopDT As DataTable
            ' Outside insert or update mode, leaving the courier lookup does nothing.
            If mcUact = "I" Or mcUact = "U" Then
                ' A blank courier only shows a message and refocuses; no reference number is made,
                ' but the update block below still runs.
                If lecourieredit.Text = "" Then
                    XtraMessageBox.Show("Courier can not be left blank", "Form Tracker", MessageBoxButtons.OK)
                    lecourieredit.Focus()
                Else
                    mcCouriercode = lecourieredit.GetColumnValue("CODE").ToString.Trim
                    ltpopDT = New DataTable
                    lnrefno = ""
                    lcQuery = ""
                    lcQuery1 = ""
                    lcerror = ""
                    ' Courier code "1" takes references with the HD prefix and every other courier
                    ' takes the 00 prefix, so each series has its own running maximum.
                    If lecourieredit.GetColumnValue("CODE").ToString.Trim = "1" Then
                        lcQuery = ""
                        lcQuery += " Select max(tblinoutdocs.creference) AS creference"
                        lcQuery += " from tblinoutdocs"
                        lcQuery += " where tblinoutdocs.creference like 'HD%'"

                    Else
                        lcQuery = ""
                        lcQuery += " Select max(tblinoutdocs.creference) AS creference"
                        lcQuery += " from tblinoutdocs"
                        lcQuery += " where tblinoutdocs.creference like '00%'"
                    End If

                    ' MAX compares text, which matches numeric order only while the five-digit
                    ' zero padding holds.
                    ltpopDT = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcerror)
                    If ltpopDT.Rows.Count > 0 Then
                        lnrefno = ltpopDT.Rows(0).Item("creference").ToString.Trim
                        ' An aggregate with no matching rows still returns one row whose value is
                        ' null, so an empty string here means the series starts at 1.
                        If lnrefno = "" Then
                            lnrefno = 1
                        Else
                            ' Drops the two-character prefix and adds one; e.g. max "HD00041"
                            ' gives "00041", then 42, then "HD00042" once padded below.
                            lnrefno = lnrefno.Substring(2)
                            lnrefno = lnrefno + 1
                        End If

                    Else
                        lnrefno = 1
                    End If

                    If lecourieredit.GetColumnValue("CODE").ToString.Trim = "1" Then
                        ' PadLeft keeps five digits, so 7 becomes "HD00007"; a number beyond 99999
                        ' would be longer and no longer sort in order as text.
                        mcrefnumber = "HD" + lnrefno.PadLeft(5, "0")
                    Else
                        mcrefnumber = "00" + lnrefno.PadLeft(5, "0")
                    End If

                    ctxtrefcode.Text = (mcrefnumber)
                    ' The generated reference is locked so the number stays tied to the chosen
                    ' courier.
                    ctxtrefcode.Enabled = False
                    dtRecgivDate.Focus()
                End If

                ' In update mode a new reference has just been generated, and both it and the
                ' courier are pushed into the selected rows.
                If mcUact = "U" Then
                    mcCouriercode = lecourieredit.GetColumnValue("CODE").ToString.Trim
                    Dim lnRowCount As Integer
                    Dim mnRow As Integer = 0
                    For lnRowCount = mnRow To grvwSelectedCourier.RowCount - 1
                        ' Only rows that already have a courier or reference are overwritten, so
                        ' blank rows stay blank.
                        If grvwSelectedCourier.GetRowCellValue(lnRowCount, "Courier") <> "" Then
                            grvwSelectedCourier.SetRowCellValue(lnRowCount, "Ccode", mcCouriercode)
                            grvwSelectedCourier.SetRowCellValue(lnRowCount, "Courier", lecourieredit.Text)
                        End If
                        If grvwSelectedCourier.GetRowCellValue(lnRowCount, "Refno") <> "" Then
                            grvwSelectedCourier.SetRowCellValue(lnRowCount, "Refno", ctxtrefcode.Text.ToString.Trim)
                        End If
                    Next lnRowCount
                    ctxtrefcode.Focus()
                    ' Returning here skips the insert-mode enabling below, since the date and
                    ' buttons are already active during an update.
                    Exit Sub
                End If
                ' In insert mode a valid courier unlocks the received date and the Accept and
                ' refresh buttons.
                dtRecgivDate.Enabled = True
                cmdAccept.Enabled = True
                cmdrefresh.Enabled = True
                dtRecgivDate.Focus()
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtrefcode_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtrefcode.Validating
        Try
            Dim lnRowCount As Integer
            Dim mnRow As Integer = 0
            If mcUact = "I" Or mcUact = "U" Then
                ' A blank reference only shows a message and refocuses; the update loop below
                ' still runs.
                If ctxtrefcode.Text = "" Then
                    XtraMessageBox.Show("Reference code can not be left blank", "Form Tracker", MessageBoxButtons.OK)
                    ctxtrefcode.Focus()
                Else
                    dtRecgivDate.Enabled = True
                    dtRecgivDate.Focus()
                End If

                ' A hand-edited reference is copied only into selected rows that already have a
                ' reference.
                If mcUact = "U" Then
                    For lnRowCount = mnRow To grvwSelectedCourier.RowCount - 1
                        If grvwSelectedCourier.GetRowCellValue(lnRowCount, "Refno") <> "" Then
                            grvwSelectedCourier.SetRowCellValue(lnRowCount, "Refno", ctxtrefcode.Text.ToString.Trim)
                        End If

                    Next lnRowCount

                End If
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "Button - Event"

    Private Sub cmdrefresh_Click(sender As Object, e As EventArgs) Handles cmdrefresh.Click
        ' Reloads the client grid without changing the mode or the selected grid.
        loadclientgrid()
    End Sub

    Private Sub cmdAddnew_Click(sender As Object, e As EventArgs) Handles cmdAddnew.Click
        Try
            Dim lnRowHandle As Integer
            Dim lcError As String
            Dim lcQuery As String
            Dim lcQuery1 As String
            Dim ltemp As DataTable
            ' The branch box must be filled, which happens once a transaction is loaded, before a
            ' new entry can start.
            If ctxtBranch.Text = "" Then
                XtraMessageBox.Show("Please Select The Transaction", "Form Tracker", MessageBoxButtons.OK)
                Exit Sub
            End If
            ' Insert mode switches on the courier and reference validation and freezes date-grid
            ' navigation.
            mcUact = "I"
            Call moLDToolBar.LD_EnableDisableToolBar(brmainmenu, "New")
            ' On top of the "New" toolbar state, Refresh and Exit are also disabled while the
            ' entry is open.
            For Each lpobj In brmainmenu.Items
                If lpobj.name = "Refresh" Or lpobj.name = "Exit" Then lpobj.enabled = False
            Next
            ctxtDocType.Text = "Account Opening Form"
            ctxtOperator.Text = gcUserId
            dtRecgivDate.DateTime = Now.Date
            cmdAccept.Visible = True
            cmdrefresh.Visible = True
            cmdAccept.Enabled = True
            cmdrefresh.Enabled = True
            lnRowHandle = grvwcourierDetails.FocusedRowHandle
            ' The new dispatch joins the transaction of the focused courier details row.
            mnTransaction = grvwcourierDetails.GetRowCellValue(lnRowHandle, "TranNo")
            mbaddnew = True
            Call loadclientgrid()
            ' Starts the selected-courier grid empty and editable for new rows.
            grConSelectedCourier.DataSource = moblanktable.DefaultView
            grvwSelectedCourier.OptionsBehavior.Editable = True
            lnselcount = 0
            ltemp = New DataTable

            lcQuery = ""
            lcQuery1 = ""
            lcError = ""
            lcQuery = ""

            ' The next sub-transaction number is the largest one in this transaction plus one;
            ' e.g. a max of 3 gives 4, while a max of 0 or no rows gives 1.
            lcQuery += " Select max(tblinoutdocs.nsubtransaction) AS nsubtransaction"
            lcQuery += " from tblinoutdocs"
            lcQuery += " where tblinoutdocs.ntransaction=" & mnTransaction

            ltemp = LD_DataTable(lcQuery, gcUserId, gcUserPass, gcDataString(0), lcError)
            If ltemp.Rows.Count > 0 Then
                mnSubtransaction = ltemp.Rows(0).Item("nsubtransaction").ToString.Trim
                If mnSubtransaction = 0 Then
                    mnSubtransaction = 1
                Else
                    mnSubtransaction = mnSubtransaction + 1
                End If
            Else
                mnSubtransaction = 1
            End If

            ' Add New stays disabled so a second entry cannot start on top of this one.
            cmdAddnew.Enabled = False

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try

    End Sub

    Private Sub frmFormTrackerDispatched_frmPrint() Handles Me.frmPrint
        ' Opens the shared report form as an MDI child of frmMenu, choosing the report through
        ' pnMenuIndex.
        With frmcomrpt
            .MdiParent = frmMenu
            .pnMenuIndex = 22
            .Show()
        End With
    End Sub

    Private Sub grvwDate_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwDate.KeyDown
        Try
            Dim lnRow As Integer
            Dim lcNvalue As String
            ' Tab moves focus to the details grid without reloading anything.
            If e.KeyCode = Keys.Tab Then
                grvwcourierDetails.Focus()
            Else
                If mcUact <> "I" And mcUact <> "U" Then
                    ' KeyDown fires before the grid moves focus, so the target row is worked out
                    ' here: focused row 2 plus Down loads row 3, and any other key reloads the
                    ' current row.
                    lnRow = grvwDate.FocusedRowHandle
                    If e.KeyCode = Keys.Down Then lnRow = lnRow + 1
                    If e.KeyCode = Keys.Up Then lnRow = lnRow - 1
                    ' Arrowing past the first or last row leaves the details unchanged.
                    If lnRow < 0 OrElse Not grvwDate.IsValidRowHandle(lnRow) Then
                        Exit Sub
                    End If
                    mbentiredate = False
                    ' Rows with no dispatch date are ignored; otherwise the date is shown in
                    ' mnudate and its details are loaded.
                    If grvwDate.GetRowCellValue(lnRow, "DispatchedDate").ToString.Trim <> "" Then
                        lcNvalue = grvwDate.GetRowCellValue(lnRow, "DispatchedDate")

                        Call FillGridDetails(grvwDate.GetRowCellValue(lnRow, "DispatchedDate"))
                        mnudate.Text = lcNvalue
                    Else
                        Exit Sub
                    End If
                End If
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub grvwDate_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles grvwDate.RowCellClick
        Try

            Dim lnRow As Integer
            Dim lcNvalue As String
            ' A click acts only outside insert/update mode, loading details for the focused row's
            ' date.
            If mcUact <> "I" And mcUact <> "U" Then
                lnRow = grvwDate.FocusedRowHandle
                mbentiredate = False
                If grvwDate.GetRowCellValue(lnRow, "DispatchedDate").ToString.Trim <> "" Then
                    lcNvalue = grvwDate.GetRowCellValue(lnRow, "DispatchedDate")

                    Call FillGridDetails(grvwDate.GetRowCellValue(lnRow, "DispatchedDate"))
                    mnudate.Text = lcNvalue
                Else
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub frmFormTrackerDispatched_Scroll(sender As Object, e As ScrollEventArgs) Handles Me.Scroll
        ' Growing the form by one pixel each way on every scroll also raises SizeChanged below.
        Me.Width = Me.Width + 1
        Me.Height = Me.Height + 1
    End Sub

    Private Sub frmFormTrackerDispatched_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Try
            ' When this form is maximized, frmMenu's logo and motto controls are sent to the back;
            ' the other window states change nothing.
            If Me.WindowState = FormWindowState.Maximized Then
                With frmMenu
                    .PicApexLogo.SendToBack()
                    .PnlCntrApexlogo.SendToBack()
                    .lblapexMoto.SendToBack()
                    .PnlApexMoto.SendToBack()
                End With
            ElseIf Me.WindowState = FormWindowState.Minimized Or Me.WindowState = FormWindowState.Normal Then
                With frmMenu
                End With
            End If
        Catch ex As Exception
            Call CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub ctxtBranch_LostFocus(sender As Object, e As EventArgs) Handles ctxtBranch.LostFocus
        ' Clears the status help text when the branch box loses focus.
        stbarHelp.Text = ""
    End Sub


    ''' <summary>
    ''' F2 opens the reason list with multiple selection allowed. A non-empty returned string is
    ''' written to Remarks on the focused details row.
    ''' </summary>
    Private Sub Repository_KeyDown(sender As Object, e As KeyEventArgs) Handles Repository.KeyDown
        If e.KeyCode = Keys.F2 Then
            Dim lcQuery As String
            Dim lfrmCommonBrowse As FrmCommonBrowse
            lcQuery = ""
            lcQuery = "select creason from tblreasonmaster"
            lfrmCommonBrowse = New FrmCommonBrowse
            With lfrmCommonBrowse
                .pcBrowFormCap = "Form Tracker"
                .pcBrowQuery = lcQuery
                .mbmultivalue = True
            End With
            ' The dialog is shown without an owner and disposed only after its return string has
            ' been read.
            lfrmCommonBrowse.ShowDialog()
            If lfrmCommonBrowse.pcBrowRetString <> String.Empty Then
                grvwcourierDetails.SetRowCellValue(grvwcourierDetails.FocusedRowHandle, "Remarks", lfrmCommonBrowse.pcBrowRetString)
            End If
            lfrmCommonBrowse.Dispose()
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Parameterless delegate types named after the form's toolbar events; the handlers above take
    ''' no arguments, which matches this shape.
    ''' </summary>
    Private Delegate Sub frmAddEventHandler()
    Private Delegate Sub frmBrowseEventHandler()
    Private Delegate Sub frmDeleteEventHandler()
    Private Delegate Sub frmEditEventHandler()
    Private Delegate Sub frmExcelEventHandler()
    Private Delegate Sub frmExitEventHandler()
    Private Delegate Sub frmPrintEventHandler()
    Private Delegate Sub frmRefreshEventHandler()
    Private Delegate Sub frmSaveEventHandler()
End Class
