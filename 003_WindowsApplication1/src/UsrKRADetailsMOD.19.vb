' Validates and fills the director rows of a grid as the user leaves each cell, branching on the
' column that just lost focus. Lookup columns (serial, personal number, occupation) build SQL text
' from cell values, send it through GetRecord or LDGetData, and copy the answers into other cells
' of the same row. Validation columns check length or format and, on failure, put focus back on
' the column just left. For Oracle, each query gets a SALTKEY clause built from a new Rnd value
' kept in the shared pub_Salt, and is then passed through CommonCryptoEngine.EncryptSql before
' use. With Option Compare Text, every = and <> string test here ignores case, so "new" matches
' "NEW".
Option Compare Text

Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports CCMService.Common
Imports DevExpress.Utils
Imports TORVEDOR.clsCommonFunctions
Imports System.Data.OracleClient

Partial Public Class UsrKRADetailsMOD
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after focus has moved, so e.PrevFocusedColumn is the column being left and each branch
    ''' acts on the value the user just typed, while iRowhandle still points to the same row.
    ''' </summary>
    Private Sub grvwkradirector_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwkradirector.FocusedColumnChanged
        Try
            ' With no client code loaded there is nothing to look up or check.
            If lo_ctrl.lcClientCode = "" Then Exit Sub
            Dim sSQL As String = ""
            Dim str_Out As String = ""
            Dim ldt_tmpwork As New DataTable
            Dim objval As New clsValidate
            Dim iRowhandle As Integer = grvwkradirector.FocusedRowHandle
            ' Negative handles (group rows, the new-item row, or no focused row) have no data row
            ' to read or write, so the handler stops.
            If iRowhandle < 0 Then
                Exit Sub
            End If

            If e.PrevFocusedColumn.FieldName = "SN_NO" Then
                ' Doubling each single quote keeps the serial inside the SQL literal; for example
                ' O'NEIL becomes O''NEIL.
                sSQL = "SELECT serialn FROM dmssacli WHERE SERIALN='" & grvwkradirector.GetRowCellValue(iRowhandle, "SN_NO").ToString.Replace("'", "''") & "'"
                ' Oracle only: the salt clause is appended after the WHERE condition, and the
                ' whole statement is encrypted before the call receives it. The log lines record
                ' the text before and after encryption. The same steps repeat for every query
                ' below.
                If pub_CurDBType = "ORA" Then
                    pub_Salt = Rnd()
                    sSQL = sSQL & " AND SALTKEY='" & pub_Salt
                    Logger.WriteLog(LogCategory.Info, "BEFORE ENCRYPT " & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Info, "AFTER ENCRYPT " & sSQL)
                End If
                Dim strErrorMessage As String = objval.GetRecord(sSQL, pub_CurDBType)
                ' The string from GetRecord is written into KRA_COMAPNY as it comes back, even
                ' when it is empty.
                grvwkradirector.SetRowCellValue(iRowhandle, "KRA_COMAPNY", strErrorMessage)
            ElseIf e.PrevFocusedColumn.FieldName = "KRA_PNO" Then
                ' Leaving the personal-number column always resets the serial cell to "KE".
                grvwkradirector.SetRowCellValue(iRowhandle, "SN_NO", "KE")
            ElseIf e.PrevFocusedColumn.FieldName = "DIS_PNO" Then
                ' The lock applies only when the general-info PAN description is exactly ten
                ' characters, the DIS_PNO cell is not blank, and user right 16 is "4".
                If ((lo_ctrl.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Length = 10) And (grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PNO").ToString.Trim <> "")) And pub_UserRights(16) = "4" Then
                    ' Within that lock, a description whose fourth character (index 3) is "0"
                    ' refuses any DIS_PNO other than NEW; focus goes back to DIS_PNO and no lookup
                    ' runs.
                    If (lo_ctrl.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1) = "0") And (UCase(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PNO").ToString) <> "NEW") Then
                        Dim dialogresult11 As DialogResult
                        dialogresult11 = DevExpress.XtraEditors.XtraMessageBox.Show("Cannot update Director Information", pub_ApplicationName)
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If

                ' First lookup: the extname for the typed DIS_PNO fills INITNME, but only when a
                ' non-empty string comes back, so an unknown number keeps the old name.
                sSQL = "SELECT extname FROM dmssacli WHERE serialn='" & grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PNO").ToString.Replace("'", "''") & "'"
                If pub_CurDBType = "ORA" Then
                    pub_Salt = Rnd()
                    sSQL = sSQL & " AND SALTKEY='" & pub_Salt
                    Logger.WriteLog(LogCategory.Info, "BEFORE ENCRYPT " & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Info, "AFTER ENCRYPT " & sSQL)
                End If
                Dim str_SQL1 As String = objval.GetRecord(sSQL, pub_CurDBType)
                If str_SQL1 <> "" Then
                    grvwkradirector.SetRowCellValue(iRowhandle, "INITNME", str_SQL1)
                End If

                ' DIS_PPT is editable only for a NEW director; for an existing one the PIN is
                ' filled from the stored record below.
                If UCase(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PNO").ToString.Trim) = "NEW" Then
                    grvwkradirector.Columns("DIS_PPT").OptionsColumn.AllowEdit = True
                Else
                    grvwkradirector.Columns("DIS_PPT").OptionsColumn.AllowEdit = False
                End If
                sSQL = ""
                sSQL = "SELECT SN_NO,KRA_PNO,DIS_PPT,DIS_FNME,DIS_ENME,DIS_PNO,DIS_ENME,saltkey,KRA_COMAPNY,DIS_ADR1,DIS_ADR2,DIS_ADR3,DIS_TELNOO,DIS_MAILID,DIS_NEMP,DIS_RELATI,DIS_CELLNO,DIS_OCC,DIS_POCC FROM DMSKRADTLS"
                ' Choice of WHERE clause: a real PIN in DIS_PPT wins; otherwise a non-blank
                ' DIS_PNO is used; a NEW PIN with a blank DIS_PNO searches for the literal NEW;
                ' with both blank there is nothing to search and the handler stops. Example:
                ' DIS_PPT blank and DIS_PNO abc give WHERE DIS_PNO='ABC'.
                If grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT").ToString.Trim <> "" And (grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT").ToString.Trim <> "NEW") Then
                    sSQL = sSQL & " WHERE DIS_PPT='" & UCase(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT").ToString.Trim).Replace("'", "''") & "'"
                ElseIf (grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT").ToString.Trim = "" Or grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT").ToString.Trim = "NEW") And (grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PNO").ToString.Trim <> "") Then
                    sSQL = sSQL & " WHERE DIS_PNO='" & UCase(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PNO").ToString.Trim).Replace("'", "''") & "'"
                ElseIf grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT").ToString.Trim = "NEW" Then
                    sSQL = sSQL & " WHERE DIS_PPT='" & UCase(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT").ToString.Trim).Replace("'", "''") & "'"
                Else
                    Exit Sub
                End If
                ' USER_REF_NO is always matched against the upper-cased DIS_PNO, so the example
                ' above continues with AND USER_REF_NO='ABC'; a blank DIS_PNO adds USER_REF_NO=''.
                sSQL = sSQL & " AND USER_REF_NO='" & UCase(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PNO").ToString.Trim).Replace("'", "''") & "'"
                ' The firm filter is added only when a firm number is set.
                If lo_ctrl.lcfirmnumber <> "" Then
                    sSQL = sSQL & " AND FIRMNUMBER='" & UCase(lo_ctrl.lcfirmnumber).Replace("'", "''") & "'"
                End If

                If pub_CurDBType = "ORA" Then
                    pub_Salt = Rnd()
                    sSQL = sSQL & " AND SALTKEY='" & pub_Salt
                    Logger.WriteLog(LogCategory.Info, "BEFORE ENCRYPT " & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Info, "AFTER ENCRYPT " & sSQL)
                End If
                Logger.WriteLog(LogCategory.Info, "Director details " & sSQL)

                ' LDGetData runs the query with the session credentials and the first data source;
                ' a Nothing result or zero rows leaves the row unchanged.
                ldt_tmpwork = LDGetData(sSQL, pub_UserName, pub_Password, pub_CurDBSource(0), str_Out, pub_CurDBType)
                If Not ldt_tmpwork Is Nothing Then
                    If ldt_tmpwork.Rows.Count > 0 Then
                        ' Only the first returned row is used. For a NEW director DIS_PNM takes
                        ' the stored DIS_PPT, otherwise the stored DIS_FNME; in both cases a blank
                        ' stored value leaves DIS_PNM as it was.
                        If UCase(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PNO").ToString.Trim) = "NEW" Then
                            If ldt_tmpwork.Rows(0).Item("DIS_PPT").ToString.Trim <> "" Then
                                grvwkradirector.SetRowCellValue(iRowhandle, "DIS_PNM", ldt_tmpwork.Rows(0).Item("DIS_PPT").ToString.Trim)
                            End If
                        Else

                            If ldt_tmpwork.Rows(0).Item("DIS_FNME").ToString.Trim <> "" Then
                                grvwkradirector.SetRowCellValue(iRowhandle, "DIS_PNM", ldt_tmpwork.Rows(0).Item("DIS_FNME").ToString.Trim)
                            End If

                        End If
                        ' The stored KRA_COMAPNY goes into DIS_PPT2, while the grid's SN_NO and
                        ' KRA_COMAPNY are set to the fixed KE and KENYA whatever the record holds.
                        ' The cells below are overwritten even when the stored value is blank.
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_PPT2", ldt_tmpwork.Rows(0).Item("KRA_COMAPNY").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "SN_NO", "KE")
                        grvwkradirector.SetRowCellValue(iRowhandle, "KRA_COMAPNY", "KENYA")
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_ADR1", ldt_tmpwork.Rows(0).Item("DIS_ADR1").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_ADR2", ldt_tmpwork.Rows(0).Item("DIS_ADR2").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_ADR3", ldt_tmpwork.Rows(0).Item("DIS_ADR3").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_TELNOO", ldt_tmpwork.Rows(0).Item("DIS_TELNOO").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_MAILID", ldt_tmpwork.Rows(0).Item("DIS_MAILID").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_NEMP", ldt_tmpwork.Rows(0).Item("DIS_NEMP").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_RELATI", ldt_tmpwork.Rows(0).Item("DIS_RELATI").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_CELLNO", ldt_tmpwork.Rows(0).Item("DIS_CELLNO").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_OCC", ldt_tmpwork.Rows(0).Item("DIS_OCC").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_ENME", ldt_tmpwork.Rows(0).Item("DIS_ENME").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_FNME", ldt_tmpwork.Rows(0).Item("DIS_FNME").ToString.Trim)
                        grvwkradirector.SetRowCellValue(iRowhandle, "Saltkey", ldt_tmpwork.Rows(0).Item("Saltkey").ToString.Trim)
                        ' The grid cell DIS_GOCC receives the record's DIS_POCC column, the
                        ' reverse of the occupation lookup below, which fills DIS_POCC from
                        ' DIS_GOCC.
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_GOCC", ldt_tmpwork.Rows(0).Item("DIS_POCC").ToString.Trim)
                        ' DIS_PPT is written last, replacing the value that chose the WHERE clause
                        ' above.
                        grvwkradirector.SetRowCellValue(iRowhandle, "DIS_PPT", ldt_tmpwork.Rows(0).Item("DIS_PPT").ToString.Trim)
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "DIS_GOCC" Then
                ' Looks up the occupation code by its description; an empty answer leaves DIS_POCC
                ' unchanged.
                sSQL = "SELECT OCC_CODE FROM dmssaocc WHERE OCC_DESC='" & grvwkradirector.GetRowCellValue(iRowhandle, "DIS_GOCC").ToString.Replace("'", "''") & "'"
                If pub_CurDBType = "ORA" Then
                    pub_Salt = Rnd()
                    sSQL = sSQL & " AND SALTKEY='" & pub_Salt
                    Logger.WriteLog(LogCategory.Info, "BEFORE ENCRYPT " & sSQL)
                    sSQL = CommonCryptoEngine.EncryptSql(sSQL, "<SQL_ENCRYPTION_KEY>")
                    Logger.WriteLog(LogCategory.Info, "AFTER ENCRYPT " & sSQL)
                End If
                Dim str_OccCode As String = objval.GetRecord(sSQL, pub_CurDBType)
                If str_OccCode <> "" Then
                    grvwkradirector.SetRowCellValue(iRowhandle, "DIS_POCC", str_OccCode)
                End If

                ' Typing NEW as occupation unlocks DIS_NEMP and any other value locks it; DIS_NEMP
                ' being NEW is what later turns on the mobile-number checks.
                If UCase(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_GOCC").ToString.Trim) = "NEW" Then
                    grvwkradirector.Columns("DIS_NEMP").OptionsColumn.AllowEdit = True
                Else
                    grvwkradirector.Columns("DIS_NEMP").OptionsColumn.AllowEdit = False
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "DIS_PPT" Then
                ' Exactly ten characters after trimming are required, so a blank PIN also fails
                ' (length 0); A123456789 passes and A12345678 fails.
                If Len(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT").ToString.Trim) < 10 Or Len(grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT").ToString.Trim) > 10 Then
                    Dim dialogresult11 As DialogResult
                    dialogresult11 = DevExpress.XtraEditors.XtraMessageBox.Show("Pin Number Cannot Be Less Than 10 And More Than 10 Digits", pub_ApplicationName)
                    grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                    Exit Sub
                End If
                ' With user right 16 equal to "4", the director PIN must differ from the broker
                ' PAN description held by the general-info control.
                If pub_UserRights(16) = "4" Then
                    If (grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PPT")).ToString.Trim = (lo_ctrl.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.ToString.Trim) Then
                        DevExpress.XtraEditors.XtraMessageBox.Show("KRA Pin Cannot be same as Broker Pin Number", pub_ApplicationName)
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "DIS_RELATI" Then
                Dim ObjShr As New LDcommonFunctions
                ' A blank DIS_RELATI is accepted; otherwise LD_EmailCheck must return True, or
                ' focus returns to the column.
                If (Not ((grvwkradirector.GetRowCellValue(iRowhandle, "DIS_RELATI").ToString.Trim) = "")) Then
                    If (ObjShr.LD_EmailCheck((grvwkradirector.GetRowCellValue(iRowhandle, "DIS_RELATI").ToString.Trim), True) = False) Then
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "DIS_CELLNO" Then
                If Not (((grvwkradirector.GetRowCellValue(iRowhandle, "DIS_CELLNO").ToString.Trim) = "")) Then
                    ' Cell numbers are checked only when DIS_NEMP is NEW; for any other DIS_NEMP
                    ' value every non-blank entry is accepted.
                    If (((grvwkradirector.GetRowCellValue(iRowhandle, "DIS_NEMP").ToString.Trim.ToUpper) = "NEW")) Then
                        ' First the trimmed length must be exactly ten (0123456789 passes,
                        ' 012345678 fails), and then LD_MobileCheck must accept the number.
                        If Len((grvwkradirector.GetRowCellValue(iRowhandle, "DIS_CELLNO")).ToString.Trim) < 10 Or Len((grvwkradirector.GetRowCellValue(iRowhandle, "DIS_CELLNO")).ToString.Trim) > 10 Then
                            DevExpress.XtraEditors.XtraMessageBox.Show("Mobile number should be minimum or maximum of 10 digits.", pub_ApplicationName)
                            grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        End If

                        Dim ObjShr As New LDcommonFunctions
                        If (ObjShr.LD_MobileCheck((grvwkradirector.GetRowCellValue(iRowhandle, "DIS_CELLNO")).ToString.Trim) = False) Then
                            grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                            Exit Sub
                        End If
                    End If
                End If

            ElseIf e.PrevFocusedColumn.FieldName = "DIS_PNM" Then
                ' With right 16 equal to "4" and a fourth character "0" in the PAN description,
                ' DIS_PNM may not be left blank. Substring(3, 1) needs at least four characters; a
                ' shorter description throws and ends in the Catch.
                If pub_UserRights(16) = "4" Then
                    If (lo_ctrl.loUsrGenInfo.ctxtGenpan.Properties.AccessibleDescription.Substring(3, 1) = "0") And (grvwkradirector.GetRowCellValue(iRowhandle, "DIS_PNM").ToString.Trim = "") Then

                        Dim dialogresultqert As DialogResult
                        dialogresultqert = DevExpress.XtraEditors.XtraMessageBox.Show("Cannot update Director " & Chr(10) & "Information.", pub_ApplicationName)
                        grvwkradirector.FocusedColumn = e.PrevFocusedColumn
                        Exit Sub
                    End If
                End If
            End If
        Catch ex As Exception
            ' Every exception, including database or lookup failures, is handed to SaveError, and
            ' the handler returns without moving focus back.
            SaveError(ex, Nothing)
        End Try
    End Sub

End Class
