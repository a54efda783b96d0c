' Manages editing in a request module's bank and DP detail grids, and provides two F2 lookup
' searches. Choosing a bank in the lookup copies that row's code and description into the focused
' bank grid row. Pressing F2 in the equity or currency code box opens a modal common search and
' splits the returned string into code and description text boxes. Flags in mdtBank and mdtDP ("W"
' or "R") decide which cells are shaded and editable. Grid row handles index those tables
' directly, so grid rows must stay in table order, and Option Compare Text makes the flag
' comparisons case-insensitive.
Option Compare Text

Imports CCMService.Entity
Imports CCMService.Authentication
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Partial Public Class UCBankDPExposRequest
    Inherits UCRequestModuleBase

    ''' <summary>
    ''' Bank detail rows; their DefaultFlag column drives the styling and editing of grVwBankDetail,
    ''' looked up by grid row handle.
    ''' </summary>
    Dim mdtBank As DataTable
    ''' <summary>
    ''' DP rows; their IsDefaultFlag column gates editors in grVwDpDetail and styling in
    ''' grVwBankDetailDp.
    ''' </summary>
    Dim mdtDP As DataTable

#Region "LookupEdit StringProtection"
    Private Sub repLookupBank_EditValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles repLookupBank.EditValueChanged
        Try
            ' Posting the editor and updating the row commits the newly picked value before the
            ' dependent cells are written.
            grVwBankDetail.PostEditor()
            grVwBankDetail.UpdateCurrentRow()

            Dim lookUp As DevExpress.XtraEditors.LookUpEdit = TryCast(sender, DevExpress.XtraEditors.LookUpEdit)
            ' Null when the key is not in the lookup's data source, in which case nothing is
            ' copied.
            Dim row As Object = lookUp.Properties.GetDataSourceRowByKeyValue(lookUp.EditValue)
            If row IsNot Nothing Then
                ' Columns are read by position: item 1 becomes BankKeyCode and item 2 becomes
                ' BankKeyDesc, so reordering the lookup source's columns changes what is copied.
                grVwBankDetail.SetRowCellValue(grVwBankDetail.FocusedRowHandle, "BankKeyCode", DirectCast(row, DataRowView).Row.ItemArray(1))
                grVwBankDetail.SetRowCellValue(grVwBankDetail.FocusedRowHandle, "BankKeyDesc", DirectCast(row, DataRowView).Row.ItemArray(2))
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

#End Region


