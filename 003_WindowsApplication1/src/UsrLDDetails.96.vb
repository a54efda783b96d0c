' Handles keyboard entry on the nominee and guardian grids and fills four employee lookup pickers
' on demand. Pressing Enter in the nominee grid, after a Yes confirmation, appends a row numbered
' one above the largest numeric i$no$gd value present, and never below 4. Pressing Enter in the
' guardian grid's IDgd column copies that number into a new guardian row for each nominee row
' whose i$bf cell reads 255, unless the guardian grid already holds it. This means nominee rows
' have to be numbered before their guardians can be added. Delete removes selected rows in either
' grid only when the focused cell is DBNull, and each picker queries employee names once, when its
' handle is first created.
Option Compare Text

Imports System.Data.OracleClient
Imports CCMService.Common
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid

Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Enter and Delete are tested separately. Enter adds a numbered row after confirmation, and
    ''' Delete removes rows only under the DBNull rule below.
    ''' </summary>
    Private Sub grvwldnominee_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwldnominee.KeyDown
        If e.KeyCode = Keys.Enter Then

            Dim x As DialogResult
            ' Only Yes proceeds. No and Cancel both leave the grid unchanged.
            x = XtraMessageBox.Show("Are you sure you want to add ?", "Add " & Me.Text, MessageBoxButtons.YesNoCancel)

            If x = Windows.Forms.DialogResult.Yes Then
                ' Data row handles run from 0 to RowCount - 1 and never equal RowCount, so focus
                ' on any listed row passes this test.
                If grvwldnominee.RowCount <> grvwldnominee.FocusedRowHandle Then

                    ' Initialize currentMax with a positive value
                    Dim currentMax As Integer = 3 ' Change to a desired initial value

                    ' Loop through rows to find the maximum ID value, including zero
                    For i As Integer = 0 To grvwldnominee.RowCount - 1
                        Dim idValue = grvwldnominee.GetRowCellValue(i, "i$no$gd")
                        ' Empty and non-numeric cells are ignored. For example, ids 1 and 2 leave
                        ' the maximum at the seed 3, so the new row gets 4, while ids 4 and 7 give
                        ' 8.
                        If idValue IsNot Nothing AndAlso IsNumeric(idValue) Then
                            ' Convert to Integer to avoid type mismatch
                            currentMax = Math.Max(currentMax, CInt(idValue))
                        End If
                    Next

                    ' Increment the found or initial maximum ID to setup the new ID
                    Dim setupId As Integer = currentMax + 1

                    ' Add a new row
                    grvwldnominee.AddNewRow()
                    ' Commits the new row before focus moves to RowCount - 1, where the ModFlg and
                    ' number values are then written.
                    Dim res As Boolean = grvwldnominee.UpdateCurrentRow()

                    ' Set the focus to the new row after adding it
                    grvwldnominee.FocusedRowHandle = grvwldnominee.RowCount - 1

                    ' Set the initial values for specific cells in the new row
                    grvwldnominee.SetRowCellValue(grvwldnominee.FocusedRowHandle, "ModFlg", 0)

                    ' Set the "ID" cell value in the new row to the newId
                    grvwldnominee.SetRowCellValue(grvwldnominee.FocusedRowHandle, "i$no$gd", setupId)

                    ' Protect a specific column
                    Dim columnToProtect As GridColumn = grvwldnominee.Columns.ColumnByFieldName("i$no$gd")
                    ' The lock applies to the whole i$no$gd column, not just the new row. After
                    ' the first add, no row's number can be edited in the grid, and this handler
                    ' never unlocks it.
                    If columnToProtect IsNot Nothing Then
                        columnToProtect.OptionsColumn.AllowEdit = False
                        columnToProtect.OptionsColumn.ReadOnly = True

                    End If
                End If

            End If

        End If

        ' KeyData matches only a bare Delete with no modifier keys. A focused cell holding a value
        ' keeps its rows, and setting Handled stops the grid's own Delete processing.
        If e.KeyData = Keys.Delete Then
            If IsDBNull(grvwldnominee.FocusedValue) Then
                grvwldnominee.DeleteSelectedRows()
                e.Handled = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works only while the guardian grid's IDgd column has focus. Under Option Compare Text the
    ''' field-name test is case-insensitive.
    ''' </summary>
    Private Sub grvwldnmguardian_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwldnmguardian.KeyDown
        If grvwldnmguardian.FocusedColumn.FieldName = "IDgd" Then
            For i As Integer = 0 To grvwldnominee.RowCount - 1
                ' The flag is compared as text, so 255 stored as a number or as a string both
                ' match. Because the Enter test sits inside this loop, one Enter press can add
                ' several guardian rows, one per flagged nominee.
                If grvwldnominee.GetRowCellValue(i, "i$bf").ToString = "255" Then
                    If e.KeyCode = Keys.Enter Then

                        Dim maxId As Integer = 3 ' Change the initial value according to your requirement
                        ' Nominees with an empty or non-numeric number are skipped, so they never
                        ' get a guardian row.
                        If Not IsNumeric(grvwldnominee.GetRowCellValue(i, "i$no$gd")) Then Continue For
                        Dim newId As Integer = CInt(grvwldnominee.GetRowCellValue(i, "i$no$gd").ToString)
                        Dim existingId As String
                        Dim alreadyAdded As Boolean = False
                        For k As Integer = 0 To grvwldnmguardian.RowCount - 1
                            existingId = Convert.ToString(grvwldnmguardian.GetRowCellValue(k, "IDgd"))
                            ' The comparison is numeric, so a guardian cell reading 4.0 counts as
                            ' already holding nominee 4, and the scan stops at the first match.
                            ' Empty guardian cells convert to an empty string and never match.
                            If IsNumeric(existingId) AndAlso CDbl(existingId) = newId Then
                                alreadyAdded = True
                                Exit For
                            End If
                            If existingId IsNot Nothing AndAlso IsNumeric(existingId) Then
                                maxId = Math.Max(maxId, CInt(existingId))
                            End If
                        Next

                        ' Example: nominees 4 and 5 are both flagged and the guardian grid already
                        ' holds 4. One Enter press adds a single guardian row with IDgd 5 and
                        ' ModFlg 0.
                        If Not alreadyAdded Then
                            newId = CInt(grvwldnominee.GetRowCellValue(i, "i$no$gd").ToString)
                            grvwldnmguardian.AddNewRow()
                            Dim resa As Boolean = grvwldnmguardian.UpdateCurrentRow()
                            grvwldnmguardian.FocusedRowHandle = grvwldnmguardian.RowCount - 1

                            grvwldnmguardian.SetRowCellValue(grvwldnmguardian.FocusedRowHandle, "ModFlg", 0)
                            grvwldnmguardian.SetRowCellValue(grvwldnmguardian.FocusedRowHandle, "IDgd", newId)
                            ' As in the nominee grid, the whole IDgd column becomes read-only
                            ' after the first row added here.
                            Dim gddetailsa As GridColumn = grvwldnmguardian.Columns.ColumnByFieldName("IDgd")
                            If gddetailsa IsNot Nothing Then
                                gddetailsa.OptionsColumn.AllowEdit = False
                                gddetailsa.OptionsColumn.ReadOnly = True
                            End If
                        End If
                    End If
                End If
            Next
        End If


        ' Same rule as the nominee grid: only a bare Delete, and only when the focused cell is
        ' DBNull.
        If e.KeyData = Keys.Delete Then

            If IsDBNull(grvwldnmguardian.FocusedValue) Then
                grvwldnmguardian.DeleteSelectedRows()
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Loads the first picker's list lazily. The DataSource check keeps a recreated handle from
    ''' querying again or adding a second Name column. If loading throws before the assignment,
    ''' DataSource stays Nothing and the next handle creation tries again.
    ''' </summary>
    Private Sub leSLBM1per_HandleCreated(sender As Object, e As EventArgs) Handles leSLBM1per.HandleCreated
        Dim strsql As String = String.Empty
        Dim errmsg As String = String.Empty
        Try
            With leSLBM1per
                If .Properties.DataSource Is Nothing Then
                    ' The left join keeps every employee even without a matching otherkin row. ID
                    ' is turned into text with TO_CHAR, though only Name is bound below.
                    strsql &= "SELECT employeename as Name,TO_CHAR(employeeid) as ID, ad.otherkin from employeedata ed  "
                    strsql &= " Left join lndisbursementcollaterallitadditional ad on ed.employeeid = ad.otherkin"

                    ' When gv_bRnd is 1, a ROWNUM limit built from Rnd() is appended and kept in
                    ' gv_sRnd. The plain query is written to the trace log and then encrypted, and
                    ' the same flag goes on to GetDataTable.
                    If gv_bRnd = 1 Then
                        gv_sRnd = CStr(Rnd())
                        strsql &= " WHERE ROWNUM <= " & gv_sRnd
                        Logger.WriteLog(LogCategory.Trace, "strsql:" & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<SqlEncryptionKey>")
                    End If

                    ' The returned table's DefaultView becomes the list source, with connection
                    ' details taken from the shared gv_ globals.
                    .Properties.DataSource = CommonClass.GetDataTable(strsql, gv_ConnCCMSIKH, gv_connOraOLEDB, gv_arrConn(0), errmsg, gv_bRnd).DefaultView

                    'Make additional column available for use in searching because this column is not in use
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 10, "Name"))

                    .Properties.DisplayMember = "Name"
                    ' Display and value members are both Name, so EditValue holds the employee
                    ' name rather than the ID. Two employees with the same name therefore give the
                    ' same value.
                    .Properties.ValueMember = "Name"

                    ' With the text editor hidden, the user cannot type into the box and picks the
                    ' value from the popup list.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ' Exceptions are logged and swallowed, so the control still appears, just without its
            ' list.
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' This picker works like the first one and also binds "Name". The third and fourth work
    ''' the same way.
    ''' </summary>
    Private Sub leSLBM2per_HandleCreated(sender As Object, e As EventArgs) Handles leSLBM2per.HandleCreated
        ' The four picker handlers differ only in the control they set up, so a change to one
        ' usually belongs in all four.
        Dim strsql As String = String.Empty
        Dim errmsg As String = String.Empty
        Try
            With leSLBM2per
                If .Properties.DataSource Is Nothing Then
                    strsql &= "SELECT employeename as Name,TO_CHAR(employeeid) as ID, ad.otherkin from employeedata ed  "
                    strsql &= " Left join lndisbursementcollaterallitadditional ad on ed.employeeid = ad.otherkin"

                    If gv_bRnd = 1 Then
                        gv_sRnd = CStr(Rnd())
                        strsql &= " WHERE ROWNUM <= " & gv_sRnd
                        Logger.WriteLog(LogCategory.Trace, "strsql:" & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<SqlEncryptionKey>")
                    End If

                    .Properties.DataSource = CommonClass.GetDataTable(strsql, gv_ConnCCMSIKH, gv_connOraOLEDB, gv_arrConn(0), errmsg, gv_bRnd).DefaultView

                    'Make additional column available for use in searching because this column is not in use
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 10, "Name"))

                    .Properties.DisplayMember = "Name"
                    .Properties.ValueMember = "Name"

                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Identical to the first picker's handler, applied to the third picker.
    ''' </summary>
    Private Sub leSLBM3per_HandleCreated(sender As Object, e As EventArgs) Handles leSLBM3per.HandleCreated
        Dim strsql As String = String.Empty
        Dim errmsg As String = String.Empty
        Try
            With leSLBM3per
                If .Properties.DataSource Is Nothing Then
                    strsql &= "SELECT employeename as Name,TO_CHAR(employeeid) as ID, ad.otherkin from employeedata ed  "
                    strsql &= " Left join lndisbursementcollaterallitadditional ad on ed.employeeid = ad.otherkin"

                    If gv_bRnd = 1 Then
                        gv_sRnd = CStr(Rnd())
                        strsql &= " WHERE ROWNUM <= " & gv_sRnd
                        Logger.WriteLog(LogCategory.Trace, "strsql:" & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<SqlEncryptionKey>")
                    End If

                    .Properties.DataSource = CommonClass.GetDataTable(strsql, gv_ConnCCMSIKH, gv_connOraOLEDB, gv_arrConn(0), errmsg, gv_bRnd).DefaultView

                    'Make additional column available for use in searching because this column is not in use
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 10, "Name"))

                    .Properties.DisplayMember = "Name"
                    .Properties.ValueMember = "Name"

                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Identical to the first picker's handler, applied to the fourth picker.
    ''' </summary>
    Private Sub leSLBM4per_HandleCreated(sender As Object, e As EventArgs) Handles leSLBM4per.HandleCreated
        Dim strsql As String = String.Empty
        Dim errmsg As String = String.Empty
        Try
            With leSLBM4per
                If .Properties.DataSource Is Nothing Then
                    strsql &= "SELECT employeename as Name,TO_CHAR(employeeid) as ID, ad.otherkin from employeedata ed  "
                    strsql &= " Left join lndisbursementcollaterallitadditional ad on ed.employeeid = ad.otherkin"

                    If gv_bRnd = 1 Then
                        ' Every picker load overwrites gv_sRnd, so it ends up holding the value
                        ' from whichever picker loaded last.
                        gv_sRnd = CStr(Rnd())
                        strsql &= " WHERE ROWNUM <= " & gv_sRnd
                        Logger.WriteLog(LogCategory.Trace, "strsql:" & strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "<SqlEncryptionKey>")
                    End If

                    .Properties.DataSource = CommonClass.GetDataTable(strsql, gv_ConnCCMSIKH, gv_connOraOLEDB, gv_arrConn(0), errmsg, gv_bRnd).DefaultView

                    'Make additional column available for use in searching because this column is not in use
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", 10, "Name"))

                    .Properties.DisplayMember = "Name"
                    ' As in the other pickers, the name is bound as the value, so the ID column
                    ' from the query is never stored.
                    .Properties.ValueMember = "Name"

                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            WriteExceptionLog(ex, Nothing)
        End Try
    End Sub

End Class
