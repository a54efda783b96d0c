' A user control for entering journal voucher details. Picking a scheme looks up its number from
' ldscheme, puts it in ntxtJrgjvAmt and locks that field. Validating handlers pass focus from
' editor to editor through the header fields and into the bank grid. In the bank grid, leaving the
' MICR column fills in the bank name. In the firm/exchange grid, the party code on a ticked row
' must match the firm chosen on frmLDMaster.loUsrLDDetails or frmLDMaster.lcAllFirmCode, and its
' exchange must appear in LDJVEXCH; F2 opens a search for that exchange. Option Compare Text makes
' every string = and <> here ignore case, so firm codes match regardless of case.
Option Compare Text
Imports DevExpress.XtraEditors
Imports System.Windows.Forms
Imports CCMService.Entity
Imports CCMService.Authentication
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Public Class UsrJVDetails
    ''' <summary>
    ''' Only the first matching row is used. The scheme text has its single quotes doubled before it
    ''' goes into the SQL literal.
    ''' </summary>
    Private Sub geSchemeDescription_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles geSchemeDescription.Validating
        Dim lcISIN As String = ""
        Dim lcCompanyname As String = ""
        Dim ds As New DataTable
        Try
            ' A blank scheme returns at once and leaves ntxtJrgjvAmt and its Enabled state as they
            ' were.
            If sender.Text.Trim = "" Then
                Exit Sub
            End If
            lcISIN = ""
            lcISIN += " Select NJRGSCHEMENO,CSCHEME "
            lcISIN += " from ldscheme  where CSCHEME = '" & Replace(sender.Text, "'", "''") & "' "
            ds = Get_Data_Table(lcISIN, onConStr, onConPsw, onServerpath(0), lcCompanyname, Nothing)
            ' If no scheme matches, the amount field keeps its old value and stays editable.
            If Not (ds Is Nothing) Then
                If ds.Rows.Count > 0 Then
                    ntxtJrgjvAmt.Text = ds.Rows(0)("NJRGSCHEMENO").ToString()
                    ntxtJrgjvAmt.Enabled = False
                End If
            End If
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

#Region "Narration"
    ''' <summary>
    ''' These Validating handlers form a fixed focus order: amount to firm number, then series to
    ''' exchange to narration to the bank grid. The Boolean from Focus is never checked.
    ''' </summary>
    Private Sub ntxtJrgjvAmt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ntxtJrgjvAmt.Validating
        Dim bool As Boolean = cboVelnedexFirmNumber.Focus()
    End Sub

    Private Sub cboVelnedexJVSeries_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboVelnedexJVSeries.Validating
        Dim bool As Boolean = cboVelnedexJVExchange.Focus()
    End Sub

    Private Sub cboVelnedexJVExchange_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cboVelnedexJVExchange.Validating
        Dim bool As Boolean = mnoVelnedexJvNarration.Focus()
    End Sub

    Private Sub mnoVelnedexJvNarration_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles mnoVelnedexJvNarration.Validating
        Dim bool As Boolean = grVwVelnedexBankDetails.Focus()
    End Sub
#End Region