#Region "Events Codes"
    Private Sub ctxtEquityCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtEquityCode.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                ' The Using block disposes the search form once the dialog closes, including on
                ' the early Exit Sub.
                Using lvCommonSearchScreen As New frmCommonSearch
                Dim SQL As String = ""
                SQL += pcCommonQueries.EquitySearchQry
                With lvCommonSearchScreen
                    pcSearchFormCap = ""
                    .pcSearchFormCap = pcCommonSearchFormBaseCap & " Equity(s)"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = pcCommonQueries.EquitySearchFileds
                    .SearchSQL = SQL
                    Dim ctxtSreachTextValue As String = .ctxtSreachText.Text.ToUpper
                    .OrderBy = pcCommonQueries.CcyOrderBy
                    .ShowDialog()
                    ' An empty result list means nothing was picked, so the text boxes keep their
                    ' current values.
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    ' Element 0 of the split result is the code and element 1 is the description;
                    ' a result with no separator leaves only element 0.
                    Dim SearchResult() As String = Split(lvCommonSearchScreen.pcSearchRetString, pcSearchResultSep)
                    ctxtEquityCode.Text = SearchResult(0).ToString.Trim
                    ' Focus moves to the description box before its text is set.
                    ctxtEquityDesc.Focus()
                    ctxtEquityDesc.Text = SearchResult(1).ToString.Trim
                End With
                End Using
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub
    Private Sub ctxtCurrencyCode_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtCurrencyCode.KeyDown
        Try
            If e.KeyCode = Keys.F2 Then
                ' Same flow as the equity search, but it runs the currency query and fills the
                ' currency boxes.
                Using lvCommonSearchScreen As New frmCommonSearch
                Dim SQL As String = ""
                SQL += pcCommonQueries.CurrencySearchQry
                With lvCommonSearchScreen
                    pcSearchFormCap = ""
                    .pcSearchFormCap = pcCommonSearchFormBaseCap & " Equity(s)"
                    .StartPosition = FormStartPosition.CenterParent
                    .SearchFiledsList = pcCommonQueries.EquitySearchFileds
                    .SearchSQL = SQL
                    Dim ctxtSreachTextValue As String = .ctxtSreachText.Text.ToUpper
                    .OrderBy = pcCommonQueries.CcyOrderBy
                    .ShowDialog()
                    If .ResultList.Trim = "" Then
                        Exit Sub
                    End If
                    Dim SearchResult() As String = Split(lvCommonSearchScreen.pcSearchRetString, pcSearchResultSep)
                    ctxtCurrencyCode.Text = SearchResult(0).ToString.Trim
                    ctxtCurrencyDesc.Focus()
                    ctxtCurrencyDesc.Text = SearchResult(1).ToString.Trim
                End With
                End Using
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    Private Sub grVwBankDetail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs)

    End Sub

    Private Sub grVwDpDetail_ShowingEditor(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles grVwDpDetail.ShowingEditor
        Try
            Dim BankAccountNo As String = ""
            Dim BankAccountDesc As String = ""
            Dim checkData As New clsValidate

            ' Negative handles, such as the new-item or group rows, skip the check and leave
            ' e.Cancel as it arrived.
            If grVwDpDetail.FocusedRowHandle >= 0 Then
                ' Only rows flagged "W" may open an editor; any other value, including "R" or
                ' empty, cancels editing.
                If mdtDP.Rows(grVwDpDetail.FocusedRowHandle)("IsDefaultFlag").ToString = "W" Then
                    e.Cancel = False
                Else
                    e.Cancel = True
                End If


            End If


        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    Private Sub grVwBankDetail_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)

    End Sub

#End Region

    Private Sub grVwBankDetail_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles grVwBankDetail.RowCellStyle
        Try
            If e.RowHandle >= 0 Then

                ' An empty table skips styling, which avoids indexing a missing row.
                If mdtBank.Rows.Count > 0 Then
                    ' "W" shades the cell beige and enables editing. AllowEdit belongs to the
                    ' column, so each styled cell resets it for the whole column.
                    If mdtBank.Rows(e.RowHandle)("DefaultFlag").ToString = "W" Then
                        e.Appearance.BackColor = Color.Beige
                        e.Column.OptionsColumn.AllowEdit = True
                    ElseIf mdtBank.Rows(e.RowHandle)("DefaultFlag").ToString = "R" Then
                        ' Any flag other than "W" or "R" leaves the appearance and edit settings
                        ' as they were.
                        e.Column.OptionsColumn.AllowEdit = False
                    End If
                End If

            End If

        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

    Private Sub grVwBankDetail_RowCellStyle1(sender As Object, e As RowCellStyleEventArgs) Handles grVwBankDetailDp.RowCellStyle
        Try
            If e.RowHandle >= 0 Then
                If mdtDP.Rows.Count > 0 Then
                    ' Applies the same W/R rule to the DP grid, reading IsDefaultFlag from mdtDP.
                    If mdtDP.Rows(e.RowHandle)("IsDefaultFlag").ToString = "W" Then
                        e.Appearance.BackColor = Color.Beige
                        e.Column.OptionsColumn.AllowEdit = True
                    ElseIf mdtDP.Rows(e.RowHandle)("IsDefaultFlag").ToString = "R" Then
                        e.Column.OptionsColumn.AllowEdit = False
                    End If
                End If
            End If
        Catch ex As Exception
            LogException(ex, Me)
        End Try
    End Sub

End Class
