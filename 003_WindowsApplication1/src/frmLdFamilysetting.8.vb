' Handles the browse toolbar and the editing rules of two grid views on the family-setting form.
' Browsing opens the shared browse dialog, loads the chosen record through fetchlddetail and moves
' the binding position and grid focus to match. In each grid, leaving a code column checks its
' code against ICODEMASTER for the selected firm, clears it if the check fails, and then offers to
' copy the left cell's value to every row below. ShowingEditor handlers let dependent columns be
' edited only once their governing code cell is filled. The field pcdoclno gates every grid
' handler, and Option Compare Text makes all the field-name string comparisons here
' case-insensitive.
Option Compare Text

Partial Public Class frmLdFamilysetting
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' While this is Nothing or empty, all four grid handlers return at once, since VB treats
    ''' Nothing = "" as True.
    ''' </summary>
    Dim pcdoclno As String
    ''' <summary>
    ''' Supplies the SQL text for the browse dialog; the handlers below only read from it.
    ''' </summary>
    Dim lcClsMasterDtls As TORVEDOR.clsLdmasterdetails

    Private Sub frmLdFamilysetting_BrowseDocument() Handles Me.ToolbarBrowseClicked
        Try
            Dim lcForm As New FrmCommonBrowse()
            Dim lcquery As String
            ' The query is scoped by BaCocd and BaBrancd; the numeric and blank arguments are
            ' passed as they stand.
            lcquery = lcClsMasterDtls.getLDFamilysetting(BaCocd, 16, "", "", "", "", "", "", "", "", BaBrancd)
            With lcForm
                .pcBrowFormCap = BrwDesign_doccat_53_Caption
                .pcColWidth = BrwDesign_doccat_53_Colwidth
                .pcBrowQuery = lcquery
                .grvwBrowse.BestFitColumns()
                .pcBrowseInputString = BrwDesign_doccat_53_colToReturn
                ' With multi-value on, the dialog returns several fields joined by
                ' BrwResCntDelimiter, which are split apart below.
                .mbmultivalue = True
                Dim lcresult As DialogResult = .ShowDialog(Me)
            End With
            Dim lcretstr As String()
            ' Split runs before the Nothing check; splitting Nothing yields a single empty
            ' element, so this line does not throw.
            lcretstr = Split(lcForm.pcBrowRetString, BrwResCntDelimiter)
            If lcForm.pcBrowRetString IsNot Nothing Then
                ' The returned string must hold at least two delimited parts; with fewer, the
                ' index raises and ProjectErrorHandler reports it.
                fetchlddetail(lcretstr(0), lcretstr(1))
                ' The binding position and the grid's focused row are both set from the dialog's
                ' position so the display and grid agree.
                DNFillDisplay.Position = lcForm.pnNetPosition
                grVwldsubbrk1and2.FocusedRowHandle = lcForm.pnNetPosition
            End If
        Catch ex As Exception
            CmnModule.ProjectErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Fires after focus leaves a column in the first grid; e.PrevFocusedColumn is the column just
    ''' edited, so its cell is checked and may be copied downward.
    ''' </summary>
    Private Sub grVwldsubbrk1and2_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwldsubbrk1and2.FocusedColumnChanged
        Dim pcnpos As Integer = 0
        Dim pcnrow As Integer = 0
        Dim pcstr As String = ""
        Dim pccolvar As String = ""
        Dim pccodelov As String
        Dim pctblname As String
        Try
            If grVwldsubbrk1and2.DataSource Is Nothing Then
                Exit Sub
            End If
            If pcdoclno = "" Then
                Exit Sub
            End If
            If grVwldsubbrk1and2.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            ' Only the two code columns are looked up; a failed lookup clears the cell and exits,
            ' so an invalid code is never copied down.
            If e.PrevFocusedColumn.FieldName = "bq_tallsubbrk" Then
                If grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "bq_tallsubbrk").ToString.Trim <> "" Then
                    pctblname = "ICODEMASTER"
                    pccodelov = grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "bq_tallsubbrk").ToString.Trim
                    If fcNameAutoLoad(pctblname, pccodelov, leldfirmname.EditValue.ToString, AccIcodeMasterlovQuery) = False Then
                        grVwldsubbrk1and2.SetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "bq_tallsubbrk", "")
                        Exit Sub
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "bq_tallfbr1" Then
                If grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "bq_tallfbr1").ToString.Trim <> "" Then
                    pctblname = "ICODEMASTER"
                    pccodelov = grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "bq_tallfbr1").ToString.Trim
                    If fcNameAutoLoad(pctblname, pccodelov, leldfirmname.EditValue.ToString, AccIcodeMasterlovQuery) = False Then
                        grVwldsubbrk1and2.SetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "bq_tallfbr1", "")
                        Exit Sub
                    End If
                End If
            End If
            ' Copy-down needs a firm; the lookups above already read this value, while the
            ' firm-empty exit only applies to the copy step.
            If leldfirmname.EditValue.ToString.Trim = "" Then Exit Sub
            pcnpos = grVwldsubbrk1and2.FocusedRowHandle
            ' On the last row there are no rows below to copy into.
            If pcnpos = grVwldsubbrk1and2.RowCount - 1 Then Exit Sub
            If pcnpos < 0 Then pcnpos = 0
            pccolvar = (e.PrevFocusedColumn.FieldName)
            ' The unit column is never copied, and a row without a unit is not used as a copy
            ' source.
            If pccolvar = "bq_unit" Then Exit Sub
            If grVwldsubbrk1and2.GetRowCellValue(pcnpos, "bq_unit").ToString.Trim = "" Then Exit Sub
            pcstr = CStr(IIf(IsDBNull(grVwldsubbrk1and2.GetRowCellValue(pcnpos, pccolvar)) = True, "", grVwldsubbrk1and2.GetRowCellValue(pcnpos, pccolvar)))
            If pcstr = "" Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show("Want Copy Old Values in All Fields ? ", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                ' Example: focus on row 2 of 5 rows copies the value into rows 3 and 4 only; rows
                ' above are untouched.
                For pcnrow = pcnpos + 1 To grVwldsubbrk1and2.RowCount - 1
                    ' Code columns are copied unconditionally; any other column is copied only
                    ' when the source row has a bq_tallsubbrk code.
                    If pccolvar = "bq_tallsubbrk" Or pccolvar = "bq_tallfbr1" Then
                        grVwldsubbrk1and2.SetRowCellValue(pcnrow, pccolvar, pcstr.ToString)
                    Else
                        If grVwldsubbrk1and2.GetRowCellValue(pcnpos, "bq_tallsubbrk").ToString.Trim <> "" Then
                            grVwldsubbrk1and2.SetRowCellValue(pcnrow, pccolvar, pcstr.ToString)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            CmnModule.ProjectErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Setting e.Cancel to True stops the cell editor from opening; columns not named here keep the
    ''' default and stay editable.
    ''' </summary>
    Private Sub grVwldsubbrk1and2_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwldsubbrk1and2.ShowingEditor
        Try
            If pcdoclno = "" Then Exit Sub

            ' bq_tallsubbrk and its four fbr columns open only when the row's bq_tallsubbrk is
            ' filled, so the code column is gated by its own value.
            If grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_tallsubbrk" Or grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_tallfbr1" Or grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_tallfbr2" Or grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_tallfbr3" Or grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_tallfbr4" Then
                If grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "bq_tallsubbrk").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            ElseIf grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_fsubbrk" Or grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_ffbr1" Or grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_ffbr2" Or grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_ffbr3" Or grVwldsubbrk1and2.FocusedColumn.FieldName = "bq_ffbr4" Then
                ' The f-prefixed columns depend on bq_tallfbr1 instead, so they stay locked until
                ' that code is entered.
                If grVwldsubbrk1and2.GetRowCellValue(grVwldsubbrk1and2.FocusedRowHandle, "bq_tallfbr1").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            End If
        Catch ex As Exception
            CmnModule.ProjectErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the first grid's handler, applied to the sort2 columns; here the pcdoclno check
    ''' comes before the data-source check.
    ''' </summary>
    Private Sub grVwldsubbrk3and4_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grVwldsubbrk3and4.FocusedColumnChanged
        Dim pcnpos As Integer = 0
        Dim pcnrow As Integer = 0
        Dim pcstr As String = ""
        Dim pccolvar As String = ""
        Dim pccodelov, pctblname As String

        Try
            If pcdoclno = "" Then
                Exit Sub
            End If

            If grVwldsubbrk3and4.DataSource Is Nothing Then
                Exit Sub
            End If
            If grVwldsubbrk3and4.FocusedRowHandle < 0 Then
                Exit Sub
            End If
            ' A code that fails the ICODEMASTER lookup for the selected firm is blanked and no
            ' copy-down is offered.
            If e.PrevFocusedColumn.FieldName = "bq_sort2subbrk" Then
                If grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "bq_sort2subbrk").ToString.Trim <> "" Then
                    pctblname = "ICODEMASTER"
                    pccodelov = grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "bq_sort2subbrk").ToString.Trim
                    If fcNameAutoLoad(pctblname, pccodelov, leldfirmname.EditValue.ToString, AccIcodeMasterlovQuery) = False Then
                        grVwldsubbrk3and4.SetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "bq_sort2subbrk", "")
                        Exit Sub
                    End If
                End If
            ElseIf e.PrevFocusedColumn.FieldName = "bq_sort2fbr1" Then
                If grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "bq_sort2fbr1").ToString.Trim <> "" Then
                    pctblname = "ICODEMASTER"
                    pccodelov = grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "bq_sort2fbr1").ToString.Trim
                    If fcNameAutoLoad(pctblname, pccodelov, leldfirmname.EditValue.ToString, AccIcodeMasterlovQuery) = False Then
                        grVwldsubbrk3and4.SetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "bq_sort2fbr1", "")
                        Exit Sub
                    End If
                End If
            End If
            If leldfirmname.EditValue.ToString.Trim = "" Then Exit Sub
            pcnpos = grVwldsubbrk3and4.FocusedRowHandle
            ' Example: with 4 rows and focus on row 3 (the last), the handler exits before any
            ' prompt.
            If pcnpos = grVwldsubbrk3and4.RowCount - 1 Then Exit Sub
            If pcnpos < 0 Then pcnpos = 0
            pccolvar = e.PrevFocusedColumn.FieldName
            If pccolvar = "bq_unit" Then Exit Sub
            If grVwldsubbrk3and4.GetRowCellValue(pcnpos, "bq_unit").ToString.Trim = "" Then Exit Sub
            pcstr = CStr(IIf(IsDBNull(grVwldsubbrk3and4.GetRowCellValue(pcnpos, pccolvar)) = True, "", grVwldsubbrk3and4.GetRowCellValue(pcnpos, pccolvar)))
            If pcstr = "" Then Exit Sub
            If DevExpress.XtraEditors.XtraMessageBox.Show("Want Copy Old Values in All Fields ? ", Me.Text, MessageBoxButtons.YesNo) = DialogResult.Yes Then
                For pcnrow = pcnpos + 1 To grVwldsubbrk3and4.RowCount - 1
                    ' The sort2 code columns are copied as is; other columns are copied only when
                    ' the source row's bq_sort2subbrk is filled.
                    If pccolvar = "bq_sort2subbrk" Or pccolvar = "bq_sort2fbr1" Then
                        grVwldsubbrk3and4.SetRowCellValue(pcnrow, pccolvar, pcstr.ToString)
                    Else
                        If grVwldsubbrk3and4.GetRowCellValue(pcnpos, "bq_sort2subbrk").ToString.Trim <> "" Then
                            grVwldsubbrk3and4.SetRowCellValue(pcnrow, pccolvar, pcstr.ToString)
                        End If
                    End If
                Next
            End If
        Catch ex As Exception
            CmnModule.ProjectErrorHandler(ex, Me)
        End Try
    End Sub

    ''' <summary>
    ''' Works like the first grid's ShowingEditor: the sort2 group is gated on bq_sort2subbrk and
    ''' the designation group on bq_sort2fbr1.
    ''' </summary>
    Private Sub grVwldsubbrk3and4_ShowingEditor(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles grVwldsubbrk3and4.ShowingEditor
        Try
            If pcdoclno = "" Then Exit Sub
            If grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_sort2subbrk" Or grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_sort2fbr1" Or grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_sort2fbr2" Or grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_sort2fbr3" Or grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_sort2fbr4" Then
                If grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "bq_sort2subbrk").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            ElseIf grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_desg" Or grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_desig" Or grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_desig2" Or grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_desig3" Or grVwldsubbrk3and4.FocusedColumn.FieldName = "bq_desig4" Then
                If grVwldsubbrk3and4.GetRowCellValue(grVwldsubbrk3and4.FocusedRowHandle, "bq_sort2fbr1").ToString.Trim = "" Then
                    e.Cancel = True
                Else
                    e.Cancel = False
                End If
            End If

        Catch ex As Exception
            CmnModule.ProjectErrorHandler(ex, Me)
        End Try
    End Sub

End Class
