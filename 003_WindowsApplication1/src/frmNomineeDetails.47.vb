' Event handlers for a nominee details form that keep its grids and lookup editors in step.
' Pressing Enter in the guardian grid adds one guardian row for each nominee that needs one, and
' Delete removes rows whose focused cell is empty. Three lookup editors fill themselves from a
' code lookup query when their handles are created. When an incapacity answer is "Y", the form
' picks the nominee number and moves to that tab. Other handlers run per-row PAN checks and turn
' relation "other" text boxes on or off. The i_Cnt field is shared: handlers use it as a row index
' into more than one grid.
Option Compare Text

Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports CCMService.Common

Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Form-level row index. It is written as a loop variable in lefhnsldincap_Validating and per
    ''' selected row in repoleldnompanbut_Click, so its value after either handler is the last row
    ''' it visited.
    ''' </summary>
    Dim i_Cnt As Integer

    Private Sub grvwldguar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grconldguar.KeyDown
        ' Guardian rows are only generated while the FROMNOMINEENO column has focus, so Enter
        ' elsewhere in the grid does nothing here.
        If grvwldguar.FocusedColumn.FieldName = "FROMNOMINEENO" Then
            For i = 0 To grvwldnom.RowCount - 1
                ' Only nominees whose CENTNOMINEESRNO reads "3" get a guardian row. The Enter
                ' check sits inside the loop, so one key press handles every such nominee.
                If grvwldnom.GetRowCellValue(i, "CENTNOMINEESRNO").ToString = "3" Then
                    If e.KeyCode = Keys.Enter Then
                        Dim f_Compare As String
                        Dim tmp_Frmnom As Integer
                        Dim f_Integer As Integer = 3
                        ' A nominee with a non-numeric NOMINEENO is skipped by jumping to the end
                        ' of this iteration.
                        If Not IsNumeric(grvwldnom.GetRowCellValue(i, "NOMINEENO")) Then GoTo next_loop
                        tmp_Frmnom = grvwldnom.GetRowCellValue(i, "NOMINEENO").ToString
                        Dim f_Show As GridColumn
                        ' Scans existing guardian rows so that each nominee is linked at most
                        ' once. For example, if nominee 5 qualifies and some guardian row already
                        ' has FROMNOMINEENO 5, no row is added.
                        For j As Integer = 0 To grvwldguar.RowCount - 1
                            f_Compare = Convert.ToString(grvwldguar.GetRowCellValue(j, "FROMNOMINEENO"))
                            If IsNumeric(f_Compare) AndAlso CDbl(f_Compare) = tmp_Frmnom Then
                                GoTo next_loop
                            Else
                                If f_Compare IsNot Nothing AndAlso IsNumeric(f_Compare) Then
                                    f_Integer = Math.Max(f_Integer, CInt(f_Compare))
                                End If
                            End If
                        Next j
                        tmp_Frmnom = grvwldnom.GetRowCellValue(i, "NOMINEENO").ToString
                        ' Adds the row, commits it, then focuses the last row so the following
                        ' SetRowCellValue calls target the new entry.
                        grvwldguar.AddNewRow()
                        Dim rslt As Boolean = grvwldguar.UpdateCurrentRow()
                        grvwldguar.FocusedRowHandle = grvwldguar.RowCount - 1
                        grvwldguar.SetRowCellValue(grvwldguar.FocusedRowHandle, "TRANNO", 0)
                        grvwldguar.SetRowCellValue(grvwldguar.FocusedRowHandle, "FROMNOMINEENO", tmp_Frmnom)
                        ' Locks the whole FROMNOMINEENO column after a row is generated, so the
                        ' user cannot re-point a guardian at another nominee.
                        f_Show = grvwldguar.Columns.ColumnByFieldName("FROMNOMINEENO")
                        If f_Show IsNot Nothing Then
                            f_Show.OptionsColumn.AllowEdit = False
                            f_Show.OptionsColumn.ReadOnly = True
                        End If
' Target of the skip jumps. It sits inside the Enter check, so control goes on to the next nominee
' row.
next_loop:
                    End If
                End If
            Next i
        End If
        ' Delete only removes the selected rows when the focused cell holds DBNull. Handled stops
        ' the grid from also processing the key.
        If e.KeyData = Keys.Delete Then
            If IsDBNull(grvwldguar.FocusedValue) Then
                grvwldguar.DeleteSelectedRows()
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared by three lookup editors. sender is used late-bound, so each editor binds to its own
    ''' copy of the query result.
    ''' </summary>
    Private Sub Tabnsdlincap_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lethnsdlincap.HandleCreated, lefhnsldincap.HandleCreated, leshnsdlincap.HandleCreated
        Dim f_sql As String = ""
        Dim f_Msg As String = ""
        Try
            f_sql = "SELECT LKV_SNAME,LKV_LCODE FROM CODELOOKUP WHERE LKV_SCODE = 'EMT' AND LKV_LCODE=5"
            ' When mintcomp is 1, a random value is appended after "~" and the SQL is encrypted
            ' before being passed to fillds.
            If Module1.mintcomp = 1 Then
                Module1.msg = Rnd()
                f_sql = f_sql + "~" + Module1.msg
                Logger.WriteLog(LogCategory.ApplicationError, "SQL Not Encrypted : " & f_sql)
                f_sql = CommonCryptoEngine.EncryptSql(f_sql, "Enter entering Nominee Details Data form")
            End If
            Dim clslkv As DataTable
            clslkv = fillds(f_sql, Module1.mintcomp)
            With sender
                .Properties.DataSource = clslkv.DefaultView
                .Properties.TextEditStyle = TextEditStyles.HideTextEditor
                .Properties.ShowHeader = False
                .Properties.SearchMode = SearchMode.AutoComplete
                ' A single LKV_SNAME column is shown, and it serves as both the value and the
                ' display member, so EditValue holds the short name text.
                .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LKV_SNAME", 3, ""))
                .Properties.ValueMember = "LKV_SNAME"
                .Properties.DisplayMember = "LKV_SNAME"
            End With
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub lefhnsldincap_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lefhnsldincap.Validating
        Try
            ' An empty answer is accepted without changing any other field.
            If sender.Text = "" Then
                Exit Sub
            ElseIf sender.Text.ToString.ToUpper = "Y" Then
                Tabnsdlincap.Enabled = True
                Tabnsdlincap.ShowInCustomizationForm = True
                ' The holder answering "Y" gets its nominee number (1, 2 or 3), and the other two
                ' holders are set to "NO" so only one is marked. Each branch jumps to the shared
                ' prompt below.
                If lefhnsldincap.Text.ToString.ToUpper = "Y" Then
                    ctxtnsdlnomno.Text = "1"
                    leshnsdlincap.Text = "NO"
                    lethnsdlincap.Text = "NO"
                    GoTo NSDL_NOM
                ElseIf leshnsdlincap.Text.ToString.ToString = "Y" Then
                    ctxtnsdlnomno.Text = "2"
                    lefhnsldincap.Text = "NO"
                    lethnsdlincap.Text = "NO"
                    GoTo NSDL_NOM
                ElseIf lethnsdlincap.Text.ToString.ToUpper = "Y" Then
                    ctxtnsdlnomno.Text = "3"
                    leshnsdlincap.Text = "NO"
                    lefhnsldincap.Text = "NO"
                    GoTo NSDL_NOM
                Else
                    ' Fallback path: takes NOMINEENO from the CDSL nominee grid at each row
                    ' flagged CDSLINCAP "Y", so the last flagged row wins.
                    For i_Cnt = 0 To grvwnsdlnom.RowCount - 1
                        If grvwnsdlnom.GetRowCellValue(i_Cnt, "CDSLINCAP").ToString = "Y" Then
                            ctxtnsdlnomno.Text = grvwcdslnominee.GetRowCellValue(i_Cnt, "NOMINEENO").ToString
                        End If
                    Next
                End If
' Common tail: prompts the user, switches to the NSDL incapacity tab and focuses the nominee
' number box.
NSDL_NOM:
                Dim result As System.Windows.Forms.DialogResult
                result = DevExpress.XtraEditors.XtraMessageBox.Show("Please Select Nominee No as per DP ID Culture")
                TabbedControlGroup1.SelectedTabPage = Tabnsdlincap
                TabbedControlGroup1.SelectedTabPageName = "Tabnsdlincap"
                ctxtnsdlnomno.Focus()
            End If
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub repoleldnompanbut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles repoleldnompanbut.Click
        Dim strmsg As String = ""
        Try
            ' Runs once per selected nominee row. i_Cnt indexes both grvwldnom and
            ' grvwcdslnominee, so the two grids are assumed to line up row by row.
            Dim arrAllRowHandles() As Integer = grvwldnom.GetSelectedRows
            For Each it As Integer In arrAllRowHandles
                i_Cnt = it
                strmsg = "NSDL For Nominee Food"
                ' The direct NSDLNomfood call happens only when mstrcomp is "1" and the button has
                ' text. Otherwise the offline form is shown, once per selected row.
                If Module1.mstrcomp = "1" And sender.Text <> "" Then
                    Dim f_Result As String = NSDLNomfood(sender.Text, grvwldnom.GetRowCellValue(i_Cnt, "NOMINEEPANNO").ToString.Trim, "", grvwcdslnominee.GetRowCellValue(i_Cnt, "PAN").ToString.Trim, Module1.mstruser, False, strmsg)
                Else
                    frmnsdloff.SetParam("NSDL For Nominee Food", Module1.mstruser)
                    frmnsdloff.Show()
                End If
            Next
        Catch ex As Exception
            LogError(ex, Nothing)
        End Try
    End Sub

    Private Sub cdslthnomrelation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslthnomrelation.Validating
        ' Convert.ToString turns Nothing or DBNull into an empty string, so an unset relation
        ' falls to the else branch. Choosing anything other than "OTH" clears the free-text box,
        ' so no stale "other" text is kept.
        If Convert.ToString(lecdslthnomrelation.EditValue).ToUpper = "OTH" Then
            ctxtcdslthreloth.Enabled = True
            ctxtcdslthreloth.Focus()
        Else
            ctxtcdslthreloth.Enabled = False
            ctxtcdslthreloth.Text = String.Empty
        End If
    End Sub

    Private Sub cdslshnomrelation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslshnomrelation.Validating
        ' Same "OTH" rule for the second holder's relation and its free-text box.
        If Convert.ToString(lecdslshnomrelation.EditValue).ToUpper = "OTH" Then
            ctxtcdslshreloth.Enabled = True
            ctxtcdslshreloth.Focus()
        Else
            ctxtcdslshreloth.Enabled = False
            ctxtcdslshreloth.Text = String.Empty
        End If
    End Sub

    Private Sub cdslnomrelation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles lecdslnomrelation.Validating
        ' Same "OTH" rule for the first holder's relation, using ctxtcdslfhothrel.
        If Convert.ToString(lecdslnomrelation.EditValue).ToUpper = "OTH" Then
            ctxtcdslfhothrel.Enabled = True
            ctxtcdslfhothrel.Focus()
        Else
            ctxtcdslfhothrel.Enabled = False
            ctxtcdslfhothrel.Text = String.Empty
        End If
    End Sub

    Private Delegate Sub InvokeDelegate1()
    Private Delegate Sub InvokeDelegate2()
    Private Delegate Sub InvokeDelegate3()
    Private Delegate Sub InvokeDelegate4()
    Private Delegate Sub InvokeDelegate5()
    Private Delegate Sub InvokeDelegate6()
End Class