#Region "Velnedex Bank Details"

    ''' <summary>
    ''' The bank name is looked up when the user leaves the LMICRCODE column, not on every
    ''' keystroke. It is written to SBANKNAME only when the lookup result is non-blank, so an
    ''' unknown MICR code leaves any bank name already typed in place.
    ''' </summary>
    Private Sub grVwVelnedexBankDetails_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwVelnedexBankDetails.FocusedColumnChanged
        Try
            If frmLDMaster.loginid = "" Then
                Exit Sub
            End If
            ' Negative handles belong to special rows, such as the new-item row, which hold no
            ' data to look up.
            If grVwVelnedexBankDetails.FocusedRowHandle < 0 Then Exit Sub


            Dim lcstr As String = ""
            Dim fv As New clsValidate
            Dim lcDesc As String = ""

            ' PrevFocusedColumn is the column just left. Moving from MICR to any other column
            ' triggers the lookup.
            If e.PrevFocusedColumn.FieldName = "LMICRCODE" Then
                If grVwVelnedexBankDetails.GetRowCellValue(grVwVelnedexBankDetails.FocusedRowHandle, "LMICRCODE").ToString.Trim <> "" Then
                    lcstr = ""
                    lcstr += " SELECT SBANKNAME "
                    lcstr += "   FROM LDIFSCODESROW"
                    lcstr = lcstr & " WHERE LMICRCODE='" & Replace(grVwVelnedexBankDetails.GetRowCellValue(grVwVelnedexBankDetails.FocusedRowHandle, "LMICRCODE").ToString.Trim(), "'", "''") & "' "
                    lcDesc = fv.GetRecord(lcstr, 0)
                    If lcDesc.Trim <> "" Then
                        grVwVelnedexBankDetails.SetRowCellValue(grVwVelnedexBankDetails.FocusedRowHandle, "SBANKNAME", lcDesc)
                    End If
                End If
            End If

        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

#End Region

#Region ""
    ''' <summary>
    ''' The fields are cleared only when the box becomes checked; unchecking restores nothing.
    ''' Assigning 0 to Text stores the string "0".
    ''' </summary>
    Private Sub chkclearjvdetails_CheckedChanged(sender As Object, e As EventArgs) Handles chkclearjvdetails.CheckedChanged
        If chkclearjvdetails.CheckState = CheckState.Checked Then
            ntxtJrgjvAmt.Text = 0
            cboVelnedexFirmNumber.Text = ""
            cboVelnedexJVExchange.Text = ""
            cboVelnedexJVSeries.Text = ""
            mnoVelnedexJvNarration.Text = ""
            geSchemeDescription.Text = ""
            ' Both Text and EditValue are blanked so the lookup editor holds no selected scheme.
            geSchemeDescription.EditValue = ""
        End If
    End Sub

    Private Sub grVwJVfirmexch_CellValueChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.CellValueChangedEventArgs) Handles grVwJVfirmexch.CellValueChanged
        Dim ls As String = ""
        Dim lc As String = ""
        If frmLDMaster.loginid = "" Then Exit Sub
        ' Changes made while mcAuthImport is set are not checked, so rows loaded in bulk skip the
        ' firm check.
        If mcAuthImport = True Then Exit Sub
        Try
            If grConJVfirmexch.DataSource Is Nothing Then Exit Sub
            Dim rowHandler As Integer = e.RowHandle


            ' The cell text is compared to the number 0 through late binding, so a "0" text counts
            ' as unticked and the handler stops.
            If grVwJVfirmexch.GetRowCellValue(rowHandler, "NSELECTED").ToString() = 0 Then Exit Sub
            If grVwJVfirmexch.GetRowCellValue(rowHandler, "SPARTI").ToString().Trim <> "" Then
                Dim lcpartycodeJV As String = grVwJVfirmexch.GetRowCellValue(rowHandler, "SPARTI").ToString().Trim
                If lcpartycodeJV <> frmLDMaster.loUsrLDDetails.leldfirmname.EditValue.ToString().Trim And lcpartycodeJV <> frmLDMaster.lcAllFirmCode Then
                    Dim confirm As DialogResult = XtraMessageBox.Show("Invalid Firm or broker found", "Confirm")
                    ' Resetting NSELECTED raises CellValueChanged again. That second call stops at
                    ' the NSELECTED = 0 test above, so it does not loop.
                    grVwJVfirmexch.SetRowCellValue(rowHandler, "NSELECTED", 0)
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' This repeats the firm check from CellValueChanged when the user leaves the SPARTI or
    ''' NSELECTED column. It also validates the exchange when the user leaves SJVEXCHG. Rows that
    ''' are unticked or have a blank party are skipped.
    ''' </summary>
    Private Sub grVwJVfirmexch_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwJVfirmexch.FocusedColumnChanged
        Dim dt As DataTable
        Dim ls As String = ""
        Dim lc As String = ""
        If frmLDMaster.loginid = "" Then Exit Sub
        Try
            If grConJVfirmexch.DataSource Is Nothing Then Exit Sub
            Dim rowHandler As Integer = grVwJVfirmexch.FocusedRowHandle


            If grVwJVfirmexch.GetRowCellValue(rowHandler, "NSELECTED").ToString() = 0 Then Exit Sub
            If grVwJVfirmexch.GetRowCellValue(rowHandler, "SPARTI").ToString().Trim <> "" Then
                If e.PrevFocusedColumn.FieldName = "SPARTI" Or e.PrevFocusedColumn.FieldName = "NSELECTED" Then
                    Dim lcpartycodeJV As String = grVwJVfirmexch.GetRowCellValue(rowHandler, "SPARTI").ToString().Trim
                    If lcpartycodeJV <> frmLDMaster.loUsrLDDetails.leldfirmname.EditValue.ToString().Trim And lcpartycodeJV <> frmLDMaster.lcAllFirmCode Then
                        Dim confirm As DialogResult = XtraMessageBox.Show("Invalid Firm or broker found", "Confirm")
                        grVwJVfirmexch.SetRowCellValue(rowHandler, "NSELECTED", 0)
                        Exit Sub
                    End If
                Else
                    If e.PrevFocusedColumn.FieldName = "SJVEXCHG" Then
                        Dim lcpartycodeJV As String = grVwJVfirmexch.GetRowCellValue(rowHandler, "SPARTI").ToString().Trim
                        Dim lcJVEXCHG As String = grVwJVfirmexch.GetRowCellValue(rowHandler, "SJVEXCHG").ToString()
                        ls = ""
                        ls += " select SJVEXCHG "
                        ls = ls & "  FROM LDJVEXCH WHERE SPARTI='" & Replace(lcpartycodeJV, "'", "''") & "' "
                        ls = ls & "AND SJVEXCHG='" & Replace(lcJVEXCHG, "'", "''") & "' "
                        ' The party and exchange pair must exist in LDJVEXCH. If the query returns
                        ' Nothing, the value is accepted unchecked.
                        dt = Get_Data_Table(ls, onConStr, onConPsw, onServerpath(0), lc, Nothing)
                        If Not (dt Is Nothing) Then
                            If dt.Rows.Count = 0 Then
                                Dim confirm As DialogResult = XtraMessageBox.Show("Exchange code :" & lcpartycodeJV, "Confirm")
                                ' A pair that is not found has its exchange cleared, so the user
                                ' must choose again.
                                grVwJVfirmexch.SetRowCellValue(rowHandler, "SJVEXCHG", "")
                                Exit Sub
                            End If
                        End If
                        dt = Nothing
                    End If
                End If


            End If

        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub


    Private Sub grVwJVfirmexch_RowCellStyle(sender As Object, e As DevExpress.XtraGrid.Views.Grid.RowCellStyleEventArgs) Handles grVwJVfirmexch.RowCellStyle
        Try
            If grVwJVfirmexch.DataSource Is Nothing Then Exit Sub
            ' The style is applied per cell on each paint. Ticked rows take the view's "Hotcolor"
            ' appearance so selected firms stand out.
            If grVwJVfirmexch.GetRowCellValue(e.RowHandle, "NSELECTED") = 1 Then
                e.Appearance.Assign(grVwJVfirmexch.GetViewInfo().PaintAppearance.GetAppearance("Hotcolor"))
            End If
        Catch ex As Exception
            ShowError(ex, Nothing)
        End Try
    End Sub


    ''' <summary>
    ''' The handler is attached to the Repoldjvexch repository editor, so it fires only while a cell
    ''' using that editor is being edited.
    ''' </summary>
    Private Sub grVwJVfirmexch_KeyDown(sender As Object, e As KeyEventArgs) Handles Repoldjvexch.KeyDown
        Dim Frm As frmCommonSearch = Nothing
        If frmLDMaster.loginid = "" Then Exit Sub
        Try
            If grVwJVfirmexch.FocusedColumn.FieldName = "SJVEXCHG" Then
                If e.KeyCode = Keys.F2 Then
                    ' An exchange can be searched only on a ticked row.
                    If grVwJVfirmexch.GetRowCellValue(grVwJVfirmexch.FocusedRowHandle, "NSELECTED") = 0 Then
                        XtraMessageBox.Show("Please select the record", pcMsgCaption)
                        Exit Sub
                    End If
                    ' pcSearchString and pcSearchParam are shared values set just before the
                    ' dialog opens. The party code is the parameter, and pcSearchString is blanked
                    ' once the dialog closes.
                    pcSearchString = "SELECT DISTINCT A.SJVEXCHG,A.SJVEXCHG FROM LDJVEXCH A"
                    pcSearchParam = grVwJVfirmexch.GetRowCellValue(grVwJVfirmexch.FocusedRowHandle, "SPARTI").ToString.Trim
                    Frm = New frmCommonSearch
                    Frm.ShowDialog(Me)
                    pcSearchString = ""
                    If Frm.pcSearchRetString <> "" Then
                        ' The returned string is split on "@" and only its first part is stored;
                        ' for example, "A@B" writes "A".
                        Dim llsearchret() As String = Split(Frm.pcSearchRetString, "@")
                        grVwJVfirmexch.SetRowCellValue(grVwJVfirmexch.FocusedRowHandle, "SJVEXCHG", llsearchret(0).ToString)

                    End If

                End If
            End If

        Catch ex As Exception
            ShowError(ex, Nothing)
        Finally
            ' The dialog is disposed in Finally, so it is released even if setting the cell value
            ' throws.
            If Frm IsNot Nothing Then Frm.Dispose()
        End Try
    End Sub


#End Region
End Class
