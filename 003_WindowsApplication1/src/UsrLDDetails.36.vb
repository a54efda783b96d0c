' Code behind a user control for bank detail entry. It has an Add-mode duplicate check that
' queries LD_BANKDETAILS by fer_id and emp_code, validation handlers that enable the date and
' place editors once their ID text is filled in, and grid handlers that decide which bank detail
' cells may be edited and that append a new row after a completed last row. Each event handler
' returns early while AppInfo.LDInfo.MProSubPopupYesOrNo is empty, so that flag must be set before
' any of them has an effect. Exceptions are logged through AppInfo.LogException and not rethrown.
' Option Compare Text makes every string comparison below case-insensitive.
Option Compare Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Repository
Imports System.ComponentModel
Imports CCMService.Entity
Imports System.ServiceModel
Imports CCMService.Common
Imports TORVEDOR.DataAccessTier
Imports DevExpress.XtraGrid.Columns
Partial Public Class UsrLDDetails
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Written only by MCheckFilerNameDuplication_BANKDETAIL in this file, and kept between calls.
    ''' </summary>
    Dim MEmpCode As String
    ''' <summary>
    ''' Only Add mode runs a lookup. Any other mode or a Nothing table leaves the result at its
    ''' default of False; a caught exception returns True. MEmpCode is cleared and then receives the fer_id of the
    ''' first matching row, not an emp_code.
    ''' </summary>
    Private Function MCheckFilerNameDuplication_BANKDETAIL(ByVal AOpMode As String, Optional ByVal AEmpcode As String = "", Optional ByRef AFerId As String = "", Optional ByVal AFerName As String = "", Optional ByVal AOldFerName As String = "") As Boolean
        Dim vSqlStr As String = String.Empty
        Dim vDuplicateRecord As String = String.Empty
        Dim DtFerid As DataTable
        Try
            Select Case AOpMode
                Case FormMode.Add.ToString
                    MEmpCode = ""
                    ' AFerId is ByRef, so when it is empty the caller's variable receives the
                    ' trimmed lookup value. A Nothing EditValue throws here, and the Catch turns
                    ' that into True.
                    If AFerId = "" Then
                        AFerId = leldfirmname.EditValue.ToString.Trim
                    End If
                    vSqlStr = String.Empty
                    vSqlStr = vSqlStr & " SELECT fer_id,fer_name FROM LD_BANKDETAILS"
                    ' Single quotes are doubled so that each value stays inside its SQL literal.
                    ' For example, O'Neil becomes O''Neil.
                    vSqlStr = vSqlStr & " where fer_id='" & Replace(AFerId, "'", "''") & "'"
                    vSqlStr = vSqlStr & " and emp_code='" & Replace(AEmpcode, "'", "''") & "'"
                    ' A random number is added as a trailing SQL line comment, so the statement
                    ' text differs on each call. The plain statement is logged before it is
                    ' encrypted, and the same IsEncrypt flag is passed on to MCreateDataTable.
                    If AppInfo.IsEncrypt = 1 Then
                        AppInfo.SqlRandomKey = CStr(Rnd())
                        vSqlStr = vSqlStr & " --" & AppInfo.SqlRandomKey
                        Logger.WriteLog(LogCategory.Debug, "Before Encrypt Sql:" & vSqlStr)
                        vSqlStr = CommonCryptoEngine.EncryptSql(vSqlStr, "ENCRYPTION_KEY_PLACEHOLDER")
                    End If
                    ' vDuplicateRecord goes in as an argument but is not read afterwards.
                    DtFerid = MCreateDataTable(vSqlStr, AppInfo.ClientName, AppInfo.Datasource, AppInfo.SysProgramCode(0), vDuplicateRecord, AppInfo.IsEncrypt)
                    If DtFerid IsNot Nothing Then
                        If DtFerid.Rows.Count > 0 Then
                            MEmpCode = DtFerid.Rows(0)("fer_id").ToString()
                            MCheckFilerNameDuplication_BANKDETAIL = True
                        Else
                            MCheckFilerNameDuplication_BANKDETAIL = False
                        End If
                    End If
                    DtFerid = Nothing
            End Select
        Catch ex As Exception
            AppInfo.LogException(ex, Nothing)
            ' Any failure reports True, the same result as a duplicate that was found.
            MCheckFilerNameDuplication_BANKDETAIL = True
        End Try

    End Function
    Private Sub ctxtldvoterid_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldvoterid.Validating
        Try
            If (AppInfo.LDInfo.MProSubPopupYesOrNo = "") Then
                Exit Sub
            End If
            ' This only enables the editors. Clearing the text later does not disable them again,
            ' unlike the registration handler.
            If ctxtldvoterid.Text.ToString.Trim <> "" Then
                ddpldvoteridissueddate.Enabled = True
                ctxtvoteridissuedplace.Enabled = True
            End If
        Catch ex As Exception
            AppInfo.LogException(ex, Nothing)
        End Try
    End Sub

    Private Sub ctxtldrationcardno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldrationcardno.Validating
        Try
            If (AppInfo.LDInfo.MProSubPopupYesOrNo = "") Then
                Exit Sub
            End If
            If ctxtldrationcardno.Text.ToString.Trim <> "" Then
                ddpldrationcardissueddate.Enabled = True
                ctxtldrationcardissuedplace.Enabled = True

            End If

        Catch ex As Exception
            AppInfo.LogException(ex, Nothing)
        End Try

    End Sub

    Private Sub ctxtldregistrationno_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctxtldregistrationno.Validating
        Try
            If (AppInfo.LDInfo.MProSubPopupYesOrNo = "") Then
                Exit Sub
            End If
            ' Text is read late-bound from whichever control raised the event, and a blank value
            ' disables the date editor.
            If sender.Text.ToString.Trim <> "" Then
                ddpldregistrationdate.Enabled = True
            Else
                ddpldregistrationdate.Enabled = False
            End If

        Catch ex As Exception
            AppInfo.LogException(ex, Nothing)
        End Try
    End Sub
    Private Sub grVwldbankdetails_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwldbankdetails.ShowingEditor
        Try
            ' The handle is captured before the early exit and is used by the last rule below.
            Dim vCurRowhandle As Integer
            vCurRowhandle = grVwldbankdetails.FocusedRowHandle
            If (AppInfo.LDInfo.MProSubPopupYesOrNo = "") Then
                Exit Sub
            End If
            ' Row handle 0 allows only the serial and IFSC columns. On other rows, any column
            ' except LDBNKDTL_SLNO is editable only when that row's LDBNKDTL_SLNO is not DBNull,
            ' and the LDBNKDTL_SLNO column itself keeps its incoming Cancel value.
            If grVwldbankdetails.FocusedRowHandle = 0 Then
                If grVwldbankdetails.FocusedColumn.FieldName = "BANK_AC_DETAIL_SLNO" Or grVwldbankdetails.FocusedColumn.FieldName = "ld_bnk_ac_dtl_bnk_ifsc_code" Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If
            Else
                If grVwldbankdetails.FocusedColumn.FieldName <> "LDBNKDTL_SLNO" Then
                    If IsDBNull(grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "LDBNKDTL_SLNO")) = True Then
                        e.Cancel = True
                    Else
                        e.Cancel = False
                    End If
                End If
            End If
            ' The rules below run in order and override earlier results. For example, an IFSC cell
            ' on row 0 is still blocked unless the status is SAVE.
            If grVwldbankdetails.FocusedColumn.FieldName = "ld_bnk_ac_dtl_bnk_ifsc_code" Then
                ' A status of " save " trims and uppercases to SAVE, so the cell is editable.
                ' "Saved" or a DBNull value, which gives an empty string, cancels editing. A
                ' Nothing value throws, and Cancel then keeps its earlier value.
                e.Cancel = Not (grVwldbankdetails.GetRowCellValue(grVwldbankdetails.FocusedRowHandle, "ld_bnk_ac_dtl_status").ToString.ToUpper.Trim.Equals("SAVE"))
            End If
            ' Both comparisons ignore case because of Option Compare Text.
            If AppInfo.UserInfo(16) = "CCMMISUSER" And AppInfo.LDInfo.MProSubPopupYesOrNo = "Y" Then
                If grVwldbankdetails.FocusedColumn.FieldName = "LD_BANK_DTL_ACTIVE_STATUS" Then
                    e.Cancel = True
                End If
            End If
            ' This runs last, so row 0's BANKDETAIL_UNIQUE_ID cell stays editable whatever the
            ' earlier rules decided.
            If vCurRowhandle = 0 And grVwldbankdetails.FocusedColumn.FieldName = "BANKDETAIL_UNIQUE_ID" Then
                e.Cancel = False
            End If

        Catch ex As Exception
            AppInfo.LogException(ex, Nothing)

        End Try

    End Sub
    Private Sub grVwldbankdetails_ValidateRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.ValidateRowEventArgs) Handles grVwldbankdetails.ValidateRow
        Try

            If (AppInfo.LDInfo.MProSubPopupYesOrNo = "") Then
                Exit Sub
            End If
            Dim RowHandle As Integer
            ' This is the handle of the last row. For example, with 3 rows it is 2.
            RowHandle = grVwldbankdetails.RowCount - 1

            ' Only a focused last row with a non-blank LDBNKDTL_SLNO grows the grid.
            If RowHandle = grVwldbankdetails.FocusedRowHandle Then

                Dim vCurRowHandle As Integer
                vCurRowHandle = grVwldbankdetails.FocusedRowHandle
                Dim SlNo As String
                SlNo = grVwldbankdetails.GetRowCellValue(vCurRowHandle, "LDBNKDTL_SLNO").ToString.Trim
                If SlNo <> "" Then
                    ' AddNewRow is called late-bound on the sender view. The value is then written
                    ' to the validated row, whose handle was captured before the new row was
                    ' added.
                    sender.AddNewRow()
                    grVwldbankdetails.UpdateCurrentRow()
                    grVwldbankdetails.FocusedRowHandle = grVwldbankdetails.RowCount - 1
                    grVwldbankdetails.SetRowCellValue(vCurRowHandle, "ld_bank_dtl_fer_idRev", "0")
                End If
            End If

        Catch ex As Exception
            AppInfo.LogException(ex, Nothing)
        End Try

    End Sub
End Class
