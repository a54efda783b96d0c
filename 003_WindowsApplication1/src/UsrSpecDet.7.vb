' Handles editing of the grvwcddother grid, and only when appname(16) equals GlobalVariables.sINA.
' Leaving the clnvhscd date column fills the expiry column. Leaving the clnvhsed column, or
' opening the hiscd editor, rebinds the shared objmainform.rpivhcd checklist, and keys add or
' delete rows. Each lookup builds SQL against tblhis; on Oracle that SQL gets a random suffix
' condition and is encrypted before ClsRecordingCoverage or clsselemprgms runs it. The row's
' clnvtype value, '0' or '1', chooses which result column is used, and any other value shows
' Cons_VOUCHER_EMPTY and stops. Option Compare Text makes each string comparison with = or <> here
' case-insensitive, including field names and type codes.
Option Compare Text
Imports System.Data.OleDb
Imports System.Drawing.Imaging
Imports DevExpress.DXperience.Demos
Imports DevExpress.Charts.Model
Imports DevExpress.Office.DrawingML
Imports System.ComponentModel
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraDataLayout.DesignTimeTabbedGroups
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraEditors.Controls
Imports LdSchil
Imports CCMService.Common
Partial Public Class UsrSpecDet
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs after focus leaves a column, so e.PrevFocusedColumn is the cell just edited. It does
    ''' nothing when objmainform.g_medrec is empty. Exceptions, including Rows(0) on an empty result
    ''' in the clnvhsed branch, go to WriteErrorLog rather than to the user.
    ''' </summary>
    Private Sub grvwcddother_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwcddother.FocusedColumnChanged
        If objmainform.g_medrec = "" Then
            Exit Sub
        End If
        Try
            If Not appname(16) = GlobalVariables.sINA Then
                Exit Sub
            End If
            If grvwcddother.FocusedRowHandle >= 0 Then
                Dim strsql As String = ""
                Dim data As DataTable = Nothing
                Dim rtn As String = ""
                If e.PrevFocusedColumn.FieldName = clnvhscd.FieldName Then
                    If grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvhscd.FieldName) <> "" Then
                        Dim datefr As Date
                        Dim add As Integer = 0
                        strsql = ""
                        data = Nothing
                        ' The lookup keys on the row's clnvhsed code, not on the clnvhscd date
                        ' just left. Apostrophes are doubled so the code stays a single SQL
                        ' literal.
                        strsql = "select * from tblhis where hiscd='" + grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvhsed.FieldName).ToString.Replace("'", "''") + "'"
                        ' On Oracle a condition built from sqlcmke and a fresh Rnd() value is
                        ' appended. The text is logged before and after encryption, and the
                        ' encrypted text is what gets sent; other providers receive the plain SQL.
                        If nsions = sOracle Then
                            tmp = CStr(Rnd())
                            strsql = strsql + " and " & sqlcmke & tmp
                            Logger.WriteLog(LogCategory.Debug, "Bf clrecry Qry:" + strsql)
                            strsql = CommonCryptoEngine.EncryptSql(strsql, "YOUR_SQL_KEY")
                            Logger.WriteLog(LogCategory.Debug, "Af clrecry Qry:" + strsql)
                        End If
                        data = ClsRecordingCoverage.ClsModifyRecordingCoverageDataTable(strsql, userguid, hospitalguid, gAppID(0), rtn, nsions)
                        ' With no matching tblhis row, the expiry cell is left as it was.
                        If data.Rows.Count > 0 Then
                            ' Type '0' takes the first column of the result row and type '1' takes
                            ' the fourth; the value must convert to an Integer count of months.
                            If grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvtype.FieldName).ToString = "0" Then
                                add = data.Rows(0)(0)
                            ElseIf grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvtype.FieldName).ToString = "1" Then
                                add = data.Rows(0)(3)
                            Else
                                Dim iTugas As DialogResult = ShowMessage(Cons_VOUCHER_EMPTY, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                                Exit Sub
                            End If
                            datefr = CDate(grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvhscd.FieldName).ToString)
                            Dim dateTo As Date
                            ' Example: a start of 15 January plus 6 months gives 15 July.
                            ' AddMonths clamps to the month's end, so 31 January plus 1 month
                            ' gives the last day of February.
                            dateTo = CDate(datefr.AddMonths(add).ToString)
                            ' The expiry is written back as text in the ConvertDate format, not as
                            ' a Date.
                            grvwcddother.SetRowCellValue(grvwcddother.FocusedRowHandle, clnvhsexpdt.FieldName, dateTo.ToString(ConvertDate))
                        End If
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = clnvhsed.FieldName Then

                    ' Leaving the clnvhsed column reloads the voucher-code choices for this row.
                    If grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvhsed.FieldName) <> "" Then

                        strsql = ""
                        data = Nothing
                        Dim add As String = ""
                        strsql = "select BLOODSTEREQ,BLOODCONREQ from tblhis where hiscd='" + grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvhsed.FieldName).ToString.Replace("'", "''") + "'"
                        If nsions = sOracle Then
                            tmp = CStr(Rnd())
                            strsql = strsql + " and " & sqlcmke & tmp
                            Logger.WriteLog(LogCategory.Debug, "Bf clrecry Qry:" + strsql)
                            strsql = CommonCryptoEngine.EncryptSql(strsql, "YOUR_SQL_KEY")
                            Logger.WriteLog(LogCategory.Debug, "Af clrecry Qry:" + strsql)
                        End If
                        data = ClsRecordingCoverage.ClsModifyRecordingCoverageDataTable(strsql, userguid, hospitalguid, gAppID(0), rtn, nsions)
                        ' Type '0' takes BLOODSTEREQ and '1' takes BLOODCONREQ; the chosen value
                        ' is handled as a comma-separated list of codes.
                        If grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvtype.FieldName).ToString = "0" Then
                            add = data.Rows(0)(0)
                        ElseIf grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvtype.FieldName).ToString = "1" Then
                            add = data.Rows(0)(1)
                        Else
                            ShowMessage(Cons_VOUCHER_EMPTY, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                            Exit Sub
                        End If
                        ' Apostrophes stored in the list are removed here, because BuildCodeList
                        ' adds its own quoting.
                        add = add.Replace("'", "")
                        ' fill vhcd
                        strsql = ""
                        data = Nothing
                        Dim chkedit = objmainform.rpivhcd
                        ' The checklist source is cleared and reloaded for the voucher code this
                        ' row holds.
                        chkedit.DataSource = Nothing
                        ' Right after clearing, this test is always true, so the query runs on
                        ' every pass.
                        If chkedit.DataSource Is Nothing Then

                            strsql = "select * from tblhis where voucheractive='T' and hiscd in(" + BuildCodeList(add) + ") "
                            If nsions = sOracle Then
                                tmp = CStr(Rnd())
                                strsql = strsql + " and " & sqlcmke & tmp
                                Logger.WriteLog(LogCategory.Debug, "Bf clrecry Qry:" + strsql)
                                strsql = CommonCryptoEngine.EncryptSql(strsql, "YOUR_SQL_KEY")
                                Logger.WriteLog(LogCategory.Debug, "Af clrecry Qry:" + strsql)
                            End If

                            ' Only tblhis rows with voucheractive 'T' whose hiscd is in the list
                            ' become choices, shown and stored by hiscd.
                            chkedit.DataSource = clsselemprgms(strsql, nsions)
                            chkedit.DisplayMember = "hiscd"
                            chkedit.ValueMember = "hiscd"
                            chkedit.ShowPopupShadow = False
                            chkedit.TextEditStyle = TextEditStyles.HideTextEditor
                            chkedit.NullText = ""
                        End If
                        chkedit = Nothing
                        ' The repository item lives on objmainform and is shared, so rebinding it
                        ' changes the choices for every row that uses this column.
                        grvwcddother.Columns("hiscd").ColumnEdit = objmainform.rpivhcd

                    End If
                End If
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Does nothing unless the INA check passes and a data row is focused.
    ''' </summary>
    Private Sub grvwcddother_KeyDown(sender As Object, e As KeyEventArgs) Handles grvwcddother.KeyDown
        If Not appname(16) = GlobalVariables.sINA Then
            Exit Sub
        End If
        If grvwcddother.FocusedRowHandle < 0 Then
            Exit Sub
        End If
        Try
            ' KeyData includes modifier keys, so only a bare Enter matches. RowCount.ToString - 1
            ' is converted back to a number, so with 5 rows only handle 4 adds a row.
            If e.KeyData = Keys.Return And grvwcddother.FocusedRowHandle = grvwcddother.RowCount.ToString - 1 Then
                grvwcddother.AddNewRow()
            ElseIf e.KeyData = (Keys.Control Or Keys.D) Then
                ' Ctrl+D deletes every selected row, not just the focused one, and asks for no
                ' confirmation.
                grvwcddother.DeleteSelectedRows()
            End If
        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the hiscd checklist each time its editor is about to open, so the choices follow
    ''' the focused row's clnvhsed code and type even when the column-change handler has not run.
    ''' e.Cancel is never set, so the editor still opens after the Cons_VOUCHER_EMPTY message.
    ''' </summary>
    Private Sub grvwcddother_ShowingEditor(sender As Object, e As CancelEventArgs) Handles grvwcddother.ShowingEditor
        Try
            Dim strsql As String = ""
            Dim data As DataTable = Nothing
            Dim rtn As String = ""

            If Not appname(16) = GlobalVariables.sINA Then
                Exit Sub
            End If
            If grvwcddother.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            If grvwcddother.FocusedColumn.FieldName = "hiscd" Then
                strsql = ""
                data = Nothing
                Dim hiscd As String = ""
                ' This is the same BLOODSTEREQ/BLOODCONREQ lookup as in the column-change handler,
                ' keyed on the row's clnvhsed code.
                strsql = "select BLOODSTEREQ,BLOODCONREQ from tblhis where hiscd='" + grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvhsed.FieldName).ToString.Replace("'", "''") + "'"
                If nsions = sOracle Then
                    tmp = CStr(Rnd())
                    strsql = strsql + " and " & sqlcmke & tmp
                    Logger.WriteLog(LogCategory.Debug, "Bf clrecry Qry:" + strsql)
                    strsql = CommonCryptoEngine.EncryptSql(strsql, "YOUR_SQL_KEY")
                    Logger.WriteLog(LogCategory.Debug, "Af clrecry Qry:" + strsql)
                End If
                data = ClsRecordingCoverage.ClsModifyRecordingCoverageDataTable(strsql, userguid, hospitalguid, gAppID(0), rtn, nsions)
                If grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvtype.FieldName).ToString = "0" Then
                    ' Unlike the column-change handler, this code does not strip apostrophes from
                    ' the value; BuildCodeList only trims them from the ends of each item.
                    hiscd = data.Rows(0)(0)
                ElseIf grvwcddother.GetRowCellValue(grvwcddother.FocusedRowHandle, clnvtype.FieldName).ToString = "1" Then
                    hiscd = data.Rows(0)(1)
                Else
                    ShowMessage(Cons_VOUCHER_EMPTY, Nothing, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
                    Exit Sub
                End If

                ' fill vhcd
                strsql = ""
                data = Nothing
                Dim chkedit = objmainform.rpivhcd
                ' As in the column-change handler, the shared checklist is cleared and queried
                ' again for the focused row's voucher code.
                chkedit.DataSource = Nothing
                If chkedit.DataSource Is Nothing Then

                    strsql = "select * from tblhis where voucheractive='T' and hiscd in(" + BuildCodeList(hiscd) + ") "
                    If nsions = sOracle Then
                        tmp = CStr(Rnd())
                        strsql = strsql + " and " & sqlcmke & tmp
                        Logger.WriteLog(LogCategory.Debug, "Bf clrecry Qry:" + strsql)
                        strsql = CommonCryptoEngine.EncryptSql(strsql, "YOUR_SQL_KEY")
                        Logger.WriteLog(LogCategory.Debug, "Af clrecry Qry:" + strsql)
                    End If
                    chkedit.DataSource = clsselemprgms(strsql, nsions)
                    chkedit.DisplayMember = "hiscd"
                    chkedit.ValueMember = "hiscd"
                    chkedit.ShowPopupShadow = False
                    chkedit.TextEditStyle = TextEditStyles.HideTextEditor
                    chkedit.NullText = ""
                End If
                chkedit = Nothing
                grvwcddother.Columns("hiscd").ColumnEdit = objmainform.rpivhcd

            End If

        Catch ex As Exception
            WriteErrorLog(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a comma-separated code list into quoted SQL literals for an IN clause, so "A, 'B'"
    ''' becomes "'A','B'". Each item loses surrounding spaces and apostrophes, and any inner
    ''' apostrophe is doubled. Null or empty input returns an empty string.
    ''' </summary>
    Private Shared Function BuildCodeList(codes As String) As String
        If String.IsNullOrEmpty(codes) Then
            Return ""
        End If
        Dim items As String() = codes.Split(","c)
        For i As Integer = 0 To items.Length - 1
            items(i) = "'" + items(i).Trim().Trim("'"c).Trim().Replace("'", "''") + "'"
        Next
        Return String.Join(",", items)
    End Function
End Class
