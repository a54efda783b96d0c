' Lists master records for the current user and mcoption in a DevExpress grid with a 0/1 check
' column, and inserts rows back through stored-procedure calls. The caller must set mcoption
' before the form loads, because Load calls getMasters with it and btnSave_Click branches on it.
' btnSave_Click walks every grid row, sends one insert per matching row, stops at the first
' failure, and on success reloads the grid through getMasters. The form closes only after
' btnExit_Click or a row double-click sets cancel; a double-click also leaves the chosen value in
' pcutimastername.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports System.Resources

Public Class frmAddBulkMasters
    Private dtAddFieldsGrid As New DataTable
    Dim objcommon As New LDcommonFunctions
    Dim refnumber As String
    ''' <summary>
    ''' Stays False until btnExit_Click or grvwSelect_DoubleClick sets it, so the FormClosing
    ''' handler cancels every other close attempt.
    ''' </summary>
    Dim cancel As Boolean
    ''' <summary>
    ''' Read by getMasters during Load and by the Select Case in btnSave_Click, so it has to be
    ''' assigned before the form is shown.
    ''' </summary>
    Public mcoption As String = ""
    ''' <summary>
    ''' Output for the caller: filled by grvwSelect_DoubleClick just before the form closes, and
    ''' left empty when the user leaves through btnExit.
    ''' </summary>
    Public pcutimastername As String = ""
    ''' <summary>
    ''' Configured in frmAddBulkMasters_Load so the check column stores 1 for checked and 0
    ''' otherwise, before getMasters attaches it to the grid.
    ''' </summary>
    Private RepositoryCheckEdit As New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()

    Dim objClsCompanySpecificMaster As New TORVEDOR.clsCompanySpecificMaster

    Public Sub New()
        ' Marks the shared wait form busy before the designer builds the controls;
        ' frmAddBulkMasters_Load clears the flag only after the grid has been filled.
        WaitForm.Instance.IsBusy = True
        InitializeComponent()
    End Sub

    Private Sub frmAddBulkMasters_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Together with the disabled close button, this makes btnExit and the grid double-click
        ' the only ways out of the form.
        If cancel = False Then e.Cancel = True
    End Sub

    Private Sub getMasters()
        Try
            Try
                Dim Gettrans As DataTable
                Dim sqlsp As String = ""

                Dim cdecname As String = ""

                ' The procedure text is built from the user name, the constant 1 and mcoption,
                ' then executed on the next line to get the rows to show.
                sqlsp = objClsCompanySpecificMaster.getaddbulkmasters(gUsername, 1, mcoption, Nothing)
                Gettrans = clsObject.GetTranscationSp(sqlsp, Nothing)

                ' On a Nothing or empty result the grid is bound to that result, so no earlier rows remain.
                grConSelect.DataSource = Gettrans
                If Not Gettrans Is Nothing Then
                    If Gettrans.Rows.Count > 0 Then
                        ' Editing is switched on only when rows came back, so an empty result
                        ' leaves the grid in its designer state.
                        grvwSelect.OptionsBehavior.Editable = True

                        Dim col As DevExpress.XtraGrid.Columns.GridColumn
                        col = grvwSelect.Columns(ControlChars.Quote)
                        ' This column is locked while the next one gets the 0/1 check editor, so
                        ' users toggle the check box rather than typing values.
                        col.OptionsColumn.AllowEdit = False

                        col = grvwSelect.Columns(ControlChars.Quote)
                        col.ColumnEdit = RepositoryCheckEdit

                        ' Applied after the columns are set up, so the shared grid settings act on
                        ' the final column layout.
                        clsObject.GridFunctionalityDisplay(grvwSelect)
                    End If
                End If
            Catch ex As Exception
                clsObject.LDErrMsg(ex, Me)
            End Try
        Catch ex As Exception
            clsObject.LDErrMsg(ex, Me)
        End Try
    End Sub

    Private Sub frmAddBulkMasters_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The window's close button is disabled here, so the user has to leave through btnExit
            ' or a double-click.
            objcommon.LD_DisableCloseButton(Me.Handle)
            Me.Top = 0
            Me.Left = 0
            ' Unchecked, grayed and null cells all read as 0, so every row saved or reloaded has a
            ' definite 0 or 1 in the check column.
            With RepositoryCheckEdit
                .ValueChecked = 1
                .ValueUnchecked = 0
                .ValueGrayed = 0
                .NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
                .NullText = 0
            End With
            ' Grid loading runs before the busy flag is cleared, so the wait form covers the first
            ' query.
            getMasters()
            WaitForm.Instance.IsBusy = False
        Catch ex As Exception
            clsObject.LDErrMsg(ex, Me)
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        cancel = True
        Me.Close()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim sp As String
        Try
            ' Clearing filters first makes RowCount and the row indexes cover every row, not only
            ' the visible ones.
            grvwSelect.ClearColumnsFilter()
            ' Commits any cell still being edited, so a check box the user just clicked is seen by
            ' GetRowCellValue below.
            grvwSelect.ValidateEditor()
            For i As Integer = 0 To grvwSelect.RowCount - 1
                ' Reset for each row, so every insert starts from the same reference value.
                refnumber = ControlChars.Quote

                ' Only rows whose trimmed cell text matches this case are sent; any other row is
                ' skipped without a call.
                Select Case (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim
                    Case ControlChars.Quote
                        Dim al As New ArrayList
                        ' The first branch that matches mcoption builds the parameter list: "1",
                        ' the reference and two trimmed cell values, each prefixed by the marker.
                        Select Case mcoption
                            Case ControlChars.Quote
                                With al
                                    .Add("1")
                                    .Add(ControlChars.Quote & refnumber)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                End With
                                sp = obj.getSPString(ControlChars.Quote, al, clsObject.InsertFlag, clsObject.gUserCode, clsObject.gCompanyCodes(0), 1)
                            Case ControlChars.Quote
                                With al
                                    .Add("1")
                                    .Add(ControlChars.Quote & refnumber)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                End With
                                sp = obj.getSPString(ControlChars.Quote, al, clsObject.InsertFlag, clsObject.gUserCode, clsObject.gCompanyCodes(0), 1)
                            Case ControlChars.Quote
                                With al
                                    .Add("1")
                                    .Add(ControlChars.Quote & refnumber)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                End With
                                sp = obj.getSPString(ControlChars.Quote, al, clsObject.InsertFlag, clsObject.gUserCode, clsObject.gCompanyCodes(0), 1)
                            Case ControlChars.Quote
                                With al
                                    .Add("1")
                                    .Add(ControlChars.Quote & refnumber)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                End With
                                sp = obj.getSPString(ControlChars.Quote, al, clsObject.InsertFlag, clsObject.gUserCode, clsObject.gCompanyCodes(0), 1)
                            Case ControlChars.Quote
                                With al
                                    .Add("1")
                                    .Add(ControlChars.Quote & refnumber)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                End With
                                sp = obj.getSPString(ControlChars.Quote, al, clsObject.InsertFlag, clsObject.gUserCode, clsObject.gCompanyCodes(0), 1)
                            Case ControlChars.Quote
                                With al
                                    .Add("1")
                                    .Add(ControlChars.Quote & refnumber)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)

                                    ' This branch alone adds a third cell value and targets
                                    ' LD_SP_ADDNEWBULKMASTERS.
                                    .Add(ControlChars.Quote & (grvwSelect.GetRowCellValue(i, ControlChars.Quote)).ToString.Trim)
                                End With
                                sp = obj.getSPString("LD_SP_ADDNEWBULKMASTERS", al, clsObject.InsertFlag, clsObject.gUserCode, clsObject.gCompanyCodes(0), 1)
                        End Select

                        ' The returned string is split so that the first segment can carry a
                        ' message when the call fails.
                        Dim outputvalues() As String = Split(sp, ControlChars.Quote)

                        ' The first two characters of the result act as a status prefix. When they
                        ' differ, the text after them in the first segment is shown and the loop
                        ' ends. For example, if the third of three matching rows fails, the first
                        ' two stay inserted and neither the success message nor the reload
                        ' happens.
                        If sp.Substring(0, 2) <> ControlChars.Quote Then
                            XtraMessageBox.Show(outputvalues(0).Substring(2), ControlChars.Quote & Me.Text, MessageBoxButtons.OK)
                            Exit Sub

                        End If
                End Select

            Next
            ' Reached only when no row failed; the grid is then requeried, so it reflects the
            ' saved data.
            XtraMessageBox.Show("Succesfully Inserted!", ControlChars.Quote & Me.Text, MessageBoxButtons.OK)
            getMasters()

        Catch ex As Exception
            clsObject.LDErrMsg(ex, Me)
        End Try


    End Sub

    Private Sub grvwSelect_FocusedColumnChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles grvwSelect.FocusedColumnChanged
        Try
            ' A negative row handle means no data row has focus, so there is no cell to read.
            If grvwSelect.FocusedRowHandle < 0 Then Exit Sub
            If e.PrevFocusedColumn IsNot Nothing AndAlso e.PrevFocusedColumn.FieldName = ControlChars.Quote Then
                Dim cValue As String = (grvwSelect.GetRowCellValue(grvwSelect.FocusedRowHandle, ControlChars.Quote)).ToString.Trim
                Dim cvaluecomp As String = mcoption
            End If
        Catch ex As Exception
            clsObject.LDErrMsg(ex, Me)

        End Try
    End Sub

    Private Sub grvwSelect_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles grvwSelect.DoubleClick
        Try
            ' A double-click that lands off a data row leaves pcutimastername unchanged and keeps
            ' the form open.
            If grvwSelect.FocusedRowHandle < 0 Then Exit Sub

            pcutimastername = CStr(grvwSelect.GetRowCellValue(grvwSelect.FocusedRowHandle, ControlChars.Quote))
            ' Setting cancel before Close lets the FormClosing handler allow this close, so the
            ' caller can read pcutimastername afterwards.
            cancel = True
            Me.Close()
        Catch ex As Exception
            clsObject.LDErrMsg(ex, Me)
        End Try
    End Sub
End Class
