' Validates and fills the rows of a details grid, with string comparisons made case-insensitive by
' Option Compare Text, so tags, "yes" and status letters match in any case. Each handler returns
' at once while mnplinkdbname is empty. The sub-code editors run ValidateEntry with a code picked
' from their Tag and hold focus when it fails. Grid edits set strStatus from chkprop, and when
' layout flag 16 is "yes" and strcompvat turns "U", checkvatrule queries the database and may
' append one row before the edited row's strvatstatus is set. Leaving a column runs validategrid
' on it for the focused row.
Option Compare Text

Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.ComponentModel
Imports System.DirectoryServices
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO
Imports System.IO.Compression
Imports System.Drawing.Color
Imports CCMService.Common
Imports DevExpress.XtraReports.UI
Imports DevExpress.Utils
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports WindowsApplication1.CommonClient
Imports System.Linq
Imports System.Net.Http
Imports System.Text.Json
Imports DevExpress.CodeParser
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Entity
Imports WindowsApplication1.clsCCMService
Imports System.Data.OleDb
Imports WindowsApplication1.ClsForAttachment
Imports WindowsApplication1.ClsbtAccountling
Imports Renci.SshNet
Imports WindowsApplication1.CommonClientFunctionality
Imports DevExpress.XtraRichEdit.Import.OpenXml
Imports System.Data.Common
Imports System.Text.RegularExpressions.Regex
Imports System.Reflection.Emit.OpCodes
Imports System.Security
Imports System.Linq.Expressions
Imports WindowsApplication1.ClsbtAttDetails
Imports DevExpress.Utils.Svg
Imports DevExpress.Data.Helpers
Imports DevExpress.Utils.Filtering
Imports DevExpress.XtraEditors.Controls

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Used by checkvatrule for a single-value lookup, so it must be assigned before that method
    ''' runs.
    ''' </summary>
    Private objclsval As clsValidate

    ''' <summary>
    ''' One handler serves four editors, and the editor's Tag, not its name, picks the code list
    ''' that ValidateEntry checks against.
    ''' </summary>
    Private Sub txtldsubcode4_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldsubcode3.Validating, ctxtsubcode2.Validating, ctxtsubcode1.Validating, ctxtldsubcode4.Validating
        Try
            Dim larsubcode As String = String.Empty
            If mnplinkdbname = "" Then Exit Sub
            ' A blank entry skips validation, so the field can be left empty.
            If sender.EditValue.Trim = "" Then Exit Sub

            ' A Tag that matches none of these branches leaves larsubcode as initialised, and
            ' ValidateEntry is still called with it.
            If sender.Tag = "txtldsubcode2" Then
                larsubcode = "001"
            ElseIf sender.Tag = "txtldsubcode3" Then
                larsubcode = "002"
            ElseIf sender.Tag = "txtldsubcode4" Then
                larsubcode = "003"

            ElseIf sender.Tag = "txtsubcode1" Then
                larsubcode = "1447001"

            End If

            ' Setting e.Cancel keeps focus in the editor until a valid code is entered.
            If ValidateEntry("scodes", sender.EditValue, larsubcode, "", "") = False Then
                e.Cancel = True
            End If
        Catch ex As Exception
            ' Errors go to the shared handler rather than escaping the event.
            UncaughtExceptionHandler(ex, Nothing)
        End Try
    End Sub

    Private Sub grVwdpdetails_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwdpdetails.CellValueChanged
        Try
            If mnplinkdbname = "" Then
                Exit Sub
            End If
            If grVwdpdetails.DataSource Is Nothing Then Exit Sub
            If grVwdpdetails.RowCount < 0 Then Exit Sub
            ' While boolstockdeldp is False, a chkprop value of 1 marks the row "P" and any other
            ' value marks it "U".
            If Not boolstockdeldp Then
                If e.Column.FieldName = "chkprop" Then
                    If e.Value = 1 Then
                        grVwdpdetails.SetRowCellValue(e.RowHandle, "strStatus", "P")
                    Else
                        grVwdpdetails.SetRowCellValue(e.RowHandle, "strStatus", "U")
                    End If
                End If
            End If
            ' Only layout flag 16 enables the rule that adds a row when strcompvat is set to "U".
            If lddetaillayout(16) = "yes" Then
                If (e.Column.FieldName = "strcompvat") Then
                    If (grVwdpdetails.GetRowCellValue(e.RowHandle, "strcompvat") = "U") Then
                        Dim lint_rowcount As Integer = 0
                        ' Counts the rows whose strbatchnumber is not blank after trimming.
                        For i As Integer = 0 To grVwdpdetails.RowCount - 1 Step 1
                            If grVwdpdetails.GetRowCellValue(i, "strbatchnumber").ToString.Trim = "" Then
                            Else
                                lint_rowcount = lint_rowcount + 1
                            End If
                        Next
                        Call checkvatrule(lint_rowcount)
                        ' This edits a different column, so the event it raises does not reach
                        ' this branch again.
                        grVwdpdetails.SetRowCellValue(e.RowHandle, "strvatstatus", "U")
                    End If
                End If
            End If
        Catch ex As Exception
            UncaughtExceptionHandler(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the first matching record for the selected firm and appends it to the grid unless a
    ''' row with the same item code and batch number is already there.
    ''' </summary>
    Private Sub checkvatrule(ByVal pintcount As Integer)
        Dim strsql As String = String.Empty
        Dim strspcode As String = String.Empty
        Dim strfirmcode As String = String.Empty
        Dim strbranchcode As String = String.Empty
        Dim lint_count As Integer
        Dim lintdncn As Integer = 0
        Dim dt As New DataTable
        Dim isDataPresent As Boolean = False

        strsql = String.Empty
        ' Takes the first three characters of the company's VAT code, with nvl giving '001' when
        ' it is null, and doubles quotes so the value stays inside its SQL literal.
        strsql = "Select nvl(substr(company_vat_code,1,3),'001') AS branchcode from ld_company where company_code='" & If(lcstockdummy, "").Replace("'", "''") & "'"

        strspcode = objclsval.GetRecord(strsql, 0)
        ' If the lookup returns nothing, the common client number is used instead.
        If strspcode = "" Then
            strspcode = mnpcommonclientnumber
        End If

        strsql = String.Empty
        ' Builds Oracle SQL, with each part starting on a new line so the pieces never run
        ' together.
        strsql = strsql & "select sysdate generateddate,"
        strsql = strsql & VBCrLf & "b.it_code itemcode, "
        strsql = strsql & VBCrLf & "b.batch_no strbatchnumber, "
        strsql = strsql & VBCrLf & "b.doc_no doc_no, "
        strsql = strsql & VBCrLf & "b.mrp mrp, "
        strsql = strsql & VBCrLf & "b.rate rate, "
        strsql = strsql & VBCrLf & "b.comp_code eancode, "
        strsql = strsql & VBCrLf & "b.expiry_dt strexpdate, "
        strsql = strsql & VBCrLf & "b.rate batchnumber, "
        strsql = strsql & VBCrLf & "b.ptr_rate strfirmprice, "
        strsql = strsql & VBCrLf & "a.firm_code firmcode, "
        strsql = strsql & VBCrLf & " '" & If(strspcode, "").Replace("'", "''") & "' supeciescode,  "
        ' The item name is the alias text between '~' and '=': for "X~Paracetamol=5", '~' is at 2
        ' and '=' at 14, so substr(alias, 3, 11) gives "Paracetamol".
        strsql = strsql & VBCrLf & "substr(i.itmaster_alias,instr(i.itmaster_alias,'~',1)+1,instr(i.itmaster_alias,'=',1)-instr(i.itmaster_alias,'~',1)-1) itemname, "
        strsql = strsql & VBCrLf & "b.cat_code cat_code "
        strsql = strsql & VBCrLf & "from ld_journal b, ld_suspbill a ,Ld_itmaster i "
        strsql = strsql & VBCrLf & "where b.doc_type = 'P' and b.doc_no = a.bill_no and b.suspflag='N' and i.itmaster_code=b.it_code and "
        ' Both the firm code and the firm supplier code must equal the firm selected in
        ' leldfirmname.
        strsql = strsql & VBCrLf & "a.firm_code='" & leldfirmname.EditValue.ToString.Replace("'", "''") & "' and a.firmSup_Code= '" & leldfirmname.EditValue.ToString.Replace("'", "''") & "'"
        If lddetaillayout(16) = "yes" Then
            ' With the flag on, only journal lines with no VAT amount are kept.
            strsql = strsql & "  and nvl(b.Vat_Amt,0)=0 " & VBCrLf
        End If
        ' In Oracle, sysdate minus doc_date is a number of days, so only 'D' bills under 120 days
        ' old qualify.
        strsql = strsql & VBCrLf & "and a.doc_type='D' and sysdate-a.doc_date  < '120' " & VBCrLf

        ' In encrypted mode, the top 24 bits of four random bytes are divided by 2^24 to give a
        ' token in [0, 1): for example, 0x80000000 shifted right by 8 is 8388608, and
        ' 8388608/16777216 = 0.5. The token is stored in vRandomToken and appended after "~", the
        ' SQL is logged, and only then is it encrypted.
        If vEncryptMode = 1 Then
            Dim lbytrandom(3) As Byte
            Using lobjrng As RandomNumberGenerator = RandomNumberGenerator.Create()
                lobjrng.GetBytes(lbytrandom)
            End Using
            vRandomToken = CStr(CSng((BitConverter.ToUInt32(lbytrandom, 0) >> 8) / 16777216.0))
            strsql = strsql & "~" & vRandomToken
            CCMService.Common.Logger.WriteLog(CCMService.Common.LogCategory.Sql, "SQL: " & strsql)
            strsql = CommonCryptoEngine.EncryptSql(strsql, "<SQL_ENCRYPTION_KEY>")
        End If

        dt = DbOperation.GetDataTable(strsql, vConnectionString, vDataProvider, vServiceUrls(0), strfirmcode, vEncryptMode)
        ' Only the first result row is used.
        If dt.Rows.Count > 0 Then
            ' The loop leaves the method at the first row whose trimmed itemcode and
            ' strbatchnumber both match, so no duplicate row is added.
            For i As Integer = 0 To grVwdpdetails.RowCount - 1 Step 1
                If CType((grVwdpdetails.GetRowCellValue(i, "itemcode")).ToString.Trim, String) = CType(dt.Rows(0)("itemcode").ToString.Trim, String) And CType((grVwdpdetails.GetRowCellValue(i, "strbatchnumber")).ToString.Trim, String) = CType(dt.Rows(0)("strbatchnumber").ToString.Trim, String) Then
                    lintdncn = lintdncn + 1

                    If lintdncn >= 1 Then
                        isDataPresent = True
                        Exit Sub
                    End If
                End If
            Next

            If isDataPresent = False Then

                ' The values are written to the new row, which is committed afterwards.
                grVwdpdetails.AddNewRow()
                ' AddNewRow focuses the new row, so FocusedRowHandle gives its handle, and
                ' pintcount is reused to hold it.
                pintcount = grVwdpdetails.FocusedRowHandle
                With grVwdpdetails
                    .SetRowCellValue(pintcount, "itemcode", dt.Rows(0)("itemcode").ToString.Trim)
                    .SetRowCellValue(pintcount, "strbatchnumber", dt.Rows(0)("strbatchnumber").ToString.Trim)
                    .SetRowCellValue(pintcount, "doc_no", dt.Rows(0)("doc_no").ToString.Trim)
                    .SetRowCellValue(pintcount, "mrp", dt.Rows(0)("mrp").ToString)
                    .SetRowCellValue(pintcount, "rate", dt.Rows(0)("rate").ToString().Trim)
                    ' Guarded columns are written only when the result table has them; otherwise
                    ' the new row keeps its default value there.
                    If dt.Columns.Contains("strcompvat") Then .SetRowCellValue(pintcount, "strcompvat", dt.Rows(0)("strcompvat").ToString().Trim)
                    .SetRowCellValue(pintcount, "eancode", dt.Rows(0)("eancode").ToString().Trim)
                    .SetRowCellValue(pintcount, "strexpdate", dt.Rows(0)("strexpdate").ToString())
                    If dt.Columns.Contains("strvatstatus") Then .SetRowCellValue(pintcount, "strvatstatus", dt.Rows(0)("strvatstatus").ToString().Trim)
                    If dt.Columns.Contains("strstock") Then .SetRowCellValue(pintcount, "strstock", dt.Rows(0)("strstock"))
                    If dt.Columns.Contains("chkprop") Then .SetRowCellValue(pintcount, "chkprop", dt.Rows(0)("chkprop"))
                    If dt.Columns.Contains("strStatus") Then .SetRowCellValue(pintcount, "strStatus", dt.Rows(0)("strStatus").ToString().Trim)
                    .SetRowCellValue(pintcount, "strfirmprice", dt.Rows(0)("strfirmprice"))
                    .SetRowCellValue(pintcount, "batchnumber", dt.Rows(0)("batchnumber").ToString().Trim)
                    .SetRowCellValue(pintcount, "itemname", dt.Rows(0)("itemname").ToString.Trim)
                    If dt.Columns.Contains("ctxtccminvno") Then .SetRowCellValue(pintcount, "ctxtccminvno", dt.Rows(0)("ctxtccminvno"))
                    ' The grid column is spelled "genratedate" and gets the query's sysdate value.
                    .SetRowCellValue(pintcount, "genratedate", dt.Rows(0)("generateddate"))
                    If dt.Columns.Contains("strfirmname") Then .SetRowCellValue(pintcount, "strfirmname", dt.Rows(0)("strfirmname").ToString().Trim)
                    If dt.Columns.Contains("strldqty") Then .SetRowCellValue(pintcount, "strldqty", dt.Rows(0)("strldqty"))
                    If dt.Columns.Contains("stroffers") Then .SetRowCellValue(pintcount, "stroffers", dt.Rows(0)("stroffers"))
                    If dt.Columns.Contains("strselect") Then .SetRowCellValue(pintcount, "strselect", dt.Rows(0)("strselect"))
                    If dt.Columns.Contains("chkldprop") Then .SetRowCellValue(pintcount, "chkldprop", dt.Rows(0)("chkldprop"))
                    If dt.Columns.Contains("chkdpldprop") Then .SetRowCellValue(pintcount, "chkdpldprop", dt.Rows(0)("chkdpldprop"))
                    If dt.Columns.Contains("strremarks") Then .SetRowCellValue(pintcount, "strremarks", dt.Rows(0)("strremarks"))
                End With
                ' This commits the new row to the grid's data source.
                grVwdpdetails.UpdateCurrentRow()

            End If
        Else
            ' With an empty result, nothing is added and only this message is shown.
            DevExpress.XtraEditors.XtraMessageBox.Show("Only One Invoice can be rule wise List", "Information", MessageBoxButtons.OK)
        End If
    End Sub

    Private Sub grVwdpdetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwdpdetails.FocusedColumnChanged
        If mnplinkdbname = "" Then
            Exit Sub
        End If
        Dim rowhandle As Integer = grVwdpdetails.FocusedRowHandle
        Try
            ' Negative handles, such as the new-item row, are skipped.
            If rowhandle < 0 Then Exit Sub
            If Not grConDpDetails.DataSource Is Nothing Then

                ' Validates the column just left, not the newly focused one, for the current row.
                Call validategrid(grVwdpdetails, e.PrevFocusedColumn, grVwdpdetails.FocusedRowHandle, False)
            End If
        Catch ex As Exception
            UncaughtExceptionHandler(ex, Nothing)
        End Try
    End Sub
End Class
