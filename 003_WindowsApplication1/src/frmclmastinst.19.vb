' Event handlers for several DevExpress grid views on the frmclmastinst form. They either
' propagate an edited value to later rows or switch editing on and off. Every handler except the
' segment CellValueChanged one exits while Inscom is empty. When the user leaves the broker-rate
' column of the extra-brokerage grid, the handler offers to copy that rate down to later rows, and
' saletable controls whether that offer is made. Leaving its effective-date column calls
' Searchbrok up to twice, and the results decide whether the date is reset, nothing happens, or a
' copy of the row is appended. Option Compare Text makes the field-name and blank-text comparisons
' below case-insensitive.
Option Compare Text

Imports Oracle.ManagedDataAccess.Client
Imports System.Windows.Forms
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports ZENSATRO.ldclientlevel
Imports System.ServiceModel

Partial Public Class frmclmastinst
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Gate for every handler except the segment CellValueChanged one. An unassigned String is
    ''' Nothing, and VB treats Nothing = "" as True, so the handlers do nothing until this holds
    ''' non-empty text.
    ''' </summary>
    Dim Inscom As String
    ''' <summary>
    ''' When False, leaving the yer_broker_rate column shows no copy prompt. Answering Cancel to
    ''' that prompt sets it False here.
    ''' </summary>
    Dim saletable As Boolean

    ''' <summary>
    ''' Acts on the column the user has just left (e.PrevFocusedColumn), so it runs after a cell
    ''' edit is finished rather than while typing. Any exception, such as a null cell value hitting
    ''' ToString, is passed to HandleException.
    ''' </summary>
    Private Sub grvwextrabrokerage_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwextrabrokerage.FocusedColumnChanged

        Dim rowid As Integer = 0
        Dim newrowtoadd As Integer = 0
        Dim result As Integer = 0
        Dim Value As String = ""

        Try
            If Inscom = "" Then
                Exit Sub
            End If

            If grvwextrabrokerage.DataSource Is Nothing Then
                Exit Sub
            End If

            If leldfirmname.EditValue.ToString.Trim = "" Then Exit Sub
            rowid = grvwextrabrokerage.FocusedRowHandle
            ' An invalid handle leaves the handler; a new-item row is read through its own handle.
            If Not grvwextrabrokerage.IsValidRowHandle(rowid) Then Exit Sub

            If grvwextrabrokerage.GetRowCellValue(rowid, "scheme_cd").ToString.Trim = "" Then Exit Sub

            If e.PrevFocusedColumn Is Nothing Then Exit Sub
            ' Under Option Compare Text this name match ignores case.
            If e.PrevFocusedColumn.FieldName = "yer_broker_rate" Then
                If saletable = False Then Exit Sub
                If RTrim(grvwextrabrokerage.GetRowCellValue(rowid, "yer_broker_rate").ToString) <> "" Then
                    Value = grvwextrabrokerage.GetRowCellValue(rowid, "yer_broker_rate").ToString
                    ' The Integer result is compared with vbYes and vbCancel, whose values equal
                    ' the DialogResult Yes and Cancel values. Answering No leaves the grid and
                    ' saletable unchanged.
                    result = XtraMessageBox.Show("Do you want to set same value for all schemes?", "Warning", MessageBoxButtons.YesNoCancel)

                    If result = vbYes Then
                        ' Only rows below the focused one are updated, and rows with a blank
                        ' scheme_cd are skipped. For example, with rowid 2 and RowCount 5, rows 3
                        ' and 4 are examined. When rowid is the last row, the loop does not run.
                        For newrowtoadd = rowid + 1 To grvwextrabrokerage.RowCount - 1
                            If grvwextrabrokerage.GetRowCellValue(newrowtoadd, "scheme_cd").ToString.Trim <> "" Then
                                grvwextrabrokerage.SetRowCellValue(newrowtoadd, "yer_broker_rate", Value)
                            End If
                        Next
                    ElseIf result = vbCancel Then
                        ' Stops the prompt for later exits from this column until saletable is set
                        ' True again.
                        saletable = False
                    End If
                Else
                    Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("", "")
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "ef_date" Then
                ' A DBNull date cannot feed the CDate comparison or the Date variable below, so
                ' the user is told and the handler stops.
                If IsDBNull(grvwextrabrokerage.GetRowCellValue(rowid, "ef_date")) Then
                    Dim res As DialogResult = DevExpress.XtraEditors.XtraMessageBox.Show("Please Enter effective date", "Information missing")
                    Exit Sub
                End If
                Dim usercode As String = grvwextrabrokerage.GetRowCellValue(rowid, "scheme_cd")
                Dim Scriptcode As String = grvwextrabrokerage.GetRowCellValue(rowid, "script_cd")
                Dim effectivedate As Date = grvwextrabrokerage.GetRowCellValue(rowid, "ef_date")

                ' The row's own effective date is searched first. Searchbrok's Boolean result
                ' alone chooses between resetting ef_date and the second search.
                Dim Result_Found As Boolean = Searchbrok(usercode, Scriptcode, grvwextrabrokerage, rowid, effectivedate, CInt(grvwextrabrokerage.GetRowCellValue(rowid, "bank_cate")), CStr(grvwextrabrokerage.GetRowCellValue(rowid, "yer_broker_rate")), "yer_broker_rate")

                If Result_Found = True Then
                    grvwextrabrokerage.SetRowCellValue(rowid, "ef_date", "01-Jan-2022")
                Else
                    ' The same search is repeated with the fixed date instead of the row's date.
                    ' The string is converted implicitly to the Date parameter.
                    Dim result_notfound As Boolean = Searchbrok(usercode, Scriptcode, grvwextrabrokerage, rowid, "01-Jan-2022", CInt(grvwextrabrokerage.GetRowCellValue(rowid, "bank_cate")), CStr(grvwextrabrokerage.GetRowCellValue(rowid, "yer_broker_rate")), "yer_broker_rate")

                    ' A hit on the fixed date leaves the row untouched.
                    If result_notfound = True Then
                        Exit Sub
                    Else
                        ' A row is appended only when the entered date is earlier than the fixed
                        ' date. Later or equal dates fall through with no change.
                        If CDate(grvwextrabrokerage.GetRowCellValue(rowid, "ef_date")) < #1/1/2022# Then
                            Value = grvwextrabrokerage.GetRowCellValue(rowid, "yer_broker_rate").ToString
                            ' The original focus is saved first because AddNewRow moves focus to
                            ' the new-item row. UpdateCurrentRow then commits that row into the
                            ' data.
                            newrowtoadd = grvwextrabrokerage.FocusedRowHandle
                            grvwextrabrokerage.AddNewRow()
                            grvwextrabrokerage.UpdateCurrentRow()
                            ' The last data row is treated as the row just committed. For example,
                            ' four rows with handles 0 to 3 become five, so newrowhandle is 4.
                            Dim newrowhandle As Integer = grvwextrabrokerage.RowCount - 1
                            With grvwextrabrokerage
                                ' Focus goes back to the original row. rowid still points at that
                                ' row, so the Get calls below read from it while the Set calls
                                ' fill the new row.
                                .FocusedRowHandle = newrowtoadd
                                .SetRowCellValue(newrowhandle, "scheme_cd", .GetRowCellValue(rowid, "scheme_cd"))
                                .SetRowCellValue(newrowhandle, "script_cd", .GetRowCellValue(rowid, "script_cd"))
                                .SetRowCellValue(newrowhandle, "yer_broker_rate", Value)
                                ' The copy carries the fixed date rather than the source date, and
                                ' exch_name is cleared instead of copied.
                                .SetRowCellValue(newrowhandle, "ef_date", "01-Jan-2022")
                                .SetRowCellValue(newrowhandle, "ef_dt_new", .GetRowCellValue(rowid, "ef_dt_new"))
                                .SetRowCellValue(newrowhandle, "rate_units", .GetRowCellValue(rowid, "rate_units"))
                                .SetRowCellValue(newrowhandle, "bank_cate", .GetRowCellValue(rowid, "bank_cate"))
                                .SetRowCellValue(newrowhandle, "exch_name", "")
                            End With
                        End If
                    End If
                End If
            End If

        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Whole-view editing is turned off when the checked cell of the focused row is blank and
    ''' turned on otherwise. The RowCellClick handler below repeats this so a click also
    ''' re-evaluates.
    ''' </summary>
    Private Sub Grvwldexchsettings_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles Grvwldexchsettings.FocusedColumnChanged
        Try
            If Inscom = "" Then Exit Sub
            If Grvwldexchsettings.GetRowCellValue(Grvwldexchsettings.FocusedRowHandle, "") = "" Then
                Grvwldexchsettings.OptionsBehavior.Editable = False
            Else
                Grvwldexchsettings.OptionsBehavior.Editable = True
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    Private Sub Grvwldexchsettings_RowCellClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellClickEventArgs) Handles Grvwldexchsettings.RowCellClick
        Try
            If Inscom = "" Then
                Exit Sub
            End If
            If Grvwldexchsettings.GetRowCellValue(Grvwldexchsettings.FocusedRowHandle, "") = "" Then
                Grvwldexchsettings.OptionsBehavior.Editable = False
            Else
                Grvwldexchsettings.OptionsBehavior.Editable = True
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the two handlers above, this one locks or unlocks per column: only the columns at
    ''' indexes 2 to 7 are changed, and columns 0 and 1 keep their AllowEdit setting.
    ''' </summary>
    Private Sub Grvwldexchsettings_RowClick(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowClickEventArgs) Handles Grvwldexchsettings.RowClick
        Try
            If Inscom = "" Then
                Exit Sub
            End If
            If Grvwldexchsettings.GetRowCellValue(Grvwldexchsettings.FocusedRowHandle, "") = "" Then
                Grvwldexchsettings.Columns(2).OptionsColumn.AllowEdit = False
                Grvwldexchsettings.Columns(3).OptionsColumn.AllowEdit = False
                Grvwldexchsettings.Columns(4).OptionsColumn.AllowEdit = False
                Grvwldexchsettings.Columns(5).OptionsColumn.AllowEdit = False
                Grvwldexchsettings.Columns(6).OptionsColumn.AllowEdit = False
                Grvwldexchsettings.Columns(7).OptionsColumn.AllowEdit = False
            Else
                Grvwldexchsettings.Columns(2).OptionsColumn.AllowEdit = True
                Grvwldexchsettings.Columns(3).OptionsColumn.AllowEdit = True
                Grvwldexchsettings.Columns(4).OptionsColumn.AllowEdit = True
                Grvwldexchsettings.Columns(5).OptionsColumn.AllowEdit = True
                Grvwldexchsettings.Columns(6).OptionsColumn.AllowEdit = True
                Grvwldexchsettings.Columns(7).OptionsColumn.AllowEdit = True
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' CellValueChanging fires while the editor value is still changing, so e.Value is the pending
    ''' value, not yet the stored one. After a Yes answer it is copied to every later row whose
    ''' ef_dt_new is not blank.
    ''' </summary>
    Private Sub grvwldproductinformation_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwldproductinformation.CellValueChanging
        Try
            If Inscom = "" Then Exit Sub
            Dim rowid As Integer = 0
            Dim newrowtoadd As Integer = 0
            Dim Value As String = ""

            If e.Column.FieldName <> "" Then Exit Sub
            If leldfirmname.EditValue.ToString.Trim <> "" Then
                rowid = e.RowHandle
                ' A negative handle, such as the new-item row's, is clamped to 0, so the first
                ' data row's ef_dt_new is checked instead.
                If rowid < 0 Then rowid = 0
                If grvwldproductinformation.GetRowCellValue(rowid, "ef_dt_new").ToString.Trim <> "" Then
                    Value = CStr(e.Value)
                    If XtraMessageBox.Show("", "Warning", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For newrowtoadd = rowid + 1 To grvwldproductinformation.RowCount - 1
                            If grvwldproductinformation.GetRowCellValue(newrowtoadd, "ef_dt_new").ToString.Trim <> "" Then
                                grvwldproductinformation.SetRowCellValue(newrowtoadd, "", Value.ToString)
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Runs after the edit is committed and touches only the changed row. It writes back into that
    ''' row when both checks find blank text.
    ''' </summary>
    Private Sub grvwldsegmentinformation_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwldsegmentinformation.CellValueChanged
        If grvwldsegmentinformation.GetRowCellValue(e.RowHandle, "").ToString.Trim = "" Then
            If grvwldsegmentinformation.GetRowCellValue(e.RowHandle, "").ToString.Trim = "" Then
                grvwldsegmentinformation.SetRowCellValue(e.RowHandle, "", "")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The Inscom check and the local setup sit outside the Try here, unlike the
    ''' product-information handler above.
    ''' </summary>
    Private Sub grvwldsegmentinformation_CellValueChanging(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grvwldsegmentinformation.CellValueChanging
        If Inscom = "" Then Exit Sub
        Dim rowid As Integer = 0
        Dim newrowtoadd As Integer = 0
        Dim Value As String = ""

        Try
            If e.Column.FieldName <> "" Then Exit Sub
            If leldfirmname.EditValue.ToString.Trim <> "" Then
                rowid = e.RowHandle
                If rowid < 0 Then rowid = 0
                If grvwldsegmentinformation.GetRowCellValue(rowid, "").ToString.Trim <> "" Then
                    Value = CStr(e.Value)
                    If XtraMessageBox.Show("", "Warning", MessageBoxButtons.YesNo) = DialogResult.Yes Then
                        For newrowtoadd = rowid + 1 To grvwldsegmentinformation.RowCount - 1
                            If grvwldsegmentinformation.GetRowCellValue(newrowtoadd, "").ToString.Trim <> "" Then
                                ' Only the first character of the pending value is copied. For
                                ' example, "Yes" becomes "Y". An empty value makes Substring
                                ' raise, and the Catch passes that to HandleException.
                                grvwldsegmentinformation.SetRowCellValue(newrowtoadd, "", Value.ToString.Substring(0, 1))
                            End If
                        Next
                    End If
                End If
            End If
        Catch ex As Exception
            HandleException(ex, Nothing)
        End Try
    End Sub

    End Class
