' Backs part of the stock holding user control: it checks and reshapes grid cells as the user
' moves between columns, fills lookup editors from database queries, and opens a search dialog
' from two address text boxes. Grid handling runs only after the user leaves a column, so each
' branch acts on the value just entered, and failed checks send focus back to a chosen column. The
' lookups load their lists once, when the editor's handle is created. The F2 searches pass their
' query type and filter to the search dialog through shared global variables, set before the
' dialog opens. Text comparisons are case-insensitive throughout because of Option Compare Text.
Option Compare Text

Imports DevExpress.XtraEditors

Partial Public Class UsrStockHolding
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Runs the count query for the class check in the grid handler through GetRecord.
    ''' </summary>
    Dim OClsValidate As clsValidate

    ''' <summary>
    ''' e.PrevFocusedColumn is the column the user just left. The margin check runs first, and if it
    ''' fails the handler returns at once, so none of the later column handling runs for that move.
    ''' </summary>
    Private Sub GrVwBankChgDet_FocusedColumnChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedColumnChangedEventArgs) Handles GrVwBankChgDet.FocusedColumnChanged
        Try
            Dim lcSql As String = ""
            Dim lcRetStr As String = ""

            ' No scheme is loaded yet, so nothing in the grid is checked.
            If OLoUsrLDDetails.lcscheme = "" Then
                Exit Sub
            End If
            If GrVwBankChgDet.RowCount > 0 Then
                ' VB's And evaluates both sides, so the margin cell is read even when the scheme
                ' code is blank. The check runs only for a margin above zero.
                If cTxtSchemeCode.Text.Trim <> "" And Val(GrVwBankChgDet.GetRowCellValue(GrVwBankChgDet.FocusedRowHandle, "MarginAmt")) > 0 Then
                    If e.PrevFocusedColumn.FieldName = "MarginAmt" Then
                        ' The margin is checked against the scheme code and the firm chosen in the
                        ' parent details control. If it is rejected, focus moves to the first
                        ' column.
                        If OLoUsrLDDetails.checkstockmarginmoney(cTxtSchemeCode.Text.Trim, OLoUsrLDDetails.loUsrLDDetails.leldfirmname.EditValue.ToString.Trim, Val(GrVwBankChgDet.GetRowCellValue(GrVwBankChgDet.FocusedRowHandle, "MarginAmt"))) = False Then
                            Dim newFocusedRowHandle = GrVwBankChgDet.GetFocusedRow
                            GrVwBankChgDet.FocusedColumn = GrVwBankChgDet.Columns(0)
                            Exit Sub
                        End If
                    End If
                End If
                Dim rowhd As Integer = GrVwBankChgDet.FocusedRowHandle
                ' MarginAmt.AllowEdit is set on the column, so it affects every row. Only this
                ' branch can unlock it: ITC and MSE (any case) lock it, and any other item unlocks
                ' it.
                If e.PrevFocusedColumn.FieldName = "stklistitem" Then
                    If GrVwBankChgDet.GetRowCellValue(rowhd, "stklistitem").ToString.Trim = "ITC" Then
                        GrVwBankChgDet.Columns("MarginAmt").OptionsColumn.AllowEdit = False
                    ElseIf GrVwBankChgDet.GetRowCellValue(rowhd, "stklistitem").ToString.Trim = "MSE" Then
                        GrVwBankChgDet.Columns("MarginAmt").OptionsColumn.AllowEdit = False
                    Else
                        GrVwBankChgDet.Columns("MarginAmt").OptionsColumn.AllowEdit = True
                    End If
                ElseIf e.PrevFocusedColumn.FieldName = "itemsharedispval" Then
                    ' The entered display value is converted into the stored share value, which
                    ' the class check below reads.
                    GrVwBankChgDet.SetRowCellValue(rowhd, "itemshareval", FormatShareValue(GrVwBankChgDet.GetRowCellValue(rowhd, "itemsharedispval").ToString()))
                ElseIf e.PrevFocusedColumn.FieldName = "stklistclassdisp" Then
                    GrVwBankChgDet.SetRowCellValue(rowhd, "stklistclass", FormatClassValue(GrVwBankChgDet.GetRowCellValue(rowhd, "stklistclassdisp").ToString()))
                ElseIf e.PrevFocusedColumn.FieldName = "stklistclass" Then
                    lcSql = ""
                    lcRetStr = ""
                    ' Counts the class rows that match the firm, class code, share value and item
                    ' code. Every value goes through QuoteLiteral before being put inside the
                    ' quoted SQL text.
                    lcSql = lcSql & "Select Count(1) hceasi From Qai_Stock_Item_Class Where Acer_Code = '" & QuoteLiteral(Convert.ToString(OLoUsrLDDetails.loUsrLDDetails.leldfirmname.EditValue)) & "'"
                    lcSql = lcSql & " and Class_Code = '" & QuoteLiteral(GrVwBankChgDet.GetRowCellValue(rowhd, "stkclasscode").ToString.Trim) & "'"
                    lcSql = lcSql & " and Item_Share_Val = '" & QuoteLiteral(GrVwBankChgDet.GetRowCellValue(rowhd, "itemshareval").ToString.Trim) & "' and Item_Code_1 = '" & QuoteLiteral(GrVwBankChgDet.GetRowCellValue(rowhd, "stkfirmcode").ToString.Trim) & "'"
                    lcRetStr = OClsValidate.GetRecord(lcSql, 0)
                    ' A count that Val reads as zero rejects the row. A message is shown and focus
                    ' moves to stkfirmcode.
                    If Val(lcRetStr) = 0 Then
                        Dim dr As DialogResult
                        dr = XtraMessageBox.Show("Inscheme Class Is Wrong", Me.Text)
                        GrVwBankChgDet.FocusedColumn = GrVwBankChgDet.Columns("stkfirmcode")
                        Exit Sub
                    End If
                Else
                    ' Leaving any other column, including MarginAmt itself after a passing check,
                    ' locks MarginAmt again.
                    GrVwBankChgDet.Columns("MarginAmt").OptionsColumn.AllowEdit = False
                End If
            End If
        Catch ex As Exception
            ' A cell that holds Nothing makes ToString throw, and the exception is reported here
            ' instead of escaping the event.
            ErrMsg(ex, Nothing)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each apostrophe so the value stays inside a single-quoted SQL literal, for example
    ''' A'B becomes A''B. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function QuoteLiteral(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' HandleCreated can fire again if the handle is recreated. The DataSource check makes the
    ''' query run only the first time.
    ''' </summary>
    Private Sub leproxystate_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leproxystate.HandleCreated
        Dim lcString As String = ""
        Dim lcerror As String = ""
        Try
            With leproxystate
                If .Properties.DataSource Is Nothing Then
                    ' Only states with status 'A' are listed, ordered by code. acst_name is
                    ' selected, but only the code column is shown.
                    lcString = lcString & "select acst_code,acst_name  From acct_state Where Acst_Status = 'A' Order By Acst_Code"
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("acst_code", 25, "CODE"))
                    .Properties.DataSource = DataHelper.ToDataTable(lcString, cnStr, gcDbUser, oorahelp(0), lcerror, Nothing).DefaultView
                    .Properties.DisplayMember = "acst_code"
                    .Properties.ValueMember = "acst_code"
                    .Properties.ShowPopupShadow = False
                    .Properties.BestFit()
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                End If
            End With
        Catch ex As Exception
            ErrMsg(ex, Nothing)
        End Try
    End Sub
    ''' <summary>
    ''' The dialog is created before the early exits, and Finally disposes it on every path, those
    ''' exits included.
    ''' </summary>
    Private Sub ctxtproxycity_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtproxycity.KeyDown
        Dim lvfrmcommonsearch As New frmCommonSearch
        Dim NewStr() As String
        Try
            If OLoUsrLDDetails.lcscheme = "" Then
                Exit Sub
            End If
            ' No city search is offered when the state is OT.
            If UCase(Trim(Convert.ToString(leproxystate.EditValue))) = "OT" Then
                Exit Sub
            End If
            If e.KeyCode = Keys.F2 Then
                ' The query type C and the uppercased state text are handed to the dialog through
                ' globals. The type is cleared after the dialog closes, but the filter value keeps
                ' its last value.
                gCustomSearchQueryType = "C"
                gCustomSearchFilterValue = UCase(leproxystate.Text)
                Dim dresult As DialogResult = lvfrmcommonsearch.ShowDialog(Me)
                gCustomSearchQueryType = ""
                If lvfrmcommonsearch.pcSearchRetString <> "" Then
                    ' The dialog returns tab-separated fields, and the first one is taken as the
                    ' city.
                    NewStr = Split(lvfrmcommonsearch.pcSearchRetString, vbTab)
                    ctxtproxycity.Text = NewStr(0).ToString()
                End If
            End If
        Catch ex As Exception
            ErrMsg(ex, Nothing)
        Finally
            lvfrmcommonsearch.Dispose()
        End Try
    End Sub
    Private Sub ctxtproxycountry_KeyDown(sender As Object, e As KeyEventArgs) Handles ctxtproxycountry.KeyDown
        Dim newstr() As String
        Dim lvfrmcommonsearch As New frmCommonSearch
        Try
            If OLoUsrLDDetails.lcscheme = "" Then
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                ' Same flow as the city search but with query type F. Here the filter is the text
                ' box's own text, read late-bound through sender, and no state check applies.
                gCustomSearchQueryType = "F"
                gCustomSearchFilterValue = UCase(sender.text)
                lvfrmcommonsearch.ShowDialog(Me)
                gCustomSearchQueryType = ""
                If lvfrmcommonsearch.pcSearchRetString <> "" Then
                    newstr = Split(lvfrmcommonsearch.pcSearchRetString, vbTab)
                    ' Unlike the city search, the chosen value is trimmed before it is stored.
                    sender.text = newstr(0).ToString.Trim
                End If
            End If
        Catch ex As Exception
            ErrMsg(ex, Nothing)
        Finally
            lvfrmcommonsearch.Dispose()
        End Try
    End Sub

    Private Sub leproxygender_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles leproxygender.HandleCreated
        Dim lcString As String = ""
        Dim lcerror As String = ""
        Try
            ' The gender codes are the Proxy_Holder_Master rows whose field is GEN. Only the Code
            ' column is shown, under the caption Description.
            If leproxygender.Properties.DataSource Is Nothing Then
                lcString = lcString & "Select Proxy_Holder_Master_Code  Code,Proxy_Holder_Master_Desc Descr"
                lcString = lcString & " From Proxy_Holder_Master Where Proxy_Holder_Master_Field = 'GEN'"
                With leproxygender
                    .Properties.DataSource = DataHelper.ToDataTable(lcString, cnStr, gcDbUser, oorahelp(0), lcerror, Nothing).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", 10, "Description"))
                    .Properties.DisplayMember = "Code"
                    .Properties.ValueMember = "Code"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    ' HideTextEditor stops typing in the box, so a value can only be picked from
                    ' the popup, which Space closes.
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                End With
            End If
        Catch ex As Exception
            ErrMsg(ex, Nothing)
        End Try
    End Sub

    Private Sub lestockholdingtype_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lestockholdingtype.HandleCreated
        Dim lcString As String = ""
        Dim lcerror As String = ""
        Try
            If lestockholdingtype.Properties.DataSource Is Nothing Then
                ' Lists every holding type, with no filter or ordering, and uses it as both shown
                ' and stored value.
                lcString = lcString & "Select Holding_Type Code From Stock_Holding_Type"
                With lestockholdingtype
                    .Properties.DataSource = DataHelper.ToDataTable(lcString, cnStr, gcDbUser, oorahelp(0), lcerror, Nothing).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", 20, "Code"))
                    .Properties.DisplayMember = "Code"
                    .Properties.ValueMember = "Code"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                End With
            End If
        Catch ex As Exception
            ErrMsg(ex, Nothing)
        End Try
    End Sub
    Private Sub lestockkaf_HandleCreated(ByVal sender As Object, ByVal e As EventArgs) Handles lestockkaf.HandleCreated
        Dim lcString As String = ""
        Dim lcerror As String = ""
        Try
            If lestockkaf.Properties.DataSource Is Nothing Then
                lcString = lcString & "Select KAF_Code,KAF_Name From KAF"
                With lestockkaf
                    .Properties.DataSource = DataHelper.ToDataTable(lcString, cnStr, gcDbUser, oorahelp(0), lcerror, Nothing).DefaultView
                    .Properties.Columns.Add(New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KAF_Code", 4, "Description"))
                    ' The code is shown, but ValueMember is KAF_Name, so EditValue holds the name
                    ' rather than the code.
                    .Properties.DisplayMember = "KAF_Code"
                    .Properties.ValueMember = "KAF_Name"
                    .Properties.ShowPopupShadow = False
                    .Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
                    .Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
                    .Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(Keys.Space)
                End With
            End If
        Catch ex As Exception
            ErrMsg(ex, Nothing)
        End Try
    End Sub

End Class
