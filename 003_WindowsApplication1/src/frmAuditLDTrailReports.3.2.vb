' Runs an audit-trail report form: date and filter inputs are checked and kept consistent, and an
' account code is looked up to fill in its client name. The grid data in moGridSet is exported to
' Excel. The Exit and Excel buttons raise the frmExit and frmExcel events, and the handlers for
' those events do the work. The export writes a CSV, opens it in a new Excel instance and formats
' the headings. It then adds a Workbook_Open macro from GetExcelCode, saves and reopens the file
' as .xls, and strips the macro before the final save. Option Compare Text makes string
' comparisons case-insensitive, so pSendfrankingCalled = "Y" also matches "y".
Option Compare Text

Imports Microsoft.Office.Interop

Partial Public Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Global Variables"

#End Region

#Region "Events"

#End Region

#Region "LDClBrok Form Exit Event"
    ''' <summary>
    ''' Only a Yes answer closes the form; before closing, it re-enables the main menu items and
    ''' records the Exit action against the audit-trail menu entry. A No answer leaves everything as
    ''' it was.
    ''' </summary>
    Private Sub frmAuditLDReports_frmExit() Handles Me.frmExit

        If DevExpress.XtraEditors.XtraMessageBox.Show("Do You Want To Exit", "ZENSATRO - " & Me.Text, MessageBoxButtons.YesNo) = System.Windows.Forms.DialogResult.Yes Then
            mbFormClose = True
            frmMenu.mnucompparameter.Enabled = True
            frmMenu.mnCompany.Enabled = True
            frmMenu.mnumandatory.Enabled = True
            frmMenu.mnuResetDisplay.Enabled = True
            frmMenu.mnuldclbrokaudittrailrpt.Enabled = True
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Exit, frmMenu.mnuldclbrokaudittrailrpt)
            Me.Close()
        End If
    End Sub
#End Region

#Region "Validating"
    ''' <summary>
    ''' Setting e.Cancel keeps focus in the date editor until it holds non-blank text; only
    ''' blankness is checked here, not whether the text is a valid date.
    ''' </summary>
    Private Sub dtxtDatefrom_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtxtDatefrom.Validating
        e.Cancel = False
        If dtxtDatefrom.Text.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("From Date cannot be Left Empty", "From Date Problem", MessageBoxButtons.OK)
            e.Cancel = True
        End If
    End Sub
    Private Sub dtxtDateTo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles dtxtDateTo.Validating
        e.Cancel = False
        If dtxtDateTo.Text.Trim = "" Then
            DevExpress.XtraEditors.XtraMessageBox.Show("To Date cannot be Left Empty", "To Date Problem", MessageBoxButtons.OK)
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "Exit button click event"

    ''' <summary>
    ''' Raising frmExit rather than closing directly sends the button and any other raiser through
    ''' the same confirmation handler.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        Try
            RaiseEvent frmExit()
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "cmdRefresh_Click"

    ''' <summary>
    ''' The Refresh action is registered before the fill, so it is logged even if
    ''' FillLDClBrokDetails throws.
    ''' </summary>
    Private Sub cmdRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefresh.Click
        Try
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Refresh, frmMenu.mnuldclbrokaudittrailrpt)
            FillLDClBrokDetails()
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "nchkIgnoreBoth_CheckedChanged"

    ''' <summary>
    ''' When checked, both filter checkboxes and all three filter text boxes are locked. When
    ''' unchecked, the checkboxes are re-enabled and the text boxes follow the same rule as
    ''' nchkAccount_CheckStateChanged: if Account is checked, only the code box is editable;
    ''' otherwise, only the operator box is.
    ''' </summary>
    Private Sub nchkIgnoreBoth_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkIgnoreBoth.CheckStateChanged
        Try
            If nchkIgnoreBoth.CheckState = CheckState.Checked Then
                ctxtAccountCode.Enabled = False
                ctxtAccountname.Enabled = False
                ctxtOperatorname.Enabled = False
                nchkAccount.Enabled = False
                nchkOperator.Enabled = False

            Else
                nchkAccount.Enabled = True
                nchkOperator.Enabled = True
                If nchkAccount.CheckState = CheckState.Checked Then
                    nchkOperator.CheckState = CheckState.Unchecked
                    ctxtAccountCode.Enabled = True
                    ctxtOperatorname.Enabled = False
                Else
                    ctxtOperatorname.Enabled = True
                    ctxtAccountCode.Enabled = False

                End If

            End If

        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "Frm Resize"

    ''' <summary>
    ''' The grid tracks the form size with fixed margins; for example, an 800 by 600 form gives a
    ''' 782 by 455 grid.
    ''' </summary>
    Private Sub frmAuditLDReports_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Try
            grAuditBankDetails.Width = Me.Width - 18
            grAuditBankDetails.Height = Me.Height - 145
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "ncchkAccount_CheckedChanged"

    ''' <summary>
    ''' The two checkboxes are mutually exclusive. Unchecking nchkOperator here fires its own
    ''' handler, whose unchecked branch also enables the account code and disables the operator
    ''' name, so both handlers leave the same state.
    ''' </summary>
    Private Sub nchkAccount_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkAccount.CheckStateChanged
        Try
            If nchkAccount.CheckState = CheckState.Checked Then
                nchkOperator.CheckState = CheckState.Unchecked
                ctxtAccountCode.Enabled = True
                ctxtOperatorname.Enabled = False
            Else
                ctxtOperatorname.Enabled = True
                ctxtAccountCode.Enabled = False
            End If

        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

#End Region
#Region "ncchkOperator_CheckedChanged"

    ''' <summary>
    ''' Unchecking nchkAccount here fires nchkAccount_CheckStateChanged. Its unchecked branch
    ''' enables the operator name and disables the account code, which agrees with this branch.
    ''' </summary>
    Private Sub nchkOperator_CheckStateChanged(sender As Object, e As EventArgs) Handles nchkOperator.CheckStateChanged
        Try
            If nchkOperator.CheckState = CheckState.Checked Then
                nchkAccount.CheckState = CheckState.Unchecked
                ctxtOperatorname.Enabled = True
                ctxtAccountCode.Enabled = False
            Else
                ctxtOperatorname.Enabled = False
                ctxtAccountCode.Enabled = True
            End If
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "ctxtAccountCode_LostFocus"

    Private Sub ctxtAccountCode_LostFocus(sender As Object, e As EventArgs) Handles ctxtAccountCode.LostFocus
        Try
            ' Single quotes are doubled so the code stays inside the SQL literal; for example,
            ' O'Neil is sent as 'O''Neil'.
            Dim lcQuery As String = " Select tblClmast.cClientName as cClientName " & _
                                    " From tblClmast tblClmast" & _
                                    " Where tblClmast.cClientcode = '" & ctxtAccountCode.Text.Trim.Replace("'", "''") & "' "
            Dim loDataTable As DataTable
            loDataTable = generalmodule.GetDataTable(lcQuery)
            ' With no result or no matching row, the name box keeps whatever it held before.
            If loDataTable Is Nothing Then
                Exit Sub
            Else
                If loDataTable.Rows.Count = 0 Then
                    Exit Sub
                End If
            End If
            ' Only the first matching row is used.
            ctxtAccountname.Text = Trim(loDataTable.AsEnumerable()(0)("cClientName").ToString())

        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub

#End Region

#Region "Excel button click event"

    Private Sub frmAuditTrailLDReports_frmExcel() Handles Me.frmExcel

        ' An empty grid stops the export before the wait form is shown.
        If moGridSet.Rows.Count <= 0 Then
            DevExpress.XtraEditors.XtraMessageBox.Show("No Details Exist", "ZENSATRO: LD Client Brokerage Audit Report")
            Exit Sub
        End If
        WaitForm.Instance("Exporting...", Me) = True
        Try
            SetCompanydetails()

            Dim lcOutputArchiveFile, lcHeader As String
            lcOutputArchiveFile = ""
            ' The timestamp to the second names both the CSV and the .xls, so two exports in the
            ' same second share a file name; the .xls is deleted before saving for that reason.
            lcOutputArchiveFile = Now().ToString("ddMMyyyyHHmmss")

            Dim lnCount, lnCounter As Integer
            Dim lsw As System.IO.StreamWriter
            Dim lcOutputString As String
            Dim loRange As Microsoft.Office.Interop.Excel.Range
            Dim lnColHDR As Integer

            lsw = New System.IO.StreamWriter(gcLocalOutPutFolder & "\" & lcOutputArchiveFile & ".csv", False, System.Text.Encoding.Default)
            lnColHDR = 0

            ' The CSV layout is a blank line, the caption line, a blank line, then the data rows.
            ' Excel reads these as row 1 blank, row 2 captions, row 3 blank and row 4 onward data.
            lsw.WriteLine("")
            lcHeader = ""
            For lnCount = 0 To moGridSet.Columns.Count - 1
                ' Comparing with Nothing here tests for an empty string, so the first caption
                ' starts the list without a leading comma.
                If lcHeader.Trim <> Nothing Then
                    lcHeader = lcHeader & "," & moGridSet.Columns(lnCount).Caption
                Else
                    lcHeader = moGridSet.Columns(lnCount).Caption
                End If
            Next
            lsw.WriteLine(lcHeader)
            lsw.WriteLine("")
            lcHeader = ""
            For lnCount = 0 To moGridSet.Rows.Count - 1
                lcOutputString = ""
                ' When pSendfrankingCalled is "Y", only columns 0 to 3 (four values) are written
                ' per row; otherwise, every column is written.
                lnColHDR = IIf(pSendfrankingCalled = "Y", 3, moGridSet.Columns.Count - 1)
                For lnCounter = 0 To lnColHDR
                    ' Commas are removed from each value so it cannot split into extra cells. Each
                    ' value, including the last, is followed by a comma.
                    lcOutputString = lcOutputString & moGridSet.Rows(lnCount).Item(lnCounter).ToString.Trim.Replace(",", "") & ","
                Next
                lsw.WriteLine(lcOutputString)
            Next

            lsw.Close()

            Dim lxlApp As Excel.Application
            Dim lsheet As New Excel.Worksheet
            Dim lsheetProtect As New Excel.Worksheet
            Dim lss As String

            lss = ""
            ' Starts a separate Excel instance, so an instance the user already has open is not
            ' used.
            lxlApp = New Excel.Application
            lxlApp.Workbooks.OpenText(gcLocalOutPutFolder & "\" & lcOutputArchiveFile & ".csv", Type.Missing, Type.Missing, Type.Missing, Excel.XlTextQualifier.xlTextQualifierDoubleQuote, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing)
            ' Inserting two whole rows at the top shifts the CSV down by two. The captions then
            ' sit in row 4, a blank in row 5, and data from row 6, which is the layout the
            ' formatting below assumes.
            loRange = lxlApp.Range(lxlApp.Cells(1, 1), lxlApp.Cells(2, moGridSet.Columns.Count - 1)).EntireRow

            loRange.Insert(Excel.XlInsertShiftDirection.xlShiftDown, False)

            ' The merge width uses the grid view's column count, not moGridSet's.
            lnCount = grvwAuditBankDetails.Columns.Count

            lxlApp.Range(lxlApp.Cells(1, 1), lxlApp.Cells(1, lnCount)).Merge(True)
            lxlApp.Range(lxlApp.Cells(1, 1), lxlApp.Cells(1, lnCount)).EntireRow.RowHeight = 15

            lxlApp.Cells(1, 1) = gcCompanyName
            lxlApp.Cells(1, 1).Font.Name = "Goudy Old Style"
            lxlApp.Cells(1, 1).Font.Size = 12
            lxlApp.Cells(1, 1).Font.Bold = True

            lxlApp.Range(lxlApp.Cells(2, 1), lxlApp.Cells(2, lnCount)).Merge(True)
            lxlApp.Range(lxlApp.Cells(2, 1), lxlApp.Cells(2, lnCount)).EntireRow.RowHeight = 15

            Dim lcReportType As String = ""
            lcReportType = ccboReportType.Text.Trim
            ' Row 2 reads like "<type> AUDIT FROM <from>  TO <to>", with two spaces before TO.
            lxlApp.Cells(2, 1) = lcReportType & " AUDIT FROM " & dtxtDatefrom.Text.Trim & "  TO " & dtxtDateTo.Text.Trim

            lxlApp.Cells(2, 1).Font.Name = "Goudy Old Style"
            lxlApp.Cells(2, 1).Font.Size = 12
            lxlApp.Cells(2, 1).Font.Bold = True

            lxlApp.Range(lxlApp.Cells(4, 1), lxlApp.Cells(4, lnCount)).Interior.ColorIndex = 15
            lxlApp.Range(lxlApp.Cells(4, 1), lxlApp.Cells(4, lnCount)).EntireRow.RowHeight = 27

            lxlApp.Range(lxlApp.Cells(4, 1), lxlApp.Cells(4, lnCount)).Font.Bold = True
            lxlApp.Range(lxlApp.Cells(4, 1), lxlApp.Cells(4, lnCount)).WrapText = True
            lxlApp.Range(lxlApp.Cells(4, 1), lxlApp.Cells(4, lnCount)).VerticalAlignment = Excel.XlVAlign.xlVAlignCenter
            lxlApp.Range(lxlApp.Cells(4, 1), lxlApp.Cells(4, lnCount)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
            lxlApp.Range(lxlApp.Cells(1, 1), lxlApp.Cells(1, lnCount)).Interior.Pattern = 1

            lxlApp.Range(lxlApp.Cells(4, 1), lxlApp.Cells(4, lnCount)).Borders.LineStyle = Excel.XlLineStyle.xlContinuous

            lxlApp.Range(lxlApp.Cells(4, 1), lxlApp.Cells(4, lnCount)).Font.Name = "Book Antiqua"
            lxlApp.Range(lxlApp.Cells(4, 1), lxlApp.Cells(4, lnCount)).Font.Size = 8

            ' Column 2 is shaded from row 5 to row Rows.Count + 5; for example, 10 data rows shade
            ' rows 5 to 15, which covers the blank row 5 and data rows 6 to 15.
            lxlApp.Range(lxlApp.Cells(5, 2), lxlApp.Cells(moGridSet.Rows.Count + 5, 2)).Interior.ColorIndex = 8
            lxlApp.Range(lxlApp.Cells(5, 2), lxlApp.Cells(moGridSet.Rows.Count + 5, 2)).Interior.Pattern = 1

            ' Writing into VBProject needs Excel's trust setting for access to the VBA project
            ' object model. The macro text goes into the first VB component of the workbook.
            lxlApp.ActiveWorkbook.VBProject.VBComponents.Item(1).CodeModule.AddFromString(GetExcelCode)

            If System.IO.File.Exists(gcLocalOutPutFolder & "\" & lcOutputArchiveFile & ".Xls") Then
                System.IO.File.Delete(gcLocalOutPutFolder & "\" & lcOutputArchiveFile & ".Xls")
            End If

            ' Saving as xlWorkbookNormal produces an .xls that can hold the macro. Closing and
            ' reopening lets the Workbook_Open code run against the saved file.
            lxlApp.ActiveWorkbook.SaveAs(gcLocalOutPutFolder & "\" & lcOutputArchiveFile & ".Xls", Excel.XlFileFormat.xlWorkbookNormal, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Excel.XlSaveAsAccessMode.xlNoChange, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing)
            lxlApp.ActiveWorkbook.Close()
            lxlApp.Workbooks.Open(gcLocalOutPutFolder & "\" & lcOutputArchiveFile & ".xls", Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing)
            ' After the reopen, every line of the injected code is deleted, and the Save below
            ' stores the workbook without it.
            lxlApp.ActiveWorkbook.VBProject.VBComponents.Item(1).CodeModule.DeleteLines(1, lxlApp.ActiveWorkbook.VBProject.VBComponents.Item(1).CodeModule.CountOfLines)
            ' Selecting row 5 before FreezePanes keeps rows 1 to 4 (title, subtitle, blank row and
            ' captions) fixed while scrolling.
            lxlApp.Range(lxlApp.Cells(5, 1), lxlApp.Cells(5, moGridSet.Columns.Count + 1)).EntireRow.Select()

            lxlApp.ActiveWindow.FreezePanes = True
            lxlApp.ActiveWorkbook.Save()

            lxlApp.Visible = True
            WaitForm.Instance("Loading...", Nothing) = False
            ActionAudit.Instance.RegisterAction(ActionAudit.UserAction.Excel, frmMenu.mnuldclbrokaudittrailrpt)
            lxlApp.DisplayFullScreen = True
        Catch ex As Exception
            CatchOperations(ex, Me)
        End Try

    End Sub

#End Region

#Region "GetExcelCode"
    ''' <summary>
    ''' Builds VBA source for a Workbook_Open sub that sets the body font to non-bold Book Antiqua
    ''' 8. The row and column bounds are baked in as numbers when the text is built; for example, 10
    ''' rows and 6 columns give a loop of rows 5 To (15) over columns 1 to 6. If an exception is
    ''' caught, the function ends without a Return and yields Nothing.
    ''' </summary>
    Public Function GetExcelCode() As String
        Try
            Dim lcCode As String = ""
            lcCode &= "    Private Sub Workbook_Open()" & vbCrLf
            lcCode &= "            For lncount =  5 To (" & moGridSet.Rows.Count + 5 & ") " & vbCrLf
            lcCode &= "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & moGridSet.Columns.Count & " )).Font.Name = ""Book Antiqua"" " & vbCrLf
            lcCode &= "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & moGridSet.Columns.Count & " )).Font.Bold = False" & vbCrLf
            lcCode &= "                Sheets(1).Range(Sheets(1).Cells(lncount, 1), Sheets(1).Cells(lncount, " & moGridSet.Columns.Count & " )).Font.Size = 8" & vbCrLf
            lcCode &= "            Next" & vbCrLf
            lcCode &= "    End Sub" & vbCrLf
            Return lcCode
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Function

#End Region

#Region "cmdExcel_Click"
    ''' <summary>
    ''' Raising frmExcel routes the button through frmAuditTrailLDReports_frmExcel, which does the
    ''' export.
    ''' </summary>
    Private Sub cmdExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExcel.Click
        Try
            RaiseEvent frmExcel()
        Catch ex As Exception
            generalmodule.CatchOperations(ex, Me)
        End Try
    End Sub
#End Region

End Class
