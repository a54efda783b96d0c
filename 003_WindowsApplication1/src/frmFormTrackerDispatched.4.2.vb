' Supports a courier dispatch tracking screen built on two DevExpress grids: a list of courier
' entries and a grid of the items selected for one transaction. The shared mode field mcUact
' drives behaviour. In "I" and "U" modes, branch and date entries are validated and the client
' grid is loaded. In other modes, clicking or pressing a key on a list row loads that transaction
' into the selected grid and detail fields. Separate helpers take the next transaction and
' subtransaction numbers from tblinoutdocs, and another writes the selected rows to a timestamped
' CSV file. Text comparisons in the file ignore case because of Option Compare Text.
Option Compare Text

Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports WindowsApplication1.generalmodule
Imports System.IO
Imports System.Text
Imports WindowsApplication1.ModuleGVars

Imports DevExpress.Office.Utils

Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraBars.Navigation

Imports System.Net.Mail
Imports System.ComponentModel
Imports Oracle.ManagedDataAccess.Client

Partial Public Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm


    ''' <summary>
    ''' Writes the rows of grvwSelectedCourier to a new CSV file named Courier plus the current time
    ''' (HHmmss) in the local output folder. Both names are kept in form fields. A trailing ",,,,"
    ''' line marks the end of the file. Errors go to CatchOperations, and the writer is closed in
    ''' Finally whether or not writing succeeded.
    ''' </summary>
    Private Sub GenerateFile()
        Dim lcstring As String
        Dim loRsDispatched1 As StreamWriter
        Dim lncount As Integer

        Try
            lcstring = 0
            ' The first pass stops at the first row whose TranNo is blank and leaves lncount at
            ' that row's index. If there is no blank TranNo, lncount ends equal to RowCount.
            For lncount = 0 To grvwSelectedCourier.RowCount - 1
                If grvwSelectedCourier.GetRowCellValue(lncount, "TranNo").ToString.Trim = "" Then
                    Exit For
                Else
                    lcstring = grvwSelectedCourier.GetRowCellValue(lncount, "TranNo").ToString & ","
                End If
            Next
            ' The seconds-level timestamp means a second export within the same second reuses the
            ' name, which is why any existing file is deleted first.
            ltmstring = Format(Now, "HHmmss") & ".csv"
            lFileCourier1 = gcLocalOutPutFolder & "\Courier" & Me.ltmstring
            If System.IO.File.Exists(lFileCourier1) Then Kill(lFileCourier1)
            lFileCourier = "Courier" & Me.ltmstring
            ' The file is opened for overwrite, not append, using the system's default encoding.
            loRsDispatched1 = New StreamWriter(lFileCourier1, False, System.Text.Encoding.Default)
            ' This loop bounds itself by the lncount left by the first pass, so only the rows
            ' before the first blank TranNo are written. For example, with five rows where row 3
            ' is blank, rows 0 to 2 are written.
            For lncount = 0 To lncount - 1
                If mcUact = "I" Then
                    ' In "I" mode, each row's Qty is overwritten with mnSubtransaction minus one
                    ' before the line is built, so the file carries that value rather than the
                    ' grid's.
                    grvwSelectedCourier.SetRowCellValue(lncount, "Qty", mnSubtransaction - 1)
                End If
                Me.lcgeneratefile = ""
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "Flag").ToString.Trim & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "TranNo").ToString.Trim & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "SubtranNo").ToString.Trim & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "ComClNo").ToString.Trim & ","
                ' DocDt and DisptDt are appended untrimmed, in whatever string form the cell value
                ' converts to. The other fields are trimmed.
                Me.lcgeneratefile = Me.lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "DocDt") + ","
                Me.lcgeneratefile = Me.lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "DisptDt") + ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "Branch").ToString.Trim & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "Remarks").ToString.Trim & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "Operator").ToString().Trim & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "Ccode").ToString.Trim & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "Refno").ToString.Trim & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "I/O").ToString.Trim() & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "Qty").ToString.Trim & ","
                lcgeneratefile = lcgeneratefile & grvwSelectedCourier.GetRowCellValue(lncount, "Source").ToString.Trim

                loRsDispatched1.WriteLine(Me.lcgeneratefile)
            Next
            loRsDispatched1.WriteLine(",,,,")

            loRsDispatched1.Close()
        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            If loRsDispatched1 IsNot Nothing Then loRsDispatched1.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the source of a workbook Workbook_Open macro that resets the font of a block of
    ''' sheet 1 to Book Antiqua, not bold, size 8. The block spans rows 12 through the data table's
    ''' row count plus 15, and columns 1 through its column count. For example, 10 rows and 6
    ''' columns give rows 12 to 25 and columns 1 to 6. If an exception is caught, the function
    ''' returns Nothing.
    ''' </summary>
    Function GetExcelCode() As String
        Dim lcCode As String
        Try

            lcCode = ""
            lcCode = lcCode + "    Private Sub Workbook_Open()" & vbCrLf
            lcCode = lcCode + "            For lncount =  12 To (" & moDataTable.Rows.Count + 15 & ") " & vbCrLf
            lcCode = lcCode + "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & moDataTable.Columns.Count & " )).Font.Name = ""Book Antiqua"" " & vbCrLf
            lcCode = lcCode + "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & moDataTable.Columns.Count & " )).Font.Bold = False" & vbCrLf
            lcCode = lcCode + "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & moDataTable.Columns.Count & " )).Font.Size = 8" & vbCrLf

            lcCode = lcCode + "            Next" & vbCrLf
            lcCode = lcCode + "    End Sub" & vbCrLf


            Return lcCode

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Function

    ''' <summary>
    ''' Sets mnTransaction to one more than the highest ntransaction in tblinoutdocs. A NULL
    ''' maximum, as on an empty table, reads as blank and gives 1; a maximum of 41 gives 42. Str
    ''' renders a non-negative number with a leading blank. If the query returns no rows,
    ''' mnTransaction keeps its old value.
    ''' </summary>
    Private Sub settranno()
        Dim lcstring As String
        Dim lccondition As String
        Dim lcErrorMsg As String
        Dim loDatatable As DataTable
        Dim lnCount As String
        Dim lnserialno As Integer
        Try
            loDatatable = New DataTable
            lcstring = ""
            lccondition = ""
            lcErrorMsg = ""
            lnCount = ""
            lcstring = lcstring + " Select max(tblinoutdocs.ntransaction) AS ntransaction from tblinoutdocs"
            loDatatable = LD_DataTable(lcstring, gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)
            If loDatatable.Rows.Count > 0 Then
                lnCount = loDatatable.Rows(0)("ntransaction").ToString.Trim
                If lnCount = "" Then
                    lnserialno = 0
                Else
                    lnserialno = Val(loDatatable.Rows(0)("ntransaction"))
                End If
                mnTransaction = Str(lnserialno + 1)

            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub
    ''' <summary>
    ''' Sets mnSubtransaction to one more than the highest nsubtransaction already stored under the
    ''' current mnTransaction, or 1 when there is none. mnTransaction must therefore be set before
    ''' this runs. Its value is placed into the SQL as a quoted literal.
    ''' </summary>
    Private Sub setSubtranno()
        Dim lcstring As String
        Dim lccondition As String
        Dim lcErrorMsg As String
        Dim loDatatable As DataTable
        Dim lnCount As String
        Dim lnserialno As Integer
        Try
            loDatatable = New DataTable
            lcstring = ""
            lccondition = ""
            lcErrorMsg = ""
            lnCount = ""
            lcstring = lcstring + " Select max(tblinoutdocs.nsubtransaction) AS nsubtransaction"
            lcstring = lcstring + " from tblinoutdocs"
            lcstring = lcstring + " where tblinoutdocs.ntransaction='" & mnTransaction & "'"

            loDatatable = LD_DataTable(lcstring, gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)
            If loDatatable.Rows.Count > 0 Then
                lnCount = loDatatable.Rows(0)("nsubtransaction").ToString.Trim
                If lnCount = "" Then
                    lnserialno = 0
                Else
                    lnserialno = Val(loDatatable.Rows(0)("nsubtransaction"))
                End If
                mnSubtransaction = Str(lnserialno + 1)

            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub


    ''' <summary>
    ''' In "I" and "U" modes, once the Add cell of the focused row equals 1, the column focus jumps
    ''' to Remarks so the user can type a remark next. The check uses the focused row, not the row
    ''' in the event arguments.
    ''' </summary>
    Private Sub grvwcourierDetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwcourierDetails.CellValueChanged
        Try
            Dim lnrow As Integer
            lnrow = grvwcourierDetails.FocusedRowHandle
            If mcUact = "I" Or mcUact = "U" Then
                If grvwcourierDetails.GetRowCellValue(lnrow, "Add") = 1 Then
                    Me.grvwcourierDetails.FocusedColumn = Me.grvwcourierDetails.Columns("Remarks")
                End If
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

    ''' <summary>
    ''' Tab moves focus to the selected-items grid. Outside "I" and "U" modes, any other key loads
    ''' the focused entry: its items go into the selected grid, and its details are shown with
    ''' subtransaction "0". A negative row handle or a blank TranNo ends the handler without loading
    ''' anything.
    ''' </summary>
    Private Sub grvwcourierDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwcourierDetails.KeyDown
        Dim lnFocusedRowHandle As Integer

        Try
            If e.KeyCode = Keys.Tab Then
                grvwSelectedCourier.Focus()
            Else

                If mcUact <> "I" And mcUact <> "U" Then
                    lnFocusedRowHandle = grvwcourierDetails.FocusedRowHandle
                    If lnFocusedRowHandle < 0 Then
                        Exit Sub
                    End If
                    If grvwcourierDetails.GetRowCellValue(lnFocusedRowHandle, "TranNo").ToString.Trim <> "" Then
                        fillSelectedGrid(grvwcourierDetails.GetRowCellValue(lnFocusedRowHandle, "TranNo"))
                        DisplayRecords(grvwcourierDetails.GetRowCellValue(lnFocusedRowHandle, "TranNo"), "0")
                    Else
                        Exit Sub
                    End If
                End If
            End If


        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Mouse counterpart of the key handler: outside "I" and "U" modes, it loads the clicked
    ''' entry's items and details and then selects the row focused in grvwDate. A blank TranNo
    ''' leaves without touching grvwDate.
    ''' </summary>
    Private Sub grvwcourierDetails_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grvwcourierDetails.RowCellClick
        Dim lnrow As Integer
        Dim lnFocusedRowHandle As Integer

        Try
            If mcUact <> "I" And mcUact <> "U" Then
                lnFocusedRowHandle = Me.grvwcourierDetails.FocusedRowHandle
                If grvwcourierDetails.GetRowCellValue(lnFocusedRowHandle, "TranNo").ToString.Trim <> "" Then
                    fillSelectedGrid(grvwcourierDetails.GetRowCellValue(lnFocusedRowHandle, "TranNo"))
                    DisplayRecords(grvwcourierDetails.GetRowCellValue(lnFocusedRowHandle, "TranNo"), "0")
                Else
                    Exit Sub
                End If

                lnrow = Me.grvwDate.FocusedRowHandle
                Me.grvwDate.SelectRow(lnrow)
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Tab returns focus to the list grid. Other keys show the focused item by both TranNo and
    ''' SubtranNo. This handler has no Try block, so an exception from DisplayRecords is not routed
    ''' to CatchOperations.
    ''' </summary>
    Private Sub grvwSelectedCourier_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwSelectedCourier.KeyDown
        Dim lnFocusedRowHandle As Integer
        If e.KeyCode = Keys.Tab Then
            grvwcourierDetails.Focus()
        Else
            lnFocusedRowHandle = grvwSelectedCourier.FocusedRowHandle
            If lnFocusedRowHandle < 0 Then
                Exit Sub
            End If
            If grvwSelectedCourier.GetRowCellValue(lnFocusedRowHandle, "TranNo").ToString.Trim <> "" Then
                DisplayRecords(grvwSelectedCourier.GetRowCellValue(lnFocusedRowHandle, "TranNo"), grvwSelectedCourier.GetRowCellValue(lnFocusedRowHandle, "SubtranNo"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the clicked item's details and then copies dtRecgivDate into mnudate. Because the date
    ''' is read after DisplayRecords, the copy reflects whatever that call leaves in the date
    ''' editor.
    ''' </summary>
    Private Sub grvwSelectedCourier_RowCellClick(sender As Object, e As RowCellClickEventArgs) Handles grvwSelectedCourier.RowCellClick
        Dim lnrow As Integer
        Dim lcdate As String
        lnrow = Me.grvwSelectedCourier.FocusedRowHandle
        If grvwSelectedCourier.GetRowCellValue(lnrow, "TranNo").ToString.Trim <> "" Then
            DisplayRecords(grvwSelectedCourier.GetRowCellValue(lnrow, "TranNo"), grvwSelectedCourier.GetRowCellValue(lnrow, "SubtranNo"))

            lcdate = dtRecgivDate.DateTime
            Me.mnudate.Text = lcdate
        End If
    End Sub

    Private Sub ctxtBranch_GotFocus(sender As Object, e As EventArgs) Handles ctxtBranch.GotFocus
        Me.stbarHelp.Text = "Press F2 for Help"
    End Sub

    ''' <summary>
    ''' Allows only ASCII letters, digits, backspace (8), Enter (13), space, period and hyphen in
    ''' the branch code. Any other character is marked handled, so it never reaches the text box.
    ''' </summary>
    Private Sub ctxtBranch_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles ctxtBranch.KeyPress
        Dim lnAscii As Integer
        lnAscii = Asc(e.KeyChar)
        Select Case lnAscii
            Case 65 To 90, 97 To 122, 48 To 57, 8, 13, 32, 46, 45
            Case Else
                lnAscii = 0
        End Select
        If lnAscii = 0 Then
            e.Handled = True
        Else
            e.Handled = False
        End If

    End Sub

    ''' <summary>
    ''' One handler serves eight entry controls and does nothing when mcUact is empty. F2 from any
    ''' of them opens the common search with pHelpon set to "AllBranch" and clears pHelpon after the
    ''' dialog closes. A non-empty result is split on "¥" into a code and a name, which always fill
    ''' the branch fields whichever control raised the key. F1 opens a help topic chosen by the
    ''' sender's control name.
    ''' </summary>
    Private Sub ctxtBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles _
         ctxtBranch.KeyDown, _
         dtRecgivDate.KeyDown, _
         ctxtDocType.KeyDown, _
         ctxtOperator.KeyDown, _
         ntxtQuantity.KeyDown, _
         lecourieredit.KeyDown, _
         cmbIOFlag.KeyDown, _
         ctxtrefcode.KeyDown


        Dim loWork As frmCommonSearch
        Dim lcStr() As String
        Dim lcCtrl As Object

        If mcUact = "" Then
            Exit Sub
        End If

        Try
            If e.KeyCode = Keys.F2 Then
                pHelpon = "AllBranch"

                loWork = New frmCommonSearch
                loWork.ShowDialog(Me)

                pHelpon = ""

                If loWork.pcSearchRetString <> "" Then
                    lcStr = Split(loWork.pcSearchRetString, "¥")
                    ctxtBranch.Text = lcStr(0).ToString
                    lblBranchName.Text = lcStr(1).ToString
                End If
            ElseIf e.KeyCode = Keys.F1 Then

                lcCtrl = sender.name

                Select Case lcCtrl

                    Case "ctxtBranch"

                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1429")
                    Case "lblBranchName"

                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1430")
                    Case "lecourieredit"

                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1431")
                    Case "cmbIOFlag"

                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1432")
                    Case "ctxtrefcode"

                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1433")
                    Case "ntxtQuantity"

                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1434")
                    Case "dtRecgivDate"

                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1435")
                    Case "ctxtOperator"

                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1436")
                    Case "ctxtDocType"

                        Help.ShowHelp(Me, Application.StartupPath & "\ZENSATRO.chm", HelpNavigator.TopicId, "1437")
                End Select
            End If

        Catch ex As Exception
            CatchOperations(ex, Me)
        Finally
            ' loWork is created only on the F2 path, so on F1 it is still Nothing and is not
            ' disposed.
            If loWork IsNot Nothing Then loWork.Dispose()
        End Try
    End Sub


    Private Sub ctxtBranch_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtBranch.Validating


        validateBranch()

    End Sub
    ''' <summary>
    ''' Runs only in "I" and "U" modes. A blank branch shows a message and keeps focus on the field.
    ''' Otherwise setbranchname fills loRs1, loRs2 and loRs3, and the name is taken from the first
    ''' of them with a row, in that order. A match enables and focuses the courier editor; no match
    ''' clears the code and refocuses. The Validating event is never cancelled, so keeping the user
    ''' in the field relies on these Focus calls.
    ''' </summary>
    Private Sub validateBranch()

        If mcUact = "I" Or mcUact = "U" Then

            If ctxtBranch.Text = "" Then
                XtraMessageBox.Show("Branch can not be left blank", "Form Tracker", MessageBoxButtons.OK)
                ctxtBranch.Focus()
            Else

                Call setbranchname()

                If loRs1.Rows.Count > 0 Or loRs2.Rows.Count > 0 Or loRs3.Rows.Count > 0 Then
                    If loRs1.Rows.Count > 0 Then
                        lblBranchName.Text = loRs1.Rows(0)("cbranchname").ToString.Trim
                    ElseIf loRs2.Rows.Count > 0 Then
                        lblBranchName.Text = loRs2.Rows(0)("cbranchname").ToString.Trim
                    ElseIf loRs3.Rows.Count > 0 Then
                        lblBranchName.Text = loRs3.Rows(0)("cbranchname").ToString.Trim
                    End If
                    lecourieredit.Enabled = True
                    lecourieredit.Focus()
                Else
                    XtraMessageBox.Show("Branch Code Is Not Valid", "ZENSATRO", MessageBoxButtons.OK)
                    ctxtBranch.Text = ""
                    ctxtBranch.Focus()
                End If

            End If

        Else

        End If

    End Sub
    ''' <summary>
    ''' Looks up the typed branch code in three separate branch master tables reached over database
    ''' links and stores each result in a form-level table for validateBranch. Single quotes in the
    ''' code are doubled before being placed in each query. The second query aliases its name column
    ''' as cbranchname so all three results can be read by the same column name.
    ''' </summary>
    Private Sub setbranchname()
        Dim lcstring As String
        Dim lccondition As String
        Dim lcErrorMsg As String

        Dim loDatatable As New DataTable

        lccondition = ""
        lcErrorMsg = ""
        lcstring = ""
        lcstring = ""

        lcstring = lcstring + "Select DPCDSL.tblbranchmaster.cbranchcode as cbranchcode, "
        lcstring = lcstring + "DPCDSL.tblbranchmaster.cbranchname as cbranchname "
        lcstring = lcstring + "FROM DPCDSL.tblbranchmaster@CMCDSLLINK "
        lcstring = lcstring + "Where DPCDSL.tblbranchmaster.cbranchcode= '" & Replace(ctxtBranch.Text.ToString.Trim, "'", "''") & "'"

        loRs1 = LD_DataTable(lcstring, gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)

        lcstring = ""

        lcstring = lcstring + "Select LDBO.branchho.branchcode as branchcode, "
        lcstring = lcstring + "LDBO.branchho.branchname as cbranchname "
        lcstring = lcstring + "FROM LDBO.branchho@CMLDLINK "
        lcstring = lcstring + "Where LDBO.branchho.branchcode= '" & Replace(ctxtBranch.Text.ToString.Trim, "'", "''") & "'"

        loRs2 = LD_DataTable(lcstring, gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)

        lcstring = ""

        lcstring = lcstring + "Select DPNSDL.tblbranchmaster.cbranchcode as cbranchcode, "
        lcstring = lcstring + "DPNSDL.tblbranchmaster.cbranchname as cbranchname "
        lcstring = lcstring + "FROM DPNSDL.tblbranchmaster@CMNSDLLINK "
        lcstring = lcstring + "Where DPNSDL.tblbranchmaster.cbranchcode= '" & Replace(ctxtBranch.Text.ToString.Trim, "'", "''") & "'"

        loRs3 = LD_DataTable(lcstring, gcUserId, gcUserPass, gcDataString(0), lcErrorMsg)


    End Sub

    ''' <summary>
    ''' In "I" and "U" modes, a date later than the current moment, time included, is rejected with
    ''' a message and refocused. In "I" mode, a valid date makes the list grid editable, loads the
    ''' client grid and moves focus there.
    ''' </summary>
    Private Sub dtRecgivDate_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles dtRecgivDate.Validating
        Dim lnrow As Integer
        If mcUact = "I" Or mcUact = "U" Then

            If dtRecgivDate.DateTime > Now Then
                XtraMessageBox.Show("Please Enter valid date", "Form Tracker", MessageBoxButtons.OK)
                dtRecgivDate.Focus()
            Else
                If mcUact = "I" Then
                    grvwcourierDetails.OptionsBehavior.Editable = True
                    loadclientgrid()
                    grvwcourierDetails.Focus()

                End If
            End If

            ' In "U" mode with a valid date, every selected row that already has a DisptDt gets
            ' the new date as two-digit day, two-digit month and four-digit year, slash-separated.
            ' Rows with a blank DisptDt are left unchanged.
            If mcUact = "U" And dtRecgivDate.DateTime <= Now Then
                For lnrow = 0 To grvwSelectedCourier.RowCount - 1
                    If grvwSelectedCourier.GetRowCellValue(lnrow, "DisptDt").ToString <> "" Then
                        grvwSelectedCourier.SetRowCellValue(lnrow, "DisptDt", dtRecgivDate.DateTime.ToString("dd/MM/yyyy"))
                    End If
                Next
            End If

        End If

    End Sub


End Class
