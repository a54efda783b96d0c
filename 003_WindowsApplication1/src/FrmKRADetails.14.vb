' Handles editing in the director grid on this form. When focus leaves a column, the column just
' left decides which lookup fills neighbouring cells or which check runs, and a failed check
' returns focus to that column. Lookups get query text from obj_mod.getkradetails and run it
' through clsValidate.GetRecord or ConnectGetDataTable. Every handler returns at once while KRASpn
' is empty, so the grid reacts only after that field is set elsewhere on the form. Option Compare
' Text makes the string = comparisons here ignore case.
Option Compare Text
Imports System.Data.OleDb
Imports TORVEDOR.clsModification
Imports System.Data.SqlClient
Imports CCMService.Entity

Partial Public Class FrmKRADetails
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    ''' <summary>
    ''' Shared gate for all four grid handlers. Because Nothing = "" is True in VB, an unassigned
    ''' value also counts as empty.
    ''' </summary>
    Dim KRASpn As String
    ''' <summary>
    ''' Builds the lookup text used in the focus-change handler. It is not created in this file, so
    ''' if it is still Nothing when a lookup branch runs, the exception goes to the Catch block.
    ''' </summary>
    Dim obj_mod As TORVEDOR.clsModification


#Region "Grid DesignationCode"


    ''' <summary>
    ''' Branches on e.PrevFocusedColumn, the column the user just left, and works on the focused row
    ''' only.
    ''' </summary>
    Private Sub grVwkradirector_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwkradirector.FocusedColumnChanged
        Try
            If KRASpn = "" Then
                Exit Sub
            End If
            Dim pan As String = ""
            Dim sdesc As String = ""
            Dim dtkra As New DataTable
            Dim objValidate As New clsValidate
            Dim rowhandle As Integer = grVwkradirector.FocusedRowHandle
            ' Negative handles, such as group rows or the new-item row, are skipped before any
            ' cell is read.
            If rowhandle < 0 Then
                Exit Sub
            End If

            If e.PrevFocusedColumn.FieldName = "Designation Code" Then
                Dim scode As String = grVwkradirector.GetRowCellValue(rowhandle, "Designation Code").ToString
                ' The code is passed in the third argument. GetRecord returns a single value,
                ' which is written as the description even when it is empty, unlike the later
                ' lookup branches.
                pan = obj_mod.getkradetails(ConnectionString, 8, scode, "", "", "", "", "", "", "", ConnectionMode)
                Dim desc As String = objValidate.GetRecord(pan, ModuleInitialization.ConnectionMode)
                grVwkradirector.SetRowCellValue(rowhandle, "Designation Short Description", desc)
            ElseIf e.PrevFocusedColumn.FieldName = "Director ID Number" Then
                ' Leaving the ID column only stamps the type. It runs no validation.
                grVwkradirector.SetRowCellValue(rowhandle, "Director Identification Number Type", "DIN")
            ElseIf e.PrevFocusedColumn.FieldName = "Type Of Identification" Then
                Dim sper As String = grVwkradirector.GetRowCellValue(rowhandle, "Type Of Identification").ToString
                pan = obj_mod.getkradetails(ConnectionString, 9, sper, "", "", "", "", "", "", "", ConnectionMode)
                Dim tdesc As String = objValidate.GetRecord(pan, ModuleInitialization.ConnectionMode)
                If tdesc <> "" Then
                    grVwkradirector.SetRowCellValue(rowhandle, "ID Description", tdesc)
                End If
                ' AllowEdit is a column-level option, so the current row's value switches editing
                ' of that column for every row.
                If UCase(grVwkradirector.GetRowCellValue(rowhandle, "Type Of Identification").ToString.Trim) = "RESIDENCE ID PROOF" Then
                    grVwkradirector.Columns("Director Residence ID Proof").OptionsColumn.AllowEdit = True
                Else
                    grVwkradirector.Columns("Director Residence ID Proof").OptionsColumn.AllowEdit = False
                End If

                ' The brackets are needed because CType and Type are Visual Basic keywords.
                Dim [ctype] As String = UCase(grVwkradirector.GetRowCellValue(rowhandle, "Director Identification Number").ToString.Trim)
                Dim [type] As String = UCase(grVwkradirector.GetRowCellValue(rowhandle, "Type Of Identification").ToString.Trim)
                ' Both the ID type and the ID number go into the query text, in the third and
                ' sixth arguments.
                pan = obj_mod.getkradetails(ConnectionString, 10, [type], "", "", [ctype], "", "", "", "", ConnectionMode)
                ' Runs against the first entry of DBConnections, with an empty sdesc.
                dtkra = ConnectGetDataTable(pan, DBTypes, DBServerName, DBConnections(0), sdesc, ConnectionMode)
                If Not dtkra Is Nothing Then
                    ' Only the first returned row is used. No rows, or a Nothing table, leaves the
                    ' grid unchanged.
                    If dtkra.Rows.Count > 0 Then
                        ' For "BUREAU PAN" the proof comes from the PAN column, otherwise from
                        ' ID_Number. A blank value leaves the existing proof cell as it is.
                        If UCase(grVwkradirector.GetRowCellValue(rowhandle, "Type Of Identification").ToString.Trim) = "BUREAU PAN" Then
                            If dtkra.Rows(0)("PAN").ToString.Trim <> "" Then
                                grVwkradirector.SetRowCellValue(rowhandle, "Director ID Proof", dtkra.Rows(0)("PAN").ToString.Trim)
                            End If
                        Else
                            If dtkra.Rows(0)("ID_Number").ToString.Trim <> "" Then
                                grVwkradirector.SetRowCellValue(rowhandle, "Director ID Proof", dtkra.Rows(0)("ID_Number").ToString.Trim)
                            End If
                        End If

                        ' Unlike the proof cell, these cells are overwritten unconditionally from
                        ' row 0, including with blanks.
                        grVwkradirector.SetRowCellValue(rowhandle, "Director Type", dtkra.Rows(0)("Type").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "Designation Code", "ID Type")
                        grVwkradirector.SetRowCellValue(rowhandle, "Designation Short Description", "ID Number")
                        grVwkradirector.SetRowCellValue(rowhandle, "Director Title", dtkra.Rows(0)("Title").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "Director First Name", dtkra.Rows(0)("First_Name").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "Director Middle Name", dtkra.Rows(0)("Middle_Name").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "Director Last Name", dtkra.Rows(0)("Last_Name").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "Director DOB", dtkra.Rows(0)("DOB").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "Director Father/Husband's Name", dtkra.Rows(0)("Father_Husband").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "Director Email Id", dtkra.Rows(0)("Gender").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "Director Residence Contact Number", dtkra.Rows(0)("Mothers_Name").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "Nationality", dtkra.Rows(0)("Nationality").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "RES_Building_Number", dtkra.Rows(0)("RES_Building_Number").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "RES_Street", dtkra.Rows(0)("RES_Street").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "RES_Landmark", dtkra.Rows(0)("RES_Landmark").ToString.Trim)
                        grVwkradirector.SetRowCellValue(rowhandle, "RES_State", dtkra.Rows(0)("RES_State").ToString.Trim)
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "Director Residence Pincode" Then
                Dim spincode As String = grVwkradirector.GetRowCellValue(rowhandle, "Director Residence Pincode").ToString
                ' The pincode is passed in the third argument. A non-empty result replaces
                ' RES_State, while an empty one keeps the current state.
                pan = obj_mod.getkradetails(ConnectionString, 11, spincode, "", "", "", "", "", "", "", ConnectionMode)
                Dim pdesc As String = objValidate.GetRecord(pan, ModuleInitialization.ConnectionMode)
                If pdesc <> "" Then
                    grVwkradirector.SetRowCellValue(rowhandle, "RES_State", pdesc)
                End If
                ' City becomes editable for all rows only when the pincode cell is literally
                ' OTHER, in any case after trimming.
                If UCase(grVwkradirector.GetRowCellValue(rowhandle, "Director Residence Pincode").ToString.Trim) = "OTHER" Then
                    grVwkradirector.Columns("Director Residence City").OptionsColumn.AllowEdit = True
                Else
                    grVwkradirector.Columns("Director Residence City").OptionsColumn.AllowEdit = False
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "Director Identification Number" Then
                ' The trimmed value must be exactly 10 characters long. For example, 9 or 11
                ' characters fails, and 10 passes.
                If Len(grVwkradirector.GetRowCellValue(rowhandle, "Director Identification Number").ToString.Trim) < 10 Or Len(grVwkradirector.GetRowCellValue(rowhandle, "Director Identification Number").ToString.Trim) > 10 Then
                    Dim rs = DevExpress.XtraEditors.XtraMessageBox.Show(ModuleInitialization.StrMsgValidatePAN, ModuleInitialization.StrMsgHeading)
                    ' Sending focus back to the column just left keeps the user on the bad cell,
                    ' and Exit Sub skips any further work.
                    grVwkradirector.FocusedColumn = e.PrevFocusedColumn
                    Exit Sub
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "Director Email Id" Then
                Dim valildate As New LDcommonFunctions
                ' An empty email is accepted. Only a non-empty value goes through LD_EmailCheck.
                If grVwkradirector.GetRowCellValue(rowhandle, "Director Email Id").ToString.Trim <> "" Then
                    If valildate.LD_EmailCheck(grVwkradirector.GetRowCellValue(rowhandle, "Director Email Id").ToString.Trim, False) = False Then
                        Dim rs = DevExpress.XtraEditors.XtraMessageBox.Show(SMessages.ValidateEmail, SMessages.HeadingModuleName, MessageBoxButtons.OK)
                        grVwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "Director Residence Contact Number" Then
                ' Same exact-length rule as the identification number. Any trimmed length other
                ' than 10 is rejected.
                If Len(grVwkradirector.GetRowCellValue(rowhandle, "Director Residence Contact Number").ToString.Trim) < 10 Or Len(grVwkradirector.GetRowCellValue(rowhandle, "Director Residence Contact Number").ToString.Trim) > 10 Then
                    Dim rs = DevExpress.XtraEditors.XtraMessageBox.Show(ModuleInitialization.StrMsgValidateMobile, ModuleInitialization.StrMsgHeading)
                    grVwkradirector.FocusedColumn = e.PrevFocusedColumn
                    Exit Sub
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "Director ID Proof" Then
                ' The check applies only when element 16 of gBRANCH_DETAILS is "Y". The trimmed
                ' proof must differ from ctxtfhkraadharno, so two empty values also count as equal
                ' and are rejected.
                If ModuleInitialization.gBRANCH_DETAILS(16) = "Y" Then
                    If grVwkradirector.GetRowCellValue(rowhandle, "Director ID Proof").ToString.Trim = ctxtfhkraadharno.Text.ToString.Trim Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("Aadhar Number will not Similar in Role Type Director ID Proof & Residence Proof", ModuleInitialization.StrMsgHeading)
                        grVwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If

            End If
        Catch ex As Exception
            ' Any exception is passed to LDAppException, so a failed lookup does not propagate out
            ' of the grid event.
            LDAppException(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' Enter on the Director ID Number column appends a row and numbers it.
    ''' </summary>
    Private Sub grVwkradirector_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grVwkradirector.KeyDown
        If KRASpn = "" Then Exit Sub
        If e.KeyCode = Keys.Enter Then
            If grVwkradirector.FocusedColumn.FieldName = "Director ID Number" Then
                ' A row is added unless the focused handle equals RowCount.
                If Not grVwkradirector.RowCount = grVwkradirector.FocusedRowHandle Then
                    grVwkradirector.AddNewRow()
                    Dim drb As Boolean = grVwkradirector.UpdateCurrentRow()
                    ' The last handle is taken to be the row just added.
                    grVwkradirector.FocusedRowHandle = grVwkradirector.RowCount - 1
                    ' The serial comes from the previous row's SlNo plus one, through late binding
                    ' on the Object value. For example, 3 gives 4.
                    grVwkradirector.SetRowCellValue(grVwkradirector.FocusedRowHandle, "SlNo", grVwkradirector.GetRowCellValue(grVwkradirector.FocusedRowHandle - 1, "SlNo") + 1)
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' Decides whether a cell editor may open in the focused row.
    ''' </summary>
    Private Sub grVwkradirector_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwkradirector.ShowingEditor

        If KRASpn = "" Then Exit Sub
        ' The Director ID Proof column returns before Cancel is touched, so its editor is always
        ' allowed.
        If grVwkradirector.FocusedColumn.FieldName = "Director ID Proof" Then Exit Sub
        ' Columns(3) is chosen by position in the Columns collection. A DBNull in that cell blocks
        ' editing, and any other value allows it, so reordering that collection changes which cell
        ' gates editing.
        If IsDBNull(grVwkradirector.GetRowCellValue(grVwkradirector.FocusedRowHandle, grVwkradirector.Columns(3))) Then
            If grVwkradirector.GetRowCellValue(grVwkradirector.FocusedRowHandle, grVwkradirector.Columns(3)).ToString.Trim = "" Then
                e.Cancel = True
            End If
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' When the row is validated while focus is on the Father/Husband name column, a new row is
    ''' appended and focused. e.Valid is never changed, so the row is always accepted. Unlike the
    ''' Enter key path, no SlNo is set here.
    ''' </summary>
    Private Sub grVwkradirector_ValidateRow(sender As Object, e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwkradirector.ValidateRow
        If KRASpn = "" Then Exit Sub
        If grVwkradirector.FocusedColumn.FieldName = "Director Father/Husband's Name" Then
            If Not grVwkradirector.RowCount = grVwkradirector.FocusedRowHandle Then
                grVwkradirector.AddNewRow()
                Dim drb As Boolean = grVwkradirector.UpdateCurrentRow()
                grVwkradirector.FocusedRowHandle = grVwkradirector.RowCount - 1
            End If
        End If
    End Sub
#End Region


End Class
