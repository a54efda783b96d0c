' Fills or clears the address columns of the selected rows in two grids on loUsrLDDetails,
' grvwldnominee and grvwldnmguardian, when one of four check editors changes state. Each handler
' walks the grid's selected rows and stops as soon as a row lacks a mobile number or email id.
' Otherwise it copies seven values (three address lines, country, state, city, pincode) from
' editors on loUsrGenInfo into the row, or writes empty strings when the box is not checked. All
' four handlers read the same loUsrGenInfo editors, so the copied values depend only on what that
' control holds at the moment of the click. Errors are caught per handler and passed to
' WriteErrorLog.
Option Compare Text

Imports System.Data.OracleClient
Imports System.ServiceModel

Imports CCMService.Entity
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Math
Imports DevExpress.XtraEditors
Imports DevExpress.Spreadsheet
Imports DevExpress.XtraRichEdit
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraPdfViewer
Imports DevExpress.Office.Utils
Imports iTextSharp.xmp.XMPMetaFactory
Imports System.Drawing.Bitmap
Imports System.Drawing.Printing
Imports DevExpress.XtraEditors.ButtonPanel
Imports DevExpress.XtraPrinting
Imports Microsoft.Win32
Imports DevExpress.XtraGauges.Core.Base


Partial Public Class FrmClientMaster_New
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Handles repoleldsameascoradd for the nominee grid. Rows come from GetSelectedRows rather
    ''' than from the event arguments, so every selected row is changed; with no selection the loop
    ''' runs zero times and nothing changes.
    ''' </summary>
    Private Sub repoleldsameascoradd_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleldsameascoradd.CheckStateChanged
        Try

            Dim currentView As DevExpress.XtraGrid.Views.Grid.GridView = loUsrLDDetails.grvwldnominee
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = currentView.Columns("chkleldnmline1")
            For Each rowHandle As Integer In loUsrLDDetails.grvwldnominee.GetSelectedRows
                ' The mobile number is read from chkldnmmobleno and the email id from
                ' chkldnmemailid, and both must be present before any address is written to that
                ' row.
                Dim nline As Object = loUsrLDDetails.grvwldnominee.GetRowCellValue(rowHandle, "chkldnmmobleno")
                Dim nemailid As Object = loUsrLDDetails.grvwldnominee.GetRowCellValue(rowHandle, "chkldnmemailid")


                ' A DBNull, empty or whitespace-only cell counts as missing. Exit Sub leaves the
                ' whole handler, not just this row: with rows 0, 1 and 2 selected and row 1 blank
                ' in mobile, row 0 keeps its new values, the message appears once, and rows 1 and
                ' 2 are untouched. The check state itself is not set back.
                If IsDBNull(nline) OrElse String.IsNullOrWhiteSpace(nline.ToString()) Then
                    Dim res As DialogResult
                    res = XtraMessageBox.Show("Kindly Enter Mobile Number")
                    Exit Sub
                End If
                If IsDBNull(nemailid) OrElse String.IsNullOrWhiteSpace(nemailid.ToString()) Then
                    Dim res As DialogResult
                    res = XtraMessageBox.Show("Kindly Enter Email Id")
                    Exit Sub
                End If


                ' sender is read late-bound, so at run time it must expose a checkstate member.
                ' Only Checked copies; Unchecked and Indeterminate both fall to the clearing
                ' branch.
                If sender.checkstate = CheckState.Checked Then
                    ' Each value is the current Text of the loUsrGenInfo editor at the moment of
                    ' the click; later edits there do not reach the grid until the box is toggled
                    ' again.
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline1", loUsrGenInfo.ctxtGenpermline1.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline2", loUsrGenInfo.ctxtGenpermline2.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline3", loUsrGenInfo.ctxtGenpermline3.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmctry", loUsrGenInfo.ctxtGencorrecountry.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmstate", loUsrGenInfo.leGenpermstate.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmcity", loUsrGenInfo.ctxtGenpermcity.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmpincode", loUsrGenInfo.ctxtGenpermpin.Text)
                Else
                    ' Empty strings, not DBNull, are written, so an IsDBNull test on these address
                    ' columns would not see a cleared row as missing.
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline1", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmctry", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmstate", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline2", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline3", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmcity", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmpincode", String.Empty)
                End If
            Next
        Catch ex As Exception
            ' Only the stack trace is passed on, without the exception message; the user gets no
            ' notice, and rows handled before the failure keep their changes.
            WriteErrorLog(ex.StackTrace, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles repoleldsameasperadd on the same nominee grid, with the same checks and the same
    ''' loUsrGenInfo sources as the handler above, so ticking either editor yields identical row
    ''' contents.
    ''' </summary>
    Private Sub repoleldsameasperadd_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleldsameasperadd.CheckStateChanged
        Try

            Dim currentView As DevExpress.XtraGrid.Views.Grid.GridView = loUsrLDDetails.grvwldnominee
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = currentView.Columns("chkleldnmline1")
            For Each rowHandle As Integer In loUsrLDDetails.grvwldnominee.GetSelectedRows
                Dim nline As Object = loUsrLDDetails.grvwldnominee.GetRowCellValue(rowHandle, "chkldnmmobleno")
                Dim nemailid As Object = loUsrLDDetails.grvwldnominee.GetRowCellValue(rowHandle, "chkldnmemailid")


                If IsDBNull(nline) OrElse String.IsNullOrWhiteSpace(nline.ToString()) Then
                    Dim res As DialogResult
                    res = XtraMessageBox.Show("Kindly Enter Mobile Number")
                    Exit Sub
                End If
                If IsDBNull(nemailid) OrElse String.IsNullOrWhiteSpace(nemailid.ToString()) Then
                    Dim res As DialogResult
                    res = XtraMessageBox.Show("Kindly Enter Email Id")
                    Exit Sub
                End If


                ' As above, any state other than Checked clears the seven columns; the clearing
                ' order differs but has no effect because each column is set on its own.
                If sender.checkstate = CheckState.Checked Then
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline1", loUsrGenInfo.ctxtGenpermline1.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline2", loUsrGenInfo.ctxtGenpermline2.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline3", loUsrGenInfo.ctxtGenpermline3.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmctry", loUsrGenInfo.ctxtGencorrecountry.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmstate", loUsrGenInfo.leGenpermstate.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmcity", loUsrGenInfo.ctxtGenpermcity.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmpincode", loUsrGenInfo.ctxtGenpermpin.Text)
                Else
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline1", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline2", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline3", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmcity", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmpincode", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmctry", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmstate", String.Empty)


                End If
            Next
        Catch ex As Exception
            ' Same logging as the other handlers: stack trace only, no message to the user.
            WriteErrorLog(ex.StackTrace, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' Handles repoleldguarsameascoradd for grvwldnmguardian. The mobile number comes from
    ''' chkldgmmobleno, while the email id and all seven address columns are addressed by the same
    ''' field names the nominee grid uses.
    ''' </summary>
    Private Sub repoleldguarsameascoradd_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleldguarsameascoradd.CheckStateChanged

        Try

            Dim currentView As DevExpress.XtraGrid.Views.Grid.GridView = loUsrLDDetails.grvwldnmguardian
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = currentView.Columns("chkleldnmline1")
            For Each rowHandle As Integer In loUsrLDDetails.grvwldnmguardian.GetSelectedRows
                Dim nline As Object = loUsrLDDetails.grvwldnmguardian.GetRowCellValue(rowHandle, "chkldgmmobleno")
                Dim nemailid As Object = loUsrLDDetails.grvwldnmguardian.GetRowCellValue(rowHandle, "chkldnmemailid")


                If IsDBNull(nline) OrElse String.IsNullOrWhiteSpace(nline.ToString()) Then
                    Dim res As DialogResult
                    res = XtraMessageBox.Show("Kindly Enter Mobile Number")
                    Exit Sub
                End If
                If IsDBNull(nemailid) OrElse String.IsNullOrWhiteSpace(nemailid.ToString()) Then
                    Dim res As DialogResult
                    res = XtraMessageBox.Show("Kindly Enter Email Id")
                    Exit Sub
                End If

                ' A guardian row that passed both checks has all seven address columns set or
                ' cleared together, so once the handler finishes without error, no row holds a mix
                ' of copied and old address values.
                If sender.checkstate = CheckState.Checked Then
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline1", loUsrGenInfo.ctxtGenpermline1.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline2", loUsrGenInfo.ctxtGenpermline2.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline3", loUsrGenInfo.ctxtGenpermline3.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmctry", loUsrGenInfo.ctxtGencorrecountry.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmstate", loUsrGenInfo.leGenpermstate.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmcity", loUsrGenInfo.ctxtGenpermcity.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmpincode", loUsrGenInfo.ctxtGenpermpin.Text)
                Else
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline1", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline2", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline3", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmcity", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmpincode", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmctry", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmstate", String.Empty)
                End If
            Next
        Catch ex As Exception
            ' Stack trace only; rows already updated before an exception stay updated.
            WriteErrorLog(ex.StackTrace, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Handles repoleldguarsameasperadd on the guardian grid; its behaviour matches the handler
    ''' above, including copying the same loUsrGenInfo editors.
    ''' </summary>
    Private Sub repoleldguarsameasperadd_CheckStateChanged(sender As Object, e As EventArgs) Handles repoleldguarsameasperadd.CheckStateChanged

        Try

            Dim currentView As DevExpress.XtraGrid.Views.Grid.GridView = loUsrLDDetails.grvwldnmguardian
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = currentView.Columns("chkleldnmline1")
            For Each rowHandle As Integer In loUsrLDDetails.grvwldnmguardian.GetSelectedRows
                Dim nline As Object = loUsrLDDetails.grvwldnmguardian.GetRowCellValue(rowHandle, "chkldgmmobleno")
                Dim nemailid As Object = loUsrLDDetails.grvwldnmguardian.GetRowCellValue(rowHandle, "chkldnmemailid")


                ' The mobile-number message is shown without storing its result; the outcome is
                ' the same, and the handler ends at the first selected row that is missing data.
                If IsDBNull(nline) OrElse String.IsNullOrWhiteSpace(nline.ToString()) Then
                    XtraMessageBox.Show("Kindly Enter Mobile Number")
                    Exit Sub
                End If
                If IsDBNull(nemailid) OrElse String.IsNullOrWhiteSpace(nemailid.ToString()) Then
                    Dim res As DialogResult
                    res = XtraMessageBox.Show("Kindly Enter Email Id")
                    Exit Sub
                End If

                ' Checked copies the loUsrGenInfo values; any other state writes empty strings to
                ' the same seven columns.
                If sender.checkstate = CheckState.Checked Then
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline1", loUsrGenInfo.ctxtGenpermline1.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline2", loUsrGenInfo.ctxtGenpermline2.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline3", loUsrGenInfo.ctxtGenpermline3.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmctry", loUsrGenInfo.ctxtGencorrecountry.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmstate", loUsrGenInfo.leGenpermstate.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmcity", loUsrGenInfo.ctxtGenpermcity.Text)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmpincode", loUsrGenInfo.ctxtGenpermpin.Text)
                Else
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline1", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline2", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmline3", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmcity", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmctry", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmstate", String.Empty)
                    currentView.SetRowCellValue(rowHandle, "chkleldnmpincode", String.Empty)


                End If
            Next
        Catch ex As Exception
            ' Logged like the other three handlers, leaving earlier rows in the selection as
            ' already written.
            WriteErrorLog(ex.StackTrace, Nothing)
        End Try
    End Sub
End Class
